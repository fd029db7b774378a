Imports System.Globalization
Imports System.IO

''' <summary>
''' DF 의 도우미 함수들 (날짜, 콤보, 주민번호, 암호화, 내보내기, 소켓, 내려받기)
''' </summary>
Public Class DfHelperTests
    <Fact>
    Public Sub LunarTextConvertsBothWays()
        ' The solar date 2024-02-10 is lunar 2024-01-01. The test expects a string and a Date
        ' input to give the same text, the reverse call to give the solar date back, and non-date
        ' text to give an empty string instead of throwing.
        Assert.Equal("2024-01-01", DF_DATE.fnGetSol2Lun("2024-02-10"))
        Assert.Equal("2024-01-01", DF_DATE.fnGetSol2Lun(New Date(2024, 2, 10)))
        Assert.Equal("2024-02-10", DF_DATE.fnGetLun2Sol("2024-01-01"))
        Assert.Equal("", DF_DATE.fnGetLun2Sol("음력아님"))
    End Sub

    <Fact>
    Public Sub LunarBirthdayIsTodaysLunarDateAndBadTextIsNotABirthday()
        Dim cal As New KoreanLunisolarCalendar
        ' The expected lunar date is taken from four hours ago, so between midnight and 4 a.m. the
        ' previous day's lunar date is the one the birthday must match.
        Dim dtNow = Now.AddHours(-4)
        Dim intMonth = cal.GetMonth(dtNow)
        Dim intLeap = cal.GetLeapMonth(cal.GetYear(dtNow))
        ' GetMonth counts a leap month as a month of its own, so months from the leap onward are
        ' one higher than their lunar number. For example, a leap after month 4 gives GetLeapMonth
        ' = 5 and GetMonth = 5 for the leap month and 6 for month 5; subtracting one gives 4 and
        ' 5, the way a birthday is written.
        If intLeap > 0 AndAlso intMonth >= intLeap Then intMonth -= 1
        ' The year 1990 plays no part in the expected result; only month and day are compared with
        ' the lunar date of the day passed in.
        Assert.True(DF_DATE.fnBirthDayTF("1990/" & intMonth & "/" & cal.GetDayOfMonth(dtNow), False, Now))
        ' A day part that is not a number gives False rather than an exception.
        Assert.False(DF_DATE.fnBirthDayTF("1990/" & intMonth & "/말일", False, Now))
        ' 다른 날을 주면 그날의 음력과 비교한다 (양력 2024-02-10 낮은 음력 1월 1일)
        Assert.True(DF_DATE.fnBirthDayTF("1990/1/1", False, New Date(2024, 2, 10, 12, 0, 0)))
        ' Text with only month and day, and no year, is accepted as well.
        Assert.True(DF_DATE.fnBirthDayTF("1/1", False, New Date(2024, 2, 10, 12, 0, 0)))
    End Sub

    <Fact>
    Public Sub OneTimeMovesHoursBeforeFourToTheNextDayOnlyWhenAsked()
        ' The date part is always replaced by 2000-01-01 and the time is kept. With True, 03:30
        ' moves to 2000-01-02, so it compares later than an evening time such as 23:00 on the base
        ' day.
        Assert.Equal(New Date(2000, 1, 2, 3, 30, 0), DF_DATE.fnGetOneTime(New Date(2024, 5, 20, 3, 30, 0), True))
        Assert.Equal(New Date(2000, 1, 1, 3, 30, 0), DF_DATE.fnGetOneTime(New Date(2024, 5, 20, 3, 30, 0)))
    End Sub

    <Fact>
    Public Sub MonthListsLeadingEntryGivesTheWholeYear()
        Using cboYear As New ComboBox, cboMonth As New ComboBox
            cboYear.Items.Add("2024") : cboYear.SelectedIndex = 0
            ' With True the month list gets a leading entry before the months, and index 0 selects
            ' that entry.
            DF_Combo.fnSetComboMonth(cboMonth, True)
            cboMonth.SelectedIndex = 0
            Dim mc = DF_Combo.fnComboDate(cboYear, cboMonth)
            ' The range is compared in ToShortDateString form because fnComboDate returns the two
            ' bounds as text: the start of 2024 and the start of 2025.
            Assert.Equal(New Date(2024, 1, 1).ToShortDateString, mc(0))
            Assert.Equal(New Date(2025, 1, 1).ToShortDateString, mc(1))
            ' The same combo is refilled with data-bit items. ToDictionary throws on a repeated
            ' label, so the test also needs each label text to be unique.
            DF_Combo.fnSetComboSerialPortDataBit(cboMonth)
            Dim bits = cboMonth.Items.Cast(Of MyCode).ToDictionary(Function(m) m.fnText, Function(m) CInt(m(0)))
            Assert.Equal(1, bits("1Bit"))
            Assert.Equal(8, bits("8Bit"))
        End Using
    End Sub

    <Fact>
    Public Sub AgeFromResidentNumberUsesTheReferenceYear()
        ' 2000 - 1990 = 10, so the age is the reference year minus the birth year with nothing
        ' added. Only the first six digits are needed, as the next assert shows.
        Assert.Equal(10, DF.fnConvertJuminToAge("900101-1234567", 2000))
        Assert.Equal(10, DF.fnConvertJuminToAge("900101", 2000))
        ' 7번째 자리로 세기를 알 수 없으면 기준연도로 짐작한다: 2000년 기준 "05" 는 1905년
        Assert.Equal(95, DF.fnConvertJuminToAge("050101-9234567", 2000))
    End Sub

    <Fact>
    Public Sub NumericUpDownIsReadFromARow()
        Using nud As New NumericUpDown With {.Name = "nudCount", .Maximum = 100}
            Dim dt As New DataTable
            dt.Columns.Add("Count", GetType(Integer))
            ' The control is named nudCount and the only column is Count. The row's 7 must end up
            ' in Value, which is compared as the Decimal 7D.
            DF.fnSetTextFromDataRow(dt.Rows.Add(7), nud)
            Assert.Equal(7D, nud.Value)
        End Using
    End Sub

    <Fact>
    Public Sub EncryptedTextDecryptsBack()
        ' The inputs cover a mixed sentence, a single character and punctuation only. Each must
        ' come back unchanged, and its encrypted form must differ from it.
        For Each strText In {"ABC abc 123", "a", "!~"}
            Dim strEnc = DF.fnReturnEncrypt(strText, "key")
            Assert.NotEqual(strText, strEnc)
            Assert.Equal(strText, DF.fnReturnDecrypt(strEnc, "key"))
        Next
        ' "password1" is nine bytes long, so it passes the eight-byte minimum that the next assert
        ' relies on.
        Assert.Equal("비밀 문장", DF.fnPassDecrypt(DF.fnPassEncrypt("비밀 문장", "password1"), "password1"))
        ' 여덟 바이트보다 짧은 암호는 풀 때처럼 암호화에서도 그 오류를 그대로 알린다
        Assert.Throws(Of ArgumentException)(Function() DF.fnPassEncrypt("비밀 문장", "pw"))
    End Sub

    ''' <summary>
    ''' 저장 대화상자에 확인을 눌러 현재 폴더(임시 폴더)에 내보낸다.
    ''' </summary>
    Private Shared Function fnExportInTemp(ByVal export As Func(Of Boolean), ByRef strFile As String) As Boolean
        ' Empties a fixed temp folder and makes it the current directory, runs the export while
        ' answering its modal windows, then returns the one file written and the export's result.
        Dim strOld = Environment.CurrentDirectory
        ' 저장 대화상자는 지난번 폴더를 기억하므로 늘 같은 폴더를 쓴다
        Dim strDir = Path.Combine(Path.GetTempPath, "todaydo-export")
        Directory.CreateDirectory(strDir)
        ' Earlier files are deleted so that Single below finds only this export's file. A leftover
        ' file would make it throw.
        For Each f In Directory.GetFiles(strDir) : File.Delete(f) : Next
        Environment.CurrentDirectory = strDir
        Dim blnResult As Boolean
        Try
            ' The callback sees each modal window the export opens. Windows without a Save button
            ' are answered with OK; the save dialog is filled in and clicked instead.
            fnRunModal(Sub() blnResult = export(),
                       Function(f)
                           Dim btnSave = CalendarTests.fnAllControls(f).OfType(Of Button).FirstOrDefault(Function(b) b.Text = "Save")
                           If btnSave Is Nothing Then Return DialogResult.OK
                           ' The file-name box is the combo whose text already ends in .csv or
                           ' .xls. First throws if the dialog has none.
                           Dim cboName = CalendarTests.fnAllControls(f).OfType(Of ComboBox).First(Function(c) c.Text.EndsWith(".csv") OrElse c.Text.EndsWith(".xls"))
                           ' Making the name absolute puts the file in strDir even if the dialog
                           ' opened on a remembered folder.
                           If Not cboName.Text.StartsWith(strDir) Then cboName.Text = Path.Combine(strDir, cboName.Text)
                           ' The click is queued with BeginInvoke so it runs inside the dialog's
                           ' own message loop. Returning Nothing leaves the dialog to be answered
                           ' by that click rather than by a result.
                           f.BeginInvoke(New MethodInvoker(AddressOf btnSave.PerformClick))
                           Return Nothing
                       End Function)
        Finally
            ' Restored in Finally so that a failing export does not leave later tests running in
            ' the temp folder.
            Environment.CurrentDirectory = strOld
        End Try
        ' The folder was emptied at the start, so exactly one file is expected here.
        strFile = Directory.GetFiles(strDir).Single
        Return blnResult
    End Function

    Private Shared Function fnGrid() As VistaGrid
        ' AllowUserToAddRows is off, so the grid has no blank new-row line to export.
        Dim grid As New VistaGrid With {.AllowUserToAddRows = False}
        grid.fnColumnsAddCheckBox("SelectTF", "선택")
        grid.Columns("SelectTF").Name = "SelectTF"
        grid.fnColumnsAddTextBox("Name", "정보_이름", 80)
        grid.fnColumnsAddTextBox("Phone", "정보_전화", 80)
        grid.fnColumnsAddTextBox("Memo", "메모", 80)
        Dim dt As New DataTable
        dt.Columns.Add("SelectTF", GetType(Boolean)) : dt.Columns.Add("Name") : dt.Columns.Add("Phone") : dt.Columns.Add("Memo")
        ' The memo holds < and >, which the HTML test expects to be escaped. The two "정보_" headers
        ' are the ones the HTML export groups.
        dt.Rows.Add(True, "홍길동", "010-1234-5678", "메모 <1>")
        grid.DataSource = dt
        Return grid
    End Function

    <Fact>
    Public Sub GridExportsToCsvAndReportsSuccess()
        Using frm As New Form, grid = fnGrid()
            frm.Controls.Add(grid) : frm.Show() : Application.DoEvents()
            Dim strFile As String = ""
            Assert.True(fnExportInTemp(Function() DF.fnExcelOutput(grid, "고객 목록"), strFile))
            ' The file name is expected to start with the title with its space removed, followed
            ' by an underscore.
            Assert.StartsWith("고객목록_", Path.GetFileName(strFile))
            ' The file is decoded with code page 949, the encoding the test expects the export to
            ' write.
            Dim strCsv = Text.Encoding.GetEncoding(949).GetString(File.ReadAllBytes(strFile))
            Assert.Contains("홍길동", strCsv)
            Assert.Contains("010-1234-5678", strCsv)
            ' 저장 대화상자를 취소하면 내보내지 않았다고 알린다
            Dim blnResult As Boolean = True
            ' Every window is answered with Cancel, including the save dialog, so nothing is
            ' written.
            fnAnswerAll(Sub() blnResult = DF.fnExcelOutput(grid, "고객 목록"), DialogResult.Cancel)
            Assert.False(blnResult)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub HtmlExportHeadersAndCellsLineUp()
        Using frm As New Form, grid = fnGrid()
            ' 비고 is bound to no field, so its cell holds Nothing and is written empty.
            grid.fnColumnsAddTextBox("Note", "비고", 80)
            frm.Controls.Add(grid) : frm.Show() : Application.DoEvents()
            Dim strFile As String = ""
            ' The last argument, 2, is the number of header rows the export builds.
            Assert.True(fnExportInTemp(Function() DF.fnExcelOutputHtml(grid, "고객", "고객 목록", 2), strFile))
            Dim strHtml = Text.Encoding.GetEncoding(949).GetString(File.ReadAllBytes(strFile))
            ' "정보_이름" and "정보_전화" share the prefix "정보", so they become one header spanning two
            ' columns in the first header row.
            Assert.Contains("<th rowspan=1 colspan=2>정보</th>", strHtml)
            ' "메모" has no group, so it spans both header rows and keeps its width of 80.
            Assert.Contains("<th rowspan=2 width=80>메모</th>", strHtml)
            ' The data row starts with the name, so the check-box column is not written. The
            ' memo's angle brackets are escaped, and the unbound 비고 column gives an empty cell.
            Assert.Contains("<tr>" & vbCrLf & "<td>홍길동</td>" & vbCrLf & "<td>010-1234-5678</td>" & vbCrLf & "<td>메모 &lt;1&gt;</td>" & vbCrLf & "<td></td>", strHtml)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub UserConnectionStopsReadingWhenThePeerCloses()
        ' Port 0 lets the system choose a free port; the client reads it back from LocalEndpoint.
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim conn As New ClsUserConnection(New Net.Sockets.TcpClient("127.0.0.1", CType(listener.LocalEndpoint, Net.IPEndPoint).Port))
        Dim lines As New List(Of String)
        ' The event may be raised on another thread, so the list is only touched under SyncLock,
        ' here and when it is checked.
        AddHandler conn.LineReceived, Sub(s, d)
                                          SyncLock lines
                                              lines.Add(d)
                                          End SyncLock
                                      End Sub
        Using peer = listener.AcceptTcpClient()
            ' 둘째 글자의 바이트가 두 번에 나뉘어 와도 글자는 깨지지 않는다
            Dim b = Text.Encoding.UTF8.GetBytes("안녕")
            ' "안녕" is six UTF-8 bytes, three per character. Writing 4 bytes first sends "안" plus
            ' one byte of "녕", so the reader must keep that byte until the other two arrive.
            peer.GetStream.Write(b, 0, 4)
            Threading.Thread.Sleep(300)
            peer.GetStream.Write(b, 4, b.Length - 4)
            Threading.Thread.Sleep(300)
        End Using
        ' The peer's stream was closed by End Using. This wait gives the reading side time to see
        ' the close before the asserts.
        Threading.Thread.Sleep(500)
        listener.Stop()
        SyncLock lines
            Assert.Equal({"안", "녕"}, lines)
        End SyncLock
        ' 상대가 닫으면 이쪽도 닫혀 보내기가 실패로 돌아온다
        Assert.False(conn.SendData("끝"))
    End Sub

    <Fact>
    Public Sub DownloaderSavesTheFileNamedAtTheEndOfTheAddress()
        Dim listener As New Net.HttpListener
        ' A random port between 18080 and 19079 makes repeated or parallel runs less likely to
        ' collide on the same prefix.
        Dim intPort As Integer = 18080 + New Random().Next(1000)
        listener.Prefixes.Add("http://127.0.0.1:" & intPort & "/")
        listener.Start()
        Dim strAsked As String = ""
        ' BeginGetContext is called only once, so the listener serves a single request.
        listener.BeginGetContext(Sub(ar)
                                     Dim ctx = listener.EndGetContext(ar)
                                     strAsked = ctx.Request.Url.AbsolutePath
                                     Dim b = Text.Encoding.UTF8.GetBytes("내려받은 내용")
                                     ctx.Response.OutputStream.Write(b, 0, b.Length)
                                     ctx.Response.Close()
                                 End Sub, Nothing)
        Dim strDir = Path.Combine(Path.GetTempPath, "todaydo-dl", "files")
        Directory.CreateDirectory(strDir)
        ' The target is strDir plus "\files" and the URL path is /files/files. The expected file
        ' is read from "files" inside strDir.
        Dim intBytes = New DF_WEB_DOWNLOADER().fnDownLoad(strDir & "\files", "http://127.0.0.1:" & intPort & "/files/files")
        listener.Stop()
        Assert.Equal("/files/files", strAsked)
        Assert.Equal("내려받은 내용", File.ReadAllText(Path.Combine(strDir, "files")))
        ' The return value must equal the body's UTF-8 byte count.
        Assert.Equal(Text.Encoding.UTF8.GetByteCount("내려받은 내용"), intBytes)

        ' 받는 도중에 응답이 깨져도 파일은 닫혀 다시 열 수 있다
        Dim tcp As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        tcp.Start()
        Dim t As New Threading.Thread(Sub()
                                          Using c = tcp.AcceptTcpClient()
                                              Dim r As New StreamReader(c.GetStream)
                                              ' This reads the request headers up to the blank
                                              ' line. In VB, ReadLine returning Nothing compares
                                              ' equal to "", so the loop also ends if the client
                                              ' closes the connection.
                                              While r.ReadLine() <> "" : End While
                                              ' A chunked response with one valid chunk "abc"; the
                                              ' "ZZZ" sent next is not a hexadecimal chunk size,
                                              ' so reading fails partway through the body.
                                              Dim b = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Transfer-Encoding: chunked" & vbCrLf & vbCrLf & "3" & vbCrLf & "abc" & vbCrLf)
                                              c.GetStream.Write(b, 0, b.Length)
                                              Threading.Thread.Sleep(300)
                                              b = Text.Encoding.ASCII.GetBytes("ZZZ" & vbCrLf)
                                              c.GetStream.Write(b, 0, b.Length)
                                          End Using
                                      End Sub)
        t.Start()
        ' 실패는 호출한 쪽에 알려진다
        Assert.ThrowsAny(Of Exception)(Function() New DF_WEB_DOWNLOADER().fnDownLoad(strDir & "\cut", "http://127.0.0.1:" & CType(tcp.LocalEndpoint, Net.IPEndPoint).Port & "/cut"))
        t.Join()
        tcp.Stop()
        ' FileMode.Open needs the file to exist, and FileShare.None fails while any other handle
        ' to it is still open.
        File.Open(Path.Combine(strDir, "cut"), FileMode.Open, FileAccess.ReadWrite, FileShare.None).Dispose()
    End Sub
End Class
