Imports RaltaRix.MyEnumFn
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.IO

Partial Public Class DF
    ''' <summary>
    ''' Copies the byte array to the file in 2049-byte chunks, because VB array bounds are
    ''' inclusive. The loop stops once Read returns 0, and the last Write of 0 bytes does nothing.
    ''' FileMode.Create makes a new file or truncates an existing one. Close and Dispose in Finally
    ''' release both streams whether or not copying fails.
    ''' </summary>
    Public Shared Sub fnConvertDBImageToFile(ByVal arrImage As Byte(), ByVal strFilePath As String)
        Dim arrData(2048) As Byte         '2k byte array, The filestream reads 2k at time 
        Dim Stream As New MemoryStream(arrImage)       'Our in-memory data store
        Dim fsOutput As FileStream = File.Open(strFilePath, FileMode.Create)
        Dim intLength As Integer = 0
        Try
            Do
                intLength = Stream.Read(arrData, 0, arrData.Length)
                fsOutput.Write(arrData, 0, intLength)     'write the buffer to the file
            Loop Until intLength = 0
        Catch ex As Exception
            ' The exception is rewrapped with the same message and the original kept as
            ' InnerException, so callers see the real cause.
            Throw New Exception(ex.Message, ex)
        Finally
            fsOutput.Close()
            Stream.Close()
            Stream.Dispose()
            fsOutput.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Always encodes as JPEG whatever the source format was, so PNG transparency or GIF frames are
    ''' lost on the way to the database bytes.
    ''' </summary>
    Public Shared Function fnConvertImageToDBByte(ByVal picItem As Image) As Byte()
        Dim bytDBImage As Byte()
        Try
            ' A Nothing image is turned into an exception here instead of failing inside Save. The
            ' Catch below then wraps it like any other error.
            If picItem Is Nothing Then Throw New Exception("Image Is Nothing")
            Dim ms As New System.IO.MemoryStream
            picItem.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
            bytDBImage = ms.ToArray()
            ms.Close()
            Return bytDBImage
        Catch ex As Exception
            Throw New Exception(ex.Message, ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Reverses fnConvertImageToDBByte by decoding any format GDI+ understands from the byte array.
    ''' </summary>
    Public Shared Function fnConvertDBByteToImage(ByVal arrImage As Byte()) As Image
        Dim picItem As Image
        Try
            ' The MemoryStream is not closed here: GDI+ images built with Image.FromStream need
            ' their source stream to stay open for as long as the Image is used.
            Dim ms As New MemoryStream(arrImage)
            picItem = Image.FromStream(ms)
            Return picItem
        Catch ex As Exception
            Throw New Exception(ex.Message, ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Writes a resized JPEG copy of strFileNameFrom to strFileNameTo and returns the target path.
    ''' With blnRateTF set, one side is scaled to intToSizeOrWidth and the other is kept in
    ''' proportion. Without it, the width and height are used exactly as passed.
    ''' </summary>
    Public Shared Function fnConvertImageSIze(ByVal strFileNameFrom As String, ByVal strFileNameTo As String, ByVal blnRateTF As Boolean, ByVal strDiv As String, ByVal intToSizeOrWidth As Integer, ByVal intToHeight As Integer) As String
        Try
            Dim stream As FileStream = Nothing
            Dim OriginalImage As Image = Nothing, ResultImage As Image = Nothing
            Dim intFromHeight As Integer, intFromWidth As Integer, intStardard As Integer, intToWidth As Integer
            Dim Icodec As System.Drawing.Imaging.ImageCodecInfo
            Dim Ieps As System.Drawing.Imaging.EncoderParameters

            Try
                stream = New FileStream(strFileNameFrom, FileMode.Open, FileAccess.Read)
                OriginalImage = Bitmap.FromStream(stream)
                intFromWidth = OriginalImage.Width
                intFromHeight = OriginalImage.Height

                ' Divisor for the proportional case. When strDiv is none of A to D, it stays 1 and
                ' the target size multiplies the source dimensions.
                intStardard = 1


                If blnRateTF Then
                    ' A fits the longer side, B the shorter side, C the width and D the height.
                    ' Example: for 800x600 with A and size 200, the divisor is 800, giving
                    ' 200x150. With B the divisor is 600, giving 266.67 rounded to 267 by 200.
                    Select Case strDiv
                        Case "A"
                            If intFromWidth > intFromHeight Then
                                intStardard = intFromWidth
                            Else
                                intStardard = intFromHeight
                            End If
                        Case "B"
                            If intFromWidth < intFromHeight Then
                                intStardard = intFromWidth
                            Else
                                intStardard = intFromHeight
                            End If
                        Case "C"
                            intStardard = intFromWidth
                        Case "D"
                            intStardard = intFromHeight
                    End Select

                    ' The / operator yields a Double, and assigning it to an Integer rounds to the
                    ' nearest value, with banker's rounding on exact halves.
                    intToWidth = (intToSizeOrWidth * intFromWidth) / intStardard
                    intToHeight = (intToSizeOrWidth * intFromHeight) / intStardard
                Else
                    ' intToHeight keeps the caller's value in this branch, so a non-proportional
                    ' resize needs both dimensions supplied.
                    intToWidth = intToSizeOrWidth

                End If

                ' GetThumbnailImage with null callback and data pointer simply scales the whole
                ' image to the requested size.
                ResultImage = OriginalImage.GetThumbnailImage(intToWidth, intToHeight, Nothing, Nothing)

                ' The JPEG encoder is looked up by format GUID because Image.Save with encoder
                ' parameters needs an ImageCodecInfo, not an ImageFormat.
                Icodec = GetEncoderInfo(Imaging.ImageFormat.Jpeg)
                Ieps = New System.Drawing.Imaging.EncoderParameters
                ' A single ColorDepth parameter of 8 is passed to the JPEG encoder. Ieps holds one
                ' slot by default, so only Param(0) is filled.
                Ieps.Param(0) = New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.ColorDepth, 8L)

                ResultImage.Save(strFileNameTo, Icodec, Ieps)
            Catch ex As Exception
                Throw New Exception("fnGetExecProcSELECT Error:" & ex.Message, ex)
            Finally
                ' Disposes in reverse order of creation. The file stream is closed last because
                ' OriginalImage was decoded from it and may still read from it until disposed.
                If ResultImage IsNot Nothing Then ResultImage.Dispose()
                If OriginalImage IsNot Nothing Then OriginalImage.Dispose()
                If stream IsNot Nothing Then stream.Close()
            End Try
        Finally
        End Try
        Return strFileNameTo
    End Function

    ''' <summary>
    ''' Linear search over the installed GDI+ encoders, matching FormatID against the format's Guid.
    ''' Returns Nothing when no encoder matches.
    ''' </summary>
    Private Shared Function GetEncoderInfo(ByVal format As System.Drawing.Imaging.ImageFormat) As System.Drawing.Imaging.ImageCodecInfo
        Dim j As Integer
        Dim encoders As System.Drawing.Imaging.ImageCodecInfo()
        encoders = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
        For j = 0 To encoders.Length - 1
            If encoders(j).FormatID = format.Guid Then
                Return encoders(j)
            End If
        Next j
        Return Nothing
    End Function


    'ComboBox에서 값 Read
    Public Shared Function fnComboData(ByVal cboCombo As ComboBox, Optional ByVal intCodeIndex As Integer = 0) As Object
        ' An empty list or no selection both yield DBNull.Value, so the result can go straight
        ' into a database parameter.
        If cboCombo.SelectedIndex < 0 Or cboCombo.Items.Count = 0 Then
            Return DBNull.Value
        Else
            ' The selected item is converted through MyCode.fnCtype and indexed by intCodeIndex,
            ' so every item in the list is expected to be a MyCode.
            Return MyCode.fnCtype(cboCombo.SelectedItem)(intCodeIndex)
        End If

    End Function

    'ComboBox Setting 
    Public Shared Sub fnSetComboIdx(ByVal TargetCombo As ComboBox, ByVal Code As String, Optional ByVal intCodeIndex As Integer = 0)
        ' Selects the first item whose code at intCodeIndex equals Code. If nothing matches, the
        ' combo is left with no selection.
        Dim objCode As MyCode

        Try
            Try
                ' Clearing first ensures a failed search does not leave the previous selection in
                ' place. Errors from the assignment are ignored so the search still runs.
                TargetCombo.SelectedIndex = -1
            Catch exx As Exception

            End Try


            For i As Integer = 0 To TargetCombo.Items.Count - 1
                ' Assigning an item that is not a MyCode throws here. The outer Catch then falls
                ' back to selecting item 0 when the list has any items.
                objCode = TargetCombo.Items(i)
                If objCode(intCodeIndex) = Code Then
                    TargetCombo.SelectedIndex = i
                    Exit For
                End If
            Next
        Catch ex As Exception
            If TargetCombo.Items.Count > 0 Then TargetCombo.SelectedIndex = 0
        End Try
    End Sub

    ''' <summary>
    ''' Same search as the three-argument overload, but when no item matches, a new item is appended
    ''' and selected.
    ''' </summary>
    Public Shared Sub fnSetComboIdx(ByVal TargetCombo As ComboBox, ByVal Code As String, ByVal intCodeIndex As Integer, ByVal AddString As String)
        Dim objCode As MyCode

        Try
            Try
                TargetCombo.SelectedIndex = -1
            Catch exx As Exception

            End Try


            For i As Integer = 0 To TargetCombo.Items.Count - 1
                objCode = TargetCombo.Items(i)
                If objCode(intCodeIndex) = Code Then
                    TargetCombo.SelectedIndex = i
                    Exit For
                End If
            Next

            If TargetCombo.SelectedIndex = -1 Then
                ' The new item shows AddString and carries Code as the only element of its code
                ' array, at index 0.
                TargetCombo.Items.Add(New MyCode(AddString, New Object() {Code}))
                TargetCombo.SelectedIndex = TargetCombo.Items.Count - 1
            End If

        Catch ex As Exception
            If TargetCombo.Items.Count > 0 Then TargetCombo.SelectedIndex = 0
        End Try
    End Sub

    ''' <summary>
    ''' Matches on two code columns at once. The item must equal Code0 at index 0 and Code1 at index
    ''' 1.
    ''' </summary>
    Public Shared Sub fnSetComboIdx2(ByVal TargetCombo As ComboBox, ByVal Code0 As String, ByVal Code1 As String)
        Dim objCode As MyCode

        Try
            Try
                TargetCombo.SelectedIndex = -1
            Catch exx As Exception

            End Try


            For i As Integer = 0 To TargetCombo.Items.Count - 1
                objCode = TargetCombo.Items(i)
                ' And, unlike AndAlso, evaluates both comparisons every time, so an item with too
                ' few code elements can throw and reach the Catch.
                If objCode(0) = Code0 And objCode(1) = Code1 Then
                    TargetCombo.SelectedIndex = i
                    Exit For
                End If
            Next
        Catch ex As Exception
            If TargetCombo.Items.Count > 0 Then TargetCombo.SelectedIndex = 0
        End Try
    End Sub

    ''' <summary>
    ''' Validates a 13-digit number by its birth-date prefix, its seventh digit and a weighted check
    ''' digit. Spaces and hyphens are ignored, and input that is empty after cleaning is accepted.
    ''' </summary>
    Public Shared Function fnValidJumin(ByVal Jumin As String) As Boolean
        Dim intW1 As Integer
        Dim intW10 As Integer
        Dim intW11 As Integer
        Dim intW2 As Integer
        Dim intW3 As Integer
        Dim intW4 As Integer
        Dim intW5 As Integer
        Dim intW6 As Integer
        Dim intW7 As Integer
        Dim intW8 As Integer
        Dim intW9 As Integer
        Dim intW12 As Integer
        Dim intMod As Integer
        Dim intCheck As Integer
        Dim intSum As Integer
        Dim dtJumin As Date
        Dim tmpJumin As String
        dtJumin = Nothing
        Jumin = Jumin.Trim
        Jumin = Jumin.Replace(" ", "")
        Jumin = Jumin.Replace("-", "")

        '빈칸은 체크하지 않는다. 빈칸 체크는 Validation의 [빈여부]로 체크해야 한다.
        '_=0으로 처리 후 체크하도록 한다.
        Jumin = Jumin.Replace("_", "0")

        ' Any length other than 13 or 0 after cleaning is rejected. A non-digit character in a
        ' 13-character string makes CInt throw out of this function.
        If Jumin.Length = 13 Then
            ' The first six digits are parsed as a date by fnGetDate. A result equal to the
            ' default time-only Date value counts as an unparseable birth date.
            dtJumin = fnGetDate(Jumin.Substring(0, 6))
            If dtJumin = "00:00:00" Then
                '생년월일 체크
                Return False
            End If

            ' The first twelve digits are weighted 2 to 9 and then 2 to 5 in order. The thirteenth
            ' digit is the check digit.
            intW1 = CInt(Jumin.Substring(0, 1)) * 2
            intW2 = CInt(Jumin.Substring(1, 1)) * 3
            intW3 = CInt(Jumin.Substring(2, 1)) * 4
            intW4 = CInt(Jumin.Substring(3, 1)) * 5
            intW5 = CInt(Jumin.Substring(4, 1)) * 6
            intW6 = CInt(Jumin.Substring(5, 1)) * 7
            intW7 = CInt(Jumin.Substring(6, 1)) * 8
            intW8 = CInt(Jumin.Substring(7, 1)) * 9
            intW9 = CInt(Jumin.Substring(8, 1)) * 2
            intW10 = CInt(Jumin.Substring(9, 1)) * 3
            intW11 = CInt(Jumin.Substring(10, 1)) * 4
            intW12 = CInt(Jumin.Substring(11, 1)) * 5
            intCheck = CInt(Jumin.Substring(12, 1))

            intSum = intW1 + intW2 + intW3 + intW4 + intW5 + intW6 + intW7 + intW8 + intW9 + intW10 + intW11 + intW12
            intMod = intSum Mod 11

            ' The check digit is (11 - sum Mod 11) Mod 10. Example: sum 100 gives Mod 1, then 10
            ' Mod 10 = 0. Sum 110 gives Mod 0, then 11 Mod 10 = 1.
            intMod = (11 - intMod) Mod 10

            If intMod = 10 Then intMod = 0

            tmpJumin = Jumin.Substring(6, 1)

            ' The seventh digit must agree with the birth date. 1 or 2 needs a date from
            ' 1880-01-01 to 2000-01-01. 3 or 4 needs a date from 2000-01-01 to tomorrow. Any other
            ' digit fails.
            Select Case tmpJumin
                Case "1", "2"
                    If dtJumin > CDate("2000-01-01") Or dtJumin < CDate("1880-01-01") Then Return False
                Case "3", "4"
                    If dtJumin < CDate("2000-01-01") Or dtJumin > Now.AddDays(1) Then Return False
                Case Else
                    Return False
            End Select

            If intMod = intCheck Then
                Return True
            Else
                Return False
            End If
        ElseIf Jumin.Length = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Validates a 10-digit number by a weighted check digit. Unlike fnValidJumin, underscores are
    ''' removed rather than set to 0, so partly filled masked input fails on length.
    ''' </summary>
    Public Shared Function fnValidCompanyNumber(ByVal strCompanyNumber As String) As Boolean
        Dim intW1 As Integer
        Dim intCheck As Integer
        Dim intW2 As Integer
        Dim intW3 As Integer
        Dim intW4 As Integer
        Dim intW5 As Integer
        Dim intW6 As Integer
        Dim intW7 As Integer
        Dim intW8 As Integer
        Dim intW9 As Integer
        Dim intCarry As Integer
        Dim intResult As Integer
        Dim intSum As Integer

        strCompanyNumber = strCompanyNumber.Trim
        strCompanyNumber = strCompanyNumber.Replace(" ", "")
        strCompanyNumber = strCompanyNumber.Replace("-", "")
        strCompanyNumber = strCompanyNumber.Replace("_", "")

        If strCompanyNumber.Length = 10 Then
            ' The first nine digits are weighted 1,3,7,1,3,7,1,3,5, and the tenth digit is the
            ' check digit.
            intW1 = CInt(strCompanyNumber.Substring(0, 1)) * 1
            intW2 = CInt(strCompanyNumber.Substring(1, 1)) * 3
            intW3 = CInt(strCompanyNumber.Substring(2, 1)) * 7
            intW4 = CInt(strCompanyNumber.Substring(3, 1)) * 1
            intW5 = CInt(strCompanyNumber.Substring(4, 1)) * 3
            intW6 = CInt(strCompanyNumber.Substring(5, 1)) * 7
            intW7 = CInt(strCompanyNumber.Substring(6, 1)) * 1
            intW8 = CInt(strCompanyNumber.Substring(7, 1)) * 3
            intW9 = CInt(strCompanyNumber.Substring(8, 1)) * 5
            ' Int of the ninth product divided by 10 adds its tens digit to the sum. Example:
            ' ninth digit 9 gives 45, which adds 45 plus a carry of 4.
            intCarry = Int(intW9 / 10)
            intCheck = CInt(strCompanyNumber.Substring(9, 1))
            intSum = intW1 + intW2 + intW3 + intW4 + intW5 + intW6 + intW7 + intW8 + intW9 + intCarry
            ' The check digit is (10 - sum Mod 10) Mod 10. Example: sum 43 gives 7, and sum 40
            ' gives 10 Mod 10 = 0.
            intResult = 10 - (intSum Mod 10)
            intResult = intResult Mod 10

            If intResult = 10 Then intResult = 0

            If intResult = intCheck Then
                Return True
            Else
                Return False
            End If
        ElseIf strCompanyNumber.Length = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Confirms a name and number pair through an external XML service and reports the outcome in
    ''' message boxes. It returns True only when the service answers 0. Empty input only shows a
    ''' prompt, and the function returns its default of False.
    ''' </summary>
    Public Shared Function fnValidRealName(ByVal UserName As String, ByVal UserJumin As String) As Boolean
        Dim xmlset As DataSet
        Dim strXmlStream As String
        If UserName.Trim.Length = 0 Then
            MsgBox("사용자의 이름을 입력하세요.", MsgBoxStyle.Exclamation)
        ElseIf UserJumin.Trim.Length = 0 Then
            MsgBox("사용자의 주민등록번호를 입력하세요.", MsgBoxStyle.Exclamation)
        Else
            strXmlStream = ""

            xmlset = New DataSet("ObjectList")
            Dim blnResult As Boolean = False

            Try
                UserJumin = UserJumin.Replace("-", "")
                ' The name is URL-encoded by fnEncodingChageURLto. The number is sent with hyphens
                ' removed but otherwise as typed.
                strXmlStream = "http://www.namecheck-service.example/NameService/Service/ClientNameCheck.asp?Name=" & fnEncodingChageURLto(UserName) & "&Jumin=" & UserJumin
                ' DataSet.ReadXml fetches and parses the XML response from the URL directly.
                ' Network or parse failures go to the Catch, and the result stays False.
                xmlset.ReadXml(strXmlStream)

                Dim strResult As String
                ' Only the first cell of the first row of the first table is read, as the result
                ' code.
                strResult = xmlset.Tables(0).Rows(0).Item(0).ToString
                If strResult = CStr(0) Then
                    ' 0 : 정상
                    MsgBox(UserName & "님의 실명 확인되었습니다.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    blnResult = True
                ElseIf strResult = CStr(-2) Then
                    ' -2: 이름과 주민번호가 일치하지않을경우
                    MsgBox("이름과 주민등록번호가 일치하지 않습니다.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                ElseIf strResult = CStr(-3) Then
                    ' -3: 통신사 실명체크 서비스에 등록되어있지않을경우
                    MsgBox("등록되지 않은 주민등록번호입니다." & vbNewLine & "아래의 사이트에서 실명 등록을 하여 주시기 바랍니다." & vbNewLine & "http://www.namecheck.co.kr/per/p00.asp", MsgBoxStyle.Information)
                Else
                    ' Any code other than 0, -2 or -3 is reported as an invalid number.
                    MsgBox("잘못된 주민등록번호입니다. 다시 입력하여 주세요.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                End If
            Catch ex As Exception
                fnErrorReportNcontrol("DF:fnValidRealName", ex)
            End Try
            fnValidRealName = blnResult

        End If
    End Function

    Public Shared Function fnValidEmail(ByVal strIn As String) As Boolean
        ' An empty string is accepted, so a required-field check must be done separately.
        If strIn.Length = 0 Then
            Return True
        Else
            ' The pattern accepts a local part of word characters, hyphens and dots, then either a
            ' domain ending in 2 to 4 letters or a bracketed dotted IPv4 address.
            Return Regex.IsMatch(strIn, "^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$")
        End If
    End Function

    ''' <summary>
    ''' Checks the text length against a minimum and maximum. On failure it optionally shows a
    ''' message built from strMessageBox and strParticle, and it always moves focus to ctlControl.
    ''' </summary>
    Public Shared Function fnValidStringLength(ByVal ctlControl As Control, ByVal strText As String, ByVal intMinLength As Integer, ByVal intMaxLength As Integer, ByVal strMessageBox As String, ByVal strParticle As String) As Boolean

        ' The minimum is clamped to 1, so an empty string always fails even when 0 is passed.
        If intMinLength < 1 Then intMinLength = 1
        If strText.Length < intMinLength Then
            If strMessageBox.Length > 0 Then
                If intMinLength > 1 Then
                    MsgBox(strMessageBox & strParticle & " " & intMinLength & "자 이상 입력하여 주세요.", MsgBoxStyle.Exclamation, "확인")
                Else
                    MsgBox(strMessageBox & strParticle & " 입력하여 주세요.", MsgBoxStyle.Exclamation, "확인")
                End If
            End If
            ctlControl.Focus()

            Return False
        ElseIf strText.Length > intMaxLength And intMaxLength > 0 Then
            If strMessageBox.Length > 0 Then
                If intMaxLength > 0 Then
                    MsgBox(strMessageBox & strParticle & " " & intMaxLength & "자 이하로 입력하여 주세요.", MsgBoxStyle.Exclamation, "확인")
                Else
                    MsgBox(strMessageBox & strParticle & " 입력하여 주세요.", MsgBoxStyle.Exclamation, "확인")
                End If
            End If
            ctlControl.Focus()

            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Fails when nothing is selected, showing strMessageBox followed by a prompt to select and
    ''' then focusing the combo.
    ''' </summary>
    Public Shared Function fnValidComboBox(ByVal cboCombo As ComboBox, ByVal strMessageBox As String) As Boolean
        If cboCombo.SelectedIndex < 0 Then
            MsgBox(strMessageBox & "선택하세요.", MsgBoxStyle.Exclamation)
            cboCombo.Focus()
            Return False
        Else
            Return True
        End If
    End Function

    Public Shared Function fnValidListSelect(ByVal lvReserve As ListView, ByVal CheckType As ValidListItem) As Boolean
        Return fnValidListSelect(lvReserve, CheckType, "")
    End Function

    Public Shared Function fnValidListSelect(ByVal lvReserve As ListView, ByVal CheckType As ValidListItem, ByVal strMessage As String) As Boolean
        Dim fnValidListSelectDF As Boolean = True

        ' SelectedItemsCount checks the highlighted items. Any other ValidListItem value checks
        ' the checked items instead.
        If CheckType = ValidListItem.SelectedItemsCount Then
            If lvReserve.SelectedItems.Count = 0 Then
                ' When a label is given, it is shown in square brackets before the prompt.
                MsgBox(IIf(strMessage.Length > 0, "[" & strMessage & "]", "") & " 항목을 선택하세요.", MsgBoxStyle.Exclamation, "확인")
                fnValidListSelectDF = False
            End If
        Else
            If lvReserve.CheckedItems.Count = 0 Then
                MsgBox(IIf(strMessage.Length > 0, "[" & strMessage & "]", "") & " 항목을 체크하세요.", MsgBoxStyle.Exclamation, "확인")
                fnValidListSelectDF = False
            End If
        End If

        Return fnValidListSelectDF
    End Function

    Public Shared Function fnValidSmsSpamCheck(ByVal ProgramName As String, ByVal UserName As String, ByVal UserID As String, ByVal Message As String) As String
        Dim fnValidSmsSpamCheckDF As String = ""

        Message = Message.Replace(" ", "").Replace(".", "").Replace(",", "")
        Message = Message.Replace("[", "").Replace("]", "").Replace("(", "").Replace(")", "").Replace("/", "")
        Message = Message.Replace("-", "").Replace("+", "").Replace("_", "").Replace("=", "").Replace("~", "")
        Message = Message.Replace(Chr(13), "").Replace(Chr(10), "")
        Message = Message.ToUpper

        Return fnValidSmsSpamCheckDF
    End Function

    ''' <summary>
    ''' Accepts 3 to 21 characters: one leading ASCII letter, then letters, digits or underscores.
    ''' An exception, such as Nothing input, yields False.
    ''' </summary>
    Public Shared Function fnValidUserID(ByVal strIn As String) As Boolean
        Dim blnResult As Boolean = False
        Try
            '첫문자 영문, 이후 영문, 숫자, "_"포함 3~21자
            blnResult = Regex.IsMatch(strIn, "^[a-zA-Z][a-zA-Z0-9_]{2,20}$")
        Catch ex As Exception
            blnResult = False
        End Try
        Return blnResult
    End Function

    Public Shared Sub fnViewWebPageMap(ByVal strAddress As String)
        Try
            Dim strURL As String
            ' The address is URL-encoded into a map search query and opened through fnViewWebPage.
            strURL = "http://map.naver.com/?query=" & fnEncodingChageURLto(strAddress)
            fnViewWebPage(strURL)
        Catch ex As Exception
            Throw New Exception("fnViewWebPageMap Error:" & ex.Message & vbNewLine & strAddress, ex)
        End Try
    End Sub

    Public Shared Sub fnViewWebPage(ByVal LinkURL As String)
        Dim objie As Object
        Try
            ' Late-bound COM automation: starts a new Internet Explorer instance, navigates it and
            ' then makes it visible.
            objie = CreateObject("InternetExplorer.Application")
            objie.Navigate2(LinkURL)
            objie.Visible = True
        Catch ex As Exception
            Throw New Exception("fnViewWebPage Error:" & ex.Message & vbNewLine & LinkURL, ex)
        End Try
    End Sub

    ''' <summary>
    ''' When PostTF is set, the query string of LinkURL is sent as a form POST body to the part
    ''' before the first question mark. Otherwise this defers to the one-argument overload.
    ''' </summary>
    Public Shared Sub fnViewWebPage(ByVal LinkURL As String, ByVal PostTF As Boolean, Optional ByVal Referer As String = "")
        Dim objie As Object
        Try
            If PostTF Then

                Dim strURL As String, strParam As String

                strParam = ""
                strURL = ""
                objie = CreateObject("InternetExplorer.Application")
                Dim headers As String
                Dim byteData As Object
                Dim Flags As Long
                Dim targetFrameName As String

                headers = ""
                Try
                    ' With no question mark, index 1 does not exist and the exception is
                    ' swallowed. The URL is then the whole link and the body is empty. Text after
                    ' a second question mark is dropped.
                    strURL = LinkURL.Split("?")(0)
                    strParam = LinkURL.Split("?")(1)
                Catch ex As Exception
                End Try

                Flags = 0
                targetFrameName = ""


                ' The body is passed as a UTF-8 byte array, which Navigate2 treats as POST data.
                byteData = System.Text.Encoding.UTF8.GetBytes(strParam)

                If Referer.Length > 0 Then
                    ' With a Referer, Referer and UserAgent lines are added after Content-Type.
                    ' Without one, only the Content-Type header is sent.
                    headers = "Content-Type: application/x-www-form-urlencoded" & vbNewLine & _
                              "Referer: " & Referer & vbNewLine & _
                              "UserAgent: Mozilla/5.0 (Windows; U; Windows NT 6.1; ru; rv:1.9.2.3) Gecko/20100401 Firefox/4.0 (.NET CLR 3.5.30729)"
                Else
                    headers = "Content-Type: application/x-www-form-urlencoded" & vbNewLine
                End If

                objie.Navigate2(strURL, Flags, targetFrameName, byteData, headers)

                objie.Visible = True
            Else
                ' With PostTF False, the whole link is opened with a plain navigation, query
                ' string included.
                fnViewWebPage(LinkURL)
            End If
        Catch ex As Exception
            Throw New Exception("fnViewWebPage Error:" & ex.Message & vbNewLine & LinkURL, ex)
        End Try
    End Sub


End Class
