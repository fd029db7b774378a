' Converts dates between the Gregorian and Korean lunisolar calendars, names fixed-date Korean
' holidays, reformats typed birth-date digits, computes count-from-one ages, reduces a date to its
' time of day and tests whether a day is someone's solar or lunar birthday. String conversions go
' through fnGetDateChange, which parses with CDate and hands off to fnGetSun2Moon or
' fnGetMoon2Sun, both thin wrappers over fnFormatDateSunMoon and its KoreanLunisolarCalendar.
' Lunar dates travel as ordinary Date values whose year, month and day fields hold the lunar
' numbers, with the leap-month flag dropped. The lunar birthday check depends on fnGetSol2Lun
' returning yyyy-MM-dd text. The string conversions return an empty string on failure, while the
' holiday, reformatting and birthday methods rethrow errors wrapped with a "DF_DATE:" method tag.
Option Explicit On

Imports System.Globalization

Public Module DF_DATE

    ''' <summary>
    ''' [입력:음력][정보:양력변환][출력:양력]
    ''' </summary>
    ''' <param name="LunarDate">음력 YYYY-MM-DD</param>
    ''' <returns>변환년월일문자 ""</returns>
    Public Function fnGetLun2Sol(ByVal LunarDate As String) As String
        ' An empty solar argument makes fnGetDateChange take the lunar branch, so the result is
        ' the Gregorian date as yyyy-MM-dd, or an empty string if parsing or conversion fails.
        Return fnGetDateChange(LunarDate, "")
    End Function
    ''' <summary>
    ''' [입력:양력][정보:음력변환][출력:음력]
    ''' </summary>
    ''' <param name="SolarDate">양력 Date</param>
    ''' <returns>변환년월일문자 ""</returns>
    Public Function fnGetSol2Lun(ByVal SolarDate As Date) As String
        ' The date is formatted with DF.fnFormatDate and then goes through the same CDate parse as
        ' the string overload, so that text must be something CDate accepts.
        Return fnGetDateChange("", DF.fnFormatDate(SolarDate, DF.DateFormat.yyyyMMdd))
    End Function
    ''' <summary>
    ''' [입력:양력][정보:음력변환][출력:음력]
    ''' </summary>
    ''' <param name="SolarDate">양력 YYYY-MM-DD</param>
    ''' <returns>변환년월일문자 ""</returns>
    Public Function fnGetSol2Lun(ByVal SolarDate As String) As String
        Return fnGetDateChange("", SolarDate)
    End Function

    ''' <summary>
    ''' [입력:양력/음력][정보:음력변환][출력:양력/음력]
    ''' </summary>
    ''' <param name="LunarDate">음력 YYYY-MM-DD</param>
    ''' <param name="SolarDate">양력 YYYY-MM-DD</param>
    ''' <returns>변환년월일문자 ""</returns>
    Private Function fnGetDateChange(ByVal LunarDate As String, ByVal SolarDate As String) As String
        ' Stays empty when both inputs are empty or when anything below throws, because the Catch
        ' discards the error.
        Dim strChange As String = ""
        Try
            ' Lunar input wins when both strings are filled; a Nothing argument throws on .Length
            ' inside the Try and so also ends as an empty result.
            If LunarDate.Length > 0 Then
                strChange = fnGetMoon2Sun(CDate(LunarDate)).ToString("yyyy-MM-dd")
            ElseIf SolarDate.Length > 0 Then
                ' CDate parses with the current culture's rules, and the "yyyy-MM-dd" custom
                ' format writes the hyphens literally, which fnBirthDayTF relies on when it splits
                ' this result on "-".
                strChange = fnGetSun2Moon(CDate(SolarDate)).ToString("yyyy-MM-dd")
            End If
        Catch ex As Exception
        End Try
        Return strChange

    End Function
    ''' <summary>
    ''' [입력:양력][정보:음력변환][출력:음력]
    ''' </summary>
    ''' <param name="dtDate">양력 YYYY-MM-DD</param>
    ''' <returns>변환년월일 YYYY-MM-DD</returns>
    Public Function fnGetSun2Moon(ByVal dtDate As Date) As Date
        Return fnFormatDateSunMoon(dtDate, True)
    End Function

    ''' <summary>
    ''' [입력:음력][정보:양력변환][출력:양력]
    ''' </summary>
    ''' <param name="dtDate">음력 YYYY-MM-DD</param>
    ''' <returns>변환년월일 YYYY-MM-DD</returns>
    Public Function fnGetMoon2Sun(ByVal dtDate As Date) As Date
        Return fnFormatDateSunMoon(dtDate, False)
    End Function

    ''' <summary>
    ''' [입력:양력/음력][정보:양력음력변환][출력:음력/양력]
    ''' </summary>
    ''' <param name="dtDate">YYYY-MM-DD</param>
    ''' <returns>변환년월일</returns>
    Private Function fnFormatDateSunMoon(ByVal dtDate As Date, ByVal blnSunTF As Boolean) As Date
        ' blnSunTF True reads a Gregorian date and returns its lunar numbers; False reads lunar
        ' numbers stored in dtDate and returns the Gregorian date, both through this one calendar
        ' instance.
        Dim cn As New KoreanLunisolarCalendar
        Dim blnLunar As Boolean
        Dim intYear As Integer
        Dim intMonth As Integer
        Dim intDay As Integer
        Dim intLeapMonth As Integer
        Dim ResultDate As Date

        Select Case blnSunTF
            Case True
                ' GetMonth numbers the months 1 to 13 in a leap year, giving the leap month its
                ' own slot, so the month is shifted back to the familiar 1-12 numbering below.
                intYear = cn.GetYear(dtDate)
                intMonth = cn.GetMonth(dtDate)
                intDay = cn.GetDayOfMonth(dtDate)

                ' In KoreanCalendar, the number of months in the current year are 12 + leap month(s).
                If cn.GetMonthsInYear(intYear) > 12 Then
                    ' Determine whether this year has a leap month or not.
                    intLeapMonth = cn.GetLeapMonth(intYear)

                    ' If current month is the leap month, use the number of the month it follows.
                    blnLunar = cn.IsLeapMonth(intYear, intMonth)
                    If blnLunar Then
                        intMonth -= 1
                    Else
                        ' Modify month number in regular month with current month is larger than leap month. 
                        If intMonth > intLeapMonth Then
                            ' Example: if GetLeapMonth returns 5 (the leap month following month
                            ' 4), slot 5 becomes 4 and slot 7 becomes 6, while slots 1 to 4 stay
                            ' as they are.
                            intMonth -= 1
                        End If
                    End If
                End If

                ' Builds a Gregorian Date from the lunar numbers; a lunar day that has no
                ' Gregorian counterpart in that month, such as day 30 of month 2, makes CDate
                ' throw, and callers going through fnGetDateChange then get an empty string.
                ResultDate = CDate(intYear & "-" & intMonth & "-" & intDay)
            Case Else
                ' The input carries no leap flag, so the lunar month is treated as a regular
                ' month.
                blnLunar = False
                intYear = dtDate.Year
                intMonth = dtDate.Month
                intDay = dtDate.Day

                ' In KoreanCalendar, the number of months in the current year are 12 + leap month(s).
                If cn.GetMonthsInYear(intYear) > 12 Then
                    ' Determine whether this year has a leap month or not.
                    intLeapMonth = cn.GetLeapMonth(intYear)

                    ' If current month is the leap month, use the number of the leap month.
                    If blnLunar Then
                        intMonth += 1
                    Else
                        ' Modify month number in regular month with current month is larger than leap month. 
                        If intMonth > intLeapMonth - 1 Then
                            ' The test amounts to intMonth >= leap slot: with leap slot 5, lunar
                            ' month 4 stays slot 4 and lunar month 5 moves to slot 6, so the leap
                            ' month itself is never chosen.
                            intMonth += 1
                        End If
                    End If
                End If

                ' ToDateTime throws if the slot or the day does not exist in that lunar year.
                ResultDate = cn.ToDateTime(intYear, intMonth, intDay, 0, 0, 0, 0)

        End Select

        Return ResultDate

    End Function
    ''' <summary>
    ''' [입력:Date][정보:휴일확인][출력:휴문자]
    ''' </summary>
    ''' <param name="FeteDate">Date</param>
    ''' <returns>휴문자 ""</returns>
    Public Function fnGetHoliday(ByVal FeteDate As Date) As String
        ' Includes the B list and skips the database lookup.
        Return fnGetHoliday(FeteDate, False, False)
    End Function
    ''' <summary>
    ''' [입력:Date][정보:휴일확인][출력:휴문자]
    ''' </summary>
    ''' <param name="FeteDate">Date</param>
    ''' <returns>휴문자 ""</returns>
    ''' <remarks> blnBankHolidayTF {False:추가휴일 포함 / True:국경일 Only}</remarks>
    Public Function fnGetHoliday(ByVal FeteDate As Date, ByVal blnBankHolidayTF As Boolean) As String
        ' Never consults the database.
        Return fnGetHoliday(FeteDate, blnBankHolidayTF, False)
    End Function
    ''' <summary>
    ''' [입력:Date][정보:휴일확인][출력:휴문자]
    ''' </summary>
    ''' <param name="FeteDate">Date</param>
    ''' <returns>휴문자 ""</returns>
    ''' <remarks> BlankTF是 { 'R' - 국경일 / 'B' - 추가휴일}</remarks>
    Public Function fnGetHoliday(ByVal FeteDate As Date, ByVal blnBankHolidayTF As Boolean, ByVal blnDbSearchTF As Boolean) As String
        Dim strMonSun As String = ""
        Dim strResult As String = ""
        Try
            '변수
            strMonSun = FeteDate.ToString("MM-dd")
            ' Only month and day are matched, so each holiday recurs every year and lunar-calendar
            ' holidays are not found by this table.
            Select Case strMonSun
                Case "01-01"
                    ' The leading R marks the first list and B the second, so callers strip the
                    ' first character to show the name; e.g. a 5 May date yields "R어린이날".
                    strResult = "R신정"
                Case "03-01"
                    strResult = "R삼일절"
                Case "05-01"
                    strResult = "R근로자의날"
                Case "05-05"
                    strResult = "R어린이날"
                Case "06-06"
                    strResult = "R현충일"
                Case "08-15"
                    strResult = "R광복절"
                Case "10-03"
                    strResult = "R개천절"
                Case "12-25"
                    strResult = "R크리스마스"
                Case Else
                    strResult = ""
            End Select

            ' The B list is consulted only when blnBankHolidayTF is False and no R holiday
            ' matched, so an R match always takes precedence.
            If (blnBankHolidayTF = False And strResult.Length = 0) Then

                Select Case strMonSun
                    Case "04-05"
                        strResult = "B식목일"
                    Case "05-08"
                        strResult = "B어버이날"
                    Case "05-15"
                        strResult = "B스승의날"
                    Case "07-17"
                        strResult = "B제헌절"
                    Case "10-01"
                        strResult = "B국군의날"
                    Case "10-09"
                        strResult = "B한글날"
                    Case Else
                        strResult = ""
                End Select

            End If

            ' The database lookup runs only as a last resort, when requested and when no fixed
            ' holiday matched.
            If blnDbSearchTF = True Then
                If strResult.Length = 0 Then
                    strResult = fnGetHoliday_FromDB(FeteDate, blnBankHolidayTF)
                End If
            End If

        Catch ex As Exception
            ' Prepends the method tag to the original message and keeps the original as
            ' InnerException; the same pattern recurs in the methods below.
            Throw New Exception("DF_DATE:fnGetHoliday" & ex.Message & vbCrLf, ex)
        End Try
        Return strResult
    End Function

    ''' <summary>
    ''' [입력:intTargetYear,intTargetMonth][정보:휴일확인-DB][출력:휴문자배열]
    ''' </summary>
    ''' <param name="intTargetYear">년</param>
    ''' <param name="intTargetMonth">월</param>
    ''' <returns>휴문자배열</returns>
    Public Function fnGetHoliday_FromDB_Month(ByVal intTargetYear As Integer, ByVal intTargetMonth As Integer) As String()
        Dim objDt As DataTable = New DataTable
        Dim intIndex As Integer = 0
        ' Thirty-one slots indexed by day minus one, each starting empty so that days without a
        ' holiday read as an empty string.
        Dim tmpList(30) As String
        Try
            For intIndex = 0 To 30
                tmpList(intIndex) = ""
            Next
            If objDt.Rows.Count > 0 Then
                For Each dr As DataRow In objDt.Rows
                    ' Row DateDay N fills slot N-1; a DateDay outside 1-31 throws and is rethrown
                    ' wrapped.
                    tmpList(CInt(dr("DateDay") - 1)) = CStr(dr("HolidayName"))
                Next
            End If
        Catch ex As Exception
            Throw New Exception("DF_DATE:fnGetHoliday_FromDB_Month" & ex.Message & vbCrLf, ex)
        End Try

        Return tmpList

    End Function
    ''' <summary>
    ''' [입력:Date][정보:휴일DB확인][출력:휴문자]
    ''' </summary>
    ''' <param name="FeteDate">Date</param>
    ''' <returns>휴문자 ""</returns>
    Private Function fnGetHoliday_FromDB(ByVal FeteDate As Date, ByVal intBankHolidayTF As Boolean) As String
        Dim objDt As DataTable = New DataTable
        Dim rtnString As String = ""

        Try
            If objDt.Rows.Count > 0 Then
                For Each dr As DataRow In objDt.Rows
                    ' With several rows, the last row's name is the one returned.
                    rtnString = CStr(dr("HolidayName"))
                Next
            End If
        Catch ex As Exception
            Throw New Exception("DF_DATE:fnGetHoliday_FromDB" & ex.Message & vbCrLf, ex)
        End Try

        Return rtnString

    End Function

    ''' <summary>
    ''' [입력:생년월일문자][정보:생년월일형태변환하면서체크][출력:생년월일형태변환문자]변환년월일 YYYY/MM/DD
    ''' </summary>
    ''' <param name="strBirth">생년월일문자 YYYYMMDD</param>
    ''' <returns>변환년월일 YYYY/MM/DD</returns>
    Public Function fnTextDateChanged(ByVal strBirth As String) As String
        Dim rtnString As String = ""
        Try

            ' Separators are removed first, so the slashes can be reinserted from the digit count
            ' alone.
            strBirth = strBirth.Replace("/", "").Replace(".", "").Replace("-", "")

            ' Lengths up to 6 are read with a two-digit year and 7 or 8 with a four-digit year;
            ' e.g. "900105" gives "90/01/05", and "1990-1-15" becomes "1990115" and then
            ' "1990/1/15".
            Select Case strBirth.Length
                Case 0, 1
                    rtnString = strBirth
                Case 2
                    rtnString = strBirth + "/"
                Case 3
                    rtnString = strBirth.Substring(0, 2) & "/" & strBirth.Substring(2, 1)
                Case 4
                    rtnString = strBirth.Substring(0, 2) & "/" & strBirth.Substring(2, 1) & "/" & strBirth.Substring(3, 1)
                Case 5
                    rtnString = strBirth.Substring(0, 2) & "/" & strBirth.Substring(2, 2) & "/" & strBirth.Substring(4, 1)
                Case 6
                    rtnString = strBirth.Substring(0, 2) & "/" & strBirth.Substring(2, 2) & "/" & strBirth.Substring(4, 2)
                Case 7
                    rtnString = strBirth.Substring(0, 4) & "/" & strBirth.Substring(4, 1) & "/" & strBirth.Substring(5, 2)
                Case 8
                    rtnString = strBirth.Substring(0, 4) & "/" & strBirth.Substring(4, 2) & "/" & strBirth.Substring(6, 2)
                Case Else
                    ' Longer input keeps only its first eight characters, so "199001051" gives
                    ' "1990/01/05".
                    rtnString = strBirth.Substring(0, 4) & "/" & strBirth.Substring(4, 2) & "/" & strBirth.Substring(6, 2)
            End Select


        Catch ex As Exception
            Throw New Exception("DF_DATE:fnTextDateChanged" & ex.Message & vbCrLf, ex)
        End Try
        Return rtnString
    End Function

    ''' <summary>
    ''' [입력:생년][정보:년계산][출력:년]
    ''' </summary>
    ''' <param name="InputYear">년 YYYY</param>
    ''' <returns>나이</returns>
    Public Function fnAgeCalurate(ByVal InputYear As Integer) As Integer
        Dim intResult As Integer
        intResult = 0
        ' Values of 100 and up are full years, and the result counts the birth year as 1; a year
        ' 10 below the current one gives 11.
        If InputYear > 99 Then
            intResult = Now.Year - InputYear + 1
        Else
            ' Two-digit years above the current year's last two digits are read as 19xx and the
            ' rest as 20xx; with current year N and input 85 above N-2000, the result is N-1985+1.
            If InputYear > Now.Year - 2000 Then
                intResult = CType(Now.Year - InputYear - 1900 + 1, Integer)
            Else
                intResult = CType(Now.Year - InputYear - 2000 + 1, Integer)
            End If
        End If
        Return intResult
    End Function

    Public Function fnGetOneTime(ByVal InDate As Date) As Date
        ' Without the 4-hour shift, times from 00:00 to 03:59 sort before every later time.
        Return fnGetOneTime(InDate, False)
    End Function

    Public Function fnGetOneTime(ByVal InDate As Date, ByVal DaySkip4Hour As Boolean) As Date
        Dim dtResult As Date
        dtResult = InDate
        ' Only the time of day survives, placed on one fixed base day, so results from different
        ' dates compare and sort by clock time alone.
        dtResult = CType("2000-01-01 " & InDate.ToString("HH:mm:ss"), Date)
        ' With DaySkip4Hour, times before 04:00 belong to the day before, so they move to
        ' 2000-01-02 and come after the later hours.
        If DaySkip4Hour AndAlso dtResult.Hour < 4 Then
            dtResult = dtResult.AddDays(1)
        End If
        Return dtResult
    End Function
    Public Function fnBirthDayTF(ByVal strBirthday As Date) As Boolean
        ' Always checks a solar birthday against the current moment; the "MM/dd" format uses the
        ' culture's date separator, and the birth year is dropped before comparison.
        Return fnBirthDayTF(strBirthday.ToString("MM/dd"), True, Now)
    End Function
    Public Function fnBirthDayTF(ByVal strBirthday As String, ByVal lbnSunTF As Boolean, ByVal dtTargetDate As Date) As Boolean
        Dim blnBirthdayTF As Boolean = False
        Try

            If lbnSunTF = True Then
                If IsDate(strBirthday) = True Then
                    ' The escaped slash gives both sides a literal "/", so only month and day
                    ' without leading zeros are compared; a string without a year is parsed into
                    ' the current year.
                    If CType(strBirthday, Date).ToString("M\/d") = dtTargetDate.ToString("M\/d") Then
                        blnBirthdayTF = True
                    End If
                End If
            Else
                Try
                    ' Dots and hyphens become slashes, so one split handles every separator style.
                    strBirthday = strBirthday.Replace(".", "/").Replace("-", "/")
                    ' Part count minus two: 1 means year/month/day and 0 means month/day; any
                    ' other count leaves the result False.
                    Select Case strBirthday.Split("/"c).Length - 2
                        Case 1

                            ' The year part is checked to be numeric but is not compared, so the
                            ' birthday matches in every lunar year; And evaluates every operand,
                            ' which works here because all three parts exist.
                            If (IsNumeric(strBirthday.Split("/")(0)) And IsNumeric(strBirthday.Split("/")(1)) And IsNumeric(strBirthday.Split("/")(2))) = True Then
                                ' Four hours are taken off the target time, so before 04:00 the
                                ' previous day's lunar date is the one compared.
                                If (CType(strBirthday.Split("/")(1), Integer) = CType((fnGetSol2Lun(dtTargetDate.AddHours(-4))).Split("-")(1), Integer)) And (CType(strBirthday.Split("/")(2), Integer) = CType((fnGetSol2Lun(dtTargetDate.AddHours(-4))).Split("-")(2), Integer)) Then
                                    blnBirthdayTF = True
                                End If
                            End If
                        Case 0
                            If (IsNumeric(strBirthday.Split("/")(0)) And IsNumeric(strBirthday.Split("/")(1))) = True Then
                                ' Month is compared with the second field and day with the third
                                ' field of the lunar yyyy-MM-dd text. Because fnGetSol2Lun folds a
                                ' leap month into its regular month number, a regular-month
                                ' birthday also matches during the leap month, and a failed
                                ' conversion's empty text makes the index throw.
                                If (CType(strBirthday.Split("/")(0), Integer) = CType((fnGetSol2Lun(dtTargetDate.AddHours(-4))).Split("-")(1), Integer)) And (CType(strBirthday.Split("/")(1), Integer) = CType((fnGetSol2Lun(dtTargetDate.AddHours(-4))).Split("-")(2), Integer)) Then
                                    blnBirthdayTF = True
                                End If
                            End If
                    End Select

                Catch ex As Exception
                    ' This wrap is wrapped again by the outer handler, so lunar-path errors arrive
                    ' carrying two method tags.
                    Throw New Exception("DF_DATE:fnBirthDayTF 0" & ex.Message & vbCrLf, ex)
                End Try
            End If

        Catch ex As Exception
            Throw New Exception("DF_DATE:fnBirthDayTF 1" & ex.Message & vbCrLf, ex)
        End Try
        Return blnBirthdayTF
    End Function

End Module
