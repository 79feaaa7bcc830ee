' Event handlers for an entry form. Combo selections copy part of the chosen item into companion
' text boxes, and the diagnosis era combo checks the era-year-month against the billing month
' before calling lofncSearchData. Register upserts one row in T_基本 keyed by code and recipient and
' one row in T_データ keyed also by diagnosis month and eda, both in one wkSess transaction; delete
' removes the matching T_データ row. Load fills the lists, records the control order for Enter-key
' focus movement and attaches list-hiding handlers. The flags loOnLoad, loOnInitial and loKeyLock,
' shared with the rest of the class, decide when the diagnosis checks run.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports JalviTor.Common.DateMethod

Partial Friend Class Frm_Entry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps the text after the first colon of the chosen item, so "1:X" puts "X" into Txt_BD. With
    ''' no colon, InStr returns 0 and Mid starts at 1, so the whole trimmed text is copied.
    ''' </summary>
    Private Sub Cbo_BD_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cbo_BD.SelectedIndexChanged

        On Error GoTo LocalErr

        Dim pos As Short

        ' A blank combo text leaves Txt_BD as it was.
        If Trim(Cbo_BD.Text) = "" Then Exit Sub

        pos = InStr(Trim(Cbo_BD.Text), ":")
        Txt_BD.Text = Mid(Trim(Cbo_BD.Text), pos + 1)

        Exit Sub

LocalErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Sub

    Private Sub Cbo_Hospitalization_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cbo_Hospitalization.SelectedIndexChanged

        On Error GoTo LocalErr

        Dim pos As Short

        If Trim(Cbo_Hospitalization.Text) = "" Then Exit Sub

        pos = InStr(Trim(Cbo_Hospitalization.Text), ":")
        ' Unlike the era combos, this keeps the part before the colon, so "1:X" gives "1". With no
        ' colon the length becomes -1, Left raises an error, and the handler below shows it.
        Txt_Hospitalization.Text = Microsoft.VisualBasic.Left(Trim(Cbo_Hospitalization.Text), pos - 1)

        Exit Sub

LocalErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Sub

    Private Sub Cbo_Insurance_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cbo_Insurance.SelectedIndexChanged

        On Error GoTo LocalErr

        Dim pos As Short

        If Trim(Cbo_Insurance.Text) = "" Then Exit Sub

        pos = InStr(Trim(Cbo_Insurance.Text), ":")
        ' Keeps the part before the colon, as for the hospitalization combo: "2:Y" gives "2".
        Txt_Insurance.Text = Microsoft.VisualBasic.Left(Trim(Cbo_Insurance.Text), pos - 1)

        Exit Sub

LocalErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Sub

    Private Sub Cbo_Diagonosis_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cbo_Diagonosis.SelectedIndexChanged

        On Error GoTo LocalErr

        Dim RtnValue As String
        Dim RtnChar As String
        Dim Year_ As String
        Dim Month_ As String
        Dim YMDate As String
        Dim pos As Short
        Dim AddMonth As Short

        ' While keys are locked, changing the combo neither copies the era text nor validates or
        ' searches.
        If loKeyLock = True Then Exit Sub

        If Trim(Cbo_Diagonosis.Text) <> "" Then
            pos = InStr(Trim(Cbo_Diagonosis.Text), ":")
            ' Copies the text after the colon, as Cbo_BD does, and Txt_Diagonosis then feeds the
            ' date string built below.
            Txt_Diagonosis.Text = Mid(Trim(Cbo_Diagonosis.Text), pos + 1)
        End If

        Year_ = Trim(Txt_Diagonosis_Y.Text)
        Month_ = Trim(Txt_Diagonosis_M.Text)

        ' The date checks run only when both year and month are filled and the form is not loading
        ' or initialising. This keeps the combo fills in Load from raising prompts.
        If Year_ <> "" And Month_ <> "" And loOnLoad = False And loOnInitial = False Then
            ' The era text, year and month are joined with 年 and 月. Each check appends "01日", so
            ' every comparison uses the first day of the month.
            YMDate = Txt_Diagonosis.Text & Year_ & "年" & Month_ & "月"

            ' The code takes DateTime.MinValue from the converter as a date that could not be
            ' parsed. Each rejection below sets loDay, moves focus to the year box and exits
            ' before any search.
            If DateMethod.WarekiKanjiggyyMMddToDateTime(YMDate & "01日") = DateTime.MinValue Then
                RtnChar = ""
                RtnChar = RtnChar & "実診療年月の入力に誤りがあります" & vbCr
                MsgBox(RtnChar, MsgBoxStyle.Exclamation, "処理確認")
                Txt_Diagonosis_Y.Focus()
                loDay = True
                Exit Sub
            End If

            ' The billing month in Txt_Request is converted the same way, so a diagnosis month
            ' later than the billing month is refused.
            If DateMethod.WarekiKanjiggyyMMddToDateTime(YMDate & "01日") > DateMethod.WarekiKanjiggyyMMddToDateTime(Txt_Request.Text & "01日") Then
                RtnChar = ""
                RtnChar = RtnChar & "実診療年月に請求月より未来の年月が入力されています。　" & vbCr
                MsgBox(RtnChar, MsgBoxStyle.Exclamation, "処理確認")
                Txt_Diagonosis_Y.Focus()
                loDay = True
                Exit Sub
            End If

            ' 20120401 is a yyyyMMdd number, so any diagnosis month before April 2012 is refused.
            If DateMethod.WarekiKanjiggyyMMddToDateTime(YMDate & "01日") < DateMethod.DateNumberToDateTime(20120401) Then
                RtnChar = ""
                RtnChar = RtnChar & "実診療年月が、平成24年3月以前のものは入力できません。　" & vbCr
                MsgBox(RtnChar, MsgBoxStyle.Exclamation, "処理確認")
                Txt_Diagonosis_Y.Focus()
                loDay = True
                Exit Sub
            End If

            ' DateDiff by month counts calendar-month boundaries. For example, a diagnosis month
            ' of January and a billing month of February three years later give 36 + 1 = 37, which
            ' triggers the prompt.
            AddMonth = DateDiff(DateInterval.Month, DateMethod.WarekiKanjiggyyMMddToDateTime(YMDate & "01日"), DateMethod.WarekiKanjiggyyMMddToDateTime(Txt_Request.Text & "01日"))
            ' This is only a warning. Answering Yes continues to the search; No returns focus to
            ' the year.
            If AddMonth >= 37 Then
                RtnChar = ""
                RtnChar = RtnChar & "請求月より37ヶ月以上過去の年月が入力されていますが、" & vbCr
                RtnChar = RtnChar & "登録してもよろしいですか？" & vbCr
                RtnValue = MsgBox(RtnChar, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "入力チェック")

                If RtnValue = vbNo Then
                    Txt_Diagonosis_Y.Focus()
                    loDay = True
                    Exit Sub
                End If
            End If
        End If

        With Me
            ' The search needs all five key inputs. If any is blank the handler stops quietly,
            ' even after passing the date checks.
            If (Trim(Txt_City.Text) = "") Or (Trim(Txt_Recipient.Text) = "") Or (Trim(Cbo_Diagonosis.Text) = "") Or (Trim(Txt_Diagonosis_Y.Text) = "") Or (Trim(Txt_Diagonosis_M.Text) = "") Then
                Exit Sub
            End If

            ' Locking keys, then changing enablement, then searching run in that order. A False
            ' from any step stops the chain.
            If Not lofncKeyLock(True, &H8000000F) Then Exit Sub
            If Not lofncEnableChange(True, &H80000005) Then Exit Sub

            If lofncSearchData() = False Then Exit Sub
        End With
        Exit Sub

LocalErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Sub

    ''' <summary>
    ''' Has no local error handler, so errors from SubGamen are not caught here.
    ''' </summary>
    Private Sub Cmd_Link_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Link.Click

        Call SubGamen()

    End Sub

    ''' <summary>
    ''' After confirmation, calls lofncInitial and unlocks keys with lofncKeyLock(False, …).
    ''' Cmd_Link is disabled and focus returns to the city box for the next entry.
    ''' </summary>
    Private Sub Cmd_Can_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Can.Click

        On Error GoTo LocalErr

        Dim RtnValue As String
        Dim RtnChar As String

        RtnChar = ""
        RtnChar = RtnChar & "表示されているデータをキャンセルします。" & vbCr
        RtnChar = RtnChar & "よろしいですか？" & vbCr
        RtnValue = MsgBox(RtnChar, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "キャンセル確認")

        If RtnValue = vbNo Then
            Exit Sub
        End If

        '初期状態
        If lofncInitial() = False Then Exit Sub

        ' The reverse of the lock applied in the diagnosis combo handler once a search starts.
        If lofncKeyLock(False, &H80000005) = False Then Exit Sub

        Cmd_Link.Enabled = False

        Txt_City.Focus()

        Exit Sub

LocalErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Sub

    ''' <summary>
    ''' Deletes only the T_データ row. The T_基本 row for the same code and recipient is left in place.
    ''' </summary>
    Private Sub Cmd_Del_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Del.Click

        On Error GoTo LocalErr

        Dim RtnValue As String
        Dim Code As String
        Dim RecipientNumber As String
        Dim DiagnosisDate As String
        Dim SQL As String
        Dim RtnChar As String
        Dim Eda As String

        '確認メッセージ
        RtnChar = ""
        RtnChar = RtnChar & "データを削除します。" & vbCr
        RtnChar = RtnChar & "よろしいですか？" & vbCr
        RtnValue = MsgBox(RtnChar, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "削除確認")

        If RtnValue = vbNo Then
            Exit Sub
        End If

        Eda = Txt_Eda.Text

        ' The wait cursor and the transaction start only after the user confirms, so answering No
        ' changes nothing.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        wkSess.BeginTrans()

        Code = Txt_City.Text
        RecipientNumber = Txt_Recipient.Text
        ' Builds the same era date string as the register handler, so both address the same row.
        DiagnosisDate = Txt_Diagonosis.Text & Txt_Diagonosis_Y.Text & "年" & Txt_Diagonosis_M.Text & "月"
        ' The first day of the diagnosis month is converted to a DateTime and back to text. The
        ' VB6 format then gives, for example, "2012/04/01", which fits the #…# date literal in the
        ' SQL.
        DiagnosisDate = DateMethod.WarekiKanjiggyyMMddToDateTime(DiagnosisDate & "01日").ToString()
        DiagnosisDate = VB6.Format(DiagnosisDate, "yyyy/mm/dd")

        SQL = ""
        SQL = SQL & "DELETE * FROM T_データ " & vbCr
        ' Doubling single quotes keeps a quote typed into the box inside the SQL string literal.
        SQL = SQL & " WHERE code      = '" & Replace(Code, "'", "''") & "'" & vbCr
        SQL = SQL & "   AND recipient = '" & Replace(RecipientNumber, "'", "''") & "'" & vbCr
        SQL = SQL & "   AND diagnosis = #" & DiagnosisDate & "#" & vbCr
        ' Val turns the branch text into a number, so a blank Txt_Eda matches eda = 0.
        SQL = SQL & "   AND eda = " & Val(Eda) & vbCr
        gbSess.Execute(SQL)

        wkSess.CommitTrans()
        RtnChar = ""
        RtnChar = RtnChar & "削除しました。" & vbCr
        MsgBox(RtnChar, MsgBoxStyle.Information, "処理確認")
        System.Windows.Forms.Cursor.Current = Cursors.Default

        ' The form is reset only after the commit and the success message.
        If lofncInitial() = False Then Exit Sub

        Cmd_Link.Enabled = False

        Txt_City.Focus()

        Exit Sub

LocalErr:
        ' Rolls back, so a failure in the DELETE leaves the table unchanged.
        wkSess.Rollback()
        System.Windows.Forms.Cursor.Current = Cursors.Default
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Sub

    ''' <summary>
    ''' Closes the form only when the user answers Yes.
    ''' </summary>
    Private Sub Cmd_End_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_End.Click

        On Error GoTo LocalErr

        '終了の確認
        If MsgBox("終了してもよろしいですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "確認") = vbNo Then Exit Sub

        Me.Close()

        Exit Sub

LocalErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Sub

    ''' <summary>
    ''' Writes the patient row and then the data row in one transaction. Input is validated by
    ''' lofncInputCheck before the transaction starts, so a rejected input never opens one.
    ''' </summary>
    Private Sub Cmd_Reg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Reg.Click

        On Error GoTo LocalErr

        Dim DB_Rset1 As DAO.Recordset
        Dim DB_Rset2 As DAO.Recordset
        Dim RtnValue As String
        Dim Code As String
        Dim RecipientNumber As String
        Dim DiagnosisDate As String
        Dim SQL As String
        Dim RtnChar As String
        Dim Eda As String
        Dim Birthday As String

        '確認メッセージ
        RtnChar = ""
        RtnChar = RtnChar & "データを登録します。" & vbCr
        RtnChar = RtnChar & "よろしいですか？" & vbCr
        RtnValue = MsgBox(RtnChar, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "登録確認")

        If RtnValue = vbNo Then
            Exit Sub
        End If

        '入力チェック
        If lofncInputCheck() = False Then Exit Sub

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        wkSess.BeginTrans()

        Eda = Txt_Eda.Text
        Code = Txt_City.Text
        RecipientNumber = Txt_Recipient.Text
        DiagnosisDate = Txt_Diagonosis.Text & Txt_Diagonosis_Y.Text & "年" & Txt_Diagonosis_M.Text & "月"
        DiagnosisDate = DateMethod.WarekiKanjiggyyMMddToDateTime(DiagnosisDate & "01日").ToString()
        DiagnosisDate = VB6.Format(DiagnosisDate, "yyyy/mm/dd")

        SQL = ""
        SQL = SQL & "SELECT * FROM T_基本 " & vbCr
        SQL = SQL & " WHERE code      = '" & Replace(Code, "'", "''") & "'" & vbCr
        SQL = SQL & "   AND recipient = '" & Replace(RecipientNumber, "'", "''") & "'" & vbCr
        ' A dynaset is opened so the returned row can be edited or a new one added.
        DB_Rset1 = gbSess.OpenRecordset(SQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        With DB_Rset1
            ' With no match, a new row is added and the key columns are set. For an existing row
            ' only the non-key columns below are overwritten.
            If .EOF Then
                .AddNew()
                .Fields("code").Value = Code
                .Fields("recipient").Value = RecipientNumber
            Else
                .Edit()
            End If

            .Fields("name").Value = Trim(Txt_Name.Text)

            ' The birthday uses era, year, month and day from four boxes and is stored in
            ' yyyy/mm/dd form like the diagnosis date.
            Birthday = Txt_BD.Text & Txt_BD_Y.Text & "年" & Txt_BD_M.Text & "月" & Txt_BD_D.Text & "日"
            Birthday = DateMethod.WarekiKanjiggyyMMddToDateTime(Birthday).ToString()
            .Fields("birthday").Value = VB6.Format(Birthday, "yyyy/mm/dd")
            ' Stores the item data of the selected insurance entry, not its displayed text.
            .Fields("n_insurance").Value = Microsoft.VisualBasic.Compatibility.VB6.GetItemData(Cbo_Insurance, Cbo_Insurance.SelectedIndex)
            .Fields("n_insurance_no").Value = Txt_InsuranceNo.Text

            ' The ratio is stored as Null when Lbl_RateName is blank, or when the trimmed rate box
            ' is blank.
            If Lbl_RateName.Text = "" Then
                .Fields("n_ratio").Value = DBNull.Value
            Else
                .Fields("n_ratio").Value = IIf(Trim(Txt_Rate.Text) = "", DBNull.Value, Trim(Txt_Rate.Text))
            End If

            ' These are stored as typed, so an empty box writes an empty string here. The T_データ
            ' row below writes Null instead.
            .Fields("PublicPay1").Value = Txt_PublicPay1.Text
            .Fields("PublicPay2").Value = Txt_PublicPay2.Text

            .Update()
        End With

        SQL = ""
        SQL = SQL & "SELECT * FROM T_データ " & vbCr
        SQL = SQL & " WHERE code      = '" & Replace(Code, "'", "''") & "'" & vbCr
        SQL = SQL & "   AND recipient = '" & Replace(RecipientNumber, "'", "''") & "'" & vbCr
        SQL = SQL & "   AND diagnosis = #" & DiagnosisDate & "#" & vbCr
        SQL = SQL & "   AND eda = " & Val(Eda) & vbCr
        ' Uses the same four-part key as the delete handler's WHERE clause.
        DB_Rset2 = gbSess.OpenRecordset(SQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        With DB_Rset2
            If .EOF Then
                .AddNew()
                .Fields("code").Value = Code
                .Fields("recipient").Value = RecipientNumber
                .Fields("diagnosis").Value = DiagnosisDate
                .Fields("eda").Value = Eda
            Else
                .Edit()
            End If

            .Fields("total").Value = Txt_Total.Text
            .Fields("payment").Value = Txt_Payment.Text
            ' The billing month is stored as the first day of that month.
            .Fields("request").Value = VB6.Format(DateMethod.WarekiKanjiggyyMMddToDateTime(Txt_Request.Text & "01日").ToString(), "yyyy/mm/dd")
            ' The insurance item data is written to both tables, so they agree for this entry.
            .Fields("insurance").Value = Microsoft.VisualBasic.Compatibility.VB6.GetItemData(Cbo_Insurance, Cbo_Insurance.SelectedIndex)
            .Fields("insurance_no").Value = Txt_InsuranceNo.Text
            .Fields("hospitalization").Value = Microsoft.VisualBasic.Compatibility.VB6.GetItemData(Cbo_Hospitalization, Cbo_Hospitalization.SelectedIndex)

            If Lbl_RateName.Text = "" Then
                .Fields("ratio").Value = DBNull.Value
            Else
                .Fields("ratio").Value = IIf(Trim(Txt_Rate.Text) = "", DBNull.Value, Trim(Txt_Rate.Text))
            End If

            ' Treatment follows the same Null rule as the ratio, keyed on Lbl_TreatmentName.
            If Lbl_TreatmentName.Text = "" Then
                .Fields("treatment").Value = DBNull.Value
            Else
                .Fields("treatment").Value = IIf(Trim(Txt_Treatment.Text) = "", DBNull.Value, Trim(Txt_Treatment.Text))
            End If

            .Fields("PublicPay1").Value = IIf(Txt_PublicPay1.Text = "", DBNull.Value, Txt_PublicPay1.Text)
            .Fields("PublicPay2").Value = IIf(Txt_PublicPay2.Text = "", DBNull.Value, Txt_PublicPay2.Text)

            .Update()
        End With
        ' Committing only after both Update calls means both rows are saved together. An error
        ' before this point rolls both back.
        wkSess.CommitTrans()

        RtnChar = ""
        RtnChar = RtnChar & "登録が完了しました。" & vbCr
        MsgBox(RtnChar, MsgBoxStyle.Information, "処理確認")

        ' The recordsets are released after the commit, then the form is reset for the next entry.
        DB_Rset1.Close()
        DB_Rset2.Close()
        DB_Rset1 = Nothing
        DB_Rset2 = Nothing

        If lofncInitial() = False Then Exit Sub

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Cmd_Link.Enabled = False

        Txt_City.Focus()

        Exit Sub

LocalErr:
        wkSess.Rollback()
        ' Either recordset may still be Nothing if the error came before it was opened, so each is
        ' checked before Close.
        If Not DB_Rset1 Is Nothing Then DB_Rset1.Close()
        If Not DB_Rset2 Is Nothing Then DB_Rset2.Close()
        System.Windows.Forms.Cursor.Current = Cursors.Default
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Sub

    Private Sub Frm_Entry_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode
        ' Holds the modifier bits from the high word of KeyData, but it is not used in this
        ' handler.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        On Error GoTo LocalErr
        'Enter キーでフォーカスを移動
        If KeyCode = System.Windows.Forms.Keys.Enter Then
            ' The control list and count built in Load decide the next control. This works only
            ' because KeyPreview is set at the end of Load.
            Call losubNextfocus(Me, loControlName, loCNT)

        End If

        Exit Sub
LocalErr:
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
    End Sub

    Private Sub Frm_Entry_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Filling Cbo_Diagonosis below can raise its SelectedIndexChanged. This flag makes that
        ' handler skip its date checks.
        loOnLoad = True

        loCNT = Me.Controls.Count
        ' ReDim with loCNT gives indices 0 to loCNT, one more than the number of top-level
        ' controls.
        ReDim loControlName(loCNT)
        Call losubControlmember(Me, loControlName)

        ' Each fill returns False on failure, and the rest of Load is then skipped.
        If lofncSetCombo("SELECT * FROM T_市町村", Lst_City) = False Then Exit Sub
        If lofncSetCombo("SELECT * FROM T_元号", Cbo_Diagonosis) = False Then Exit Sub
        ' The birthday era list is sorted by code in descending order, while the diagnosis era
        ' list keeps table order.
        If lofncSetCombo("SELECT * FROM T_元号 ORDER BY T_元号.code DESC", Cbo_BD) = False Then Exit Sub
        If lofncSetCombo("SELECT * FROM T_保険種別", Cbo_Insurance) = False Then Exit Sub
        If lofncSetCombo("SELECT * FROM T_入外区分", Cbo_Hospitalization) = False Then Exit Sub
        If lofncSetCombo("SELECT * FROM T_診療科", Lst_Treatment) = False Then Exit Sub

        '初期状態
        If lofncInitial() = False Then Exit Sub

        '市町村のリストボックスの設定をする
        For Each oControl As System.Windows.Forms.Control In Me.Controls
            ' Select Case True takes the first case that holds. The list box and its own text box
            ' are skipped, so entering any other top-level text box runs SetVisibleFalse_LstCity.
            Select Case True
                Case oControl Is Lst_City
                    Continue For
                Case oControl Is Txt_City
                    Continue For
                Case TypeOf oControl Is System.Windows.Forms.TextBox
                    AddHandler DirectCast(oControl, System.Windows.Forms.TextBox).Enter, AddressOf SetVisibleFalse_LstCity
            End Select
        Next

        '診療科のリストボックスの設定をする
        For Each oControl As System.Windows.Forms.Control In Me.Controls
            ' Uses the same pattern for the treatment list: every top-level text box except
            ' Txt_Treatment gets SetVisibleFalse_LstTreatment on Enter.
            Select Case True
                Case oControl Is Lst_Treatment
                    Continue For
                Case oControl Is Txt_Treatment
                    Continue For
                Case TypeOf oControl Is System.Windows.Forms.TextBox
                    AddHandler DirectCast(oControl, System.Windows.Forms.TextBox).Enter, AddressOf SetVisibleFalse_LstTreatment
            End Select
        Next

        ' The form then gets KeyDown before the focused control, which the Enter-key focus
        ' movement needs.
        Me.KeyPreview = True

        ' Cleared only at the end, so the combo handlers fired during Load skip their validation.
        loOnLoad = False

    End Sub

End Class
