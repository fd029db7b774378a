Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Security.Cryptography
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Net
Imports System.IO

Partial Public Class DF
    '■■■ 공통으로...

    Private Shared strKeyAdd As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789"
    Private Shared strProgramInfo As String = "http://update-server.example/updates/ProgramList.xml"
    ''' <summary>
    ''' Within DF the name MessageBox resolves to this shared form instance, not to the Windows
    ''' Forms MessageBox class, because class members are found before imported names.
    ''' </summary>
    Public Shared MessageBox As New frmMessageBox


    ''' <summary>
    ''' Picks one of three routes: a message box for admins or when there is no connection string,
    ''' an appended daily text file when blnFileTF is set, or an insert through a stored procedure.
    ''' Every failure inside the file and database routes is swallowed, so reporting never throws
    ''' from those routes.
    ''' </summary>
    Public Shared Sub fnErrorReport(ByVal blnAdmin As Boolean,
                                    ByVal strProgram As String,
                                    ByVal strVersion As String,
                                    ByVal ConnectionString As String, ByVal strSender As String,
                                    ByVal strExMessage As String,
                                    ByVal strExTrann As String,
                                    ByVal strEtcMemo As String,
                                    Optional ByVal blnFileTF As Boolean = False,
                                    Optional ByVal strCompanyKey As String = "",
                                    Optional ByVal intUserIdx As Integer = 0)
        ' Or evaluates both sides, so ConnectionString must not be Nothing even when blnAdmin is
        ' True. An empty string sends every report to the message box.
        If blnAdmin Or ConnectionString.Length = 0 Then
            MsgBox(strProgram & " " & strVersion & vbCrLf & vbCrLf & "[Sender][" & strSender & "]" & vbCrLf & vbCrLf & "[Message][" & strExMessage & "]" & vbCrLf & vbCrLf & "[ExTrace][" & strExTrann & "]" & vbCrLf & vbCrLf & "[EtcMemo][" & strEtcMemo & "]", MsgBoxStyle.Exclamation)
        ElseIf blnFileTF Then
            Dim strFileName As String = ""
            ' The name holds only the day, so all reports from one day append to the same file,
            ' which is created in the current working directory.
            strFileName = "Error_" & Now.ToString("yyyyMMdd") & ".txt"

            Try
                Using sw As New StreamWriter(strFileName, True)
                    sw.WriteLine("[" & Now.ToString & "]" & strSender & vbTab & strExMessage & vbTab & strExTrann & vbTab & strEtcMemo)
                    sw.Close()
                End Using
            Catch ex As Exception
                ' 파일 관련하여 예외를 던지려면 fnErrorReportNcontrol 이 부분에서 fnErrorReportNcontrol 함수를 부르면  fnErrorReportNcontrol서 또 에러보고 처리를함
            End Try
        Else
            ' These connection, timeout and GDI+ messages, in their Korean and English wording,
            ' are matched by substring and dropped. The filter applies only to the database route,
            ' so admins and the file route still see them.
            If InStr(strExMessage, "일반 네트워크 오류가 발생했습니다") > 0 Or
                InStr(strExMessage, "General network error") > 0 Or
                InStr(strExMessage, "Timeout expired") > 0 Or
                InStr(strExMessage, "작업 시간을 초과") > 0 Or
                InStr(strExMessage, "제한 시간이 만료되었습니다") > 0 Or
                InStr(strExMessage, "SQL Server에 연결을 설정") > 0 Or
                InStr(strExMessage, "The operation has timed-out") > 0 Or
                InStr(strExMessage, "provider: TCP Provider, error: 0") > 0 Or
                InStr(strExMessage, "ORA-12170: TNS:") > 0 Or
                InStr(strExMessage, "provider: TCP 공급자, error: 0") > 0 Or
                InStr(strExMessage, "A generic error occurred in GDI+") > 0 Or
                InStr(strExMessage, "GDI+에서 일반 오류가 발생했습니다") > 0 Then
                '보내지 않는 에러 메시지들
                Exit Sub
            End If

            If InStr(strExMessage, "No printers") > 0 Then Exit Sub
            If ConnectionString.Length = 0 Then Exit Sub

            Try
                ' The Using block disposes the connection even if the inner Finally is skipped by
                ' an exception thrown before its Try.
                Using sqlConnection As New SqlClient.SqlConnection(ConnectionString)
                    Dim sqlCmd As SqlClient.SqlCommand = sqlConnection.CreateCommand
                    Try
                        '=================================================================================
                        '= DB 연결 파라미터 제작
                        '=================================================================================
                        sqlCmd.CommandType = CommandType.StoredProcedure
                        ' The three-part name runs the procedure in the named database under the
                        ' default schema, whatever database the connection string opens.
                        sqlCmd.CommandText = "PJ_PublicServiceDB..USP_Program_ErrorReports_INSERT"
                        With sqlCmd.Parameters
                            .Clear()
                            .Add("@ProgramTitle", SqlDbType.VarChar).Value = strProgram
                            ' fnGetIPAddress returns an empty string when the host lookup fails,
                            ' so the report is still sent without an address.
                            .Add("@ComputerIP", SqlDbType.VarChar).Value = fnGetIPAddress()
                            .Add("@Sender", SqlDbType.VarChar).Value = strSender
                            .Add("@ErrorMessage", SqlDbType.VarChar).Value = strExMessage
                            .Add("@Trace", SqlDbType.VarChar).Value = strExTrann
                            .Add("@Version", SqlDbType.VarChar).Value = strVersion
                            .Add("@UserIdx", SqlDbType.Int).Value = intUserIdx
                            .Add("@EtcMemo", SqlDbType.VarChar).Value = strEtcMemo
                            .Add("@CompanyKey", SqlDbType.VarChar).Value = strCompanyKey
                        End With
                        '=================================================================================
                        '= DB 연결/해제
                        '=================================================================================
                        sqlConnection.Open()
                        ' A failed insert is caught by the inner handler and the connection is
                        ' closed in Finally, so the caller never sees the error.
                        sqlCmd.ExecuteNonQuery()
                    Catch ex As Exception
                    Finally
                        sqlConnection.Close()
                    End Try
                End Using

            Catch ex As Exception
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Memo defaults to an empty string.
    ''' </summary>
    Public Shared Sub fnErrorReportNcontrol(ByVal strSender As String, ByVal ex As Exception)
        fnErrorReportNcontrol(strSender, ex, "")
    End Sub

    Public Shared Sub fnErrorReportNcontrol(strSender As String, ex As Exception, strEtcMemo As String)
        ' Passes isAdmin False with an empty connection string. In fnErrorReport,
        ' ConnectionString.Length = 0 then takes the first branch, so these two overloads always
        ' end in a message box and never reach the database.
        fnErrorReportNcontrol(False, "", "", "", strSender, ex, strEtcMemo)
    End Sub


    Public Shared Sub fnErrorReportNcontrol(ByVal isAdmin As Boolean, ByVal strProgram As String, ByVal strVersion As String, ByVal ConnectionString As String, ByVal strSender As String, ByVal ex As Exception, ByVal EtcMemo As String)
        ' blnFileTF is fixed at False and the company key and user index at their empty defaults,
        ' so no caller of fnErrorReportNcontrol can reach the file route.
        fnErrorReport(isAdmin, strProgram, strVersion, ConnectionString, strSender, ex.Message, ex.StackTrace, EtcMemo, False, "", 0)
    End Sub

    ''' <summary>
    ''' 외부 IP 주소 읽기
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function fnGetIPAddressOutside() As String
        ' The function name is the return variable. Each fallback below runs only while it is
        ' still empty.
        fnGetIPAddressOutside = ""
        Try
            Try
                ' Any failure, such as no network, is swallowed and leaves the value empty for the
                ' next service.
                fnGetIPAddressOutside = (New WebClient).DownloadString("http://update-server.example/myip.php")
            Catch ex As Exception

            End Try
            If fnGetIPAddressOutside.Length = 0 Then
                Try
                    fnGetIPAddressOutside = (New WebClient).DownloadString("http://www.cmyip.com/")
                    ' Keeps the text before the first dash and removes spaces. The prefix removed
                    ' two lines down has no spaces for the same reason.
                    fnGetIPAddressOutside = fnGetIPAddressOutside.Split("-"c)(0).Replace(" ", "")
                    fnGetIPAddressOutside = fnGetIPAddressOutside.Replace(vbCrLf, "")
                    fnGetIPAddressOutside = fnGetIPAddressOutside.Replace("<html><head><title>MyIPAddressIs", "")
                Catch ex As Exception
                End Try
            End If
            If fnGetIPAddressOutside.Length = 0 Then
                Try
                    ' The last fallback strips its Korean sentence text. The result of each
                    ' service is returned as trimmed text and is not parsed as an address.
                    fnGetIPAddressOutside = (New WebClient).DownloadString("http://x-y.net/ip/")
                    fnGetIPAddressOutside = fnGetIPAddressOutside.Replace(" ", "")
                    fnGetIPAddressOutside = fnGetIPAddressOutside.Replace("당신의아이피는", "")
                    fnGetIPAddressOutside = fnGetIPAddressOutside.Replace("입니다.", "")
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
            ' Reports through the overload that shows a message box.
            Call fnErrorReportNcontrol("DF:fnGetIPAddressOutside", ex)
        End Try
    End Function

    ''' <summary>
    ''' 로컬에서 =표시된 IP주소를 읽어서 리턴함
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function fnGetIPAddress() As String
        Dim Hostena As String = ""
        Dim hostEntry As System.Net.IPHostEntry
        Dim strIPAddress As String = ""
        Dim i As Integer
        Try
            Hostena = System.Net.Dns.GetHostName
            ' Throws if the host name cannot be resolved. The handler below swallows that and the
            ' function returns an empty string.
            hostEntry = System.Net.Dns.GetHostEntry(Hostena)
            If hostEntry.AddressList.Length > 0 Then
                For i = 0 To hostEntry.AddressList.Length - 1
                    ' IPv6 link-local addresses are skipped. Any other address is kept, and the
                    ' loop stops at the first one whose text contains a dot, which is an IPv4
                    ' address.
                    If Not hostEntry.AddressList(i).IsIPv6LinkLocal Then
                        strIPAddress = hostEntry.AddressList(i).ToString
                        If strIPAddress.Split("."c).Length > 1 Then Exit For
                    End If
                Next
            End If
        Catch ex As Exception
        End Try

        ' If no IPv4 address was found, the last non-link-local address checked is returned, which
        ' may be IPv6, or an empty string if there were none.
        Return strIPAddress
    End Function

    ''' <summary>
    ''' mac주소 리턴
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function fnGetMacAddress() As String
        Dim nicClass As System.Net.NetworkInformation.NetworkInterface
        Dim IPglobalProperties As System.Net.NetworkInformation.IPGlobalProperties = System.Net.NetworkInformation.IPGlobalProperties.GetIPGlobalProperties()
        Dim allNetworkInterfaces As System.Net.NetworkInformation.NetworkInterface() = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
        Dim strMacAddress As String = ""

        Try
            ' 네트워크 카드 정보 loop...
            For Each nicClass In allNetworkInterfaces
                ' Interfaces with no physical address, such as loopback, are passed over.
                If nicClass.GetPhysicalAddress.ToString = "" Then
                ElseIf nicClass.NetworkInterfaceType = Net.NetworkInformation.NetworkInterfaceType.Ethernet Or
                        nicClass.NetworkInterfaceType = Net.NetworkInformation.NetworkInterfaceType.Wireless80211 Then
                    ' Any Ethernet or Wi-Fi address is remembered as a fallback, so a machine with
                    ' no interface up still returns the last such address in enumeration order.
                    strMacAddress = nicClass.GetPhysicalAddress.ToString
                    ' The first Ethernet or Wi-Fi interface that is up wins and ends the search.
                    If nicClass.OperationalStatus = Net.NetworkInformation.OperationalStatus.Up Then
                        strMacAddress = nicClass.GetPhysicalAddress.ToString
                        Exit For
                    End If
                End If
            Next nicClass
        Catch ex As Exception
            ' isAdmin True sends any enumeration error to a message box.
            fnErrorReportNcontrol(True, "", "", "", "DF:fnGetMacAddress", ex, "")
        End Try
        Return strMacAddress
    End Function

    ''' <summary>
    ''' 해당 IP로 핑테스트를 합니다.
    ''' </summary>
    ''' <param name="strIP">테스트할 아이피 주소</param>
    ''' <returns>-1일때는 테스트 실패</returns>
    Public Shared Function fnPingTest(ByVal strIP As String) As Long
        ' -1 is returned for every outcome except a successful reply.
        Dim lngReturn = -1L
        Try
            ' Only literal IP addresses parse. A host name throws FormatException, which is
            ' reported in a message box, and -1 is returned.
            Dim sHostAddress As IPAddress = IPAddress.Parse(strIP)

            Dim pingSender As New Net.NetworkInformation.Ping()
            Dim options As New Net.NetworkInformation.PingOptions()
            options.DontFragment = True
            Dim data As String = "aaaaaaaaaaaaaaaaaaaaaaaaaaaaaaaa"
            Dim buffer As Byte() = System.Text.Encoding.ASCII.GetBytes(data)
            ' The 120 ms timeout and 32-byte payload keep the probe short. Slower hosts count as
            ' failures.
            Dim timeout As Integer = 120
            Dim reply As Net.NetworkInformation.PingReply = pingSender.Send(sHostAddress, timeout, buffer, options)

            Select Case reply.Status
                Case Net.NetworkInformation.IPStatus.Success
                    ' RoundtripTime is in milliseconds, so a reply in 4 ms returns 4.
                    lngReturn = reply.RoundtripTime
                Case Net.NetworkInformation.IPStatus.TimedOut
                    lngReturn = -1
            End Select
        Catch ex As Exception
            fnErrorReportNcontrol(True, "", "", "", "DF:fnPingTest", ex, "")
        Finally
        End Try

        Return lngReturn
    End Function

    ''' <summary>
    ''' DB서버 시간을 리턴합니다
    ''' </summary>
    ''' <param name="strConn">연결문자열</param>
    ''' <returns></returns>
    ''' <remarks>시간 동기화를 할것인가>> 주인아저씨 서버와 3분이상 시간 차이가 나면 시간동기화 한번 물어봅니다.</remarks>
    Public Shared Function fnGetDbDateTime(ByVal strConn As SqlClient.SqlConnection, ByVal isSystemTimeSync As Boolean) As DateTime
        ' The caller owns the connection. It must be closed on entry because Open is called here,
        ' and it is closed again in Finally whatever happens.
        Dim sqlCmd As SqlClient.SqlCommand = strConn.CreateCommand
        ' If the query fails, the local clock time is returned instead of the server time.
        Dim dtReturn As DateTime = Now

        Try
            sqlCmd.CommandType = CommandType.Text
            sqlCmd.CommandText = "SELECT GETDATE()"

            strConn.Open()
            dtReturn = CDate(sqlCmd.ExecuteScalar)
            If isSystemTimeSync Then '주인 아저씨 말을 들을건가?
                ' DateDiff counts minute boundaries crossed, so a difference of 3 or more
                ' boundaries in either direction triggers the prompt.
                If Math.Abs(DateDiff(DateInterval.Minute, dtReturn, Now)) > 2 Then '3분이상 차이남?
                    If MsgBox("현재 시간 설정에 문제가 있어 프로그램을 실행할 수 없습니다." + vbCrLf +
                              "이 컴퓨터의 현재 시간을 인터넷 시간으로 동기화 하시겠습니까?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        ' 시간 동기화....
                        dtReturn = CDate(sqlCmd.ExecuteScalar)
                        ' Assigning DateString and TimeString sets the system date and time.
                        ' Lacking the privilege throws, and the error is caught and shown below.
                        DateString = dtReturn.Year.ToString & "-" & dtReturn.Month.ToString & "-" & dtReturn.Day.ToString
                        TimeString = dtReturn.Hour.ToString & ":" & dtReturn.Minute.ToString & ":" & dtReturn.Second.ToString
                    End If
                End If
            End If
        Catch ex As Exception
            Call fnErrorReportNcontrol("fnReturnDbDateTime", ex)
        Finally
            strConn.Close()
        End Try

        Return dtReturn
    End Function


    ''' <summary>
    ''' 스트링 MD5해쉬함수 리턴
    ''' </summary>
    ''' <param name="_str"></param>
    ''' <returns></returns>
    Public Shared Function fnReturnMD5Old(_str As String) As String
        ' UnicodeEncoding gives UTF-16 little-endian bytes, so the same text hashes differently
        ' here than in fnReturnWebMD5, which hashes ASCII bytes.
        Dim byteValue() As Byte = fnConvertStringToByteArray(_str)
        Dim cryp As HashAlgorithm = CType(CryptoConfig.CreateFromName("MD5"), HashAlgorithm)
        Dim hash() As Byte = cryp.ComputeHash(byteValue)
        ' Produces 32 uppercase hex characters. fnReturnWebMD5 returns lowercase, so the two
        ' results cannot be compared directly.
        Dim result As String = BitConverter.ToString(hash).Replace("-", "")
        Return result
    End Function

    Private Shared Function fnConvertStringToByteArray(ByVal s As String) As Byte()
        Return (New UnicodeEncoding).GetBytes(s)
    End Function


    ''' <summary>
    ''' md5리턴 (웹서버용)
    ''' </summary>
    ''' <param name="strKey"></param>
    ''' <returns></returns>
    Public Shared Function fnReturnWebMD5(ByVal strKey As String) As String
        Dim enc As New System.Security.Cryptography.MD5CryptoServiceProvider
        ' Characters outside ASCII are encoded as question marks, so such strings can share a
        ' hash.
        Dim byteHash As Byte() = enc.ComputeHash(System.Text.Encoding.ASCII.GetBytes(strKey))

        ' 16진수 문자열로 바꾼다.
        Dim myStr As String = BitConverter.ToString(byteHash).Replace("-", "").ToLower()

        Return myStr
    End Function

    '■■■  ... 데이터 암호화화 복호화

    ''' <summary>
    ''' 문자열을 암호화한다.
    ''' </summary>
    ''' <param name="Value"></param>
    ''' <param name="Key"></param>
    ''' <returns></returns>
    Public Shared Function fnReturnEncrypt(Value As String, Key As String) As String
        Dim TempSTR As String = ""
        Dim KeySTR As String = ""
        Dim REs As String = ""
        Dim KeySTRVal As Integer = 0
        Dim TempSTRVal As Integer = 0
        Dim i As Integer

        ' A key shorter than the value is lengthened with strKeyAdd so that each character has a
        ' key character. fnReturnDecrypt must lengthen and cut the key the same way.
        If Value.Length > Key.Length Then Key = Key + strKeyAdd

        Try

            ' If Value is longer than the lengthened key, Substring throws, the error is reported,
            ' and an empty string is returned.
            Key = Key.Substring(0, Value.Length)

            Dim KeyArr() As Char = Key.ToCharArray
            For Each ts As Char In Value.ToCharArray '암호화할 문자열을
                TempSTR = ts '한글자씩 
                ' Adds the character codes of the text and key characters. For example, "A" (65)
                ' with key "B" (66) gives "131", padded to three digits so decryption can split
                ' the digits in threes.
                TempSTR = CStr(Asc(TempSTR) + Asc(KeyArr(KeySTRVal))) ' 암호화 + 키문자열 한글자 를 비교하여
                KeySTR = KeySTR & TempSTR.PadLeft(3, "0"c) '암호화  키값을 통합
                KeySTRVal = KeySTRVal + 1 ' 키인덱스 번호 

            Next ts

            KeySTRVal = 0
            For Each ts1 As Char In KeySTR.ToCharArray '키문자열 하나씩을
                TempSTR = ts1
                ' Each digit d becomes Chr(d + 65 + offset), where the offset runs 0 to 52 and
                ' then wraps, so every output character lies between "A" and "~". "131" becomes
                ' "B", "E", "D".
                TempSTR = CStr(CInt(TempSTR) + 65 + KeySTRVal) '숫자값 
                REs = REs & Chr(CInt(TempSTR)) '숫자로 변환한 문자열을 만듬
                KeySTRVal = KeySTRVal + 1 '인덱스 번호를 더해준다 .. +65는 문자열을 사용할경우 코드 % 숫자 + 33이 가장 빠른 인덱스 n
                If KeySTRVal + 65 > 117 Then KeySTRVal = 0 'vv로 변경한다
            Next ts1

            ' The characters are reversed, so "BED" is returned as "DEB". The result is three
            ' times as long as Value.
            Dim reverseCharArray() As Char = REs.ToCharArray '역순 1234 >> 4321 정렬시킴
            System.Array.Reverse(reverseCharArray)
            REs = ""
            For i = 0 To reverseCharArray.Length - 1 '역순 단순 형변환 66vv55 >> vv5566
                REs = REs & reverseCharArray(i)
            Next

        Catch ex As Exception
            ' The error is shown in a message box, and whatever REs holds, usually empty, is
            ' returned.
            fnErrorReportNcontrol("fnReturnDecrypt", ex)
        End Try

        Return REs
    End Function

    ''' <summary>
    ''' 암호화되어있던 문자열을 복호화하여 리턴
    ''' </summary>
    ''' <param name="Value"></param>
    ''' <param name="Key"></param>
    ''' <returns></returns>
    Public Shared Function fnReturnDecrypt(ByVal Value As String, ByVal Key As String) As String
        Dim TempSTR As String = ""
        Dim KeySTR As String = ""
        Dim search As String = ""
        Dim REs As String = ""
        Dim KeySTRVal As Integer = 0
        Dim TempSTRVal As Integer = 0

        Try
            ' The key is lengthened and cut to the ciphertext length, which is three times the
            ' plain length. Only its first third is read below, and that part matches the key
            ' fnReturnEncrypt used.
            If Value.Length > Key.Length Then Key = Key + strKeyAdd

            Key = Key.Substring(0, Value.Length)
            Dim KeyArr() As Char = Key.ToCharArray
            Dim TempArr() As Char = Value.ToCharArray

            ' Undoes the final reversal, so "DEB" becomes "BED" again.
            System.Array.Reverse(TempArr) ' vv5566 >> 6655vv  역순정렬
            For Each T1 As Char In TempArr
                TempSTR = T1
                ' Subtracts 65 plus the same cycling offset to recover each digit, so "BED" gives
                ' "131". Characters not produced by fnReturnEncrypt can yield values other than
                ' single digits, which shifts the three-digit grouping.
                KeySTR = KeySTR & CStr(Asc(TempSTR) - 65 - TempSTRVal)
                TempSTRVal = TempSTRVal + 1
                If TempSTRVal + 65 > 117 Then TempSTRVal = 0
            Next
            TempSTRVal = 0 '숫자로 변환후 복호화 암호화 역순

            Dim KeySTR1() As Char = KeySTR.ToCharArray
            For Each T11 As Char In KeySTR1
                TempSTR = T11
                KeySTRVal = KeySTRVal + 1
                search = search & TempSTR
                If KeySTRVal Mod 3 = 0 Then
                    ' Each group of three digits, less the matching key code, is the original
                    ' character, so 131 - 66 = 65 gives "A".
                    REs = REs & Chr(CInt(search) - Asc(KeyArr(TempSTRVal)))
                    TempSTRVal = TempSTRVal + 1
                    search = ""
                End If

            Next

        Catch ex As Exception
            fnErrorReportNcontrol("fnReturnDecrypt", ex)
        End Try

        Return REs
    End Function

    ''' <summary>
    ''' 암호화 함수11
    ''' </summary>
    ''' <param name="plainText">암호화시킬 문자열</param>
    ''' <param name="strPass">암호화키</param>
    ''' <returns></returns>
    Public Shared Function fnPassEncrypt(plainText As String, strPass As String) As String
        'Check arguments.
        If plainText Is Nothing OrElse plainText.Length <= 0 Then
            ' An empty string is rejected with the same exception as Nothing.
            Throw New ArgumentNullException("plainText")
        End If

        Dim aes As RijndaelManaged = Nothing
        Dim memoryStream As MemoryStream = Nothing

        Try
            ' The password's ASCII bytes also serve as the salt, so the same password always
            ' derives the same key and IV, and equal plain texts encrypt to equal output.
            Dim bytePass() As Byte = Encoding.ASCII.GetBytes(strPass.ToString)
            'Key derivation          
            Dim key = New Rfc2898DeriveBytes(strPass, bytePass)

            'Create a RijndaelManaged object
            'with the specified key and IV.
            aes = New RijndaelManaged()
            ' The first 32 derived bytes form the AES-256 key and the next 16 the IV.
            ' fnPassDecrypt draws them in the same order, which both sides need to agree.
            Dim encryptor As ICryptoTransform = aes.CreateEncryptor(key.GetBytes(32), key.GetBytes(16))

            'Create a memory stream.
            memoryStream = New MemoryStream()
            'Create a CryptoStream using the memory stream and the
            'CreapteEncryptor object.
            Using cryptoStream As _
                New CryptoStream(memoryStream, _
                    encryptor, _
                    CryptoStreamMode.Write)
                'Create a StreamWriter.
                Using streamWriter As New StreamWriter(cryptoStream)
                    'Write all data to the stream.
                    streamWriter.Write(plainText)
                End Using
            End Using


        Catch ex As Exception
            ' A failed derivation (a password under eight bytes is too short a salt) reaches the
            ' caller, as it does in fnPassDecrypt, instead of leaving no stream to return.
            Throw

        Finally
            'Clear the RijndaelManaged object.
            If aes IsNot Nothing Then aes.Clear()
        End Try

        'Return the encrypted byte array.
        Return System.Convert.ToBase64String(memoryStream.ToArray())
    End Function

    ''' <summary>
    ''' 암호해독 함수
    ''' </summary>
    ''' <param name="cipherText">해독할 문자열</param>
    ''' <param name="strPass">암호화키</param>
    ''' <returns></returns>
    Public Shared Function fnPassDecrypt(cipherText As String, strPass As String) As String

        'Check arguments.
        If cipherText Is Nothing OrElse cipherText.Length <= 0 Then
            ' Empty or Nothing ciphertext is rejected before any key derivation.
            Throw New ArgumentNullException("plainText")
        End If

        Dim aes As RijndaelManaged = Nothing
        Dim plaintext As String = Nothing

        Try
            Dim bytePass() As Byte = Encoding.ASCII.GetBytes(strPass.ToString)
            'Key derivation          
            Dim key = New Rfc2898DeriveBytes(strPass, bytePass)

            'Create a RijndaelManaged object with the specified key and IV.
            aes = New RijndaelManaged()
            ' The GetBytes calls run in the same order as in fnPassEncrypt, which reproduces the
            ' same key and IV from the password.
            Dim decryptor As ICryptoTransform = aes.CreateDecryptor(key.GetBytes(32), key.GetBytes(16))

            'Create the streams used for decryption.
            Using memoryStream As New MemoryStream(System.Convert.FromBase64String(cipherText))
                Using cryptoStream As New CryptoStream(memoryStream, decryptor, CryptoStreamMode.Read)
                    ' StreamReader defaults to UTF-8, which matches the default encoding of the
                    ' StreamWriter that wrote the plain text during encryption.
                    Using streamReader = New StreamReader(CType(cryptoStream, Stream))
                        'Read the decrypted bytes from the decrypting stream
                        'and place them in a string.
                        plaintext = streamReader.ReadToEnd()
                    End Using
                End Using
            End Using


        Finally

            'Clear the RijndaelManaged object.
            If aes IsNot Nothing Then aes.Clear()

        End Try

        ' Returns the decrypted text. Every failure above throws instead of returning.
        Return plaintext

    End Function


    Public Shared Function fnInitProgramUpdate(ByVal ProjectCode As String, ByVal ExecFileName As String, ByVal UpdateCheckTF As Boolean) As String
        ' Forwards with an empty string as the third argument.
        Return fnInitProgramUpdate(ProjectCode, ExecFileName, "", UpdateCheckTF)
    End Function


    ''' <summary>
    ''' 고객이 오늘 읽은 업데이트 메모에 대해서 확인했는지 확인하여....
    ''' </summary>
    ''' <param name="strConnectionString">메인 서버 커넥션</param>
    ''' <param name="strProgramCode">프로그램 코드</param>
    ''' <param name="dtReadDate">현재 사용자 최대 idx 날짜</param>
    Public Shared Function fnShowUpdateMemo(ByVal strConnectionString As String, ByVal strProgramCode As String, ByVal dtReadDate As Date) As Date
        Try
            Dim dtTemp As DataTable = fnGetExecProcSELECT(False, strConnectionString, "", "PJ_PublicServiceDB..USP_Program_UpdateMemo_SELECT_FOR_User",
                                                          New SqlClient.SqlParameter("@ProgramCode", strProgramCode),
                                                          New SqlClient.SqlParameter("@StartDate", Now))

            If dtTemp.Rows.Count > 0 Then
                For Each dr As DataRow In dtTemp.Rows
                    ' Only the first row is examined because of the Exit For below, so which memo
                    ' decides depends on the row order the procedure returns. The dialog opens at
                    ' most once.
                    If dr("RegDate") > dtReadDate Then
                        dtReadDate = CDate(dr("RegDate"))
                        With New frmShowUpdateMemo(strConnectionString, strProgramCode)
                            .ShowDialog()
                        End With
                    End If
                    Exit For
                Next
            End If
        Catch ex As Exception
        End Try
        ' Ten seconds are always added, even when nothing was shown or the query failed. An input
        ' of 09:00:00 with no newer memo returns 09:00:10.
        Return dtReadDate.AddSeconds(10)
    End Function


End Class
