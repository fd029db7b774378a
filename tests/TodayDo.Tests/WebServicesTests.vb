Imports System.IO

''' <summary>
''' 업데이트 서버, 실명확인, 주소 찾기, 외부 IP 를 웹 대역에 대고 시험한다.
''' </summary>
Public Class WebServicesTests
    ''' <summary>
    ''' 프로그램 옆 (Application.StartupPath) 에 TodayDo.exe 와 업데이터 대역을 둔다.
    ''' </summary>
    Public Shared Function fnPlaceBesideProgram() As List(Of String)
        ' Returns the copied TodayDo.exe, then AUpdater.exe, then the updater's argument file
        ' path; tests rely on index 2 being that file.
        Dim placed As New List(Of String)
        For Each src In {Path.Combine(strRepoRoot, "TodayDo", "src", "bin", "Debug", "net48", "TodayDo.exe"),
                         Path.Combine(strRepoRoot, "stubs", "AUpdater", "bin", "Debug", "net48", "AUpdater.exe")}
            Dim dst = Path.Combine(Application.StartupPath, Path.GetFileName(src))
            File.Copy(src, dst, True)
            placed.Add(dst)
        Next
        placed.Add(Path.Combine(Application.StartupPath, "AUpdater.args.txt"))
        ' Deletes any argument file left by an earlier run, so a later File.Exists check only sees
        ' what this run wrote.
        File.Delete(placed.Last)
        Return placed
    End Function

    <Fact>
    Public Sub UpdateCheckReportsTheServerStartsTheUpdaterOrReportsMaintenance()
        fnWebServer()
        Dim placed = fnPlaceBesideProgram()
        Try
            ' A listed program gets its server string back and no updater is launched, so the
            ' argument file must still be absent.
            Assert.Equal("127.0.0.1,14330", DF.fnInitProgramUpdate("TODAYDO", "TodayDo", True))
            Assert.False(File.Exists(placed(2)))

            Assert.Equal("1", DF.fnInitProgramUpdate("TODAYDO_NEW", "TodayDo", "/silent", True))
            ' The updater writes its argument file on its own, after the call returns, so the test
            ' polls for up to ten seconds.
            Dim dtEnd = Now.AddSeconds(10)
            While Not File.Exists(placed(2)) AndAlso Now < dtEnd
                Threading.Thread.Sleep(100)
            End While
            Assert.Equal("TODAYDO_NEW TodayDo.exe /silent", File.ReadAllText(placed(2)).Trim)

            Dim strResult As String = ""
            ' The maintenance answer raises a message box; answering OK lets the call finish with
            ' "-1", and shown(0) holds that box's text.
            Dim shown = fnAnswerAll(Sub() strResult = DF.fnInitProgramUpdate("TODAYDO_MAINT", "TodayDo", True), DialogResult.OK)
            Assert.Equal("-1", strResult)
            Assert.StartsWith("지금은 서버 점검중으로", shown(0))

            Assert.Equal("100", DF.fnInitProgramUpdate("NOTLISTED", "TodayDo", True))
        Finally
            ' Removes the copies and the argument file even when an assertion failed.
            For Each f In placed : File.Delete(f) : Next
        End Try
    End Sub

    <Fact>
    Public Sub RealNameCheckGivesEachAnswer()
        fnWebServer()
        Dim blnOk As Boolean
        ' A matching name and number gives True and exactly one confirmation box.
        Dim shown = fnAnswerAll(Sub() blnOk = DF.fnValidRealName("홍길동", "900101-1234568"), DialogResult.OK)
        Assert.True(blnOk)
        Assert.Equal({"홍길동님의 실명 확인되었습니다."}, shown)
        shown = fnAnswerAll(Sub() blnOk = DF.fnValidRealName("김철수", "900101-1234568"), DialogResult.OK)
        Assert.False(blnOk)
        Assert.Equal({"이름과 주민등록번호가 일치하지 않습니다."}, shown)
        ' A number typed without the dash fails and still shows one box; its wording is not
        ' checked.
        shown = fnAnswerAll(Sub() blnOk = DF.fnValidRealName("홍길동", "9912311234560"), DialogResult.OK)
        Assert.False(blnOk)
        Assert.Single(shown)
    End Sub

    <Fact>
    Public Sub JuminRealNameButtonAsksTheService()
        fnWebServer()
        Dim jumin As New PriviNixJumin
        Dim txtName As New TextBox With {.Top = 40}
        Using frm As New Form
            frm.Controls.Add(jumin) : frm.Controls.Add(txtName)
            ' The control is shown on a real form before use, so its handles exist when the click
            ' is raised.
            frm.Show() : Application.DoEvents()
            jumin.fnSetTextBox = txtName
            txtName.Text = "김영희"
            jumin.Text = "8505052345674"
            ' The button is private and is taken by field name, then clicked through OnClick.
            Dim btn = fnCtl(Of Control)(jumin, "btnRealName")
            Dim shown = fnAnswerAll(Sub() fnClick(btn), DialogResult.OK)
            Assert.Equal({"김영희님의 실명 확인되었습니다."}, shown)
            ' After a confirmed check the linked name box is disabled.
            Assert.False(txtName.Enabled)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AddressByGpsAndOutsideAddress()
        fnWebServer()
        Assert.Equal("서울특별시 중구 태평로1가", DF.fnGetAddressBYGps(126.978!, 37.5665!))
        ' Zero coordinates return the error word rather than throwing.
        Assert.Equal("좌표오류", DF.fnGetAddressBYGps(0, 0))
        Assert.Equal("127.0.0.1", DF.fnGetIPAddressOutside())
    End Sub

    <Fact>
    Public Sub MandatoryUpdateComparesVersionsAsNumbers()
        ' Uses only the SQL server and the copied exe for its version, so the web server is not
        ' started here.
        Dim placed = fnPlaceBesideProgram()
        Try
            ' 1.00.0.0 은 옆의 TodayDo.exe (1.0.0.0) 와 같은 버전이다
            Dim blnMust As Boolean = True
            Assert.Empty(fnAnswerAll(Sub() blnMust = DF.fnInitProgramUpdateMustCheck("TODAYDO_VER", fnSqlConnection()), DialogResult.OK))
            Assert.False(blnMust)
            ' A newer mandatory version returns True and shows one box whose text is checked.
            Dim shown = fnAnswerAll(Sub() blnMust = DF.fnInitProgramUpdateMustCheck("TODAYDO_NEW", fnSqlConnection()), DialogResult.OK)
            Assert.True(blnMust)
            Assert.StartsWith("필수 없데이트가 남아 있습니다.", shown(0))
        Finally
            For Each f In placed : File.Delete(f) : Next
        End Try
    End Sub
End Class
