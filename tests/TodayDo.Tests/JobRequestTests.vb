''' <summary>
''' 작업요청 화면들 (frmJobRequestList, frmJobRequestInfo, frmJobRequestInfoDetailReg) 을 SQL 대역에 대고 시험한다.
''' </summary>
Public Class JobRequestTests
    ''' <summary>
    ''' The company key the list and detail screens filter on. Rows of other companies must not
    ''' appear.
    ''' </summary>
    Private Const COMPANY As String = "AA020crm0001"

    ''' <summary>
    ''' Shows the list non-modally and pumps messages once so its load work has filled lvList before
    ''' the caller reads it.
    ''' </summary>
    Private Shared Function fnOpenList() As frmJobRequestList
        Dim frm As New frmJobRequestList("TODAYDO", fnSqlConnection(), COMPANY, 1, "1.0.0.0")
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' Column 3 of lvList holds the request title, column 1 the status and column 4 the reply, as
    ''' the asserts below use them.
    ''' </summary>
    Private Shared Function fnTitles(ByVal frm As Form) As List(Of String)
        Return fnCtl(Of VistaList)(frm, "lvList").Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(3).Text).ToList
    End Function

    ''' <summary>
    ''' Messages are pumped after the click so the refreshed list is in place before fnTitles reads
    ''' it.
    ''' </summary>
    Private Shared Sub fnSearch(ByVal frm As Form)
        fnClick(fnCtl(Of Control)(frm, "btnSearch"))
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub ListShowsTheMonthsRequestsAndFiltersByStatusAndKeyword()
        Using frm = fnOpenList()
            ' Only this month's requests of COMPANY are expected. Another company's request and
            ' last month's request must be absent.
            Dim titles = fnTitles(frm)
            Assert.Contains("메뉴 글자가 잘립니다", titles)
            Assert.Contains("우편번호 검색 결과 정렬", titles)
            Assert.DoesNotContain("다른 업체의 요청", titles)
            Assert.DoesNotContain("지난달 요청", titles)
            Dim lv = fnCtl(Of VistaList)(frm, "lvList")
            Dim item = lv.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(3).Text = "출력 미리보기에 날짜 추가")
            Assert.Equal("업데이트예정", item.SubItems(1).Text)
            Assert.Equal("다음 업데이트에 반영하겠습니다.", item.SubItems(4).Text)

            Dim cbo = fnCtl(Of ComboBox)(frm, "cboJobStatus")
            ' The status entry is found by its text rather than a fixed index, so the test does
            ' not depend on the combo box's item order.
            cbo.SelectedIndex = cbo.Items.Cast(Of Object).ToList.FindIndex(Function(o) o.ToString = "업데이트예정")
            fnSearch(frm)
            Assert.Equal({"출력 미리보기에 날짜 추가"}, fnTitles(frm))

            ' The status filter is reset to the first entry, so the keyword alone should narrow
            ' the list to one title.
            cbo.SelectedIndex = 0
            fnCtl(Of VistaBox)(frm, "txtKeyword").Text = "잘립니다"
            fnSearch(frm)
            Assert.Equal({"메뉴 글자가 잘립니다"}, fnTitles(frm))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub NewRequestIsRegisteredAndListed()
        Using frm = fnOpenList()
            Dim dlgResult As DialogResult
            ' btnAdd opens the register dialog modally. The callback fills it and clicks OK only
            ' for frmJobRequestInfoDetailReg, and returns Nothing so the dialog closes through its
            ' own DialogResult.
            fnRunModal(Sub() fnClick(fnCtl(Of Control)(frm, "btnAdd")),
                       Function(dlg)
                           If TypeOf dlg Is frmJobRequestInfoDetailReg Then
                               fnCtl(Of VistaBox)(dlg, "txtJobTitle").Text = "새 요청 제목"
                               fnCtl(Of VistaBox)(dlg, "txtMeText").Text = "frmZipRoad"
                               fnCtl(Of VistaBox)(dlg, "txtDetailText").Text = "새 요청 내용"
                               fnCtl(Of RadioButton)(dlg, "rdoDivCode_C").Checked = True
                               fnCtl(Of Button)(dlg, "btnOk").PerformClick()
                               dlgResult = dlg.DialogResult
                           End If
                           Return Nothing
                       End Function)
            Assert.Equal(DialogResult.OK, dlgResult)
            Assert.Contains("새 요청 제목", fnTitles(frm))
            ' The logged insert must carry JobRequestIdx=0, which marks a new request, and
            ' DivCode=C, which matches the chosen rdoDivCode_C.
            Assert.Contains(fnSqlLog(), Function(l) l.Contains("USP_Program_JobRequest_INSERT") AndAlso l.Contains("JobRequestIdx=0") AndAlso l.Contains("DivCode=C"))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DetailShowsTheRequestAddsAFollowUpAndSavesAReply()
        ' The last constructor argument, 1, is the request whose title "메뉴 글자가 잘립니다" the asserts
        ' expect.
        Using frm As New frmJobRequestInfo("TODAYDO", fnSqlConnection(), COMPANY, 1, "1.0.0.0", 1)
            frm.Show()
            Application.DoEvents()
            Assert.Equal("메뉴 글자가 잘립니다", fnCtl(Of VistaBox)(frm, "txtJobTitle").Text)
            Assert.Equal("오류", fnCtl(Of Label)(frm, "lblDivText").Text)
            Dim lv = fnCtl(Of VistaList)(frm, "lvList")
            Assert.Equal(1, lv.Items.Count)

            ' The follow-up dialog opened from the detail screen keeps the title read-only and
            ' only takes detail text. Confirming it adds a second row to lvList.
            fnRunModal(Sub() fnCtl(Of Button)(frm, "btnAdd").PerformClick(),
                       Function(dlg)
                           If TypeOf dlg Is frmJobRequestInfoDetailReg Then
                               Assert.True(fnCtl(Of VistaBox)(dlg, "txtJobTitle").ReadOnly)
                               fnCtl(Of VistaBox)(dlg, "txtDetailText").Text = "추가 접수 내용"
                               fnCtl(Of Button)(dlg, "btnOk").PerformClick()
                           End If
                           Return Nothing
                       End Function)
            Assert.Equal(2, lv.Items.Count)

            ' The new follow-up is selected before the reply is typed, so the reply is saved onto
            ' that row. Saving closes the form with OK.
            lv.fnSelectedIndex = 1
            Application.DoEvents()
            fnCtl(Of VistaBox)(frm, "txtFeedBack").Text = "답변을 남깁니다"
            fnCtl(Of Button)(frm, "btnSave").PerformClick()
            Assert.Equal(DialogResult.OK, frm.DialogResult)
        End Using
        ' The detail is read back through the show procedure. Row 1 is the follow-up, and it must
        ' carry both the added text and the reply.
        Dim dt = DF.fnGetExecProcSELECT(False, fnSqlConnection(), "", "PJ_PublicServiceDB..USP_Program_JobRequest_SELECT_FOR_Show",
                                        New SqlClient.SqlParameter("@CompanyKey", COMPANY), New SqlClient.SqlParameter("@JobRequestIdx", "1"))
        Assert.Equal("답변을 남깁니다", dt.Rows(1)("FeedBack"))
        Assert.Equal("추가 접수 내용", dt.Rows(1)("DetailText"))
    End Sub

    <Fact>
    Public Sub CheckedRequestsUnderTestAreCompleted()
        Using frm = fnOpenList()
            Dim lv = fnCtl(Of VistaList)(frm, "lvList")
            ' Two requests are checked and the one confirmation is answered Yes. The asserts then
            ' show that only the first becomes 완료.
            lv.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(3).Text = "우편번호 검색 결과 정렬").Checked = True
            lv.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(3).Text = "출력 미리보기에 날짜 추가").Checked = True
            Dim shown = fnAnswerAll(Sub() fnCtl(Of Button)(frm, "btnComplite").PerformClick(), DialogResult.Yes)
            Assert.Equal({"완료처리하시겠습니까?"}, shown)
            Dim statuses = lv.Items.Cast(Of ListViewItem).ToDictionary(Function(i) i.SubItems(3).Text, Function(i) i.SubItems(1).Text)
            Assert.Equal("완료", statuses("우편번호 검색 결과 정렬"))
            ' 테스트요청이 아닌 요청은 완료처리되지 않는다
            Assert.Equal("업데이트예정", statuses("출력 미리보기에 날짜 추가"))
            ' 알 수 없는 요청
            Dim blnResult As Boolean = True
            ' Request 999 does not exist, so completion returns False and shows the modify-failure
            ' message, answered with OK.
            shown = fnAnswerAll(Sub() blnResult = frm.fnProgramRequestComplete(999), DialogResult.OK)
            Assert.False(blnResult)
            Assert.StartsWith("수정을 실패 하였습니다.", shown(0))
            frm.Close()
        End Using
    End Sub
End Class
