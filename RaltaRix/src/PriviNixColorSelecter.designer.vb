<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriviNixColorSelecter
    Inherits System.Windows.Forms.UserControl

    'UserControl 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnItem = New VistraltaRixs.VistaButton
        Me.pnColor = New System.Windows.Forms.Panel
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.SuspendLayout()
        '
        'btnItem
        '
        Me.btnItem.fnButtonColorType = VistraltaRixs.VistaButton.ColorType.Gray
        Me.btnItem.fnSetImageXGap = 0
        Me.btnItem.fnSetImageYGap = 0
        Me.btnItem.fnSetXGap = 0
        Me.btnItem.fnSetYGap = 0
        Me.btnItem.Location = New System.Drawing.Point(0, 0)
        Me.btnItem.Name = "btnItem"
        Me.btnItem.Size = New System.Drawing.Size(88, 24)
        Me.btnItem.TabIndex = 10
        Me.btnItem.Text = "              | ▼"
        Me.btnItem.UseVisualStyleBackColor = True
        '
        'pnColor
        '
        Me.pnColor.BackColor = System.Drawing.Color.Black
        Me.pnColor.Location = New System.Drawing.Point(8, 7)
        Me.pnColor.Name = "pnColor"
        Me.pnColor.Size = New System.Drawing.Size(48, 10)
        Me.pnColor.TabIndex = 74
        '
        'PriviNixColorSelecter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.pnColor)
        Me.Controls.Add(Me.btnItem)
        Me.Name = "PriviNixColorSelecter"
        Me.Size = New System.Drawing.Size(88, 24)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnItem As VistraltaRixs.VistaButton
    Friend WithEvents pnColor As System.Windows.Forms.Panel
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog

End Class
