' Wraps one TCP connection as a chat-style peer: the constructor records the remote endpoint and
' starts an asynchronous read, and StreamReceiver decodes each received chunk as UTF-8, raises
' LineReceived with it, then starts the next read on the same buffer. SendData writes text under a
' lock on the network stream and reports whether the write completed. Receiving stops and the
' client is closed when the peer disconnects or any receive step throws.
Imports RaltaRix.StringConstants
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

Public Class ClsUserConnection

    Private Const READ_BUFFER_SIZE As Integer = 255
    Private client As TcpClient
    ''' <summary>
    ''' The upper bound 255 gives 256 elements, while each BeginRead asks for at most 255 bytes.
    ''' </summary>
    Private readBuffer As Byte() = New Byte(READ_BUFFER_SIZE) {}

    ''' <summary>
    ''' Keeps the bytes of a character that a read splits, so the next read completes it.
    ''' </summary>
    Private utf8Decoder As Decoder = Encoding.UTF8.GetDecoder()

    Private strName As String
    Private strIP As String

    Public Sub New(ByVal client As TcpClient)
        Me.client = client
        ' Typically "address:port" text for an IP endpoint.
        strIP = client.Client.RemoteEndPoint.ToString()
        ' The first read starts before the constructor returns, so StreamReceiver can run on a
        ' pool thread right away.
        Me.client.GetStream().BeginRead(readBuffer, 0, READ_BUFFER_SIZE, AddressOf StreamReceiver, Nothing)
    End Sub

    Public Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal value As String)
            strName = value
        End Set
    End Property

    Public Event LineReceived(ByVal sender As ClsUserConnection, ByVal Data As String)

    Public Function SendData(ByVal Data As String) As Boolean

        ' Despite the name, True here means the write succeeded.
        Dim pbIsError As Boolean = False

        Try

            Dim writer As StreamWriter
            Dim ns As NetworkStream = client.GetStream

            SyncLock ns '0616 추가 요소
                ' A new writer per call, never disposed, because disposing it would close the
                ' shared network stream.
                writer = New StreamWriter(client.GetStream())
                writer.Write(Data)
                writer.Flush()
                pbIsError = True
            End SyncLock

        Catch err As Exception
            pbIsError = False
        End Try

        Return pbIsError

    End Function

    Private Sub StreamReceiver(ByVal ar As IAsyncResult)

        Try

            Dim BytesRead As Integer
            Dim ns As NetworkStream = client.GetStream
            SyncLock ns
                BytesRead = client.GetStream.EndRead(ar)
            End SyncLock
            ' 0 bytes: the peer has closed the connection, so nothing more is read and the
            ' client is closed.
            If BytesRead = 0 Then
                client.Close()
                Exit Sub
            End If

            ' The decoder counts only complete characters; if a 3-byte character arrives as 2
            ' bytes at a chunk's end, those 2 are held back and finished on the next read.
            Dim receivedChars(utf8Decoder.GetCharCount(readBuffer, 0, BytesRead) - 1) As Char
            utf8Decoder.GetChars(readBuffer, 0, BytesRead, receivedChars, 0)
            Dim receivedText As String = New String(receivedChars)

            ' Text is whatever one read delivered, not split at line ends, and handlers run on the
            ' I/O thread before the next read begins.
            RaiseEvent LineReceived(Me, receivedText)

            '0616 추가 요소
            Dim ns2 As NetworkStream = client.GetStream
            SyncLock ns2
                ' The same buffer is reused, so decoding must finish before this call.
                client.GetStream.BeginRead(readBuffer, 0, READ_BUFFER_SIZE, AddressOf StreamReceiver, Nothing)
            End SyncLock

        Catch err As Exception
            ' Receiving has stopped, so the client is closed and a later SendData returns False.
            client.Close()
        End Try

    End Sub


    '--- getter -----------------------------------------
    Public ReadOnly Property fnGetTcpClient() As TcpClient
        Get
            Return client
        End Get
    End Property
    '------------------------------------------------------------------------------

End Class
