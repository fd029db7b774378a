''' <summary>
''' Checks DF's text helpers against fixed inputs: every listed DateFormat member is checked against
''' one fixed moment, and the file also covers weekday names, phone and business-number formatting,
''' resident-number and email checks, comma and base conversions, the DF_TESTER stopwatch and
''' DF_FILE_INFO file queries. The AM/PM parts of the expected text are built with
''' dt.ToString("tt"), so those expectations follow the current culture. Each date case joins the
''' member name to the value being compared, so a failure names the format that broke.
''' </summary>
Public Class DfFormatTests
    <Fact>
    Public Sub EachDateFormatMemberGivesItsText()
        Dim dt As New Date(2013, 4, 15, 14, 5, 9)
        Dim expected As New Dictionary(Of DF.DateFormat, String) From {
            {DF.DateFormat.yyMMdd, "13-04-15"},
            {DF.DateFormat.yyMMddtthhmm, "13-04-15 " & dt.ToString("tt") & " 02:05"},
            {DF.DateFormat.tthhmm, dt.ToString("tt") & " 02:05"},
            {DF.DateFormat.MMddHHmm, "04/15 14:05"},
            {DF.DateFormat.HHmm, "14:05"},
            {DF.DateFormat.yyyyMMdd, "2013-04-15"},
            {DF.DateFormat.MMdd, "04-15"},
            {DF.DateFormat.MMddHHmmss, "04/15 14:05:09"},
            {DF.DateFormat.YMD, "20130415"},
            {DF.DateFormat.HHmmss, "14:05:09"},
            {DF.DateFormat.YYYYMM, "2013년 04월"},
            {DF.DateFormat.mmss, "05:09"},
            {DF.DateFormat.yyMMddHHmm, "13-04-15 14:05"},
            {DF.DateFormat.yyyyMMddHHmm, "2013-04-15 14:05"},
            {DF.DateFormat.yyyyMMddHHmmss, "2013-04-15 14:05:09"},
            {DF.DateFormat.yyyyMMdd_dw, "13-04-15(월)"},
            {DF.DateFormat.MMdd_dw, "04-15(월)"},
            {DF.DateFormat.History, "13.04.15"}}
        For Each kv In expected
            Assert.Equal(kv.Key.ToString & "=" & kv.Value, kv.Key.ToString & "=" & DF.fnFormatDate(dt, kv.Key))
        Next
        Assert.Equal("2013-04-15", DF.fnFormatDate(dt))
        ' History gives 오늘 for the current moment. For other days it uses the two-digit year,
        ' month and day with dots, as in the table above.
        Assert.Equal("오늘", DF.fnFormatDate(Now, DF.DateFormat.History))
    End Sub

    <Fact>
    Public Sub LongWeekdayFormatsGiveFullNames()
        Dim dt As New Date(2013, 4, 15)
        Assert.Equal("월요일", DF.fnFormatDateWeekday(dt, DF.FormatWeek.KorLong))
        Assert.Equal("Monday", DF.fnFormatDateWeekday(dt, DF.FormatWeek.EngLong))
        Assert.Equal("Mon", DF.fnFormatDateWeekday(dt, DF.FormatWeek.Eng))
    End Sub

    <Fact>
    Public Sub PhoneBusinessNumberAndNumberTextRules()
        Assert.Equal("010-1234-5678", DF.fnFormatPhoneNumber("01012345678"))
        Assert.Equal("02-123-4567", DF.fnFormatPhoneNumber("021234567"))
        ' The two extra flags mask the middle four digits while keeping the hyphen layout.
        Assert.Equal("010-****-5678", DF.fnFormatPhoneNumber("01012345678", True, True))
        Assert.Equal("123-45-67890", DF.fnFormatCompanyNO("1234567890"))
        Assert.True(DF.fnValidJumin("900101-1234568"))
        ' The two resident numbers differ only in their final check digit, so that digit alone
        ' decides validity.
        Assert.False(DF.fnValidJumin("900101-1234567"))
        Assert.True(DF.fnValidEmail("hong@example.com"))
        Assert.False(DF.fnValidEmail("hong@"))
        Assert.Equal("1,234,567", DF.fnFormatComma("1234567"))
        Assert.Equal(10, DF.fnConvertNumber2to10("1010"))
        Assert.Equal("1010", DF.fnConvertNumber10to2("10"))
        Assert.Equal(255L, DF.fnConvertNumber16to10("FF"))
        Assert.Equal("FF", DF.fnConvertNumber10to16("255").ToUpper)
    End Sub

    <Fact>
    Public Sub StopwatchAndFileInfo()
        Dim sw As New DF_TESTER
        Threading.Thread.Sleep(60)
        sw.fnSetPoint("중간")
        ' The sleep is 60 ms while the bound is 50 ms, which leaves room for timer resolution.
        Assert.True(sw.fnGetTotalMilliseconds >= 50)
        Assert.Contains("중간", sw.fnGetReportText)
        Dim strFile = IO.Path.Combine(IO.Path.GetTempPath, "todaydo-info.txt")
        IO.File.WriteAllText(strFile, "12345")
        Assert.Equal("todaydo-info.txt", DF_FILE_INFO.fnFileName("C:\temp\todaydo-info.txt"))
        Assert.Equal("txt", DF_FILE_INFO.fnFileType(strFile))
        ' Five ASCII characters were written, so the size in bytes is 5.
        Assert.Equal(5, DF_FILE_INFO.fnFileSize(strFile))
        Assert.Equal(IO.File.GetLastWriteTime(strFile), DF_FILE_INFO.fnFileLastWriteTime(strFile))
    End Sub
End Class
