' Stand-in for the web services the library reads at fixed addresses, used as the HTTP proxy that
' http_proxy names (Mono sends every WebClient / DataSet.ReadXml request through it):
'   update-server.example        the update lists (files under www/update-server.example) and myip.php
'   www.namecheck-service.example the real-name check, answered from www/names.txt
'   www.vendor.example           the identity-check and callback pages (a plain sign-in stand-in page)
'   apis.daum.net                reverse geocoding, answered from www/places.txt
' Any other host gets 404. Usage: mono WebServer.exe [port=18080] [folder=www beside the program]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports System.Web

Module Program
    Private strRoot As String

    Sub Main(ByVal args As String())
        Dim intPort As Integer = If(args.Length > 0, CInt(args(0)), 18080)
        strRoot = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "www"))
        Dim listener As New TcpListener(IPAddress.Loopback, intPort)
        listener.Start()
        Console.WriteLine("WebServer stand-in listening on 127.0.0.1:" & intPort)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Serve(client))
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

    Private Sub Serve(ByVal client As TcpClient)
        Try
            Using client
                Dim stream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                Dim requestLine As String = reader.ReadLine()
                If requestLine Is Nothing Then Return
                Dim host As String = ""
                Do
                    Dim header As String = reader.ReadLine()
                    If String.IsNullOrEmpty(header) Then Exit Do
                    If header.StartsWith("Host:", StringComparison.OrdinalIgnoreCase) Then host = header.Substring(5).Trim
                Loop
                ' "GET http://host/path?query HTTP/1.1" through a proxy, "GET /path HTTP/1.1" directly
                Dim target As String = requestLine.Split(" "c)(1)
                Dim uri As New Uri(If(target.StartsWith("/"), "http://" & host & target, target))
                Dim caller As String = CType(client.Client.RemoteEndPoint, IPEndPoint).Address.ToString
                Console.WriteLine("GET " & uri.ToString)
                Dim status As Integer = 200, body As Byte() = Nothing, contentType As String = "text/xml; charset=utf-8"
                Answer(uri, caller, status, body, contentType)
                Dim head As String = "HTTP/1.1 " & status & If(status = 200, " OK", " Not Found") & vbCrLf &
                    "Content-Type: " & contentType & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf
                Dim headBytes = Encoding.ASCII.GetBytes(head)
                stream.Write(headBytes, 0, headBytes.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Catch ex As IOException
        End Try
    End Sub

    ''' <summary>Computes the answer to one request from its address.</summary>
    Private Sub Answer(ByVal uri As Uri, ByVal caller As String, ByRef status As Integer, ByRef body As Byte(), ByRef contentType As String)
        Dim query = HttpUtility.ParseQueryString(uri.Query, Encoding.UTF8)
        Dim host As String = uri.Host.ToLowerInvariant
        Dim text As String = Nothing
        If host = "update-server.example" AndAlso uri.AbsolutePath = "/myip.php" Then
            text = caller : contentType = "text/plain"
        ElseIf host = "www.namecheck-service.example" Then
            text = Table("Result", NameCheck(query("Name"), query("Jumin")))
        ElseIf host = "apis.daum.net" Then
            Dim place = Lines("places.txt").FirstOrDefault(Function(p) CDbl(p(0)) = Math.Round(CDbl(query("longitude")), 4) AndAlso CDbl(p(1)) = Math.Round(CDbl(query("latitude")), 4))
            text = "<?xml version=""1.0"" encoding=""utf-8""?><rcode><fullname>" & If(place Is Nothing, "", SecurityElement(place(2))) & "</fullname></rcode>"
        ElseIf host = "www.vendor.example" Then
            text = "<html><body><h1>본인인증</h1><p>본인인증 대역 페이지입니다. " & SecurityElement(query.ToString) & "</p></body></html>"
            contentType = "text/html; charset=utf-8"
        Else
            Dim file As String = Path.Combine(strRoot, host, uri.AbsolutePath.TrimStart("/"c))
            If host.IndexOfAny({"/"c, "\"c}) < 0 AndAlso Not uri.AbsolutePath.Contains("..") AndAlso IO.File.Exists(file) Then
                body = IO.File.ReadAllBytes(file)
                Return
            End If
            status = 404 : text = "not found" : contentType = "text/plain"
        End If
        body = Encoding.UTF8.GetBytes(text)
    End Sub

    ''' <summary>0 when the name and number are registered together, -2 when the number is registered under another name, -3 when it is not registered.</summary>
    Private Function NameCheck(ByVal name As String, ByVal jumin As String) As String
        Dim entry = Lines("names.txt").FirstOrDefault(Function(p) p(1) = jumin)
        If entry Is Nothing Then Return "-3"
        Return If(entry(0) = name, "0", "-2")
    End Function

    ''' <summary>Tab-separated lines of a data file in the www folder, without # comments.</summary>
    Private Function Lines(ByVal file As String) As IEnumerable(Of String())
        Return IO.File.ReadAllLines(Path.Combine(strRoot, file), Encoding.UTF8).Where(Function(l) l.Length > 0 AndAlso Not l.StartsWith("#")).Select(Function(l) l.Split(ControlChars.Tab))
    End Function

    Private Function Table(ByVal column As String, ByVal value As String) As String
        Return "<?xml version=""1.0"" encoding=""utf-8""?><NewDataSet><Table><" & column & ">" & value & "</" & column & "></Table></NewDataSet>"
    End Function

    Private Function SecurityElement(ByVal s As String) As String
        Return System.Security.SecurityElement.Escape(s)
    End Function
End Module
