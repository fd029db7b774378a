' TDS token stream writer and RPC parameter reader of the SQL Server stand-in (MS-TDS 2.2.6, 2.2.7).
Imports System.IO
Imports System.Text

Public Class TokenWriter
    Private ReadOnly ms As New MemoryStream

    Public ReadOnly Property Length As Integer
        Get
            Return CInt(ms.Length)
        End Get
    End Property
    Public Function ToArray() As Byte()
        Return ms.ToArray
    End Function
    Public Sub Byte1(ByVal b As Integer)
        ms.WriteByte(CByte(b))
    End Sub
    Public Sub Bytes(ByVal b As Byte())
        ms.Write(b, 0, b.Length)
    End Sub
    Public Sub Word(ByVal v As Integer)
        Bytes(BitConverter.GetBytes(CUShort(v)))
    End Sub
    Public Sub Int(ByVal v As Integer)
        Bytes(BitConverter.GetBytes(v))
    End Sub
    Public Sub BVarChar(ByVal s As String)
        Byte1(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    Public Sub USVarChar(ByVal s As String)
        Word(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    Public Sub EnvChange(ByVal type As Integer, ByVal newValue As String, ByVal oldValue As String)
        Byte1(&HE3) : Word(3 + 2 * (newValue.Length + oldValue.Length))
        Byte1(type) : BVarChar(newValue) : BVarChar(oldValue)
    End Sub
    Public Sub EnvChangeBytes(ByVal type As Integer, ByVal newValue As Byte())
        Byte1(&HE3) : Word(3 + newValue.Length)
        Byte1(type) : Byte1(newValue.Length) : Bytes(newValue) : Byte1(0)
    End Sub

    ''' <summary>DONE (FD), DONEPROC (FE) or DONEINPROC (FF).</summary>
    Public Sub Done(ByVal token As Integer, ByVal status As Integer, ByVal curCmd As Integer, ByVal rows As Long)
        Byte1(token) : Word(status) : Word(curCmd) : Bytes(BitConverter.GetBytes(rows))
    End Sub

    Public Sub [Error](ByVal number As Integer, ByVal message As String)
        Dim e As New TokenWriter
        e.Int(number) : e.Byte1(1) : e.Byte1(16) : e.USVarChar(message) : e.BVarChar("SqlServerStandIn") : e.BVarChar("") : e.Int(1)
        Byte1(&HAA) : Word(e.Length) : Bytes(e.ToArray)
    End Sub

    ''' <summary>COLMETADATA and one ROW per data row.</summary>
    Public Sub Table(ByVal t As DataTable)
        Byte1(&H81) : Word(t.Columns.Count)
        For Each c As DataColumn In t.Columns
            Int(0) : Word(1)
            Select Case Type.GetTypeCode(c.DataType)
                ' Int16 and Byte columns are described as 4-byte INTN, while SQL Server describes
                ' smallint and tinyint columns with lengths 2 and 1.
                Case TypeCode.Int32, TypeCode.Int16, TypeCode.Byte : Byte1(&H26) : Byte1(4)
                Case TypeCode.Int64 : Byte1(&H26) : Byte1(8)
                Case TypeCode.Boolean : Byte1(&H68) : Byte1(1)
                Case TypeCode.DateTime : Byte1(&H6F) : Byte1(8)
                Case TypeCode.Double, TypeCode.Single : Byte1(&H6D) : Byte1(8)
                ' Decimal columns go out as 8-byte MONEYN, so values are rounded to four places,
                ' whereas SQL Server describes a decimal column as DECIMALN with its own precision
                ' and scale.
                Case TypeCode.Decimal : Byte1(&H6E) : Byte1(8)
                Case Else
                    If c.DataType Is GetType(Byte()) Then
                        Byte1(&HA5) : Word(8000)
                    Else
                        Byte1(&HE7) : Word(8000) : Bytes(TdsSession.Collation)
                    End If
            End Select
            BVarChar(c.ColumnName)
        Next
        For Each r As DataRow In t.Rows
            Byte1(&HD1)
            For Each c As DataColumn In t.Columns
                Value(c.DataType, r(c))
            Next
        Next
    End Sub

    Private Sub Value(ByVal dataType As Type, ByVal v As Object)
        Dim isNull As Boolean = v Is Nothing OrElse IsDBNull(v)
        Select Case Type.GetTypeCode(dataType)
            Case TypeCode.Int32, TypeCode.Int16, TypeCode.Byte
                If isNull Then Byte1(0) Else Byte1(4) : Int(CInt(v))
            Case TypeCode.Int64
                If isNull Then Byte1(0) Else Byte1(8) : Bytes(BitConverter.GetBytes(CLng(v)))
            Case TypeCode.Boolean
                If isNull Then Byte1(0) Else Byte1(1) : Byte1(If(CBool(v), 1, 0))
            Case TypeCode.DateTime
                If isNull Then
                    Byte1(0)
                Else
                    Dim d As Date = CDate(v)
                    Byte1(8) : Int(CInt((d.Date - New Date(1900, 1, 1)).TotalDays)) : Int(CInt(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3)))
                End If
            Case TypeCode.Double, TypeCode.Single
                If isNull Then Byte1(0) Else Byte1(8) : Bytes(BitConverter.GetBytes(CDbl(v)))
            Case TypeCode.Decimal
                If isNull Then
                    Byte1(0)
                Else
                    Dim m As Long = CLng(Decimal.Round(CDec(v) * 10000D))
                    Byte1(8) : Int(CInt(m >> 32)) : Int(CInt(m And &HFFFFFFFFL))
                End If
            Case Else
                If isNull Then
                    Word(&HFFFF)
                Else
                    Dim b As Byte() = If(TypeOf v Is Byte(), DirectCast(v, Byte()), Encoding.Unicode.GetBytes(v.ToString))
                    Word(b.Length) : Bytes(b)
                End If
        End Select
    End Sub
End Class

Public Class TokenReader
    Private ReadOnly buf As Byte()
    Private pos As Integer

    Public Sub New(ByVal data As Byte(), ByVal start As Integer)
        buf = data : pos = start
    End Sub
    Public ReadOnly Property HasMore As Boolean
        Get
            Return pos < buf.Length
        End Get
    End Property
    Public Function Peek() As Integer
        Return buf(pos)
    End Function
    Public Function Byte1() As Integer
        pos += 1 : Return buf(pos - 1)
    End Function
    Public Function Word() As Integer
        pos += 2 : Return BitConverter.ToUInt16(buf, pos - 2)
    End Function
    Public Function Take(ByVal n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Array.Copy(buf, pos, b, 0, n) : pos += n
        Return b
    End Function
    Public Function UnicodeChars(ByVal n As Integer) As String
        Return Encoding.Unicode.GetString(Take(n * 2))
    End Function

    ''' <summary>Reads TYPE_INFO and the value of one RPC parameter.</summary>
    Public Function TypedValue() As Object
        Dim type As Integer = Byte1()
        Select Case type
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 ' INTN BITN FLTN MONEYN DATETIMN GUID
                Byte1()
                Dim n As Integer = Byte1()
                If n = 0 Then Return DBNull.Value
                Dim b As Byte() = Take(n)
                Select Case type
                    Case &H26
                        Select Case n
                            Case 1 : Return CInt(b(0))
                            Case 2 : Return CInt(BitConverter.ToInt16(b, 0))
                            Case 4 : Return BitConverter.ToInt32(b, 0)
                            Case Else : Return BitConverter.ToInt64(b, 0)
                        End Select
                    Case &H68 : Return b(0) <> 0
                    Case &H6D : Return If(n = 4, CDbl(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
                    Case &H6E
                        If n = 4 Then Return BitConverter.ToInt32(b, 0) / 10000D
                        Return ((CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4)) / 10000D
                    Case &H6F
                        If n = 4 Then Return New Date(1900, 1, 1).AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2))
                        Return New Date(1900, 1, 1).AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) / 0.3))
                    Case Else : Return New Guid(b)
                End Select
            Case &H6A, &H6C ' DECIMALN NUMERICN
                Byte1() : Byte1()
                Dim scale As Integer = Byte1()
                Dim n As Integer = Byte1()
                If n = 0 Then Return DBNull.Value
                Dim sign As Integer = Byte1()
                Dim b As Byte() = Take(n - 1)
                Dim value As Decimal = 0
                For i As Integer = b.Length - 1 To 0 Step -1
                    value = value * 256D + b(i)
                Next
                value /= CDec(Math.Pow(10, scale))
                Return If(sign = 1, value, -value)
            Case &HA7, &HAF, &HE7, &HEF, &HA5, &HAD ' varchar char nvarchar nchar varbinary binary
                Dim maxLen As Integer = Word()
                If type <> &HA5 AndAlso type <> &HAD Then Take(5)
                Dim b As Byte()
                If maxLen = &HFFFF Then
                    Dim total As Long = BitConverter.ToInt64(Take(8), 0)
                    If total = -1 Then Return DBNull.Value
                    Dim ms As New MemoryStream
                    Do
                        Dim chunk As Integer = BitConverter.ToInt32(Take(4), 0)
                        If chunk = 0 Then Exit Do
                        ms.Write(Take(chunk), 0, chunk)
                    Loop
                    b = ms.ToArray
                Else
                    Dim n As Integer = Word()
                    If n = &HFFFF Then Return DBNull.Value
                    b = Take(n)
                End If
                Select Case type
                    Case &HE7, &HEF : Return Encoding.Unicode.GetString(b)
                    ' varchar and char values are always decoded with code page 949 and the
                    ' collation bytes sent with the parameter are skipped, whereas SQL Server
                    ' decodes by that collation.
                    Case &HA7, &HAF : Return TdsSession.Ansi.GetString(b)
                    Case Else : Return b
                End Select
            Case Else
                ' Types not listed, such as date, time, datetime2, datetimeoffset or xml, are
                ' rejected, while SQL Server accepts them as RPC parameters.
                Throw New NotSupportedException("TDS type 0x" & Hex(type) & " is not supported by this stand-in")
        End Select
    End Function
End Class
