<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriviNixButtonBig
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PriviNixButtonBig))
        Me.imgButtons = New System.Windows.Forms.ImageList(Me.components)
        Me.btnMyButtons = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'imgButtons
        '
        Me.imgButtons.ImageStream = CType(resources.GetObject("imgButtons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgButtons.TransparentColor = System.Drawing.Color.Transparent
        Me.imgButtons.Images.SetKeyName(0, "")
        Me.imgButtons.Images.SetKeyName(1, "")
        Me.imgButtons.Images.SetKeyName(2, "")
        Me.imgButtons.Images.SetKeyName(3, "")
        Me.imgButtons.Images.SetKeyName(4, "")
        Me.imgButtons.Images.SetKeyName(5, "")
        Me.imgButtons.Images.SetKeyName(6, "")
        Me.imgButtons.Images.SetKeyName(7, "")
        Me.imgButtons.Images.SetKeyName(8, "")
        Me.imgButtons.Images.SetKeyName(9, "")
        Me.imgButtons.Images.SetKeyName(10, "")
        Me.imgButtons.Images.SetKeyName(11, "")
        '
        'btnMyButtons
        '
        Me.btnMyButtons.BackColor = System.Drawing.Color.Transparent
        Me.btnMyButtons.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMyButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMyButtons.ForeColor = System.Drawing.Color.Black
        Me.btnMyButtons.ImageIndex = 0
        Me.btnMyButtons.ImageList = Me.imgButtons
        Me.btnMyButtons.Location = New System.Drawing.Point(0, 0)
        Me.btnMyButtons.Name = "btnMyButtons"
        Me.btnMyButtons.Size = New System.Drawing.Size(56, 32)
        Me.btnMyButtons.TabIndex = 2
        Me.btnMyButtons.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PriviNixButtonBig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnMyButtons)
        Me.Name = "PriviNixButtonBig"
        Me.Size = New System.Drawing.Size(56, 32)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imgButtons As System.Windows.Forms.ImageList
    Friend WithEvents btnMyButtons As System.Windows.Forms.Label

End Class
