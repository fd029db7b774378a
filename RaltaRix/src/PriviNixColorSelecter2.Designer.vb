<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriviNixColorSelecter2
    Inherits System.Windows.Forms.UserControl

    'UserControl은 디자이너에서 구성 요소 목록을 정리하는 Dispose를 재정의합니다.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PriviNixColorSelecter2))
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.pnColor = New System.Windows.Forms.Panel()
        Me.btnItem = New System.Windows.Forms.Button()
        Me.imgList18_18 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'pnColor
        '
        Me.pnColor.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pnColor.BackColor = System.Drawing.SystemColors.WindowText
        Me.pnColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnColor.Location = New System.Drawing.Point(3, 14)
        Me.pnColor.Name = "pnColor"
        Me.pnColor.Size = New System.Drawing.Size(16, 4)
        Me.pnColor.TabIndex = 75
        '
        'btnItem
        '
        Me.btnItem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnItem.ImageIndex = 1
        Me.btnItem.ImageList = Me.imgList18_18
        Me.btnItem.Location = New System.Drawing.Point(-1, -1)
        Me.btnItem.Name = "btnItem"
        Me.btnItem.Size = New System.Drawing.Size(25, 21)
        Me.btnItem.TabIndex = 76
        Me.ToolTip1.SetToolTip(Me.btnItem, "글자색")
        Me.btnItem.UseVisualStyleBackColor = True
        '
        'imgList18_18
        '
        Me.imgList18_18.ImageStream = CType(resources.GetObject("imgList18_18.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList18_18.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList18_18.Images.SetKeyName(0, "backcolor2.png")
        Me.imgList18_18.Images.SetKeyName(1, "forecolor4.png")
        '
        'PriviNixColorSelecter2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.pnColor)
        Me.Controls.Add(Me.btnItem)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "PriviNixColorSelecter2"
        Me.Size = New System.Drawing.Size(25, 21)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents pnColor As System.Windows.Forms.Panel
    Friend WithEvents btnItem As System.Windows.Forms.Button
    Public WithEvents imgList18_18 As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
