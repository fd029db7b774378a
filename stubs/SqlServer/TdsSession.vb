' One client connection of the SQL Server stand-in: reads TDS messages and answers them (MS-TDS).
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

Public Class TdsSession
    Private Const PKT_SQLBATCH As Byte = 1, PKT_RPC As Byte = 3, PKT_REPLY As Byte = 4, PKT_ATTENTION As Byte = 6
    Private Const PKT_LOGIN7 As Byte = 16, PKT_PRELOGIN As Byte = 18
    ''' <summary>Korean_Wansung_CI_AS: LCID 0x412, ignore case; varchar travels as code page 949.</summary>
    Public Shared ReadOnly Collation As Byte() = {&H12, &H4, &H10, &H0, &H0}
    Public Shared ReadOnly Ansi As Encoding = Encoding.GetEncoding(949)

    Private ReadOnly client As TcpClient
    Private ReadOnly stream As NetworkStream
    Private ReadOnly db As Procedures

    Public Sub New(ByVal c As TcpClient, ByVal procs As Procedures)
        client = c : stream = c.GetStream() : db = procs
    End Sub

    Public Sub Run()
        Try
            Do
                Dim type As Byte
                Dim msg As Byte() = ReadMessage(type)
                If msg Is Nothing Then Exit Do
                Select Case type
                    Case PKT_PRELOGIN : Send(PreLoginReply())
                    ' Every LOGIN7 message gets the same successful reply and its body is never
                    ' read, so user name, password and requested database make no difference here,
                    ' while SQL Server authenticates the login and opens the database it names.
                    Case PKT_LOGIN7 : Send(LoginReply())
                    Case PKT_SQLBATCH : Send(Batch(Encoding.Unicode.GetString(msg, HeadersLength(msg), msg.Length - HeadersLength(msg))))
                    Case PKT_RPC : Send(Rpc(msg))
                    Case PKT_ATTENTION
                        Dim w As New TokenWriter : w.Done(&HFD, &H20, 0, 0) : Send(w.ToArray)
                End Select
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Finally
            client.Close()
        End Try
    End Sub

    ''' <summary>One line per call on standard output, which the tests read; a closed output does not stop the server.</summary>
    Private Shared Sub Log(ByVal line As String)
        Try
            Console.WriteLine(line.Replace(vbCr, "\r").Replace(vbLf, "\n"))
        Catch ex As IOException
        End Try
    End Sub

#Region "packets"
    Private Function ReadExact(ByVal n As Integer) As Byte()
        Dim buf(n - 1) As Byte, off As Integer = 0
        While off < n
            Dim r As Integer = stream.Read(buf, off, n - off)
            If r <= 0 Then Return Nothing
            off += r
        End While
        Return buf
    End Function

    Private Function ReadMessage(ByRef type As Byte) As Byte()
        Dim ms As New MemoryStream
        Do
            Dim head As Byte() = ReadExact(8)
            If head Is Nothing Then Return Nothing
            type = head(0)
            Dim body As Byte() = ReadExact(head(2) * 256 + head(3) - 8)
            If body Is Nothing Then Return Nothing
            ms.Write(body, 0, body.Length)
            If (head(1) And 1) = 1 Then Return ms.ToArray
        Loop
    End Function

    Private Sub Send(ByVal payload As Byte())
        Const MAX As Integer = 4096 - 8
        Dim off As Integer = 0, id As Byte = 1
        Do
            Dim n As Integer = Math.Min(MAX, payload.Length - off)
            Dim last As Boolean = off + n >= payload.Length
            Dim head As Byte() = {PKT_REPLY, CByte(If(last, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And &HFF), 0, 0, id, 0}
            stream.Write(head, 0, 8)
            stream.Write(payload, off, n)
            off += n : id = CByte((id + 1) And &HFF)
            If last Then Exit Do
        Loop
        stream.Flush()
    End Sub

    ''' <summary>Length of the ALL_HEADERS block that starts SQLBatch and RPC messages (TDS 7.2+).</summary>
    Private Shared Function HeadersLength(ByVal msg As Byte()) As Integer
        Return If(msg.Length >= 4, BitConverter.ToInt32(msg, 0), 0)
    End Function
#End Region

#Region "login"
    Private Function PreLoginReply() As Byte()
        ' VERSION, ENCRYPTION = NOT_SUP, INSTOPT, THREADID, MARS, terminator
        Dim data As New List(Of Byte())
        data.Add(New Byte() {15, 0, 7, &HD0, 0, 0})
        data.Add(New Byte() {2})
        data.Add(New Byte() {0})
        data.Add(New Byte() {0, 0, 0, 0})
        data.Add(New Byte() {0})
        Dim ms As New MemoryStream
        Dim offset As Integer = data.Count * 5 + 1
        For i As Integer = 0 To data.Count - 1
            ms.WriteByte(CByte(i))
            ms.WriteByte(CByte(offset >> 8)) : ms.WriteByte(CByte(offset And &HFF))
            ms.WriteByte(0) : ms.WriteByte(CByte(data(i).Length))
            offset += data(i).Length
        Next
        ms.WriteByte(&HFF)
        For Each d In data : ms.Write(d, 0, d.Length) : Next
        Return ms.ToArray
    End Function

    Private Function LoginReply() As Byte()
        Dim w As New TokenWriter
        w.EnvChange(1, "PJ_PublicServiceDB", "master")
        w.EnvChangeBytes(7, Collation)
        Dim ack As New TokenWriter
        ack.Byte1(1) : ack.Bytes(New Byte() {&H74, 0, 0, 4}) : ack.BVarChar("Microsoft SQL Server") : ack.Bytes(New Byte() {15, 0, 7, &HD0})
        w.Byte1(&HAD) : w.Word(ack.Length) : w.Bytes(ack.ToArray)
        w.Done(&HFD, 0, 0, 0)
        Return w.ToArray
    End Function
#End Region

#Region "requests"
    Private Function Batch(ByVal sql As String) As Byte()
        Dim w As New TokenWriter
        Dim text As String = sql.Trim.TrimEnd(";"c).Trim
        ' Only SELECT GETDATE() and statements starting with SET are answered; any other batch
        ' gets error 102, whereas SQL Server runs any valid batch.
        If text.Equals("SELECT GETDATE()", StringComparison.OrdinalIgnoreCase) Then
            Dim t As New DataTable
            t.Columns.Add("", GetType(Date))
            t.Rows.Add(Now)
            w.Table(t) : w.Done(&HFD, &H10, &HC1, 1)
        ElseIf text.StartsWith("SET ", StringComparison.OrdinalIgnoreCase) Then
            w.Done(&HFD, 0, 0, 0)
        Else
            w.Error(102, "이 서버는 다음 문장을 실행하지 않습니다: " & text) : w.Done(&HFD, 2, 0, 0)
        End If
        Return w.ToArray
    End Function

    Private Function Rpc(ByVal msg As Byte()) As Byte()
        Dim w As New TokenWriter
        Try
            Dim r As New TokenReader(msg, HeadersLength(msg))
            Dim nameLen As Integer = r.Word()
            Dim proc As String = If(nameLen = &HFFFF, "#" & r.Word(), r.UnicodeChars(nameLen))
            r.Word() ' option flags
            Dim pars As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            While r.HasMore AndAlso r.Peek < &H80
                Dim pname As String = r.UnicodeChars(r.Byte1())
                r.Byte1() ' status flags
                pars(pname.TrimStart("@"c)) = r.TypedValue()
            End While
            Log("RPC " & proc & " " & String.Join(", ", pars.Select(Function(kv) kv.Key & "=" & If(IsDBNull(kv.Value), "NULL", kv.Value.ToString))))
            ' Any prefix before the last dot of the procedure name is cut off before lookup,
            ' unlike SQL Server, which resolves the qualified name.
            Dim result As ProcResult = db.Execute(proc.Substring(proc.LastIndexOf("."c) + 1), pars)
            For Each t As DataTable In result.Tables
                w.Table(t) : w.Done(&HFF, &H10, &HC1, t.Rows.Count)
            Next
            If result.Tables.Count = 0 Then w.Done(&HFF, &H10, &HC3, result.RowsAffected)
            ' The return status is always 0 here, while SQL Server sends the value the procedure
            ' returns.
            w.Byte1(&H79) : w.Int(0)
            w.Done(&HFE, 0, &HE0, 0)
        Catch ex As Exception
            w = New TokenWriter
            w.Error(50000, ex.Message) : w.Done(&HFE, 2, &HE0, 0)
        End Try
        Return w.ToArray
    End Function
#End Region
End Class
