' Shows one job request with its detail entries in a list, and lets the user add a detail, reply
' to the selected detail, or mark the whole request complete. The constructor stores the
' connection, company key and request number, and Load then calls fnUpdateInfo to fill the header
' fields and the list from one stored procedure. Selecting a list row copies that row's values
' into the edit fields and into intJobDetailIdx, which the reply save requires. Both the reply and
' the completion close the form with DialogResult.OK only when their procedure returns a value
' above zero.
Imports System.Data.SqlClient
Imports ACDataFunction
Imports mdCommonFunction

Public Class frmJobRequestInfo
    Private strProgramCodeMain As String = ""
    Private blnDebugTF As Boolean = False
    Private strConnectString As String = ""
    Private intUserIdx As Integer
    Private strCompanyKey As String
    Private strTargetVersion As String
    ''' <summary>
    ''' Holds the request number as text even though the constructor receives an Integer; Load
    ''' converts it back with CDbl and btnAdd_Click with CInt.
    ''' </summary>
    Private intJobRequestIdx As String
    Private strVersion As String = ""
    Private blnAdminTF As Boolean = False
    ''' <summary>
    ''' Stays 0 until a list row is selected, so btnSave_Click refuses to save a reply before any
    ''' selection.
    ''' </summary>
    Private intJobDetailIdx As Integer = 0

    '''<summary>
    ''' Form 업데이트 정보 가져오기
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub fnUpdateInfo()
        '2. Screen Data 가져오기
        dtDataTable = DF.fnGetExecProcSELECT(blnDebugTF, strConnectString, Me.Text _
                    , "PJ_PublicServiceDB..USP_Program_JobRequest_SELECT_FOR_Show" _
                    , New SqlParameter("@CompanyKey", strCompanyKey) _
                    , New SqlParameter("@JobRequestIdx", intJobRequestIdx))

        Try
            lvList.Items.Clear()

            If dtDataTable.Rows.Count > 0 Then
                Dim dr As DataRow
                ' Each row is one detail entry of the request; the header fields are rewritten
                ' from every row, so the last row's values remain.
                For Each dr In dtDataTable.Rows
                    fnSetTextFromDataRow(dr, txtJobTitle)
                    fnSetTextFromDataRow(dr, txtMeText)
                    fnSetTextFromDataRow(dr, lblDivText)

                    ' These replace the values passed to the constructor with the ones stored on
                    ' the request itself.
                    strProgramCodeMain = dr("ProgramCode")
                    strCompanyKey = dr("CompanyKey")
                    intUserIdx = dr("UserIdx")
                    strTargetVersion = dr("TargetVersion")

                    With lvList.Items.Add(fnFormatDate(dr("RegDate")), 0)
                        ' The tag keeps the detail key and the whole row, so the selection handler
                        ' can later read any column by name.
                        .Tag = New MyCode(dr("JobDetailIdx").ToString, dr)
                        .SubItems.Add(fnFormatEnterReplace(dr("DetailText")))
                        .SubItems.Add(fnFormatEnterReplace(dr("FeedBack")))
                    End With
                Next
                ' Selecting the first row right after filling makes the edit fields show an entry
                ' without a user click.
                If lvList.Items.Count > 0 Then
                    lvList.fnSelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            fnErrorReportNcontrol(Me.Text, ex)
        Finally
            ' The cursor is reset even when filling the list fails.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Sends completion status "D" for the request and returns True only when the scalar result is
    ''' above zero; an exception leaves the result at 0, so it returns False.
    ''' </summary>
    Private Function fnSave() As Boolean
        Dim blnReturn As Boolean = False
        Dim intProcReturn As Integer = 0

        Try
            intProcReturn = DF.fnGetExecProcScalar(blnDebugTF, strConnectString, Me.Text _
                        , "PJ_PublicServiceDB..USP_Program_JobRequest_Detail_UPDATE_FOR_Complite" _
                        , New SqlParameter("@JobRequestIdx", intJobRequestIdx) _
                        , New SqlParameter("@JobStatus", "D"))

        Catch ex As Exception

        End Try

        If intProcReturn > 0 Then
            blnReturn = True
        End If

        Return blnReturn
    End Function

    Private Function lfnDataVelidate() As Boolean
        Dim blnReturn As Boolean = True

        Return blnReturn
    End Function

    '*****************************************************************
    '***   Form Open 할 때, 기본 경로 및 각 변수들은 이곳에서 설정한다
    '***   폼 호출시에 생성자를 통해서, 각각의 설정이 되도록 한다
    '*****************************************************************
    Public Sub New(ByVal strInProgramCodeMain As String _
                    , ByVal ConnectString As String _
                    , ByVal CompanyKey As String _
                    , ByVal JobRequestIdx As Integer _
                    , ByVal pstrVersion As String _
                    , ByVal UserIdx As Integer _
                    , Optional ByVal DebugTF As Boolean = False _
                    , Optional ByVal AdminTF As Boolean = False)

        InitializeComponent()

        Me.strConnectString = ConnectString
        Me.strProgramCodeMain = strInProgramCodeMain
        Me.strCompanyKey = CompanyKey
        Me.blnDebugTF = DebugTF
        Me.intUserIdx = UserIdx
        Me.strVersion = pstrVersion
        Me.blnAdminTF = AdminTF
        Me.intJobRequestIdx = JobRequestIdx

        ' The reply box is editable and the status choice is hidden, yet btnSave_Click still sends
        ' rdoJobStatus's value as a parameter.
        btnSave.Visible = True
        txtFeedBack.ReadOnly = False
        rdoJobStatus.Visible = False
    End Sub

    Private Sub frmLoad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            blnFormLoadComplete = True

            ' A request number of 0 or less skips the query and leaves the list empty.
            If CDbl(intJobRequestIdx) > 0 Then
                fnUpdateInfo()
            End If
        Catch ex As Exception
            fnErrorReportNcontrol(Me.Text, ex)
        End Try
    End Sub

    Private Sub lvList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvList.SelectedIndexChanged
        If CType(sender, ListView).SelectedItems.Count = 0 Then
            ' Only the list key is cleared; intJobDetailIdx keeps the last selected detail number.
            CType(sender, RaltaRix.VistaList).fnCurrentListItemKey = ""
        Else
            With CType(sender, RaltaRix.VistaList)
                ' The key comes from the tag's fnText, while the column values are read by name
                ' from the row stored in the tag.
                .fnCurrentListItemKey = RaltaRix.MyCode.fnCtype(.SelectedItems(0).Tag).fnText
                lblDivText.Text = RaltaRix.MyCode.fnCtype(.SelectedItems(0).Tag)("DivText")
                txtDetailText.Text = RaltaRix.MyCode.fnCtype(.SelectedItems(0).Tag)("DetailText")
                txtFeedBack.Text = RaltaRix.MyCode.fnCtype(.SelectedItems(0).Tag)("FeedBack")
                intJobDetailIdx = RaltaRix.MyCode.fnCtype(.SelectedItems(0).Tag)("JobDetailIdx")
            End With
        End If
    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' Opens the detail registration dialog for this request; the list is reloaded only when it
        ' returns OK, so a cancelled dialog leaves it unchanged.
        Using frm As New frmJobRequestInfoDetailReg(strProgramCodeMain, strConnectString, strCompanyKey, intUserIdx, txtMeText.Text, CInt(intJobRequestIdx), 0, strVersion, blnDebugTF)

            If frm.ShowDialog() = DialogResult.OK Then
                fnUpdateInfo()
            End If
        End Using
    End Sub
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim intProcReturn As Integer = 0

        Try
            ' Marks the whole request complete with status "D"; unlike fnSave, it also passes the
            ' company key.
            intProcReturn = DF.fnGetExecProcScalar(blnDebugTF, strConnectString, Me.Text _
                        , "PJ_PublicServiceDB..USP_Program_JobRequest_Detail_UPDATE_FOR_Complite" _
                        , New SqlParameter("@CompanyKey", strCompanyKey) _
                        , New SqlParameter("@JobRequestIdx", intJobRequestIdx) _
                        , New SqlParameter("@JobStatus", "D"))
        Catch ex As Exception
            fnErrorReportNcontrol(Me.Text, ex)
        End Try

        ' On an exception the error is reported; on a zero return the dialog stays open and shows no message.
        If intProcReturn > 0 Then
            fnShowMsg(MessageList.MsgModify)
            DialogResult = DialogResult.OK
            Close()
        End If

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The message asks the user to select a request item first.
        If intJobDetailIdx = 0 Then
            Call mdCommonFunction.fnMessageBox(MessageType.MsgEtcExclamation, "요청사항을 선택하세요.")

            Exit Sub
        End If

        Dim intProcReturn As Integer = 0

        Try
            intProcReturn = DF.fnGetExecProcScalar(blnDebugTF, strConnectString, Me.Text _
                        , "PJ_PublicServiceDB..USP_Program_JobRequest_Detail_UPDATE_FOR_Feedback" _
                        , New SqlParameter("@CompanyKey", strCompanyKey) _
                        , New SqlParameter("@JobRequestIdx", intJobRequestIdx) _
                        , New SqlParameter("@JobDetailIdx", intJobDetailIdx) _
                        , fnSetTextFromDataRow(Nothing, txtFeedBack) _
                        , fnSetTextFromDataRow(Nothing, rdoJobStatus))
        Catch ex As Exception
            ' As with completion, a failed reply save is reported before the result check.
            fnErrorReportNcontrol(Me.Text, ex)
        End Try

        If intProcReturn > 0 Then
            fnShowMsg(MessageList.MsgModify)
            DialogResult = DialogResult.OK
            Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' No DialogResult is set here, so a caller using ShowDialog gets Cancel even after details
        ' were added.
        Close()
    End Sub
End Class
