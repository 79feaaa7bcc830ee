Option Strict On
Imports System.Runtime.CompilerServices
Imports System.Text.RegularExpressions

Namespace Global.JalviTor.Common.DateMethod

    ''' <summary>
    ''' Japanese-era (和暦) dates. The era digit and the two-character name are those of T_元号:
    ''' 1 明治, 2 大正, 3 昭和, 4 平成, 5 令和.
    ''' </summary>
    Public Module DateMethod

        ''' <summary>YearMonth: "GYYMM" (2007/03 → "41903"); GyyMMdd: "GYYMMDD" (1930/11/08 → "3051108").</summary>
        Public Enum WarekiNumberStringType
            YearMonth
            GyyMMdd
        End Enum

        ''' <summary>YearMonth: "平成19年03月".</summary>
        Public Enum WarekiKanjiType
            YearMonth
        End Enum

        Private ReadOnly EraNames() As String = {"明治", "大正", "昭和", "平成", "令和"}
        Private ReadOnly EraStarts() As Date = {#9/8/1868#, #7/30/1912#, #12/25/1926#, #1/8/1989#, #5/1/2019#}

        ''' <summary>The era number (1 to 5) of a date and the year within that era.</summary>
        Private Function EraOf(ByVal value As Date, ByRef year As Integer) As Integer
            For era = EraStarts.Length To 1 Step -1
                If value >= EraStarts(era - 1) Then
                    year = value.Year - EraStarts(era - 1).Year + 1
                    Return era
                End If
            Next
            Throw New ArgumentOutOfRangeException(NameOf(value), "明治より前の日付は和暦にできません。")
        End Function

        Private Function ToEraDate(ByVal era As Integer, ByVal year As Integer, ByVal month As Integer, ByVal day As Integer) As Date?
            If era < 1 OrElse era > EraStarts.Length OrElse year < 1 OrElse month < 1 OrElse month > 12 Then Return Nothing
            Dim westernYear = EraStarts(era - 1).Year + year - 1
            If day < 1 OrElse day > Date.DaysInMonth(westernYear, month) Then Return Nothing
            Return New Date(westernYear, month, day)
        End Function

        ''' <summary>A Date or date text as "GYYMM" or "GYYMMDD".</summary>
        Public Function DateTimeToWarekiNumberString(ByVal value As Object, ByVal type As WarekiNumberStringType) As String
            Dim d = CDate(value)
            Dim year As Integer
            Dim era = EraOf(d, year)
            Dim text = era.ToString() & year.ToString("00") & d.Month.ToString("00")
            If type = WarekiNumberStringType.GyyMMdd Then text &= d.Day.ToString("00")
            Return text
        End Function

        ''' <summary>A Date as "平成19年03月"; Null or Nothing gives "".</summary>
        Public Function DateTimeToWarekiKanji(ByVal value As Object, ByVal type As WarekiKanjiType) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            Dim d = CDate(value)
            Dim year As Integer
            Dim era = EraOf(d, year)
            Return EraNames(era - 1) & year.ToString("00") & "年" & d.Month.ToString("00") & "月"
        End Function

        ''' <summary>"GYYMM" as the first day of that month; text that is no such month raises an error.</summary>
        Public Function WarekiNumberStringToDateTime(ByVal text As String) As Date
            Dim d = WarekiNumberStringToDateTimeNullable(text)
            If Not d.HasValue Then Throw New FormatException("和暦の年月ではありません: " & text)
            Return d.Value
        End Function

        ''' <summary>"GYYMM" or "GYYMMDD" as a date; Nothing when the text is no such date.</summary>
        Public Function WarekiNumberStringToDateTimeNullable(ByVal text As String) As Date?
            If text Is Nothing OrElse Not Regex.IsMatch(text, "^\d{5}(\d{2})?$") Then Return Nothing
            Dim day = If(text.Length = 7, CInt(text.Substring(5, 2)), 1)
            Return ToEraDate(CInt(text.Substring(0, 1)), CInt(text.Substring(1, 2)), CInt(text.Substring(3, 2)), day)
        End Function

        ''' <summary>"令和01年05月01日" as a date; DateTime.MinValue when the text is no date.</summary>
        <Extension()>
        Public Function WarekiKanjiggyyMMddToDateTime(ByVal text As String) As Date
            Dim m = Regex.Match(If(text, "").Trim(), "^(\S{2})(\d{1,2})年(\d{1,2})月(\d{1,2})日$")
            If Not m.Success Then Return Date.MinValue
            Dim d = ToEraDate(Array.IndexOf(EraNames, m.Groups(1).Value) + 1, CInt(m.Groups(2).Value), CInt(m.Groups(3).Value), CInt(m.Groups(4).Value))
            Return If(d.HasValue, d.Value, Date.MinValue)
        End Function

        ''' <summary>20070301 → 2007/03/01.</summary>
        Public Function DateNumberToDateTime(ByVal yyyymmdd As Long) As Date
            Return New Date(CInt(yyyymmdd \ 10000), CInt(yyyymmdd \ 100 Mod 100), CInt(yyyymmdd Mod 100))
        End Function
    End Module

End Namespace
