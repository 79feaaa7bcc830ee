''' <summary>The program's start: Mod_Main.Main's database steps and the main menu's load.</summary>
Public Class StartTests

    <Fact>
    Public Sub FreshDatabaseOpensAndTheMenuLoadsWithItsTwoWarnings()
        FreshDatabase()
        Dim rs = gbSess.OpenRecordset("SELECT * FROM T_基本", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Assert.NotEqual(7, rs.Fields.Count)

        Dim menu As New Frm_Menu
        Dim messages = WithDialogs(Sub() menu.Show())
        Assert.Equal(2, messages.Count)
        Assert.Contains("請求月を設定してください", messages(0))
        Assert.Contains("項目を設定してください", messages(1))
        Assert.Equal(5, CInt(Scalar("SELECT count(*) FROM T_元号")))
        menu.Close()
        Assert.Null(gbSess)
    End Sub
End Class
