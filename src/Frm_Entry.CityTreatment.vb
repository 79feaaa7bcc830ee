' Drives two code-entry pairs on an entry form, city and treatment, each made of a text box, a
' pick list and a name label. Typing filters the list by code prefix through lofncSetCombo, and a
' single match or a list pick fills in both the code and the name. Leaving the box takes the name
' from the first list item, or clears the code when no name was found. The shared loClick flag
' marks that the last change came from a list pick, so the TextChanged and Leave handlers keep the
' label, and Leave resets the flag. Once the city and the other header fields are complete, the
' city Leave handler locks those fields, which sets loKeyLock and makes the city Enter and Leave
' handlers do nothing.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class Frm_Entry
    Inherits System.Windows.Forms.Form

    Private Sub Lst_City_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Lst_City.SelectedIndexChanged
        If Lst_City.SelectedIndex < 0 Then 'リストが選択されていない場合は処理を抜ける
            Exit Sub
        End If

        ' This is set before Txt_City.Text changes below, so Txt_City_TextChanged keeps the label
        ' instead of clearing it, and the Leave handler can tell a pick from typed input.
        loClick = True

        ' Items are stored as "code:name". For "12:Foo", InStr gives 3, so Mid from 4 yields "Foo"
        ' and Left 2 yields "12".
        Lbl_CityName.Text = Mid(GetItemString(Lst_City, Lst_City.SelectedIndex), InStr(GetItemString(Lst_City, Lst_City.SelectedIndex), ":") + 1)
        Txt_City.Text = Microsoft.VisualBasic.Left(GetItemString(Lst_City, Lst_City.SelectedIndex), InStr(GetItemString(Lst_City, Lst_City.SelectedIndex), ":") - 1)
        Txt_Recipient.Focus()
        Lst_City.Visible = False
    End Sub

    ''' <summary>
    ''' Rebuilds the city list on every edit from the codes that start with the typed text. Quotes
    ''' are doubled so a typed apostrophe stays inside the SQL literal, and the trailing * makes the
    ''' Like a prefix match.
    ''' </summary>
    Private Sub Txt_City_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_City.TextChanged
        Dim wkstr As String

        If loClick = False Then 'リストから選択されたフラグをリセット
            Lbl_CityName.Text = ""
        End If

        '入力された値を取得
        wkstr = Txt_City.Text

        '前回のデータをクリア
        Lst_City.SelectedIndex = -1
        ' Items.Count is used as a Boolean, so the loop removes the first item until the list is
        ' empty.
        While Lst_City.Items.Count
            Lst_City.Items.RemoveAt(0)
        End While

        'コンボデータをセットする
        If lofncSetCombo("SELECT * FROM T_市町村 Where (T_市町村.code) Like '" & Replace(wkstr, "'", "''") & "*'", Lst_City) = False Then
            ' Even when the lookup fails, a two-character code still moves focus on to the
            ' recipient field.
            If Len(Txt_City.Text) = 2 Then Txt_Recipient.Focus()
            Exit Sub
        End If

        '１件のみの場合テキストにセット
        If loClick = False And Lst_City.Items.Count = 1 Then
            ' If "1" matches only "12:Foo", the label becomes "Foo" and the text "12". That
            ' assignment re-enters this handler, which finds the same single match and sets the
            ' same text, so no further change event follows.
            Lbl_CityName.Text = Mid(GetItemString(Lst_City, 0), InStr(GetItemString(Lst_City, 0), ":") + 1)
            Txt_City.Text = Microsoft.VisualBasic.Left(GetItemString(Lst_City, 0), InStr(GetItemString(Lst_City, 0), ":") - 1)
        End If

        ' A two-character code is treated as complete and moves focus on to the recipient field.
        If Len(Txt_City.Text) = 2 Then Txt_Recipient.Focus()

    End Sub
    ''' <summary>
    ''' While the header fields are locked (loKeyLock), entering the box neither selects the text
    ''' nor reopens the list.
    ''' </summary>
    Private Sub Txt_City_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_City.Enter
        If loKeyLock = True Then Exit Sub
        Txt_City.SelectionStart = 0
        Txt_City.SelectionLength = Len(Txt_City.Text)
        Lst_City.Visible = True
    End Sub

    ''' <summary>
    ''' Resolves the city name on exit and, when the header is complete, moves the form into its
    ''' locked state.
    ''' </summary>
    Private Sub Txt_City_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_City.Leave
        If loKeyLock = True Then Exit Sub
        ' These are OLE system colour values, button face and window background, for
        ' lofncOleColor.
        Const wkButtonFace As Integer = &H8000000F
        Const wkWindowBackground As Integer = &H80000005

        ' An empty code skips the name lookup and the lock, and resets the change state through
        ' lofncEnableChange(False, ...).
        If Txt_City.Text <> "" Then
            If loClick = False Then 'クリック以外のエンターキーでこの処理が通った場合
                If Lst_City.Items.Count > 0 Then
                    ' On a keyboard exit the name comes from the first filtered item. An empty
                    ' list leaves the label empty, so the code is cleared at the end.
                    Lbl_CityName.Text = Mid(GetItemString(Lst_City, 0), InStr(GetItemString(Lst_City, 0), ":") + 1)
                End If
            Else 'クリックされた場合、フラグをリセット
                loClick = False
            End If
            ' The fields are locked and the data is searched only when the code has a name, all four
            ' entry fields are filled and loDay is False. Otherwise nothing is locked.
            If Lbl_CityName.Text = "" Or _
                Trim(Txt_Recipient.Text) = "" Or _
                Trim(Cbo_Diagonosis.Text) = "" Or _
            Trim(Txt_Diagonosis_Y.Text) = "" Or _
            Trim(Txt_Diagonosis_M.Text) = "" Or _
            loDay = True Then
            Else
                '登録ボタンの使用可を設定
                If lofncKeyLock(True, wkButtonFace) = False Then Exit Sub

                '保留データが存在するかをみる
                If lofncEnableChange(True, wkWindowBackground) = False Then Exit Sub

                ' Locking, the change state and the search run in that order. Any failure leaves
                ' the sub before the final check, so the code text is kept.
                If lofncSearchData() = False Then Exit Sub 'データが取得出来なかった場合は処理をぬける
            End If
        Else
            '登録ボタンの使用可を設定
            If lofncEnableChange(False, wkButtonFace) = False Then Exit Sub
        End If

        ' A code that did not resolve to a name is wiped, so the box never keeps an unknown code.
        If Lbl_CityName.Text = "" Then Txt_City.Text = ""

    End Sub

    ''' <summary>
    ''' Filters the same way as the city box, against the treatment table. A failed lookup just
    ''' returns, a two-character code moves focus to Txt_PublicPay1, and errors are shown in a
    ''' message box instead of propagating.
    ''' </summary>
    Private Sub Txt_Treatment_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Treatment.TextChanged
        On Error GoTo LocalErr
        Dim wkstr As String

        If loClick = False Then 'リストから選択されたフラグをリセット
            Lbl_TreatmentName.Text = ""
        End If

        '入力された値を取得
        wkstr = Txt_Treatment.Text

        '前回のデータをクリア
        Lst_Treatment.SelectedIndex = -1
        While Lst_Treatment.Items.Count
            Lst_Treatment.Items.RemoveAt(0)
        End While

        'コンボデータをセットする
        If lofncSetCombo("SELECT * FROM T_診療科 Where (T_診療科.code) Like '" & Replace(wkstr, "'", "''") & "*'", Lst_Treatment) = False Then
            Exit Sub
        End If

        '１件のみの場合テキストにセット
        If loClick = False And Lst_Treatment.Items.Count = 1 Then
            Lbl_TreatmentName.Text = Mid(GetItemString(Lst_Treatment, 0), InStr(GetItemString(Lst_Treatment, 0), ":") + 1)
            Txt_Treatment.Text = Microsoft.VisualBasic.Left(GetItemString(Lst_Treatment, 0), InStr(GetItemString(Lst_Treatment, 0), ":") - 1)
        End If

        If Len(Txt_Treatment.Text) = 2 Then Txt_PublicPay1.Focus()

        Exit Sub
LocalErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & _
                "エラーコード：" & Str(Err.Number) & vbCrLf & _
                 Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Sub

    ''' <summary>
    ''' Unlike the city box, this one is not skipped while loKeyLock is set.
    ''' </summary>
    Private Sub Txt_Treatment_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Treatment.Enter
        Txt_Treatment.SelectionStart = 0
        Txt_Treatment.SelectionLength = Len(Txt_Treatment.Text)
        Lst_Treatment.Visible = True
    End Sub

    Private Sub Txt_Treatment_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Treatment.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        On Error GoTo LocalErr
        ' Backspace passes through unchanged.
        If KeyAscii = 8 Then 'BackSpace
            GoTo EventExitSub
        End If
        '半角数字以外の時はキーイベントをキャンセル
        If KeyAscii = 13 Then
            KeyAscii = 0
        Else
            If Not Chr(KeyAscii) Like "[0-9]" Then
                KeyAscii = 0
            End If
        End If
        GoTo EventExitSub

LocalErr: 'エラー時処理
        MsgBox("予期せぬエラーです。" & vbCrLf & _
                "エラーコード：" & Str(Err.Number) & vbCrLf & _
                 Err.Description, MsgBoxStyle.Exclamation, "エラー")
EventExitSub:
        ' Writing the code back and setting Handled for 0 is what suppresses the key. The error
        ' path also falls through to here.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Works like Txt_City_Leave, without the lock and search steps.
    ''' </summary>
    Private Sub Txt_Treatment_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Treatment.Leave

        If Txt_Treatment.Text <> "" Then
            If loClick = False Then 'クリック以外のエンターキーでこの処理が通った場合
                If Lst_Treatment.Items.Count > 0 Then
                    Lbl_TreatmentName.Text = Mid(GetItemString(Lst_Treatment, 0), InStr(GetItemString(Lst_Treatment, 0), ":") + 1)
                End If
            Else 'クリックされた場合、フラグをリセット
                loClick = False
            End If
        End If

        If Lbl_TreatmentName.Text = "" Then Txt_Treatment.Text = ""

    End Sub

    ''' <summary>
    ''' Locks (True) or unlocks the city, recipient and diagnosis fields and paints them with an OLE
    ''' colour given as a number. The colour arrives as a String and is turned back with CInt before
    ''' lofncOleColor converts it. Returns True only when every step runs without an error.
    ''' </summary>
    Private Function lofncKeyLock(ByRef wkFlg As Boolean, ByRef wkColor As String) As Boolean
        On Error GoTo LocalErr

        lofncKeyLock = False

        Txt_City.ReadOnly = wkFlg
        Txt_Recipient.ReadOnly = wkFlg
        ' The combo box has no ReadOnly property, so it is disabled instead.
        If wkFlg = True Then
            Cbo_Diagonosis.Enabled = False
        Else
            Cbo_Diagonosis.Enabled = True
        End If
        Txt_Diagonosis_Y.ReadOnly = wkFlg
        Txt_Diagonosis_M.ReadOnly = wkFlg

        'ROコントロールの背景色変更
        Txt_City.ReadOnly = wkFlg
        Txt_Recipient.ReadOnly = wkFlg
        Txt_Diagonosis_Y.ReadOnly = wkFlg
        Txt_Diagonosis_M.ReadOnly = wkFlg

        Txt_City.BackColor = lofncOleColor(CInt(wkColor))
        Txt_Recipient.BackColor = lofncOleColor(CInt(wkColor))
        Cbo_Diagonosis.BackColor = lofncOleColor(CInt(wkColor))
        Txt_Diagonosis_Y.BackColor = lofncOleColor(CInt(wkColor))
        Txt_Diagonosis_M.BackColor = lofncOleColor(CInt(wkColor))

        Txt_City.BackColor = lofncOleColor(CInt(wkColor))
        Txt_Recipient.BackColor = lofncOleColor(CInt(wkColor))
        Txt_Diagonosis_Y.BackColor = lofncOleColor(CInt(wkColor))
        Txt_Diagonosis_M.BackColor = lofncOleColor(CInt(wkColor))

        ' Recording the state here is what makes Txt_City_Enter and Txt_City_Leave return early
        ' while the fields are locked.
        loKeyLock = wkFlg


        lofncKeyLock = True

        Exit Function

LocalErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & _
                "エラーコード：" & Str(Err.Number) & vbCrLf & _
                 Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Function

    ''' <summary>
    ''' Shows Frm_SubEntry modally, disposes it on close through Using, then shows this form again.
    ''' </summary>
    Private Sub SubGamen()
        Using frmSub As New Frm_SubEntry
            frmSub.ShowDialog()
        End Using
        Me.Show()
    End Sub

    ''' <summary>
    ''' データありのラベルを表示・非表示
    ''' </summary>
    Private Sub WkDataAriChk()
        Const Sql As String = "SELECT * " & _
                              " FROM WK_データ"
        Dim rs As DAO.Recordset

        rs = gbSess.OpenRecordset(Sql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' A recordset over an empty table opens at EOF, so the label shows only when WK_データ holds
        ' at least one row.
        If rs.EOF Then
            Lbl_DataAri.Visible = False
        Else
            Lbl_DataAri.Visible = True
        End If
        rs.Close()
        rs = Nothing

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only for events attached to it with AddHandler. It hides
    ''' the city pick list.
    ''' </summary>
    Private Sub SetVisibleFalse_LstCity(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Lst_City.Visible = False
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only for events attached to it with AddHandler. It hides
    ''' the treatment pick list.
    ''' </summary>
    Private Sub SetVisibleFalse_LstTreatment(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Lst_Treatment.Visible = False
    End Sub

End Class
