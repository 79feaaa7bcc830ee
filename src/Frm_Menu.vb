' Runs the main menu form: its buttons open the other screens as modal dialogs, print a list for
' the current request month, and check the CSV file on drive A: before it is submitted. Loading
' the form adds a missing era row and then warns about unset T_設定 items. The entry button adds
' municipality rows, writes version values, repeats those checks and stays on the menu when any
' check fails. The file check splits the header line and each detail line into loString and
' validates them in lofncStrCheck. losubErrlog appends every finding to a text log beside the
' program, and Notepad opens that log at the end. The three check routines share the lo-prefixed
' fields, so losubFdChk must set the path, file name and request month before the other two run.
Option Strict Off
Option Explicit On

Imports JalviTor.Common.DateMethod
Friend Class Frm_Menu
	Inherits System.Windows.Forms.Form

	Private loString(21) As String
	''' <summary>
	''' Header fields 3 and 6 joined with a comma. It is set only when the header splits into
	''' exactly six fields.
	''' </summary>
	Private loKikanno As String
	''' <summary>
	''' Error flag for the current line. It is cleared before each line is read. While it is True,
	''' every message losubErrlog writes for that line is labelled as an error rather than a
	''' warning.
	''' </summary>
	Private loRErrFlg As Boolean
	''' <summary>
	''' True once anything has been written to the log in this run. losubFdChk clears it before the
	''' first line, so the first losubErrlog call deletes the old log and writes the headings. The
	''' value at the end selects the closing message.
	''' </summary>
	Private loAErrFlg As Boolean
	''' <summary>
	''' Set together with warning-level findings and cleared before each line. The error or warning
	''' label in losubErrlog goes by loRErrFlg, not by this flag.
	''' </summary>
	Private loWFlg As Boolean
	''' <summary>
	''' Timestamp in yymmddhhnnss form, taken at the first log write of a run.
	''' </summary>
	Private loYMDHNS As String
	''' <summary>
	''' Full path of the file to check: the drive a: plus a backslash and loFileNM. It stays just
	''' the drive when T_設定 has no row.
	''' </summary>
	Private loPath As String
	''' <summary>
	''' CSV file name built from T_設定. It also names the log file and starts every log line.
	''' </summary>
	Private loFileNM As String
	''' <summary>
	''' Raw text of the current line, quotes included. Kind-1 log messages print it because such a
	''' line could not be split into fields.
	''' </summary>
	Private loRec As String
	''' <summary>
	''' Header field 5 converted to a number.
	''' </summary>
	Private loGyoCnt As Integer
	Private loFileName As String
	''' <summary>
	''' Count of lines read in the check loop, header line included.
	''' </summary>
	Private loRCnt As Integer
	''' <summary>
	''' Path of the log file. Notepad opens it when a run has logged anything.
	''' </summary>
	Private loErrLogPass As String
	''' <summary>
	''' Request month read from T_設定. lofncStrCheck derives the current and previous month strings
	''' from it.
	''' </summary>
	Private loHouYmd As Date
	
	'--------------------------------------------------------------------------------
	'   機能：ＣＳＶ出力
	'
	'   引数：なし
	'   戻値：なし
	'--------------------------------------------------------------------------------
	Private Sub Cmd_Csv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Csv.Click
		' Each navigation button hides the menu while the chosen form runs modally. ShowDialog
		' blocks until that form closes, and then the menu is shown again, so only one of the
		' screens is visible at a time.
		Me.Hide()
		Frm_Csv.ShowDialog()
		Me.Show()
	End Sub
	
	'--------------------------------------------------------------------------------
	'   機能：選択画面へ遷移
	'
	'   引数：なし
	'   戻値：なし
	'--------------------------------------------------------------------------------
	Private Sub Cmd_Demand_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Demand.Click
		Me.Hide()
		Frm_Demand.ShowDialog()
		Me.Show()
	End Sub
	
	'--------------------------------------------------------------------------------
	'   機能：終了
	'
	'   引数：なし
	'   戻値：なし
	'--------------------------------------------------------------------------------
	Private Sub Cmd_End_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_End.Click
		' Closing raises FormClosing, which disconnects from the database before the form goes
		' away.
		Me.Close()
	End Sub
	
	'--------------------------------------------------------------------------------
	'   機能：入力画面へ遷移
	'
	'   引数：なし
	'   戻値：なし
	'--------------------------------------------------------------------------------
	Private Sub Cmd_Entry_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Entry.Click
		
		Dim wkSQL As String
		Dim wkMSG As String
		' Set by any failed check. Every check still runs and shows its own message box; only
		' afterwards does the handler leave without opening the entry form.
		Dim wkFlg As Boolean
		
		Dim wkRecord As DAO.Recordset
		
		'2009/06/07 追加
		wkFlg = False
		
		'==================================================
		'＜T_市町村テーブルの該当データを追加の場合＞
		'※グルーピング対応の場合のみ、該当データを追加する。
		Call GappeiAdd()
		
		' GappeiAdd has its own error handler. A failure there shows a message and returns
		' normally, so these settings checks still run.
		wkSQL = "SELECT * FROM T_設定"
		wkRecord = gbSess.OpenRecordset(wkSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)
		With wkRecord
			' A T_設定 with no row at all shows one combined message naming both settings screens.
			If Not .EOF Then
				'請求月チェック
				If (IsDBNull(.Fields("request").Value)) Then
					wkMSG = ""
					wkMSG = wkMSG & "請求月更新機能にて、請求月を設定してください。" & vbCr
					MsgBox(wkMSG, vbExclamation, "処理確認")
					wkFlg = True
				ElseIf Trim(.Fields("request").Value) = "" Then 
					wkMSG = ""
					wkMSG = wkMSG & "請求月更新機能にて、請求月を設定してください。" & vbCr
					MsgBox(wkMSG, vbExclamation, "処理確認")
					wkFlg = True
				End If
				
				'請求設定チェック
				'2009/06/07 Strを↑に移動
				If (IsDBNull(.Fields("type").Value) OrElse Trim(.Fields("type").Value) = "") Or (IsDBNull(.Fields("no").Value) OrElse Trim(.Fields("no").Value) = "") Or (IsDBNull(.Fields("name").Value) OrElse Trim(.Fields("name").Value) = "") Or (IsDBNull(.Fields("insurance").Value) OrElse Trim(.Fields("insurance").Value) = "") Then
					' Type, no, name and insurance must all be non-blank. Or evaluates every
					' operand, while each inner OrElse stops Trim from being applied to a DBNull
					' field.
					wkMSG = ""
					wkMSG = wkMSG & "設定機能にて、項目を設定してください。" & vbCr
					MsgBox(wkMSG, vbExclamation, "処理確認")
					wkFlg = True
				Else
					' A type of 1 also needs kencd and tencd, and a type of 2 needs eda. These are
					' the values losubFdChk puts into the CSV file name for each type.
					If Trim(.Fields("type").Value = 1) Then
						If (IsDBNull(.Fields("kencd").Value) OrElse Trim(.Fields("kencd").Value) = "") Or (IsDBNull(.Fields("tencd").Value) OrElse Trim(.Fields("tencd").Value) = "") Then
							wkMSG = ""
							wkMSG = wkMSG & "設定機能にて、項目を設定してください。" & vbCr
							MsgBox(wkMSG, vbExclamation, "処理確認")
							wkFlg = True
						End If
					ElseIf Trim(.Fields("type").Value = 2) Then 
						If IsDBNull(.Fields("eda").Value) OrElse Trim(.Fields("eda").Value) = "" Then
							wkMSG = ""
							wkMSG = wkMSG & "設定機能にて、項目を設定してください。" & vbCr
							MsgBox(wkMSG, vbExclamation, "処理確認")
							wkFlg = True
						End If
					End If
				End If
			Else
				wkMSG = ""
				wkMSG = wkMSG & "請求月更新機能にて、請求月を設定してください。" & vbCr
				wkMSG = wkMSG & "設定機能にて、項目を設定してください。" & vbCr
				MsgBox(wkMSG, vbExclamation, "処理確認")
				wkFlg = True
				
			End If
		End With
		' The snapshot is closed before the early exit below, so it is not left open when a check
		' fails.
		wkRecord.Close()
		wkRecord = Nothing
		
		'エラーがある場合は、終了
		If wkFlg = True Then
			Exit Sub
		End If
		
		' The entry form opens only when every check above has passed.
		Me.Hide()
		Frm_Entry.ShowDialog()
		Me.Show()
	End Sub
	
	'--------------------------------------------------------------------------------
	'   機能：初期設定画面へ遷移
	'
	'   引数：なし
	'   戻値：なし
	'--------------------------------------------------------------------------------
	Private Sub Cmd_Est_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Est.Click
		Me.Hide()
		Frm_Est.ShowDialog()
		Me.Show()
	End Sub
	
	'--------------------------------------------------------------------------------
	'   機能：ＦＤチェック
	'
	'   引数：なし
	'   戻値：なし
	'--------------------------------------------------------------------------------
	Private Sub Cmd_fdChk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_fdChk.Click
		On Error GoTo ErrorHandler
		
		' losubFdChk traps its own errors, so this handler reports only errors raised outside it.
		Call losubFdChk()
        Exit Sub
ErrorHandler: 
		MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
	End Sub
	
	'--------------------------------------------------------------------------------
	'   機能：一覧参照
	'
	'   引数：なし
	'   戻値：なし
	'--------------------------------------------------------------------------------
	Private Sub Cmd_Report_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Report.Click
		Call losubPrint()
	End Sub
	
	'--------------------------------------------------------------------------------
	'   機能：一覧参照
	'
	'   引数：なし
	'   戻値：なし
	'--------------------------------------------------------------------------------
	Private Sub losubPrint()
		' Reads the request month from T_設定 and builds the list query. When that query returns
		' rows, it runs REP_ITIRAN2 and shows the result in a modal preview window.
		Dim wkRepo As REP_ITIRAN2
		Dim wkSQL As String
        Dim wkRecord As DAO.Recordset

        wkRepo = New REP_ITIRAN2
        wkSQL = ""
        wkSQL = wkSQL & "SELECT request FROM T_設定 " & vbCr

        wkRecord = gbSess.OpenRecordset(wkSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        With wkRecord
            If Not .EOF Then
                ' A null or blank request leaves gbRequest at whatever value it already held.
                If Not IsDBNull(.Fields("request").Value) Then
                    If Trim(.Fields("request").Value) <> "" Then
                        gbRequest = Trim(.Fields("request").Value)
                    End If
                End If
            End If
            .Close()
        End With
        wkRecord = Nothing

		wkSQL = ""
		' Jet SQL needs each added JOIN wrapped in parentheses, hence the five opening brackets
		' before T_データ for six joins. All joins are LEFT, so data rows without a matching lookup
		' row still appear, with empty names.
		wkSQL = wkSQL & "SELECT T_基本.name As 氏名, " & vbCr
		wkSQL = wkSQL & "       T_基本.birthday As 生年月日, " & vbCr
        wkSQL = wkSQL & "       T_市町村.name As 市町村, " & vbCr
        wkSQL = wkSQL & "       T_基本.recipient As 受給NO, " & vbCr
		wkSQL = wkSQL & "       T_保険種別.name As 保険, " & vbCr
		wkSQL = wkSQL & "       T_データ.insurance_no As 保険番号, " & vbCr
		wkSQL = wkSQL & "       T_入外区分.name As 入外, " & vbCr
		wkSQL = wkSQL & "       T_割合.name As 割合, " & vbCr
		wkSQL = wkSQL & "       T_データ.diagnosis As 実診療年月, " & vbCr
		wkSQL = wkSQL & "       T_データ.total As 合計点数, " & vbCr
		wkSQL = wkSQL & "       T_データ.payment As 自己負担額, " & vbCr
		wkSQL = wkSQL & "       T_診療科.name As 診療科, " & vbCr
		
		'2009/06/09 追加
		wkSQL = wkSQL & "       T_データ.PublicPay1 As 公費1, " & vbCr
		wkSQL = wkSQL & "       T_データ.PublicPay2 As 公費2  " & vbCr
		wkSQL = wkSQL & "  FROM (((((T_データ " & vbCr
		wkSQL = wkSQL & "  LEFT JOIN T_基本 " & vbCr
		wkSQL = wkSQL & "    ON T_データ.recipient = T_基本.recipient " & vbCr
		wkSQL = wkSQL & "   AND T_データ.code = T_基本.code) " & vbCr
		wkSQL = wkSQL & "  LEFT JOIN T_診療科 " & vbCr
		wkSQL = wkSQL & "    ON T_データ.treatment = T_診療科.code) " & vbCr
		wkSQL = wkSQL & "  LEFT JOIN T_入外区分 " & vbCr
		wkSQL = wkSQL & "    ON T_データ.hospitalization = T_入外区分.code) " & vbCr
		wkSQL = wkSQL & "  LEFT JOIN T_保険種別 " & vbCr
		wkSQL = wkSQL & "    ON T_データ.insurance = T_保険種別.code) " & vbCr
		wkSQL = wkSQL & "  LEFT JOIN T_割合 " & vbCr
		wkSQL = wkSQL & "    ON T_データ.ratio = T_割合.code) " & vbCr
		wkSQL = wkSQL & "  LEFT  JOIN T_市町村 " & vbCr
		' T_基本.code is compared with the text form of T_市町村.code, so the two sides are matched as
		' strings.
		wkSQL = wkSQL & "    ON T_基本.code = CStr(T_市町村.code) " & vbCr
		' Only rows with a nonzero total and a nonzero payment are listed, and their request, read
		' as text, must equal gbRequest. Single quotes in gbRequest are doubled so the value stays
		' one SQL literal.
		wkSQL = wkSQL & " WHERE T_データ.total <> 0 " & vbCr
		wkSQL = wkSQL & "   AND T_データ.payment <> 0 " & vbCr
		wkSQL = wkSQL & "   AND CStr(T_データ.request) = '" & Replace(gbRequest, "'", "''") & "'" & vbCr
		wkSQL = wkSQL & " ORDER BY T_データ.code, T_データ.recipient, T_データ.diagnosis, T_データ.eda"
		
		' The wait cursor covers the query. Both branches restore the default cursor before any
		' dialog appears.
		Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		wkRecord = gbSess.OpenRecordset(wkSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)
		With wkRecord
			If .EOF Then
				MsgBox("該当データがありません。", MsgBoxStyle.Information, "該当件数チェック")
				Cursor.Current = System.Windows.Forms.Cursors.Default
			Else
                ' gbSQL is assigned only when the query returned rows, just before the report
                ' runs.
                gbSQL = wkSQL
                Cursor.Current = System.Windows.Forms.Cursors.Default
                ' Using disposes the preview form once its modal dialog closes.
                Using view As New frm_Preview
                    wkRepo.Run(False)
                    view.ARDocument = wkRepo.Document
                    view.ShowDialog()
                End Using
			End If
			.Close()
		End With
		wkRecord = Nothing
	End Sub
	
	'--------------------------------------------------------------------------------
	'   機能：フォームロード処理
	'
	'   引数：なし
	'   戻値：なし
	'--------------------------------------------------------------------------------
	Private Sub Frm_Menu_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Errors here go to the message at the end and skip the version label. This includes
		' errors raised in GengoAdd, which has no handler of its own.
		On Error GoTo ErrorHandler
		
		Dim wkRecord As DAO.Recordset
        Dim wkSQL As String
        Dim wkMSG As String

        '==================================================
        '＜T_元号テーブルの該当データを追加の場合＞
        GengoAdd()

        '==================================================
        wkSQL = "SELECT * FROM T_設定"
		' Same checks as the entry button, but here they only warn: the menu opens whichever check
		' fails.
		wkRecord = gbSess.OpenRecordset(wkSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)
		With wkRecord
			If Not .EOF Then
				'請求月チェック
				If IsDBNull(.Fields("request").Value) Then
					wkMSG = ""
					wkMSG = wkMSG & "請求月更新機能にて、請求月を設定してください。" & vbCr
					MsgBox(wkMSG, vbExclamation, "処理確認")
				ElseIf Trim(.Fields("request").Value) = "" Then 
					wkMSG = ""
					wkMSG = wkMSG & "請求月更新機能にて、請求月を設定してください。" & vbCr
					MsgBox(wkMSG, vbExclamation, "処理確認")
				End If
				
				'請求設定チェック
				If (IsDBNull(.Fields("type").Value) OrElse Trim(.Fields("type").Value) = "") Or (IsDBNull(.Fields("no").Value) OrElse Trim(.Fields("no").Value) = "") Or (IsDBNull(.Fields("name").Value) OrElse Trim(.Fields("name").Value) = "") Or (IsDBNull(.Fields("insurance").Value) OrElse Trim(.Fields("insurance").Value) = "") Then
					wkMSG = ""
					wkMSG = wkMSG & "設定機能にて、項目を設定してください。" & vbCr
					MsgBox(wkMSG, vbExclamation, "処理確認")
				Else
					If Trim(.Fields("type").Value = 1) Then
						If (IsDBNull(.Fields("kencd").Value) OrElse Trim(.Fields("kencd").Value) = "") Or (IsDBNull(.Fields("tencd").Value) OrElse Trim(.Fields("tencd").Value) = "") Then
							wkMSG = ""
							wkMSG = wkMSG & "設定機能にて、項目を設定してください。" & vbCr
							MsgBox(wkMSG, vbExclamation, "処理確認")
						End If
					ElseIf Trim(.Fields("type").Value = 2) Then 
						If IsDBNull(.Fields("eda").Value) OrElse Trim(.Fields("eda").Value) = "" Then
							wkMSG = ""
							wkMSG = wkMSG & "設定機能にて、項目を設定してください。" & vbCr
							MsgBox(wkMSG, vbExclamation, "処理確認")
						End If
					End If
				End If
			Else
				wkMSG = ""
				wkMSG = wkMSG & "請求月更新機能にて、請求月を設定してください。" & vbCr
				wkMSG = wkMSG & "設定機能にて、項目を設定してください。" & vbCr
				MsgBox(wkMSG, vbExclamation, "処理確認")
			End If
		End With
		
		'バージョン表示
		If Not wkRecord.EOF Then
			' The version label reuses the still-open T_設定 row. Format with #.0 keeps one decimal
			' place, so a stored 3 is shown as Ver.3.0.
			If IsDBNull(wkRecord.Fields("Ver").Value) Then
				lbl_Ver.Text = ""
			ElseIf Trim(wkRecord.Fields("Ver").Value) = "" Then 
				lbl_Ver.Text = ""
			Else
				lbl_Ver.Text = "Ver." & Compatibility.VB6.Format(Trim(wkRecord.Fields("Ver").Value), "#.0")
			End If
		Else
			lbl_Ver.Text = ""
		End If
		wkRecord.Close()
		wkRecord = Nothing
        Exit Sub
ErrorHandler: 
		MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
	End Sub
	
	'--------------------------------------------------------------------------------
	'   機能：フォームプロセス停止
	'
	'   引数：なし
	'   戻値：なし
	'--------------------------------------------------------------------------------
	Private Sub Frm_Menu_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		' Cancel holds the value the event arrived with. The handler writes that same value back
		' on error, so a failed disconnect does not by itself stop the form from closing.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		
		On Error GoTo ErrorHandler
		
		Call lofncDisConnect()
        Exit Sub
ErrorHandler: 
		MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
		eventArgs.Cancel = Cancel
	End Sub
	
	'--------------------------------------------------------------------------------
	'   機能：山江村グルーピング対応
	'
	'   ＜T_市町村テーブルの該当データを追加の場合＞
	'
	'   引数：なし
	'   戻値：なし
	'--------------------------------------------------------------------------------
	Private Sub GappeiAdd()
		' Adds municipality rows and renames one, choosing what to do from the current row count
		' and codes, and writes version values into T_設定. Each block runs only when its own
		' condition on the table holds.
		On Error GoTo ErrorHandler
		
		Dim wkRecord As DAO.Recordset
		Dim Setrecord As DAO.Recordset = Nothing
		Dim wkSQL As String
		
		wkSQL = ""
		wkSQL = wkSQL & "SELECT * FROM T_市町村 "
		wkRecord = gbSess.OpenRecordset(wkSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
		' MoveLast makes DAO populate RecordCount for a dynaset. Before that, the count may cover
		' only the rows already visited.
		wkRecord.MoveLast()
		With wkRecord
			If .RecordCount = 49 Then
				.AddNew()
				.Fields("code").Value = 50
				.Fields("name").Value = "屋久島町"
				.Update()
				.AddNew()
				.Fields("code").Value = 51
				.Fields("name").Value = "南九州市"
				.Update()
				
				'Verアップ
				Setrecord = gbSess.OpenRecordset("SELECT * FROM T_設定", DAO.RecordsetTypeEnum.dbOpenDynaset)
				With Setrecord
					.Edit()
					.Fields("Ver").Value = 1.01
					.Update()
				End With
			End If
		End With
			
		'↓↓↓2019.03.25 一部コード割当変更対応 ADD
		wkRecord.MoveFirst()
		With wkRecord
			Do Until wkRecord.EOF = True
				If .Fields("code").Value = 6 Then
					.Edit()
					.Fields("name").Value = "伊佐市"
					.Update()
					'Verアップ
					If Not (Setrecord Is Nothing) Then Setrecord.Close()
					Setrecord = gbSess.OpenRecordset("SELECT * FROM T_設定", DAO.RecordsetTypeEnum.dbOpenDynaset)
					With Setrecord
						.Edit()
						.Fields("Ver").Value = 1.11
						.Update()
					End With
					Exit Do
				End If
				wkRecord.MoveNext()
			Loop
		End With
		'↑↑↑2019.03.25 一部コード割当変更対応 ADD
			
		'フロッピー下2桁　コード対応で姶良市を追加
		wkRecord.MoveFirst()
		With wkRecord
			If .RecordCount = 51 Then
				.AddNew()
				.Fields("code").Value = 52
				.Fields("name").Value = "姶良市"
				.Update()
				'Verアップ
				If Not (Setrecord Is Nothing) Then Setrecord.Close()
				Setrecord = gbSess.OpenRecordset("SELECT * FROM T_設定", DAO.RecordsetTypeEnum.dbOpenDynaset)
				With Setrecord
					.Edit()
					.Fields("Ver").Value = 1.12
					.Update()
				End With
			End If
		End With
			
		'Verアップ
		If Not (Setrecord Is Nothing) Then Setrecord.Close()
		' This write runs on every call, so the stored version ends as 3.0 whatever the blocks
		' above wrote.
		Setrecord = gbSess.OpenRecordset("SELECT * FROM T_設定", DAO.RecordsetTypeEnum.dbOpenDynaset)
		With Setrecord
			.Edit()
			.Fields("Ver").Value = 3.0
			.Update()
		End With
			
		wkRecord.Close()
		If Not (Setrecord Is Nothing) Then
			Setrecord.Close()
		End If
        Exit Sub
' After the message, control returns to Cmd_Entry_Click, which carries on with its own checks.
ErrorHandler: 
		MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
	End Sub
	
	''' <summary>
	''' Adds era code 5 to T_元号 when no such row exists and then sets Ver to 3.0. When the row is
	''' already there, it only closes the recordset. An error here goes to the handler in
	''' Frm_Menu_Load.
	''' </summary>
	Private Sub GengoAdd()
		Dim wkRecord As DAO.Recordset
		Dim wkRecord2 As DAO.Recordset = Nothing
		Dim wkSQL As String
		' R_flg starts False, so Ver is written only after an insert.
		Dim R_flg As Boolean
		
		wkSQL = " select * from T_元号 where code = 5 "
		wkRecord = gbSess.OpenRecordset(wkSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
		With wkRecord
			If .EOF Then
				.AddNew()
				.Fields("code").Value = 5
				.Fields("name").Value = "令和"
				.Update()
				R_flg = True
			End If
		End With
		'Verアップ
		If R_flg = True Then
			wkRecord2 = gbSess.OpenRecordset("SELECT * FROM T_設定", DAO.RecordsetTypeEnum.dbOpenDynaset)
			With wkRecord2
				.Edit()
				.Fields("Ver").Value = 3.0
				.Update()
			End With
		End If
		wkRecord.Close()
		If Not (wkRecord2 Is Nothing) Then
			wkRecord2.Close()
		End If
		Exit Sub
	End Sub
	
	'--------------------------------------------------------------------------------
	'   機能：ＦＤチェック処理
	'
	'   引数：なし
	'   戻値：なし
	'--------------------------------------------------------------------------------
    Private Sub losubFdChk()

        ' Checks the request-month CSV on drive A: line by line. The first line is the header and
        ' every later line is a detail record. Each line is split on commas into loString and
        ' passed to lofncStrCheck, and all findings go to the log through losubErrlog.
        On Error GoTo ErrorHandler

        Dim R_rec As DAO.Recordset       'レコードセット（入出力データ）
		Dim wkSQL As String
		Dim wkMSG As String
		
		wkMSG = ""
		wkMSG = wkMSG & "国保連合会提出用フロッピーのチェックを行います。" & vbCr
		wkMSG = wkMSG & "フロッピーをセットして下さい。"
		' Cancel returns before any field is changed or any file is read.
		If MsgBox(wkMSG, vbInformation + vbOKCancel, "確認") = vbCancel Then
			Exit Sub
		End If
		
		'ファイル名作成
		wkSQL = ""
		wkSQL = wkSQL & "SELECT * FROM T_設定 " & vbCr
		R_rec = gbSess.OpenRecordset(wkSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)
		With R_rec
			If Not .EOF Then
				' Drive root only; the file name is appended below.
				loPath = "a:"
				
				'市町村国保用
				If .Fields("type").Value = 1 Then
                    loFileNM = ""
                    loFileNM = loFileNM & Compatibility.VB6.Format(.Fields("Kencd").Value, "00")
                    loFileNM = loFileNM & .Fields("tencd").Value
                    loFileNM = loFileNM & Compatibility.VB6.Format(.Fields("no").Value, "0000000")
                    loFileNM = loFileNM & "-1" & "-" & DateMethod.DateTimeToWarekiNumberString(DateAdd(DateInterval.Month, -1, CDate(.Fields("request").Value)), DateMethod.WarekiNumberStringType.YearMonth).Substring(1) & ".CSV"
                Else
                    loFileNM = ""
                    loFileNM = loFileNM & Compatibility.VB6.Format(.Fields("no").Value, "0000000") & "-"
                    loFileNM = loFileNM & .Fields("eda").Value
                    loFileNM = loFileNM & "-1" & "-" & DateMethod.DateTimeToWarekiNumberString(DateAdd(DateInterval.Month, -1, CDate(.Fields("request").Value)), DateMethod.WarekiNumberStringType.YearMonth).Substring(1) & ".CSV"
                End If

                loPath = loPath & "\" & loFileNM
                ' Kept for lofncStrCheck, which derives its month strings from this date.
                loHouYmd = .Fields("request").Value
			End If
			.Close()
		End With
		R_rec = Nothing
		
		'ファイルチェック
		If Dir(loPath) = "" Then
            wkMSG = ""
            wkMSG = wkMSG & "ＣＳＶファイルが登録されていないか、名称が正しくありません。" & vbCr
            wkMSG = wkMSG & "当月のＣＳＶファイル名 = [ " & loFileNM & " ]"
            MsgBox(wkMSG, vbExclamation, "エラー")
            Exit Sub
        End If

        '読み込みＦＤチェック処理
        '-------------------------------------------------------------------
        'Ａドライブパスオープン 
        FileOpen(5, loPath, OpenMode.Input)

        ' File number 5 stays open for the whole loop. The handler at the end closes it as well if
        ' something fails.
        Dim wkHFlg As Boolean
		Dim wkString As String
		Dim wkStrP As Short
		Dim wkStr As String
		Dim wkCnt As Short
		Dim p As Short

        ' Only the first line read is treated as the header. wkHFlg is cleared after every line.
        wkHFlg = True
		' Cleared so that the first log write of this run starts a fresh log.
		loAErrFlg = False
		
		'-------------------------------------------------------------------
		'Ａファイルが、最終行まで繰り返し
		Do While EOF(5) = False
			'Rレコード行エラーフラグＯＦＦ
			loRErrFlg = False
			'Wレコードエラーフラグ初期化
			loWFlg = False
			
			If wkHFlg = True Then
                'Hレコード処理
                ''---------------------------------------------------------------

                'Ａファイルから読む込む
                loRec = ""
                loRec = LineInput(5)

                'ダブルクォーテーションを削除する
                wkString = Replace(loRec, """", "")
                wkStrP = 0
                wkCnt = 0
                loGyoCnt = 0

                'Ａレコードから、１行の読み込み
                Do
                    ' Each pass takes the text before the first comma as one field and keeps the
                    ' rest. wkStrP is always 1, so p is the field length plus one.
                    wkStr = ","
                    wkStrP = 1
                    '        Ｗレコードの最後のカンマを見つける
                    p = InStr(wkStrP, wkString, wkStr)

                    ' No comma is left, so the remaining text is the last field. It is stored at
                    ' index 6 only when five fields came before it; fewer fields give the too-few
                    ' message.
                    If p = 0 Then
                        'カンマがなくなった
                        'カンマの数が７より小ない場合カンマの数をチェック
                        If wkCnt < 6 Then
                            loRErrFlg = True
                            Call losubErrlog(1, "ヘッダーの項目数が不足です", True)
                        ElseIf wkCnt = 6 Then
                            loString(wkCnt) = wkString
                        End If
                        Exit Do
                    End If

                    ' A comma at the very start means an empty field.
                    If p = 1 Then
                        '２カラム目がない
                        loString(wkCnt) = ""
                    Else
                        loString(wkCnt) = Mid(wkString, wkStrP, p - wkStrP)
                    End If

                    If wkCnt = 5 Then
                        ' Field 5 is converted to a number here. Non-numeric text raises an error,
                        ' and the handler below then ends the whole check.
                        loGyoCnt = loString(5)
                    End If
                    ' Drops the field together with its comma, since p + wkStrP is p + 1.
                    wkString = Mid(wkString, p + wkStrP)

                    wkCnt = wkCnt + 1
                    ' Index 1 is skipped, so the second field lands in index 2. Tracing
                    ' 1,A,B,C,D,E: 1 goes to 0, A to 2, B to 3, C to 4, D to 5, and E, the text
                    ' after the last comma, to 6.
                    If wkCnt = 1 Then
                        wkCnt = 2
                    End If

                    '８カラム目が存在する場合、異常終了
                    If wkCnt > 6 Then
                        ' A comma after the field stored at index 6 means the header has seven or
                        ' more fields.
                        loRErrFlg = True
                        Call losubErrlog(1, "ヘッダーの項目数が多いです", True)
                        Exit Do
                    End If

                Loop

                ' Only a header with exactly six fields is validated and has its fields stored.
                If wkCnt = 6 Then
                    Call lofncStrCheck(True)
                    loKikanno = loString(3) & "," & loString(6)
                    loGyoCnt = loString(5)
                End If
                wkHFlg = False
                '---------------------------------------------------------------
                'Ｈレコード処理終了
            Else
                'Ｄレコード処理
                '---------------------------------------------------------------
                'Ａファイルから読む込む
                loRec = ""
                ' Detail lines are split the same way, with a limit of 19. Fields go to index 0
                ' and indexes 2 to 19, so a valid line has 19 fields separated by 18 commas.
                loRec = LineInput(5)

                'ダブルクォーテーションを削除する
                wkString = Replace(loRec, """", "")
                wkStrP = 0
                wkCnt = 0

                'Ａレコードから、１行の読み込み
                Do
                    wkStr = ","
                    wkStrP = 1
                    '        Ｗレコードの最後のカンマを見つける
                    p = InStr(wkStrP, wkString, wkStr)

                    If p = 0 Then
                        'カンマがなくなった
                        'カンマの数が１９より小ない場合カンマの数をチェック
                        If wkCnt < 19 Then
                            loRErrFlg = True
                            If wkHFlg = True Then
                                Call losubErrlog(1, "ヘッダーの項目数が不足です", True)
                            Else
                                Call losubErrlog(1, "明細の項目数が不足です　　", True)
                            End If
                        ElseIf wkCnt = 19 Then
                            loString(wkCnt) = wkString
                        End If
                        Exit Do
                    End If

                    If p = 1 Then
                        '２カラム目がない
                        loString(wkCnt) = ""
                    Else
                        loString(wkCnt) = Mid(wkString, wkStrP, p - wkStrP)
                    End If
                    wkString = Mid(wkString, p + wkStrP)

                    wkCnt = wkCnt + 1
                    If wkCnt = 1 Then
                        wkCnt = 2
                    End If

                    '２０カラム目が存在する場合、異常終了
                    If wkCnt > 19 Then
                        '２０カラム目が存在する場合
                        loRErrFlg = True
                        If wkHFlg = True Then
                            Call losubErrlog(1, "ヘッダーの項目数が多いです", True)
                        Else
                            Call losubErrlog(1, "明細の項目数が多いです　　", True)
                        End If
                        Exit Do
                    End If

                Loop

                ' Lines with too few or too many fields have already been logged above and get no
                ' field checks.
                If wkCnt = 19 Then
                    Call lofncStrCheck(False)
                End If
                '---------------------------------------------------------------
                'Ｄレコード処理終了
            End If 'ヘッダー・明細の区別
            loRCnt = loRCnt + 1
            ' After the first line, every later line is read as a detail record.
            wkHFlg = False

        Loop

        'ＣＳＶファイルクローズ
        FileClose(5)

        'ＣＳＶファイルOK、NGのメッセージ出力
        '---------------------------------------------

        '誤りがあった時
        If loAErrFlg = True Then
            ' Any log entry sets loAErrFlg, whether warning or error, so this message also appears
            ' when only warnings were written. The log is then opened in Notepad.
            wkMSG = ""
            wkMSG = wkMSG & "ＦＤデータにエラーがあります。" & vbCr
            wkMSG = wkMSG & "内容を確認して下さい。"
            MsgBox(wkMSG, vbExclamation, "エラー")
            Shell("NOTEPAD """ & loErrLogPass & """", vbNormalFocus)
        Else
            wkMSG = ""
            wkMSG = wkMSG & "ＦＤデータにエラーはありませんでした。"
            MsgBox(wkMSG, vbInformation, "エラーなし")
        End If
		Exit Sub
ErrorHandler: 
		' File 5 may still be open from the loop, so it is closed here. Errors raised inside
		' lofncStrCheck are handled there and do not reach this point.
		MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
		FileClose(5)
	End Sub

    '--------------------------------------------------------------------------------
    '   機能：レコードの各項目の文字数、型をチェックする
    '
    '   引数：（Inp ) Hレコードの時はTrue,Dレコードの時False
    '   戻値：なし
    '--------------------------------------------------------------------------------
    Public Sub lofncStrCheck(ByRef wkHFlg As Boolean)

        ' Validates the fields of one parsed line in loString. Error findings set loRErrFlg,
        ' warning findings set loWFlg, and each finding is logged through losubErrlog. Many
        ' findings end the check at once, so later fields on that line go unchecked.
        On Error GoTo ErrorHandler

        Dim wkString As String
        Dim wkSinYM As String
        Dim wkSinYM2 As String
        Dim W_CarasFDYM As String        '処理対象の提出年月
        Dim W_CarasFDYM_2Keta As String

        '和暦の年４桁
        Dim W_StartYY4 As String
        '和暦の年２桁
        Dim W_StartYY As String
        '和暦の月２桁
        Dim W_StartMM As String

        '和暦の年４桁
        Dim W_EndYY4 As String
        '和暦の年２桁
        Dim W_EndYY As String
        '和暦の月２桁
        Dim W_EndMM As String
        '元号の取り出し用
        Dim W_Gengo As String

        Dim wkRecord As DAO.Recordset
        Dim wkSQL As String
		
		'前月の処理用
		Dim HJidai As System.DateTime = loHouYmd
		
		'2009/06/23 追加
		Dim W_CarasFDYM_2Keta_other3 As String
		Dim WJidai As String
		
		'2009/06/23 追加
		WJidai = DateMethod.DateTimeToWarekiKanji(HJidai, DateMethod.WarekiKanjiType.YearMonth)
		' The request month as an era number string. No 診療年月 may be later than this value.
		W_CarasFDYM = DateMethod.DateTimeToWarekiNumberString(HJidai, DateMethod.WarekiNumberStringType.YearMonth)
		
		' Takes the characters at positions 0-1, 2-3 and 5-6 of the kanji year-month string. The
		' first piece is replaced by its T_元号 code when a row with that name exists, while W_Gengo
		' keeps the name.
		W_StartYY4 = WJidai.Substring(0, 2) & ""
		W_StartYY = WJidai.Substring(2, 2) & ""
		W_StartMM = WJidai.Substring(5, 2) & ""
		
		wkSQL = ""
		wkSQL = wkSQL & "SELECT * FROM T_元号 " & vbCr
		' Quotes are doubled so the era name stays one SQL literal.
		wkSQL = wkSQL & " WHERE name = '" & Replace(W_StartYY4, "'", "''") & "'"
		W_Gengo = W_StartYY4
		wkRecord = gbSess.OpenRecordset(wkSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)
		With wkRecord
			If .EOF = False Then
				W_StartYY4 = CStr(.Fields("code").Value)
			End If
			.Close()
		End With
		wkRecord = Nothing
		
		'前月の処理用
		HJidai = DateAdd(DateInterval.Month, -1, HJidai)
		
		' Same split for the month before the request month. W_CarasFDYM_2Keta is the value a
		' record's 診療年月 must equal to count as the current month.
		WJidai = DateMethod.DateTimeToWarekiKanji(HJidai, DateMethod.WarekiKanjiType.YearMonth)
		W_CarasFDYM_2Keta = DateMethod.DateTimeToWarekiNumberString(HJidai, DateMethod.WarekiNumberStringType.YearMonth)
		
		'終了の元号
		W_EndYY4 = WJidai.Substring(0, 2) & ""
		W_EndYY = WJidai.Substring(2, 2) & ""
		W_EndMM = WJidai.Substring(5, 2) & ""
		
		wkSQL = ""
		wkSQL = wkSQL & "SELECT * FROM T_元号 " & vbCr
		wkSQL = wkSQL & " WHERE name = '" & Replace(W_EndYY4, "'", "''") & "'"
		W_Gengo = W_EndYY4
		wkRecord = gbSess.OpenRecordset(wkSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)
		With wkRecord
			If .EOF = False Then
				W_EndYY4 = CStr(.Fields("code").Value)
			End If
			.Close()
		End With
		wkRecord = Nothing
		
		'処理対象の提出年月
		W_CarasFDYM_2Keta_other3 = W_Gengo & W_EndYY & "年" & Compatibility.VB6.Format(W_EndMM, "00") & "月"
		
		If wkHFlg = True Then
            'レコード区分
            'Hレコードチェック
            '-------------------------------------------------------------------------------------
            'レコード区分
            If IsNumeric(loString(0)) = False Then
                ' A header's kind must be numeric, one character long and 1 or 3. If any part of
                ' that fails, no other header field is checked.
                loRErrFlg = True
                Call losubErrlog(2, "レコード区分が数値ではない", True) '2005/04/19 リストファイル出力改善
            ElseIf Len(loString(0)) <> 1 Or (CDbl(loString(0)) <> 1 And CDbl(loString(0)) <> 3) Then
                loRErrFlg = True
                Call losubErrlog(2, "レコード区分の文字数不正", True) '2005/04/19 リストファイル出力改善
            Else
                '診療年月
                If IsNumeric(loString(2)) = False Then
                    loRErrFlg = True
                    Call losubErrlog(2, "診療年月が数値ではない", True) '2005/04/19 リストファイル出力改善
                ElseIf Len(loString(2)) <> 5 Then 
                    loRErrFlg = True
                    Call losubErrlog(2, "診療年月の文字数不正", True) '2005/04/19 リストファイル出力改善
                Else

                    '国保連へ提出した診療年月（ex.平成13年09月）
                    wkSinYM = W_Gengo & W_StartYY & "年" & Compatibility.VB6.Format(W_StartMM, "00") & "月"

                    '国保連へ提出した診療年月（ex.平成13年10月）
                    wkSinYM2 = W_Gengo & Mid(loString(2), 2, 2) & "年" & Compatibility.VB6.Format(Mid(loString(2), 4, 2), "00") & "月"


                    ' A 診療年月 that the date helper cannot parse ends the check. A parseable one is
                    ' compared with the request month, the fixed lower bound and the previous
                    ' month in that order. Only the last mismatch lets the check continue.
                    If DateMethod.WarekiNumberStringToDateTimeNullable(loString(2)) Is Nothing Then
                        loRErrFlg = True
                        Call losubErrlog(2, "診療年月の年月不正", True) '2005/04/19 リストファイル出力改善
                        Exit Sub
                    Else
                        '診療年月が未来年月の場合
                        If DateMethod.WarekiNumberStringToDateTime(loString(2)) > DateMethod.WarekiNumberStringToDateTime(W_CarasFDYM) Then
                            loRErrFlg = True
                            Call losubErrlog(2, "診療年月が未来年月", True) '2005/04/19 リストファイル出力改善
                            Exit Sub
                        Else
                            '診療年月が平成19年２月以前の時
                            If DateMethod.WarekiNumberStringToDateTime(loString(2)) < DateMethod.WarekiNumberStringToDateTime("41903") Then
                                loWFlg = True
                                Call losubErrlog(2, "診療年月が１９年２月以前", True) '2005/04/19 リストファイル出力改善
                                Exit Sub
                            Else
                                '診療年月が当月でない時
                                If loString(2) <> W_CarasFDYM_2Keta Then
                                    loWFlg = True
                                    Call losubErrlog(2, "診療年月が当月でない", True) '2005/04/19 リストファイル出力改善
                                End If
                            End If
                        End If
                    End If

                    ' A kind 1 header carries a ten-character institution number whose last
                    ' character must match the check digit of the first nine. A kind 3 header
                    ' carries a nine-character number whose first seven characters and last
                    ' character must be numeric.
                    Dim wkOrgNo As String
                    'レコード区分が１（調整レコード）の時
                    If CDbl(loString(0)) = 1 Then
                        '医療機関番号
                        '２００４／９／２２ コメント修正
                        If Len(loString(3)) <> 10 Then
                            loRErrFlg = True
                            Call losubErrlog(2, "医療機関番号の文字数不正", True) '2005/04/19 リストファイル出力改善
                            Exit Sub
                        Else
                            '診療機関番号のチェックデジット確認
                            '正しくない場合、マルチライン出力
                            wkOrgNo = Strings.Left(loString(3), 9)
                            ' A check-digit mismatch is only a warning, and the header check
                            ' continues.
                            If lofncCheckDigit(wkOrgNo) <> Strings.Right(Trim(loString(3)), 1) Then
                                loWFlg = True
                                Call losubErrlog(2, "★★★医療機関番号の番号不正", True) '2005/04/19 リストファイル出力改善
                            End If
                        End If
                        'レコード区分が３（施術レコード）   の時
                    ElseIf CDbl(loString(0)) = 3 Then 
                        '施術機関番号
                        '２００４／９／２２ コメント修正
                        If IsNumeric(Strings.Left(loString(3), 7)) = False Or IsNumeric(Strings.Right(loString(3), 1)) = False Then
                            ' For kind 3, the numeric test runs before the length test, so the
                            ' length message appears only for numbers that pass it.
                            loRErrFlg = True
                            Call losubErrlog(2, "施術機関番号が数値ではない", False) '2005/04/19 リストファイル出力改善
                            Exit Sub
                        Else
                            If Len(loString(3)) <> 9 Then
                                loRErrFlg = True
                                Call losubErrlog(2, "施術機関番号の文字数不正", True) '2005/04/19 リストファイル出力改善
                                Exit Sub
                            End If
                        End If
                    End If

                    '事業番号
                    If IsNumeric(loString(4)) = False Then
                        ' The business number must be exactly the single character 1.
                        loRErrFlg = True
                        Call losubErrlog(2, "事業番号が数値ではない", True) '2005/04/19 リストファイル出力改善
                    Else
                        '事業番号
                        If Len(loString(4)) <> 1 Or CDbl(loString(4)) <> 1 Then
                            loRErrFlg = True
                            Call losubErrlog(2, "事業番号の文字数不正", True) '2005/04/19 リストファイル出力改善
                        End If
                    End If
                End If
            End If
            'Hレコードチェック終了
        Else
            ' A detail line's kind must be 2 or 4. Kind 2 carries a ten-character institution
            ' number with a check digit and a department code of at most two characters. Kind 4
            ' carries a nine-character number and an empty department field.
            Dim wkOrgNo As String
            'Dレコードチェック
            '-----------------------------------------------------------------------------
            'レコード区分
            If IsNumeric(loString(0)) = False Then
                loRErrFlg = True
                Call losubErrlog(2, "レコード区分が数値ではない", False) '2005/04/19 リストファイル出力改善
            ElseIf Len(loString(0)) <> 1 Or (CDbl(loString(0)) <> 2 And CDbl(loString(0)) <> 4) Then 
                loRErrFlg = True
                Call losubErrlog(2, "レコード区分の文字数不正", False) '2005/04/19 リストファイル出力改善
            Else
                If CDbl(loString(0)) = 2 Then
                    '医療機関番号
                    '２００４／９／２２ コメント修正
                    If IsNumeric(loString(2)) = False Then
                        loRErrFlg = True
                        Call losubErrlog(2, "医療機関番号が数値ではない", True) '2005/04/19 リストファイル出力改善
                        Exit Sub
                    Else
                        If Len(loString(2)) <> 10 Then
                            loRErrFlg = True
                            Call losubErrlog(2, "医療機関番号の文字数不正", False) '2005/04/19 リストファイル出力改善
                            Exit Sub
                        Else
                            '診療機関番号のチェックデジット確認
                            '正しくない場合、マルチライン出力
                            wkOrgNo = Strings.Left(loString(2), 9)
                            ' As in the header, a check-digit mismatch is only a warning.
                            If lofncCheckDigit(wkOrgNo) <> Strings.Right(Trim(loString(2)), 1) Then
                                loWFlg = True
                                Call losubErrlog(2, "★★★医療機関番号の番号不正", False) '2005/04/19 リストファイル出力改善
                            End If
                        End If
                    End If
                ElseIf CDbl(loString(0)) = 4 Then 
                    '施術機関番号
                    '２００４／９／２２ コメント修正
                    If IsNumeric(Strings.Left(loString(2), 7)) = False Or IsNumeric(Strings.Right(loString(2), 1)) = False Then
                        loRErrFlg = True
                        Call losubErrlog(2, "施術機関番号が数値ではない", False) '2005/04/19 リストファイル出力改善
                        Exit Sub
                    Else
                        If Len(loString(2)) <> 9 Then
                            loRErrFlg = True
                            Call losubErrlog(2, "施術機関番号の文字数不正", False) '2005/04/19 リストファイル出力改善
                            Exit Sub
                        End If
                    End If
                End If

                '診療科
                If CDbl(loString(0)) = 2 Then
                    If Len(loString(3)) >= 3 Then
                        ' The department code may have at most two characters; three or more ends
                        ' the check.
                        loRErrFlg = True
                        Call losubErrlog(2, "診療科コードの文字数不正", False) '2005/04/19 リストファイル出力改善
                        Exit Sub
                    End If
                    'レコード区分が４（請求金支拂レコード）の時
                ElseIf CDbl(loString(0)) = 4 Then 
                    '診療科
                    '空のはず
                    If Len(loString(3)) <> 0 Then
                        loRErrFlg = True
                        Call losubErrlog(2, "診療科コードの文字数不正", False) '2005/04/19 リストファイル出力改善
                        Exit Sub
                    End If
                End If

                '診療年月
                If IsNumeric(loString(4)) = False Then
                    loRErrFlg = True
                    Call losubErrlog(2, "診療年月が数値ではない", False) '2005/04/19 リストファイル出力改善
                    Exit Sub
                Else
                    If Len(loString(4)) <> 5 Then
                        loRErrFlg = True
                        Call losubErrlog(2, "診療年月の文字数不正", False) '2005/04/19 リストファイル出力改善
                        Exit Sub
                    Else
                        '国保連合会へ、提出する診療年月(ex.平成13年09月)
                        wkSinYM = W_Gengo & W_StartYY & "年" & Compatibility.VB6.Format(W_StartMM, "00") & "月"
                        '国保連合会へ、提出する診療年月(ex.平成13年10月)
                        wkSinYM2 = W_Gengo & Mid(loString(4), 2, 2) & "年" & Compatibility.VB6.Format(Mid(loString(4), 4, 2), "00") & "月"

                        '診療年月がMMYY以外の時
                        If DateMethod.WarekiNumberStringToDateTimeNullable(loString(4)) Is Nothing Then
                            ' An unparseable 診療年月 ends the check of this line.
                            loRErrFlg = True
                            Call losubErrlog(2, "診療年月の年月不正", False) '2005/04/19 リストファイル出力改善
                            Exit Sub
                        Else
                            '診療年月が未来年月の時
                            If DateMethod.WarekiNumberStringToDateTime(loString(4)) > DateMethod.WarekiNumberStringToDateTime(W_CarasFDYM) Then
                                ' Unlike the header, a future month is logged here but the line is
                                ' still checked against the lower bound and the previous month.
                                ' One line can therefore log several month findings.
                                loRErrFlg = True
                                Call losubErrlog(2, "診療年月が未来年月", False) '2005/04/19 リストファイル出力改善
                            End If
                            '診療年月が平成19年２月以前の時
                            If DateMethod.WarekiNumberStringToDateTime(loString(4)) < DateMethod.WarekiNumberStringToDateTime("41903") Then
                                loWFlg = True
                                Call losubErrlog(2, "診療年月が19年2月以前", False) '2005/04/19 リストファイル出力改善
                            End If

                            '診療年月が当月でない時
                            If loString(4) <> W_CarasFDYM_2Keta Then
                                loWFlg = True
                                Call losubErrlog(2, "診療年月が当月でない", False) '2005/04/19 リストファイル出力改善
                            End If
                        End If
                    End If
                End If

                '市町村
                If IsNumeric(loString(5)) = False Then
                    ' The municipality number must be numeric and at most two characters long.
                    loRErrFlg = True
                    Call losubErrlog(2, "市町村番号が数値ではない", False) '2005/04/19 リストファイル出力改善
                    Exit Sub
                Else
                    If Len(loString(5)) > 2 Then
                        loRErrFlg = True
                        Call losubErrlog(2, "市町村番号の文字数不正", False) '2005/04/19 リストファイル出力改善
                        Exit Sub
                    End If
                End If

                '事業番号
                If IsNumeric(loString(6)) = False Then
                    ' The business number must be exactly the single character 1, as in the
                    ' header.
                    loRErrFlg = True
                    Call losubErrlog(2, "事業番号が数値ではない", False) '2005/04/19 リストファイル出力改善
                    Exit Sub
                Else
                    If Len(loString(6)) <> 1 Or CDbl(loString(6)) <> 1 Then
                        loRErrFlg = True
                        Call losubErrlog(2, "事業番号の文字数不正", False) '2005/04/19 リストファイル出力改善
                        Exit Sub
                    End If
                End If

                '受給者番号
                If Len(loString(7)) > 9 Then
                    ' The recipient number is not checked for digits, only for a length of at most
                    ' nine characters.
                    loRErrFlg = True
                    Call losubErrlog(2, "受給者番号の文字数不正", False) '2005/04/19 リストファイル出力改善
                    Exit Sub
                End If

                '氏名
                loString(8) = Trim(loString(8))
                ' A trimmed name longer than 15 characters is a warning. It is logged first and
                ' then cut to 15 characters in loString(8).
                If Len(loString(8)) > 15 Then
                    loWFlg = True
                    Call losubErrlog(2, "氏名の文字数不正（１５桁以上）", False) '2005/04/19 リストファイル出力改善
                    loString(8) = Strings.Left(Trim(loString(8)), 15)
                End If

                '生年月日
                If IsNumeric(loString(9)) = False Then
                    loRErrFlg = True
                    Call losubErrlog(2, "生年月日が数値ではない", False) '2005/04/19 リストファイル出力改善
                    Exit Sub
                Else
                    If Len(loString(9)) <> 7 Then
                        ' The birth date must be numeric and exactly seven characters long.
                        loRErrFlg = True
                        Call losubErrlog(2, "生年月日の文字数不正", False) '2005/04/19 リストファイル出力改善
                        Exit Sub
                    Else
                        ' Looks up the era name for the first digit. wkString keeps its earlier
                        ' value when no T_元号 row matches.
                        If Len(loString(9)) = 7 Then
                            wkSQL = ""
                            wkSQL = wkSQL & "SELECT * FROM T_元号 " & vbCr
                            wkSQL = wkSQL & " WHERE code = " & Strings.Left(loString(9), 1)
                            wkRecord = gbSess.OpenRecordset(wkSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)
                            With wkRecord
                                If .EOF = False Then
                                    wkString = CStr(.Fields("name").Value)
                                End If
                                .Close()
                            End With
                            wkSinYM2 = wkString & Mid(loString(9), 2, 2) & "年" & Compatibility.VB6.Format(Mid(loString(9), 4, 2), "00") & "月"
                        End If

                        '生年月日が未来年月の場合
                        If DateMethod.WarekiNumberStringToDateTimeNullable(loString(9)) Is Nothing Then
                            ' An unparseable birth date is a warning that ends the check.
                            ' Otherwise its first five characters, the same form as field 4, must
                            ' not be later than 診療年月.
                            loWFlg = True
                            Call losubErrlog(2, "生年月日の年月不正", False) '2005/04/19 リストファイル出力改善
                            Exit Sub
                        Else
                            wkSinYM = wkString & Mid(loString(4), 2, 2) & "年" & Compatibility.VB6.Format(Mid(loString(4), 4, 2), "00") & "月"
                            If DateMethod.WarekiNumberStringToDateTime(loString(9).Substring(0, 5)) > DateMethod.WarekiNumberStringToDateTime(loString(4)) Then
                                loWFlg = True
                                Call losubErrlog(2, "生年月日が未来年月", False) '2005/04/19 リストファイル出力改善
                                Exit Sub
                            End If
                        End If
                    End If
                End If

                '保険区分
                If IsNumeric(loString(10)) = False Then
                    ' The insurance class must be numeric and at most one character.
                    loRErrFlg = True
                    Call losubErrlog(2, "保険区分が数値ではない", False) '2005/04/19 リストファイル出力改善
                    Exit Sub
                ElseIf Len(loString(10)) > 1 Then 
                    loRErrFlg = True
                    Call losubErrlog(2, "保険区分の文字数不正", False) '2005/04/19 リストファイル出力改善
                    Exit Sub
                End If

                '保険者番号
                If IsNumeric(loString(11)) = False Then
                    ' The insurer number must be numeric and at most eight characters.
                    loRErrFlg = True
                    Call losubErrlog(2, "保険者番号が数値ではない", False) '2005/04/19 リストファイル出力改善
                    Exit Sub
                Else
                    If Len(loString(11)) > 8 Then
                        loRErrFlg = True
                        Call losubErrlog(2, "保険者番号の文字数不正", False) '2005/04/19 リストファイル出力改善
                        Exit Sub
                    End If
                End If

                '入外区分
                If IsNumeric(loString(12)) = False Then
                    ' The inpatient/outpatient class must be numeric and at most one character.
                    loRErrFlg = True
                    Call losubErrlog(2, "入外区分が数値ではない", False) '2005/04/19 リストファイル出力改善
                    Exit Sub
                ElseIf Len(loString(12)) > 1 Then 
                    loRErrFlg = True
                    Call losubErrlog(2, "入外区分の文字数不正", False) '2005/04/19 リストファイル出力改善
                    Exit Sub
                End If

                '割合
                If IsNumeric(loString(13)) = False Then
                    ' The ratio must be 1, 2 or 3. A longer value is a warning, a wrong single
                    ' digit is an error, and both end the check.
                    loRErrFlg = True
                    Call losubErrlog(2, "割合が数値ではない", False) '2005/04/19 リストファイル出力改善
                    Exit Sub
                Else
                    If Len(loString(13)) > 1 Then
                        loWFlg = True
                        Call losubErrlog(2, "割合の文字数不正", False) '2005/04/19 リストファイル出力改善
                        Exit Sub
                    Else
                        If loString(13) <> "1" And loString(13) <> "2" And loString(13) <> "3" Then
                            loRErrFlg = True
                            Call losubErrlog(2, "割合値不正", False) '2005/04/19 リストファイル出力改善
                            Exit Sub
                        End If
                    End If
                End If

                '日数
                If Len(loString(14)) >= 3 Then
                    ' The day count may have up to two characters and is not checked for digits.
                    loRErrFlg = True
                    Call losubErrlog(2, "実日数の文字数不正", False) '2005/04/19 リストファイル出力改善
                    Exit Sub
                End If

                '点数計・請求金額
                If IsNumeric(loString(15)) = False Then
                    ' A non-numeric amount is set to 0 before logging, so losubErrlog can format
                    ' it. The message names points for kind 2 and the billed amount for kind 4.
                    loString(15) = CStr(0)
                    If CDbl(loString(0)) = 2 Then
                        loRErrFlg = True
                        Call losubErrlog(2, "合計点数が数値ではない", False) '2005/04/19 リストファイル出力改善
                    ElseIf CDbl(loString(0)) = 4 Then 
                        loRErrFlg = True
                        Call losubErrlog(2, "請求金が数値ではない", False) '2005/04/19 リストファイル出力改善
                    End If
                    Exit Sub
                End If

                ' More than ten characters ends the check; the message names points or billed
                ' amount by kind.
                If Len(loString(15)) > 10 Then
                    If CDbl(loString(0)) = 2 Then
                        loRErrFlg = True
                        Call losubErrlog(2, "合計点数の文字数不正", False) '2005/04/19 リストファイル出力改善
                    ElseIf CDbl(loString(0)) = 4 Then 
                        loRErrFlg = True
                        Call losubErrlog(2, "請求金の文字数不正", False) '2005/04/19 リストファイル出力改善
                    End If
                    Exit Sub
                End If

                '点数計
                If IsNumeric(loString(15)) = False Then
                    loRErrFlg = True
                    Call losubErrlog(2, "合計点数が数値ではない", False) '2005/04/19 リストファイル出力改善
                    Exit Sub
                Else
                    If Len(loString(15)) > 10 Then
                        loRErrFlg = True
                        Call losubErrlog(2, "自己負担支払額の文字数不正", False) '2005/04/19 リストファイル出力改善
                        Exit Sub
                    End If
                End If

                '合計点数がなしの場合は、エラーメッセージを出力し次のレコードを読み込む
                If Int(CDbl(loString(15))) = 0 Then
                    ' Int truncates, so a total such as 0.5 counts as zero and is an error.
                    loRErrFlg = True
                    Call losubErrlog(2, "合計点数なし", False) '2005/04/19 リストファイル出力改善
                    Exit Sub
                End If

                '自己負担額
                If IsNumeric(loString(16)) = False Then
                    loRErrFlg = True
                    Call losubErrlog(2, "自己負担支払額が数値ではない", False) '2005/04/19 リストファイル出力改善
                    Exit Sub
                Else
                    If Len(loString(16)) > 10 Then
                        loRErrFlg = True
                        Call losubErrlog(2, "自己負担支払額の文字数不正", False) '2005/04/19 リストファイル出力改善
                        Exit Sub
                    End If
                End If

                '自己負担額がなしの場合は、エラーメッセージを出力し次のレコードを読み込む
                If Int(CDbl(loString(16))) = 0 Then
                    ' The same zero test is applied to the self-payment amount.
                    loRErrFlg = True
                    Call losubErrlog(2, "自己負担支払額なし", False) '2005/04/19 リストファイル出力改善
                    Exit Sub
                End If

                '点数と負担額の突合
                Dim wkTentotal As Integer
                Dim wkHutanLimitMax As Integer

                'レコード区分が４（請求金支払レコード）の時
                If CDbl(loString(0)) = 4 Then
                    wkTentotal = Int(CDbl(loString(15))) * Int(CDbl(loString(13))) * 0.1 - Int(CDbl(loString(15))) * Int(CDbl(loString(13))) * 0.1
                    wkHutanLimitMax = Int(CDbl(loString(15))) * Int(CDbl(loString(13))) * 0.1 + Int(CDbl(loString(15))) * Int(CDbl(loString(13))) * 0.1
                Else
                    ' For kinds other than 4, the accepted payment range is points times the ratio
                    ' value, minus and plus ten percent of that product. Example: points 1000 and
                    ' ratio 3 give 3000, so the range is 2700 to 3300, and a payment of 3500 is
                    ' logged.
                    wkTentotal = Int(CDbl(loString(15))) * Int(CDbl(loString(13))) - Int(CDbl(loString(15))) * Int(CDbl(loString(13))) * 0.1
                    wkHutanLimitMax = Int(CDbl(loString(15))) * Int(CDbl(loString(13))) + Int(CDbl(loString(15))) * Int(CDbl(loString(13))) * 0.1
                End If

                ' An out-of-range payment is logged without setting loRErrFlg. It is labelled a
                ' warning unless an earlier check on this line already set an error.
                If wkTentotal > Int(CDbl(loString(16))) Or wkHutanLimitMax < Int(CDbl(loString(16))) Then
                    Call losubErrlog(2, "自己負担支払額確認", False) '2005/04/19 リストファイル出力改善
                    Exit Sub
                End If

                '実診療年月

                If loString(17) = "" OrElse Compatibility.VB6.Format(loString(17), "00000") = "00000" OrElse IsDBNull(loString(17)) Then
                    ' A blank or all-zero actual treatment month takes the value of 診療年月, so the
                    ' checks below then compare 診療年月 with itself.
                    loString(17) = loString(4)
                End If

                ' After that substitution, the actual treatment month must be exactly five
                ' characters.
                If Len(loString(17)) <> 5 Then
                    loRErrFlg = True
                    Call losubErrlog(2, "実診療年月の文字数不正", False) '2005/04/19 リストファイル出力改善
                    Exit Sub
                End If

                '参照用月の取得 2015.05.11
                wkSinYM = W_Gengo & Mid(loString(4), 2, 2) & "年" & Compatibility.VB6.Format(Mid(loString(4), 4, 2), "00") & "月"

                wkSQL = ""
                wkSQL = wkSQL & "SELECT * FROM T_元号 " & vbCr
                wkSQL = wkSQL & " WHERE code = " & Strings.Left(loString(17), 1)
                wkRecord = gbSess.OpenRecordset(wkSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)
                With wkRecord
                    If .EOF = False Then
                        wkString = CStr(.Fields("name").Value)
                    End If
                    .Close()
                End With
                wkSinYM2 = wkString & Mid(loString(17), 2, 2) & "年" & Compatibility.VB6.Format(Mid(loString(17), 4, 2), "00") & "月"


                '実診療年月と診療年月を比較
                If DateMethod.WarekiNumberStringToDateTime(loString(4)) < DateMethod.WarekiNumberStringToDateTime(loString(17)) Then
                    ' The actual treatment month must not be later than 診療年月, and it must be after
                    ' the fixed bound checked next. Both failures are errors.
                    loRErrFlg = True
                    Call losubErrlog(2, "実診療年月が未来年月", False) '2005/04/19 リストファイル出力改善
                    Exit Sub
                End If

                '実診療年月が平成19年２月以前の時
                If DateMethod.WarekiNumberStringToDateTime(loString(17)) <= DateMethod.WarekiNumberStringToDateTime("41902") Then
                    loRErrFlg = True
                    Call losubErrlog(2, "実診療年月が１９年２月以前", False) '2005/04/19 リストファイル出力改善
                    Exit Sub
                End If

                '公費番号１
                If Len(loString(18)) >= 3 Then
                    ' Public expense numbers 1 and 2 may have at most two characters each.
                    loRErrFlg = True
                    Call losubErrlog(2, "公費番号１の文字数不正", False) '2005/04/19 リストファイル出力改善
                    Exit Sub
                End If

                '公費番号２
                If Len(loString(19)) >= 3 Then
                    loRErrFlg = True
                    Call losubErrlog(2, "公費番号２の文字数不正", False) '2005/04/19 リストファイル出力改善
                    Exit Sub
                End If

                '保険者番号がないことチェック
                If IsDBNull(loString(11)) Or loString(11) = "" Then
                    loWFlg = True
                    Call losubErrlog(2, "保険者番号なし", False) '2005/04/19 リストファイル出力改善
                    Exit Sub
                End If
            End If
        End If 'ヘッダー・明細の区別
        Exit Sub
ErrorHandler: 
		MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
		' The line is logged, so the check does not end with "no errors".
		Call losubErrlog(1, Err.Description, True)
	End Sub
	
	'--------------------------------------------------------------------------------
	'   機能：エラーの種類を記録する。
	'
	'   引数：（Inp ) wkErrKind       エラーの種類
    '         （Opt)  wkErrItem       エラー項目
    '         （Opt)  wkHFlg          Hレコード出力フラグ
    '--------------------------------------------------------------------------------
    Public Sub losubErrlog(ByRef wkErrKind As Short, Optional ByRef wkErrItem As String = "", Optional ByRef wkHFlg As Short = 0)

        ' Appends one formatted message to the log named after loFileNM in the program folder. The
        ' first call of a run deletes any old log and writes a title and column headings. Every
        ' call opens file 4 for appending, writes one line, closes it and sets loAErrFlg. Kind 1
        ' prints the raw line; kind 2 prints the parsed fields in columns.
        On Error GoTo ErrorHandler

        Dim wkErrRec As String
        Dim wkString As String

		wkString = ""
		
		'2000.02.07     '最初のエラー時、リストファイルの名前設定＆既存ファイルの抹殺
		If loAErrFlg = False Then
			'リストファイル出力用の変数を設定
			loYMDHNS = Compatibility.VB6.Format(Now, "yymmddhhnnss")
		End If
		' Rebuilt on every call from loFileNM, so losubFdChk must set the file name before the
		' first call.
		loErrLogPass = My.Application.Info.DirectoryPath & "\" & loFileNM & "_Error.txt"
		'2001.05.10
		If loAErrFlg = False Then
			If Dir(loErrLogPass) <> "" Then
				Kill(loErrLogPass)
			End If
		End If
		
		' The file is opened and closed for each message, so no handle is held between calls.
		FileOpen(4, loErrLogPass, OpenMode.Append, , OpenShare.Shared)
		
		'エラーの種類を記録する。
		If wkErrKind = 1 Then
			' The ! in the pattern left-aligns the file name within the @ width. Kind 1 prints the
			' raw loRec because the line could not be split into fields.
			wkString = Compatibility.VB6.Format(loFileNM, "!@@@@@@@@@@@@@@@@@@@@@@") & "/エラー/"
			wkString = wkString & Compatibility.VB6.Format(wkErrItem, "!@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@") & "/"
			wkString = wkString & loRec
		ElseIf wkErrKind = 2 Then 
			Dim wkString2 As String
			
			' Index 0 of 1 or 3 marks a header, whose seven slots are printed; detail lines print
			' all 22 slots. Each value gets a trailing space and is right-aligned in its @ width,
			' so 1 in @@@ becomes " 1 ".
			If loString(0) = "1" Or loString(0) = "3" Then
				wkString2 = Compatibility.VB6.Format(loString(0) & " ", "@@@") & "|"
				wkString2 = wkString2 & Compatibility.VB6.Format(loString(1) & " ", "@@@@@@@") & "|"
				wkString2 = wkString2 & Compatibility.VB6.Format(loString(2) & " ", "@@@@@@@@@@@@") & "|"
				wkString2 = wkString2 & Compatibility.VB6.Format(loString(3) & " ", "@@@@@@@@@@@@") & "|"
				wkString2 = wkString2 & Compatibility.VB6.Format(loString(4) & " ", "@@@@") & "| "
				wkString2 = wkString2 & Compatibility.VB6.Format(Int(CDbl(loString(5))) & " ", "@@@@@@@@@@@@@@@!") & "|"
				wkString2 = wkString2 & loString(6)
				
				'2009/06/02 1レコードの処理終了時の文字化け対応
				If wkHFlg = 0 And loRErrFlg = True Then
					wkErrRec = loRec
				End If
				
			Else
				
				' Blank or non-numeric amounts become "0" so the Int(CDbl()) calls below do not fail.
				' The changed values stay in loString.
				If IsNumeric(loString(15)) = False Then
					loString(15) = "0"
				Else
					loString(15) = Int(CDbl(loString(15)))
				End If
				
				If IsNumeric(loString(16)) = False Then
					loString(16) = "0"
				Else
					loString(16) = Int(CDbl(loString(16)))
				End If
				
                wkString2 = Compatibility.VB6.Format(loString(0) & " ", "@@@") & "|"
                wkString2 = wkString2 & Compatibility.VB6.Format(loString(1) & " ", "@@@@@@@") & "|"
                wkString2 = wkString2 & Compatibility.VB6.Format(loString(2) & " ", "@@@@@@@@@@@@") & "|"
                wkString2 = wkString2 & Compatibility.VB6.Format(loString(3) & " ", "@@@@") & "|"
                wkString2 = wkString2 & Compatibility.VB6.Format(loString(4) & " ", "@@@@@@@") & "|"
                wkString2 = wkString2 & Compatibility.VB6.Format(loString(5) & " ", "@@@@") & "|"
				wkString2 = wkString2 & Compatibility.VB6.Format(loString(6) & " ", "@@@") & "|"
				wkString2 = wkString2 & Compatibility.VB6.Format(loString(7) & " ", "@@@@@@@@@@@@") & "|"
				' The name is padded with full-width spaces and cut to ten characters, so the
				' column keeps its width for short names.
				wkString2 = wkString2 & Strings.Left(loString(8) & "　　　　　　　　　　　　　　　", 10) & "|"
				wkString2 = wkString2 & Compatibility.VB6.Format(loString(9), "@@@@@@@@@") & "|"
				wkString2 = wkString2 & Compatibility.VB6.Format(loString(10) & " ", "@@@") & "|"
				wkString2 = wkString2 & Compatibility.VB6.Format(loString(11) & " ", "@@@@@@@@@@") & "|"
				wkString2 = wkString2 & Compatibility.VB6.Format(loString(12) & " ", "@@@@") & "|"
				wkString2 = wkString2 & Compatibility.VB6.Format(loString(13) & " ", "@@@@") & "|"
				wkString2 = wkString2 & Compatibility.VB6.Format(loString(14) & " ", "@@@@") & "|"
				wkString2 = wkString2 & Compatibility.VB6.Format(Int(CDbl(loString(15))) & " ", "@@@@@@@@@@@@") & "|"
				wkString2 = wkString2 & Compatibility.VB6.Format(Int(CDbl(loString(16))) & " ", "@@@@@@@@@@@@") & "|"
				wkString2 = wkString2 & Compatibility.VB6.Format(loString(17) & " ", "@@@@@@@") & "|"
				wkString2 = wkString2 & Compatibility.VB6.Format(loString(18) & " ", "@@@@") & "|"
				wkString2 = wkString2 & Compatibility.VB6.Format(loString(19) & " ", "@@@@") & "|"
			wkString2 = wkString2 & Compatibility.VB6.Format(loString(20) & " ", "@@@@") & "|"
			wkString2 = wkString2 & loString(21) & " "
			
			'2009/06/02 1レコードの処理終了時の文字化け対応
			If wkHFlg = 0 And loRErrFlg = True Then
				wkErrRec = loRec
			End If
			
		End If
		
		If loRErrFlg = True Then
			' The label follows loRErrFlg for the current line. The message text is padded with
			' full-width spaces and cut to 20 characters.
			wkString = Compatibility.VB6.Format(loFileNM, "!@@@@@@@@@@@@@@@@@@@@@@") & "/" & "エラー/" & Strings.Left(wkErrItem & "　　　　　　　　　　　　　　　　　　　　　　　　　", 20) & "/" & wkString2
        Else
            wkString = Compatibility.VB6.Format(loFileNM, "!@@@@@@@@@@@@@@@@@@@@@@") & "/" & "ﾜｰﾆﾝｸﾞ/" & Strings.Left(wkErrItem & "　　　　　　　　　　　　　　　　　　　　　　　　　", 20) & "/" & wkString2
        End If

    ElseIf wkErrKind = 3 Then
            wkString = Compatibility.VB6.Format(loFileNM, "!@@@@@@@@@@@@@@@@@@@@@@") & "/ﾜｰﾆﾝｸﾞ/ﾍｯﾀﾞｰ件数          " & Compatibility.VB6.Format(loGyoCnt, "@@@") & "件と明細件数" & Compatibility.VB6.Format(loRCnt, "@@@") & "件の不一致 /" & wkErrItem
		End If
		
		If loAErrFlg = False Then
			'フィールドの項目行
            PrintLine(4, "乳幼児医療　ＦＤデータ確認リスト")
            PrintLine(4, "　")
            PrintLine(4, "ファイル名            /種類  /内容　　　　　　　　      　  　　　　　/    送付  　機関番号     科  診療年月 市町村   受給者番号   氏名                 生年月日 保区 保険番号   入外 負担 日数    点数       自己負担額  実診療  公１ 公２ 返戻  備考")
        End If
        PrintLine(4, wkString)

        'エラーログファイルクローズ
        FileClose(4)

        ' Set only after a successful write. losubFdChk reads it to choose its closing message and
        ' to open the log.
        loAErrFlg = True
        Exit Sub
ErrorHandler: 
		' A failed write shows a message and closes file 4, leaving loAErrFlg unchanged.
		MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
		FileClose(4)
	End Sub
	
	Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
	End Sub

	Private Sub Label2_Click_1(sender As Object, e As EventArgs) Handles Label2.Click

	End Sub
End Class
