' Validates the entry form before it is saved and returns True only when saving may go ahead.
' First it checks each required field and the date and number rules. It colours each failing
' control red, repaints the ones that pass, and collects every message in szMsgAry. If anything
' failed, it shows all messages at once and focuses the first failing control. Next come three
' warnings the user can override by answering Yes: the insurer number check digit, the gap between
' the copayment and the amount computed from the total, and duplicate rows in T_データ. A run-time
' error goes to the handler, which reports it and leaves the result False.
Option Strict Off
Option Explicit On

Imports JalviTor.Common.DateMethod.DateMethod
Imports GrapeCity.ActiveReports
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class Frm_Entry
	Inherits System.Windows.Forms.Form

    '''-------------------------------------------------------------------------------
    ''' <summary>
    '''     入力チェック</summary>
    ''' <remarks></remarks>
    '''-------------------------------------------------------------------------------
    Private Function lofncInputCheck() As Boolean

        ' Any exception jumps to the handler, for example CDec on non-numeric text or reading a
        ' field from an empty T_設定. The function result then stays at its default False.
        On Error GoTo lofncInputCheck_Err

        Dim rs As DAO.Recordset              '定義テーブル用レコードセット
        Dim wAppMID As String = "" '生年月日
        Dim wDiagnosis As String = ""
        Dim wInsuranceNo As String                  '''保険者番号
        Dim szCancel As String                      '''選択情報
        Dim iCheck As Decimal
        Dim rs2 As DAO.Recordset                   '''処理回数が重複していないかチェック
        Dim sSQL As String
        Dim sDiag As String                       '''診療年月（通算）
        Dim flgError As Boolean

        'エラーコントロールの初期化
        typ_FirstErr.obErrControl = Nothing
        ' The shared error state is reset on every call. Otherwise messages, the error flag or the
        ' remembered first-error control from a previous run would carry over into this one.
        typ_FirstErr.szErrMsgNo = ""
        szMsgAry = ""
        iErrFlg = 0

        ' A name that is empty or only spaces is an error. A valid name is repainted through
        ' losubEntRepaint, which clears any red left from an earlier check.
        If IsDBNull(Txt_Name.Text) OrElse Trim(Txt_Name.Text) = "" Then
            Call lofncComMessageArray("ERR01", szMsgAry, False, "氏名", "")
            Call losubCheckFirstErr(typ_FirstErr, Txt_Name, "ERR01", "氏名", "")
            Txt_Name.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
            iErrFlg = 1
        Else
            Call losubEntRepaint(Me, Txt_Name)
        End If


        '  生年月日（年）のチェック
        flgError = False
        ' flgError tracks birth-date problems only. The later date comparisons run only while it
        ' is False, so they never parse a partial or invalid date.
        If IsDBNull(Txt_BD_Y.Text) OrElse Trim(Txt_BD_Y.Text) = "" Then
            Call lofncComMessageArray("ERR01", szMsgAry, False, "生年月日(年)", "")
            Call losubCheckFirstErr(typ_FirstErr, Txt_BD_Y, "ERR01", "生年月日(年)", "")
            Txt_BD_Y.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
            iErrFlg = 1
            flgError = True
        Else
            Call losubEntRepaint(Me, Txt_BD_Y)
        End If

        '  生年月日（月）のチェック
        If IsDBNull(Txt_BD_M.Text) OrElse Trim(Txt_BD_M.Text) = "" Then
            Call lofncComMessageArray("ERR01", szMsgAry, False, "生年月日(月)", "")
            Call losubCheckFirstErr(typ_FirstErr, Txt_BD_M, "ERR01", "生年月日(月)", "")
            Txt_BD_M.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
            iErrFlg = 1
            flgError = True
        Else
            Call losubEntRepaint(Me, Txt_BD_M)
        End If

        '  生年月日（日）のチェック
        If IsDBNull(Txt_BD_D.Text) OrElse Trim(Txt_BD_D.Text) = "" Then
            Call lofncComMessageArray("ERR01", szMsgAry, False, "生年月日(日)", "")
            Call losubCheckFirstErr(typ_FirstErr, Txt_BD_D, "ERR01", "生年月日(日)", "")
            Txt_BD_D.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
            iErrFlg = 1
            flgError = True
        Else
            Call losubEntRepaint(Me, Txt_BD_D)
        End If

        If flgError = False Then
            ' The date string is the era text in Txt_BD followed by year, 年, month, 月, day, 日. A
            ' result of DateTime.MinValue counts as an unparseable date, so all three parts turn
            ' red.
            wAppMID = Txt_BD.Text & Txt_BD_Y.Text & "年" & Txt_BD_M.Text & "月" & Txt_BD_D.Text & "日"
            If WarekiKanjiggyyMMddToDateTime(wAppMID) = DateTime.MinValue Then
                Call lofncComMessageArray("ERR02", szMsgAry, False, "生年月日", "")
                Call losubCheckFirstErr(typ_FirstErr, Txt_BD_Y, "ERR02", "生年月日", "")
                Txt_BD_Y.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
                Txt_BD_M.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
                Txt_BD_D.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
                iErrFlg = 1
                flgError = True
            Else
                Call losubEntRepaint(Me, Txt_BD_Y)
                Call losubEntRepaint(Me, Txt_BD_M)
                Call losubEntRepaint(Me, Txt_BD_D)
            End If
        End If


        '  生年月日>請求月のチェック
        If flgError = False Then

            ' The birth date is compared with the first day of the billing month, built by
            ' appending "01日" to Txt_Request. A birth date later than that is ERR03. The check is
            ' skipped when the birth date was missing or invalid.
            If WarekiKanjiggyyMMddToDateTime(wAppMID) > WarekiKanjiggyyMMddToDateTime(Txt_Request.Text & "01日") Then
                Call lofncComMessageArray("ERR03", szMsgAry, False, "生年月日", "")
                Call losubCheckFirstErr(typ_FirstErr, Txt_BD_Y, "ERR03", "生年月日", "")
                Txt_BD_Y.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
                Txt_BD_M.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
                Txt_BD_D.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
                iErrFlg = 1
            Else
                Call losubEntRepaint(Me, Txt_BD_Y)
                Call losubEntRepaint(Me, Txt_BD_M)
                Call losubEntRepaint(Me, Txt_BD_D)
            End If
        End If

        '  診療月が生年月日より前の場合
        If flgError = False Then
            ' The year and month are trimmed here, unlike the birth-date parts, before the
            ' Japanese-calendar string is built.
            wDiagnosis = Txt_Diagonosis.Text & Trim(Txt_Diagonosis_Y.Text) & "年" & Trim(Txt_Diagonosis_M.Text) & "月"

            ' Moving one month past the first day of the treatment month tests whether the person
            ' was born after the treatment month ended. For treatment month 4, a birth date of 5/1
            ' gives 5/1 <= 5/1, which is an error, while 4/30 passes. The ElseIf repaints only
            ' when the birth date is not after the billing month, so red from the previous check
            ' is kept.
            If WarekiKanjiggyyMMddToDateTime(wDiagnosis & "01日").AddMonths(1) <= WarekiKanjiggyyMMddToDateTime(wAppMID) Then
                Call lofncComMessageArray("ERR06", szMsgAry, False, "", "")
                Call losubCheckFirstErr(typ_FirstErr, Txt_BD_Y, "ERR06", "", "")
                Txt_BD_Y.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
                Txt_BD_M.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
                Txt_BD_D.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
                iErrFlg = 1
            ElseIf WarekiKanjiggyyMMddToDateTime(wAppMID) <= WarekiKanjiggyyMMddToDateTime(Txt_Request.Text & "01日") Then
                Call losubEntRepaint(Me, Txt_BD_Y)
                Call losubEntRepaint(Me, Txt_BD_M)
                Call losubEntRepaint(Me, Txt_BD_D)
            End If

        End If

        '  保険者のチェック
        If IsDBNull(Cbo_Insurance.Text) OrElse Trim(Cbo_Insurance.Text) = "" Then
            ' The insurer combo counts as missing when its text is blank, not when nothing is
            ' selected.
            Call lofncComMessageArray("ERR01", szMsgAry, False, "保険", "")
            Call losubCheckFirstErr(typ_FirstErr, Cbo_Insurance, "ERR01", "保険", "")
            Cbo_Insurance.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
            iErrFlg = 1
        Else
            Call losubEntRepaint(Me, Cbo_Insurance)
        End If

        '  保険者番号のチェック
        If IsDBNull(Txt_InsuranceNo.Text) OrElse Trim(Txt_InsuranceNo.Text) = "" Then
            Call lofncComMessageArray("ERR01", szMsgAry, False, "保険者番号", "")
            Call losubCheckFirstErr(typ_FirstErr, Txt_InsuranceNo, "ERR01", "保険者番号", "")
            Txt_InsuranceNo.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
            iErrFlg = 1
        Else
            Call losubEntRepaint(Me, Txt_InsuranceNo)
        End If

        '  割合のチェック
        If IsDBNull(Txt_Rate.Text) OrElse Trim(Txt_Rate.Text) = "" Then
            Call lofncComMessageArray("ERR01", szMsgAry, False, "割合", "")
            Call losubCheckFirstErr(typ_FirstErr, Txt_Rate, "ERR01", "割合", "")
            Txt_Rate.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
            iErrFlg = 1
        Else
            Call losubEntRepaint(Me, Txt_Rate)
        End If

        '  合計（必須,2147483647）のチェック

        If IsDBNull(Txt_Total.Text) OrElse Trim(Txt_Total.Text) = "" Then
            ' The field name in the message comes from the label Lbl_Mark. The wording therefore
            ' follows whatever that label currently shows.
            Call lofncComMessageArray("ERR01", szMsgAry, False, Lbl_Mark.Text, "")
            Call losubCheckFirstErr(typ_FirstErr, Txt_Total, "ERR01", Lbl_Mark.Text, "")
            Txt_Total.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
            iErrFlg = 1

        ElseIf CDbl(CDec(Txt_Total.Text)) > "2,147,483,647" Then

            ' Totals above 2,147,483,647, the largest 32-bit integer, are rejected with ERR05.
            ' Text that CDec cannot convert raises an error and goes to the handler.
            Call lofncComMessageArray("ERR05", szMsgAry, False, Lbl_Mark.Text, "")
            Call losubCheckFirstErr(typ_FirstErr, Txt_Total, "ERR05", Lbl_Mark.Text, "")
            Txt_Total.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
            iErrFlg = 1

        Else
            Call losubEntRepaint(Me, Txt_Total)
        End If

        '  自己負担支払額のチェック
        If IsDBNull(Txt_Payment.Text) OrElse Trim(Txt_Payment.Text) = "" Then
            ' Only presence is checked here. The payment is converted with CDec later, in the
            ' amount comparison.
            Call lofncComMessageArray("ERR01", szMsgAry, False, "自己負担支払額", "")
            Call losubCheckFirstErr(typ_FirstErr, Txt_Payment, "ERR01", "自己負担支払額", "")
            Txt_Payment.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
            iErrFlg = 1
        Else
            Call losubEntRepaint(Me, Txt_Payment)
        End If

        '  公費１のチェック
        If Len(Txt_PublicPay1.Text) >= 3 Then '２→３
            ' Three or more characters is an error for 公費1. Two or fewer may still fail the
            ' numeric test that follows.
            Call lofncComMessageArray("ERR01", szMsgAry, False, "公費1", "")
            Call losubCheckFirstErr(typ_FirstErr, Txt_PublicPay1, "ERR01", "公費1", "")
            Txt_PublicPay1.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
            iErrFlg = 1
        Else
            Call losubEntRepaint(Me, Txt_PublicPay1)
        End If

        ' Non-numeric text gives ERR02. The repaint branch runs only when the length is also under
        ' 3, so red from the length check is not cleared. One value can therefore add two
        ' messages.
        If Not IsDBNull(Txt_PublicPay1.Text) And Txt_PublicPay1.Text <> "" And Not IsNumeric(Txt_PublicPay1.Text) Then
            Call lofncComMessageArray("ERR02", szMsgAry, False, "公費1", "")
            Call losubCheckFirstErr(typ_FirstErr, Txt_PublicPay1, "ERR02", "公費1", "")
            Txt_PublicPay1.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
            iErrFlg = 1
        ElseIf Len(Txt_PublicPay1.Text) < 3 Then
            Call losubEntRepaint(Me, Txt_PublicPay1)
        End If

        '  公費２のチェック
        If Len(Txt_PublicPay2.Text) >= 3 Then '２→３
            ' This length error for 公費2 uses ERR02, while the same check for 公費1 uses ERR01.
            Call lofncComMessageArray("ERR02", szMsgAry, False, "公費2", "")
            Call losubCheckFirstErr(typ_FirstErr, Txt_PublicPay2, "ERR02", "公費2", "")
            Txt_PublicPay2.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
            iErrFlg = 1
        Else
            Call losubEntRepaint(Me, Txt_PublicPay2)
        End If

        If Not IsDBNull(Txt_PublicPay2.Text) And Txt_PublicPay2.Text <> "" And Not IsNumeric(Txt_PublicPay2.Text) Then
            Call lofncComMessageArray("ERR02", szMsgAry, False, "公費2", "")
            Call losubCheckFirstErr(typ_FirstErr, Txt_PublicPay2, "ERR02", "公費2", "")
            Txt_PublicPay2.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
            iErrFlg = 1
        ElseIf Len(Txt_PublicPay2.Text) < 3 Then
            Call losubEntRepaint(Me, Txt_PublicPay2)
        End If

        '  公費１、２のチェック
        If (IsDBNull(Txt_PublicPay1.Text) OrElse Txt_PublicPay1.Text = "") And (Not IsDBNull(Txt_PublicPay2.Text) And Txt_PublicPay2.Text <> "") Then

            ' Filling in 公費2 while 公費1 is blank is an error that marks both controls. The ElseIf
            ' repaints 公費2 only when it also passes the length and numeric rules.
            Call lofncComMessageArray("ERR02", szMsgAry, False, "公費2", "")
            Call losubCheckFirstErr(typ_FirstErr, Txt_PublicPay2, "ERR02", "公費2", "")
            Txt_PublicPay1.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
            Txt_PublicPay2.BackColor = System.Drawing.ColorTranslator.FromOle(COM_RED)
            iErrFlg = 1
        ElseIf Len(Txt_PublicPay2.Text) < 3 And (Txt_PublicPay2.Text = "" Or IsNumeric(Txt_PublicPay2.Text)) Then
            Call losubEntRepaint(Me, Txt_PublicPay2)
        End If

        ' With the True argument, lofncComMessageArray shows all the collected messages. Focus
        ' then goes to the control stored in typ_FirstErr, and the function returns False.
        If iErrFlg = 1 Then
            Call lofncComMessageArray("", szMsgAry, True)
            typ_FirstErr.obErrControl.Focus()
            Exit Function
        End If

        '  保険者番号が『その他』以外の場合⇒チェックデジットを計算し、保険者番号末尾と比較
        If Txt_Insurance.Text = "1" Then
            ' The check digit is computed over the number without its last character, left-padded
            ' with zeros to 10 digits. For example, "12345678" becomes "0001234567", and
            ' lofncCheckDigit's result must equal the final "8". A blank number cannot reach here
            ' because it already failed as required.
            wInsuranceNo = "00000000000" & Strings.Left(Trim(Txt_InsuranceNo.Text), Len(Trim(Txt_InsuranceNo.Text)) - 1)
            wInsuranceNo = Strings.Right(wInsuranceNo, 10)
            If lofncCheckDigit(wInsuranceNo) <> Strings.Right(Trim(Txt_InsuranceNo.Text), 1) Then
                szCancel = ""
                szCancel = szCancel & "保険者番号が間違っています。" & Chr(13)
                szCancel = szCancel & "登録してもよろしいですか？" & Chr(13)
                ' MsgBox returns a MsgBoxResult, stored in a String under Option Strict Off and
                ' compared with vbNo (7). Yes continues; No focuses the insurer number and returns
                ' False.
                szCancel = MsgBox(szCancel, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "入力チェック")

                'いいえ（７）が選ばれた場合は、保険者番号にフォーカスを移動してエラー終了
                If szCancel = vbNo Then
                    Call Txt_InsuranceNo.Focus()
                    Exit Function '  Sub終了 
                End If
            End If
        End If


        '  ７１．費用額（総点数のチェック）
        rs = gbSess.OpenRecordset("SELECT type,tencd FROM T_設定 ", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' Only the first row of T_設定 is read. When type is 1 and tencd is not "6", the total is in
        ' points and is multiplied by 10 to get yen. The rate is applied as tenths. For total 500
        ' and rate 3: 5000 × 3 × 10 / 100 = 1500.
        If rs.Fields("type").Value = 1 And rs.Fields("tencd").Value <> "6" Then
            iCheck = CDec(Txt_Total.Text) * 10  '円換算の１０倍
            iCheck = (iCheck * CDec(Txt_Rate.Text)) * 10 / 100    '１０倍＊割合÷１０
            ' A payment more than 100 above or below the computed amount needs confirmation. With
            ' 1500 computed, 1550 passes silently and 1650 prompts.
            If (CDec(Txt_Payment.Text) - iCheck) > 100 Or (CDec(Txt_Payment.Text) - iCheck) < -100 Then
                szCancel = ""
                szCancel = szCancel & "合計点数より求めた金額と自己負担支払額に差額が発生しています。" & Chr(13)
                szCancel = szCancel & "登録してもよろしいですか？" & Chr(13)
                szCancel = MsgBox(szCancel, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "入力チェック")

                'いいえ（７）が選ばれた場合は、診療月年にフォーカスを移動して
                '    エラー終了
                If szCancel = vbNo Then
                    Call Txt_Total.Focus()
                    ' The settings recordset is closed before each early exit. Otherwise it would
                    ' stay open when the user cancels.
                    rs.Close()
                    Exit Function '  Sub終了 
                End If
            End If
        Else
            ' Here the total is already a money amount, so only the rate is applied. A total of
            ' 5000 at rate 3 gives 1500.
            iCheck = CDec(Txt_Total.Text)
            iCheck = (iCheck * CDec(Txt_Rate.Text)) * 10 / 100    '１０倍＊割合÷１０
            If (CDec(Txt_Payment.Text) - iCheck) > 100 Or (CDec(Txt_Payment.Text) - iCheck) < -100 Then
                szCancel = ""
                szCancel = szCancel & "請求金額より求めた金額と自己負担支払額に差額が発生しています。" & Chr(13)
                szCancel = szCancel & "登録してもよろしいですか？" & Chr(13)
                szCancel = MsgBox(szCancel, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "入力チェック")

                'いいえ（７）が選ばれた場合は、診療月年にフォーカスを移動して
                '    エラー終了
                If szCancel = vbNo Then
                    Call Txt_Total.Focus()
                    rs.Close()
                    Exit Function '  Sub終了 
                End If
            End If
        End If

        '  ５：同一処理回数が２つ以上の場合、受付番号の重複をチェックし、『登録する』が選ばれることにより
        rs.Close()
        ' The settings are read again for tencd alone. When tencd is "4", the whole duplicate
        ' check is skipped.
        rs = gbSess.OpenRecordset("SELECT tencd FROM T_設定 ", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        If rs.Fields("tencd").Value.ToString <> "4" Then
            ' The treatment month's first day is converted to a date and formatted as yyyy/mm/dd
            ' for the #...# date literal in the query.
            sDiag = WarekiKanjiggyyMMddToDateTime(Txt_Diagonosis.Text & Txt_Diagonosis_Y.Text & "年" & Txt_Diagonosis_M.Text & "月01日").ToString
            sDiag = VB6.Format(sDiag, "yyyy/mm/dd")
            '診療月年取得
            sSQL = ""
            sSQL = sSQL & " SELECT count(*) AS Cnt FROM T_データ"
            ' Single quotes in the text values are doubled so the value stays inside its string
            ' literal in the query.
            sSQL = sSQL & "  WHERE code = '" & Replace(Txt_City.Text, "'", "''") & "'"
            sSQL = sSQL & "    AND recipient = '" & Replace(Txt_Recipient.Text, "'", "''") & "'"
            sSQL = sSQL & "    AND diagnosis = #" & sDiag & "#"

            ' A blank processing count must match NULL, because "= value" never matches NULL.
            ' Non-numeric text makes CDbl raise an error and go to the handler.
            If Trim(Txt_Treatment.Text) = "" Then
                sSQL = sSQL & "    AND treatment is null"       '  処理回数（Null）
            Else
                sSQL = sSQL & "    AND treatment = " & CDbl(Trim(Txt_Treatment.Text))     '  処理回数
            End If

            ' The insurer and outpatient/inpatient choices are compared by the numeric item data
            ' of the selected entry, not by their display text.
            sSQL = sSQL & "    AND insurance = " & VB6.GetItemData(Cbo_Insurance, Cbo_Insurance.SelectedIndex)
            sSQL = sSQL & "    AND insurance_no = '" & Replace(Txt_InsuranceNo.Text, "'", "''") & "'"
            sSQL = sSQL & "    AND hospitalization = " & VB6.GetItemData(Cbo_Hospitalization, Cbo_Hospitalization.SelectedIndex)  '  通院/入院

            sSQL = sSQL & "    AND request = #" & WarekiKanjiggyyMMddToDateTime(Txt_Request.Text & "01日").ToString & "#"

            rs2 = gbSess.OpenRecordset(sSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)
            If Not rs2.EOF Then
                ' In new mode, any existing match is a duplicate. In edit mode, one match can be
                ' the record being edited, so a warning needs at least two.
                If rs2.Fields("Cnt").Value >= 2 Or (rs2.Fields("Cnt").Value = 1 And Lbl_EditMode.Text = "新規") Then
                    szCancel = ""
                    szCancel = szCancel & "同一の診療データが存在します。このまま登録してもよろしいですか？" & vbNewLine
                    szCancel = szCancel & "（参照ボタンで確認できます。）" & Chr(13)
                    szCancel = MsgBox(szCancel, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "入力チェック")
                    If szCancel = vbNo Then
                        ' Answering No focuses the reference button that the message points to.
                        ' Both recordsets are closed before returning False.
                        Call Cmd_Link.Focus()
                        rs2.Close()
                        rs2 = Nothing
                        rs.Close()
                        rs = Nothing
                        Exit Function
                    End If
                End If
            End If
            rs2.Close()
            rs2 = Nothing
        End If
        rs.Close()
        rs = Nothing

        ' This is reached only when no required-field error occurred and every confirmation was
        ' answered Yes or never shown.
        lofncInputCheck = True
        Exit Function

lofncInputCheck_Err:
        ' The settings recordset is closed if it was opened. Then the error number and description
        ' are shown, and the result stays False.
        If Not rs Is Nothing Then rs.Close()
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) _
            & vbCrLf & Err.Description, MsgBoxStyle.Exclamation, "エラー")

    End Function

End Class
