''' <summary>一覧表, ＣＳＶ出力 and ＦＤチェック, started from the main menu as the user starts them.</summary>
Public Class JobTests

    ''' <summary>
    ''' The name begins with the institution code 46 + 1 + 1234560 set by Settings.
    ''' </summary>
    Private Const CSV_NAME As String = "4611234560-1-0105.CSV"
    ''' <summary>
    ''' The tests rely on the program's "a:" output path landing in this folder, because the files
    ''' are written and read back from here.
    ''' </summary>
    Private ReadOnly floppy As String = IO.Path.Combine(Environment.CurrentDirectory, "a:")

    Private Function MenuWithClaims() As Frm_Menu
        FreshDatabase()
        Settings("2019/06/01")
        ' Two claims are billed in the settings month 2019/06, and the third, billed 2019/05, must
        ' be left out of every job.
        Claim("100000001", "2019/05/01", "2019/06/01")
        Claim("100000002", "2019/04/01", "2019/06/01")
        Claim("100000003", "2019/04/01", "2019/05/01")
        Dim menu As New Frm_Menu
        Assert.Empty(WithDialogs(Sub() menu.Show()))
        Return menu
    End Function

    ''' <summary>Runs ＦＤチェック on the given lines as the floppy's file; returns the messages and the error list.</summary>
    Private Function FdCheck(ByVal menu As Frm_Menu, ByVal lines() As String, ByRef log() As String) As List(Of String)
        ' Nothing means checking the file already on the floppy, for example the one CSV output
        ' just wrote.
        If lines IsNot Nothing Then
            IO.Directory.CreateDirectory(floppy)
            IO.File.WriteAllLines(IO.Path.Combine(floppy, CSV_NAME), lines)
        End If
        Dim logPath = IO.Path.Combine(ProgramFolder, CSV_NAME & "_Error.txt")
        ' The old error list is deleted, so an empty result means this run logged nothing.
        IO.File.Delete(logPath)
        Dim messages = WithDialogs(Sub() menu.Cmd_fdChk.PerformClick())
        log = If(IO.File.Exists(logPath), IO.File.ReadAllLines(logPath), New String() {})
        Return messages
    End Function

    <Fact>
    Public Sub ListReportShowsTheBillingMonthsClaimsOnly()
        Dim menu = MenuWithClaims()
        Dim document As GrapeCity.ActiveReports.Document.SectionDocument = Nothing
        WithDialogs(Sub() menu.Cmd_Report.PerformClick(), onForm:=Sub(f) document = DirectCast(f, frm_Preview).ARDocument)
        ' The preview's first page is read as lines: a title, a month line, two header lines and
        ' then one line per claim.
        Dim lines = document.Pages(0)
        Assert.Equal("一覧表", lines(0))
        Assert.Contains("令和01年06月", lines(1))
        ' Six lines means only the two claims billed in June are listed; 100000003 is billed in
        ' May.
        Assert.Equal(6, lines.Count)
        Assert.Contains("100000001", lines(4))
        ' City code 6 is printed with its name, and the payment is printed with grouping.
        Assert.Contains("伊佐市", lines(4))
        Assert.Contains("3,000", lines(4))
        Assert.Contains("100000002", lines(5))
        menu.Close()
    End Sub

    <Fact>
    Public Sub ListReportWithNoClaimsSaysSo()
        Dim menu = MenuWithClaims()
        gbSess.Execute("DELETE FROM T_データ")
        Dim opened = False
        Dim messages = WithDialogs(Sub() menu.Cmd_Report.PerformClick(), onForm:=Sub(f) opened = True)
        Assert.Equal({"該当データがありません。"}, messages)
        ' With no data the job stops at the message and never opens the preview.
        Assert.False(opened)
        menu.Close()
    End Sub

    <Fact>
    Public Sub CsvOutputWritesAFileTheFdCheckAccepts()
        Dim menu = MenuWithClaims()
        ' 12345 × 3 = 37035 keeps the same ratio as 1000 to 3000, with amounts wide enough to show
        ' any grouping in the file.
        gbSess.Execute("UPDATE T_データ SET total = 12345, payment = 37035 WHERE recipient = '100000001'")
        IO.Directory.CreateDirectory(floppy)
        Dim form As New Frm_Csv
        WithDialogs(Sub() form.Show())
        form.Txt_Path.Text = "a:"
        Dim messages = WithDialogs(Sub() form.Cmd_Out.PerformClick())
        Assert.Contains(CSV_NAME, messages.Last())
        form.Close()
        ' The chosen output folder is saved in the settings row.
        Assert.Equal("a:", Scalar("SELECT path FROM T_設定"))

        Dim lines = IO.File.ReadAllLines(IO.Path.Combine(floppy, CSV_NAME))
        ' The header plus one detail per June claim; 100000001 comes first, so the second detail
        ' line is 100000002.
        Assert.Equal(3, lines.Length)
        Assert.Equal("1,50105,4611234560,1,2,テスト医院", lines(0))
        Assert.Equal("2,4611234560,2,50105,6,1,100000002,鹿児島　太郎,4300401,1,46001,2,3,,1000,3000,43104,,", lines(2))
        ' The trailing empty fields count, so a full detail line splits into 19 parts.
        Assert.Equal(19, lines(1).Split(","c).Length)

        Dim log() As String = Nothing
        messages = FdCheck(menu, Nothing, log)
        Assert.Equal("ＦＤデータにエラーはありませんでした。", messages(1))
        Assert.Empty(log)
        menu.Close()
    End Sub

    <Fact>
    Public Sub CsvOutputNeedsAFolderAndClaims()
        Dim menu = MenuWithClaims()
        Dim form As New Frm_Csv
        WithDialogs(Sub() form.Show())
        form.Txt_Path.Text = ""
        Assert.Contains("出力先は必ず入力してください", WithDialogs(Sub() form.Cmd_Out.PerformClick()).Single())
        gbSess.Execute("DELETE FROM T_データ")
        form.Txt_Path.Text = "a:"
        Assert.Equal({"該当データがありません。"}, WithDialogs(Sub() form.Cmd_Out.PerformClick()))
        form.Close()
        menu.Close()
    End Sub

    <Fact>
    Public Sub FdCheckLogsWrongDetailsUnderTheFileName()
        Dim menu = MenuWithClaims()
        Dim detail = "2,4611234560,2,50105,6,1,{0},鹿児島　太郎,4300401,1,46001,2,{1},,1000,3000,50105,,"
        Dim log() As String = Nothing
        ' The header counts five details. They are one valid line, one with its trailing commas
        ' trimmed (too few fields), one with a changed birthday field and a non-numeric 3000
        ' field, one whose last date field 50106 is after the header's 50105, and one with ratio
        ' 4.
        Dim messages = FdCheck(menu, {"1,50105,4611234560,1,5,テスト医院",
                                      String.Format(detail, "100000001", "3"),
                                      String.Format(detail, "100000002", "3").TrimEnd(","c),
                                      String.Format(detail, "100000004", "3").Replace(",4300401,", ",4300431,").Replace(",3000,", ",abc,"),
                                      String.Format(detail, "100000005", "3").Replace(",50105,,", ",50106,,"),
                                      String.Format(detail, "100000003", "4")}, log)
        Assert.Contains("ＦＤデータにエラーがあります。", messages(1))
        Assert.DoesNotContain(log, Function(l) l.Contains("100000001"))
        ' Each log line starts with the file name and " /エラー/", and the valid line is never
        ' logged.
        Assert.Contains(log, Function(l) l.StartsWith(CSV_NAME & " /エラー/明細の項目数が不足です"))
        Assert.Contains(log, Function(l) l.Contains("/生年月日の年月不正") AndAlso l.Contains("100000004"))
        Assert.Contains(log, Function(l) l.StartsWith(CSV_NAME & " /エラー/実診療年月が未来年月"))
        Assert.Contains(log, Function(l) l.StartsWith(CSV_NAME & " /エラー/割合値不正"))
        menu.Close()
    End Sub

    <Fact>
    Public Sub FdCheckTestsTheInstitutionNumbersCheckDigit()
        Dim menu = MenuWithClaims()
        Dim log() As String = Nothing
        ' A header count that is no number stops the check; the next check still opens the file.
        Assert.Contains("予期せぬエラー", FdCheck(menu, {"1,50105,4611234560,1,X,テスト医院"}, log)(1))
        ' The last digit is changed from 0 to 7, so the institution number's check digit fails;
        ' with count 0 there are no details to check.
        FdCheck(menu, {"1,50105,4611234567,1,0,テスト医院"}, log)
        Assert.Contains(log, Function(l) l.Contains("★★★医療機関番号の番号不正"))
        FdCheck(menu, {"1,50105,4611234560,1,0,テスト医院"}, log)
        Assert.Empty(log)
        menu.Close()
    End Sub
End Class
