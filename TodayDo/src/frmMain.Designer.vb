<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuJobRequest = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpdateMemo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSmsCallBack = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMobileAuth = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZip = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZipRoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAllControl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpdateCheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuJobRequest, Me.mnuUpdateMemo, Me.mnuSmsCallBack, Me.mnuMobileAuth, Me.mnuZip, Me.mnuZipRoad, Me.mnuAllControl, Me.mnuUpdateCheck})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(1024, 24)
        Me.mnuMain.TabIndex = 0
        '
        'mnuJobRequest
        '
        Me.mnuJobRequest.Name = "mnuJobRequest"
        Me.mnuJobRequest.Text = "작업요청"
        '
        'mnuUpdateMemo
        '
        Me.mnuUpdateMemo.Name = "mnuUpdateMemo"
        Me.mnuUpdateMemo.Text = "업데이트 내역"
        '
        'mnuSmsCallBack
        '
        Me.mnuSmsCallBack.Name = "mnuSmsCallBack"
        Me.mnuSmsCallBack.Text = "발신번호 등록"
        '
        'mnuMobileAuth
        '
        Me.mnuMobileAuth.Name = "mnuMobileAuth"
        Me.mnuMobileAuth.Text = "휴대폰 인증"
        '
        'mnuZip
        '
        Me.mnuZip.Name = "mnuZip"
        Me.mnuZip.Text = "우편번호(지번)"
        '
        'mnuZipRoad
        '
        Me.mnuZipRoad.Name = "mnuZipRoad"
        Me.mnuZipRoad.Text = "우편번호(도로명)"
        '
        'mnuAllControl
        '
        Me.mnuAllControl.Name = "mnuAllControl"
        Me.mnuAllControl.Text = "컨트롤 모음"
        '
        'mnuUpdateCheck
        '
        Me.mnuUpdateCheck.Name = "mnuUpdateCheck"
        Me.mnuUpdateCheck.Text = "업데이트 확인"
        '
        'frmMain
        '
        Me.ClientSize = New System.Drawing.Size(1024, 700)
        Me.Controls.Add(Me.mnuMain)
        Me.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "오늘 뭐했나"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuJobRequest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUpdateMemo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSmsCallBack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMobileAuth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuZipRoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAllControl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUpdateCheck As System.Windows.Forms.ToolStripMenuItem
End Class
