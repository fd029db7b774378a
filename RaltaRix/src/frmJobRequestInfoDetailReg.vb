' Runs a dialog that records a detail entry against a job request through stored procedures. The
' constructor stores the company, user, program code, version and the request and detail indexes.
' On load, an existing request is read back into the form, and those read values replace the
' stored keys. The OK button validates the three text boxes and calls the insert procedure. The
' returned index decides success, and on success it becomes the new detail index before the dialog
' closes with OK.
Imports System.Data.SqlClient
Imports RALTARIX.AVC
Imports RALTARIX.DF

Public Class frmJobRequestInfoDetailReg
    Inherits RaltaRix.frm0ParentsShowDialog

#Region "폼변수"
    Dim strProgramCodeMain As String = "" : Dim strCompanyKey As String = ""
    Dim strConnectString As String = ""
    Dim intUserIdx As Integer
    Dim intJobRequestIdx As String
    Dim intJobDetailIdx As String
    Dim blnDebugTF As Boolean = False
    Dim strTargetVersion As String = ""
#End Region
#Region "폼 관리"
    Private Sub fnUpdateInfo()
        Dim dr As DataRow

        ' The helper's return table is assigned to the inherited dtDataTable, so it outlives this
        ' call. The Try below does not cover this query.
        Me.dtDataTable = DF.fnGetExecProcSELECT(Me.blnDebugTF, strConnectString, Me.Text, _
                              "PJ_PublicServiceDB..USP_Program_JobRequest_SELECT_FOR_Show", _
                              New SqlParameter("@CompanyKey", Me.strCompanyKey) _
                             , New SqlParameter("@JobRequestIdx", intJobRequestIdx) _
                             , New SqlParameter("@JobDetailIdx", intJobDetailIdx))
        Try
            If dtDataTable.Rows.Count > 0 Then
                ' If several rows come back, the last row's values are the ones left in the
                ' controls and fields.
                For Each dr In dtDataTable.Rows
                    Call fnSetTextFromDataRow(dr, txtJobTitle)
                    Call fnSetTextFromDataRow(dr, txtMeText)
                    Call fnSetTextFromDataRow(dr, rdoDivCode_A, rdoDivCode_B, rdoDivCode_C)
                    ' These overwrite the constructor's program code, company key and user index,
                    ' and fnSave sends the overwritten values.
                    strProgramCodeMain = dr.Item("ProgramCode")
                    strCompanyKey = dr.Item("CompanyKey")
                    intUserIdx = dr.Item("UserIdx")
                    ' Detail text is loaded only when an existing detail index was passed; a value
                    ' of 0 leaves the box as the user types it.
                    If intJobDetailIdx > 0 Then
                        Call fnSetTextFromDataRow(dr, txtDetailText)
                    End If
                Next
                ' The title and form text are locked only when a row was found.
                txtJobTitle.ReadOnly = True
                txtMeText.ReadOnly = True
            End If
        Catch ex As Exception
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub
    Private Function fnSave() As Boolean
        Dim blnExists As Boolean = False
        Dim intLastIdx As Integer = 0
        Try
            ' The same helper that fills controls from a row is called with Nothing here. Its
            ' results are passed as further procedure arguments alongside the fixed parameters.
            intLastIdx = DF.fnGetExecProcScalar(Me.blnDebugTF, strConnectString, Me.Text, "PJ_PublicServiceDB..USP_Program_JobRequest_INSERT" _
                                               , New SqlParameter("@CompanyKey", strCompanyKey) _
                                               , New SqlParameter("@JobRequestIdx", Me.intJobRequestIdx) _
                                               , New SqlParameter("@JobDetailIdx", Me.intJobDetailIdx) _
                                               , New SqlParameter("@ProgramCode", Me.strProgramCodeMain) _
                                               , New SqlParameter("@UserIdx", intUserIdx) _
                                               , New SqlParameter("@TargetVersion", strTargetVersion) _
                                               , fnSetTextFromDataRow(Nothing, Me.txtMeText) _
                                               , fnSetTextFromDataRow(Nothing, Me.rdoDivCode_A, Me.rdoDivCode_B, Me.rdoDivCode_C) _
                                               , fnSetTextFromDataRow(Nothing, Me.txtJobTitle) _
                                               , fnSetTextFromDataRow(Nothing, Me.txtDetailText))
        Catch ex As Exception
            ' After an error, intLastIdx keeps its starting value of 0, so fnSave returns False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
        ' Only a positive scalar counts as success. For example, a return of 57 sets the detail
        ' index to 57 and returns True, while 0 or a negative value returns False.
        Select Case intLastIdx
            Case Is > 0
                blnExists = True
                intJobDetailIdx = intLastIdx
        End Select

        Return blnExists
    End Function
    Private Function lfnDataVelidate() As Boolean
        Dim blnResult As Boolean = True

        ' Checks stop at the first failing box, in the order title, form text, then detail text.
        blnResult = txtJobTitle.fnValidCheck("제목을", 0, 0)
        If blnResult = False Then Return False
        blnResult = txtMeText.fnValidCheck("폼이름을", 0, 0)
        If blnResult = False Then Return False
        blnResult = txtDetailText.fnValidCheck("메모를", 0, 0)
        If blnResult = False Then Return False
        Return blnResult
    End Function

#End Region

#Region "폼이벤트"
    Sub New(ByVal strInProgramCodeMain As String, ByVal ConnectString As String, ByVal CompanyKey As String, ByVal UserIdx As Integer, ByVal meText As String, _
            ByVal JobRequestIdx As Integer, ByVal JobDetailIdx As Integer, ByVal strVersion As String, Optional ByVal DebugTF As Boolean = False)
        InitializeComponent()
        Me.Icon = Me.Icon
        Me.strConnectString = ConnectString
        Me.strProgramCodeMain = strInProgramCodeMain
        Me.strCompanyKey = CompanyKey
        Me.blnDebugTF = DebugTF
        Me.intUserIdx = UserIdx
        Me.txtMeText.Text = meText
        strTargetVersion = strVersion
        intJobRequestIdx = JobRequestIdx
        intJobDetailIdx = JobDetailIdx
    End Sub
    Private Sub frmLoad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            blnFormLoadComplete = True
            ' A request index of 0 or less skips the read, leaving the form as the constructor set
            ' it.
            If intJobRequestIdx > 0 Then
                Call fnUpdateInfo()
            End If

        Catch ex As Exception
        End Try
    End Sub
#End Region
#Region "버튼 찾기 취소"
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        Dim blnSave As Boolean

        ' The button is disabled during validation and saving so repeated clicks cannot send a
        ' second insert.
        btnOk.Enabled = False
        If lfnDataVelidate() = False Then
            btnOk.Enabled = True
            Exit Sub
        End If
        blnSave = fnSave()
        If blnSave = True Then
            ' DialogResult is set before Close so the caller can see that the save succeeded.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Call fnShowMsg("오류보고가 성공적으로 등록되었습니다.", 2)
            Call Me.Close()
        End If
        btnOk.Enabled = True
    End Sub
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Call Me.Close()
    End Sub
#End Region
End Class
