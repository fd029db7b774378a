''' <summary>
''' Shows a fixed notice picked by MessageType, then hides itself on Enter, Escape, a click on the
''' text or panel, or when a countdown ends. Load fills the text, caps AutoClose at 10 and starts
''' Timer1.
''' </summary>
Public Class frmMessageBox

    Public Enum MessageList As Integer
        MsgNewAdd = 0
        MsgSave = 1
        MsgModify = 2
        MsgRemove = 3
        MsgElse = 10
    End Enum
    Public AutoClose As Integer = 5
    Public MessageType As MessageList
    Private Sub frmMessageBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UpdateMessage()
        ' A caller may set AutoClose before the form loads; any value above 10 becomes 10.
        If AutoClose > 10 Then AutoClose = 10
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Lets a caller refresh the text after changing MessageType on a form that has already loaded.
    ''' </summary>
    Public Overloads Sub Update()
        UpdateMessage()
    End Sub

    Private Sub UpdateMessage()
        Select Case MessageType
            Case MessageList.MsgNewAdd
                txtMessage.Text = "새로운 정보가 등록되었습니다."
            Case MessageList.MsgSave
                txtMessage.Text = "입력한 정보가 저장되었습니다."
            Case MessageList.MsgModify
                txtMessage.Text = "수정한 정보가 저장되었습니다."
            Case MessageList.MsgRemove
                txtMessage.Text = "선택한 정보가 삭제되었습니다."
            ' MsgElse, like any unlisted value, leaves the current text as it is.
            Case MessageList.MsgElse
        End Select
    End Sub

    Private Sub frmMessageBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Enter) Or (e.KeyCode = Keys.Escape) Then
            Me.Hide()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        AutoClose = AutoClose - 1
        ' For example, AutoClose 5 hides the form on the fifth tick. A start of zero or less never
        ' reaches zero here, so only a key or a click hides the form.
        If AutoClose = 0 Then Me.Hide()
    End Sub

    Private Sub txtMessage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMessage.Click, pn.Click
        Me.Hide()
    End Sub
End Class
