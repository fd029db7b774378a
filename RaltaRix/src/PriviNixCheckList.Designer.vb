<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriviNixCheckList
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
        Me.pnContents = New System.Windows.Forms.FlowLayoutPanel
        Me.lblTemp = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'pnContents
        '
        Me.pnContents.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnContents.AutoScroll = True
        Me.pnContents.Location = New System.Drawing.Point(0, 0)
        Me.pnContents.Name = "pnContents"
        Me.pnContents.Size = New System.Drawing.Size(150, 150)
        Me.pnContents.TabIndex = 2
        Me.pnContents.TabStop = True
        '
        'lblTemp
        '
        Me.lblTemp.AutoSize = True
        Me.lblTemp.Location = New System.Drawing.Point(0, -12)
        Me.lblTemp.Name = "lblTemp"
        Me.lblTemp.Size = New System.Drawing.Size(42, 12)
        Me.lblTemp.TabIndex = 3
        Me.lblTemp.Text = "Label1"
        '
        'PriviNixCheckList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.pnContents)
        Me.Controls.Add(Me.lblTemp)
        Me.Name = "PriviNixCheckList"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnContents As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblTemp As System.Windows.Forms.Label

End Class
