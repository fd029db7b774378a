<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMobileAuth
    Inherits RaltaRix.frm0ParentsShowDialog

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblMessage = New System.Windows.Forms.Label
        Me.VistaPanel1 = New System.Windows.Forms.Panel
        Me.txtAuth = New RaltaRix.VistaBox
        Me.lblRemindTime = New System.Windows.Forms.Label
        Me.btnAuthSend = New System.Windows.Forms.Button
        Me.txtPhone2 = New RaltaRix.PriviNixPhoneValue
        Me.txtPhone = New RaltaRix.PriviNixPhoneValue
        Me.lblAuthNum = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Timer1Second = New System.Windows.Forms.Timer(Me.components)
        Me.VistaPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(328, 144)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(424, 144)
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Location = New System.Drawing.Point(8, 144)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(320, 23)
        Me.lblMessage.TabIndex = 16
        Me.lblMessage.Text = "통신사 사정에 따라서 최대 30초정도 소요될 수 있습니다."
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'VistaPanel1
        '
        Me.VistaPanel1.BackColor = System.Drawing.Color.White
        Me.VistaPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VistaPanel1.Controls.Add(Me.txtAuth)
        Me.VistaPanel1.Controls.Add(Me.lblRemindTime)
        Me.VistaPanel1.Controls.Add(Me.btnAuthSend)
        Me.VistaPanel1.Controls.Add(Me.txtPhone2)
        Me.VistaPanel1.Controls.Add(Me.txtPhone)
        Me.VistaPanel1.Controls.Add(Me.lblAuthNum)
        Me.VistaPanel1.Controls.Add(Me.Label2)
        Me.VistaPanel1.Controls.Add(Me.Label1)
        Me.VistaPanel1.Location = New System.Drawing.Point(8, 8)
        Me.VistaPanel1.Name = "VistaPanel1"
        Me.VistaPanel1.Size = New System.Drawing.Size(504, 128)
        Me.VistaPanel1.TabIndex = 15
        '
        'txtAuth
        '
        Me.txtAuth.fnInputAutoComma = False
        Me.txtAuth.fnInputDecimalPoint = False
        Me.txtAuth.fnInputMinus = False
        Me.txtAuth.fnInputNumber = False
        Me.txtAuth.fnInputPlus = False
        Me.txtAuth.fnInputRequire = False
        Me.txtAuth.fnSetBackColorChange = True
        Me.txtAuth.fnSetEnterToTabTF = False
        Me.txtAuth.fnTextDefault = ""
        Me.txtAuth.Location = New System.Drawing.Point(120, 88)
        Me.txtAuth.MaxLength = 40
        Me.txtAuth.Name = "txtAuth"
        Me.txtAuth.Size = New System.Drawing.Size(128, 21)
        Me.txtAuth.TabIndex = 15
        Me.txtAuth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblRemindTime
        '
        Me.lblRemindTime.BackColor = System.Drawing.Color.Transparent
        Me.lblRemindTime.ForeColor = System.Drawing.Color.Red
        Me.lblRemindTime.Location = New System.Drawing.Point(256, 88)
        Me.lblRemindTime.Name = "lblRemindTime"
        Me.lblRemindTime.Size = New System.Drawing.Size(200, 23)
        Me.lblRemindTime.TabIndex = 14
        Me.lblRemindTime.Text = "(제한 시간: 03분 00초)"
        Me.lblRemindTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAuthSend
        '
        Me.btnAuthSend.Location = New System.Drawing.Point(280, 54)
        Me.btnAuthSend.Name = "btnAuthSend"
        Me.btnAuthSend.Size = New System.Drawing.Size(120, 24)
        Me.btnAuthSend.TabIndex = 13
        Me.btnAuthSend.Text = "인증번호 받기"
        Me.btnAuthSend.UseVisualStyleBackColor = True
        '
        'txtPhone2
        '
        Me.txtPhone2.BackColor = System.Drawing.Color.Transparent
        Me.txtPhone2.fnNumberType = RaltaRix.PriviNixPhoneValue.InputType.Mobile
        Me.txtPhone2.fnReadOnly = False
        Me.txtPhone2.fnSetEnterToTabTF = False
        Me.txtPhone2.fnSetNumber = "010"
        Me.txtPhone2.Location = New System.Drawing.Point(120, 88)
        Me.txtPhone2.Name = "txtPhone2"
        Me.txtPhone2.Size = New System.Drawing.Size(152, 21)
        Me.txtPhone2.TabIndex = 12
        Me.txtPhone2.Visible = False
        '
        'txtPhone
        '
        Me.txtPhone.BackColor = System.Drawing.Color.Transparent
        Me.txtPhone.fnNumberType = RaltaRix.PriviNixPhoneValue.InputType.Mobile
        Me.txtPhone.fnReadOnly = False
        Me.txtPhone.fnSetEnterToTabTF = False
        Me.txtPhone.fnSetNumber = "010"
        Me.txtPhone.Location = New System.Drawing.Point(120, 56)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(152, 21)
        Me.txtPhone.TabIndex = 12
        '
        'lblAuthNum
        '
        Me.lblAuthNum.BackColor = System.Drawing.Color.Transparent
        Me.lblAuthNum.Location = New System.Drawing.Point(32, 88)
        Me.lblAuthNum.Name = "lblAuthNum"
        Me.lblAuthNum.Size = New System.Drawing.Size(84, 21)
        Me.lblAuthNum.TabIndex = 7
        Me.lblAuthNum.Text = "인증번호:"
        Me.lblAuthNum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(32, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 21)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "휴대전화:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(16, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(472, 23)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "휴대전화 번호를 입력후, 전송된 인증번호를 입력하여 주세요."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1Second
        '
        Me.Timer1Second.Interval = 1000
        '
        'frmMobileAuth
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(518, 174)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.VistaPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimumSize = New System.Drawing.Size(308, 100)
        Me.Name = "frmMobileAuth"
        Me.Text = "휴대전화 인증"
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.VistaPanel1, 0)
        Me.Controls.SetChildIndex(Me.lblMessage, 0)
        Me.VistaPanel1.ResumeLayout(False)
        Me.VistaPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents VistaPanel1 As System.Windows.Forms.Panel
    Friend WithEvents txtAuth As VistaBox
    Friend WithEvents lblRemindTime As System.Windows.Forms.Label
    Friend WithEvents btnAuthSend As System.Windows.Forms.Button
    Friend WithEvents txtPhone2 As RaltaRix.PriviNixPhoneValue
    Friend WithEvents txtPhone As RaltaRix.PriviNixPhoneValue
    Friend WithEvents lblAuthNum As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer1Second As System.Windows.Forms.Timer
End Class
