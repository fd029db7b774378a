<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VistaButton
    Inherits System.Windows.Forms.Button

    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VistaButton))
        Me.imgList16_16 = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'imgList16_16
        '
        Me.imgList16_16.ImageStream = CType(resources.GetObject("imgList16_16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList16_16.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList16_16.Images.SetKeyName(0, "16-Copy-icon.png")
        Me.imgList16_16.Images.SetKeyName(1, "1356622973_key.png")
        Me.imgList16_16.Images.SetKeyName(2, "1362859838_sound_high.png")
        Me.imgList16_16.Images.SetKeyName(3, "1362994994_layer_redraw.png")
        Me.imgList16_16.Images.SetKeyName(4, "1362995101_78.png")
        Me.imgList16_16.Images.SetKeyName(5, "1365590720_Pollen_Flower.png")
        Me.imgList16_16.Images.SetKeyName(6, "1365662235_color.png")
        Me.imgList16_16.Images.SetKeyName(7, "1366182464_button_ok.png")
        Me.imgList16_16.Images.SetKeyName(8, "all.png")
        Me.imgList16_16.Images.SetKeyName(9, "backcolor2.png")
        Me.imgList16_16.Images.SetKeyName(10, "call.png")
        Me.imgList16_16.Images.SetKeyName(11, "close.png")
        Me.imgList16_16.Images.SetKeyName(12, "coins-icon.png")
        Me.imgList16_16.Images.SetKeyName(13, "conbine.png")
        Me.imgList16_16.Images.SetKeyName(14, "copy-icon.png")
        Me.imgList16_16.Images.SetKeyName(15, "delete.png")
        Me.imgList16_16.Images.SetKeyName(16, "down.png")
        Me.imgList16_16.Images.SetKeyName(17, "excel_open.png")
        Me.imgList16_16.Images.SetKeyName(18, "excel2.png")
        Me.imgList16_16.Images.SetKeyName(19, "forecolor5.png")
        Me.imgList16_16.Images.SetKeyName(20, "forecolor6.png")
        Me.imgList16_16.Images.SetKeyName(21, "Internet.png")
        Me.imgList16_16.Images.SetKeyName(22, "login3.png")
        Me.imgList16_16.Images.SetKeyName(23, "login4.png")
        Me.imgList16_16.Images.SetKeyName(24, "minus.png")
        Me.imgList16_16.Images.SetKeyName(25, "open2.png")
        Me.imgList16_16.Images.SetKeyName(26, "peer-to-peer-icon.png")
        Me.imgList16_16.Images.SetKeyName(27, "plus.png")
        Me.imgList16_16.Images.SetKeyName(28, "preview.png")
        Me.imgList16_16.Images.SetKeyName(29, "print.png")
        Me.imgList16_16.Images.SetKeyName(30, "refresh.png")
        Me.imgList16_16.Images.SetKeyName(31, "save.png")
        Me.imgList16_16.Images.SetKeyName(32, "Sms.png")
        Me.imgList16_16.Images.SetKeyName(33, "SmsDeny.png")
        '
        'VistaButton
        '
        Me.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ImageList = Me.imgList16_16
        Me.Size = New System.Drawing.Size(88, 24)
        Me.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents imgList16_16 As System.Windows.Forms.ImageList
End Class
