Public Class frmMessageInput
    ''' <summary>
    ''' 입력 다이어로그를 호출한다.
    ''' ❇ 예제 ❇
    ''' Dim objControl As New RaltaRix.frmMessageInput("학생 정보 입력", _
    ''' "학번", "20030816", True, False)
    ''' </summary>
    ''' <param name="inTitle">윈도우창 타이틀 및 제목</param>
    ''' <param name="inSubject">타이틀 바로  밑에 입력할 항목 이름</param>
    ''' <param name="inMessage">입력할 값</param>
    ''' <param name="inNumberOlnyTF">숫자만 입력</param><param name="inPwdTF">패스워드 입력TF</param>
    Public Sub New(ByVal inTitle As String, ByVal inSubject As String, ByVal inMessage As String, ByVal inNumberOlnyTF As Boolean, ByVal inPwdTF As Boolean)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        lblTitle.Text = inTitle
        ' The window caption and the heading label both show inTitle.
        Me.Text = inTitle
        lblItem.Text = inSubject
        txtMessage.Text = inMessage
        txtMessage.fnInputNumber = inNumberOlnyTF
        txtMessage.UseSystemPasswordChar = inPwdTF

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' DialogResult is set only when validation passes, so a failed check keeps the dialog
        ' open.
        If txtMessage.fnValidCheck("입력사항을", 0, 0) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Returns the current box text; read it after ShowDialog returns OK.
    ''' </summary>
    Public Function fnGetMessage() As String
        Return txtMessage.Text
    End Function

End Class
