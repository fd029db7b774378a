Imports System.Text.RegularExpressions

''' <summary>
''' 업데이트 내역, 우편번호, 발신번호, 휴대폰 인증, 콤보, 오류 보고를 SQL 대역에 대고 시험한다.
''' </summary>
Public Class DbScreensTests
    ''' <summary>
    ''' Picks the newest logged USP_Sms_Send RPC line that mentions this phone and pulls out the
    ''' bracketed run of exactly intDigits digits. Because Last is used, a second request for the
    ''' same phone replaces the first. Last throws if no such call was logged, and an empty string
    ''' comes back if the line holds no bracketed number of that length.
    ''' </summary>
    Private Shared Function fnLastSmsCode(ByVal strPhone As String, ByVal intDigits As Integer) As String
        Dim line = fnSqlLog().Last(Function(l) l.StartsWith("RPC ") AndAlso l.Contains("USP_Sms_Send") AndAlso l.Contains("Phone=" & strPhone))
        Return Regex.Match(line, "\[(\d{" & intDigits & "})\]").Groups(1).Value
    End Function

    <Fact>
    Public Sub UpdateNotesShowNewestFirstAndMoreAppendsOlderOnes()
        ' The callback runs each time a modal form is shown. The strFirst check makes only the
        ' first pass read the memo, press More and read again. Every pass answers Cancel, so
        ' fnShowUpdateMemo can return.
        Dim strFirst As String = "", strMore As String = "", blnMoreVisible As Boolean
        Dim dtRead As Date
        ' Date.MinValue as the last-read mark makes every note count as unread. The date the call
        ' returns is kept and fed back as the mark in the second call below.
        fnRunModal(Sub() dtRead = DF.fnShowUpdateMemo(fnSqlConnection(), "TODAYDO", Date.MinValue),
                   Function(f)
                       Dim txt = fnCtl(Of VistaBox)(f, "txtMemo")
                       If strFirst.Length = 0 Then
                           strFirst = txt.Text
                           blnMoreVisible = fnCtl(Of Button)(f, "btnMore").Visible
                           fnCtl(Of Button)(f, "btnMore").PerformClick()
                           strMore = txt.Text
                       End If
                       Return DialogResult.Cancel
                   End Function)
        Assert.StartsWith("[1.0.12.0]", strFirst)
        Assert.Contains("[1.0.3.0]", strFirst)
        Assert.DoesNotContain("[1.0.2.0]", strFirst)
        Assert.True(blnMoreVisible)
        ' Exactly one newest tag after More shows that older entries were appended, not that the
        ' whole list was repeated. The next check looks for the oldest entry only in the appended
        ' tail past the first page's length.
        Assert.Equal(1, Regex.Matches(strMore, "\[1\.0\.12\.0\]").Count)
        Assert.Contains("[1.0.1.0]", strMore.Substring(strFirst.Length))
        ' The returned read mark is the fixed time the connected data holds for the notes. Passing
        ' it back below must then find nothing newer.
        Assert.Equal(New Date(2026, 12, 1, 9, 0, 10), dtRead)
        ' 읽은 것보다 새 내역이 없으면 창을 열지 않는다
        Dim shown = fnAnswerAll(Sub() DF.fnShowUpdateMemo(fnSqlConnection(), "TODAYDO", dtRead), DialogResult.Cancel)
        Assert.Empty(shown)
    End Sub

    <Fact>
    Public Sub LotNumberSearchFindsByRegionAndKeywordAndHandsBackTheAddress()
        Using frm As New frmZip(fnSqlConnection(), "시험", "02", "")
            frm.Show()
            Application.DoEvents()
            ' 빈 검색어는 묻지 않고 안내만 한다
            Dim shown = fnAnswerAll(Sub() fnCtl(Of Button)(frm, "btnSearch").PerformClick(), DialogResult.OK)
            Assert.Equal({"읍/면/동 또는 아파트명을 입력하세요."}, shown)
            ' With a keyword set, the search must return one row. Selecting it and pressing OK
            ' fills the address, the zip, and the zip with a code suffix.
            fnCtl(Of VistaBox)(frm, "txtZipName").Text = "삼성"
            fnCtl(Of Button)(frm, "btnSearch").PerformClick()
            Dim lv = fnCtl(Of VistaList)(frm, "lvZip")
            Assert.Equal(1, lv.Items.Count)
            Assert.Equal("135-090", lv.Items(0).Text)
            lv.Items(0).Selected = True
            fnCtl(Of Button)(frm, "btnOk").PerformClick()
            Assert.Equal(DialogResult.OK, frm.DialogResult)
            ' The expected address keeps two spaces between the dong and the building name, so any
            ' change in how the parts are joined breaks this assertion.
            Assert.Equal("서울 강남구 삼성동  아이파크아파트", frm.fnGetAddress)
            Assert.Equal("135-090", frm.fnGetZip)
            ' fnGetZipWithCode appends a slash and a further value from the chosen row to the zip.
            ' Here the zip 135-090 becomes 135-090/3.
            Assert.Equal("135-090/3", frm.fnGetZipWithCode)
        End Using
    End Sub

    <Fact>
    Public Sub ZipRoadChoosesALotNumberOrARoadAddress()
        Using frm As New frmZipRoad(fnSqlConnection(), "시험", "", "")
            frm.Show()
            Application.DoEvents()
            fnCtl(Of VistaBox)(frm, "txtKeyword").Text = "우동"
            fnCtl(Of Button)(frm, "btnSearch").PerformClick()
            Dim lvZip = fnCtl(Of VistaList)(frm, "lvZip")
            Assert.Equal(1, lvZip.Items.Count)
            ' Selecting the lot-number row alone fills fnGetAddress1 and fnGetZip; no OK press is
            ' needed for these getters.
            lvZip.Items(0).Selected = True
            Assert.Equal("부산 해운대구 우동", frm.fnGetAddress1)
            Assert.Equal("612-020", frm.fnGetZip)

            ' Tab index 1 holds the road search, which has its own region combo, keyword box and
            ' search button.
            fnCtl(Of TabControl)(frm, "TabControl1").SelectedIndex = 1
            Dim cbo = fnCtl(Of ComboBox)(frm, "cboDefaultLocation2")
            ' FindIndex gives -1 when no item's text matches, and a SelectedIndex of -1 clears the
            ' combo instead of choosing a region.
            cbo.SelectedIndex = cbo.Items.Cast(Of Object).ToList.FindIndex(Function(o) o.ToString = "서울")
            fnCtl(Of VistaBox)(frm, "txtKeyword2").Text = "로"
            fnCtl(Of Button)(frm, "btnSearch2").PerformClick()
            Dim lvRoad = fnCtl(Of VistaList)(frm, "lvRoad")
            ' Both road rows are checked in list order through their second column. The second row
            ' is then chosen.
            Assert.Equal({"서울특별시 종로구 세종대로", "서울특별시 강남구 테헤란로"}, lvRoad.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray)
            lvRoad.Items(1).Selected = True
            fnCtl(Of VistaBox)(frm, "txtAddress2").Text = "101호"
            fnCtl(Of Button)(frm, "btnOk").PerformClick()
            Assert.Equal(DialogResult.OK, frm.DialogResult)
            ' OK on the road tab replaces the earlier lot-number choice. The zip and the first
            ' line come from the road row, and the second line comes from txtAddress2.
            Assert.Equal("06236", frm.fnGetZip)
            Assert.Equal("서울특별시 강남구 테헤란로", frm.fnGetAddress1)
            Assert.Equal("101호", frm.fnGetAddress2)
        End Using
    End Sub

    <Fact>
    Public Sub SenderNumberScreenFollowsTheCompanysVerification()
        Using frm As New frmSmsCallBackReg(fnSqlConnection(), "BB030crm0002", "TODAYDO", "user", "샘플상사", 3)
            frm.Show()
            Application.DoEvents()
            ' The two forms differ only in their company arguments. The assertions tie the enabled
            ' state of pnlButton and pnlInfo, and the first list row, to those arguments.
            Assert.False(fnCtl(Of Panel)(frm, "pnlButton").Enabled)
            Assert.False(fnCtl(Of Panel)(frm, "pnlInfo").Enabled)
            frm.Close()
        End Using
        Using frm As New frmSmsCallBackReg(fnSqlConnection(), "AA020crm0001", "TODAYDO", "user", "예제컴퍼니", 1)
            frm.Show()
            Application.DoEvents()
            Assert.True(fnCtl(Of Panel)(frm, "pnlButton").Enabled)
            Assert.Equal("대표번호", fnCtl(Of VistaList)(frm, "lvList").Items(0).Text)
            frm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Returns an already shown form, so the caller owns it and disposes it through Using.
    ''' </summary>
    Private Shared Function fnOpenCallBack() As frmSmsCallBackReg
        Dim frm As New frmSmsCallBackReg(fnSqlConnection(), "AA020crm0001", "TODAYDO", "user", "예제컴퍼니", 1)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' Types the number, chooses the rdoAuthDiv_A option (whose code later shows up in the SMS log)
    ''' and clicks btnAuth. Every dialog raised is answered OK, and the result of fnAnswerAll is
    ''' returned for the message assertions.
    ''' </summary>
    Private Shared Function fnRequestSmsCode(ByVal frm As frmSmsCallBackReg, ByVal strPhone As String) As List(Of String)
        fnType(fnCtl(Of VistaPhone)(frm, "txtCallBack"), strPhone)
        fnCtl(Of RadioButton)(frm, "rdoAuthDiv_A").Checked = True
        Return fnAnswerAll(Sub() fnCtl(Of Button)(frm, "btnAuth").PerformClick(), DialogResult.OK)
    End Function

    ''' <summary>
    ''' Answers Yes to any confirmation raised by Save. On success the tests expect an empty result,
    ''' because the outcome text is then read from DF.MessageBox.txtMessage.
    ''' </summary>
    Private Shared Function fnSave(ByVal frm As frmSmsCallBackReg) As List(Of String)
        Return fnAnswerAll(Sub() fnCtl(Of Button)(frm, "btnSave").PerformClick(), DialogResult.Yes)
    End Function

    <Fact>
    Public Sub SenderNumberIsVerifiedBySmsSavedRefusedTwiceAndDeleted()
        Using frm = fnOpenCallBack()
            Dim shown = fnRequestSmsCode(frm, "01077778888")
            Assert.StartsWith("인증번호가 전송되었습니다.", shown(0))
            ' The code is read from the SMS send call in the SQL log, not from the form. Four
            ' digits are expected for this screen.
            Dim strCode = fnLastSmsCode("01077778888", 4)
            Assert.Equal(4, strCode.Length)
            Assert.Contains(fnSqlLog(), Function(l) l.Contains("USP_Sms_Send") AndAlso l.Contains("Phone=01077778888") AndAlso l.Contains("ProgramCode=TODAYDO"))
            fnCtl(Of VistaBox)(frm, "txtEtcMemo").Text = "영업팀"
            fnCtl(Of VistaBox)(frm, "txtAuthNumber").Text = strCode
            Assert.Empty(fnSave(frm))
            Assert.Equal("새로운 정보가 등록되었습니다.", DF.MessageBox.txtMessage.Text)
            Dim lv = fnCtl(Of VistaList)(frm, "lvList")
            Assert.Contains("영업팀", lv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))

            ' 같은 번호를 다시 등록하면 -100
            fnRequestSmsCode(frm, "01077778888")
            fnCtl(Of VistaBox)(frm, "txtAuthNumber").Text = fnLastSmsCode("01077778888", 4)
            Assert.Equal({"이미 등록된 번호입니다."}, fnSave(frm))

            ' 고른 줄은 다시 읽어도 그대로 선택되어 있다
            Dim item = lv.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "영업팀")
            ' DoEvents lets the selection handlers run before btnInit reloads the list, so the
            ' check afterwards sees whether the reload restored the selection.
            item.Selected = True
            Application.DoEvents()
            fnCtl(Of Button)(frm, "btnInit").PerformClick()
            Assert.Equal("영업팀", lv.SelectedItems(0).Text)
            lv.SelectedItems(0).Selected = False
            ' The row is looked up again after the selection is cleared, so the delete acts on the
            ' item the list currently holds.
            item = lv.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "영업팀")
            item.Selected = True
            Application.DoEvents()

            ' Delete asks for confirmation first. Yes is answered, and the row must be gone
            ' afterwards.
            shown = fnAnswerAll(Sub() fnCtl(Of Button)(frm, "btnDelete").PerformClick(), DialogResult.Yes)
            Assert.StartsWith("정말 삭제 하겠습니까?", shown(0))
            Assert.DoesNotContain("영업팀", lv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ArsVerifiedNumberIsSavedAsAModification()
        Using frm = fnOpenCallBack()
            fnType(fnCtl(Of VistaPhone)(frm, "txtCallBack"), "0311234567")
            ' rdoAuthDiv_B takes the ARS path for a landline number, instead of the SMS path used
            ' by fnRequestSmsCode.
            fnCtl(Of RadioButton)(frm, "rdoAuthDiv_B").Checked = True
            fnCtl(Of VistaBox)(frm, "txtEtcMemo").Text = "지점"
            Dim shown = fnAnswerAll(Sub()
                                        fnCtl(Of Button)(frm, "btnAuth").PerformClick()
                                        ' Messages are pumped for up to five seconds while
                                        ' TimerArs stays enabled. Any dialog its ticks raise
                                        ' therefore appears inside fnAnswerAll and is captured and
                                        ' answered.
                                        Dim dtEnd = Now.AddSeconds(5)
                                        While Now < dtEnd AndAlso fnCtl(Of Timer)(frm, "TimerArs").Enabled
                                            Application.DoEvents()
                                            Threading.Thread.Sleep(50)
                                        End While
                                    End Sub, DialogResult.OK)
            Assert.StartsWith("ARS인증번호를 발신하였습니다.", shown(0))
            ' The expected code comes from the form's own strAuthNumber field through fnField,
            ' because this path logs no SMS code for fnLastSmsCode.
            fnCtl(Of VistaBox)(frm, "txtAuthNumber").Text = CStr(fnField(frm, "strAuthNumber"))
            Assert.Empty(fnSave(frm))
            ' This save reports the modification text, unlike the new-entry text in the SMS test.
            Assert.Equal("수정한 정보가 저장되었습니다.", DF.MessageBox.txtMessage.Text)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TenWrongCodesForceANewRequest()
        Using frm = fnOpenCallBack()
            ' 어느 번호든 문자로 받은 번호로만 인증된다
            Assert.StartsWith("인증번호가 전송되었습니다.", fnRequestSmsCode(frm, "01012345678")(0))
            Dim strCode = fnLastSmsCode("01012345678", 4)
            ' Enters a four-digit code that is surely wrong. Example: if the real code is 9999,
            ' the test enters 9998; otherwise it enters 9999.
            fnCtl(Of VistaBox)(frm, "txtAuthNumber").Text = If(strCode = "9999", "9998", "9999")
            Dim shown As New List(Of String)
            ' Ten failed saves in a row; only the messages of the last one are kept. The tenth
            ' failure adds the request-again notice after the mismatch text.
            For i As Integer = 1 To 10
                shown = fnSave(frm)
            Next
            Assert.Equal({"인증번호가 일치하지 않습니다.", "10회 이상 인증번호를 잘못 입력 하셨습니다. 인증번호를 다시 요청하세요."}, shown)
            ' After the limit, btnAuth is enabled again so a new code can be asked for.
            Assert.True(fnCtl(Of Button)(frm, "btnAuth").Enabled)
            ' 열 번 틀린 번호는 맞게 넣어도 더는 받지 않는다
            fnCtl(Of VistaBox)(frm, "txtAuthNumber").Text = strCode
            Assert.Equal({"인증번호가 일치하지 않습니다."}, fnSave(frm))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub MobileAuthSendsACodeAndAcceptsIt()
        Using frm As New frmMobileAuth(fnSqlConnection(), "TODAYDO", "")
            frm.Show()
            Application.DoEvents()
            fnCtl(Of PriviNixPhoneValue)(frm, "txtPhone").Text = "01055556666"
            Dim shown = fnAnswerAll(Sub() fnCtl(Of Button)(frm, "btnAuthSend").PerformClick(), DialogResult.OK)
            Assert.StartsWith("인증 번호가 전송되었습니다.", shown(0))
            fnCtl(Of VistaBox)(frm, "txtAuth").Text = "000000"
            shown = fnAnswerAll(Sub() fnCtl(Of Button)(frm, "btnOk").PerformClick(), DialogResult.OK)
            Assert.Equal({"인증번호가 일치하지 않습니다."}, shown)
            ' 남은 시간이 다 되면 보낸 번호는 맞지 않고, 번호를 다시 받아야 한다.
            Dim strOldCode = fnLastSmsCode("01055556666", 6)
            ' The private RemaindSecond field is set to 1 so the countdown runs out on the next
            ' tick instead of after the full time. If the name stops matching, GetField returns
            ' Nothing and the SetValue call throws.
            frm.GetType.GetField("RemaindSecond", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(frm, 1)
            shown = fnAnswerAll(Sub()
                                    Dim sw = Stopwatch.StartNew
                                    ' Expiry shows as btnAuthSend becoming enabled again. The loop
                                    ' stops on that or after five seconds, and the timeout dialog
                                    ' is answered inside fnAnswerAll.
                                    Do Until fnCtl(Of Button)(frm, "btnAuthSend").Enabled OrElse sw.ElapsedMilliseconds > 5000
                                        Application.DoEvents() : Threading.Thread.Sleep(20)
                                    Loop
                                End Sub, DialogResult.OK)
            Assert.Equal({"인증번호 입력 시간 초과하였습니다."}, shown)
            ' The code sent before the timeout must now be refused.
            fnCtl(Of VistaBox)(frm, "txtAuth").Text = strOldCode
            shown = fnAnswerAll(Sub() fnCtl(Of Button)(frm, "btnOk").PerformClick(), DialogResult.OK)
            Assert.Equal({"인증번호가 일치하지 않습니다."}, shown)
            ' A fresh send logs a new six-digit code. Entering that code and pressing OK closes
            ' the form with OK, and the number comes back hyphenated.
            fnAnswerAll(Sub() fnCtl(Of Button)(frm, "btnAuthSend").PerformClick(), DialogResult.OK)
            fnCtl(Of VistaBox)(frm, "txtAuth").Text = fnLastSmsCode("01055556666", 6)
            fnCtl(Of Button)(frm, "btnOk").PerformClick()
            Assert.Equal(DialogResult.OK, frm.DialogResult)
            Assert.Equal("010-5555-6666", frm.fnGetMobile)
        End Using
    End Sub

    <Fact>
    Public Sub CombosAreFilledFromTheDatabase()
        Using cbo As New ComboBox
            ' The combo is filled from the given procedure, with the header text as its first
            ' item. The items after it carry row values, and fnCtype on item 1 must yield
            ' ProgramCode TODAYDO.
            DF_Combo.fnSetComboAuto(False, False, "RaltaRix", "0.1", fnSqlConnection(), cbo, "프로그램구분", "", "PJ_PublicServiceDB..USP_Program_SELECT_FOR_Combo", New SqlClient.SqlParameter("@ProgramCode", ""))
            Assert.Equal({"프로그램구분", "오늘 뭐했나", "RaltaRix 공용 라이브러리"}, cbo.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray)
            Assert.Equal("TODAYDO", MyCode.fnCtype(cbo.Items(1))("ProgramCode"))
            ' The same combo is refilled, and the expected list shows the earlier items were
            ' cleared rather than kept.
            DF_Combo.fnSetComboAuto(False, False, "RaltaRix", "0.1", fnSqlConnection(), cbo, "업체", "", "PJ_PublicServiceDB..USP_Company_SELECT_FOR_Combo")
            Assert.Equal({"업체", "예제컴퍼니", "샘플상사"}, cbo.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray)
            DF_Combo.fnSetComboEmailDomain(cbo, fnSqlConnection(), "시험")
            ' The email domain combo puts the stored domains between a leading 선택 entry and a
            ' trailing 직접입력 entry.
            Assert.Equal({"선택", "naver.com", "daum.net", "gmail.com", "직접입력"}, cbo.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub ErrorReportWithAConnectionIsStored()
        DF.fnErrorReport(False, "TODAYDO", "1.0", fnSqlConnection(), "보낸곳", "오류 내용", "trace", "메모", False, "AA020crm0001", 7)
        ' The report must reach the log as an RPC to the error-report insert procedure, carrying
        ' the sender, the message and the user index 7 among its parameters.
        Assert.Contains(fnSqlLog(), Function(l) l.StartsWith("RPC PJ_PublicServiceDB..USP_Program_ErrorReports_INSERT") AndAlso l.Contains("Sender=보낸곳") AndAlso l.Contains("ErrorMessage=오류 내용") AndAlso l.Contains("UserIdx=7"))
    End Sub
End Class
