''' <summary>
''' Shows a color in a swatch panel and lets the user change it through a color dialog. A changed
''' color can also be set in code, either as a Color or as an ARGB integer. Every change raises
''' evColorChange: the dialog path only when the user confirms with OK, and both setters on every
''' assignment, even when the value is unchanged.
''' </summary>
Public Class PriviNixColorSelecter
    Public Event evColorChange(ByVal sender As Object, ByVal e As System.EventArgs)

    Private Sub btnItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItem.Click
        Try
            ' Seeds the dialog with the current swatch color, so cancelling leaves the color as it
            ' was.
            ColorDialog1.Color = pnColor.BackColor
            'Display the dialog box.
            If ColorDialog1.ShowDialog() = DialogResult.OK Then
                pnColor.BackColor = ColorDialog1.Color
                RaiseEvent evColorChange(Me, e)
            End If
        Catch ex As Exception
            Throw New Exception("PriviNixColorSelecter:btnItem_Click" & ex.Message & vbNewLine, ex)
        End Try
    End Sub
    Public Property fnSetColor() As System.Drawing.Color
        Get
            Return pnColor.BackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            pnColor.BackColor = value
            ' Setters pass Nothing as the event arguments, unlike the button path, so handlers
            ' must not rely on e.
            RaiseEvent evColorChange(Me, Nothing)
        End Set
    End Property
    Public Property fnSetColorArge() As Integer
        Get
            Return pnColor.BackColor.ToArgb
        End Get
        Set(ByVal value As Integer)
            pnColor.BackColor = Color.FromArgb(value)
            RaiseEvent evColorChange(Me, Nothing)
        End Set
    End Property
End Class
