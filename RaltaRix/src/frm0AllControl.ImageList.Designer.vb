Partial Class frm0AllControl
    Inherits System.Windows.Forms.Form

    Public WithEvents imgList As System.Windows.Forms.ImageList
End Class
