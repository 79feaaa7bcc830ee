' Lets the user enter a billing month as an era, chosen from a combo, plus a two-digit year and
' month, then stores it in T_設定 and deletes older rows from T_データ. Load fills the combo and loads
' the stored month into the controls through lofncInitial_demand and lofncSearchData. The year and
' month boxes accept digits only, move focus on after two digits and pad to two digits on leave.
' The register handler validates with lofncInputCheck, rejects months before April 2007, asks for
' two confirmations, then updates or adds the setting row and deletes the old data between
' BeginTrans and CommitTrans. loFormLoad is shared with the TextChanged handlers so that text set
' by code does not move focus.
Option Strict Off
Option Explicit On

Imports JalviTor.Common.DateMethod.DateMethod
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class Frm_Demand
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Filled at load by losubControlmember and passed with loCNT to losubNextfocus whenever Enter
	''' is pressed. ReDim with loCNT as upper bound gives loCNT+1 slots.
	''' </summary>
	Private loControlName() As System.Windows.Forms.Control
	''' <summary>
	''' Number of the form's own Controls collection at load, used as the bound for Enter
	''' navigation.
	''' </summary>
	Private loCNT As Short
	''' <summary>
	''' True only while lofncInitial_demand runs, so the TextChanged handlers skip their automatic
	''' focus moves when code clears or fills the boxes.
	''' </summary>
	Private loFormLoad As Boolean

	'機能　　：ＯＫボタン押下処理
	'
	'返り値　：なし
	'
	'機能説明：画面上の入力を終了し、それぞれの終了処理を行う。
	'　　　　：
	'
	'
	'備考　　：
	'
	Private Sub Cmd_End_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_End.Click
		' Only closes the form; nothing typed is saved here.
		Me.Close()
	End Sub

	'機能　　：登録ボタン押下処理
	'
	'返り値　：なし
	'
	'機能説明：画面上の入力された内容を保存する。
	'　　　　：
	'
	'
	'備考　　：
	'
	Private Sub Cmd_Reg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_Reg.Click
		' Any runtime error below jumps to ExecuteError, which rolls back wkSess, restores the
		' cursor and shows the error number and text.
		On Error GoTo ExecuteError
		
		Dim wkRe As String
		Dim wkRec As DAO.Recordset
		'請求月
		Dim wkDemand As Date
		'請求月
        Dim wkDate As Date
        Dim wkStr As String
        Dim wkExists As Boolean

        ' lofncInputCheck fills wkDemand with the first day of the current month and wkDate with
        ' the entered billing month. False means it has already shown the messages and focused the
        ' first bad box.
        If lofncInputCheck(wkDemand, wkDate) = False Then Exit Sub
        ' Both sides are formatted as zero-padded "yyyy/mm" text, so string order matches date
        ' order: "2007/03" is less than "2007/04" and is rejected, while "2007/04" passes.
        If VB6.Format(wkDate, "yyyy/mm") < VB6.Format("2007/4", "yyyy/mm") Then
            wkStr = ""
            wkStr = wkStr & "請求月が、平成19年3月以前のものは入力できません。　" & vbCr
            MsgBox(wkStr, MsgBoxStyle.Critical, "確認")
            Txt_Year.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
            Txt_Month.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)

            Txt_Year.Focus()
            Exit Sub
        End If

        ' Reset to the default cursor on both the normal exit and the error path.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' The transaction opens before either prompt. Answering No to either one skips all writes
        ' and still reaches CommitTrans with nothing changed.
        wkSess.BeginTrans()

        wkStr = ""
        wkStr = wkStr & "請求月を更新します。" & vbCr
        wkStr = wkStr & "更新すると、過去分のデータが消えます。" & vbCr
        wkStr = wkStr & "よろしいですか？" & vbCr
        ' Under Option Strict Off the MsgBoxResult is stored as its numeric text, which is why it
        ' is compared with CStr(vbYes).
        wkStr = MsgBox(wkStr, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "確認")

        If wkStr = CStr(vbYes) Then


        ' A second, separate Yes is required before the delete of past rows below can run.
        wkStr = ""
        wkStr = wkStr & "過去分のデータを消します。" & vbCr
        wkStr = wkStr & "本当によろしいですか？" & vbCr
        wkStr = MsgBox(wkStr, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "確認")

        If wkStr = CStr(vbYes) Then

            wkRe = ""
            ' Counting first decides whether the setting row is edited in place or a new one is
            ' added.
            wkRe = wkRe & "SELECT count(*) as cnt FROM T_設定 " & vbCr
            wkRec = gbSess.OpenRecordset(wkRe, DAO.RecordsetTypeEnum.dbOpenDynaset)

            With wkRec
                If .Fields("cnt").Value <> 0 Then
                    wkExists = True
                End If
            End With

            wkRec.Close()
            wkRec = Nothing
            wkRe = ""
            ' When rows exist, Edit changes only the record the dynaset is positioned on when
            ' opened, so the other rows keep their values.
            wkRe = wkRe & "SELECT * FROM T_設定 " & vbCr
            wkRec = gbSess.OpenRecordset(wkRe, DAO.RecordsetTypeEnum.dbOpenDynaset)

            With wkRec

                If wkExists = True Then
                    .Edit()
                    .Fields("request").Value = wkDate
                    .Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)

                Else
                    .AddNew()
                    .Fields("request").Value = wkDate
                    .Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)

                End If

            End With

            wkRec.Close()
            wkRec = Nothing
            Dim wkDate2 As Date

            ' The delete cut-off is one month before the new billing month. For a May billing
            ' month, rows whose request is on or before the same day of April are removed.
            wkDate2 = DateAdd(DateInterval.Month, -1, wkDate)

            Dim wkQdf As DAO.QueryDef
            ' An unnamed QueryDef is temporary. The cut-off is passed as a DateTime parameter, not
            ' pasted into the SQL text.
            wkQdf = gbSess.CreateQueryDef("", "PARAMETERS prmRequest DateTime; DELETE FROM T_データ WHERE request <= [prmRequest]")
            wkQdf.Parameters("prmRequest").Value = wkDate2
            wkQdf.Execute()
            wkQdf.Close()
            wkQdf = Nothing

            wkStr = ""
            wkStr = wkStr & "登録が完了しました。"
            MsgBox(wkStr, 64 + MsgBoxStyle.OkOnly, "処理確認")
            Me.Cmd_End.Focus()
        End If
        End If

        ' Reached on every non-error path, whether or not the user confirmed.
        wkSess.CommitTrans(0)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Exit Sub

ExecuteError: 
        wkSess.Rollback()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

    End Sub

	'機能　　：キーダウン処理
	'
	'返り値　：なし
	'
	'機能説明：Enterキーをタブキーに変換
	'
	'
	'備考　　：
	'
	Private Sub Frm_Demand_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		'Enter キーでフォーカスを移動する
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' Enter is handled at form level because Load sets KeyPreview. Focus moves through the
		' control array built at load.
		Select Case KeyCode
			Case System.Windows.Forms.Keys.Enter
				Call losubNextfocus(Me, loControlName, loCNT)
			Case Else
		End Select
	End Sub


	'機能　　：ロード処理
	'
	'返り値　：なし
	'
	'機能説明：初期表示処理を呼び出す。
	'
	'
	'備考　　：
	'
	Private Sub Frm_Demand_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Errors during load show a message and leave the form open without Enter navigation.
		On Error GoTo LoadError
		
		'コントロール総数を取得
		loCNT = Me.Controls.Count
		'UPGRADE_WARNING: Couldn't resolve default property of object loControlName. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		ReDim loControlName(loCNT)

		'コントロールをメンバー変数に格納
		'UPGRADE_WARNING: Couldn't resolve default property of object loControlName. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		Call losubControlmember(Me, loControlName)
		
		'コンボ設定処理
		If lofncSetCombo("T_元号", Cbo_Demand) = False Then Exit Sub
		
		' Raised before initial display so that clearing and filling the boxes does not trigger
		' the two-digit focus jump.
		loFormLoad = True
		
		'初期表示処理
		If lofncInitial_demand() = False Then Exit Sub
		
		loFormLoad = False
		
		' Set only after a successful initial display. If the combo setup or initial display
		' fails, Enter navigation stays off.
		Me.KeyPreview = True
		Exit Sub
		
LoadError: 
		'エラー時の処理
		'UPGRADE_WARNING: Couldn't resolve default property of object MsgBox(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
		MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
	End Sub

	'機能　　：テキスト変更処理
	'
	'返り値　：なし
	'
	'機能説明：二桁入力されていれば、次の項目にフォーカスを移す
	'
	'
	'備考　　：
	'
	Private Sub Txt_Month_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Month.TextChanged
		On Error GoTo TextError
		
		If loFormLoad = True Then
			Exit Sub
		End If
		
		' Exactly two characters completes the month, so focus jumps to the register button.
		' Longer pasted text does not trigger the jump.
		If Len(Txt_Month.Text) = 2 Then
			Cmd_Reg.Focus()
		End If
		Exit Sub
		
TextError: 
		'エラー時の処理
		'UPGRADE_WARNING: Couldn't resolve default property of object MsgBox(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
		MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
	End Sub

	'機能　　：フォーカス取得処理
	'
	'返り値　：なし
	'
	'機能説明：フォーカスを取得したときに、値を反転表示にする
	'
	'
	'備考　　：
	'
	Private Sub Txt_Month_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Month.Enter
		On Error GoTo EnterError
		' Selecting the whole value on entry lets a new typed value replace the old one.
		Txt_Month.SelectionStart = 0
		Txt_Month.SelectionLength = Len(Txt_Month.Text)
		Exit Sub
EnterError: 
		'エラー時の処理
		'UPGRADE_WARNING: Couldn't resolve default property of object MsgBox(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
		MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
	End Sub

	'機能　　：フォーカス喪失処理
	'
	'返り値　：なし
	'
	'機能説明：フォーカスを喪失したときに、値が１桁の場合は頭に０を付加する
	'
	'
	'備考　　：
	'
	Private Sub Txt_Month_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Month.Leave
		' Pads before checking, so "5" becomes "05" and then lofncCheckNumeric validates it under
		' the label 請求月.
		Txt_Month.Text = VB6.Format(Txt_Month.Text, "00")
		Call lofncCheckNumeric(Txt_Month, "請求月")
	End Sub

	'機能　　：テキスト変更処理
	'
	'返り値　：なし
	'
	'機能説明：二桁入力されていれば、次の項目にフォーカスを移す
	'
	'
	'備考　　：
	'
	Private Sub Txt_Year_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Year.TextChanged
		On Error GoTo TextError
		
		If loFormLoad = True Then
			Exit Sub
		End If
		
		' Two digits complete the year, so focus moves to the month box.
		If Len(Txt_Year.Text) = 2 Then
			Txt_Month.Focus()
		End If
		Exit Sub
		
TextError: 
		'エラー時の処理
		'UPGRADE_WARNING: Couldn't resolve default property of object MsgBox(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
		MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
	End Sub

	'機能　　：フォーカス取得処理
	'
	'返り値　：なし
	'
	'機能説明：フォーカスを取得したときに、値を反転表示にする
	'
	'
	'備考　　：
	'
	Private Sub Txt_Year_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Year.Enter
		On Error GoTo EnterError
		' Selecting all on entry lets typing overwrite the previous year.
		Txt_Year.SelectionStart = 0
		Txt_Year.SelectionLength = Len(Txt_Year.Text)
		Exit Sub
EnterError: 
		'エラー時の処理
		'UPGRADE_WARNING: Couldn't resolve default property of object MsgBox(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
		MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
	End Sub

	'機能　　：キープレス処理
	'
	'返り値　：なし
	'
	'機能説明：キー入力を数値のみにする
	'
	'
	'備考　　：
	'
	Private Sub Txt_Year_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Year.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		On Error GoTo KeyPress
		' Backspace (8) passes unchanged. Enter (13) is swallowed here so it does not reach the
		' box, though KeyDown still sees it for navigation. Every other character must match
		' [0-9].
		If KeyAscii <> 8 Then
            'バックスペース以外
			If KeyAscii = 13 Then
                '改行は無効にする
				KeyAscii = 0
			Else
				If Chr(KeyAscii) Like "[0-9]" = False Then KeyAscii = 0
			End If
		End If
		GoTo EventExit
KeyPress: 
		'エラー時の処理
		'UPGRADE_WARNING: Couldn't resolve default property of object MsgBox(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
		MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
EventExit: 
        ' A zeroed key becomes Chr(0) and Handled=True, so the textbox discards it.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

	'機能　　：キープレス処理
	'
	'返り値　：なし
	'
	'機能説明：キー入力を数値のみにする
	'
	'
	'備考　　：
	'
	Private Sub Txt_Month_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Month.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		On Error GoTo KeyPress
		' The same filter as the year box: backspace allowed, Enter swallowed, and only digits
		' kept.
		If KeyAscii <> 8 Then
            'バックスペース以外
			If KeyAscii = 13 Then
                '改行は無効にする
				KeyAscii = 0
			Else
				If Chr(KeyAscii) Like "[0-9]" = False Then KeyAscii = 0
			End If
		End If
		GoTo EventExit
KeyPress: 
		'エラー時の処理
		'UPGRADE_WARNING: Couldn't resolve default property of object MsgBox(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
		MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
EventExit: 
        ' Handled=True stops the rejected character from reaching the month box.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

	'機能　　：初期表示処理
	'
	'返り値　：True  = 成功、False = エラー
	'
	'機能説明：初期表示処理をする
	'
	'
	'備考　　：
	'
	Private Function lofncInitial_demand() As Boolean
		On Error GoTo InitialError

		' The first era item is the default. lofncSearchData then switches to the stored era if a
		' setting row exists.
		Cbo_Demand.SelectedIndex = 0
		Txt_Year.Text = ""
		Txt_Month.Text = ""
		' &H80000005 is the OLE system color for window background, which undoes the red (COM_RED)
		' error marking.
		Txt_Year.BackColor = lofncOleColor(&H80000005)
		Txt_Month.BackColor = lofncOleColor(&H80000005)

		' Overwrites the blank year and month with the stored billing month when T_設定 has a row.
		' With an empty table the boxes stay blank.
		Call lofncSearchData()

		lofncInitial_demand = True
		Exit Function
InitialError: 
		'エラー時の処理
		'UPGRADE_WARNING: Couldn't resolve default property of object lofncInitial_demand. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
		'UPGRADE_WARNING: Couldn't resolve default property of object MsgBox(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
		MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
	End Function

	'機能　　：登録内容の入力・範囲・型をチェック
	'
	'返り値　：True  = 入力値正常、False = 入力エラー有
	'
	'機能説明：画面上で登録された値をチェックする
	'
	'
	'備考　　：
	'
	Private Function lofncInputCheck(Optional ByRef wkDay As Date = Nothing, Optional ByRef wkDate As Date = Nothing) As Boolean
		' Checks run in order: year required, month required, month in 1 to 12, then era, year and
		' month converting to a real date. Messages accumulate in szMsgAry, and typ_FirstErr
		' remembers the first failing control for focus.
		On Error GoTo InputCheckError

		Dim wkStr As String
		Dim wkRe As String
		Dim wkName As String
		Dim iCnt As Short
		Dim wkResult As Boolean
		Dim wk_date As Date
		Dim ReDoFlg As Boolean


		wkResult = False
		wkStr = ""
		' These error holders live outside this function and are shared with the message helpers,
		' so each call must clear them before checking.
		typ_FirstErr.obErrControl = Nothing
		typ_FirstErr.szErrMsgNo = ""
		szMsgAry = ""

		iErrFlg = 0

        ' Empty or whitespace-only year is flagged ERR01 and painted red; otherwise
        ' losubEntRepaint restores the box's normal look.
        If IsDBNull(Txt_Year.Text) = True OrElse Trim(Txt_Year.Text) = "" Then
            '年の必須入力チェック(未入力の場合)
            Call lofncComMessageArray("ERR01", szMsgAry, False, "年", "")
            Call losubCheckFirstErr(typ_FirstErr, Txt_Year, "ERR01", "年", "")
            Txt_Year.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
            iErrFlg = 1
        Else
            Call losubEntRepaint(Me, Txt_Year)
        End If

        If IsDBNull(Txt_Month.Text) = True OrElse Trim(Txt_Month.Text) = "" Then
            '月の必須入力チェック(未入力の場合)
            Call lofncComMessageArray("ERR01", szMsgAry, False, "月", "")
            Call losubCheckFirstErr(typ_FirstErr, Txt_Month, "ERR01", "月", "")
            Txt_Month.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
            iErrFlg = 1

            '年チェックを判定するためのフラグ
            ReDoFlg = True
        Else
            Call losubEntRepaint(Me, Txt_Month)
        End If

        ' Range is checked only when a month was entered, since CDbl of empty text would raise.
        If ReDoFlg = False Then
            ' "13" or "00" fails. Text that CDbl cannot read raises and goes to InputCheckError,
            ' which returns False.
            If CDbl(Trim(Txt_Month.Text)) > 12 Or CDbl(Trim(Txt_Month.Text)) = 0 Then
                '月の範囲警告チェック(1〜12以外の場合)
                Call lofncComMessageArray("ERR02", szMsgAry, False, "月", "")
                Call losubCheckFirstErr(typ_FirstErr, Txt_Month, "ERR02", "月", "")
                Txt_Month.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
                iErrFlg = 1
            Else
                Call losubEntRepaint(Me, Txt_Month)
            End If
        End If

        '年と月が入力されていて、月の範囲が１〜１２の場合
		If IsDBNull(Txt_Year.Text) = False AndAlso Trim(Txt_Year.Text) <> "" AndAlso IsDBNull(Txt_Month.Text) = False AndAlso Trim(Txt_Month.Text) <> "" AndAlso CDbl(Trim(Txt_Month.Text)) <= 12 AndAlso CDbl(Trim(Txt_Month.Text)) >= 1 Then
			' Formatting as YYYY/MM and converting back drops the day, leaving the first of the
			' current month.
			wk_date = Today
            wk_date = CDate(VB6.Format(wk_date, "YYYY/MM"))
            ' Only the first character of the combo text is used as the era letter. With year "19"
            ' and month "04", a combo text starting with 平 gives "平1904".
            wkName = Mid(Cbo_Demand.Text, 1, 1)
            wkStr = wkName & Txt_Year.Text & Txt_Month.Text

            ' A string that does not form a real date in that era makes the nullable result empty.
            ' Both boxes turn red and the error is tied to the year box.
            If WarekiNumberStringToDateTimeNullable(wkStr).HasValue = False Then
                '日付の妥当性チェック(日付の範囲外)
                Call lofncComMessageArray("ERR02", szMsgAry, False, "請求月", "")
                Call losubCheckFirstErr(typ_FirstErr, Txt_Year, "ERR02", "請求月", "")
                Txt_Year.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
                Txt_Month.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
                iErrFlg = 1
            Else
                Call losubEntRepaint(Me, Txt_Year)
                Call losubEntRepaint(Me, Txt_Month)
            End If

        End If

        ' With any error, all collected messages are shown together in one box.
        If iErrFlg = 1 Then
            '入力チェックのエラーを表示(エラーがあった場合)
            Call lofncComMessageArray("", szMsgAry, True)
        Else
            wkDay = wk_date
            ' iErrFlg = 0 implies year and month were filled and the month was in range, so wkStr
            ' was built by the date block above.
            wkDate = WarekiNumberStringToDateTime(wkStr)
            lofncInputCheck = True

            Exit Function
        End If

        ' Only reached with errors. Focus goes to the first failing control, and a TextBox also
        ' gets its whole text selected.
        If iErrFlg = 1 Then
            '入力チェックのエラーカーソル移動(エラーがあった場合)
            typ_FirstErr.obErrControl.Focus()
            If TypeOf typ_FirstErr.obErrControl Is System.Windows.Forms.ComboBox Then
            Else
                CType(typ_FirstErr.obErrControl, System.Windows.Forms.TextBox).SelectionStart = 0
                CType(typ_FirstErr.obErrControl, System.Windows.Forms.TextBox).SelectionLength = Len(typ_FirstErr.obErrControl.Text)
            End If
        End If

        lofncInputCheck = wkResult
        Exit Function
InputCheckError: 
		'エラー時の処理
		'UPGRADE_WARNING: Couldn't resolve default property of object MsgBox(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
		MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
		' An unexpected error returns False.
		lofncInputCheck = wkResult
	End Function

	'機能　　：コンボリスト選択
	'
	'返り値　：TRUE    = 一致なし
	'　　　　：FALSE   = 一致あり(アイテムをセットする)
	'
	'機能説明：大分類に基づきコンボリストを表示する
	'
	'備考　　：ロジックについては、レセプト共通関数に変更
	Private Function lofncSelectComboList(ByRef obCombo As System.Windows.Forms.ComboBox, ByRef wkCode As String) As Boolean
		' Items are matched on the text before the first colon, or the whole item if there is
		' none. The match must be exact: an item "03:..." matches "03" but not "3". The first
		' match is selected and True returned. Empty or blank wkCode, or no match, returns False
		' and leaves the selection unchanged.
		On Error GoTo SelectListError

		Dim iCnt As Short
		Dim wkFlg As Boolean
		Dim pos As Short

		lofncSelectComboList = False

        '指定アイテムが、既にコンボのどのアイテムと一致するかを調べる
        If Trim(wkCode) <> "" Then
            For iCnt = 0 To obCombo.Items.Count - 1
                pos = InStr(VB6.GetItemString(obCombo, iCnt), ":")
                If pos > 0 Then
                    pos = pos - 1
                Else
                    'UPGRADE_WARNING: Step down to smaller type may cause a runtime error. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="FAE78A8D-8978-4FD4-8208-5B7324A8F795"'
                    pos = Len(VB6.GetItemString(obCombo, iCnt))
                End If
                If wkCode = Microsoft.VisualBasic.Left(VB6.GetItemString(obCombo, iCnt), pos) Then
                    obCombo.SelectedIndex = iCnt
                    lofncSelectComboList = True
                    Exit Function
                End If
            Next iCnt
        End If
        Exit Function
SelectListError: 
		'エラー時の処理
		'UPGRADE_WARNING: Couldn't resolve default property of object lofncSelectComboList. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
		'UPGRADE_WARNING: Couldn't resolve default property of object MsgBox(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
		MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "エラー")
	End Function

	''' <summary>
	''' Reads the stored billing month from the first T_設定 row and turns it into the era kanji
	''' year-month form. The first two characters are looked up in T_元号 to find the era code to
	''' select in the combo. The year and month boxes are then filled from that same string.
	''' </summary>
	Private Function lofncSearchData()
		On Error GoTo ExecuteError

		Dim wkStr As String
		Dim wkSQL As String
		Dim wkRec As DAO.Recordset
		Dim wkDate As String
		Dim wkDate2 As String
		Dim wkCode As String
		Dim wkQdf As DAO.QueryDef

        wkSQL = ""
        wkSQL = wkSQL & "SELECT request FROM T_設定 " & vbCr

        wkRec = gbSess.OpenRecordset(wkSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)

        With wkRec
            If .EOF = False Then
                wkStr = DateTimeToWarekiKanji(.Fields("request").Value, WarekiKanjiType.YearMonth)
                wkDate = Microsoft.VisualBasic.Left(wkStr, 2)
                wkSQL = ""
                wkSQL = wkSQL & "PARAMETERS prmName Text ( 255 ); SELECT * FROM T_元号 WHERE name=[prmName]" & vbCr

                wkQdf = gbSess.CreateQueryDef("", wkSQL)
                wkQdf.Parameters("prmName").Value = wkDate
                ' The first recordset is closed before the variable is reused for the era lookup.
                wkRec.Close()
                wkRec = wkQdf.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)

                With wkRec
                    If .EOF = False Then
                        wkCode = .Fields("code").Value
                        Call lofncSelectComboList(Cbo_Demand, wkCode)
                    End If
                End With
                wkQdf.Close()

                ' The positions expect a two-character era name, a two-digit year, one separator
                ' character and a two-digit month.
                Txt_Year.Text = Mid(wkStr, 3, 2)
                Txt_Month.Text = Mid(wkStr, 6, 2)

            End If
        End With
        ' Closes whichever recordset the variable holds at this point, which is the first one or
        ' the era lookup.
        wkRec.Close()
        wkRec = Nothing

        lofncSearchData = True
        Exit Function
ExecuteError: 

        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")
        lofncSearchData = False
        Exit Function

    End Function

    Private Sub Txt_Year_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_Year.Leave
        ' Pads a one-digit year to two digits before the numeric check, so "9" becomes "09".
        Txt_Year.Text = VB6.Format(Txt_Year.Text, "00")
        Call lofncCheckNumeric(Txt_Year, "請求月")
    End Sub
End Class
