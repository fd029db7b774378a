<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VistaList
    Inherits System.Windows.Forms.ListView

End Class
