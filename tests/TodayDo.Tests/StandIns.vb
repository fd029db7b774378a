Imports System.IO

''' <summary>
''' 시험용으로 띄우는 대역 서버들 (stubs/). 시험 프로세스가 끝나면 함께 끝난다.
''' </summary>
Public Module StandIns
    ''' <summary>
    ''' Guards the lazy start of both servers, so two tests asking at once cannot launch a second
    ''' copy; the log lists are locked on themselves instead.
    ''' </summary>
    Private ReadOnly objLock As New Object
    ''' <summary>
    ''' Stays Nothing until the first fnSqlConnection call and is never reset, so the SQL server
    ''' starts at most once per test process.
    ''' </summary>
    Private procSql As Process
    ''' <summary>
    ''' Filled by the output handler that fnStart attaches; that handler and fnSqlLog both lock on
    ''' this list.
    ''' </summary>
    Private ReadOnly lstSqlLog As New List(Of String)

    Public ReadOnly Property strRepoRoot As String
        Get
            ' Climbs five folders from the output folder: with output in
            ' tests/TodayDo.Tests/bin/Debug/net48, the steps reach Debug, bin, TodayDo.Tests,
            ' tests and then the repository root.
            Return Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", ".."))
        End Get
    End Property

    ''' <summary>
    ''' stubs/SqlServer 를 127.0.0.1:14331 에 띄우고 연결 문자열을 돌려준다.
    ''' </summary>
    Public Function fnSqlConnection() As String
        SyncLock objLock
            If procSql Is Nothing Then
                procSql = fnStart(Path.Combine(strRepoRoot, "stubs", "SqlServer", "bin", "Debug", "net48", "SqlServer.exe"), "14331", lstSqlLog)
                ' The connection string is no use until the server listens, so the caller blocks
                ' here until the port accepts a connection.
                fnWaitForPort(14331)
            End If
        End SyncLock
        ' The port here must match the argument passed to the server above.
        Return "Data Source=127.0.0.1,14331;Initial Catalog=PJ_PublicServiceDB;User ID=todaydo;Password=todaydo"
    End Function

    Private procWeb As Process
    Private ReadOnly lstWebLog As New List(Of String)

    ''' <summary>
    ''' stubs/WebServer 를 127.0.0.1:18081 에 띄우고, 프로그램이 http_proxy 로 그러듯 모든 웹 요청을 그리로 보낸다
    ''' (이 기계의 주소는 바로 간다).
    ''' </summary>
    Public Sub fnWebServer()
        SyncLock objLock
            If procWeb Is Nothing Then
                procWeb = fnStart(Path.Combine(strRepoRoot, "stubs", "WebServer", "bin", "Debug", "net48", "WebServer.exe"), "18081", lstWebLog)
                fnWaitForPort(18081)
                Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:18081", True)
            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' SQL 대역이 받은 저장 프로시저 호출 기록 ("RPC 이름 인자=값, ...")
    ''' </summary>
    Public Function fnSqlLog() As List(Of String)
        SyncLock lstSqlLog
            ' Returns a copy taken under the writer's lock, so the caller can enumerate it while
            ' new lines keep arriving.
            Return lstSqlLog.ToList
        End SyncLock
    End Function

    Public Function fnStart(ByVal strExe As String, ByVal strArgs As String, ByVal lstLog As List(Of String), Optional ByVal blnNative As Boolean = False) As Process
        ' Runs the exe under mono unless blnNative is set; the path is quoted, e.g.
        ' "/r/SqlServer.exe" with "14331" gives mono "/r/SqlServer.exe" 14331.
        Dim psi As New ProcessStartInfo(If(blnNative, strExe, "mono"), If(blnNative, strArgs, """" & strExe & """ " & strArgs)) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Dim p As Process = Process.Start(psi)
        AddHandler p.OutputDataReceived, Sub(s, e)
                                             ' A Nothing line marks the end of the stream and is
                                             ' not logged.
                                             If e.Data IsNot Nothing Then SyncLock lstLog : lstLog.Add(e.Data) : End SyncLock
                                         End Sub
        ' stderr is redirected, so it is read and discarded to keep a full pipe from stalling the
        ' child.
        AddHandler p.ErrorDataReceived, AddressOf fnIgnore
        p.BeginOutputReadLine()
        p.BeginErrorReadLine()
        ' Kill can throw when the child has already exited; that is ignored.
        Dim kill As EventHandler = Sub()
                                       Try
                                           p.Kill()
                                       Catch ex As Exception
                                       End Try
                                   End Sub
        AddHandler AppDomain.CurrentDomain.ProcessExit, kill
        ' Hooks both events so the child is killed whether the test host exits or only unloads the
        ' domain.
        AddHandler AppDomain.CurrentDomain.DomainUnload, kill
        Return p
    End Function

    Private Sub fnIgnore(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
    End Sub

    Public Sub fnWaitForPort(ByVal intPort As Integer)
        ' Up to 100 tries with 100 ms between them, about ten seconds in all; the first accepted
        ' connection ends the wait and is closed at once.
        For i As Integer = 1 To 100
            Try
                Using c As New Net.Sockets.TcpClient("127.0.0.1", intPort)
                    Return
                End Using
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Throw New TimeoutException("port " & intPort)
    End Sub
End Module
