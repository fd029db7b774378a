<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmJobRequestInfoDetailReg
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
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.rdoDivCode_B = New System.Windows.Forms.RadioButton
        Me.rdoDivCode_C = New System.Windows.Forms.RadioButton
        Me.rdoDivCode_A = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtMeText = New RaltaRix.VistaBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtJobTitle = New RaltaRix.VistaBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtDetailText = New RaltaRix.VistaBox
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(552, 320)
        Me.btnOk.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(648, 320)
        Me.btnCancel.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Panel2)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.txtMeText)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.txtJobTitle)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.txtDetailText)
        Me.Panel3.Location = New System.Drawing.Point(8, 8)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(728, 304)
        Me.Panel3.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.rdoDivCode_B)
        Me.Panel2.Controls.Add(Me.rdoDivCode_C)
        Me.Panel2.Controls.Add(Me.rdoDivCode_A)
        Me.Panel2.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Panel2.Location = New System.Drawing.Point(104, 80)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(336, 24)
        Me.Panel2.TabIndex = 5
        '
        'rdoDivCode_B
        '
        Me.rdoDivCode_B.BackColor = System.Drawing.Color.Transparent
        Me.rdoDivCode_B.Checked = True
        Me.rdoDivCode_B.ForeColor = System.Drawing.Color.Blue
        Me.rdoDivCode_B.Location = New System.Drawing.Point(0, 0)
        Me.rdoDivCode_B.Name = "rdoDivCode_B"
        Me.rdoDivCode_B.Size = New System.Drawing.Size(104, 24)
        Me.rdoDivCode_B.TabIndex = 0
        Me.rdoDivCode_B.TabStop = True
        Me.rdoDivCode_B.Text = "문의"
        Me.rdoDivCode_B.UseVisualStyleBackColor = False
        '
        'rdoDivCode_C
        '
        Me.rdoDivCode_C.BackColor = System.Drawing.Color.Transparent
        Me.rdoDivCode_C.ForeColor = System.Drawing.Color.Black
        Me.rdoDivCode_C.Location = New System.Drawing.Point(208, 0)
        Me.rdoDivCode_C.Name = "rdoDivCode_C"
        Me.rdoDivCode_C.Size = New System.Drawing.Size(104, 24)
        Me.rdoDivCode_C.TabIndex = 2
        Me.rdoDivCode_C.Text = "기능개선"
        Me.rdoDivCode_C.UseVisualStyleBackColor = False
        '
        'rdoDivCode_A
        '
        Me.rdoDivCode_A.BackColor = System.Drawing.Color.Transparent
        Me.rdoDivCode_A.ForeColor = System.Drawing.Color.Red
        Me.rdoDivCode_A.Location = New System.Drawing.Point(104, 0)
        Me.rdoDivCode_A.Name = "rdoDivCode_A"
        Me.rdoDivCode_A.Size = New System.Drawing.Size(104, 24)
        Me.rdoDivCode_A.TabIndex = 1
        Me.rdoDivCode_A.Text = "오류"
        Me.rdoDivCode_A.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(16, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 24)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "폼이름:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMeText
        '
        Me.txtMeText.fnInputAutoComma = False
        Me.txtMeText.fnInputDecimalPoint = False
        Me.txtMeText.fnInputMinus = False
        Me.txtMeText.fnInputNumber = False
        Me.txtMeText.fnInputPlus = False
        Me.txtMeText.fnInputRequire = False
        Me.txtMeText.fnSetBackColorChange = True
        Me.txtMeText.fnSetEnterToTabTF = False
        Me.txtMeText.fnTextDefault = ""
        Me.txtMeText.Location = New System.Drawing.Point(104, 18)
        Me.txtMeText.MaxLength = 100
        Me.txtMeText.Name = "txtMeText"
        Me.txtMeText.Size = New System.Drawing.Size(328, 21)
        Me.txtMeText.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(16, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 24)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "요청구분:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(16, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 24)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "제목:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJobTitle
        '
        Me.txtJobTitle.fnInputAutoComma = False
        Me.txtJobTitle.fnInputDecimalPoint = False
        Me.txtJobTitle.fnInputMinus = False
        Me.txtJobTitle.fnInputNumber = False
        Me.txtJobTitle.fnInputPlus = False
        Me.txtJobTitle.fnInputRequire = False
        Me.txtJobTitle.fnSetBackColorChange = True
        Me.txtJobTitle.fnSetEnterToTabTF = False
        Me.txtJobTitle.fnTextDefault = ""
        Me.txtJobTitle.Location = New System.Drawing.Point(104, 50)
        Me.txtJobTitle.MaxLength = 100
        Me.txtJobTitle.Name = "txtJobTitle"
        Me.txtJobTitle.Size = New System.Drawing.Size(536, 21)
        Me.txtJobTitle.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(16, 112)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 24)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "내용:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDetailText
        '
        Me.txtDetailText.AcceptsReturn = True
        Me.txtDetailText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDetailText.fnInputAutoComma = False
        Me.txtDetailText.fnInputDecimalPoint = False
        Me.txtDetailText.fnInputMinus = False
        Me.txtDetailText.fnInputNumber = False
        Me.txtDetailText.fnInputPlus = False
        Me.txtDetailText.fnInputRequire = False
        Me.txtDetailText.fnSetBackColorChange = True
        Me.txtDetailText.fnSetEnterToTabTF = False
        Me.txtDetailText.fnTextDefault = ""
        Me.txtDetailText.Location = New System.Drawing.Point(104, 112)
        Me.txtDetailText.MaxLength = 1000
        Me.txtDetailText.Multiline = True
        Me.txtDetailText.Name = "txtDetailText"
        Me.txtDetailText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDetailText.Size = New System.Drawing.Size(608, 176)
        Me.txtDetailText.TabIndex = 7
        '
        'frmJobRequestInfoDetailReg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(742, 350)
        Me.Controls.Add(Me.Panel3)
        Me.Name = "frmJobRequestInfoDetailReg"
        Me.Text = "요청사항 메모 추가"
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnOk, 0)
        Me.Controls.SetChildIndex(Me.Panel3, 0)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtMeText As RaltaRix.VistaBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtJobTitle As RaltaRix.VistaBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDetailText As RaltaRix.VistaBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rdoDivCode_B As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDivCode_A As System.Windows.Forms.RadioButton
    Friend WithEvents rdoDivCode_C As System.Windows.Forms.RadioButton
End Class
