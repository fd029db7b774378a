' Sends one UTF-8 HTML mail over SMTP with SSL and explicit credentials, adding ";"-separated Bcc
' addresses and file attachments, and returns a status string rather than throwing. The initial
' success text is returned only if Send completes; otherwise the result is a fixed address or
' attachment message, or the caught exception's message. The class also maps file extensions to
' MIME types and fills a combo box with preset SMTP providers whose host and port suit the
' sender's arguments.
Imports System.Net
Imports System.Net.Mail
Imports System.Text
Imports System.IO

Public Class DF_EMAIL

    ''' <summary>
    ''' strPopServerURL is used as the SMTP host.
    ''' </summary>
    Public Shared Function fnSendMail(ByVal strPopServerURL As String, ByVal intPort As Integer, ByVal strUserID As String, _
    ByVal strUserPWD As String, ByVal strTo As String, ByVal strSender As String, ByVal strSubject As String, _
    ByVal strBody As String, Optional ByVal strAttach As String = "", Optional ByVal strSenderName As String = "", _
    Optional ByVal strToName As String = "", Optional ByVal strToAdd As String = "") As String

        Dim strLastError As String = "성공"
        'MailAddress 에서 email address 앞단의 닉네임을 지우면 test@test.com 형태로 만들어 줄수 있다.

        Dim mClient As SmtpClient
        Dim mMail As MailMessage

        Try

            '인증방식 이용
            mMail = New MailMessage
            mClient = New SmtpClient(strPopServerURL, intPort)

            'SMTP Server의 ID,PWD를 통하여 인증을 하거나, 필요없는 경우도 있음.
            'SMTP Server에 인증이 필요없는 경우 아래는 필요없음
            ' (&) 하기에서 인증이 필요해서 이것을 넣음
            ' The given ID and password are the credentials; Mono refuses default (Windows)
            ' credentials outright.
            mClient.UseDefaultCredentials = False
            ' With SmtpClient this negotiates TLS on the plain connection (STARTTLS), which
            ' matches port 587 in the presets.
            mClient.EnableSsl = True
            mClient.Credentials = New NetworkCredential(strUserID, strUserPWD)

            ' An invalid sender or recipient address throws here or at the next Add, which the
            ' outer Catch turns into the returned message.
            mMail.From = New MailAddress(strSender, strSenderName)

            mMail.To.Add(New MailAddress(strTo, strToName))
            mMail.Subject = strSubject
            mMail.Body = strBody
            mMail.BodyEncoding = Encoding.UTF8
            mMail.IsBodyHtml = True 'HTML 형태로 보낼경우에 설정
            mMail.SubjectEncoding = Encoding.UTF8
            Dim strEach As String
            ' For example "a@x;b@y;" splits into "a@x", "b@y" and "", giving two Bcc recipients.
            If strToAdd.Length > 0 Then
                For Each strEach In strToAdd.Split(";")
                    ' Empty entries, such as after a trailing ";", are skipped as attachments are.
                    If strEach.Length > 0 Then mMail.Bcc.Add(strEach)
                Next
            End If

            ' And (not AndAlso) evaluates all three, so fnValidEmail runs even for an empty
            ' recipient.
            If strSender.Length > 0 And strTo.Length > 0 And DF.fnValidEmail(strTo) Then

                For Each strEach In strAttach.Split(";")
                    If strEach.Length > 0 Then
                        Try
                            ' A missing file only warns and the mail is still sent without it,
                            ' whereas an exception while attaching returns early and nothing is
                            ' sent.
                            If File.Exists(strEach) Then 'True Or False
                                Dim mAttachment As Attachment = New Attachment(strEach)
                                mMail.Attachments.Add(mAttachment) 'Attachment 파일 첨부..생략가능
                            Else
                                DF.fnMessageBox(DF.MessageType.MsgEtcExclamation, "첨부파일을 확인하세요", "첨부파일")
                            End If

                        Catch ex As Exception
                            DF.fnMessageBox(DF.MessageType.MsgEtcExclamation, "첨부파일을 확인하세요", "첨부파일")
                            Return "첨부파일을 확인하세요"

                        End Try
                    End If
                Next

                ' Blocks until the server accepts or fails; an SmtpException lands in the outer
                ' Catch.
                mClient.Send(mMail)
            Else
                strLastError = "Email주소를 확인하세요"

            End If

        Catch ex As Exception
            strLastError = ex.Message

        End Try

        Return strLastError 'function type boolean이면 multi-return로 성공실패정도만 처리가능, 따라서 function type을 string으로 변경

    End Function

    Private Shared Function fnSendMailGetContentType(ByVal strAttach As String) As String

        Dim strContentType As String = "Application/octet-stream"

        Try

            ' Takes the text after the last dot, upper-cased: "photo.jpg" gives "JPG" and
            ' image/jpeg; a name with no dot is compared whole and falls back to octet-stream.
            Select Case strAttach.Split(".")(strAttach.Split(".").Length - 1).ToUpper
                Case "JPG"
                    strContentType = "image/jpeg"

                Case "GIF"
                    strContentType = "image/gif"

            End Select

        Catch ex As Exception
            ' The path is appended so the failing file shows up in the rethrown message.
            Throw New Exception("DF_EMAIL:fnSendMailGetContentType:" & ex.Message & ControlChars.NewLine & strAttach, ex)
        End Try

        Return strContentType

    End Function


    '--------------------------------------------------------------
    Public Shared Sub fnSetComboSMTPServer(ByVal cboCombo As ComboBox)
        Try
            cboCombo.BeginUpdate()
            cboCombo.Items.Clear()
            ' The first entry, with an empty host and port 0, stands for no SMTP server and is
            ' selected by default.
            cboCombo.Items.Add(New MyCode("사용안함", "", 0, ""))
            ' Each entry carries display name, host, port and a help link.
            cboCombo.Items.Add(New MyCode("네이버", "smtp.naver.com", 587, "https://help.naver.com/support/contents/contents.nhn?serviceNo=2342&categoryNo=2281"))
            cboCombo.Items.Add(New MyCode("구글Gmail", "smtp.gmail.com", 587, "https://support.google.com/mail/troubleshooter/1668960?hl=ko&rd=2#ts=1665018%2C1665142"))
            cboCombo.Items.Add(New MyCode("다음(한메일)", "smtp.daum.net", 587, "http://cs.daum.net/faq/43/9234.html?faqId=24082#24083"))
            cboCombo.EndUpdate()
            cboCombo.SelectedIndex = 0
        Catch ex As Exception
            Throw New Exception("DF:fnSetComboPayWay" & ex.Message & ControlChars.NewLine, ex)
        End Try
    End Sub

End Class
