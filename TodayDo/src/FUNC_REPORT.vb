' Routes this program's message boxes and error reports to RaltaRix.DF. The message box call adds
' a fixed caption. The error-report overloads each fill in a default and pass down to the
' four-string version. That version takes the first method name from the stack trace, appends it
' to the sender and forwards everything with the application version.
Imports RaltaRix

Module FUNC_REPORT
    Public VAR_PROGRAM_CODE As String = "TODAYDO"

    Public Function fnMessageBox(ByVal MsgType As RaltaRix.DF.MessageType, _
                                 ByVal strAddMessage As String) As Boolean

        ' Returns RaltaRix.DF's result unchanged.
        Return RaltaRix.DF.fnMessageBox(MsgType, _
                                        strAddMessage, _
                                        "오늘 뭐했나")
    End Function

    Public Sub fnErrorReport(ByVal ex As System.Exception)
        ' Reports with an empty sender.
        fnErrorReport("", ex)
    End Sub

    ''' <summary>
    ''' 에러 메세지 표시 함수
    ''' </summary>
    Public Sub fnErrorReport(ByVal strSender As String, _
                             ByVal ex As System.Exception)

        fnErrorReport(strSender, ex, "")
    End Sub

    ''' <summary>
    ''' 에러 메세지 표시 함수
    ''' </summary>
    Public Sub fnErrorReport(ByVal strSender As String, _
                             ByVal ex As System.Exception, _
                             ByVal strEtcMemo As String)

        ' Splits the exception into message and stack-trace text for the string overload.
        fnErrorReport(strSender, ex.Message, ex.StackTrace, strEtcMemo)
    End Sub

    ''' <summary>
    ''' 에러 메세지 표시 함수
    ''' </summary>
    Public Sub fnErrorReport(ByVal strSender As String,
                             ByVal strExMessage As String,
                             ByVal strExTrann As String,
                             ByVal strEtcMemo As String)

        Dim strLastLocNm As String = ""

        ' Any failure while parsing is swallowed, so the report is still sent with the sender left
        ' unchanged.
        Try

            '마지막으로 실행된 위치를 찾는다...
            RaltaRix.DF.fnShowMsgHiddenMsg()
            ' Both the Korean and English frame markers become one ideographic-space delimiter, so
            ' a single Split handles either trace language.
            strLastLocNm = strExTrann.Replace("위치:", ChrW(&H3000)).Replace("   at ", ChrW(&H3000))
            ' The first frame piece is where the error was thrown. "   at A.B()\n   at C.D(x)" gives "A.B()".
            strLastLocNm = strLastLocNm.Split(ChrW(&H3000))(Math.Min(1, strLastLocNm.Split(ChrW(&H3000)).Length - 1))
            ' Cuts at the first "(" to drop the parameter list.
            strLastLocNm = strLastLocNm.Split("("c)(0)

            '에러가 난 위치를 찾는다....
            strSender &= ":" & strLastLocNm
        Catch ex As Exception

        End Try

        RaltaRix.DF.fnErrorReport(True,
                                  "",
                                  My.Application.Info.Version.ToString(),
                                  "",
                                  strSender,
                                  strExMessage,
                                  strExTrann,
                                  strEtcMemo,
                                  False,
                                  "",
                                  0)
    End Sub
End Module
