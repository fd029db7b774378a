' Shared helpers on the partial DF class that turn raw values into display strings and back. They
' round at a chosen digit, write and parse dates in fixed layouts, give weekday names and colours,
' swap newlines, re-encode text and escape URLs, pull digits out of text, lay out phone and ID
' numbers, and build random codes. No state is kept between calls; each method works only from its
' arguments. fnGetNumber cleans input for fnFormatPhoneNumber and fnFormatJumin, fnFormatDate
' calls fnFormatDateWeekday for its weekday layouts, and fnGetRandom draws every character through
' fnSecureNext from one generator per call. Most failures are caught and turned into a default
' value, and some are also passed to fnErrorReportNcontrol.
Imports System.IO
Imports System.Text
Imports RaltaRix.DF
Imports System.Security.Cryptography
Partial Public Class DF
#Region " 숫자 재설정 "
    ''' <summary>
    ''' Works on the magnitude and puts the sign back afterwards, so each mode acts the same way on
    ''' both sides of zero. A strRoundupDiv other than "A", "B" or "C" leaves the result at 0.
    ''' </summary>
    Public Shared Function fnFormatNumber(ByVal dblValue As Double, ByVal strRoundupDiv As String, ByVal intRoundupNumber As Integer) As Double

        Dim dblReturn As Double = 0
        Dim blnMinusTF As Boolean = False
        Try
            If dblValue < 0 Then
                blnMinusTF = True
                dblValue *= -1
            End If
            Select Case strRoundupDiv
                Case "A" '올림
                    ' The scale is 10^(intRoundupNumber + 1), so intRoundupNumber 1 works in
                    ' hundreds. For 1234 this gives 12.34, which rounds up to 13,
                    ' giving 1300.
                    dblReturn = Math.Ceiling(dblValue / (10 ^ (intRoundupNumber + 1))) * (10 ^ (intRoundupNumber + 1))
                ' Adding 0.5 before Int makes halves go up. With intRoundupNumber 1, 1250 gives
                ' 12.5 + 0.5 = 13, so the result is 1300, while 1249 gives 12.99 and the result is
                ' 1200.
                Case "B" '반올림
                    dblReturn = Int(dblValue / (10 ^ (intRoundupNumber + 1)) + 0.5) * (10 ^ (intRoundupNumber + 1))
                Case "C" '버림
                    ' Int drops the fraction of the positive magnitude, so with intRoundupNumber
                    ' 1, 1299 becomes 1200, and -1299 becomes -1200 once the sign is restored.
                    dblReturn = Int(dblValue / (10 ^ (intRoundupNumber + 1))) * (10 ^ (intRoundupNumber + 1))
            End Select

            If blnMinusTF Then
                dblReturn *= -1
            End If

        Catch ex As Exception
            dblReturn = dblValue
        End Try

        Return dblReturn
    End Function
#End Region
#Region " 날짜 포멧형식 "
    Public Shared Function fnFormatDate(ByVal dtDate As DateTime) As String
        ' The default format writes a four-digit year, e.g. 2013-04-15 becomes "2013-04-15".
        Return fnFormatDate(dtDate, DF.DateFormat.yyyyMMdd)
    End Function
    ''' <summary>
    ''' Maps each DateFormat member to a .NET custom format string; a member not listed here returns
    ''' an empty string. The "tt" layouts use a 12-hour clock with the current culture's AM/PM
    ''' designator.
    ''' </summary>
    Public Shared Function fnFormatDate(ByVal dtDate As DateTime, ByVal enFormat As RaltaRix.DF.DateFormat) As String
        Dim strReturn As String = ""
        Select Case enFormat
            Case DateFormat.yyMMdd
                strReturn = dtDate.ToString("yy-MM-dd")
            Case DateFormat.yyMMddtthhmm
                strReturn = dtDate.ToString("yy-MM-dd tt hh:mm")
            Case DateFormat.tthhmm
                strReturn = dtDate.ToString("tt hh:mm")
            Case DateFormat.MMddHHmm
                ' The backslash makes "/" a literal slash; without it .NET would put in the
                ' culture's date separator.
                strReturn = dtDate.ToString("MM\/dd HH:mm")
            Case DateFormat.HHMM
                strReturn = dtDate.ToString("HH:mm")

            Case DateFormat.yyyyMMdd
                strReturn = dtDate.ToString("yyyy-MM-dd")
            Case DateFormat.MMdd
                strReturn = dtDate.ToString("MM-dd")
            Case DateFormat.MMddHHmmss
                strReturn = dtDate.ToString("MM\/dd HH:mm:ss")
            Case DateFormat.YMD
                strReturn = dtDate.ToString("yyyyMMdd")
            Case DateFormat.HHMMSS
                strReturn = dtDate.ToString("HH:mm:ss")
            Case DateFormat.YYYYMM
                strReturn = dtDate.ToString("yyyy년 MM월")
            Case DateFormat.MMSS
                strReturn = dtDate.ToString("mm:ss")
            Case DateFormat.YYMMDDHHMM
                strReturn = dtDate.ToString("yy-MM-dd HH:mm")
            Case DateFormat.YYYYMMDDHHMM
                strReturn = dtDate.ToString("yyyy-MM-dd HH:mm")
            Case DateFormat.YYYYMMDDHHMMSS
                strReturn = dtDate.ToString("yyyy-MM-dd HH:mm:ss")
            Case DateFormat.yyyyMMdd_dw
                ' Adds the short Korean weekday in brackets, so 2013-04-15, a Monday, gives
                ' "13-04-15(월)".
                strReturn = dtDate.ToString("yy-MM-dd") & "(" & fnFormatDateWeekday(dtDate, DF.FormatWeek.Kor) & ")"
            Case DateFormat.MMdd_dw
                strReturn = dtDate.ToString("MM-dd") & "(" & fnFormatDateWeekday(dtDate, DF.FormatWeek.Kor) & ")"
            Case DateFormat.History
                ' Compares short-date text, so the time of day does not matter when checking for
                ' today or yesterday.
                If dtDate.ToShortDateString = Now.ToShortDateString Then
                    strReturn = "오늘"
                ElseIf dtDate.ToShortDateString = Now.AddDays(-1).ToShortDateString Then
                    strReturn = "어제"
                ElseIf dtDate < Now.ToString("yyyy-01-01") Then
                    strReturn = dtDate.ToString("yy.MM.dd")
                Else
                    strReturn = dtDate.ToString("MM.dd")
                End If
        End Select
        Return strReturn
    End Function
#End Region
#Region " 두 날짜 사이의 날짜 계산 "

    ''' <summary>
    ''' Both inputs are rewritten as yyyy-MM-dd to drop the time before subtracting, so whole
    ''' calendar days are counted: "2013-04-15 01:00" minus "2013-04-14 23:00" gives 1, not 0. The
    ''' result is negative when strBig is the earlier date, and 0 when either value is not a date.
    ''' </summary>
    Public Shared Function fnGetDateGap(ByVal strBig As String, ByVal strSmall As String) As Integer
        Dim sngReturn As Integer
        Try
            If IsDate(strBig) And IsDate(strSmall) Then
                sngReturn = CDate(CDate(strBig).ToString("yyyy-MM-dd")).Subtract(CDate(CDate(strSmall).ToString("yyyy-MM-dd"))).Days
            End If
        Catch ex As Exception
            fnErrorReportNcontrol("df::fnGetDateGap", ex)
        Finally

        End Try
        Return sngReturn
    End Function

#End Region

    ''' <summary>
    ''' Splits compact digit strings by their length into date text, then parses it. Six digits
    ''' "130101" become "13-01-01", eight digits "20130415" become "2013-04-15", and 12 or 14 digits
    ''' add a time, with seconds set to 0 for 12. Any other length, an invalid date or a null input
    ''' (whose Length throws and is caught) returns New DateTime, which is DateTime.MinValue.
    ''' </summary>
    Public Shared Function fnGetDate(ByVal strDate As String) As DateTime
        Dim dtReturn As New DateTime
        Dim strCalc As String = ""

        Try
            Select Case strDate.Length
                Case 6 '130101
                    strCalc = Left(strDate, 2) & "-" & Mid(strDate, 3, 2) & "-" & Right(strDate, 2)
                    If IsDate(strCalc) Then dtReturn = strCalc
                Case 8 '10년 이후 설정 20130101
                    strCalc = Left(strDate, 4) & "-" & Mid(strDate, 5, 2) & "-" & Right(strDate, 2)
                    If IsDate(strCalc) Then dtReturn = strCalc
                Case 12
                    strCalc = Left(strDate, 4) & "-" & Mid(strDate, 5, 2) & "-" & Mid(strDate, 7, 2) & " " & Mid(strDate, 9, 2) & ":" & Mid(strDate, 11, 2) & ":" & 0 '20130415 1230 00
                    If IsDate(strCalc) Then dtReturn = strCalc
                Case 14
                    strCalc = Left(strDate, 4) & "-" & Mid(strDate, 5, 2) & "-" & Mid(strDate, 7, 2) & " " & Mid(strDate, 9, 2) & ":" & Mid(strDate, 11, 2) & ":" & Mid(strDate, 13, 2) '20130415 121244
                    If IsDate(strCalc) Then dtReturn = strCalc
            End Select
        Catch ex As Exception

        End Try

        Return dtReturn
    End Function

#Region " 날짜 변환 형식 (-)기호 없을때 "

    ''' <summary>
    ''' Tries the text as given, then with dots replaced by dashes, so "2013.04.15" parses as 15
    ''' April 2013. If neither attempt parses, 1900-01-01 is returned.
    ''' </summary>
    Public Shared Function fnGetDate2(ByVal strDate As String) As DateTime
        Dim dtReturn As DateTime = "1900-01-01"
        Dim strcon As String = strDate
        Try
            If IsDate(strcon) Then
                dtReturn = strcon
                Return dtReturn
            Else
                strcon = strcon.Replace(".", "-")
            End If

            If IsDate(strcon) Then
                dtReturn = strcon
                Return dtReturn
            Else
                strcon = strcon.Replace(".", "-")
            End If
            If IsDate(strcon) Then
                dtReturn = strcon
                Return dtReturn
            End If
        Catch ex As Exception

        End Try
        Return dtReturn
    End Function

    ''' <summary>
    ''' Makes the same two attempts but returns text instead of a DateTime. "2013.04.15" comes back
    ''' as "2013-04-15" and is not reformatted further; input that does not parse gives "".
    ''' </summary>
    Public Shared Function fnGetDate3(ByVal strDate As String) As String
        Dim dtReturn As String = ""
        Dim strcon As String = strDate
        Try
            If IsDate(strcon) Then
                dtReturn = strcon
                Return dtReturn
            Else
                strcon = strcon.Replace(".", "-")
            End If
            If IsDate(strcon) Then
                dtReturn = strcon
                Return dtReturn
            End If
        Catch ex As Exception

        End Try
        Return dtReturn
    End Function
#End Region

#Region " 생년월일 변환 형식 "
    ''' <summary>
    ''' 생년월일
    ''' </summary>
    Public Shared Function fnGetDateBrithDay(ByVal strDate As String) As String
        ' Any input that parses is written as yyyy-MM-dd; when every step fails the result stays
        ' "1900-01-01".
        Dim dtReturn As String = "1900-01-01"
        Dim strBirth As String

        strBirth = strDate
        Try
            If IsDate(strBirth) Then
                dtReturn = CType(strBirth, DateTime).ToString("yyyy-MM-dd")
                Return dtReturn
            Else
                strBirth = strBirth.Replace(".", "-")
            End If

            If IsDate(strBirth) Then
                dtReturn = CType(strBirth, DateTime).ToString("yyyy-MM-dd")
                Return dtReturn
            End If
            ' Fallback for text that is shaped like a date but is not a real one. Month and day
            ' are checked only against 12 and 31, so "1980-2-30" passes and becomes "1980-02-30".
            If strBirth.Split("-").Length = 3 AndAlso IsNumeric(strBirth.Split("-")(0)) And IsNumeric(strBirth.Split("-")(1)) And IsNumeric(strBirth.Split("-")(2)) AndAlso CInt(strBirth.Split("-")(1)) <= 12 And CInt(strBirth.Split("-")(2)) <= 31 Then
                Dim temp(4) As String
                ' Right keeps the last four characters of the zero-padded text, so a year "80"
                ' becomes "0080".
                temp(0) = Right("0000" & strBirth.Split("-")(0), 4)
                temp(1) = "-"
                temp(2) = Right("00" & strBirth.Split("-")(1), 2)
                temp(3) = "-"
                temp(4) = Right("00" & strBirth.Split("-")(2), 2)
                dtReturn = String.Concat(temp)
                Return dtReturn
            End If
        Catch ex As Exception

        End Try
        Return dtReturn
    End Function
#End Region

#Region " 날짜 -(Week 한글) "


    Public Shared Function fnFormatDateWeekday(ByVal dtDate As DateTime, ByVal enFormat As DF.FormatWeek) As String
        ' Weekday with Sunday first returns 1 for Sunday through 7 for Saturday, which match the
        ' array indices used by the overload.
        Return fnFormatDateWeekday(Weekday(dtDate, FirstDayOfWeek.Sunday), enFormat)
    End Function
    Public Shared Function fnFormatDateWeekday(ByVal intWeekNumber As Integer, ByVal enFormat As DF.FormatWeek) As String
        Dim strReturn As String = ""
        ' Index 0 is a blank placeholder so 1 to 7 can index directly; a FormatWeek value not
        ' handled below keeps these short Korean names.
        Dim strDay() As String = {"", "일", "월", "화", "수", "목", "금", "토"}
        Select Case enFormat
            Case DF.FormatWeek.Kor 'kor
                strDay(1) = "일"
                strDay(2) = "월"
                strDay(3) = "화"
                strDay(4) = "수"
                strDay(5) = "목"
                strDay(6) = "금"
                strDay(7) = "토"
            Case DF.FormatWeek.KorLong 'kor
                strDay(1) = "일요일"
                strDay(2) = "월요일"
                strDay(3) = "화요일"
                strDay(4) = "수요일"
                strDay(5) = "목요일"
                strDay(6) = "금요일"
                strDay(7) = "토요일"
            Case DF.FormatWeek.Eng
                strDay(1) = "Sun"
                strDay(2) = "Mon"
                strDay(3) = "Tue"
                strDay(4) = "Wed"
                strDay(5) = "Thu"
                strDay(6) = "Fri"
                strDay(7) = "Sat"
            Case DF.FormatWeek.EngLong
                strDay(1) = "Sunday"
                strDay(2) = "Monday"
                strDay(3) = "Tuesday"
                strDay(4) = "Wednesday"
                strDay(5) = "Thursday"
                strDay(6) = "Friday"
                strDay(7) = "Saturday"
        End Select
        ' Numbers outside 1 to 7 return an empty string instead of indexing the array.
        If (intWeekNumber > 0 And intWeekNumber < 8) Then
            strReturn = strDay(intWeekNumber)
        Else
            strReturn = ""
        End If
        Return strReturn
    End Function
#End Region

#Region " 요일 색깔 "

    Public Shared Function fnFormatDateWeekdayColor(ByVal dtDate As DateTime) As System.Drawing.Color
        Return fnFormatDateWeekdayColor(Weekday(dtDate, FirstDayOfWeek.Sunday))
    End Function

    ''' <summary>
    ''' Uses the same numbering with 1 for Sunday; every other number, including ones out of range,
    ''' stays black.
    ''' </summary>
    Public Shared Function fnFormatDateWeekdayColor(ByVal intWeekNumber As Integer) As System.Drawing.Color
        Dim clrColor = Color.Black
        Select Case intWeekNumber
            Case 1 'sunday
                clrColor = Color.Red
            Case 7 'Saturday
                clrColor = Color.Blue
        End Select
        Return clrColor
    End Function
#End Region

#Region " Enter-공백 변환 "

    Public Shared Function fnFormatEnterReplace(ByVal TargetString As String) As String
        ' Swaps each CR LF pair for the ideographic space U+3000 so the text fits on one line; a
        ' lone CR or LF is left as it is.
        Return TargetString.Replace(Chr(13) & Chr(10), ChrW(12288))
    End Function
    Public Shared Function fnFormatEnterRestore(ByVal TargetString As String) As String
        ' Every U+3000 becomes CR LF, including any that were in the text before the replace, so a
        ' round trip is exact only when the input had none.
        Return TargetString.Replace(ChrW(12288), Chr(13) & Chr(10))
    End Function

#End Region


#Region " encoding Change "

    ''' <summary>
    ''' 다른 케릭셋언어간 변환
    ''' </summary>
    Public Shared Function fnEncodingChage(ByVal strValues As String, ByVal enEncodingFrom As Encoding, ByVal enEncodingTo As Encoding) As String
        Dim strReturn As String = ""
        Try
            ' Encodes with the source encoding and decodes those same bytes with the target
            ' encoding, then trims trailing whitespace. On failure the error is reported and "" is
            ' returned.
            Dim byteArr = enEncodingFrom.GetBytes(strValues)
            strReturn = enEncodingTo.GetString(byteArr, 0, byteArr.Length).TrimEnd
        Catch ex As Exception
            fnErrorReportNcontrol("fnEncodingChage", ex)
        Finally

        End Try
        Return strReturn
    End Function


#Region " url "
    ''' <summary>
    ''' %%%로 전변
    ''' </summary>
    Public Shared Function fnEncodingChageURLto(ByVal strValues As String) As String
        Dim strReturn As String = ""
        Try
            ' Percent-encodes characters outside the unreserved set, so "a b&c" becomes
            ' "a%20b%26c"; any exception is swallowed and "" is returned.
            strReturn = Uri.EscapeDataString(strValues)
        Catch ex As Exception
        Finally

        End Try
        Return strReturn
    End Function

    ''' <summary>
    ''' 문자열 복원
    ''' </summary>
    Public Shared Function fnEncodingChageURLfrom(ByVal strValues As String) As String
        Dim strReturn As String = ""
        Try
            ' Reverses the escaping, so "a%20b" becomes "a b"; any exception is swallowed and ""
            ' is returned.
            strReturn = Uri.UnescapeDataString(strValues)
        Catch ex As Exception
        Finally

        End Try
        Return strReturn
    End Function
#End Region
#End Region

#Region " 숫자만 추출 "
    ''' <summary>
    ''' Keeps digits and the first dot, and puts back a leading minus sign. For example, "-12.5kg"
    ''' gives "-12.5" and ".5" gives "0.5". A null input throws at Length, is caught, and returns
    ''' "".
    ''' </summary>
    Public Shared Function fnGetNumber(ByVal strString As String, Optional ByVal strStringTF As Boolean = True) As String
        Dim strReturn As String = ""
        Dim strMinusUse As String = ""
        Dim blnOneDot As Boolean = False
        Try
            ' The prefix check runs only for inputs of two or more characters, so a single "."
            ' gets no leading zero.
            If strString.Length > 1 Then
                Select Case strString.Substring(0, 1) 'First
                    Case "-"
                        strMinusUse = "-"
                    Case "."
                        strString = "0" & strString
                End Select
            End If

            Dim photoTelechr() As Char = strString.ToCharArray
            For siTele As Integer = 0 To photoTelechr.Length - 1
                ' And binds tighter than Or, so a character passes if it is a digit, or if it is a
                ' dot and no dot has been kept yet.
                If IsNumeric(photoTelechr(siTele)) Or CStr(photoTelechr(siTele)) = "." And Not blnOneDot Then
                    If CStr(photoTelechr(siTele)) = "." Then blnOneDot = True
                    strReturn = strReturn & photoTelechr(siTele)
                End If
            Next

            strReturn = strMinusUse & strReturn
            If Not strStringTF Then
                ' CDbl followed by the implicit conversion back to String normalises the value, so
                ' "007.50" becomes "7.5".
                If IsNumeric(strReturn) Then strReturn = CDbl(strReturn)
            End If
        Catch ex As Exception

        End Try

        Return strReturn
    End Function

#End Region

#Region " 폰번호 변환 "

    ''' <summary>
    ''' Takes the digits and splits them into up to three groups based on length and prefix, then
    ''' joins them with dashes. For example, "0212345678" gives "02-1234-5678", "0311234567" gives
    ''' "031-123-4567", "01012345678" gives "010-1234-5678" and "05051234567" gives "0505-123-4567".
    ''' </summary>
    Public Shared Function fnFormatPhoneNumber(ByVal Number As String, Optional ByVal isValideCkeck As Boolean = True, Optional ByVal blnHideMid As Boolean = False) As String
        Dim strReturn As String = ""
        Dim s1 As String = ""
        Dim s2 As String = ""
        Dim s3 As String = ""
        Try
            Number = fnGetNumber(Number, True)
            If Number.Length = 0 Then
                Return ""
            End If
            Dim siLength As Integer = Number.Length
            If siLength <= 4 Then
                s1 = Number
            ElseIf siLength < 7 Then
                s1 = Mid(Number, 1, 3)
                s2 = Mid(Number, 4, Number.Length - 3)
            ElseIf siLength = 7 Then
                ' A seven-digit number that does not start with 0 has no area group: "1234567"
                ' becomes "123-4567" after the leading dash is trimmed.
                If Left(Number, 1) = "0" Then
                    s1 = Mid(Number, 1, 3)
                    s2 = Mid(Number, 4, Number.Length - 3)

                Else
                    s1 = ""
                    s2 = Mid(Number, 1, 3)
                    s3 = Mid(Number, 4, 4)
                End If

            ElseIf siLength = 8 Then
                ' Eight digits that do not start with 0 split four and four, so "15881234" becomes
                ' "1588-1234".
                If Left(Number, 1) = "0" Then
                    s1 = Mid(Number, 1, 3)
                    s2 = Mid(Number, 4, 3)
                    s3 = Mid(Number, 7, Number.Length - 6)
                Else
                    s1 = ""
                    s2 = Mid(Number, 1, 4)
                    s3 = Mid(Number, 5, 4)
                End If
            ElseIf siLength = 9 Then
                If Mid(Number, 1, 2) = "02" Then
                    s1 = "02"
                    s2 = Mid(Number, 3, 3)
                    s3 = Mid(Number, 6, 4)
                Else
                    s1 = Mid(Number, 1, 3)
                    s2 = Mid(Number, 4, 3)
                    s3 = Mid(Number, 7, 3)
                End If
            ElseIf siLength = 10 Then
                If Mid(Number, 1, 2) = "02" Then
                    s1 = "02"
                    s2 = Mid(Number, 3, 4)
                    s3 = Mid(Number, 7, 4)
                Else
                    s1 = Mid(Number, 1, 3)
                    s2 = Mid(Number, 4, 3)
                    s3 = Mid(Number, 7, 4)
                End If
            ElseIf siLength = 11 Then
                If Mid(Number, 1, 4) = "0505" Or Mid(Number, 1, 4) = "0502" Or Mid(Number, 1, 4) = "0506" Then
                    s1 = Mid(Number, 1, 4)
                    s2 = Mid(Number, 5, 3)
                    s3 = Mid(Number, 8, 4)
                Else
                    s1 = Mid(Number, 1, 3)
                    s2 = Mid(Number, 4, 4)
                    s3 = Mid(Number, 8, 4)
                End If
            ElseIf siLength > 11 Then
                s1 = Mid(Number, 1, 4)
                s2 = Mid(Number, 5, 4)
                s3 = Mid(Number, 9, Number.Length - 8)
            End If

            If blnHideMid Then
                If s2.Length > 0 Then
                    ' The middle group is masked with the same number of asterisks, for groups of
                    ' up to 20 characters.
                    s2 = Left("********************", s2.Length)
                End If
            End If
            strReturn = s1 & "-" & s2 & "-" & s3

            ' Empty groups leave a doubled dash or a dash at the end, and this line collapses or
            ' trims them so that a missing s1 or s3 leaves no stray dash.
            strReturn = strReturn.Replace("--", "-").TrimEnd("-".ToCharArray).TrimStart("-".ToCharArray)

            If isValideCkeck Then
                ' Short results are cleared, so any input of four digits or fewer, or five or six
                ' digits such as "12345", which gives "123-45", returns "".
                If strReturn.Length < 8 Then
                    strReturn = ""
                End If
            End If
        Catch ex As Exception

        End Try
        Return strReturn
    End Function

#End Region

#Region " 주민번호 변환 "

    ''' <summary>
    ''' Puts a dash after the first six digits, so "8001011234567" becomes "800101-1234567". Fewer
    ''' than seven digits get only a trailing dash, so "8001" becomes "8001-".
    ''' </summary>
    Public Shared Function fnFormatJumin(ByVal strJumin As String) As String
        Dim strReturn As String = strJumin
        strReturn = fnGetNumber(strReturn, True)
        If strReturn.Length < 7 Then
            strReturn = strReturn & "-"
        Else
            strReturn = strReturn.Substring(0, 6) & "-" & strReturn.Substring(6, strReturn.Length - 6)
        End If
        Return strReturn
    End Function

#End Region

#Region " string, random "
    ''' <summary>
    ''' 문자열 인증번호 가져오기
    ''' </summary>
    Public Shared Function fnGetRandom(ByVal intLength As Integer, ByVal isGetNumber As Boolean, ByVal isGetChatrater As Boolean) As String
        ' Builds intLength characters from digits and uppercase letters using a cryptographic
        ' generator. At least one of isGetNumber or isGetChatrater must be True, because otherwise
        ' the While loop never finds a branch that ends it.
        Dim strReturn As String = ""
        Dim r As RandomNumberGenerator = RandomNumberGenerator.Create()
        Dim intRandom As Integer
        Dim blnCheck As Boolean = True
        Try
            For i As Integer = 1 To intLength
                blnCheck = True
                While blnCheck
                    ' fnSecureNext with 0 and 2 returns 0 or 1, so when both kinds are allowed a
                    ' digit and a letter are equally likely. When only one kind is allowed, the
                    ' loop redraws until that branch comes up.
                    intRandom = fnSecureNext(r, 0, 2)
                    Select Case intRandom
                        Case 0 '정수
                            If isGetNumber Then
                                ' Codes 48 to 57 are the characters "0" to "9".
                                strReturn &= Chr(fnSecureNext(r, 48, 58))
                                blnCheck = False
                            End If
                        Case 1, 2
                            If isGetChatrater Then
                                ' Codes 65 to 90 are the letters "A" to "Z".
                                strReturn &= Chr(fnSecureNext(r, 65, 91))
                                blnCheck = False
                            End If
                    End Select
                End While
            Next
            If Not (strReturn.Length = intLength) Then
                strReturn = ""
            End If
        Catch ex As Exception
            fnErrorReportNcontrol("df::fnGetRandom", ex)
        End Try
        Return strReturn
    End Function

    ''' <summary>
    ''' Reads four random bytes as a UInt32 and takes the remainder by the range width, so the
    ''' result is at least intMin and below intMax. For example, 48 and 58 give 48 plus a value from
    ''' 0 to 9. intMax must be greater than intMin: a width of 0 fails the Mod, and a negative width
    ''' fails CUInt.
    ''' </summary>
    Private Shared Function fnSecureNext(ByVal rng As RandomNumberGenerator, ByVal intMin As Integer, ByVal intMax As Integer) As Integer
        Dim bytes(3) As Byte
        rng.GetBytes(bytes)
        Return intMin + CInt(BitConverter.ToUInt32(bytes, 0) Mod CUInt(intMax - intMin))
    End Function
#End Region

End Class
