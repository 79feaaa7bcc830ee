' Lists the saved branches of one entry from the WK_データ work table, up to ten rows, and either
' starts a new branch or reopens a saved one on Frm_Entry. Load fills the ten-row control arrays.
' The add button and a double-click on a branch number both read the code and recipient from
' Frm_Entry and query T_基本 through gbSess. The add button then applies the defaults in T_設定, while
' a double-click reads the saved branch from T_データ. Both handlers write the results straight into
' Frm_Entry's controls, then close this form and restore Frm_Entry. The handlers share no fields,
' only Frm_Entry's controls, so Frm_Entry must already hold a code and recipient.
Option Explicit On

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports JalviTor.Common.DateMethod

Friend Class Frm_SubEntry
    Inherits System.Windows.Forms.Form

    Private Sub Cmd_modoru_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_modoru.Click
        Me.Close()
        ' The add and double-click handlers end the same way, but also move focus to Txt_Total.
        Frm_Entry.WindowState = System.Windows.Forms.FormWindowState.Normal
    End Sub

    Private Sub Cmd_tuika_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd_tuika.Click

        Dim rsData As DAO.Recordset
        Dim cnt As Integer
        Dim strCommand As String
        Dim wkValue As Object
        Dim eda_max As Object
        Dim rs1 As DAO.Recordset
        Dim flg_ren As Boolean
        Dim rs2 As Object

        ' The largest branch number saved so far decides the number the new branch gets.
        strCommand = ""
        strCommand = strCommand & "select Max(WK_データ.枝番) AS 枝番の最大" & vbCr
        strCommand = strCommand & "  FROM WK_データ" & vbCr

        rsData = gbSess.OpenRecordset(strCommand, DAO.RecordsetTypeEnum.dbOpenSnapshot)

        Dim strCode As String
        strCode = Frm_Entry.Txt_City.Text
        Dim strRecipient As String
        strRecipient = Trim(Frm_Entry.Txt_Recipient.Text)

        If rsData.EOF = False Then
            rsData.MoveFirst()
            ' Next branch number is the highest saved one plus one; with a maximum of 3 the main
            ' form gets "4", and with no branch yet (a Null maximum) "1".
            eda_max = IIf(IsDBNull(rsData.Fields("枝番の最大").Value) = True, 0, rsData.Fields("枝番の最大").Value) + 1
            Frm_Entry.Txt_Eda.Text = CStr(eda_max)

        Else
            ' Without a row this form stays open and Frm_Entry keeps its current values.
            Exit Sub
        End If
        rsData.Close()

        strCommand = ""
        strCommand = strCommand & "SELECT * " & vbCr
        strCommand = strCommand & "  FROM T_基本 " & vbCr
        ' Quotes are doubled so a value containing ' stays one SQL string literal. The same code
        ' and recipient pair keys T_基本 here and in the double-click handler.
        strCommand = strCommand & " WHERE code      = '" & Replace(strCode, "'", "''") & "'" & vbCr
        strCommand = strCommand & "   AND recipient = '" & Replace(strRecipient, "'", "''") & "'" & vbCr

        rs1 = gbSess.OpenRecordset(strCommand, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        With rs1
            If .EOF = False Then
                Frm_Entry.Txt_Name.Text = IIf(IsDBNull(.Fields("name").Value) = True, "", .Fields("name").Value)
                ' The birthday is used only when it is neither Null nor empty text; otherwise the
                ' three date boxes are cleared.
                If (IsDBNull(.Fields("birthday").Value) = False) And .Fields("birthday").Value.ToString() <> "" Then
                    wkValue = DateMethod.DateTimeToWarekiNumberString(CDate(Trim(.Fields("birthday").Value)), DateMethod.WarekiNumberStringType.GyyMMdd)

                    ' The GyyMMdd string has one leading digit and then two digits each for year,
                    ' month and day. For "3450102" the digit 3 selects index 2, and the boxes get
                    ' "45", "01" and "02". An unlisted digit clears the selection.
                    Select Case wkValue.Substring(0, 1)
                        Case "5"
                            Frm_Entry.Cbo_BD.SelectedIndex = 0
                        Case "4"
                            Frm_Entry.Cbo_BD.SelectedIndex = 1
                        Case "3"
                            Frm_Entry.Cbo_BD.SelectedIndex = 2
                        Case "2"
                            Frm_Entry.Cbo_BD.SelectedIndex = 3
                        Case Else
                            Frm_Entry.Cbo_BD.SelectedIndex = -1
                    End Select
                    Frm_Entry.Txt_BD_Y.Text = wkValue.Substring(1, 2)
                    Frm_Entry.Txt_BD_M.Text = wkValue.Substring(3, 2)
                    Frm_Entry.Txt_BD_D.Text = wkValue.Substring(5, 2)
                Else
                    Frm_Entry.Txt_BD_Y.Text = ""
                    Frm_Entry.Txt_BD_M.Text = ""
                    Frm_Entry.Txt_BD_D.Text = ""
                End If

                ' Appending "" turns a Null into an empty string before Trim, so a missing code
                ' gives "" and the loop below matches nothing.
                wkValue = Trim(.Fields("n_insurance").Value & "")

                ' Selects the first item whose ItemData equals the stored code. With no match, or
                ' no stored code, the current selection is left as it was.
                For cnt = 0 To Frm_Entry.Cbo_Insurance.Items.Count - 1
                    If wkValue <> "" AndAlso (VB6.GetItemData(Frm_Entry.Cbo_Insurance, cnt) = wkValue) Then
                        Frm_Entry.Cbo_Insurance.SelectedIndex = cnt
                        Exit For
                    End If
                Next
                ' Null numbers and ratios become empty text rather than failing the assignment.
                Frm_Entry.Txt_InsuranceNo.Text = IIf(IsDBNull(.Fields("n_insurance_no").Value) = True, "", .Fields("n_insurance_no").Value)
                Frm_Entry.Txt_Rate.Text = IIf(IsDBNull(.Fields("n_ratio").Value) = True, "", .Fields("n_ratio").Value)
                If Frm_Entry.Txt_Rate.Text <> "" Then
                    ' The name is the part of item 0 of Lst_Rate after the first colon, whatever
                    ' the rate value is. "2:abc" gives InStr 2 and Mid from 3, so "abc". With no
                    ' colon InStr returns 0 and the whole item is used.
                    Frm_Entry.Lbl_RateName.Text = Mid(VB6.GetItemString(Frm_Entry.Lst_Rate, 0), InStr(VB6.GetItemString(Frm_Entry.Lst_Rate, 0), ":") + 1)
                End If
            End If
        End With
        rs1.Close()

        ' A new branch starts with no total or payment; focus lands on Txt_Total at the end.
        Frm_Entry.Txt_Total.Text = ""
        Frm_Entry.Txt_Payment.Text = ""

        ' These defaults are applied after T_基本. A non-empty insurance setting that matches an
        ' item replaces the selection made above. An empty setting selects item 0.
        rs2 = gbSess.OpenRecordset("SELECT * FROM T_設定", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        With rs2
            If .eof = False Then
                ' Only the first row of T_設定 is read.
                wkValue = Trim(IIf(IsDBNull(.Fields("insurance").Value) = True, "", .Fields("insurance").Value))
                If wkValue <> "" Then
                    For cnt = 0 To Frm_Entry.Cbo_Insurance.Items.Count - 1
                        If (VB6.GetItemData(Frm_Entry.Cbo_Insurance, cnt) = wkValue) Then
                            Frm_Entry.Cbo_Insurance.SelectedIndex = cnt
                            Exit For
                        End If
                    Next
                Else
                    Frm_Entry.Cbo_Insurance.SelectedIndex = 0
                End If
                ' Hospitalization follows the same rule: a matching code selects its item, and an
                ' empty setting selects item 0.
                wkValue = Trim(IIf(IsDBNull(.Fields("hospitalization").Value) = True, "", .Fields("hospitalization").Value))
                If wkValue <> "" Then
                    For cnt = 0 To Frm_Entry.Cbo_Hospitalization.Items.Count - 1
                        If (VB6.GetItemData(Frm_Entry.Cbo_Hospitalization, cnt) = wkValue) Then
                            Frm_Entry.Cbo_Hospitalization.SelectedIndex = cnt
                            Exit For
                        End If
                    Next
                Else
                    Frm_Entry.Cbo_Hospitalization.SelectedIndex = 0
                End If
                ' The treatment name comes from item 0 of Lst_Treatment, cut after the colon as
                ' for the rate.
                Frm_Entry.Txt_Treatment.Text = IIf(IsDBNull(.Fields("treatment").Value) = True, "", .Fields("treatment").Value)
                Frm_Entry.Lst_Treatment.Visible = False
                If Frm_Entry.Txt_Treatment.Text <> "" Then
                    If flg_ren = False Then
                        Frm_Entry.Lbl_TreatmentName.Text = Mid(VB6.GetItemString(Frm_Entry.Lst_Treatment, 0), InStr(VB6.GetItemString(Frm_Entry.Lst_Treatment, 0), ":") + 1)
                    End If
                End If
                ' With no name the code is cleared too, so Txt_Treatment is only left filled
                ' beside a non-empty name.
                If Frm_Entry.Lbl_TreatmentName.Text = "" Then
                    Frm_Entry.Txt_Treatment.Text = ""
                End If
            End If
        End With

        rs2.Close()
        rs2 = Nothing

        Me.Close()
        Frm_Entry.WindowState = System.Windows.Forms.FormWindowState.Normal
        Frm_Entry.Txt_Total.Focus()
    End Sub

    Private Sub Frm_SubEntry_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim strCommand As String
        Dim rsData As DAO.Recordset
        Dim cnt As Integer

        ' All ten rows, indexes 0 to 9, are emptied and hidden first, so only rows filled below
        ' become visible.
        For cnt = 0 To 9
            Txt_edaban.Item(cnt).Text = ""
            Txt_simei.Item(cnt).Text = ""
            Txt_hoken.Item(cnt).Text = ""
            Txt_goukei.Item(cnt).Text = ""
            Txt_jiko.Item(cnt).Text = ""
            Txt_edaban.Item(cnt).Visible = False
            Txt_simei.Item(cnt).Visible = False
            Txt_hoken.Item(cnt).Visible = False
            Txt_goukei.Item(cnt).Visible = False
            Txt_jiko.Item(cnt).Visible = False
            Cmd_tuika.Visible = True
        Next

        strCommand = ""
        strCommand = strCommand & "SELECT * " & vbCr
        strCommand = strCommand & "  FROM WK_データ" & vbCr
        strCommand = strCommand & " order by 枝番" & vbCr
        ' Ordering by 枝番 makes row index follow branch number, so the lowest branch sits in row 0.
        rsData = gbSess.OpenRecordset(strCommand, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        If rsData.EOF = False Then
            rsData.MoveFirst()

            cnt = 0
            Do While rsData.EOF = False

                Txt_edaban.Item(cnt).Visible = True
                Txt_simei.Item(cnt).Visible = True
                Txt_hoken.Item(cnt).Visible = True
                Txt_goukei.Item(cnt).Visible = True
                Txt_jiko.Item(cnt).Visible = True

                Txt_edaban.Item(cnt).Text = rsData.Fields("枝番").Value
                Txt_simei.Item(cnt).Text = rsData.Fields("氏名").Value
                Txt_hoken.Item(cnt).Text = rsData.Fields("保険者番号").Value
                ' The amounts get thousands separators, for example 1234567 becomes "1,234,567".
                Txt_goukei.Item(cnt).Text = VB6.Format(rsData.Fields("合計点数").Value, "###,###,###")
                Txt_jiko.Item(cnt).Text = VB6.Format(rsData.Fields("自己負担支払額").Value, "###,###,###")

                rsData.MoveNext()

                cnt = cnt + 1
                ' An eleventh record shows the message and stops loading with the first ten rows
                ' shown. This check runs before the one below, so in that case the add button
                ' stays visible.
                If 10 <= cnt And rsData.EOF = False Then
                    MsgBox("枝番が１０を超えています。")
                    rsData.Close()
                    Exit Sub
                End If
                ' Exactly ten branches fill every row, so no further branch can be added here.
                If cnt = 10 Then
                    Cmd_tuika.Visible = False
                End If
            Loop
        End If
        rsData.Close()

    End Sub

    Private Sub Txt_edaban_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Txt_edaban.DoubleClick
        ' Index of the double-clicked box within the Txt_edaban array; the same index addresses
        ' the other row arrays.
        Dim Index As Short = Txt_edaban.GetIndex(eventSender)

        'Null文字かはじく
        If Txt_edaban.Item(Index).Text = 0 Then Exit Sub
        ' Hidden, unfilled rows hold empty text and are ignored.
        If Txt_edaban.Item(Index).Text = "" Then Exit Sub
        If IsDBNull(Txt_edaban.Item(Index).Text) = True Then Exit Sub

        Dim flg_ren As Boolean
        Dim rs As DAO.Recordset
        Dim strCommand As String
        Dim strCode As String
        Dim strRecipient As String
        Dim strDiagonosis As String
        Dim strRequest As String
        Dim strEda As String
        Dim wkValue As Object
        Dim cnt As Object
        Dim rs2 As Object

        strCode = Frm_Entry.Txt_City.Text
        strRecipient = Trim(Frm_Entry.Txt_Recipient.Text)
        ' Builds a kanji era date from the era text, year and month, with the day fixed at 01, so
        ' the first day of that month.
        strDiagonosis = Frm_Entry.Txt_Diagonosis.Text & Frm_Entry.Txt_Diagonosis_Y.Text & "年" & Frm_Entry.Txt_Diagonosis_M.Text & "月01日"
        strDiagonosis = DateMethod.WarekiKanjiggyyMMddToDateTime(strDiagonosis).ToString
        ' The yyyy/mm/dd form is what the #...# date literals below need; in VB6.Format "mm" means
        ' month.
        strDiagonosis = VB6.Format(strDiagonosis, "yyyy/mm/dd")
        ' Txt_Request is expected to hold the era, year and month up to 月, so only the day is
        ' added.
        strRequest = Frm_Entry.Txt_Request.Text & "01日"
        strRequest = DateMethod.WarekiKanjiggyyMMddToDateTime(strRequest).ToString
        strRequest = VB6.Format(strRequest, "yyyy/mm/dd")
        ' The branch number goes into the T_データ query unquoted, as a number.
        strEda = Txt_edaban.Item(Index).Text
        Frm_Entry.Txt_Eda.Text = Txt_edaban.Item(Index).Text

        strCommand = ""
        strCommand = strCommand & "SELECT * " & vbCr
        strCommand = strCommand & "  FROM T_基本 " & vbCr
        strCommand = strCommand & " WHERE code      = '" & Replace(strCode, "'", "''") & "'" & vbCr
        strCommand = strCommand & "   AND recipient = '" & Replace(strRecipient, "'", "''") & "'" & vbCr

        ' T_基本 refreshes only the name and birthday here; the insurance, rate and treatment come
        ' from T_データ below.
        rs2 = gbSess.OpenRecordset(strCommand, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        With rs2
            If .EOF = False Then
                Frm_Entry.Txt_Eda.Text = strEda
                Frm_Entry.Txt_Name.Text = IIf(IsDBNull(.Fields("name").Value) = True, "", .Fields("name").Value)
                If (IsDBNull(.Fields("birthday").Value) = False) And (.Fields("birthday").Value.ToString <> "") Then
                    wkValue = DateMethod.DateTimeToWarekiNumberString(CDate(Trim(.Fields("birthday").Value)), DateMethod.WarekiNumberStringType.GyyMMdd)

                    Select Case wkValue.Substring(0, 1)
                        Case "5"
                            Frm_Entry.Cbo_BD.SelectedIndex = 0
                        Case "4"
                            Frm_Entry.Cbo_BD.SelectedIndex = 1
                        Case "3"
                            Frm_Entry.Cbo_BD.SelectedIndex = 2
                        Case "2"
                            Frm_Entry.Cbo_BD.SelectedIndex = 3
                        Case Else
                            Frm_Entry.Cbo_BD.SelectedIndex = -1
                    End Select
                    Frm_Entry.Txt_BD_Y.Text = wkValue.Substring(1, 2)
                    Frm_Entry.Txt_BD_M.Text = wkValue.Substring(3, 2)
                    Frm_Entry.Txt_BD_D.Text = wkValue.Substring(5, 2)
                Else
                    Frm_Entry.Txt_BD_Y.Text = ""
                    Frm_Entry.Txt_BD_M.Text = ""
                    Frm_Entry.Txt_BD_D.Text = ""
                End If
            End If
        End With
        rs2.Close()

        strCommand = ""
        strCommand = strCommand & "SELECT * " & vbCr
        strCommand = strCommand & "  FROM T_データ" & vbCr
        strCommand = strCommand & " WHERE code      = '" & Replace(strCode, "'", "''") & "'" & vbCr
        strCommand = strCommand & "   AND recipient = '" & Replace(strRecipient, "'", "''") & "'" & vbCr
        ' Dates are compared exactly, so the stored diagnosis and request dates must also fall on
        ' the first day of their months to match.
        strCommand = strCommand & "   AND diagnosis = #" & strDiagonosis & "#" & vbCr
        strCommand = strCommand & "   AND request = #" & strRequest & "#" & vbCr
        strCommand = strCommand & "   AND eda = " & strEda & vbCr
        rs = gbSess.OpenRecordset(strCommand, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        If rs.EOF = False Then
            ' The saved total and payment for the branch are shown. If no row matches, both fields
            ' are cleared and the other fields keep what they show.
            Frm_Entry.Txt_Total.Text = VB6.Format(rs.Fields("total").Value, "#,###,###,###")
            Frm_Entry.Txt_Payment.Text = VB6.Format(rs.Fields("payment").Value, "#,###,###,###")
        Else
            Frm_Entry.Txt_Total.Text = ""
            Frm_Entry.Txt_Payment.Text = ""
        End If
        ' With no row for the branch there is nothing more to show.
        If rs.EOF = False Then
            With rs
                ' These values are trimmed directly with no Null check, unlike insurance_no and
                ' ratio.
                wkValue = Trim(.Fields("insurance").Value)
                For cnt = 0 To Frm_Entry.Cbo_Insurance.Items.Count - 1
                    If (VB6.GetItemData(Frm_Entry.Cbo_Insurance, cnt) = wkValue) Then
                        Frm_Entry.Cbo_Insurance.SelectedIndex = cnt
                        Exit For
                    End If
                Next
                Frm_Entry.Txt_InsuranceNo.Text = IIf(IsDBNull(.Fields("insurance_no").Value) = True, "", .Fields("insurance_no").Value)
                wkValue = Trim(.Fields("hospitalization").Value)
                For cnt = 0 To Frm_Entry.Cbo_Hospitalization.Items.Count - 1
                    If (VB6.GetItemData(Frm_Entry.Cbo_Hospitalization, cnt) = wkValue) Then
                        Frm_Entry.Cbo_Hospitalization.SelectedIndex = cnt
                        Exit For
                    End If
                Next
                Frm_Entry.Txt_Rate.Text = IIf(IsDBNull(.Fields("ratio").Value) = True, "", .Fields("ratio").Value)
                If Frm_Entry.Txt_Rate.Text <> "" Then
                    Frm_Entry.Lbl_RateName.Text = Mid(VB6.GetItemString(Frm_Entry.Lst_Rate, 0), InStr(VB6.GetItemString(Frm_Entry.Lst_Rate, 0), ":") + 1)
                End If
                ' As with treatment, a rate with no name is cleared.
                If Frm_Entry.Lbl_RateName.Text = "" Then
                    Frm_Entry.Txt_Rate.Text = ""
                End If
                Frm_Entry.Txt_Treatment.Text = IIf(IsDBNull(.Fields("treatment").Value) = True, "", .Fields("treatment").Value)
                Frm_Entry.Lst_Treatment.Visible = False
                If Frm_Entry.Txt_Treatment.Text <> "" Then
                    If flg_ren = False Then
                        Frm_Entry.Lbl_TreatmentName.Text = Mid(VB6.GetItemString(Frm_Entry.Lst_Treatment, 0), InStr(VB6.GetItemString(Frm_Entry.Lst_Treatment, 0), ":") + 1)
                    End If
                End If
                If Frm_Entry.Lbl_TreatmentName.Text = "" Then
                    Frm_Entry.Txt_Treatment.Text = ""
                End If
            End With
        End If
        rs.Close()
        rs = Nothing

        ' Frm_Entry switches to edit mode for the reopened branch: the mode label reads 修正 in blue
        ' and deletion is allowed.
        Frm_Entry.Lbl_EditMode.Text = "修正"
        Frm_Entry.Lbl_EditMode.ForeColor = System.Drawing.Color.Blue
        Frm_Entry.Cmd_Del.Enabled = True

        ' As with the add button, the form closes before Frm_Entry is restored and Txt_Total gets
        ' focus.
        Me.Close()
        Frm_Entry.WindowState = System.Windows.Forms.FormWindowState.Normal
        Frm_Entry.Txt_Total.Focus()
    End Sub

End Class
