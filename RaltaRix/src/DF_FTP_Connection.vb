Imports System.IO
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' FTP 접속 (frmUploadFile 이 BackgroundWorker 에서 사용). 수동(PASV) 모드, 이진 전송.
''' 이벤트는 호출한 스레드에서 발생한다.
''' </summary>
Public Class DF_FTP_Connection

#Region "속성"
    Public Property Hostname As String = ""
    Public Property Username As String = ""
    Public Property Password As String = ""
    Public Property Port As Integer = 21
    Public Property Passive As Boolean = True

    ''' <summary>전송 중 (진행 백분율), 한 파일에 열 번 이내</summary>
    Public Event pgbRefresh(ByVal intPercent As Integer)
    ''' <summary>전송이 끝났을 때</summary>
    Public Event CommandCompleted()

    Private tcpControl As TcpClient
    Private srControl As StreamReader
    Private strWorkDir As String = "/"

    Public ReadOnly Property IsConnected As Boolean
        Get
            Return tcpControl IsNot Nothing AndAlso tcpControl.Connected
        End Get
    End Property

    ''' <summary>
    ''' 서버의 현재 폴더 ("/a/b"). 접속 중에 바꾸면 그 폴더로 옮긴다 (없는 폴더면 그대로).
    ''' </summary>
    Public Property WorkDir As String
        Get
            Return strWorkDir
        End Get
        Set(ByVal value As String)
            If IsConnected Then
                fnChangeDir(value)
            Else
                strWorkDir = value
            End If
        End Set
    End Property
#End Region

#Region "접속"
    Public Sub Connect()
        tcpControl = New TcpClient(Hostname, Port)
        srControl = New StreamReader(tcpControl.GetStream, Encoding.UTF8)
        Try
            If fnReply() <> 220 Then Throw New IOException("FTP 서버가 응답하지 않습니다.")
            Dim intCode As Integer = fnCommand("USER " & Username)
            If intCode = 331 Then intCode = fnCommand("PASS " & Password)
            If intCode <> 230 Then Throw New IOException("FTP 로그인 실패")
            fnCommand("TYPE I")
            ' 물은 폴더가 없으면 WorkDir 은 접속한 뿌리 폴더 ("/") 가 된다.
            Dim strAskedDir As String = strWorkDir
            strWorkDir = "/"
            fnChangeDir(strAskedDir)
        Catch
            Disconnect()
            Throw
        End Try
    End Sub

    Public Sub Disconnect()
        If tcpControl Is Nothing Then Return
        Try
            If tcpControl.Connected Then fnCommand("QUIT")
        Catch ex As IOException
        Finally
            tcpControl.Close()
            tcpControl = Nothing
        End Try
    End Sub
#End Region

#Region "폴더와 파일"
    ''' <summary>
    ''' 현재 폴더 아래 폴더로 옮긴다 ("a/b" 도 됨). 없는 폴더면 WorkDir 은 그대로다.
    ''' </summary>
    Public Sub ChangeWorkDir(ByVal strDir As String)
        If strDir.Length > 0 Then fnChangeDir(strDir)
    End Sub

    ''' <summary>
    ''' 현재 폴더 아래에 폴더 하나를 만든다. 이미 있거나 이름이 비었으면 아무 일도 하지 않는다.
    ''' </summary>
    Public Sub MakeDir(ByVal strName As String)
        If strName.Length > 0 Then fnCommand("MKD " & strName)
    End Sub

    Public Function UploadFile(ByVal strLocalFile As String, ByVal strRemoteName As String) As Boolean
        Using fs As New FileStream(strLocalFile, FileMode.Open, FileAccess.Read)
            Return fnTransfer("STOR " & strRemoteName, fs, True, fs.Length)
        End Using
    End Function

    Public Function DownloadFile(ByVal strRemoteName As String, ByVal strLocalFile As String) As Boolean
        Dim lngSize As Long = 0
        Dim strSize As String = ""
        If fnCommand("SIZE " & strRemoteName, strSize) = 213 Then Long.TryParse(strSize.Substring(4).Trim, lngSize)
        Using fs As New FileStream(strLocalFile, FileMode.Create, FileAccess.Write)
            Return fnTransfer("RETR " & strRemoteName, fs, False, lngSize)
        End Using
    End Function

    ''' <summary>
    ''' 파일을 지운다. 지우지 못하면 예외를 던진다.
    ''' </summary>
    Public Sub Delete(ByVal strRemoteName As String)
        Dim strReply As String = ""
        If fnCommand("DELE " & strRemoteName, strReply) <> 250 Then Throw New IOException(strReply)
    End Sub
#End Region

#Region "내부"
    Private Sub fnChangeDir(ByVal strDir As String)
        Dim strReply As String = ""
        If fnCommand("CWD " & strDir) = 250 AndAlso fnCommand("PWD", strReply) = 257 Then
            strWorkDir = strReply.Split(""""c)(1)
        End If
    End Sub

    Private Function fnCommand(ByVal strCommand As String, Optional ByRef strReply As String = "") As Integer
        Dim b As Byte() = Encoding.UTF8.GetBytes(strCommand & vbCrLf)
        tcpControl.GetStream.Write(b, 0, b.Length)
        Return fnReply(strReply)
    End Function

    ''' <summary>
    ''' 응답 하나 (여러 줄 응답은 "ddd " 로 시작하는 마지막 줄까지) 를 읽고 그 코드를 돌려준다.
    ''' </summary>
    Private Function fnReply(Optional ByRef strReply As String = "") As Integer
        Do
            strReply = srControl.ReadLine()
            If strReply Is Nothing Then Throw New IOException("FTP 접속이 끊어졌습니다.")
        Loop Until strReply.Length >= 4 AndAlso IsNumeric(strReply.Substring(0, 3)) AndAlso strReply(3) = " "c
        Return CInt(strReply.Substring(0, 3))
    End Function

    ''' <summary>
    ''' PASV 데이터 연결로 보내거나 (blnSend) 받는다. 10% 마다 pgbRefresh, 끝나면 CommandCompleted.
    ''' </summary>
    Private Function fnTransfer(ByVal strCommand As String, ByVal fs As Stream, ByVal blnSend As Boolean, ByVal lngSize As Long) As Boolean
        Dim strReply As String = ""
        If fnCommand("PASV", strReply) <> 227 Then Return False
        Dim n = strReply.Substring(strReply.IndexOf("("c) + 1).Split(")"c)(0).Split(","c)
        Using tcpData As New TcpClient(String.Join(".", n, 0, 4), CInt(n(4)) * 256 + CInt(n(5)))
            Dim intCode As Integer = fnCommand(strCommand)
            If intCode <> 150 AndAlso intCode <> 125 Then Return False
            Dim buffer(8191) As Byte
            Dim lngDone As Long = 0, intTenth As Integer = 0
            Using ds As NetworkStream = tcpData.GetStream
                Do
                    Dim intRead As Integer = If(blnSend, fs.Read(buffer, 0, buffer.Length), ds.Read(buffer, 0, buffer.Length))
                    If intRead <= 0 Then Exit Do
                    If blnSend Then ds.Write(buffer, 0, intRead) Else fs.Write(buffer, 0, intRead)
                    lngDone += intRead
                    If lngSize > 0 AndAlso lngDone * 10 \ lngSize > intTenth Then
                        intTenth = CInt(lngDone * 10 \ lngSize)
                        RaiseEvent pgbRefresh(intTenth * 10)
                    End If
                Loop
            End Using
        End Using
        Dim blnOk As Boolean = fnReply() = 226
        RaiseEvent CommandCompleted()
        Return blnOk
    End Function
#End Region

End Class
