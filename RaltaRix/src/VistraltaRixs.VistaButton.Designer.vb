Partial Public Class VistraltaRixs

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class VistaButton
        Inherits System.Windows.Forms.Button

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

        Private components As System.ComponentModel.IContainer

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.SuspendLayout()
            Me.Name = "UserControl1"
            Me.ResumeLayout(False)

            Me.Size = New System.Drawing.Size(88, 24)

            Me.Text = "확인"

        End Sub

    End Class
End Class
