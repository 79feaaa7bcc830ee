Imports JalviTor.Common.DateMethod

''' <summary>The rules the jobs rest on: VB6 Format, era dates, the check digit and the entry checks.</summary>
Public Class RuleTests

    <Fact>
    Public Sub FormatTreatsNumericTextAsItsNumber()
        ' A number held as text is formatted as that number: "5" padded by "00" gives "05", and
        ' "1.10" under "#.0" rounds to one decimal, "1.1".
        Assert.Equal("05", VB6.Format("5", "00"))
        Assert.Equal("0000123", VB6.Format("123", "0000000"))
        Assert.Equal("3.0", VB6.Format("3", "#.0"))
        Assert.Equal("1.1", VB6.Format("1.10", "#.0"))
        Assert.Equal("1,234", VB6.Format("1234", "#,###,###,###"))
        ' The comma in the input "1,234567" is dropped before grouping, so the digits 1234567 come
        ' back regrouped as "1,234,567".
        Assert.Equal("1,234,567", VB6.Format("1,234567", "###,###,###"))
        ' Empty text stays empty and non-numeric text comes back unchanged, not zero-padded.
        Assert.Equal("", VB6.Format("", "00"))
        Assert.Equal("abc", VB6.Format("abc", "00000"))
    End Sub

    <Fact>
    Public Sub FormatDatesAndAlignsText()
        Assert.Equal("2019/05/01", VB6.Format(#5/1/2019 1:02:03 PM#, "yyyy/mm/dd"))
        ' Text that reads as a date is parsed first, and upper-case YYYY/MM behaves like the
        ' lower-case codes.
        Assert.Equal("2007/04", VB6.Format("2007/4", "YYYY/MM"))
        ' hh is the 24-hour clock, so 1:02:03 PM gives 13, and nn is minutes.
        Assert.Equal("190501130203", VB6.Format(#5/1/2019 1:02:03 PM#, "yymmddhhnnss"))
        ' Each @ holds one character and fills from the right by default; a leading ! makes the
        ' text fill from the left.
        Assert.Equal("  ab", VB6.Format("ab", "@@@@"))
        Assert.Equal("ab  ", VB6.Format("ab", "!@@@@"))
    End Sub

    <Fact>
    Public Sub EraDatesConvertBothWays()
        ' 2007/03/01 becomes era digit 4, era year 19 and month 03, giving "41903".
        Assert.Equal("41903", DateMethod.DateTimeToWarekiNumberString(#3/1/2007#, DateMethod.WarekiNumberStringType.YearMonth))
        Assert.Equal("3051108", DateMethod.DateTimeToWarekiNumberString("1930/11/08", DateMethod.WarekiNumberStringType.GyyMMdd))
        Assert.Equal("平成19年03月", DateMethod.DateTimeToWarekiKanji(#3/1/2007#, DateMethod.WarekiKanjiType.YearMonth))
        ' DBNull yields an empty string, not an exception.
        Assert.Equal("", DateMethod.DateTimeToWarekiKanji(DBNull.Value, DateMethod.WarekiKanjiType.YearMonth))
        ' A five-digit value has no day part, so era 5, year 01, month 05 maps to the first of May
        ' 2019.
        Assert.Equal(#5/1/2019#, DateMethod.WarekiNumberStringToDateTime("50105"))
        Assert.Equal(#11/8/1930#, DateMethod.WarekiNumberStringToDateTimeNullable("3051108").Value)
        Assert.Equal(#5/1/2019#, "令和01年05月01日".WarekiKanjiggyyMMddToDateTime())
        Assert.Equal(#3/1/2007#, DateMethod.DateNumberToDateTime(20070301L))
    End Sub

    <Fact>
    Public Sub EraBoundaries()
        ' 1989/01/07 is the last day of era 3 (year 64), and the next day starts era 4 at year 01.
        Assert.Equal("36401", DateMethod.DateTimeToWarekiNumberString(#1/7/1989#, DateMethod.WarekiNumberStringType.YearMonth))
        Assert.Equal("40101", DateMethod.DateTimeToWarekiNumberString(#1/8/1989#, DateMethod.WarekiNumberStringType.YearMonth))
        Assert.Equal("平成31年04月", DateMethod.DateTimeToWarekiKanji(#4/30/2019#, DateMethod.WarekiKanjiType.YearMonth))
        Assert.Equal("令和01年05月", DateMethod.DateTimeToWarekiKanji(#5/1/2019#, DateMethod.WarekiKanjiType.YearMonth))
    End Sub

    <Fact>
    Public Sub InvalidEraTextIsNoDate()
        ' Each value fails for a different reason: an era digit with no era, month 13, day 32 and
        ' a letter among the digits.
        Assert.False(DateMethod.WarekiNumberStringToDateTimeNullable("60105").HasValue)
        Assert.False(DateMethod.WarekiNumberStringToDateTimeNullable("50113").HasValue)
        Assert.False(DateMethod.WarekiNumberStringToDateTimeNullable("5010532").HasValue)
        Assert.False(DateMethod.WarekiNumberStringToDateTimeNullable("5a105").HasValue)
        ' Kanji text with an impossible day, or with no day, returns DateTime.MinValue rather than
        ' throwing.
        Assert.Equal(DateTime.MinValue, "令和01年02月30日".WarekiKanjiggyyMMddToDateTime())
        Assert.Equal(DateTime.MinValue, "令和01年05月".WarekiKanjiggyyMMddToDateTime())
    End Sub

    <Fact>
    Public Sub CheckDigit()
        ' These digit strings and their expected check digits pin the algorithm; a change to it
        ' must keep both results.
        Assert.Equal("4", lofncCheckDigit("1234567"))
        Assert.Equal("0", lofncCheckDigit("46100123456"))
    End Sub

    <Fact>
    Public Sub FullWidthNameCheck()
        ' Only full-width characters pass: the full-width space is accepted, while a half-width
        ' space or half-width katakana fails the check.
        Assert.True(losubChkZenkaku("鹿児島　太郎"))
        Assert.False(losubChkZenkaku("鹿児島 太郎"))
        Assert.False(losubChkZenkaku("ｶｺﾞｼﾏ"))
    End Sub

    <Fact>
    Public Sub TotalPointsTakeNoEleventhDigitWhateverThePaymentHolds()
        Dim form As New Frm_Entry
        ' The total already holds ten digits, so the typed "5" would be an eleventh.
        form.Txt_Total.Text = "1234567890"
        ' The payment's comma-formatted text must not change how many digits the total may hold.
        form.Txt_Payment.Text = "1,000"
        Dim key As New KeyPressEventArgs("5"c)
        ' The handler is non-public, so it is called by reflection with the text box as the
        ' sender.
        form.GetType().GetMethod("Txt_Total_KeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {form.Txt_Total, key})
        ' Handled set to True means the keystroke is swallowed.
        Assert.True(key.Handled)
    End Sub
End Class
