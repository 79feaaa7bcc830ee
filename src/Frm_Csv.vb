Option Strict Off
Option Explicit On

Imports JalviTor.Common.DateMethod.DateMethod

''' <summary>
''' ＣＳＶ出力: writes the billing month's claims into the submission file that ＦＤチェック
''' (Frm_Menu.losubFdChk) reads back, named and laid out as that check expects.
''' </summary>
Friend Class Frm_Csv
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Produces the billing-month CSV file. Load shows the output folder saved in T_設定. The output
	''' button reads the first T_設定 row, which gives the billing month, the institution fields and
	''' the settings type. It then loads that month's T_データ rows, joined to T_基本 for name and
	''' birthday, and collects them as detail lines in memory. Finally it writes one header line and
	''' the detail lines to a file in the chosen folder, and saves the folder back to T_設定.
	''' </summary>
	Private Sub Cmd_End_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_End.Click
		Me.Close()
	End Sub

	'機能　　：ロード処理
	'
	'機能説明：出力先（T_設定.path）を表示する。
	Private Sub Frm_Csv_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo LoadError

		Dim wkRec As DAO.Recordset

		Txt_Path.Text = ""
		' Only the first settings row is read; a missing row or a Null path leaves the box empty.
		wkRec = gbSess.OpenRecordset("SELECT path FROM T_設定 ", DAO.RecordsetTypeEnum.dbOpenSnapshot)
		If wkRec.EOF = False Then
			If Not IsDBNull(wkRec.Fields("path").Value) Then Txt_Path.Text = wkRec.Fields("path").Value
		End If
		wkRec.Close()
		wkRec = Nothing
		Exit Sub

LoadError:
		MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
	End Sub

	'機能　　：出力ボタン押下処理
	'
	'機能説明：請求月のデータをＣＳＶファイルに出力し、出力先を保存する。
	Private Sub Cmd_Out_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Out.Click
		On Error GoTo ExecuteError

		Dim wkSet As DAO.Recordset
		Dim wkRec As DAO.Recordset
		Dim wkQdf As DAO.QueryDef
		Dim wkStr As String
		Dim wkYM As String
		Dim wkKikanNo As String
		Dim wkFileNM As String
		Dim wkPath As String
		Dim wkHead As String
		Dim wkDetail As String
		Dim wkTreatment As String
		Dim wkLines As New System.Collections.Generic.List(Of String)

		'出力先の必須入力チェック
		If Trim(Txt_Path.Text) = "" Then
			szMsgAry = ""
			Call lofncComMessageArray("ERR01", szMsgAry, False, "出力先", "")
			Call lofncComMessageArray("", szMsgAry, True)
			Txt_Path.Focus()
			Exit Sub
		End If

		wkSet = gbSess.OpenRecordset("SELECT * FROM T_設定 ", DAO.RecordsetTypeEnum.dbOpenDynaset)
		' Without a billing month there is nothing to select or name the file by, so the user is
		' sent to set it first.
		If wkSet.EOF OrElse IsDBNull(wkSet.Fields("request").Value) Then
			wkStr = ""
			wkStr = wkStr & "請求月更新機能にて、請求月を設定してください。" & vbCr
			MsgBox(wkStr, vbExclamation, "処理確認")
			Exit Sub
		End If

		'ファイル名作成（ＦＤチェックと同じ規則）
		wkYM = DateTimeToWarekiNumberString(DateAdd(DateInterval.Month, -1, CDate(wkSet.Fields("request").Value)), WarekiNumberStringType.YearMonth)
		' The settings type picks the institution number layout, the file name pattern and the
		' record kinds. Type 1 uses header "1" and detail "2"; any other type uses "3" and "4".
		If wkSet.Fields("type").Value = 1 Then
			wkKikanNo = VB6.Format(wkSet.Fields("kencd").Value, "00") & wkSet.Fields("tencd").Value & VB6.Format(wkSet.Fields("no").Value, "0000000")
			wkFileNM = wkKikanNo & "-1-" & wkYM.Substring(1) & ".CSV"
			wkHead = "1"
			wkDetail = "2"
		Else
			wkKikanNo = VB6.Format(wkSet.Fields("no").Value, "0000000") & wkSet.Fields("eda").Value
			wkFileNM = VB6.Format(wkSet.Fields("no").Value, "0000000") & "-" & wkSet.Fields("eda").Value & "-1-" & wkYM.Substring(1) & ".CSV"
			wkHead = "3"
			wkDetail = "4"
		End If

		'請求月のデータ（一覧表と同じ条件）
		wkStr = ""
		wkStr = wkStr & "PARAMETERS prmRequest DateTime; " & vbCr
		wkStr = wkStr & "SELECT T_データ.*, T_基本.name, T_基本.birthday " & vbCr
		wkStr = wkStr & "  FROM T_データ LEFT JOIN T_基本 " & vbCr
		wkStr = wkStr & "    ON T_データ.recipient = T_基本.recipient " & vbCr
		wkStr = wkStr & "   AND T_データ.code = T_基本.code " & vbCr
		wkStr = wkStr & " WHERE T_データ.total <> 0 " & vbCr
		wkStr = wkStr & "   AND T_データ.payment <> 0 " & vbCr
		wkStr = wkStr & "   AND T_データ.request = [prmRequest] " & vbCr
		wkStr = wkStr & " ORDER BY T_データ.code, T_データ.recipient, T_データ.diagnosis, T_データ.eda"
		wkQdf = gbSess.CreateQueryDef("", wkStr)
		wkQdf.Parameters("prmRequest").Value = CDate(wkSet.Fields("request").Value)
		wkRec = wkQdf.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
		wkQdf.Close()
		wkQdf = Nothing

		With wkRec
			Do While .EOF = False
				'診療科は施術（区分４）では空
				wkTreatment = IIf(wkDetail = "4", "", .Fields("treatment").Value & "")
				' Birthday is written as GYYMMDD, empty when Null; the diagnosis month is written
				' as GYYMM. `& ""` turns Null fields into empty text.
				wkStr = String.Join(",", {wkDetail, wkKikanNo, wkTreatment, wkYM, .Fields("code").Value & "", "1", _
					.Fields("recipient").Value & "", .Fields("name").Value & "", _
					IIf(IsDBNull(.Fields("birthday").Value), "", DateTimeToWarekiNumberString(.Fields("birthday").Value, WarekiNumberStringType.GyyMMdd)), _
					.Fields("insurance").Value & "", .Fields("insurance_no").Value & "", .Fields("hospitalization").Value & "", _
					.Fields("ratio").Value & "", "", .Fields("total").Value & "", .Fields("payment").Value & "", _
					DateTimeToWarekiNumberString(.Fields("diagnosis").Value, WarekiNumberStringType.YearMonth), _
					.Fields("PublicPay1").Value & "", .Fields("PublicPay2").Value & ""})
				wkLines.Add(wkStr)
				.MoveNext()
			Loop
			.Close()
		End With
		wkRec = Nothing

		' Lines are gathered before the file is opened, so the header can carry the count, and no
		' file is created when nothing matches.
		If wkLines.Count = 0 Then
			MsgBox("該当データがありません。", MsgBoxStyle.Information, "該当件数チェック")
			Exit Sub
		End If

		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		wkPath = Trim(Txt_Path.Text)
		' A trailing backslash is added only if missing, so "C:\out" and "C:\out\" give the same
		' path.
		If Microsoft.VisualBasic.Right(wkPath, 1) <> "\" Then wkPath = wkPath & "\"
		wkPath = wkPath & wkFileNM

		' OpenMode.Output replaces any existing file with this name.
		FileOpen(6, wkPath, OpenMode.Output)
		' Header: record kind, year-month, institution number, "1", detail count, then the
		' settings name.
		PrintLine(6, String.Join(",", {wkHead, wkYM, wkKikanNo, "1", CStr(wkLines.Count), wkSet.Fields("name").Value & ""}))
		For Each wkStr In wkLines
			PrintLine(6, wkStr)
		Next
		FileClose(6)

		'出力先を保存
		wkSet.Edit()
		wkSet.Fields("path").Value = Trim(Txt_Path.Text)
		wkSet.Update()
		wkSet.Close()
		wkSet = Nothing
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

		wkStr = ""
		wkStr = wkStr & "出力が完了しました。" & vbCr
		wkStr = wkStr & "ファイル名 = [ " & wkFileNM & " ]"
		MsgBox(wkStr, MsgBoxStyle.Information, "処理確認")
		Me.Cmd_End.Focus()
		Exit Sub

ExecuteError:
		' The file number is closed here too, so an error during writing does not leave file 6
		' open.
		FileClose(6)
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
	End Sub
End Class
