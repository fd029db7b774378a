' Shows one company's job requests for one program in a list view, fetched by a stored procedure
' and filtered by date, status and keyword. The constructor stores the connection, company,
' program, user, version and admin values in private fields, and every query and child form reuses
' them. Load fills the status combo, sets blnFormLoadComplete and then fills the list. Searching,
' a date change, Enter in the keyword box, refresh, OK in the add dialog and a successful
' completion batch all call fnUpdateList again. The key of the selected row is stored on the list
' so the same request is selected again after each reload.
Imports System.Data.SqlClient
Public Class frmJobRequestList
    Inherits frm0ParentsMdiChild


    ''' <summary>
    ''' Only copies its arguments into fields; the queries and detail forms use them later.
    ''' </summary>
    Sub New(ByVal strInProgramCode As String, ByVal ConnectString As String, ByVal CompanyKey As String, ByVal UserIdx As Integer, ByVal pstrVersion As String, Optional ByVal AdminTF As Boolean = False)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = Me.Icon

        strConnectString = ConnectString
        strProgramCodeMain = strInProgramCode
        strCompanyKey = CompanyKey

        intUserIdx = UserIdx
        strVersion = pstrVersion
        blnAdminTF = AdminTF

        Try
            ' If icon.ico is missing or can't be read, the exception is swallowed and the designer
            ' icon stays.
            Me.Icon = New System.Drawing.Icon(Application.StartupPath & "\icon.ico")
        Catch ex As Exception

        End Try
    End Sub

#Region "공용변수"
    Private strProgramCodeMain As String = ""
    Private strConnectString As String = ""
    Private intUserIdx As Integer
    Private strCompanyKey As String
    Private strVersion As String
    Private blnAdminTF As Boolean = False

#End Region

#Region "폼공통이벤트"

    Private Sub frmLoad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DF_Combo.fnSetComboJobRequestStatus(cboJobStatus, True)

        ' Must be set before the call below, because fnUpdateList exits at once while this flag is
        ' False, so any handler that fires earlier does nothing.
        blnFormLoadComplete = True

        '-- 리스트업가능하면 --
        Try
            Call fnUpdateList(Me.lvList)
        Catch ex As Exception

        End Try

    End Sub


#End Region


#Region "폼인터페이스"

    Private Sub lvList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvList.SelectedIndexChanged

        With CType(sender, System.Windows.Forms.ListView)

            ' An empty selection, for example while the list is cleared, leaves the stored key
            ' alone, so a reload can still select that request again.
            If .SelectedItems.Count = 0 Then Exit Sub

            ' Stores the text of the row's Tag, which fnUpdateList sets to the JobRequestIdx, as
            ' the key to restore.
            With CType(sender, VistaList)

                '-- 리스트 현재 선택 유일코드값 --
                .fnCurrentListItemKey = MyCode.fnCtype(.SelectedItems(0).Tag).fnText

            End With

        End With

    End Sub
    ''' <summary>
    ''' Left empty, so update notifications passed to this form change nothing.
    ''' </summary>
    Public Overrides Sub fnFormUpdate(ByVal intUpdateItem As Object)


    End Sub

#End Region

#Region "로칼함수"

    '-- 리스트업 --
    Private Sub fnUpdateList(ByVal lvListItem As VistaList)
        Dim intSelectedIdx As Integer
        Dim dtrRow As DataRow

        If blnFormLoadComplete = False Then
            Exit Sub
        End If

        ' Stays -1 (no selection) unless a reloaded row matches the stored key.
        intSelectedIdx = -1

        Me.Cursor = Cursors.WaitCursor
        Try

            ' dtpDate is read twice, with True and then False, giving two date parameters; with
            ' the status and keyword they follow the company key and program code.
            dtDataTable = DF.fnGetExecProcSELECT( _
                False, _
                strConnectString, _
                Me.Text, _
                "PJ_PublicServiceDB..USP_Program_JobRequest_SELECT_FOR_List", _
                New System.Data.SqlClient.SqlParameter("@CompanyKey", strCompanyKey), _
                New System.Data.SqlClient.SqlParameter("@ProgramCode", strProgramCodeMain), _
                fnSetTextFromDataRow(Nothing, dtpDate, True), _
                fnSetTextFromDataRow(Nothing, dtpDate, False), _
                fnSetTextFromDataRow(Nothing, cboJobStatus), _
                fnSetTextFromDataRow(Nothing, txtKeyword) _
                )

            ' EndUpdate in Finally pairs with this, so the list redraws even if the query or a row
            ' conversion throws.
            lvListItem.BeginUpdate()
            lvListItem.Items.Clear()

            If dtDataTable.Rows.Count > 0 Then

                For Each dtrRow In dtDataTable.Rows
                    ' The first column is EditDate as MMddHHmm with image 0; a null EditDate makes
                    ' CDate throw, and the Catch shows the message, keeping the rows already
                    ' added.
                    With lvListItem.Items.Add(fnFormatDate(CDate(dtrRow("EditDate")), DF.DateFormat.MMddHHmm), 0)
                        ' Without this the item's own style overrides the subitems, and the status
                        ' ForeColor below would not show.
                        .UseItemStyleForSubItems = False
                        .Tag = New MyCode(dtrRow("JobRequestIdx").ToString(), dtrRow)

                        ' StatusColor is read as a packed ARGB integer and colours only the status
                        ' text.
                        .SubItems.Add(dtrRow("StatusText").ToString()).ForeColor = Color.FromArgb(CInt(dtrRow("StatusColor")))
                        .SubItems.Add(dtrRow("MeText").ToString())
                        .SubItems.Add(dtrRow("JobTitle").ToString())
                        .SubItems.Add(dtrRow("FeedBack").ToString())

                        ' When more than one row matches the stored key, the last match wins.
                        If MyCode.fnCtype(.Tag).fnText = lvListItem.fnCurrentListItemKey Then
                            intSelectedIdx = .Index
                        End If
                    End With
                Next

            End If

            lvListItem.fnSelectedIndex = intSelectedIdx

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)

        Finally
            Me.Cursor = Cursors.Default
            ' Restore ArrowCursor
            lvListItem.EndUpdate()
        End Try


    End Sub
    '-- 완료처리 --
    Public Function fnProgramRequestComplete(ByVal intRequestIdx As Integer) As Boolean
        ' Sends status "D" for one request and returns True only for a positive scalar; zero or
        ' less shows a failure message with the code. Exceptions are not caught here and pass to
        ' the caller.
        Dim blnResult As Boolean = False
        Dim intExecNo As Integer

        intExecNo = 0

        intExecNo = DF.fnGetExecProcScalar(
            False, _
            strConnectString, _
            Me.Text, _
            "PJ_PublicServiceDB..USP_Program_JobRequest_Detail_UPDATE_FOR_Complite", _
            New System.Data.SqlClient.SqlParameter("@JobRequestIdx", intRequestIdx), _
            New System.Data.SqlClient.SqlParameter("@JobStatus", "D") _
            )

        Select Case intExecNo
            Case Is > 0        ' 성공
                blnResult = True

            Case Else
                DF.fnMessageBox(MessageType.MsgFailModify, "완료처리 가능하지 않은 정보입니다. 테스트요청자료만 완료처리 가능합니다." & vbCrLf & "오류코드:" + CStr(intExecNo), "확인")

        End Select

        Return blnResult
    End Function
    Private Function fnProgramUpdate(ByVal strTartgetProgramCode As String) As Boolean
        Dim blnResult As Boolean = False
        Dim intExecNo As Integer

        intExecNo = 0

        Try


            ' Exceptions are swallowed, so intExecNo stays 0 and the Select returns False without
            ' any message.
            intExecNo = DF.fnGetExecProcScalar(
                    False, _
                    strConnectString, _
                    Me.Text, _
                    "PJ_PublicServiceDB..USP_Program_JobRequest_Detail_UPDATE_FOR_ProgramUpdate", _
                    New System.Data.SqlClient.SqlParameter("@ProgramCode", strTartgetProgramCode) _
                    )

        Catch ex As Exception

        Finally

        End Try


        Select Case intExecNo
            Case Is > 0        ' 성공
                blnResult = True

            ' Zero is a quiet failure, with no message; only a negative result shows an error.
            Case 0

            Case Else
                DF.fnMessageBox(MessageType.MsgFailModify, "오류입니다." & vbCrLf & "오류코드:" + CStr(intExecNo), "확인")

        End Select

        Return blnResult
    End Function

#End Region


#Region "폼이벤트"
    ''' <summary>
    ''' One handler serves the button, the date change and Enter in the keyword box, and each
    ''' reloads with the current filters.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click, _
                                                                                              dtpDate.evDateValueChanged, _
                                                                                              txtKeyword.evKeyEnter
        Call fnUpdateList(lvList)
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' Only the keyword is cleared; the date and status filters keep their values.
        Me.txtKeyword.Text = ""
        Call fnUpdateList(lvList)
    End Sub


#End Region

#Region "신규/수정/삭제/완료처리"
    Private Sub btnUserAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' The Using block disposes the modal dialog, and the list reloads only when the dialog
        ' returns OK.
        Using FormNewList As New frmJobRequestInfoDetailReg(Me.strProgramCodeMain, strConnectString, Me.strCompanyKey, Me.intUserIdx, "", 0, 0, Me.strVersion, False)

            If FormNewList.ShowDialog() = DialogResult.OK Then
                Call fnUpdateList(lvList)
            End If
        End Using
    End Sub
    Private Sub btnUserModify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShow.Click, lvList.DoubleClick
        If lvList.fnValidListSelect(ValidListItem.SelectedItemsCount) = False Then Exit Sub

        ' Both branches open frmJobRequestInfo with the same arguments, so blnAdminTF doesn't
        ' change the result here; the form is shown modeless and isn't disposed here.
        If Not blnAdminTF Then

            ' The request index is read by applying MyCode.fnCtype to the list view itself and
            ' converting its fnText with CInt.
            Dim frmDetail As New frmJobRequestInfo(Me.strProgramCodeMain, strConnectString, Me.strCompanyKey, CInt(MyCode.fnCtype(CType(Me.lvList, ListView)).fnText), Me.strVersion, Me.intUserIdx, False, False)
            frmDetail.Show()
        Else
            Dim frmDetail As frmJobRequestInfo = New frmJobRequestInfo(Me.strProgramCodeMain, strConnectString, Me.strCompanyKey, CInt(MyCode.fnCtype(CType(Me.lvList, ListView)).fnText), Me.strVersion, Me.intUserIdx, False, False)
            frmDetail.Show()
        End If


    End Sub
    '--- 완료처리 --- 
    Private Sub btnComplite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnComplite.Click
        '-- 완료처리하시겠습니까? 삭제복구불가 --
        If lvList.fnValidListSelect(ValidListItem.CheckedItemsCount, "요청사항을") = False Then Exit Sub
        ' Cancelling the confirmation exits before anything is collected or sent to the database.
        If mdCommonFunction.fnMessageBox(MessageType.MsgEtcQuestion, "완료처리하시겠습니까?") = False Then Exit Sub

        Dim intExecCount As Integer = 0
        Dim intSuccessCount As Integer = 0

        Dim lvItem As ListViewItem
        Dim mySelectedCode As MyCode

        Dim arrJobRequestIdx As System.Collections.ArrayList
        arrJobRequestIdx = New System.Collections.ArrayList

        ' Uses checked items, not the selected row; each entry starts with text "0" plus the
        ' company key and the JobRequestIdx from the row's Tag.
        For Each lvItem In Me.lvList.CheckedItems()
            arrJobRequestIdx.Add(New MyCode("0", strCompanyKey, MyCode.fnCtype(lvItem.Tag)("JobRequestIdx")))
        Next

        Try

            ' The whole ArrayList is passed with @CompanyKey and a @JobRequestIdx of 0.
            intExecCount = DF.fnGetExecProcScalar(
                False, _
                strConnectString, _
                Me.Text, _
                "PJ_PublicServiceDB..USP_Program_JobRequest_Detail_UPDATE_FOR_Complite", _
                arrJobRequestIdx, _
                New System.Data.SqlClient.SqlParameter("@CompanyKey", strCompanyKey), _
                New System.Data.SqlClient.SqlParameter("@JobRequestIdx", 0) _
                    )

            intSuccessCount = 0
            ' After the call, each entry's fnText is read as that item's result, and a positive
            ' value counts as a success.
            For Each mySelectedCode In arrJobRequestIdx
                If CInt(mySelectedCode.fnText) > 0 Then
                    intSuccessCount += 1
                End If
            Next

            ' The message and reload happen only if at least one request succeeded; if none did,
            ' nothing is shown.
            If intSuccessCount > 0 Then
                fnShowMsg(MessageList.MsgModify)
                Call fnUpdateList(lvList)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)

        Finally

        End Try

    End Sub
#End Region

#Region "출력,엑셀버튼이벤트"
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            ' Prints the list under the form title with the current time as text; print errors are
            ' swallowed.
            Dim objListPrint As New DF_LIST_PRINT(Me.Text, "", CStr(Now), True, "", Me.lvList, 20)
            Call objListPrint.sbPrintDocument()

        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        ' Exports the visible list under the form title.
        fnExcelOutput(lvList, Me.Text)
    End Sub

#End Region


    Public Property fnSetAuthLevel() As Integer
        Get
            ' The getter always returns 3, and the setter ignores any value given.
            Return 3
        End Get
        Set(ByVal Value As Integer)

        End Set
    End Property

End Class
