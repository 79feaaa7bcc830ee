' Runs the focus, keystroke and formatting events for a payment entry form's two public-pay digit
' fields, a rate-code lookup, a nine-digit recipient number and a comma-grouped total. Most fields
' follow one cycle: Enter selects all text, KeyPress admits only digits and backspace, TextChanged
' moves focus on once the field reaches a fixed length, and Leave pads or reformats the value.
' Leaving the recipient field checks its check digit against the city code. When every key field
' is filled and loDay is False, it then calls lofncKeyLock, lofncEnableChange and lofncSearchData
' in that order. The shared flag loKeyLock makes the recipient Enter and Leave handlers do
' nothing, and each handler turns a runtime error into a message box showing the error number and
' description.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class Frm_Entry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' On leaving the first public-pay box, a single character is padded to two digits, for example
    ''' "5" becomes "05"; empty or two-character text is left as it is.
    ''' </summary>
    Private Sub Txt_PublicPay1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_PublicPay1.Leave
        '******************************************************************
        '機能：　補正桁変換イベント
        '引数：　eventSender - イベント変数
        '　　　　eventArgs -    イベント変数
        '戻値：　なし
        '******************************************************************
        On Error GoTo lblErr

        '前0埋め
        If Len(Txt_PublicPay1.Text) = 1 Then
            Txt_PublicPay1.Text = VB6.Format(Txt_PublicPay1.Text, "00")
        End If

        Exit Sub
lblErr:
        ' Errors end here, so a failure shows the message and the rest of the handler is skipped.
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
    End Sub

    Private Sub Txt_PublicPay2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_PublicPay2.TextChanged

        On Error GoTo lblErr

        ' At two characters focus jumps to the register button, so a third digit cannot be typed
        ' without returning to the box.
        If Len(Txt_PublicPay2.Text) = 2 Then
            Cmd_Reg.Focus()
        End If

        Exit Sub
lblErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
    End Sub

    Private Sub Txt_PublicPay2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_PublicPay2.Enter
        '******************************************************************
        '機能：　GotFocusイベント
        '引数：　eventSender - イベント変数
        '　　　　eventArgs -    イベント変数
        '戻値：　なし
        '******************************************************************
        On Error GoTo lblErr

        '文字を全選択状態へ
        Txt_PublicPay2.SelectionStart = 0
        ' Selecting the whole text lets the next typed digit replace the old value instead of
        ' appending to it.
        Txt_PublicPay2.SelectionLength = Len(Txt_PublicPay2.Text)

        Exit Sub
lblErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
    End Sub

    ''' <summary>
    ''' Key filter: the key code is reduced to zero for rejected keys, and lblExit turns zero into a
    ''' handled, suppressed keystroke.
    ''' </summary>
    Private Sub Txt_PublicPay2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_PublicPay2.KeyPress
        '******************************************************************
        '機能：　KeyPressイベント
        '引数：　eventSender - イベント変数
        '　　　　eventArgs -    イベント変数
        '戻値：　なし
        '******************************************************************
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        On Error GoTo lblErr

        'BackSpace
        If KeyAscii = 8 Then GoTo lblExit

        ' Enter (13) is discarded rather than inserted, and it does not move focus here.
        If KeyAscii = 13 Then
            KeyAscii = 0
        Else

            ' Anything that is not a single 0–9 character, such as "a" or "-", is rejected.
            If Chr(KeyAscii) Like "[0-9]" = False Then
                KeyAscii = 0
            End If
        End If

        GoTo lblExit
lblErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
' lblExit is also reached after the error message, so the key is written back even when an error
' occurred.
lblExit:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            ' Handled = True stops the text box from inserting the rejected character.
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Txt_PublicPay2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_PublicPay2.Leave

        On Error GoTo lblErr

        ' Leaving the box pads a lone digit to two characters, the same way as the first
        ' public-pay box.
        If Len(Txt_PublicPay2.Text) = 1 Then
            '1桁⇒2桁変換

            Txt_PublicPay2.Text = VB6.Format(Txt_PublicPay2.Text, "00")
        End If

        Exit Sub
lblErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
    End Sub

    ''' <summary>
    ''' Each edit rebuilds the list of rate codes that start with the typed text and clears the
    ''' shown name until a single match is found.
    ''' </summary>
    Private Sub Txt_Rate_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Rate.TextChanged
        Dim strCode As String
        Dim loResult As Boolean
        Dim loTmp As String

        On Error GoTo lblErr

        Lbl_RateName.Text = ""

        loTmp = Txt_Rate.Text

        'ListBox項目削除
        Do Until Lst_Rate.Items.Count = 0
            ' Items are removed one at a time from the front until the list is empty.
            Lst_Rate.Items.RemoveAt(0)
        Loop

        ' Doubling single quotes keeps the typed text inside the SQL literal, and the trailing *
        ' wildcard matches any code with that prefix, so "1" also matches "10" and "12".
        strCode = "SELECT * FROM T_割合 " & _
                     "Where (T_割合.code) Like '" & Replace(loTmp, "'", "''") & "*'"

        ' The list contents are used only when lofncSetCombo returns True.
        loResult = lofncSetCombo(strCode, Me.Lst_Rate)
        If loResult = False Then
        Else
            'ListBoxが1件の場合名称を表示する
            If Lst_Rate.Items.Count = 1 Then

                ' Items have the form "code:name", so the text after the first colon goes to the
                ' label and the text before it goes back into the box, for example "3:name" gives
                ' label "name" and code "3".
                Lbl_RateName.Text = Mid(VB6.GetItemString(Lst_Rate, 0), InStr(VB6.GetItemString(Lst_Rate, 0), ":") + 1)
                Txt_Rate.Text = Strings.Left(VB6.GetItemString(Lst_Rate, 0), InStr(VB6.GetItemString(Lst_Rate, 0), ":") - 1)

            End If
        End If

        ' A one-character code sends focus straight on to the total, so this field expects
        ' single-character codes.
        If Len(Txt_Rate.Text) = 1 Then

            Txt_Total.Focus()
        End If
        Exit Sub
lblErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
    End Sub

    Private Sub Txt_Rate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Rate.Enter
        '******************************************************************
        '機能：　GotFocusイベント
        '引数：　eventSender - イベント変数
        '　　　　eventArgs -    イベント変数
        '戻値：　なし
        '******************************************************************
        On Error GoTo lblErr

        '文字を全選択状態へ
        Txt_Rate.SelectionStart = 0
        Txt_Rate.SelectionLength = Len(Txt_Rate.Text)

        Exit Sub
lblErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
    End Sub

    Private Sub Txt_Rate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Rate.KeyPress
        '******************************************************************
        '機能：　KeyPressイベント
        '引数：　eventSender - イベント変数
        '　　　　eventArgs -    イベント変数
        '戻値：　なし
        '******************************************************************
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        On Error GoTo lblErr

        'バックスペース
        If KeyAscii = 8 Then GoTo lblExit

        If KeyAscii = 13 Then
            KeyAscii = 0
        Else

            ' As in the other key filters, Enter and any non-digit are suppressed while backspace
            ' passes through.
            If Chr(KeyAscii) Like "[0-9]" = False Then
                KeyAscii = 0
            End If
        End If

        GoTo lblExit
lblErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
lblExit:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Txt_Rate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Rate.Leave

        On Error GoTo lblErr

        'TextBoxがあるのにLblに名称がない場合、TextBoxを空にする

        If Txt_Rate.Text <> "" AndAlso Lst_Rate.Items.Count > 0 Then
            Lbl_RateName.Text = Mid(VB6.GetItemString(Lst_Rate, 0), InStr(VB6.GetItemString(Lst_Rate, 0), ":") + 1)
        End If

        ' A code with no matching name is cleared, so only recognised codes stay in the box.
        If Lbl_RateName.Text = "" Then
            Txt_Rate.Text = ""

        End If

        Exit Sub
lblErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
    End Sub

    Private Sub Txt_Recipient_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Recipient.TextChanged

        On Error GoTo lblErr

        ' After nine digits, focus moves on to the diagnosis combo box.
        If Len(Txt_Recipient.Text) = 9 Then
            Cbo_Diagonosis.Focus()
            Exit Sub
        End If

        Exit Sub
lblerr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
    End Sub

    Private Sub Txt_Recipient_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Recipient.Enter

        On Error GoTo lblErr

        '終了強制条件の場合は処理をしない
        If loKeyLock = True Then
            Exit Sub
        End If

        Txt_Recipient.SelectionStart = 0
        Txt_Recipient.SelectionLength = Len(Txt_Recipient.Text)

        Exit Sub
lblerr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
    End Sub

    Private Sub Txt_Recipient_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Recipient.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        On Error GoTo lblErr

        'バックスペース
        If KeyAscii = 8 Then GoTo lblExit

        ' There is no separate Enter branch here, but Chr(13) fails the digit pattern and is
        ' suppressed anyway.
        If Chr(KeyAscii) Like "[0-9]" = False Then
            KeyAscii = 0
        End If

        GoTo lblExit
lblErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
lblExit:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Txt_Recipient_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Recipient.Leave
        '---------------------------
        '機能：　LostFocusイベント
        '引数：　eventSender - イベント変数
        '　　　　eventArgs -    イベント変数
        '戻値：　なし
        '---------------------------
        Dim loCheckDigit As String

        Dim loResult As Boolean

        Dim Msg As String
        Dim stTmp As String

        On Error GoTo lblErr

        '終了強制条件の場合は処理をしない
        If loKeyLock = True Then
            Exit Sub
        End If


        'TextBoxを９ケタ化
        Txt_Recipient.Text = VB6.Format(Txt_Recipient.Text, "000000000")

        If Trim(Txt_Recipient.Text) <> "" Then

            '5.07追加
            loCheckDigit = VB6.Format(Txt_City.Text, "00") & "1" & Strings.Left(Trim(Txt_Recipient.Text), 8)

            If lofncCheckDigit(loCheckDigit) <> Strings.Right(Trim(Txt_Recipient.Text), 1) Then

                Msg = ""
                Msg = Msg & "受給者番号が間違っています。" & vbCr
                Msg = Msg & "継続してもよろしいですか？" & vbCr

                ' The MsgBox result is stored as numeric text under Option Strict Off, so it is
                ' compared with CStr(vbNo) rather than with the enum value.
                stTmp = MsgBox(Msg, MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "入力チェック")
                ' Answering No returns focus to the recipient box and skips the search, while Yes
                ' carries on with the number as entered.
                If stTmp = CStr(vbNo) Then
                    Txt_Recipient.Focus()
                    Exit Sub
                End If
            End If
        End If

        ' The search runs only when city, recipient, diagnosis, diagnosis year and month are all
        ' filled and loDay is False; otherwise leaving the box does nothing more.
        If Trim(Txt_City.Text) = "" Or _
           Trim(Txt_Recipient.Text) = "" Or _
           Trim(Cbo_Diagonosis.Text) = "" Or _
           Trim(Txt_Diagonosis_Y.Text) = "" Or _
           Trim(Txt_Diagonosis_M.Text) = "" Or _
           loDay = True Then
            Exit Sub

        Else

            ' Key locking, the enablement change and the data search run in that order, and the
            ' chain stops at the first call that returns False.
            loResult = lofncKeyLock(True, &H8000000F)
            If loResult = False Then
                Exit Sub
            End If
            loResult = lofncEnableChange(True, &H80000005)
            If loResult = False Then
                Exit Sub
            End If

            If lofncSearchData() = False Then
                Exit Sub
            End If
            Exit Sub
        End If

        Exit Sub

lblErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
    End Sub

    Private Sub Txt_Total_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Total.TextChanged

        On Error GoTo lblErr

        ' Ten characters move focus to the payment box; comma-grouped text counts its commas
        ' toward that length.
        If Len(Txt_Total.Text) = 10 Then
            Txt_Payment.Focus()
            Exit Sub
        End If

        Exit Sub

lblErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
    End Sub

    Private Sub Txt_Total_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Total.Enter
        '******************************************************************
        '機能：　GotFocusイベント
        '引数：　eventSender - イベント変数
        '　　　　eventArgs -    イベント変数
        '戻値：　なし
        '******************************************************************
        On Error GoTo lblErr

        '文字を全選択状態へ
        Txt_Total.SelectionStart = 0
        Txt_Total.SelectionLength = Len(Txt_Total.Text)

        Exit Sub
lblErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
    End Sub

    Private Sub Txt_Total_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Total.KeyPress
        '******************************************************************
        '機能：　KeyPressイベント
        '引数：　eventSender - イベント変数
        '　　　　eventArgs -    イベント変数
        '戻値：　なし
        '******************************************************************
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim loNumber As Short

        On Error GoTo lblErr

        'BackSpace
        If KeyAscii = 8 Then GoTo lblExit

        If KeyAscii = 13 Then
            KeyAscii = 0
        Else
            If Chr(KeyAscii) Like "[0-9]" = False Then
                KeyAscii = 0
            End If
        End If

        ' The limit is checked after the digit filter, so at ten comma-free characters even a
        ' digit is refused, while backspace has already returned and still works.
        loNumber = InStr(Txt_Total.Text, ",")
        ' Text that already has commas from formatting is not length-limited here.
        If Len(Txt_Total.Text) = 10 And loNumber = 0 Then
            KeyAscii = 0
        End If

        GoTo lblExit
lblErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
lblExit:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Txt_Total_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Total.Leave
        '******************************************************************
        '機能：　LostFoucsイベント
        '引数：　eventSender - イベント変数
        '　　　　eventArgs -    イベント変数
        '戻値：　なし
        '******************************************************************

        On Error GoTo lblErr

        '数字変換（３桁カンマ区切り）
        Txt_Total.Text = VB6.Format(Txt_Total.Text, "#,###,###,###,###")

        Exit Sub
lblErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
    End Sub

End Class
