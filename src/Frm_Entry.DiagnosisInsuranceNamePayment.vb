' Input handlers on the entry form for the diagnosis year and month, insured number, name, payment
' and first public-payer number boxes. They filter keystrokes to digits, select existing text on
' entry, move focus to the next control once a set length is reached, and pad or format values
' when focus leaves. The year and month boxes share one validation path: it builds an era-based
' date from the era box, the two boxes and the request month box, checks it against range rules,
' and then calls the lock, enable and search routines in that order once every required key field
' is filled. The form-level flag loDay is set whenever that validation rejects input or the user
' declines, and while it is set both validators return at once. Only a non-Enter key release in
' the year box clears it. Every handler routes runtime errors to a generic message box instead of
' letting them escape the event.
Option Strict Off
Option Explicit On

Imports JalviTor.Common.TypeMethod.TypeMethod ' ADD 2018/05/28 #285
Imports JalviTor.Common.DateMethod.DateMethod ' ADD 2018/05/28 #285

Partial Class Frm_Entry
    Inherits System.Windows.Forms.Form

#Region "実診療年月に値が入力されたときのイベント処理 Txt_Diagonosis_M_Validating"
    'UPGRADE_WARNING: イベント Txt_Diagonosis_M.Validating は Activate の前に発生するよう変更されました。 をクリックしてください。
    Private Sub Txt_Diagonosis_M_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Txt_Diagonosis_M.Validating
        ' Works on a local copy of the cancel flag and writes it back at ErrExit, so every path
        ' reports its result to the framework, including the error handler, which falls through to
        ' that label.
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo FieldValidatingErr
        Dim DiagnosisYM As String
        Dim DiagnosisY As String
        Dim DiagnosisM As String

        Dim DiffMonth As Short

        Dim YesNo As String
        Dim ss As String

        ' Skips validation entirely while the form is locked or while an earlier rejection is
        ' still pending (loDay), leaving eventArgs.Cancel as it was.
        If loKeyLock = True Then Exit Sub
        If loDay = True Then Exit Sub

        '■数値のみの入力の確認
        If Trim(Txt_Diagonosis_M.Text) <> "" Then
            ' A non-numeric month is reported through lofncCheckNumeric and keeps focus in the box
            ' through Cancel; unlike the range checks below, this path does not set loDay.
            If Not lofncCheckNumeric(Txt_Diagonosis_M, "実診療年月") Then
                Cancel = True
                GoTo ErrExit
            End If
        End If

        '   月2桁フォーマット設定
        Txt_Diagonosis_M.Text = VB6.Format(Txt_Diagonosis_M.Text, "00")

        DiagnosisY = Trim(Txt_Diagonosis_Y.Text)    '   診断開始年月の年
        DiagnosisM = Trim(Txt_Diagonosis_M.Text)    '   診断開始年月の月

        ' Range checks run only when both year and month hold text; with either empty the code
        ' falls to the required-field test below, which then also does nothing.
        If DiagnosisY <> "" And DiagnosisM <> "" Then

            ' Joins era, year, 年, month and 月; every check below appends 01日, so all comparisons
            ' are made on the first day of the month.
            DiagnosisYM = Txt_Diagonosis.Text & DiagnosisY & "年" & DiagnosisM & "月"

            '★■日付型(null)チェック CHANGE START 2018/05/28 #285
            'diagnosisYMが0の時
            If (DiagnosisYM & "01日").WarekiKanjiggyyMMddToDateTime = Nothing Then
                ss = ""
                ss = ss & "実診療年月の入力に誤りがあります。　" & vbCr
                MsgBox(ss, MsgBoxStyle.Exclamation, "処理確認")
                Txt_Diagonosis_Y.Focus()
                Cancel = True
                loDay = True
                GoTo ErrExit

            End If
            '★■CHANGE END 2018/05/28 #285

            '   実診療年月に請求月より未来の年月が入力されていないかチェック
            If (DiagnosisYM & "01日").WarekiKanjiggyyMMddToDateTime > DateAdd(DateInterval.Month, -1, (Txt_Request.Text & "01日").WarekiKanjiggyyMMddToDateTime) Then
                ss = ""
                ss = ss & "実診療年月に請求月より未来の年月が入力されています。　" & vbCr
                MsgBox(ss, MsgBoxStyle.Exclamation, "処理確認")
                Cancel = True
                loDay = True
                Txt_Diagonosis_Y.Focus()
                GoTo ErrExit
            End If

            '   実診療年月に平成19年2月以前の日付が入力されていないかチェック
            If (DiagnosisYM & "01日").WarekiKanjiggyyMMddToDateTime < DateNumberToDateTime(20070301L) Then
                ss = ""
                ss = ss & "実診療年月が、平成19年2月以前のものは入力できません。　" & vbCr
                MsgBox(ss, MsgBoxStyle.Exclamation, "処理確認")
                Txt_Diagonosis_Y.Focus()
                Cancel = True
                loDay = True
                GoTo ErrExit
            End If

            '   請求月より37ヶ月以上過去の年月が入力されていないかチェック
            DiffMonth = DateDiff(DateInterval.Month, (DiagnosisYM & "01日").WarekiKanjiggyyMMddToDateTime, (Txt_Request.Text & "01日").WarekiKanjiggyyMMddToDateTime)
            If DiffMonth >= 37 Then
                ss = ""
                ss = ss & "請求月より37ヶ月以上過去の年月が入力されていますが、" & vbCr
                ss = ss & "登録してもよろしいですか？" & vbCr
                ' The MsgBoxResult is stored in a String under Option Strict Off and compared with
                ' vbNo converted the same way; only an explicit No cancels, and Yes lets the value
                ' through without touching loDay.
                YesNo = MsgBox(ss, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "入力チェック")
                If YesNo = CStr(vbNo) Then
                    Txt_Diagonosis_Y.Focus()
                    Cancel = True
                    loDay = True
                    GoTo ErrExit
                End If

            End If

        End If


        ' The empty Then branch means nothing happens until city, recipient, diagnosis combo, year
        ' and month all hold text; this validator rereads the year and month boxes rather than
        ' using its locals.
        If Trim(Txt_City.Text) = "" Or Trim(Txt_Recipient.Text) = "" Or Trim(Cbo_Diagonosis.Text) = "" Or Trim(Txt_Diagonosis_Y.Text) = "" Or Trim(Txt_Diagonosis_M.Text) = "" Then

        Else
            ' Once all keys are present, lofncKeyLock, lofncEnableChange and lofncSearchData run
            ' in that order, and a False from any of them stops the later ones without setting
            ' Cancel.
            If Not lofncKeyLock(True, &H8000000F) Then
                GoTo ErrExit
            End If
            If Not lofncEnableChange(True, &H80000005) Then
                GoTo ErrExit
            End If
            If lofncSearchData() = False Then
                GoTo ErrExit
            End If
        End If

        ' Jumps past the error handler so a normal run never shows the unexpected-error box.
        GoTo RESUME_NEXT1

' Reached through On Error; after the message, control falls into ErrExit, so whatever cancel
' value had been reached before the error is still written back.
FieldValidatingErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
RESUME_NEXT1:
ErrExit:
        eventArgs.Cancel = Cancel

    End Sub
#End Region

#Region "実診療年が入力されたときのイベント処理 Txt_Diagonosis_Y_TextChanged"
    '========================================================================================
    '   機能：実診療年が入力されたときのイベント処理【TextChnaged】　2010/07/12 ADD START
    '========================================================================================
    Private Sub Txt_Diagonosis_Y_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Diagonosis_Y.TextChanged

        On Error GoTo TEXTCHANGED_ERR

        ' Auto-advance: the second digit moves focus to the month box, which raises this box's
        ' Leave and then its Validating event.
        If Len(Txt_Diagonosis_Y.Text) = 2 Then Txt_Diagonosis_M.Focus()

        Exit Sub

TEXTCHANGED_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

    End Sub
#End Region

#Region "実診療年にフォーカスがきた時のイベント処理 Txt_Diagonosis_Y_Enter"
    '========================================================================================
    '   機能：実診療年にフォーカスがきた時のイベント処理【Enter】　2010/07/12 ADD START
    '========================================================================================
    Private Sub Txt_Diagonosis_Y_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Diagonosis_Y.Enter

        On Error GoTo ENTER_ERR

        ' While loKeyLock is set the existing selection is left as it is.
        If loKeyLock = True Then Exit Sub

        With Txt_Diagonosis_Y
            ' Selecting the whole text makes the next digit typed replace the value instead of
            ' being appended.
            .SelectionStart = 0
            .SelectionLength = Len(Txt_Diagonosis_Y.Text)
        End With

        Exit Sub

ENTER_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

    End Sub
#End Region

#Region "Return押下時のイベント処理 Txt_Diagonosis_Y_KeyDown"
    '================================================================================
    '   機能：Return押下時のイベント処理【KeyDown】　2010/07/12 ADD START
    '================================================================================
    Private Sub Txt_Diagonosis_Y_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Txt_Diagonosis_Y.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        On Error GoTo KEYDOWN_ERR

        ' Enter runs the year validator directly with a fresh CancelEventArgs whose Cancel result
        ' is discarded here, so only the validator's own focus change and loDay update take
        ' effect.
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            Txt_Diagonosis_Y_Validating(Txt_Diagonosis_Y, New System.ComponentModel.CancelEventArgs(False))
        End If

        Exit Sub

KEYDOWN_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

    End Sub
#End Region

#Region "英数値以外の入力ができなくする設定 Txt_Diagonosis_Y_KeyPress"
    '================================================================================
    '   機能：英数値以外の入力ができなくする設定【KeyPress】　2010/07/12 ADD START
    '================================================================================
    Private Sub Txt_Diagonosis_Y_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Diagonosis_Y.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        On Error GoTo KEYPRESS_ERR

        ' Backspace (8) passes so editing still works, Enter (13) is swallowed because KeyDown
        ' already acts on it, and any other character outside 0-9 is blocked.
        If KeyAscii = 8 Then
        ElseIf KeyAscii = 13 Then
            KeyAscii = 0

        Else
            If Chr(KeyAscii) Like "[0-9]" = False Then
                KeyAscii = 0
            End If

        End If

        GoTo RESUME_NEXT_KEYPRESS

' After an error the code still falls through to RESUME_NEXT_KEYPRESS, so the key value reached so
' far is written back to the event.
KEYPRESS_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

RESUME_NEXT_KEYPRESS:
        ' A blocked key becomes character 0 and is marked Handled, which stops the TextBox from
        ' inserting it.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub
#End Region

#Region "keyup時のイベント処理 Txt_Diagonosis_Y_KeyUp"
    '================================================================================
    '   機能：keyup時のイベント処理【KeyDown】　2010/07/12 ADD START
    '================================================================================
    Private Sub Txt_Diagonosis_Y_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Txt_Diagonosis_Y.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' The Enter release is ignored so that a loDay set by the KeyDown-triggered validation
        ' survives the same key press; any other key release clears loDay and lets both validators
        ' run again.
        If KeyCode = 13 Then GoTo KEYUP_ERR

        loDay = False

KEYUP_ERR:

    End Sub
#End Region

#Region "実診療年からフォーカスが離れた時の処理 Txt_Diagonosis_Y_Leave"
    '========================================================================================
    '   機能：実診療年からフォーカスが離れた時の処理【Leave】　2010/07/12 ADD START
    '========================================================================================
    Private Sub Txt_Diagonosis_Y_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Diagonosis_Y.Leave

        On Error GoTo LEAVE_ERR

        '   フォームに表示
        Txt_Diagonosis_Y.Text = VB6.Format(Txt_Diagonosis_Y.Text, "00")

        Exit Sub

LEAVE_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

    End Sub
#End Region

#Region "実診療月に値が入力されたときのイベント処理 Txt_Diagonosis_Y_Validating"
    '================================================================================
    '   機能：実診療月に値が入力されたときのイベント処理【Validating】　2010/07/12 ADD START
    '================================================================================
    'UPGRADE_WARNING: イベント Txt_Diagonosis_Y.Validating は Activate の前に発生するよう変更されました。 をクリックしてください。
    Private Sub Txt_Diagonosis_Y_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles Txt_Diagonosis_Y.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        On Error GoTo FieldValidatingErr
        Dim DiagnosisYM As String
        Dim DiagnosisY As String
        Dim DiagnosisM As String

        Dim DiffMonth As Short

        Dim YesNo As String
        Dim ss As String

        ' Same early exits as the month validator: a locked form or a pending rejection skips all
        ' checks.
        If loKeyLock = True Then Exit Sub
        If loDay = True Then Exit Sub

        '■数値のみの入力の確認
        If Trim(Txt_Diagonosis_Y.Text) <> "" Then
            If Not lofncCheckNumeric(Txt_Diagonosis_Y, "実診療年月") Then
                Cancel = True
                GoTo ErrExit
            End If
        End If

        ' The year has been padded by Leave; the month box may still be empty if it has not been
        ' visited, in which case the range checks are skipped.
        DiagnosisY = Trim(Txt_Diagonosis_Y.Text)    '   診断開始年月の年
        DiagnosisM = Trim(Txt_Diagonosis_M.Text)    '   診断開始年月の月

        If DiagnosisY <> "" And DiagnosisM <> "" Then

            DiagnosisYM = Txt_Diagonosis.Text & DiagnosisY & "年" & DiagnosisM & "月"

            '★■日付型(null)チェック CHANGE START 2018/05/28 #285
            'diagnosisYMが0の時
            If (DiagnosisYM & "01日").WarekiKanjiggyyMMddToDateTime = Nothing Then
                ss = ""
                ss = ss & "実診療年月の入力に誤りがあります" & vbCr
                MsgBox(ss, MsgBoxStyle.Exclamation, "処理確認")
                Txt_Diagonosis_Y.Focus()
                Cancel = True
                loDay = True
                GoTo ErrExit

            End If
            '★■CHANGE END 2018/05/28 #285

            '   実診療年月に請求月より未来の年月が入力されていないかチェック
            If (DiagnosisYM & "01日").WarekiKanjiggyyMMddToDateTime > (Txt_Request.Text & "01日").WarekiKanjiggyyMMddToDateTime Then
                ss = ""
                ss = ss & "実診療年月に請求月より未来の年月が入力されています。　" & vbCr
                MsgBox(ss, MsgBoxStyle.Exclamation, "処理確認")
                Txt_Diagonosis_Y.Focus()
                Cancel = True
                loDay = True
                GoTo ErrExit
            End If

            '   実診療年月に平成19年2月以前の日付が入力されていないかチェック
            If (DiagnosisYM & "01日").WarekiKanjiggyyMMddToDateTime < DateNumberToDateTime(20070301L) Then
                ss = ""
                ss = ss & "実診療年月が、平成19年2月以前のものは入力できません。　" & vbCr
                MsgBox(ss, MsgBoxStyle.Exclamation, "処理確認")
                Txt_Diagonosis_Y.Focus()
                Cancel = True
                loDay = True
                GoTo ErrExit
            End If

            '   請求月より37ヶ月以上過去の年月が入力されていないかチェック
            DiffMonth = DateDiff(DateInterval.Month, (DiagnosisYM & "01日").WarekiKanjiggyyMMddToDateTime, (Txt_Request.Text & "01日").WarekiKanjiggyyMMddToDateTime)
            ' Same 37-month rule as the month validator: only a No answer cancels and sets loDay.
            If DiffMonth >= 37 Then
                ss = ""
                ss = ss & "請求月より37ヶ月以上過去の年月が入力されていますが、" & vbCr
                ss = ss & "登録してもよろしいですか？" & vbCr
                YesNo = MsgBox(ss, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "入力チェック")
                If YesNo = CStr(vbNo) Then
                    Txt_Diagonosis_Y.Focus()
                    Cancel = True
                    loDay = True
                    GoTo ErrExit
                End If

            End If

        End If

        ' Uses the trimmed locals for year and month, so whitespace-only values count as empty and
        ' the sequence below does not start.
        If Trim(Txt_City.Text) = "" Or Trim(Txt_Recipient.Text) = "" Or Trim(Cbo_Diagonosis.Text) = "" Or DiagnosisY = "" Or DiagnosisM = "" Then

        Else
            ' When the month box was filled before the year box, this is the call that starts the
            ' lock, enable and search sequence; a False from any step skips the rest.
            If Not lofncKeyLock(True, &H8000000F) Then
                GoTo ErrExit
            End If
            If Not lofncEnableChange(True, &H80000005) Then
                GoTo ErrExit
            End If
            If lofncSearchData() = False Then
                GoTo ErrExit
            End If

        End If

        GoTo RESUME_NEXT1

FieldValidatingErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
RESUME_NEXT1:
ErrExit:
        eventArgs.Cancel = Cancel

    End Sub
#End Region

#Region "被保険者番号が入力されたときのイベント処理 Txt_InsuranceNo_TextChanged"
    '========================================================================================
    '   機能：被保険者番号が入力されたときのイベント処理【TextChnaged】　2010/07/12 ADD START
    '========================================================================================
    Private Sub Txt_InsuranceNo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_InsuranceNo.TextChanged
        On Error GoTo TEXTCHANGED_ERR

        ' Focus moves to the hospitalization combo only when the length is exactly 8; the length
        ' is not capped here.
        If Len(Txt_InsuranceNo.Text) = 8 Then Cbo_Hospitalization.Focus()

        Exit Sub

TEXTCHANGED_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

    End Sub
#End Region

#Region "被保険者番号にフォーカスがきた時のイベント処理 Txt_InsuranceNo_Enter"
    '========================================================================================
    '   機能：被保険者番号にフォーカスがきた時のイベント処理【Enter】　2010/07/12 ADD START
    '========================================================================================
    Private Sub Txt_InsuranceNo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_InsuranceNo.Enter
        On Error GoTo ENTER_ERR

        With Txt_InsuranceNo
            ' Selecting all existing text lets a new number overwrite the old one directly.
            .SelectionStart = 0
            .SelectionLength = Len(Txt_InsuranceNo.Text)
        End With

        Exit Sub

ENTER_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

    End Sub
#End Region

#Region "英数値以外の入力ができなくする設定 Txt_InsuranceNo_KeyPress"
    '================================================================================
    '   機能：英数値以外の入力ができなくする設定【KeyPress】　2010/07/12 ADD START
    '================================================================================
    Private Sub Txt_InsuranceNo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_InsuranceNo.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        On Error GoTo KEYPRESS_ERR

        ' Same filter as the year box: backspace kept, Enter swallowed, every other non-digit
        ' blocked.
        If KeyAscii = 8 Then
        ElseIf KeyAscii = 13 Then
            KeyAscii = 0

        Else
            If Chr(KeyAscii) Like "[0-9]" = False Then
                KeyAscii = 0
            End If
        End If

        GoTo RESUME_NEXT_KEYPRESS

KEYPRESS_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
RESUME_NEXT_KEYPRESS:

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub
#End Region

#Region "漢字全角の入力ができなくする設定 Txt_Name_TextChanged"
    '================================================================================
    '   機能：漢字全角の入力ができなくする設定【TextChangeed】　2010/07/12 ADD START
    '================================================================================
    Private Sub Txt_Name_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Name.TextChanged
        On Error GoTo TEXTCHANGED_ERR

        ' At 15 characters focus moves to Cbo_BD; TextChanged also fires for pasted text, so a
        ' paste that makes 15 characters advances too.
        If Len(Txt_Name.Text) = 15 Then
            Cbo_BD.Focus()
        End If

        Exit Sub

TEXTCHANGED_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

    End Sub
#End Region

#Region "漢字全角の入力ができなくする設定 Txt_Name_Enter"
    '================================================================================
    '   機能：漢字全角の入力ができなくする設定【Enter】　2010/07/12 ADD START
    '================================================================================
    Private Sub Txt_Name_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Name.Enter
        On Error GoTo ENTER_ERR

        With Txt_Name
            .SelectionStart = 0
            .SelectionLength = Len(Txt_Name.Text)
        End With

        Exit Sub

ENTER_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

    End Sub
#End Region

#Region "漢字全角の入力ができなくする設定 Txt_Name_KeyPress"
    '================================================================================
    '   機能：漢字全角の入力ができなくする設定【KeyPress】　2010/07/12 ADD START
    '================================================================================
    Private Sub Txt_Name_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Name.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        On Error GoTo KEYDOWN_ERR

        ' Only Enter is swallowed; every other character passes here, and the width check is left
        ' to Leave.
        If KeyAscii = 8 Then
        ElseIf KeyAscii = 13 Then
            KeyAscii = 0
        End If

        GoTo RESUME_KEYPRESS

KEYDOWN_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

RESUME_KEYPRESS:

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub
#End Region

#Region "漢字全角の入力ができなくする設定 Txt_Name_Leave"
    '================================================================================
    '   機能：漢字全角の入力ができなくする設定【Leave】　2010/07/12 ADD START
    '================================================================================
    Private Sub Txt_Name_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Name.Leave

        On Error GoTo NAME_LEAVE_ERR

        ' An empty name is accepted; otherwise losubChkZenkaku must return True. Leave cannot be
        ' cancelled, so after the message the handler pulls focus back with Focus().
        If Trim(Txt_Name.Text) <> "" Then
            If losubChkZenkaku(Txt_Name.Text) = False Then
                Dim ss As String
                ss = ""
                ss = ss & "氏名は全角で入力してください" & vbCr
                MsgBox(ss, MsgBoxStyle.Critical, "処理確認")
                Txt_Name.Focus()
                Exit Sub
            End If
        End If

        Exit Sub

NAME_LEAVE_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

    End Sub
#End Region

#Region "診療費入力後の制御 Txt_Payment_TextChanged"
    '========================================================================================
    '   機能：診療費入力後の制御【TextChnaged】　2010/07/12 ADD START
    '========================================================================================
    Private Sub Txt_Payment_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Payment.TextChanged
        On Error GoTo TEXTCHANGED_ERR

        ' Reaching 10 characters moves focus to Txt_Treatment.
        If Len(Txt_Payment.Text) = 10 Then
            Txt_Treatment.Focus()
        End If

        Exit Sub

TEXTCHANGED_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

    End Sub
#End Region

#Region "診療費にフォーカスはいってきた時の処理 Txt_Payment_Enter"
    '========================================================================================
    '   機能：診療費にフォーカスはいってきた時の処理【Enter】　2010/07/12 ADD START
    '========================================================================================
    Private Sub Txt_Payment_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Payment.Enter
        On Error GoTo ENTER_ERR

        With Txt_Payment
            .SelectionStart = 0
            .SelectionLength = Len(Txt_Payment.Text)
        End With

        Exit Sub

ENTER_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

    End Sub
#End Region

#Region "数値と「,」以外入力できないようにする Txt_Payment_KeyPress"
    '================================================================================
    '   機能：数値と「,」以外入力できないようにする【KeyPress】　2010/07/12 ADD START
    '================================================================================
    Private Sub Txt_Payment_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Payment.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Kanma As Short

        On Error GoTo KEYPRESS_ERR

        If KeyAscii = 8 Then
        ElseIf KeyAscii = 13 Then
            KeyAscii = 0
        Else
            ' Only digits pass this test; backspace and Enter were handled in the branches above.
            If Chr(KeyAscii) Like "[0-9]" = False Then
                KeyAscii = 0
            End If

            ' InStr returns 0 when there is no comma, so the 10-character cap applies only to
            ' unformatted digits; text that already holds separators inserted by Leave is not
            ' limited by this test.
            Kanma = InStr(Txt_Payment.Text, ",")

            If Len(Txt_Payment.Text) = 10 And Kanma = 0 Then
                KeyAscii = 0
            End If
        End If

        GoTo RESUME_KEYPRESS

KEYPRESS_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

RESUME_KEYPRESS:

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub
#End Region

#Region "診療費からフォーカスが離れた時の処理 Txt_Payment_Leave"
    '========================================================================================
    '   機能：診療費からフォーカスが離れた時の処理【Leave】　2010/07/12 ADD START
    '========================================================================================
    Private Sub Txt_Payment_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Payment.Leave

        On Error GoTo LEAVE_ERR

        '   フォームに表示
        Txt_Payment.Text = VB6.Format(Txt_Payment.Text, "#,###,###,###,###")

        Exit Sub

LEAVE_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

    End Sub
#End Region

#Region "公費負担者番号01に入力後の制御 Txt_PublicPay1_TextChanged"
    '========================================================================================
    '   機能：公費負担者番号01に入力後の制御【TextChnaged】　2010/07/12 ADD START
    '========================================================================================
    Private Sub Txt_PublicPay1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_PublicPay1.TextChanged
        On Error GoTo TEXTCHANGED_ERR

        ' Two digits move focus to Txt_PublicPay2.
        If Len(Txt_PublicPay1.Text) = 2 Then Txt_PublicPay2.Focus()

        Exit Sub

TEXTCHANGED_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

    End Sub
#End Region

#Region "公費負担者番号01でフォーカスが入ってきた時の処理 Txt_PublicPay1_Enter"
    '========================================================================================
    '   機能：公費負担者番号01でフォーカスが入ってきた時の処理【Enter】　2010/07/12 ADD START
    '========================================================================================
    Private Sub Txt_PublicPay1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_PublicPay1.Enter
        On Error GoTo ENTER_ERR

        With Txt_PublicPay1
            .SelectionStart = 0
            .SelectionLength = Len(Txt_PublicPay1.Text)
        End With

        Exit Sub

ENTER_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

    End Sub
#End Region

#Region "公費負担者番号01で数値以外入力できないようにする Txt_PublicPay1_KeyPress"
    '================================================================================
    '   機能：公費負担者番号01で数値以外入力できないようにする【KeyPress】　2010/07/12 ADD START
    '================================================================================
    Private Sub Txt_PublicPay1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_PublicPay1.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        On Error GoTo KEYDOWN_ERR

        ' Same digit-only filter as the other number boxes: backspace kept, Enter swallowed,
        ' non-digits turned into character 0 and marked Handled.
        If KeyAscii = 8 Then
        ElseIf KeyAscii = 13 Then
            KeyAscii = 0
        Else
            If Chr(KeyAscii) Like "[0-9]" = False Then
                KeyAscii = 0
            End If
        End If

        GoTo RESUME_KEYPRESS

KEYDOWN_ERR:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

RESUME_KEYPRESS:

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub
#End Region

End Class
