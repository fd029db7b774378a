<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriviNixJumin
    Inherits System.Windows.Forms.UserControl

    'UserControl은 구성 요소 목록을 정리하는 Dispose를 재정의합니다.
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
    Me.txtJumin = New VistaBox
    Me.btnRealName = New VistraltaRixs.VistaButton
    Me.SuspendLayout()
    '
    'txtJumin
    '
    Me.txtJumin.Dock = System.Windows.Forms.DockStyle.Fill
    Me.txtJumin.fnInputAutoComma = False
    Me.txtJumin.fnInputDecimalPoint = False
    Me.txtJumin.fnInputMinus = True
    Me.txtJumin.fnInputNumber = True
    Me.txtJumin.fnInputPlus = False
    Me.txtJumin.fnInputRequire = False
    Me.txtJumin.fnSetBackColorChange = True
    Me.txtJumin.fnSetEnterToTabTF = False
    Me.txtJumin.fnTextDefault = ""
    Me.txtJumin.ImeMode = System.Windows.Forms.ImeMode.Disable
    Me.txtJumin.Location = New System.Drawing.point(0, 0)
    Me.txtJumin.MaxLength = 20
    Me.txtJumin.Name = "txtJumin"
    Me.txtJumin.Size = New System.Drawing.size(160, 21)
    Me.txtJumin.TabIndex = 0
    Me.txtJumin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'btnRealName
    '
    Me.btnRealName.Dock = System.Windows.Forms.DockStyle.Right
    Me.btnRealName.fnButtonColorType = VistraltaRixs.VistaButton.ColorType.Gray
    Me.btnRealName.fnSetImageXGap = 0
    Me.btnRealName.fnSetImageYGap = 0
    Me.btnRealName.fnSetXGap = 0
    Me.btnRealName.fnSetYGap = 0
    Me.btnRealName.Location = New System.Drawing.point(160, 0)
    Me.btnRealName.Name = "btnRealName"
    Me.btnRealName.Size = New System.Drawing.size(72, 21)
    Me.btnRealName.TabIndex = 3
    Me.btnRealName.Text = "실명확인"
    Me.btnRealName.UseVisualStyleBackColor = True
    '
    'PriviNixJumin
    '
    Me.AutoScaleDimensions = New System.Drawing.sizeF(7.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.Transparent
    Me.Controls.Add(Me.txtJumin)
    Me.Controls.Add(Me.btnRealName)
    Me.Name = "PriviNixJumin"
    Me.Size = New System.Drawing.size(232, 21)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents txtJumin As VistaBox
  Friend WithEvents btnRealName As VistraltaRixs.VistaButton
  Private WithEvents NameTextBox As System.Windows.Forms.TextBox
  Private WithEvents cboSexCombo As System.Windows.Forms.ComboBox
End Class
