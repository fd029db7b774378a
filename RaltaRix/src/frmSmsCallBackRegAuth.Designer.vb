<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSmsCallBackRegAuth
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtPage = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtPage
        '
        Me.txtPage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPage.Multiline = True
        Me.txtPage.Name = "txtPage"
        Me.txtPage.ReadOnly = True
        Me.txtPage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPage.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(480, 30)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "닫기"
        '
        'frmSmsCallBackRegAuth
        '
        Me.AcceptButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(480, 360)
        Me.Controls.Add(Me.txtPage)
        Me.Controls.Add(Me.btnClose)
        Me.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.Name = "frmSmsCallBackRegAuth"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPage As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
