Imports RaltaRix

''' <summary>
''' 오늘 뭐했나 메인 창 (MDI). 메뉴에서 라이브러리의 화면을 연다.
''' </summary>
Public Class frmMain

#Region "설정값"
    ''' <summary>
    ''' Each property reads My.Settings at the moment it is used, so every menu click passes the
    ''' current setting values rather than ones captured when the form opened.
    ''' </summary>
    Private ReadOnly Property strConnectionString As String
        Get
            Return My.Settings.ConnectionString
        End Get
    End Property
    Private ReadOnly Property strCompanyKey As String
        Get
            Return My.Settings.CompanyKey
        End Get
    End Property
    Private ReadOnly Property intUserIdx As Integer
        Get
            Return My.Settings.UserIdx
        End Get
    End Property
    Private ReadOnly Property strVersion As String
        Get
            Return My.Application.Info.Version.ToString()
        End Get
    End Property
#End Region

#Region "메뉴"
    ''' <summary>
    ''' One handler serves all eight menu items and picks its branch by comparing sender with each
    ''' item by reference; a sender that matches none of them does nothing.
    ''' </summary>
    Private Sub mnuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuJobRequest.Click, mnuUpdateMemo.Click, mnuSmsCallBack.Click, mnuMobileAuth.Click, mnuZip.Click, mnuZipRoad.Click, mnuAllControl.Click, mnuUpdateCheck.Click
        Try
            If sender Is mnuJobRequest Then
                ' The request list is the only screen opened as a non-modal MDI child, so it is
                ' not disposed here and stays open until the user closes it. The branches below
                ' that create a form show it modally, and Using disposes it when it returns.
                Dim frmList As New frmJobRequestList(VAR_PROGRAM_CODE, strConnectionString, strCompanyKey, intUserIdx, strVersion)
                frmList.MdiParent = Me
                frmList.Show()
            ElseIf sender Is mnuUpdateMemo Then
                DF.fnShowUpdateMemo(strConnectionString, VAR_PROGRAM_CODE, Date.MinValue)
            ElseIf sender Is mnuSmsCallBack Then
                Using frmOpen As New frmSmsCallBackReg(strConnectionString, strCompanyKey, VAR_PROGRAM_CODE, intUserIdx.ToString, Me.Text, intUserIdx)
                    frmOpen.ShowDialog(Me)
                End Using
            ElseIf sender Is mnuMobileAuth Then
                Using frmOpen As New frmMobileAuth(strConnectionString, VAR_PROGRAM_CODE, "", strCompanyKey)
                    frmOpen.ShowDialog(Me)
                End Using
            ElseIf sender Is mnuZip Then
                Using frmOpen As New frmZip(strConnectionString, Me.Text, "", "")
                    frmOpen.ShowDialog(Me)
                End Using
            ElseIf sender Is mnuZipRoad Then
                Using frmOpen As New frmZipRoad(strConnectionString, Me.Text, "", "")
                    frmOpen.ShowDialog(Me)
                End Using
            ElseIf sender Is mnuAllControl Then
                Using frmOpen As New frm0AllControl
                    frmOpen.ShowDialog(Me)
                End Using
            ElseIf sender Is mnuUpdateCheck Then
                Dim strResult As String = DF.fnInitProgramUpdate(VAR_PROGRAM_CODE, "TodayDo", True)
                ' The raw result is shown before the check below, so the user sees it even when
                ' the window closes right after.
                fnMessageBox(DF.MessageType.MsgEtcInformation, "업데이트 확인 결과 : " & strResult)
                ' "1" 은 업데이터를 띄웠다는 뜻: 업데이터가 프로그램을 바꿀 수 있게 주 창을 닫아 끝낸다
                If strResult = "1" Then Me.Close()
            End If
        Catch ex As Exception
            ' Errors from any branch, including a form's constructor, are reported with the window
            ' title as sender. The report adds the location where the error was thrown after a
            ' colon, and the main window stays open.
            fnErrorReport(Me.Text, ex)
        End Try
    End Sub
#End Region

End Class
