Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriviNixPasswordLevel
    Inherits UserControl

    'UserControl은 구성 요소 목록을 정리하는 데 사용되는 Dispose 메서드를 재정의합니다.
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PriviNixPasswordLevel))
        Me.lblSafetyHelp = New System.Windows.Forms.Label
        Me.imgSafety = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'lblSafetyHelp
        '
        Me.lblSafetyHelp.BackColor = System.Drawing.Color.Transparent
        Me.lblSafetyHelp.ImageIndex = 0
        Me.lblSafetyHelp.ImageList = Me.imgSafety
        Me.lblSafetyHelp.Location = New System.Drawing.Point(0, 0)
        Me.lblSafetyHelp.Name = "lblSafetyHelp"
        Me.lblSafetyHelp.Size = New System.Drawing.Size(160, 21)
        Me.lblSafetyHelp.TabIndex = 0
        Me.lblSafetyHelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'imgSafety
        '
        Me.imgSafety.ImageStream = CType(resources.GetObject("imgSafety.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgSafety.TransparentColor = System.Drawing.Color.Transparent
        Me.imgSafety.Images.SetKeyName(0, "safety0.png")
        Me.imgSafety.Images.SetKeyName(1, "safety1.png")
        Me.imgSafety.Images.SetKeyName(2, "safety2.png")
        Me.imgSafety.Images.SetKeyName(3, "safety3.png")
        '
        'PriviNixPasswordLevel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.lblSafetyHelp)
        Me.Name = "PriviNixPasswordLevel"
        Me.Size = New System.Drawing.Size(160, 21)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblSafetyHelp As System.Windows.Forms.Label
    Friend WithEvents imgSafety As System.Windows.Forms.ImageList
    
End Class
