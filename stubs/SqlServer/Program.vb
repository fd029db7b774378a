' Stand-in for the company's SQL Server (PJ_PublicServiceDB, PJ_SMS): a small TDS 7.4 server on
' loopback that speaks as much of MS-TDS as Mono's System.Data.SqlClient uses (PRELOGIN without
' encryption, LOGIN7, RPC calls of stored procedures, the batch "SELECT GETDATE()") and runs the
' stored procedures that RaltaRix calls against tables seeded from seed.xml (see Procedures.vb).
' Usage: mono SqlServer.exe [port=14330] [seed.xml]
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Program
    Sub Main(ByVal args As String())
        Dim intPort As Integer = If(args.Length > 0, CInt(args(0)), 14330)
        Dim strSeed As String = If(args.Length > 1, args(1), IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "seed.xml"))
        Dim db As New Procedures(strSeed)
        Dim listener As New TcpListener(IPAddress.Loopback, intPort)
        listener.Start()
        Console.WriteLine("SqlServer stand-in listening on 127.0.0.1:" & intPort)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Call New TdsSession(client, db).Run())
            t.IsBackground = True
            t.Start()
        Loop
    End Sub
End Module
