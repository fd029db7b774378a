''' <summary>
''' Registers caller (sender) phone numbers for a company, each verified by a code that reaches the
''' number by SMS or by an ARS call, and only after the user has passed a separate identity check.
''' On load, fnUpdateAuth reads the identity status and fnupdatelist fills the list. btnUserAuth
''' opens the identity dialog, and Timer1 then polls for the result. fnValidateCallback enables
''' btnAuth only for well-formed numbers. btnAuth_Click issues a code and either sends an SMS and
''' starts Timer1's ten-minute countdown, or saves an unverified row and lets TimerArs poll for the
''' call outcome. The fields intCallBackIdx, strAuthNumber and dtNow carry state between these
''' steps, and dlg returns OK to the caller once anything is saved or deleted.
''' </summary>
Public Class frmSmsCallBackReg
    Inherits frm0ParentsShowDialog

#Region " 변수 "
    Private strConnectionString As String = ""
    Private strProgramCode As String = ""
    Private strCompanyKey As String = ""
    Private strUserid As String = ""
    Private strCompanyTitle As String = ""
    Private intUserIdx As Integer = 0
    ''' <summary>
    ''' Key of the row being edited. Zero means a new number. It is set by selecting a list row or
    ''' from fnSave's returned key, and delete, save and ARS polling all use it.
    ''' </summary>
    Private intCallBackIdx As Integer = 0
    ''' <summary>
    ''' Counts wrong code entries for the current code. fnDataVelidatInfo resets it to zero when it
    ''' reaches ten.
    ''' </summary>
    Private intFaleCount As Integer = 0 '인증번호 입력 실패회수
    ''' <summary>
    ''' The code last issued by btnAuth_Click. Every save compares the typed code against it, and it
    ''' is cleared whenever the code expires or sending fails.
    ''' </summary>
    Private strAuthNumber As String = "" '전송된 인증번호
    Private strCallBackAuthTF As Boolean = False '전화번호 인증 여부
    ''' <summary>
    ''' Set only by fnUpdateAuth. It gates code requests and saving, and it switches Timer1_Tick
    ''' between identity polling and the code countdown.
    ''' </summary>
    Private blnUserAuthTF As Boolean = False
    ''' <summary>
    ''' Start of the ten-minute validity window. It is reset each time a code is actually delivered.
    ''' </summary>
    Private dtNow As DateTime = Now
    ''' <summary>
    ''' Result returned on close. It stays Cancel unless a save or delete succeeds.
    ''' </summary>
    Private dlg As DialogResult = DialogResult.Cancel
#End Region

    ''' <summary>
    ''' Looks up the company's identity-check records and counts it as authenticated if any row has
    ''' SuccessTF true. It only ever enables the panels and never disables them, so a failed check
    ''' leaves the controls as they were. An exception is reported and the function returns False.
    ''' </summary>
    Private Function fnUpdateAuth() As Boolean
        Dim intResult As Integer = -1
        Dim chk As Boolean = False

        Me.Cursor = Cursors.WaitCursor
        Try
            ' Results go into the shared dtDataTable, which fnupdatelist and TimerArs_Tick also
            ' overwrite.
            dtDataTable = mdCommonFunction.fnGetExecProcSELECT(False, False, "", Me.Text _
                                           , strConnectionString, "PJ_PublicServiceDB..USP_Auth_SELECT" _
                                           , New System.Data.SqlClient.SqlParameter("@CompanyKey", strCompanyKey))
            If dtDataTable.Rows.Count > 0 Then
                For Each dr As DataRow In dtDataTable.Rows
                    ' The first successful record is enough, so the scan stops there.
                    If dr("SuccessTF") = True Then
                        chk = True
                        Exit For
                    End If
                Next
            End If

            If chk = True Then
                blnUserAuthTF = True
                pnlButton.Enabled = True
                lvList.Enabled = True
                pnlInfo.Enabled = True
            End If
        Catch ex As Exception
            DF.fnErrorReportNcontrol(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try

        Return chk
    End Function

    ''' <summary>
    ''' Rebuilds the list from the database and restores the previous selection by key. It does
    ''' nothing until Load has set blnFormLoadComplete.
    ''' </summary>
    Private Sub fnupdatelist(ByVal lvlistitem As VistaList)
        If blnFormLoadComplete = False Then Return
        Dim intResult As Integer = -1

        Me.Cursor = Cursors.WaitCursor
        Try

            ' An empty keyword is passed, so the query is not narrowed by keyword.
            dtDataTable = mdCommonFunction.fnGetExecProcSELECT(False, False, "", Me.Text, strConnectionString, "PJ_PublicServiceDB..USP_CallBack_SELECT" _
                                           , New SqlClient.SqlParameter("@CompanyKey", strCompanyKey) _
                                           , New SqlClient.SqlParameter("@keyword", ""))
            lvlistitem.BeginUpdate()
            lvlistitem.Items.Clear()
            If dtDataTable.Rows.Count > 0 Then
                For Each dr As DataRow In dtDataTable.Rows
                    Dim lvItem As ListViewItem = lvlistitem.Items.Add(dr("EtcMemo").ToString, 0)
                    ' Rows owned by the current user with PublicTF 0 are shown in blue. With
                    ' intUserIdx 0 no row is highlighted. Because And does not short-circuit,
                    ' dr("UserIdx") is still evaluated.
                    If intUserIdx > 0 And intUserIdx = dr("UserIdx") And dr("PublicTF") = 0 Then
                        lvItem.UseItemStyleForSubItems = True
                        lvItem.ForeColor = Color.Blue
                    Else
                        lvItem.UseItemStyleForSubItems = False
                    End If
                    ' The Tag keeps the row key and the whole DataRow, so the selection handler
                    ' can fill the form without another query.
                    lvItem.Tag = New MyCode(dr("CallBackIdx").ToString, dr)
                    lvItem.SubItems.Add(DF.fnFormatPhoneNumber(dr("CallBack").ToString, True, False))
                    lvItem.SubItems.Add(DF.fnFormatDate(dr("RegDate")))

                    ' Matches each row's key against the remembered key. If nothing matches,
                    ' intResult stays -1 and the selection is cleared.
                    If MyCode.fnCtype(lvItem.Tag).fnText = lvlistitem.fnCurrentListItemKey Then
                        intResult = lvItem.Index
                    End If
                    lvItem = Nothing
                Next
            End If
            lvlistitem.fnSelectedIndex = intResult
        Catch ex As Exception
            DF.fnErrorReportNcontrol(Me.Text, ex)
        Finally
            ' EndUpdate sits in Finally so the list is not left frozen when the query throws.
            lvlistitem.EndUpdate()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Writes the number through one procedure for both new and existing rows, passing
    ''' intCallBackIdx (zero for new). The SMS path calls it once, with SuccessTF true, after the
    ''' code is checked. The ARS path calls it first with False and again with True on save. A
    ''' positive scalar is the row key, for example 57, which becomes intCallBackIdx so that
    ''' TimerArs and the later save refer to row 57.
    ''' </summary>
    Private Function fnSave(ByVal blnCallbackSuccessTF As Boolean) As Boolean
        Dim blnResult As Boolean = False
        Dim intResult As Integer = 0
        Try
            Me.Cursor = Cursors.WaitCursor

            intResult = mdCommonFunction.fnGetExecProcScalar(False, False, "", strConnectionString, Me.Text, "PJ_PublicServiceDB..USP_CallBack_INSERT" _
                                                                   , New SqlClient.SqlParameter("@CompanyKey", strCompanyKey) _
                                                                   , New SqlClient.SqlParameter("@CallBackIdx", intCallBackIdx) _
                                                                   , New SqlClient.SqlParameter("@UserIdx", intUserIdx) _
                                                                   , DF.fnSetTextFromDataRow(Nothing, txtEtcMemo) _
                                                                   , DF.fnSetTextFromDataRow(Nothing, txtCallBack) _
                                                                   , DF.fnSetTextFromDataRow(Nothing, rdoAuthDiv) _
                                                                   , DF.fnSetTextFromDataRow(Nothing, rdoPublicTF) _
                                                                   , New SqlClient.SqlParameter("@AuthLog", strAuthNumber) _
                                                                   , New SqlClient.SqlParameter("@SuccessTF", blnCallbackSuccessTF))

            Select Case intResult
                Case Is > 0
                    intCallBackIdx = intResult
                    blnResult = True
                ' -100 is the duplicate-number result. Any other non-positive value is a generic
                ' failure.
                Case -100
                    mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcExclamation, "이미 등록된 번호입니다.")
                Case Else
                    mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcExclamation, "저장하지 못했습니다. 관리자에게 문의하세요.")
            End Select

        Catch ex As Exception
            DF.fnErrorReportNcontrol(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try

        Return blnResult
    End Function

    ''' <summary>
    ''' Checks, in this order, the identity status, then the number, then that a code was typed,
    ''' then that it matches the issued code. It stops at the first of the first three that fails.
    ''' </summary>
    Private Function fnDataVelidatInfo() As Boolean
        Dim chk As Boolean = True

        If blnUserAuthTF = False Then
            mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcExclamation, "본인인증 후 등록 가능합니다.")
            Return False
        End If

        chk = txtCallBack.fnValidCheck("발신번호를")
        If chk = False Then Return False
        chk = txtAuthNumber.fnValidCheck("인증번호를", 0, 0)
        If chk = False Then Return False

        ' Example: on the tenth mismatch the count goes from 9 to 10. The mismatch message
        ' appears, then the ten-failures message, then the code is cleared and the count reset.
        ' After that, every entry fails until a new code is requested.
        If txtAuthNumber.Text <> strAuthNumber Then
            intFaleCount += 1 ' 몇번째 인증 실패인지 확인
            mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcExclamation, "인증번호가 일치하지 않습니다.")
            chk = False
        End If

        ' The check also runs when the code matched, but the count can only be below ten then,
        ' because it is reset on reaching ten.
        If intFaleCount >= 10 Then
            '인증실패가 10회 이상될 시에 다시 인증하게 함
            mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcExclamation, "10회 이상 인증번호를 잘못 입력 하셨습니다. 인증번호를 다시 요청하세요.")
            btnAuth.Enabled = True
            btnAuth.Enabled = True
            ' The code that failed ten times is dropped and the count starts again for the next one.
            strAuthNumber = ""
            intFaleCount = 0
        End If

        Return chk

    End Function

    ''' <summary>
    ''' Stores the session values used by every query. The form's controls exist only after
    ''' InitializeComponent, so the assignments and visibility changes must follow it.
    ''' </summary>
    Public Sub New(ByVal ConnectionString As String, ByVal CompanyKey As String, ByVal ProgramCode As String _
                                                                  , ByVal UserId As String, ByVal CompanyTitle As String, ByVal UserIdx As Integer)
        ' 이 호출은 디자이너에 필요합니다.
        Me.InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        strConnectionString = ConnectionString
        strCompanyKey = CompanyKey
        strProgramCode = ProgramCode
        strUserid = UserId
        strCompanyTitle = CompanyTitle
        intUserIdx = UserIdx

        ' Without a user index (0), the public/private option is hidden.
        If intUserIdx = 0 Then
            lblPublicTF.Visible = False
            rdoPublicTF.Visible = False
        End If
    End Sub

    Private Sub frmload_load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The flag is set before the calls because fnupdatelist and Timer1_Tick return early while
        ' it is False.
        blnFormLoadComplete = True
        Try
            fnUpdateAuth()
            fnupdatelist(Me.lvList)
        Catch ex As Exception
            DF.fnErrorReportNcontrol(Me.Text, ex)
        End Try
    End Sub

    Private Sub txtCallBack_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCallBack.TextChanged
        ' Validation runs on every edit, so btnAuth and lblError always reflect the current text.
        ' Loading a list row also triggers it.
        fnValidateCallback()
    End Sub

    ''' <summary>
    ''' Validates the digits-only number, sets lblError, and enables btnAuth only when valid. Mobile
    ''' numbers: 010 needs 11 digits, and 011/016–019 need 10 or 11. Landlines start with a known
    ''' area code. Numbers without a leading 0 must be 8 digits with a listed four-digit prefix.
    ''' Examples: "01012345678" passes, while "0101234567" gives a length error.
    ''' </summary>
    Private Function fnValidateCallback() As Boolean
        Dim blnResult As Boolean = False
        Dim strLocalAreaNumber() As String = {"02", "051", "053", "032", "062", "042", "052", "044", _
        "031", "033", "043", "041", "063", "061", "054", "055", "064", "070"}
        Dim str070number() As String = {"1688", "1666", "1588", "1577", "1899", "1544", "1644", "1661", "1800" _
        , "1599", "1566", "1600", "1670", "1855", "1877", "1833"}
        Dim strMid As String = "", strLast As String = ""

        lblError.Text = ""
        ' btnAuth is disabled first, so only a path that explicitly re-enables it leaves it
        ' usable.
        btnAuth.Enabled = False

        ' Anything under 8 digits is rejected, with a prompt if the box is empty.
        If txtCallBack.fnGetOnlyNumber.Length >= 8 Then

            Dim HD As String = txtCallBack.fnGetOnlyNumber.Substring(0, 2)
            If HD = "01" Then
                rdoAuthDiv.Enabled = True
                strMid = txtCallBack.fnGetOnlyNumber.Substring(0, 3)
                Select Case strMid
                    Case "010"
                        If txtCallBack.fnGetOnlyNumber.Length = 11 Then
                            btnAuth.Enabled = True
                            blnResult = True
                        Else
                            btnAuth.Enabled = False
                            lblError.Text = "길이오류"
                        End If
                    Case "011", "016", "017", "018", "019"
                        If txtCallBack.fnGetOnlyNumber.Length = 11 Or txtCallBack.fnGetOnlyNumber.Length = 10 Then
                            btnAuth.Enabled = True
                            blnResult = True
                        Else
                            btnAuth.Enabled = False
                            lblError.Text = "길이오류"
                        End If
                    Case Else
                        btnAuth.Enabled = False
                        lblError.Text = "전화번호 오류"
                End Select
            Else
                '휴대전화가 아닌 FAX나 전화번호

                rdoAuthDiv_B.Checked = True
                ' Non-mobile numbers are forced to option B with the choice locked. btnAuth_Click
                ' then takes the ARS branch, since only rdoAuthDiv_A sends an SMS.
                rdoAuthDiv.Enabled = False

                If txtCallBack.fnGetOnlyNumber.Substring(0, 1) = "0" Then
                    ' Nine digits are accepted only with the 02 prefix. Ten or eleven digits are
                    ' accepted with any leading 0.
                    If (txtCallBack.fnGetOnlyNumber.Length = 9 AndAlso txtCallBack.fnGetOnlyNumber.Substring(0, 2) = "02") _
                        Or txtCallBack.fnGetOnlyNumber.Length = 10 _
                        Or txtCallBack.fnGetOnlyNumber.Length = 11 Then
                        ' Example: "0212345678" gives strMid "02" and strLast "1234", which
                        ' passes. "0215881234" gives strLast "1588", a listed representative
                        ' prefix, so it is rejected with a request to drop the area code.
                        If txtCallBack.fnGetOnlyNumber.Substring(0, 2) = "02" Then
                            strMid = "02"
                            strLast = txtCallBack.fnGetOnlyNumber.Substring(2, 4)
                        Else
                            strMid = txtCallBack.fnGetOnlyNumber.Substring(0, 3)
                            strLast = txtCallBack.fnGetOnlyNumber.Substring(3, 4)
                        End If

                        '지역번호
                        If fnHaveTF(strLocalAreaNumber, strMid) Then
                            '나머지 전화번호
                            If fnHaveTF(str070number, strLast) Then
                                btnAuth.Enabled = False
                                lblError.Text = "대표번호 오류-지역번호를 제외하고 입력하세요."
                            Else
                                btnAuth.Enabled = True
                                blnResult = True
                            End If
                        Else
                            btnAuth.Enabled = False
                            lblError.Text = "지역번호 오류"
                        End If
                    Else
                        btnAuth.Enabled = False
                        lblError.Text = "길이오류"
                    End If
                Else
                    '국번 없는 번호
                    If txtCallBack.fnGetOnlyNumber.Length = 8 Then
                        blnResult = True
                        btnAuth.Enabled = True
                        ' The prefix is read from the raw text, not the digits-only value. The
                        ' empty branches below accept a listed prefix, and only the final Else
                        ' rejects.
                        Dim callmid As String = txtCallBack.Text.Substring(0, 4)

                        If callmid = "1688" OrElse callmid = "1666" OrElse callmid = "1588" OrElse callmid = "1577" Then
                        ElseIf callmid = "1899" OrElse callmid = "1544" OrElse callmid = "1644" Then
                        ElseIf callmid = "1661" OrElse callmid = "1800" Then
                        ElseIf callmid = "1599" OrElse callmid = "1800" Then
                        ElseIf callmid = "1566" OrElse callmid = "1600" OrElse callmid = "1670" Then
                        ElseIf callmid = "1855" OrElse callmid = "1877" OrElse callmid = "1833" Then
                        Else
                            blnResult = False
                            btnAuth.Enabled = False
                            lblError.Text = "전화번호 오류-지역번호를 포함하여 입력하세요."
                        End If
                    Else
                        btnAuth.Enabled = False
                        lblError.Text = "길이오류"
                    End If
                End If
            End If

        Else
            btnAuth.Enabled = False
            If txtCallBack.fnGetOnlyNumber.Length > 0 Then
                lblError.Text = "길이오류"
            Else
                lblError.Text = "발신번호를 입력하세요."
            End If
        End If

        Return blnResult

    End Function

    ''' <summary>
    ''' Linear exact-match search. It returns False for an empty array.
    ''' </summary>
    Private Function fnHaveTF(ByVal strContainer() As String, ByVal strTarget As String) As Boolean
        For Each t As String In strContainer
            If t = strTarget Then
                Return True
            End If
        Next

        Return False
    End Function

    Private Sub lvlist_selectedindexchanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvList.SelectedIndexChanged
        ' Anything other than exactly one selected row clears the remembered key and leaves the
        ' form as it was.
        If CType(sender, VistaList).SelectedItems.Count = 0 _
            Or CType(sender, VistaList).SelectedItems.Count > 1 Then
            CType(sender, VistaList).fnCurrentListItemKey = ""
            Exit Sub
        Else
            CType(sender, VistaList).fnCurrentListItemKey = MyCode.fnCtype(CType(sender, VistaList).SelectedItems(0).Tag).fnText

        End If

        Try
            With MyCode.fnCtype(CType(sender, VistaList).SelectedItems(0).Tag)
                ' The row key becomes intCallBackIdx, so delete and save now target this row.
                intCallBackIdx = .fnText

                txtEtcMemo.Text = .Item("EtcMemo").ToString
                ' Setting the text fires TextChanged, which re-runs fnValidateCallback.
                txtCallBack.Text = .Item("CallBack").ToString
                DF.fnSetRadioValue(.Item("AuthDiv").ToString, rdoAuthDiv)
                DF.fnSetRadioValue(.Item("PublicTF").ToString, rdoPublicTF)
                ' A loaded row is view-only. The form becomes editable again only through btnInit,
                ' which also clears intCallBackIdx.
                pnlInfo.Enabled = False
                btnSave.Enabled = False
            End With
        Catch ex As Exception
            DF.fnErrorReportNcontrol(Me.Text, ex)
        End Try
    End Sub

    Private Sub btnUserAuth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUserAuth.Click
        ' When already authenticated, the user must confirm before the identity check is repeated.
        If Me.blnUserAuthTF Then
            If mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcQuestion, "이미 본인인증 되었습니다." & vbCrLf & "다시 인증하시겠습니까?") = False Then
                Return
            End If
        End If
        ' Each value is URL-encoded before it goes into the query string.
        Dim strUrl As String = "http://www.vendor.example/namecheck/?companyKey=" & DF.fnEncodingChageURLto(strCompanyKey) _
            & "&userid=" & DF.fnEncodingChageURLto(strUserid) _
            & "&programcode=" & DF.fnEncodingChageURLto(strProgramCode) _
            & "&companytitle=" & DF.fnEncodingChageURLto(strCompanyTitle)
        Dim frmOpen As New frmSmsCallBackRegAuth(strUrl)
        ' Modal, so the status is rechecked only after the dialog closes.
        frmOpen.ShowDialog()

        ' If no successful record exists yet, Timer1 keeps polling, because blnUserAuthTF is still
        ' False.
        If fnUpdateAuth() = False Then
            Timer1.Start()
        End If
    End Sub

    ''' <summary>
    ''' Returns the form to the new-entry state. The list is refreshed first, and stopping Timer1
    ''' abandons any running countdown.
    ''' </summary>
    Private Sub btninit_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInit.Click
        fnupdatelist(lvList)
        Timer1.Stop()
        intCallBackIdx = 0
        pnlInfo.Enabled = True
        btnSave.Enabled = True
        btnAuth.Enabled = True
        txtCallBack.Enabled = True
        rdoAuthDiv.Enabled = True
        txtCallBack.Text = ""
        txtAuthNumber.Text = ""
        strAuthNumber = ""
        lblRemind.Text = ""
        txtEtcMemo.Text = ""
        txtEtcMemo.Focus()
    End Sub

    ''' <summary>
    ''' Requires the identity check and a valid number. Each request replaces the code, so an
    ''' earlier code no longer matches.
    ''' </summary>
    Private Sub btnAuth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAuth.Click
        If blnUserAuthTF = False Then
            mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcExclamation, "본인인증 후 등록 가능합니다.")
            Exit Sub
        End If

        If fnValidateCallback() = False Then
            mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcExclamation, "발신번호를 확인하세요.")
            Exit Sub
        End If

        ' The number and the method are locked while a code is outstanding, so the saved number is
        ' the one the code went to.
        btnAuth.Enabled = False
        txtCallBack.Enabled = False
        rdoAuthDiv.Enabled = False
        strAuthNumber = DF.fnGetRandom(4, True, False)
        ' Option A sends the code by SMS. Any other option goes through the ARS path.
        If rdoAuthDiv_A.Checked Then
            'SMS 인증 처리
            If DF.fnSmsSend_CRM(strConnectionString, strProgramCode, Text, "SMS인증", txtCallBack.fnGetOnlyNumber, "" _
                       , "예제컴퍼니 발신번호 인증" & vbCrLf & "인증번호 [" & strAuthNumber & "] 를 입력하세요." _
                       , False, Now) Then

                mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcExclamation, "인증번호가 전송되었습니다." & vbCrLf _
                                       & " 전송받은 인증번호를 입력하고 저장하세요.")
                txtAuthNumber.Focus()
                ' The ten-minute window starts only after a successful send.
                dtNow = Now
                Timer1.Start()
            Else
                mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcExclamation, "인증번호 발송중 오류가 발생하였습니다." & vbCrLf _
                                           & " 고객센터(1588-0000)로 문의하세요.")
                lblRemind.Text = ""
                btnAuth.Enabled = True
                txtCallBack.Enabled = True
                strAuthNumber = ""
            End If
        Else
            'ARS 저장 및 인증 처리
            If fnSave(False) Then
                TimerArs.Start()
            Else
                ' On failure the controls are unlocked and the row key and code are cleared.
                lblRemind.Text = ""
                btnAuth.Enabled = True
                txtCallBack.Enabled = True
                intCallBackIdx = 0
                strAuthNumber = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' Downloads a response string into TextBox1. Errors are reported rather than thrown.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim wc As New Net.WebClient
            Dim str As String = wc.DownloadString("http://www.vendor.example/cert/callback.php?authcode=YOUR_AUTH_CODE")
            TextBox1.Text = str
        Catch ex As Exception
            DF.fnErrorReportNcontrol(Me.Text, ex)
        Finally
        End Try
    End Sub

    Private Sub btnsave_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        With btnSave
            ' The button is disabled while validating and saving, and re-enabled at the end of
            ' every path.
            .Enabled = False
            If fnDataVelidatInfo() = False Then
                .Enabled = True
                Exit Sub
            End If

            ' Captured before fnSave overwrites intCallBackIdx with the returned key, so the
            ' new-versus-modify message is correct.
            Dim blnNew As Boolean = (intCallBackIdx = 0)
            Dim strTrackLog As String = intIdx & "/" & txtCallBack.Text
            If fnSave(True) Then
                If blnNew Then
                    DF.fnShowMsg(DF.MessageList.MsgNewAdd)
                Else
                    DF.fnShowMsg(DF.MessageList.MsgModify)
                End If
                ' Any successful save makes the dialog return OK.
                dlg = System.Windows.Forms.DialogResult.OK
                btninit_click(Nothing, Nothing)
            End If
            .Enabled = True
        End With

    End Sub

    Private Sub btndelete_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Works only on a selected or saved row, and asks for confirmation first.
        If intCallBackIdx = 0 Then
            mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcExclamation, "전화번호를 선택하세요.")
            Exit Sub
        Else
            If mdCommonFunction.fnMessageBox(DF.MessageType.MsgQuestionDelete, "") = False Then Exit Sub
        End If

        Dim intResult As Integer = 0
        Try

            intResult = mdCommonFunction.fnGetExecProcScalar(False, False, "", strConnectionString, Me.Text, "PJ_PublicServiceDB..USP_CallBack_UPDATE_FOR_Delete" _
                                                                   , New SqlClient.SqlParameter("@CompanyKey", strCompanyKey) _
                                                                   , New SqlClient.SqlParameter("@CallBackIdx", intCallBackIdx))
            ' A positive result means the row was removed. The form is then reset and the list
            ' reloaded.
            If intResult > 0 Then
                DF.fnShowMsg(DF.MessageList.MsgRemove)
                dlg = System.Windows.Forms.DialogResult.OK
                btninit_click(Nothing, Nothing)
            Else
                mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcExclamation, "삭제 할 수 없는 자료입니다.")
            End If
        Catch ex As Exception
            DF.fnErrorReportNcontrol(Me.Text, ex)
        Finally
        End Try
    End Sub

    Private Sub btnclose2_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose2.Click
        ' Returns OK if a save or delete succeeded during this session, otherwise Cancel.
        Me.DialogResult = dlg
    End Sub

    ''' <summary>
    ''' Serves two roles. Before identity passes, it polls fnUpdateAuth. After that, it counts down
    ''' the code's ten-minute validity.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If blnFormLoadComplete = False Then Exit Sub
        If blnUserAuthTF Then
            ' Example: with dtNow at 10:00:00, a tick at 10:03:15 shows "6:45". After 10:10:00 the
            ' code is discarded and the controls are unlocked.
            If dtNow.AddMinutes(10) < Now Then
                lblRemind.Text = ""
                btnAuth.Enabled = True
                txtCallBack.Enabled = True
                rdoAuthDiv.Enabled = True
                intCallBackIdx = 0
                strAuthNumber = ""
                Timer1.Stop()
                mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcExclamation, "인증 유효시간이 경과하였습니다. 다시 인증 하세요.")
            Else
                lblRemind.Text = dtNow.AddMinutes(10).Subtract(Now).Minutes _
                    & ":" & dtNow.AddMinutes(10).Subtract(Now).Seconds
            End If
        Else
            ' Polls only on ticks whose clock second is a multiple of five, and stops once a
            ' success record appears.
            If Now.Second Mod 5 = 0 Then
                If fnUpdateAuth() Then
                    Timer1.Stop()
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Polls for the ARS outcome of row intCallBackIdx. An empty result keeps polling, and a
    ''' missing key stops the timer.
    ''' </summary>
    Private Sub TimerArs_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerArs.Tick
        If intCallBackIdx <= 0 Then
            TimerArs.Stop()
            Exit Sub
        End If

        Try
            dtDataTable = mdCommonFunction.fnGetExecProcSELECT(False, False, "", Me.Text _
                                                               , strConnectionString, "PJ_PublicServiceDB..USP_CallBack_SELECT_FOR_ARSResult" _
                                                               , New System.Data.SqlClient.SqlParameter("@CompanyKey", strCompanyKey) _
                                                               , New System.Data.SqlClient.SqlParameter("@CallBackIdx", intCallBackIdx))

            If dtDataTable.Rows.Count > 0 Then
                Dim strArsResult As String = ""
                ' Only the first row is used, and the timer stops once any result is read.
                TimerArs.Stop()

                For Each dr As DataRow In dtDataTable.Rows
                    strArsResult = dr("ARSResult").ToString
                    ' "1" means the call went out. The countdown then starts just as after an SMS
                    ' send.
                    If strArsResult = "1" Then
                        mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcExclamation, "ARS인증번호를 발신하였습니다." & vbCrLf _
                                               & " 통화후 ARS에서 불러주는 인증번호를 입력하고 저장하세요.")
                        txtAuthNumber.Focus()
                        dtNow = Now
                        Timer1.Start()
                    ElseIf strArsResult = "5" Then
                        mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcExclamation, "전화를 받을수 없는 상태입니다." & vbCrLf _
                                                     & " 전화번호를 확인하고 다시 실행하세요.")
                        lblRemind.Text = ""
                        btnAuth.Enabled = True
                        txtCallBack.Enabled = True
                        intCallBackIdx = 0
                        strAuthNumber = ""
                    Else
                        mdCommonFunction.fnMessageBox(DF.MessageType.MsgEtcExclamation, "인증번호 발신중 오류가 발생했습니다." & vbCrLf _
                                                         & " 고객센터(1588-0000)로 문의하세요.")
                        lblRemind.Text = ""
                        btnAuth.Enabled = True
                        txtCallBack.Enabled = True
                        intCallBackIdx = 0
                        strAuthNumber = ""
                    End If
                    Exit For
                Next

            End If

        Catch ex As Exception
            DF.fnErrorReportNcontrol(Me.Text, ex)
        Finally
        End Try
    End Sub

    Private Sub txtCallBack_evKeyEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCallBack.evKeyEnter

    End Sub
End Class
