''' <summary>The program's start: Mod_Main.Main's database steps and the main menu's load.</summary>
Public Class StartTests

    <Fact>
    Public Sub FreshDatabaseOpensAndTheMenuLoadsWithItsTwoWarnings()
        FreshDatabase()
        Dim rs = gbSess.OpenRecordset("SELECT * FROM T_基本", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' A fresh database must not have the old seven-column layout of T_基本.
        Assert.NotEqual(7, rs.Fields.Count)

        Dim menu As New Frm_Menu
        ' Loading the menu warns twice, once about the billing month and once about the items,
        ' because a fresh database has neither set.
        Dim messages = WithDialogs(Sub() menu.Show())
        Assert.Equal(2, messages.Count)
        Assert.Contains("請求月を設定してください", messages(0))
        Assert.Contains("項目を設定してください", messages(1))
        Assert.Equal(5, CInt(Scalar("SELECT count(*) FROM T_元号")))
        menu.Close()
        ' Closing the menu disconnects and clears the shared session.
        Assert.Null(gbSess)
    End Sub

    <Fact>
    Public Sub AnOldDatabaseIsReplacedAndItsSettingsAndChildrenCarriedOver()
        FreshDatabase()
        ' The connection is closed first so that the database file can be copied and rewritten.
        lofncDisConnect()
        Dim folder = ProgramFolder
        ' The current fresh file becomes the _NEW database that the upgrade swaps in.
        IO.File.Copy(IO.Path.Combine(folder, "Medic_ins.mdb"), IO.Path.Combine(folder, "Medic_ins_NEW.mdb"), True)
        ' The live file is rewritten through SQLite into the old layout, with one child row and
        ' old settings at Ver 1.0.
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & IO.Path.Combine(folder, "Medic_ins.mdb") & ";Version=3;")
            conn.Open()
            Using cmd = conn.CreateCommand()
                cmd.CommandText = "DROP TABLE T_基本; CREATE TABLE T_基本 (code TEXT, recipient TEXT, name TEXT, birthday DATETIME, n_insurance INTEGER, n_insurance_no TEXT, n_ratio INTEGER);" &
                    "INSERT INTO T_基本 VALUES ('6', '000000019', '鹿児島　太郎', '2018/04/01', 1, '46001', 3);" &
                    "UPDATE T_設定 SET no = '1234560', path = 'a:', request = '2019/06/01', Ver = 1.0;"
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Assert.True(lofncConnectDB())
        Assert.Equal(7, gbSess.OpenRecordset("SELECT * FROM T_基本", DAO.RecordsetTypeEnum.dbOpenSnapshot).Fields.Count)

        ' The upgrade moves data into the nine-column table and keeps one settings row with its
        ' path. It raises Ver to 1.1 and keeps the previous file as _OLD.
        Assert.True(lofncMdbUpdate())
        Dim rs = gbSess.OpenRecordset("SELECT * FROM T_基本", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Assert.Equal(9, rs.Fields.Count)
        Assert.Equal("鹿児島　太郎", rs.Fields("name").Value)
        Assert.Equal(#4/1/2018#, rs.Fields("birthday").Value)
        rs = gbSess.OpenRecordset("SELECT * FROM T_設定", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Assert.Equal(1, rs.RecordCount)
        Assert.Equal("a:", rs.Fields("path").Value)
        Assert.Equal(1.1, CDbl(rs.Fields("Ver").Value))
        Assert.True(IO.File.Exists(IO.Path.Combine(folder, "Medic_ins_OLD.mdb")))
    End Sub
End Class
