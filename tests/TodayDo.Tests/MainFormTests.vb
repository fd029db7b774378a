Imports System.Reflection

Public Class MainFormTests
    ''' <summary>
    ''' MyApplication.OnCreateMainForm 이 만드는 주 창
    ''' </summary>
    Public Shared Function fnCreateMainForm() As Form
        ' MyApplication is reached by reflection, and its non-public constructor is allowed by the
        ' True argument. Calling OnCreateMainForm yields the same window the program builds at
        ' startup, without running the application.
        Dim tApp As Type = GetType(TodayDo.frmMain).Assembly.GetType("TodayDo.My.MyApplication")
        Dim app As Object = Activator.CreateInstance(tApp, True)
        ' OnCreateMainForm is a non-public instance method, so it needs NonPublic with Instance.
        ' Its effect is read back through the MainForm property.
        tApp.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Return CType(tApp.GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(app, Nothing), Form)
    End Function

    <Fact>
    Public Sub MainFormIsMdiContainerWithTheMenu()
        Using frm As Form = fnCreateMainForm()
            frm.Show()
            Application.DoEvents()
            Assert.IsType(Of TodayDo.frmMain)(frm)
            Assert.True(frm.IsMdiContainer)
            Assert.Equal("오늘 뭐했나", frm.Text)
            Dim texts = frm.MainMenuStrip.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray
            ' The expected menu texts are listed in the order they appear on the main menu strip.
            Assert.Equal({"작업요청", "업데이트 내역", "발신번호 등록", "휴대폰 인증", "우편번호(지번)", "우편번호(도로명)", "컨트롤 모음", "업데이트 확인"}, texts)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub EachMenuOpensItsScreen()
        ' 프로그램의 연결 설정을 시험용 SQL 대역으로 돌린다 (저장하지 않음)
        TodayDo.My.Settings.ConnectionString = fnSqlConnection()
        Using frm As TodayDo.frmMain = CType(fnCreateMainForm(), TodayDo.frmMain)
            frm.Show()
            Application.DoEvents()
            Dim opened As New List(Of String)
            ' Each of these six menus is expected to open a modal form. The callback records the
            ' form's type name and cancels it, so the next menu can be clicked.
            For Each item In {frm.mnuUpdateMemo, frm.mnuSmsCallBack, frm.mnuMobileAuth, frm.mnuZip, frm.mnuZipRoad, frm.mnuAllControl}
                fnRunModal(Sub() item.PerformClick(),
                           Function(f)
                               opened.Add(f.GetType.Name)
                               Return DialogResult.Cancel
                           End Function)
            Next
            Assert.Equal({"frmShowUpdateMemo", "frmSmsCallBackReg", "frmMobileAuth", "frmZip", "frmZipRoad", "frm0AllControl"}, opened.ToArray)
            ' The job request menu is not modal. It opens frmJobRequestList as the single MDI
            ' child instead.
            frm.mnuJobRequest.PerformClick()
            Application.DoEvents()
            Assert.IsType(Of frmJobRequestList)(Assert.Single(frm.MdiChildren))
            frm.Close()
        End Using
    End Sub
    <Fact>
    Public Sub UpdateCheckWithANewerVersionStartsTheUpdaterAndClosesTheMainWindow()
        ' Starts the web server the update check talks to. placed holds the files this test
        ' removes afterwards, and placed(2) is the file the test waits to see written.
        fnWebServer()
        Dim placed = WebServicesTests.fnPlaceBesideProgram()
        ' 웹 대역이 더 새 TodayDo.exe 를 알려 주는 목록
        Dim fiCode = GetType(TodayDo.frmMain).Assembly.GetType("TodayDo.FUNC_REPORT").GetField("VAR_PROGRAM_CODE")
        ' The shared program code is switched by reflection to "TODAYDO_NEW". With it, the update
        ' check reports one newer entry.
        fiCode.SetValue(Nothing, "TODAYDO_NEW")
        Try
            Dim frm As TodayDo.frmMain = CType(fnCreateMainForm(), TodayDo.frmMain)
            frm.Show()
            Application.DoEvents()
            ' The single message must report one update. After it is answered, the main window is
            ' expected to be disposed.
            Dim shown = fnAnswerAll(Sub() frm.mnuUpdateCheck.PerformClick(), DialogResult.OK)
            Assert.Equal({"업데이트 확인 결과 : 1"}, shown.ToArray)
            Assert.True(frm.IsDisposed)
            Dim dtEnd = Now.AddSeconds(10)
            ' The file is polled every 100 ms for up to 10 seconds, because it is written by a
            ' process started from the update check and may appear after the click has returned.
            While Not IO.File.Exists(placed(2)) AndAlso Now < dtEnd
                Threading.Thread.Sleep(100)
            End While
            Assert.StartsWith("TODAYDO_NEW TodayDo.exe", IO.File.ReadAllText(placed(2)))
        Finally
            ' The program code is restored and the placed files are removed even when an assert
            ' fails, so other tests see the normal code.
            fiCode.SetValue(Nothing, "TODAYDO")
            For Each f In placed : IO.File.Delete(f) : Next
        End Try
    End Sub
End Class
