''' <summary>
''' Shows a chosen colour in the pnColor panel and lets it be picked through a ColorDialog or set in
''' code as a Color, an ARGB integer, an "R, G, B" string or a "#RRGGBB" string. Clicking either
''' btnItem or pnColor opens the dialog, seeded with the panel's current colour. Every path stores
''' the colour only in pnColor.BackColor. The evColorChange event is raised only when the colour
''' actually changes. Setting the colour type swaps the button image and tooltip and resets the
''' colour without raising the event, so set the type before the colour.
''' </summary>
<System.ComponentModel.DefaultEventAttribute("evColorChange")> _
Public Class PriviNixColorSelecter2


    ''' <summary>
    ''' Assigning this field alone does not update the image, tooltip or colour; only the
    ''' fnSetColorType setter does.
    ''' </summary>
    Dim clrType As ColorType = ColorType.ForeColor
    Public Enum ColorType
        BackColor = 1
        [ForeColor] = 2
    End Enum

    Public Event evColorChange(ByVal sender As Object, ByVal e As EventArgs)

    Private Sub btnItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnItem.Click, pnColor.Click
        Try
            Me.ColorDialog1.Color = Me.pnColor.BackColor
            If Me.ColorDialog1.ShowDialog = DialogResult.OK Then
                Me.pnColor.BackColor = Me.ColorDialog1.Color
                RaiseEvent evColorChange(Me, e)
            End If
        Catch ex As Exception
            ' Rewraps the error with the method name prefixed, keeping the original as the inner
            ' exception.
            Throw New Exception("PriviNixColorSelecter2:btnItem_Click:0" & ex.Message & vbNewLine, ex)
        End Try
    End Sub
    Public Property fnSetColor() As Color
        Get
            Return pnColor.BackColor
        End Get
        Set(ByVal value As Color)
            If pnColor.BackColor <> value Then
                pnColor.BackColor = value
                ' Code-driven changes pass Nothing as the EventArgs, whereas dialog changes pass
                ' the click's EventArgs.
                RaiseEvent evColorChange(Me, Nothing)
            End If
        End Set
    End Property
    Public Property fnSetColorArge() As Integer
        Get
            Return pnColor.BackColor.ToArgb
        End Get
        Set(ByVal value As Integer)

            ' The integer carries alpha in its top byte, so &HFF0000FF gives opaque blue, while
            ' 255 gives fully transparent blue.
            If pnColor.BackColor <> Color.FromArgb(value) Then
                Me.pnColor.BackColor = Color.FromArgb(value)
                RaiseEvent evColorChange(Me, Nothing)
            End If
        End Set
    End Property


    ''' <summary>
    ''' Any input matching neither the three-part comma form nor the seven-character "#" form is
    ''' ignored silently.
    ''' </summary>
    Public Property fnSetColorRGB() As String
        Get
            Return pnColor.BackColor.R & ", " & pnColor.BackColor.G & ", " & pnColor.BackColor.B
        End Get
        Set(ByVal value As String)
            '입력
            If value.Split(CChar(",")).Length = 3 Then
                If IsNumeric(value.Split(CChar(","))(0)) And IsNumeric(value.Split(CChar(","))(1)) And IsNumeric(value.Split(CChar(","))(2)) Then

                    If pnColor.BackColor <> Color.FromArgb(value.Split(CChar(","))(0), value.Split(CChar(","))(1), value.Split(CChar(","))(2)) Then
                        '색을 변경시 
                        Me.pnColor.BackColor = Color.FromArgb(value.Split(CChar(","))(0), value.Split(CChar(","))(1), value.Split(CChar(","))(2))
                        RaiseEvent evColorChange(Me, Nothing)
                    End If
                End If

            ElseIf value.Length = 7 AndAlso value.Substring(0, 1) = "#" Then

                '입력
                If pnColor.BackColor <> Color.FromArgb("&H" & value.Substring(1, 2), "&H" & value.Substring(3, 2), "&H" & value.Substring(5, 2)) Then
                    '색을 변경시 
                    Me.pnColor.BackColor = Color.FromArgb("&H" & value.Substring(1, 2), "&H" & value.Substring(3, 2), "&H" & value.Substring(5, 2))
                    ' In this branch, "#FF8000" becomes "&HFF", "&H80" and "&H00", which VB
                    ' converts to 255, 128 and 0.
                    RaiseEvent evColorChange(Me, Nothing)
                End If
            End If
        End Set
    End Property

    Public Property fnSetColorRGB16() As String
        Get
            ' Each component is padded on the left with "00" and cut to its last two characters,
            ' giving a fixed seven-character result.
            Return "#" & Microsoft.VisualBasic.Strings.Right("00" & DF.fnConvertNumber10to16(pnColor.BackColor.R), 2) & Microsoft.VisualBasic.Strings.Right("00" & DF.fnConvertNumber10to16(pnColor.BackColor.G), 2) & Microsoft.VisualBasic.Strings.Right("00" & DF.fnConvertNumber10to16(pnColor.BackColor.B), 2)
        End Get
        Set(ByVal value As String)
            ' Delegates to fnSetColorRGB, so this setter also accepts the "R, G, B" form.
            fnSetColorRGB = value
        End Set
    End Property


    Public Property fnSetColorType() As ColorType
        Get
            Return clrType
        End Get
        Set(ByVal value As ColorType)

            clrType = value

            ' Each case overwrites pnColor directly, discarding any earlier colour and raising no
            ' evColorChange.
            Select Case clrType

                Case ColorType.BackColor

                    Me.btnItem.ImageIndex = 0
                    Me.pnColor.BackColor = SystemColors.Window
                    ToolTip1.SetToolTip(Me.btnItem, "배경색")

                Case ColorType.ForeColor

                    Me.btnItem.ImageIndex = 1
                    Me.pnColor.BackColor = SystemColors.WindowText
                    ToolTip1.SetToolTip(Me.btnItem, "글자색")
            End Select
        End Set
    End Property
End Class
