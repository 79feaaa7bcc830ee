' Loads the entry form for the municipality code and recipient number on screen. The diagnosis and
' request months are converted from era-style text to Gregorian dates. Any earlier claim rows for
' that recipient and those months are copied into the WK_データ work table, and the largest branch
' number there gives the next branch number. The recipient's details are then filled from T_基本.
' For a new recipient the fields are cleared and the insurer default comes from T_設定, which also
' supplies the hospitalization and treatment defaults in both cases. All queries go through the
' shared gbSess session.
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class Frm_Entry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False when the code or recipient is blank or an error occurs, and True only after
    ''' every step below has finished.
    ''' </summary>
    Private Function lofncSearchData() As Object
        ' Any runtime error jumps to the handler at the end, so the result stays False and the
        ' form may be left partly filled.
        On Error GoTo lofncSearchData_Err

        Dim strSQL As String      'SQL
        Dim wkcode As String      '自治体コード
        Dim wkrecipient As String '受給者番号
        Dim wkdiagnosis As String '診療年月
        Dim wkrequest As String   '請求年月
        Dim op_rs As DAO.Recordset
        Dim wk_rs As DAO.Recordset
        Dim rs1 As DAO.Recordset
        Dim rs2 As DAO.Recordset
        Dim i As Short
        Dim wkEda As Short
        Dim wkItemData As String
        Dim warekinumberstrings As String
        Dim wkEra As String

        lofncSearchData = False

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        '自治体，受給者番号のどちらかが未入力なら戻る
        If Trim(Txt_City.Text) = "" Or Trim(Txt_Recipient.Text) = "" Then
            Exit Function
        End If

        '2000.04.01 add 名称検索に行く時にリンク表示を消す 
        Cmd_Link.Enabled = False

        wkcode = Txt_City.Text
        wkrecipient = Trim(Txt_Recipient.Text)

        '診療年月を西暦の年月表示にする
        wkdiagnosis = Txt_Diagonosis.Text & Txt_Diagonosis_Y.Text & "年" & Txt_Diagonosis_M.Text & "月"
        ' The era text, year and month are joined with a fixed "01日", so a year of 12 and month of
        ' 4 become "<era>12年4月01日" before parsing. The value is then reformatted to yyyy/mm/dd for
        ' use as a date literal below.
        wkdiagnosis = JalviTor.Common.DateMethod.DateMethod.WarekiKanjiggyyMMddToDateTime(wkdiagnosis & "01日").ToString
        wkdiagnosis = VB6.Format(wkdiagnosis, "yyyy/mm/dd")
        '請求年月を西暦の年月表示にする
        wkrequest = JalviTor.Common.DateMethod.DateMethod.WarekiKanjiggyyMMddToDateTime(Txt_Request.Text & "01日").ToString
        wkrequest = VB6.Format(wkrequest, "yyyy/mm/dd")

        '-----基本、データから条件に一致するレコードを抽出する

        strSQL = ""
        ' The WHERE clause tests T_データ columns, so basic rows with no data row for both months are
        ' dropped despite the LEFT JOIN.
        strSQL = strSQL + "SELECT * FROM T_基本 LEFT JOIN T_データ ON " & vbCr
        strSQL = strSQL + "(T_基本.recipient = T_データ.recipient) AND " & vbCr
        strSQL = strSQL + "(T_基本.code = T_データ.code) " & vbCr
        ' Single quotes are doubled so the entered values stay inside the quoted SQL literals.
        strSQL = strSQL + " WHERE T_基本.code= '" & Replace(wkcode, "'", "''") & "'" & vbCr
        strSQL = strSQL + "   AND T_基本.recipient = '" & Replace(wkrecipient, "'", "''") & "'" & vbCr
        ' Dates are wrapped in # as Jet/Access date literals, which is why they were normalised to
        ' yyyy/mm/dd.
        strSQL = strSQL + "   AND T_データ.diagnosis = #" & wkdiagnosis & "#" & vbCr
        strSQL = strSQL + "   AND T_データ.request = #" & wkrequest & "#" & vbCr

        rs1 = gbSess.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot) 'dbOpenSnapshot）
        ' The work table is rebuilt and the branch number derived only when at least one earlier
        ' claim matches.
        If rs1.EOF = False Then
            '-----ワークファイルをクリア

            strSQL = ""
            strSQL = strSQL + "delete * " & vbCr
            strSQL = strSQL + " FROM WK_データ" & vbCr

            ' Clearing first keeps rows from a previous search out of the maximum computed below.
            gbSess.Execute(strSQL)

            'WK_データのレコードを全件取得
            strSQL = ""
            strSQL = strSQL + "SELECT * " & vbCr
            strSQL = strSQL + " FROM WK_データ" & vbCr

            ' A dynaset is opened because a snapshot cannot accept AddNew.
            wk_rs = gbSess.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset) 'dbOPENDYNASET

            '-----ワークファイルにレコード追加
            Do Until rs1.EOF

                wk_rs.AddNew()
                wk_rs.Fields("枝番").Value = rs1.Fields("eda").Value
                wk_rs.Fields("氏名").Value = rs1.Fields("Name").Value
                wk_rs.Fields("保険者番号").Value = rs1.Fields("insurance_no").Value
                wk_rs.Fields("合計点数").Value = rs1.Fields("total").Value
                wk_rs.Fields("自己負担支払額").Value = rs1.Fields("payment").Value
                wk_rs.Update(1)
                rs1.MoveNext()
            Loop

            wk_rs.Close()
            wk_rs = Nothing
            rs1.Close()
            rs1 = Nothing

            '枝番が最大のレコードを取得
            rs1 = gbSess.OpenRecordset("select Max(枝番) AS 枝番の最大 FROM WK_データ", DAO.RecordsetTypeEnum.dbOpenSnapshot) 'dbOpenSnapshot）

            '枝番をセットする
            If rs1.EOF = False Then
                Call rs1.MoveFirst()

                ' For copied branches 1 and 2, the maximum is 2 and the new branch is 3.
                wkEda = rs1.Fields("枝番の最大").Value + 1
                Txt_Eda.Text = wkEda
            End If

            rs1.Close()
            rs1 = Nothing

            Call WkDataAriChk() '2000.04.03 Add  ワークデータがあれば中断ボタンを表示

            ' These buttons are enabled only on this path, where earlier claims exist.
            Cmd_Del.Enabled = True
            Cmd_Link.Enabled = True
        Else
            rs1.Close()
            rs1 = Nothing
        End If
        ' wkEda is still 0 when no earlier claim matched, so the first branch number is 1.
        If IsDBNull(wkEda) = True Or wkEda = 0 Then
            wkEda = 1
        End If
        'データ表示
        Txt_Eda.Text = wkEda

        '---- 基本ファイルからデータ取得
        strSQL = ""
        strSQL = strSQL + "SELECT * " & vbCr
        strSQL = strSQL + "  FROM T_基本 " & vbCr
        ' The basic record is read whether or not an earlier claim was found.
        strSQL = strSQL + " WHERE code      = '" & Replace(wkcode, "'", "''") & "'" & vbCr
        strSQL = strSQL + "   AND recipient = '" & Replace(wkrecipient, "'", "''") & "'" & vbCr
        op_rs = gbSess.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot) 'dbOpenSnapshot）

        With op_rs
            If .EOF = False Then
                '----- 基本ファイルからデータを表示
                Txt_Name.Text = IIf(IsDBNull(.Fields("name").Value), "", .Fields("name").Value)

                If IsDBNull(.Fields("birthday").Value) = False And .Fields("birthday").Value.ToString <> "" Then

                    warekinumberstrings = JalviTor.Common.DateMethod.DateMethod.DateTimeToWarekiNumberString(Trim(.Fields("birthday").Value), JalviTor.Common.DateMethod.DateMethod.WarekiNumberStringType.GyyMMdd)

                    ' The first character of the GyyMMdd string picks the era combo entry: 5, 4, 3
                    ' and 2 map to indexes 0 to 3, and any other value clears the selection.
                    wkEra = warekinumberstrings.Substring(0, 1)
                    Select Case wkEra
                        Case "5" '昭和から平成に元号が変わる場合、猶予のため昭和を格納する関係上入れた
                            Cbo_BD.SelectedIndex = 0
                        Case "4"
                            Cbo_BD.SelectedIndex = 1
                        Case "3"
                            Cbo_BD.SelectedIndex = 2
                        Case "2"
                            Cbo_BD.SelectedIndex = 3
                        Case Else
                            Cbo_BD.SelectedIndex = -1
                    End Select

                    ' The fixed positions assume a seven-character string. For example, "4120315"
                    ' gives year "12", month "03" and day "15", with era index 1.
                    Txt_BD_Y.Text = warekinumberstrings.Substring(1, 2)
                    Txt_BD_M.Text = warekinumberstrings.Substring(3, 2)
                    Txt_BD_D.Text = warekinumberstrings.Substring(5, 2)
                Else
                    Txt_BD_Y.Text = ""
                    Txt_BD_M.Text = ""
                    Txt_BD_D.Text = ""
                End If

                ' Appending "" turns a Null field into an empty string, so the Trim call is safe.
                wkItemData = Trim(.Fields("n_insurance").Value & "")
                For i = 0 To Cbo_Insurance.Items.Count - 1
                    ' When no item data matches, or no insurer is stored, the insurer selection
                    ' keeps whatever it already had.
                    If wkItemData <> "" AndAlso VB6.GetItemData(Cbo_Insurance, i) = wkItemData Then
                        Cbo_Insurance.SelectedIndex = i
                        Exit For
                    End If
                Next

                Txt_InsuranceNo.Text = IIf(IsDBNull(.Fields("n_insurance_no").Value), "", .Fields("n_insurance_no").Value)

                Txt_Rate.Text = IIf(IsDBNull(.Fields("n_ratio").Value), "", .Fields("n_ratio").Value)

                If Txt_Rate.Text <> "" Then
                    ' The label always takes the text after the first colon of Lst_Rate's first
                    ' item, so "1:abc" gives "abc". With no colon, InStr returns 0 and the whole
                    ' item is used.
                    Lbl_RateName.Text = Mid(VB6.GetItemString(Lst_Rate, 0), InStr(VB6.GetItemString(Lst_Rate, 0), ":") + 1)
                End If

                ' A rate is kept only when a rate name was found for it.
                If Lbl_RateName.Text = "" Then
                    Txt_Rate.Text = ""
                End If

                Txt_PublicPay1.Text = IIf(IsDBNull(.Fields("PublicPay1").Value), "", .Fields("PublicPay1").Value)
                Txt_PublicPay2.Text = IIf(IsDBNull(.Fields("PublicPay2").Value), "", .Fields("PublicPay2").Value)
            Else
                '----- 新規受給者の場合

                '氏名，生年月日，
                Txt_Name.Text = ""
                ' A new recipient's era combo shows the text of its second item.
                Cbo_BD.Text = VB6.GetItemString(Cbo_BD, 1)
                Txt_BD_Y.Text = ""
                Txt_BD_M.Text = ""
                Txt_BD_D.Text = ""

                '入院区分，保険者，番号,負担割合
                Cbo_Insurance.SelectedIndex = -1
                Txt_InsuranceNo.Text = ""
                Cbo_Hospitalization.SelectedIndex = -1
                Txt_Rate.Text = ""
                Lbl_RateName.Text = ""
                Txt_PublicPay1.Text = ""
                Txt_PublicPay2.Text = ""

                '合計点数，自己負担支払額
                Txt_Total.Text = ""
                Txt_Payment.Text = ""
                '診療内容，診療名
                Txt_Treatment.Text = ""
                Lbl_TreatmentName.Text = ""

                '2000.02.23 add str -----
                '設定ファイルから保険者番号を取得し、住民税を指定する
                rs2 = gbSess.OpenRecordset("SELECT * FROM T_設定", DAO.RecordsetTypeEnum.dbOpenSnapshot)  'dbOpenSnapshot）

                With rs2

                    If .EOF = False Then
                        wkItemData = Trim(IIf(IsDBNull(.Fields("insurance").Value), "", .Fields("insurance").Value))
                        If wkItemData <> "" Then
                            For i = 0 To Cbo_Insurance.Items.Count - 1
                                If VB6.GetItemData(Cbo_Insurance, i) = wkItemData Then
                                    Cbo_Insurance.SelectedIndex = i
                                    Exit For
                                End If
                            Next
                        Else
                            Cbo_Insurance.SelectedIndex = 0
                        End If
                    End If
                End With
                rs2.Close()
                rs2 = Nothing

                '2000.02.23 add end -----

            End If
        End With
        op_rs.Close()

        '合計点数，自己負担支払額
        Txt_Total.Text = ""
        Txt_Payment.Text = ""

        '2000.01.27 設定から入院区分と診療内容を表示
        rs2 = gbSess.OpenRecordset("SELECT * FROM T_設定", DAO.RecordsetTypeEnum.dbOpenSnapshot)  'dbOpenSnapshot）
        With rs2
            If .EOF = False Then

                wkItemData = Trim(IIf(IsDBNull(.Fields("hospitalization").Value), "", .Fields("hospitalization").Value))
                If wkItemData <> "" Then
                    For i = 0 To Cbo_Hospitalization.Items.Count - 1

                        If VB6.GetItemData(Cbo_Hospitalization, i) = wkItemData Then
                            Cbo_Hospitalization.SelectedIndex = i
                            Exit For
                        End If
                    Next
                Else
                    ' An empty hospitalization setting selects the first entry, while a value with
                    ' no match keeps the current selection.
                    Cbo_Hospitalization.SelectedIndex = 0
                End If

                Txt_Treatment.Text = IIf(IsDBNull(.Fields("treatment").Value), "", .Fields("treatment").Value)

                ' Calling the Leave handler directly refreshes the treatment name as if the user
                ' had left the field.
                Txt_Treatment_Leave(Txt_Treatment, New System.EventArgs())
            End If
        End With
        rs2.Close()
        rs2 = Nothing

        ' Whatever happened above, the delete button ends disabled on every path that reaches this
        ' point.
        Cmd_Del.Enabled = False


        '2000.04.03 Add  枝番が２以上且つワークデータがあるならば枝番号を押す
        If wkEda > 1 Then
            Cmd_Link.Focus()
        Else
            If Txt_Name.Text <> "" Then
                Txt_Total.Focus()
            Else
                Txt_Name.Focus()
            End If
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' DoEvents lets the form repaint with the restored cursor before control returns.
        System.Windows.Forms.Application.DoEvents()
        lofncSearchData = True

        Exit Function

lofncSearchData_Err:
        ' Only rs1 is closed here; the other recordsets are left as they were when the error
        ' occurred.
        If Not rs1 Is Nothing Then rs1.Close()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' Str adds a leading space to the error number, and the description follows on the next
        ' line.
        MsgBox("予期せぬエラーです。" & vbCrLf & "エラーコード：" & Str(Err.Number) & vbCrLf & Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "エラー")
    End Function

End Class
