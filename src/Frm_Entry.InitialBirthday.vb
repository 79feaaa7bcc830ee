' Sets up and drives a data-entry form: it resets every input field, reads display settings from
' the T_設定 table, and leaves the form in a locked, read-only state until something enables it
' again. lofncInitial does the reset and calls lofncKeyLock and then lofncEnableChange, which
' shares the enable flag and background colour across the insured-person inputs and buttons. The
' birthday year, month and day boxes only accept digits, select their text on entry, pad to two
' digits on leaving, and move focus forward once two characters are typed. The treatment list and
' the diagnosis month box share the form-level flags loClick, loKeyLock and loDay with the rest of
' the class.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class Frm_Entry
	Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナーで生成されたコード "
#End Region

    '----------------------------------------------------------------------------------------------------------------
    '
    '機能：フォーム初期処理関数
    '
    '----------------------------------------------------------------------------------------------------------------
    Private Function lofncInitial() As Boolean

        ' Any run-time error jumps to the handler, which reports it and returns False, because the
        ' function result is only set to True after every step succeeds.
        On Error GoTo ErrorHandler

        Dim wkFlg As Boolean
        Dim wkColor As String
        Dim RS As DAO.Recordset
        Dim wkReq As String
        Dim pos As Short

        ' loOnInitial stays True while fields are being reset, so other handlers can tell
        ' programmatic changes from user edits. It is cleared only on the success path.
        loOnInitial = True

        '***** クリック状態にリセット(クリック後はTrueになる *****
        loClick = False

        '***** 各リストボックスのクリア *****
        Txt_City.Text = ""
        Lbl_CityName.Text = ""
        Txt_Recipient.Text = ""

        '***** 各テキストボックスのクリア *****
        Cbo_Diagonosis.Text = VB6.GetItemString(Cbo_Diagonosis, 1)

        ' Keeps only the text after the first colon. For example, "05:abc" gives pos = 3, so Mid
        ' starts at 4 and yields "abc". With no colon, InStr returns 0 and Mid starts at 1,
        ' copying the whole trimmed text.
        If Trim(Cbo_Diagonosis.Text) <> "" Then
            pos = InStr(Trim(Cbo_Diagonosis.Text), ":")
            Txt_Diagonosis.Text = Mid(Trim(Cbo_Diagonosis.Text), pos + 1)
        End If
        Txt_Diagonosis_Y.Text = ""
        Txt_Diagonosis_M.Text = ""
        Txt_Name.Text = ""
        Cbo_BD.SelectedIndex = -1
        Txt_BD_Y.Text = ""
        Txt_BD_M.Text = ""
        Txt_BD_D.Text = ""
        Cbo_Insurance.SelectedIndex = -1
        Txt_InsuranceNo.Text = ""
        Cbo_Hospitalization.SelectedIndex = -1
        Txt_Rate.Text = ""
        Lbl_RateName.Text = ""
        Txt_Total.Text = ""
        Txt_Payment.Text = ""
        Txt_Treatment.Text = ""
        Lbl_TreatmentName.Text = ""
        Txt_PublicPay1.Text = ""
        Txt_PublicPay2.Text = ""

        '***** 各ラベルのクリア *****

        Lbl_DataAri.Visible = False
        Lbl_EditMode.Text = "新規"
        Lbl_EditMode.ForeColor = Color.Red

        '***** システム定数表示 *****
        RS = gbSess.OpenRecordset("SELECT * FROM T_設定", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' Only the first row of T_設定 is read. If the table is empty, Txt_Request and Lbl_Mark keep
        ' whatever they held before.
        If Not RS.EOF Then
            ' A DBNull request value becomes an empty string, so a missing date leaves Txt_Request
            ' blank instead of raising a conversion error.
            wkReq = Trim(IIf(IsDBNull(RS.Fields("request").Value), "", RS.Fields("request").Value))
            If Not IsDBNull(wkReq) And wkReq <> "" Then
                ' The raw field value, not the trimmed string, is passed to the converter, which
                ' renders it as Japanese-era year and month text.
                Txt_Request.Text = JalviTor.Common.DateMethod.DateMethod.DateTimeToWarekiKanji(RS.Fields("request").Value, JalviTor.Common.DateMethod.DateMethod.WarekiKanjiType.YearMonth)
            Else
                Txt_Request.Text = ""
            End If
            ' A type of 1 labels the total field as a score and 2 labels it as an amount. Any
            ' other value leaves Lbl_Mark unchanged.
            Select Case RS.Fields("type").Value
                Case 1
                    Lbl_Mark.Text = "合計点数"
                Case 2
                    Lbl_Mark.Text = "請求金額"
            End Select
        End If
        RS.Close()
        ' Setting RS to Nothing after closing it keeps the error handler from closing it a second
        ' time if a later step fails.
        RS = Nothing

        '***** 入力項目を使用不可にする *****
        wkFlg = False
        ' This is an OLE system-colour value. As an Integer it is negative, so CStr gives
        ' "-2147483643" and the later CInt turns it back into the same number for
        ' lofncOleColor.
        wkColor = CStr(&H80000005)
        ' Input locking runs before the enable/colour change. If it returns False, this function
        ' also returns False and the remaining steps are skipped.
        If Not lofncKeyLock(wkFlg, wkColor) Then
            Exit Function
        End If

        '*** 各テキストボックスをデフォルトに戻します ***
        wkFlg = False
        ' A second system-colour value, used as the background for the disabled inputs. It travels
        ' as a string and is converted back with CInt inside lofncEnableChange.
        wkColor = CStr(&H8000000F)

        If Not lofncEnableChange(wkFlg, wkColor) Then
            Exit Function
        End If

        '検索ボタンの非活性化
        Cmd_Link.Enabled = False

        ' True is returned only after both lofncKeyLock and lofncEnableChange have succeeded.
        lofncInitial = True
        '初期処理中フラグはここで解除
        loOnInitial = False
        Exit Function

ErrorHandler:
        ' RS is Nothing here if the error came before the recordset opened or after it was
        ' released, so no close is attempted in those cases.
        If Not RS Is Nothing Then RS.Close()
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        Exit Function
    End Function


    '----------------------------------------------------------------------------------------------------------------
    '
    '機能:項目使用可能処理関数
    '
    '引数（Byref）: wkFlg AS Boolean    使用可 / 使用不可
    '     （Byref）: wkColor AS String  背景色
    '
    '----------------------------------------------------------------------------------------------------------------
    Private Function lofncEnableChange(ByRef wkFlg As Boolean, ByRef wkColor As String) As Boolean

        ' Returns True only when every control has been updated. On an error the message is shown
        ' and the caller sees False.
        On Error GoTo ErrorHandler

        '***** 申請書取込ボタンは押下不可 *****
        Txt_Request.ReadOnly = True
        ' The request field is made read-only and the delete button disabled on every call,
        ' whatever wkFlg says. Enabling the form again does not re-enable them.
        Cmd_Del.Enabled = False

        '***** 指定された項目の使用を可能（不可）にする *****

        '被保険者
        Txt_Name.Enabled = wkFlg
        Cbo_BD.Enabled = wkFlg
        ' When enabling, the birthday combo is preset to its second entry (index 1). When
        ' disabling, the existing selection is kept.
        If wkFlg Then
            Cbo_BD.SelectedIndex = 1
        End If

        Txt_BD_Y.Enabled = wkFlg
        Txt_BD_M.Enabled = wkFlg
        Txt_BD_D.Enabled = wkFlg

        Cbo_Insurance.Enabled = wkFlg
        Txt_InsuranceNo.Enabled = wkFlg
        Cbo_Hospitalization.Enabled = wkFlg
        Txt_Rate.Enabled = wkFlg
        Txt_Total.Enabled = wkFlg
        Txt_Payment.Enabled = wkFlg
        Txt_Treatment.Enabled = wkFlg
        Txt_PublicPay1.Enabled = wkFlg
        Txt_PublicPay2.Enabled = wkFlg

        'コマンドボタン
        Cmd_Reg.Enabled = wkFlg                         '更新ボタン
        Cmd_Can.Enabled = wkFlg                         '中止ボタン

        '***** 指定された項目の背景色を変更 *****

        '被保険者
        Txt_Name.BackColor = lofncOleColor(CInt(wkColor))                               '被保険者名背景色取り扱い
        ' Each control gets the same colour. The string is turned back into an Integer (negative
        ' for system-colour values) and converted by lofncOleColor.
        Cbo_BD.BackColor = lofncOleColor(CInt(wkColor))                  '生年月日背景色取り扱い
        Txt_BD_Y.BackColor = lofncOleColor(CInt(wkColor))
        Txt_BD_M.BackColor = lofncOleColor(CInt(wkColor))
        Txt_BD_D.BackColor = lofncOleColor(CInt(wkColor))
        Cbo_Insurance.BackColor = lofncOleColor(CInt(wkColor))                       '保険資格背景色取り扱い
        Txt_InsuranceNo.BackColor = lofncOleColor(CInt(wkColor))                         '保険番号背景色取り扱い
        Cbo_Hospitalization.BackColor = lofncOleColor(CInt(wkColor))                   '入院背景色取り扱い
        Txt_Rate.BackColor = lofncOleColor(CInt(wkColor))                              '給付率背景色取り扱い
        Txt_Total.BackColor = lofncOleColor(CInt(wkColor))                             '計背景色取り扱い
        Txt_Payment.BackColor = lofncOleColor(CInt(wkColor))                          '請求金額
        Txt_Treatment.BackColor = lofncOleColor(CInt(wkColor))
        Txt_PublicPay1.BackColor = lofncOleColor(CInt(wkColor))
        Txt_PublicPay2.BackColor = lofncOleColor(CInt(wkColor))

        lofncEnableChange = True
        Exit Function

ErrorHandler:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        Exit Function

    End Function

    ''' <summary>
    ''' Clicks that leave nothing selected (index -1) are ignored, so the list can be cleared
    ''' without touching the fields.
    ''' </summary>
    Private Sub Lst_Treatment_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Lst_Treatment.SelectedIndexChanged
        If Lst_Treatment.SelectedIndex < 0 Then Exit Sub

        ' Records that the value came from a user pick in the list.
        loClick = True

        ' Splits the chosen item at its first colon: the code goes into Txt_Treatment and the name
        ' into Lbl_TreatmentName. For "12:abc", InStr gives 3, Left takes 2 characters ("12") and
        ' Mid starts at 4 ("abc"). Each item must contain a colon, because without one
        ' Strings.Left receives -1 and raises an exception.
        Lbl_TreatmentName.Text = Mid(VB6.GetItemString(Lst_Treatment, Lst_Treatment.SelectedIndex), InStr(VB6.GetItemString(Lst_Treatment, Lst_Treatment.SelectedIndex), ":") + 1)
        Txt_Treatment.Text = Strings.Left(VB6.GetItemString(Lst_Treatment, Lst_Treatment.SelectedIndex), InStr(VB6.GetItemString(Lst_Treatment, Lst_Treatment.SelectedIndex), ":") - 1)

        ' Focus moves on to the next field before the list is hidden, so the hidden list never
        ' keeps the focus.
        Txt_PublicPay1.Focus()
        Lst_Treatment.Visible = False
    End Sub

    Private Sub Txt_BD_Y_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_BD_Y.TextChanged

        On Error GoTo ErrorHandler

        ' Auto-advance: once the year holds exactly two characters, focus jumps to the month box.
        ' This also fires when the Leave handler pads the text to two digits.
        If Len(Txt_BD_Y.Text) = 2 Then

            Txt_BD_M.Focus()

        End If
        Exit Sub

ErrorHandler:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        Exit Sub

    End Sub

    Private Sub Txt_BD_Y_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_BD_Y.Enter

        On Error GoTo ErrorHandler

        ' Selecting the whole text on entry lets the next typed digit replace the old value.
        Txt_BD_Y.SelectionStart = 0
        Txt_BD_Y.SelectionLength = Len(Txt_BD_Y.Text)

        Exit Sub

ErrorHandler:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        Exit Sub

    End Sub

    Private Sub Txt_BD_Y_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_BD_Y.KeyPress
        ' KeyPress is reduced to a character code so it can be filtered and then written back at
        ' EventExitSub.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        On Error GoTo ErrorHandler

        ' Backspace (8) passes through unchanged so digits can be deleted.
        If KeyAscii = 8 Then GoTo EventExitSub
        ' Enter (13) is turned into 0, which marks the key as handled so no character is inserted.
        If KeyAscii = 13 Then
            KeyAscii = 0
            GoTo EventExitSub
        End If

        ' Any character other than 0-9 is swallowed the same way. For example, "a" becomes 0 and
        ' is dropped.
        If Not Chr(KeyAscii) Like "[0-9]" Then
            KeyAscii = 0
        End If

        GoTo EventExitSub

' After reporting an error, execution falls through to EventExitSub, so the key is still written
' back.
ErrorHandler:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

EventExitSub:
        ' The possibly changed code is written back, and a 0 code sets Handled so the TextBox
        ' ignores the key.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Txt_BD_Y_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_BD_Y.Leave

        On Error GoTo ErrorHandler

        ' Pads a single digit to two: "7" becomes "07". The text is then handed to
        ' lofncCheckNumeric with the caption used for the birthday fields.
        Txt_BD_Y.Text = VB6.Format(Txt_BD_Y.Text, "00")
        Call lofncCheckNumeric(Txt_BD_Y, "生年月日")
        Exit Sub

ErrorHandler:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        Exit Sub

    End Sub

    Private Sub Txt_BD_M_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_BD_M.TextChanged

        On Error GoTo ErrorHandler

        ' Same two-character auto-advance as the year box, moving from month to day.
        If Len(Txt_BD_M.Text) = 2 Then

            Txt_BD_D.Focus()

        End If
        Exit Sub

ErrorHandler:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        Exit Sub

    End Sub

    Private Sub Txt_BD_D_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_BD_D.TextChanged

        On Error GoTo ErrorHandler

        ' After two day digits, focus leaves the birthday group and goes to the insurance combo.
        If Len(Txt_BD_D.Text) = 2 Then

            Cbo_Insurance.Focus()

        End If
        Exit Sub

ErrorHandler:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        Exit Sub

    End Sub

    Private Sub Txt_BD_M_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_BD_M.Enter

        On Error GoTo ErrorHandler

        Txt_BD_M.SelectionStart = 0
        Txt_BD_M.SelectionLength = Len(Txt_BD_M.Text)

        Exit Sub

ErrorHandler:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        Exit Sub
    End Sub

    Private Sub Txt_BD_M_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_BD_M.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        On Error GoTo ErrorHandler

        If KeyAscii = 8 Then GoTo EventExitSub
        If KeyAscii = 13 Then
            KeyAscii = 0
            GoTo EventExitSub
        End If

        If Not Chr(KeyAscii) Like "[0-9]" Then
            KeyAscii = 0
        End If

        GoTo EventExitSub

ErrorHandler:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

EventExitSub:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Txt_BD_M_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_BD_M.Leave

        On Error GoTo ErrorHandler

        ' Pads the month to two digits before the shared numeric check.
        Txt_BD_M.Text = VB6.Format(Txt_BD_M.Text, "00")
        Call lofncCheckNumeric(Txt_BD_M, "生年月日")
        Exit Sub

ErrorHandler:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        Exit Sub

    End Sub

    Private Sub Txt_BD_D_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_BD_D.Enter

        On Error GoTo ErrorHandler

        Txt_BD_D.SelectionStart = 0
        Txt_BD_D.SelectionLength = Len(Txt_BD_D.Text)

        Exit Sub

ErrorHandler:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        Exit Sub

    End Sub

    Private Sub Txt_BD_D_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_BD_D.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        On Error GoTo ErrorHandler

        If KeyAscii = 8 Then GoTo EventExitSub
        If KeyAscii = 13 Then
            KeyAscii = 0
            GoTo EventExitSub
        End If

        If Not Chr(KeyAscii) Like "[0-9]" Then
            KeyAscii = 0
        End If

        GoTo EventExitSub

ErrorHandler:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

EventExitSub:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Txt_BD_D_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_BD_D.Leave
        On Error GoTo ErrorHandler

        ' Pads the day to two digits before the shared numeric check.
        Txt_BD_D.Text = VB6.Format(Txt_BD_D.Text, "00")
        Call lofncCheckNumeric(Txt_BD_D, "生年月日")
        Exit Sub

ErrorHandler:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Same digit-only filter as the birthday boxes, so the city code accepts only 0-9, backspace
    ''' and a suppressed Enter.
    ''' </summary>
    Private Sub Txt_City_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_City.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        On Error GoTo ErrorHandler

        If KeyAscii = 8 Then GoTo EventExitSub
        If KeyAscii = 13 Then
            KeyAscii = 0
            GoTo EventExitSub
        End If

        If Not Chr(KeyAscii) Like "[0-9]" Then
            KeyAscii = 0
        End If

        GoTo EventExitSub

ErrorHandler:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

EventExitSub:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub


    Private Sub Txt_Diagonosis_M_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Diagonosis_M.Enter

        On Error GoTo ErrorHandler

        ' While loKeyLock is set, entering the box does not select its text.
        If loKeyLock Then
            Exit Sub
        Else
            Txt_Diagonosis_M.SelectionStart = 0
            Txt_Diagonosis_M.SelectionLength = Len(Txt_Diagonosis_M.Text)
        End If

        Exit Sub

ErrorHandler:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Sub

    Private Sub Txt_Diagonosis_M_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Diagonosis_M.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        On Error GoTo ErrorHandler
        If KeyAscii = 8 Then GoTo EventExitSub
        If KeyAscii = 13 Then
            KeyAscii = 0
            GoTo EventExitSub
        End If

        If Not Chr(KeyAscii) Like "[0-9]" Then
            KeyAscii = 0
        End If

        ' KeyPress fires before the keystroke is applied, so this checks the text as it was. With
        ' "12" already present, typing "3" triggers validation first. Backspace and Enter have
        ' already jumped past this check.
        If Len(Txt_Diagonosis_M.Text) = 2 Then
            ' The Validating handler is called directly with a non-cancelled argument, so
            ' validation runs without waiting for focus to leave.
            Txt_Diagonosis_M_Validating(Txt_Diagonosis_M, New System.ComponentModel.CancelEventArgs(False))
        End If

        GoTo EventExitSub

ErrorHandler:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

EventExitSub:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Txt_Diagonosis_M_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Txt_Diagonosis_M.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        On Error GoTo ErrorHandler

        ' Enter also runs validation directly. The KeyPress handler drops the Enter character
        ' itself.
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            Txt_Diagonosis_M_Validating(Txt_Diagonosis_M, New System.ComponentModel.CancelEventArgs(False))
        End If

        Exit Sub

ErrorHandler:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        Exit Sub
    End Sub

    Private Sub Txt_Diagonosis_M_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Txt_Diagonosis_M.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Any key other than Enter clears loDay, so only an Enter keystroke leaves that flag as it
        ' was.
        If KeyCode <> System.Windows.Forms.Keys.Enter Then loDay = False
    End Sub

    Private Sub Txt_Diagonosis_M_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Diagonosis_M.Leave
        On Error GoTo ErrorHandler

        ' Pads the month to two digits. Unlike the birthday fields, no numeric check follows here.
        Txt_Diagonosis_M.Text = VB6.Format(Txt_Diagonosis_M.Text, "00")
        Exit Sub

ErrorHandler:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        Exit Sub
    End Sub


End Class
