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
        Assert.Equal("오늘", DF.fnFormatDate(Now, DF.DateFormat.History))
    End Sub

    <Fact>
    Public Sub LongWeekdayFormatsGiveFullNames()
        Dim dt As New Date(2013, 4, 15)
        Assert.Equal("월요일", DF.fnFormatDateWeekday(dt, DF.FormatWeek.KorLong))
        Assert.Equal("Monday", DF.fnFormatDateWeekday(dt, DF.FormatWeek.EngLong))
        Assert.Equal("Mon", DF.fnFormatDateWeekday(dt, DF.FormatWeek.Eng))
    End Sub
End Class
