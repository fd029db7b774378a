Imports System.IO
Imports System.Net
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' 인터넷 익스플로러와 WScript.Network 대역 (CreateObject 로 찾음), 그리고 진짜 SMTP 서버로 메일 보내기
''' </summary>
Public Class WindowsProgramsTests
    ''' <summary>
    ''' Each entry is an array whose element 0 is the address and element 1 is the posted body; the
    ''' copy is taken under the list's lock.
    ''' </summary>
    Private Shared Function fnNavigations() As List(Of String())
        SyncLock ComObjects.InternetExplorer.Navigations
            Return ComObjects.InternetExplorer.Navigations.ToList
        End SyncLock
    End Function

    <Fact>
    Public Sub WebPagesReachTheBrowserWithTheirAddressAndBody()
        ' The navigation list is shared with other tests, so only entries added after this count
        ' are checked.
        Dim intBefore = fnNavigations().Count
        Using frm As New frm0AllControl
            frm.Show() : Application.DoEvents()
            ' The map button's navigation comes first and is checked at navs(0) with the encoded
            ' query.
            fnClick(fnCtl(Of Control)(frm, "btnMap"))
            frm.Close()
        End Using
        DF.fnViewWebPage("http://www.example.com/page?a=1")
        ' With True, the query moves into the body: "login?id=hong&pw=1" becomes the address
        ' ".../login" and the body "id=hong&pw=1".
        DF.fnViewWebPage("http://www.example.com/login?id=hong&pw=1", True, "http://www.example.com/")
        ' Pairs are joined as name=value with "&", giving "name=hong&no=7".
        DF.fnViewWebPage("http://www.example.com/form", New MyCode("name", "hong"), New MyCode("no", "7"))
        ' The carrier is given once by name and once by enum value; the dash in "123-456" is
        ' dropped, giving "123456".
        DF.fnViewLogisInfo("한진택배", "123-456")
        DF.fnViewLogisInfo(DF.LogisCompany.Logen, "987")
        Dim navs = fnNavigations().Skip(intBefore).ToList
        Assert.Equal("http://map.naver.com/?query=" & DF.fnEncodingChageURLto("주소"), navs(0)(0))
        Assert.Equal({"http://www.example.com/page?a=1", ""}, navs(1))
        Assert.Equal({"http://www.example.com/login", "id=hong&pw=1"}, navs(2))
        Assert.Equal({"http://www.example.com/form", "name=hong&no=7"}, navs(3))
        Assert.Equal("http://www.hanjinexpress.hanjin.net/customer/plsql/hddcw07.result?wbl_num=123456", navs(4)(0))
        Assert.StartsWith("https://www.ilogen.com/iLOGEN.Web/TRACE/TraceDetail.aspx?slipno=987&", navs(5)(0))
    End Sub

    <Fact>
    Public Sub NetworkDrivesAreMappedAndRemovedWithEachAnswer()
        ' The expected codes differ only by whether the drive letter has a colon ("Y:" gives "A",
        ' "Y" gives "B"); an unreachable share gives "D".
        Assert.Equal("A", DF.fnConnectNetDir("Y:", "127.0.0.1\공유", "user", "pw"))
        Assert.Equal("B", DF.fnConnectNetDir("Y", "127.0.0.1\공유", "user", "pw"))
        Assert.Equal("D", DF.fnConnectNetDir("X", "10.255.0.1\없는공유", "user", "pw"))
        Assert.Equal("A", DF.fnConnectNetDirDis("Y:"))
        Assert.Equal("B", DF.fnConnectNetDirDis("Y"))
    End Sub

    <Fact>
    Public Sub MailWithAttachmentAndBccIsDelivered()
        Dim strDir = Path.Combine(Path.GetTempPath, "todaydo-mail")
        ' Starts from an empty folder, so the first message this run delivers is 1.eml.
        If Directory.Exists(strDir) Then Directory.Delete(strDir, True)
        ' Runs python3 natively with the port, the mail folder, the user name and the password as
        ' arguments.
        Dim p = fnStart("/usr/bin/python3", Path.Combine(strRepoRoot, "stubs", "Smtp", "smtpd.py") & " 2526 " & strDir & " mailer secret", New List(Of String), True)
        Try
            fnWaitForPort(2526)
            ' Read only after the port answers, when the server's certificate is expected in the
            ' mail folder.
            Dim cert As New X509Certificate2(Path.Combine(strDir, "cert.pem"))
            ' Accepts only a certificate whose hash equals the file's; the callback is
            ' process-wide, so it is cleared in Finally.
            ServicePointManager.ServerCertificateValidationCallback = Function(s, c, ch, e) c IsNot Nothing AndAlso c.GetCertHashString = cert.GetCertHashString
            Dim strAttach = Path.Combine(strDir, "첨부.txt")
            File.WriteAllText(strAttach, "첨부 내용")
            ' The BCC list ends with ";", yet only one extra recipient must appear in X-Rcpt-To.
            Assert.Equal("성공", DF_EMAIL.fnSendMail("localhost", 2526, "mailer", "secret", "hong@example.com", "sender@example.com", "제목입니다",
                                                    "<b>본문</b>", strAttach, "보낸이", "홍길동", "bcc1@example.com;"))
            Dim strMail = File.ReadAllText(Path.Combine(strDir, "1.eml"))
            Assert.Contains("X-Rcpt-To: hong@example.com, bcc1@example.com", strMail)
            Assert.Contains("content-type: text/html", strMail.ToLowerInvariant)
            ' The non-ASCII attachment name is expected as a UTF-8 base64 encoded word.
            Assert.Contains("attachment; filename=""=?utf-8?B?" & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("첨부.txt")) & "?=""", strMail)
            Assert.Contains(Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("첨부 내용")), strMail)
            ' 잘못된 주소는 코드의 안내문
            Assert.Equal("Email주소를 확인하세요", DF_EMAIL.fnSendMail("localhost", 2526, "mailer", "secret", "hong@localhost", "sender@example.com", "제목", "본문"))
            ' 틀린 비밀번호는 서버가 바로 거절하고, 그 말을 돌려준다
            Dim sw = Stopwatch.StartNew
            Dim strRefused = DF_EMAIL.fnSendMail("localhost", 2526, "mailer", "wrong", "hong@example.com", "sender@example.com", "제목", "본문")
            ' 535 is the SMTP authentication-failure reply, returned as the result text.
            Assert.StartsWith("535", strRefused)
            ' Checks the refusal comes back quickly rather than after a timeout.
            Assert.InRange(sw.Elapsed.TotalSeconds, 0, 10)
        Finally
            ServicePointManager.ServerCertificateValidationCallback = Nothing
            ' Stops the SMTP server now instead of waiting for process exit.
            p.Kill()
        End Try
    End Sub
End Class
