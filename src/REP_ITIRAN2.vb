Option Strict Off
Option Explicit On

Imports JalviTor.Common.DateMethod
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document

''' <summary>
''' 一覧表: the billing month's claims. When run, it reads the rows of gbSQL (the list query that
''' Frm_Menu.losubPrint builds) through gbSess and lays out one line per row.
''' </summary>
Friend Class REP_ITIRAN2
    Inherits SectionReport

    ''' <summary>
    ''' Each AddLine call gets this as the page length, so a page holds at most 40 lines; the four
    ''' heading lines are added once, before the rows, and are not repeated on later pages.
    ''' </summary>
    Private Const COM_LINES As Integer = 40         '1ページの行数

    Protected Overrides Sub LayoutReport(ByVal document As SectionDocument)
        Dim wkRecord As DAO.Recordset
        Dim wkLine As String

        document.AddLine("一覧表", COM_LINES)
        ' gbRequest must convert with CDate; the billing month is shown in Japanese era form as
        ' year and month only.
        document.AddLine("請求月：" & DateMethod.DateTimeToWarekiKanji(CDate(gbRequest), DateMethod.WarekiKanjiType.YearMonth), COM_LINES)
        document.AddLine("", COM_LINES)
        document.AddLine(String.Join(" ", {"氏名", "生年月日", "市町村", "受給NO", "保険", "保険番号", "入外", "割合", "実診療年月", "合計点数", "自己負担額", "診療科", "公費1", "公費2"}), COM_LINES)

        ' gbSQL must return every column named below, since each Fields lookup here is by name.
        wkRecord = gbSess.OpenRecordset(gbSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)
        With wkRecord
            Do While .EOF = False
                wkLine = ""
                ' Appending an empty string turns a Null into text, and the ! with ten @
                ' placeholders fills from the left and pads with spaces, so the next column starts
                ' at the same place.
                wkLine = wkLine & VB6.Format(.Fields("氏名").Value & "", "!@@@@@@@@@@") & " "
                If IsDBNull(.Fields("生年月日").Value) Then
                    wkLine = wkLine & Space(16) & " "
                Else
                    wkLine = wkLine & DateMethod.DateTimeToWarekiKanji(.Fields("生年月日").Value, DateMethod.WarekiKanjiType.YearMonth) & VB6.Format(.Fields("生年月日").Value, "dd") & "日 "
                End If
                wkLine = wkLine & VB6.Format(.Fields("市町村").Value & "", "!@@@@@@") & " "
                wkLine = wkLine & VB6.Format(.Fields("受給NO").Value & "", "!@@@@@@@@@") & " "
                wkLine = wkLine & VB6.Format(.Fields("保険").Value & "", "!@@@@") & " "
                wkLine = wkLine & VB6.Format(.Fields("保険番号").Value & "", "!@@@@@@@@") & " "
                wkLine = wkLine & VB6.Format(.Fields("入外").Value & "", "!@@@") & " "
                wkLine = wkLine & VB6.Format(.Fields("割合").Value & "", "!@@@") & " "
                wkLine = wkLine & DateMethod.DateTimeToWarekiKanji(.Fields("実診療年月").Value, DateMethod.WarekiKanjiType.YearMonth) & " "
                ' The inner Format adds thousands separators and the outer one, without !,
                ' right-aligns the result in 13 characters; for example 12345 becomes 12,345 after
                ' seven spaces.
                wkLine = wkLine & VB6.Format(VB6.Format(.Fields("合計点数").Value, "#,###,###,###"), "@@@@@@@@@@@@@") & " "
                wkLine = wkLine & VB6.Format(VB6.Format(.Fields("自己負担額").Value, "#,###,###,###"), "@@@@@@@@@@@@@") & " "
                wkLine = wkLine & VB6.Format(.Fields("診療科").Value & "", "!@@@@@@") & " "
                wkLine = wkLine & VB6.Format(.Fields("公費1").Value & "", "!@@@") & " "
                ' The last column is not padded because nothing follows it.
                wkLine = wkLine & .Fields("公費2").Value & ""
                document.AddLine(wkLine, COM_LINES)
                .MoveNext()
            Loop
            .Close()
        End With
        wkRecord = Nothing
    End Sub
End Class
