' Shows a program's update memos in a text box, reading them through a stored procedure by program
' code and start date, and appends a further batch each time More is clicked. The constructor
' stores the connection string and program code, Load runs the first read, and each read moves
' dtStartDate to the RegDate of the last row it appended, so the next read continues from there.
Imports RaltaRix.DF
Imports RaltaRix.mdCommonFunction

Public Class frmShowUpdateMemo

#Region "변수 선언부"

    Dim strConnectionString As String = ""
    Dim strProgramCode As String = ""
    ''' <summary>
    ''' Set when the form is created, so the first read asks for entries before that moment; each
    ''' read then overwrites it.
    ''' </summary>
    Dim dtStartDate As Date = Now '이 시각 이전의 내역을 읽는다

#End Region

#Region "사용자 정의 영역"

    Private Sub fnUpdateInfo()
        Dim i As Integer = 0
        Try
            dtDataTable = fnGetExecProcSELECT(False, False, strProgramCode, Me.Text, strConnectionString _
                                , "PJ_PublicServiceDB..USP_Program_UpdateMemo_SELECT_FOR_User" _
                                , New SqlClient.SqlParameter("@ProgramCode", strProgramCode) _
                                , New SqlClient.SqlParameter("@StartDate", dtStartDate) _
                                )

            If dtDataTable.Rows.Count > 0 Then
                For Each dr As DataRow In dtDataTable.Rows
                    txtMemo.AppendText(dr("EtcMemo").ToString & ControlChars.CrLf & ControlChars.CrLf & ControlChars.CrLf & ControlChars.CrLf)
                    ' 더보기는 지금까지 보인 가장 오래된 내역 이전부터 읽는다.
                    dtStartDate = CDate(dr("RegDate"))
                    i = i + 1
                Next
            End If

            ' i counts only this call's rows: 10 rows shows More, while 7 rows hides it.
            If i >= 10 Then
                btnMore.Visible = True
            Else
                btnMore.Visible = False
            End If

        Catch ex As Exception
            fnErrorReportNcontrol(Me.Text, ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "기본 이벤트"

    Public Sub New(ByVal ConnectionString As String, ByVal ProgramCode As String)
        InitializeComponent()

        strConnectionString = ConnectionString
        strProgramCode = ProgramCode

    End Sub

    Private Sub frmLoad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            blnFormLoadComplete = True

            fnUpdateInfo()

        Catch ex As Exception
            fnErrorReportNcontrol(Me.Text, ex)
        End Try
    End Sub

#End Region

#Region "컨트롤 이벤트"

    Private Sub btnMore_Click(sender As Object, e As EventArgs) Handles btnMore.Click
        fnUpdateInfo()
    End Sub

#End Region

End Class
