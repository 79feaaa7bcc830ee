''' <summary>The program's SQL through the DAO stand-in, driven by the program's own callers.</summary>
Public Class DaoTests

    <Fact>
    Public Sub SetComboFillsCodeColonNameItemsWithTheirCodes()
        ' Every test rebuilds Medic_ins.mdb from the script and reconnects, so rows left by an
        ' earlier test never leak in.
        FreshDatabase()
        Dim combo As New ComboBox
        ' A bare table name is accepted as well as full SQL: each item shows "code:name" and keeps
        ' the code as its item data, so the fifth era reads "5:令和" with data 5.
        Assert.True(lofncSetCombo("T_元号", combo))
        Assert.Equal(5, combo.Items.Count)
        Assert.Equal("5:令和", VB6.GetItemString(combo, 4))
        Assert.Equal(5, VB6.GetItemData(combo, 4))
        Dim list As New ListBox
        ' The Access-style wildcard in Like '1*' must reach the database as a pattern, and only
        ' one 診療科 row matches it; a ListBox is filled the same way as a ComboBox.
        Assert.True(lofncSetCombo("SELECT * FROM T_診療科 Where (T_診療科.code) Like '1*'", list))
        Assert.Equal(1, list.Items.Count)
    End Sub

    <Fact>
    Public Sub BillingMonthRegistrationSavesTheMonthAndDeletesOlderClaims()
        FreshDatabase()
        Claim("100000001", "2019/04/01", "2019/05/01")
        Claim("100000002", "2019/05/01", "2019/06/01")
        Dim form As New Frm_Demand
        WithDialogs(Sub() form.Show())
        ' Index 4 is the "5:令和" item, so era 5, year 01, month 06 register the billing month
        ' 2019-06-01.
        form.Cbo_Demand.SelectedIndex = 4
        form.Txt_Year.Text = "01"
        form.Txt_Month.Text = "06"
        ' Two confirmations get Yes and the third message falls back to OK inside WithDialogs, so
        ' exactly three dialogs are expected.
        Dim messages = WithDialogs(Sub() form.Cmd_Reg.PerformClick(), {"Yes", "Yes"})
        Assert.Equal(3, messages.Count)
        Assert.Equal(#6/1/2019#, CDate(Scalar("SELECT request FROM T_設定")))
        ' Claim 100000001, with both dates a month earlier, is removed, and only the claim billed
        ' in the registered month is left.
        Assert.Equal("100000002", Scalar("SELECT recipient FROM T_データ"))
        Assert.Equal(1, CInt(Scalar("SELECT count(*) FROM T_データ")))
        form.Close()

        ' A second registration edits the one settings row and reads it back on load.
        form = New Frm_Demand
        WithDialogs(Sub() form.Show())
        ' Opening the form again must read back the saved month from the settings row.
        Assert.Equal("01", form.Txt_Year.Text)
        Assert.Equal("06", form.Txt_Month.Text)
        Assert.Equal("5:令和", form.Cbo_Demand.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub MunicipalityUpdateAddsAndRenamesRowsThroughTheDynaset()
        FreshDatabase()
        ' The table is cut down to codes 1 to 49 so that the update run by the menu's 入力 button
        ' has rows to add and rename.
        gbSess.Execute("DELETE FROM T_市町村")
        For code = 1 To 49
            gbSess.Execute("INSERT INTO T_市町村 VALUES (" & code & ", '市町村" & code & "')")
        Next
        Dim menu As New Frm_Menu
        WithDialogs(Sub() menu.Show())
        WithDialogs(Sub() menu.Cmd_Entry.PerformClick())
        ' The update leaves 52 rows, gives code 6 a new name and sets Ver to 3; the entry form it
        ' then opens is closed by WithDialogs, because no onForm is given.
        Assert.Equal(52, CInt(Scalar("SELECT count(*) FROM T_市町村")))
        Assert.Equal("姶良市", Scalar("SELECT name FROM T_市町村 WHERE code = 52"))
        Assert.Equal("伊佐市", Scalar("SELECT name FROM T_市町村 WHERE code = 6"))
        Assert.Equal(3.0, CDbl(Scalar("SELECT Ver FROM T_設定")))
        menu.Close()
    End Sub

    <Fact>
    Public Sub RolledBackWorkLeavesNothingBehind()
        FreshDatabase()
        Claim("100000001", "2019/04/01", "2019/05/01")
        ' The delete goes through gbSess but is undone by wkSess's rollback, so both must share
        ' one transaction; the second Rollback, with nothing open, must not throw.
        wkSess.BeginTrans()
        gbSess.Execute("DELETE * FROM T_データ")
        wkSess.Rollback()
        wkSess.Rollback()
        Assert.Equal(1, CInt(Scalar("SELECT count(*) FROM T_データ")))
    End Sub

    <Fact>
    Public Sub MissingDatabaseIsAnErrorAndNoFileIsMade()
        FreshDatabase()
        lofncDisConnect()
        Dim path = IO.Path.Combine(ProgramFolder, "Medic_ins.mdb")
        IO.File.Delete(path)
        ' Starting at True makes the assertion prove that the call returned False rather than
        ' never ran.
        Dim connected = True
        Dim messages = WithDialogs(Sub() connected = lofncConnectDB())
        Assert.False(connected)
        Assert.Contains("予期せぬエラー", messages.Single())
        ' A failed connect must not leave an empty database file behind.
        Assert.False(IO.File.Exists(path))
    End Sub
End Class
