''' <summary>入力 (Frm_Entry with Frm_SubEntry), opened from the main menu.</summary>
Public Class EntryTests

    ''' <summary>Fills the claim's key (city 6, 令和01年05月) so that the screen searches and unlocks.</summary>
    Private Sub Key(ByVal entry As Frm_Entry, ByVal recipient As String, Optional ByVal city As String = "6")
        ' City "6" matches the city used by the Claim helper's rows.
        entry.Txt_City.Text = city
        entry.Txt_Recipient.Text = recipient
        entry.Cbo_Diagonosis.SelectedIndex = 4
        entry.Txt_Diagonosis_Y.Text = "01"
        entry.Txt_Diagonosis_M.Text = "05"
        ' Setting SelectedIndex to the index it already holds raises no change event, so it is
        ' cleared and set to 4 again; the era change then fires after year and month are filled,
        ' which runs the search.
        entry.Cbo_Diagonosis.SelectedIndex = -1
        entry.Cbo_Diagonosis.SelectedIndex = 4
    End Sub

    Private Sub Register(ByVal entry As Frm_Entry, ByVal total As String, ByVal payment As String)
        entry.Txt_Name.Text = "鹿児島　太郎"
        ' Index 1 with year 30, month 04, day 01 is stored as the birthday 2018-04-01, as the
        ' first test checks.
        entry.Cbo_BD.SelectedIndex = 1
        entry.Txt_BD_Y.Text = "30"
        entry.Txt_BD_M.Text = "04"
        entry.Txt_BD_D.Text = "01"
        ' The number gets its check digit from lofncCheckDigit over the zero-padded ten-digit
        ' form, so the screen's own check passes.
        entry.Txt_InsuranceNo.Text = "4600" & lofncCheckDigit("0000004600")
        entry.Txt_Rate.Text = "3"
        ' Amounts are typed with grouping commas, and the stored total of 1000 shows that these
        ' are stripped on save.
        entry.Txt_Total.Text = total
        entry.Txt_Payment.Text = payment
        entry.Cmd_Reg.PerformClick()
    End Sub

    <Fact>
    Public Sub ClaimsAreEnteredAndTheSubScreenListsAndReopensThem()
        FreshDatabase()
        Settings("2019/06/01")
        Dim menu As New Frm_Menu
        WithDialogs(Sub() menu.Show())
        Dim request As String = Nothing
        Dim eda As String = Nothing
        Dim rows As New List(Of String)
        Dim messages = WithDialogs(
            Sub() menu.Cmd_Entry.PerformClick(), {"Yes", "OK", "Yes", "Yes"},
            Sub(f)
                ' The sub-entry screen lists up to three branches, and only the visible rows are
                ' recorded as "branch total payment".
                If TypeOf f Is Frm_SubEntry Then
                    Dim subEntry = DirectCast(f, Frm_SubEntry)
                    For i = 0 To 2
                        If subEntry.Txt_edaban(i).Visible Then rows.Add(subEntry.Txt_edaban(i).Text & " " & subEntry.Txt_goukei(i).Text & " " & subEntry.Txt_jiko(i).Text)
                    Next
                    ' No public call raises a double-click, so the protected OnDoubleClick is
                    ' invoked by reflection; the control array forwards it with the second row's
                    ' box as sender, which picks branch 2.
                    subEntry.Txt_edaban(1).GetType().GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(subEntry.Txt_edaban(1), {EventArgs.Empty})
                    ' Returning hands the form back to WithDialogs, which closes it.
                    Return
                End If
                Dim entry = DirectCast(f, Frm_Entry)
                request = entry.Txt_Request.Text
                Key(entry, "000000019")
                ' The first registration takes branch 1, and searching the same key again offers
                ' the next branch number, expected to be 2.
                Register(entry, "1,000", "3,000")
                Key(entry, "000000019")
                eda = entry.Txt_Eda.Text
                Register(entry, "2,000", "6,000")
                Key(entry, "000000019")
                ' Link opens Frm_SubEntry, and the double-click above reloads branch 2 into the
                ' screen in 修正 mode with total 2,000.
                entry.Cmd_Link.PerformClick()
                eda &= " " & entry.Txt_Eda.Text & " " & entry.Txt_Total.Text & " " & entry.Lbl_EditMode.Text
            End Sub)
        Assert.Equal("令和01年06月", request)
        ' Four answers cover the first four dialogs and the fifth gets OK; two of the five report
        ' a completed registration.
        Assert.Equal(5, messages.Count)
        Assert.Equal(2, messages.FindAll(Function(m) m.Contains("登録が完了しました")).Count)
        Assert.Equal("2 2 2,000 修正", eda)
        Assert.Equal({"1 1,000 3,000", "2 2,000 6,000"}, rows)
        Dim rs = gbSess.OpenRecordset("SELECT * FROM T_データ ORDER BY eda", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Assert.Equal(2, rs.RecordCount)
        ' 令和01年05月 is stored as 2019-05-01, and the request month comes from Settings.
        Assert.Equal(#5/1/2019#, rs.Fields("diagnosis").Value)
        Assert.Equal(#6/1/2019#, rs.Fields("request").Value)
        Assert.Equal(1000, rs.Fields("total").Value)
        Assert.Equal(3, rs.Fields("ratio").Value)
        Assert.Equal(#4/1/2018#, Scalar("SELECT birthday FROM T_基本"))
        menu.Close()
    End Sub

    <Fact>
    Public Sub CodesPickedFromTheListsStayInTheBoxesThatShowWhite()
        FreshDatabase()
        Settings("2019/06/01")
        Dim menu As New Frm_Menu
        WithDialogs(Sub() menu.Show())
        Dim seen As New List(Of Object)
        WithDialogs(
            Sub() menu.Cmd_Entry.PerformClick(), {"Yes"},
            Sub(f)
                Dim entry = DirectCast(f, Frm_Entry)
                ' DoEvents lets the selection's handlers run before the boxes are read; the fourth
                ' list item fills code 52 and its name.
                entry.Lst_City.SelectedIndex = 3
                Application.DoEvents()
                seen.Add(entry.Txt_City.Text & " " & entry.Lbl_CityName.Text)
                Key(entry, "000000019")
                ' After the key search, the name box shows the normal window colour, which this
                ' screen uses for an editable box.
                seen.Add(entry.Txt_Name.BackColor)
                entry.Lst_Treatment.SelectedIndex = 3
                Application.DoEvents()
                seen.Add(entry.Txt_Treatment.Text & " " & entry.Lbl_TreatmentName.Text)
                Register(entry, "1,000", "3,000")
            End Sub)
        ' The treatment list's fourth item fills code 4, and that code is also what gets stored.
        Assert.Equal({"52 姶良市", Drawing.SystemColors.Window, "4 整形外科"}, seen)
        Assert.Equal(4, CInt(Scalar("SELECT treatment FROM T_データ")))
        menu.Close()
    End Sub

    <Fact>
    Public Sub ACityCodeWithNoNameIsClearedWhenLeftAndKeptWhenRegistered()
        FreshDatabase()
        Settings("2019/06/01")
        Dim menu As New Frm_Menu
        WithDialogs(Sub() menu.Show())
        Dim seen As New List(Of String)
        WithDialogs(
            Sub() menu.Cmd_Entry.PerformClick(), {"Yes"},
            Sub(f)
                Dim entry = DirectCast(f, Frm_Entry)
                ' The city is left empty here so that the code typed next is the only value the
                ' box ever holds.
                Key(entry, "000000019", "")
                entry.Txt_City.Focus()
                entry.Txt_City.Text = "9"
                ' Moving focus to the era combo leaves the city box; code 9 has no name, so it is
                ' cleared and the box stays editable.
                entry.Cbo_Diagonosis.Focus()
                seen.Add(entry.Txt_City.Text & " " & entry.Txt_City.ReadOnly)
                ' Typed again without leaving the box, code 9 survives to registration and is
                ' stored as entered.
                Key(entry, "000000019", "9")
                Register(entry, "1,000", "3,000")
            End Sub)
        Assert.Equal({" False"}, seen)
        Assert.Equal("9", Scalar("SELECT code FROM T_データ"))
        menu.Close()
    End Sub

    <Fact>
    Public Sub AStoredChildWithNoInsurerIsFoundAndABranchWithNoClaimRowReopensEmpty()
        FreshDatabase()
        Settings("2019/06/01")
        ' The stored child's 基本 row has no insurer column filled, yet the key search must still
        ' find it.
        Claim("000000019", "2019/05/01", "2019/06/01")
        Dim menu As New Frm_Menu
        WithDialogs(Sub() menu.Show())
        Dim seen As New List(Of String)
        Dim added = False
        Dim messages = WithDialogs(
            Sub() menu.Cmd_Entry.PerformClick(), Nothing,
            Sub(f)
                If TypeOf f Is Frm_SubEntry Then
                    Dim subEntry = DirectCast(f, Frm_SubEntry)
                    ' The first visit adds a new branch, so the screen gets the stored name and
                    ' branch 2. The second visit deletes every claim row before double-clicking
                    ' branch 1, which must then reopen with an empty total in 修正 mode.
                    If added Then
                        gbSess.Execute("DELETE FROM T_データ")
                        subEntry.Txt_edaban(0).GetType().GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(subEntry.Txt_edaban(0), {EventArgs.Empty})
                    Else
                        added = True
                        subEntry.Cmd_tuika.PerformClick()
                    End If
                    Return
                End If
                Dim entry = DirectCast(f, Frm_Entry)
                Key(entry, "000000019")
                entry.Cmd_Link.PerformClick()
                seen.Add(entry.Txt_Name.Text & " " & entry.Txt_Eda.Text)
                entry.Cmd_Link.PerformClick()
                seen.Add(entry.Txt_Eda.Text & " " & entry.Txt_Total.Text & " " & entry.Lbl_EditMode.Text)
            End Sub)
        ' No answers are given and no message box may appear at all.
        Assert.Empty(messages)
        Assert.Equal({"鹿児島　太郎 2", "1  修正"}, seen)
        menu.Close()
    End Sub
End Class
