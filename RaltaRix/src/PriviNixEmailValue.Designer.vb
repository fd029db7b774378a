<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriviNixEmailValue
    Inherits System.Windows.Forms.UserControl

    'UserControl은 구성 요소 목록을 정리하는 인수로 있는 Dispose를 재정의합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cboEmail2 = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtEmail1 = New RaltaRix.VistaBox
        Me.txtEmail3 = New RaltaRix.VistaBox
        Me.SuspendLayout()
        '
        'cboEmail2
        '
        Me.cboEmail2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboEmail2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmail2.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cboEmail2.FormattingEnabled = True
        Me.cboEmail2.Location = New System.Drawing.Point(104, 0)
        Me.cboEmail2.Name = "cboEmail2"
        Me.cboEmail2.Size = New System.Drawing.Size(96, 21)
        Me.cboEmail2.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.Location = New System.Drawing.Point(80, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 21)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "@"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtEmail1
        '
        Me.txtEmail1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmail1.fnInputAutoComma = False
        Me.txtEmail1.fnInputDecimalPoint = False
        Me.txtEmail1.fnInputMinus = False
        Me.txtEmail1.fnInputNumber = False
        Me.txtEmail1.fnInputPlus = False
        Me.txtEmail1.fnInputRequire = False
        Me.txtEmail1.fnSetBackColorChange = True
        Me.txtEmail1.fnSetEnterToTabTF = False
        Me.txtEmail1.fnTextDefault = ""
        Me.txtEmail1.Location = New System.Drawing.Point(0, 0)
        Me.txtEmail1.MaxLength = 40
        Me.txtEmail1.Name = "txtEmail1"
        Me.txtEmail1.Size = New System.Drawing.Size(80, 21)
        Me.txtEmail1.TabIndex = 0
        Me.txtEmail1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEmail3
        '
        Me.txtEmail3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmail3.fnInputAutoComma = False
        Me.txtEmail3.fnInputDecimalPoint = False
        Me.txtEmail3.fnInputMinus = False
        Me.txtEmail3.fnInputNumber = False
        Me.txtEmail3.fnInputPlus = False
        Me.txtEmail3.fnInputRequire = False
        Me.txtEmail3.fnSetBackColorChange = True
        Me.txtEmail3.fnSetEnterToTabTF = False
        Me.txtEmail3.fnTextDefault = ""
        Me.txtEmail3.Location = New System.Drawing.Point(104, 0)
        Me.txtEmail3.MaxLength = 40
        Me.txtEmail3.Name = "txtEmail3"
        Me.txtEmail3.Size = New System.Drawing.Size(96, 21)
        Me.txtEmail3.TabIndex = 3
        Me.txtEmail3.Visible = False
        '
        'PriviNixEmailValue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.txtEmail1)
        Me.Controls.Add(Me.cboEmail2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtEmail3)
        Me.Name = "PriviNixEmailValue"
        Me.Size = New System.Drawing.Size(200, 21)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboEmail2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtEmail1 As RaltaRix.VistaBox
    Friend WithEvents txtEmail3 As RaltaRix.VistaBox

End Class
