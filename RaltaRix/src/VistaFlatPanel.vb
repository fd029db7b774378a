' Paints a panel background in one of two color schemes. The constructor and the fnColorType
' setter both fill colTable through sbSetColorType, and OnPaintBackground reads that table on
' every repaint. Painting layers a flat body fill, a vertical gradient band at the top, an 8-pixel
' strip at the bottom, an inner highlight border and an outer border, then disposes every brush
' and pen.
#Region "Imports"

Imports System.ComponentModel, System.Drawing.Drawing2D

#End Region

<ToolboxBitmap(GetType(Panel))> Public Class VistaFlatPanel : Inherits Panel

#Region "Constructor, Declaraciones y Propiedades"

    ''' <summary>
    ''' Values start at 1; any other value falls into Case Else and leaves colTable unchanged.
    ''' </summary>
    Public Enum ColorType : Blue = 1 : Yellow = 2 : End Enum
    Private intColorType As ColorType = ColorType.Blue
    ''' <summary>
    ''' Slot 0 is the inner border, 1 the outer border, 2 the body fill and gradient end, 3 the
    ''' gradient start, and 4 the bottom strip.
    ''' </summary>
    Private colTable As Color() = {Color.White, Color.White, Color.White, Color.White, Color.White}

    Public Sub New()
        ' ResizeRedraw repaints the whole client area on resize, so the band sizes are recomputed.
        Me.ResizeRedraw = True : sbSetColorType()
    End Sub

    Public Property fnColorType() As ColorType
        Get
            Return intColorType
        End Get
        Set(ByVal value As ColorType)
            intColorType = value
            ' The setter refills the table without invalidating, so the new colors show at the
            ' next repaint.
            sbSetColorType()
        End Set
    End Property
    Private Sub sbSetColorType()

        Select Case intColorType

            Case ColorType.Blue

                colTable(0) = Color.FromArgb(255, 255, 255)
                colTable(1) = Color.FromArgb(187, 208, 207)
                colTable(2) = Color.FromArgb(227, 243, 242)
                colTable(3) = Color.FromArgb(255, 255, 255)
                colTable(4) = Color.FromArgb(178, 231, 229)


            Case ColorType.Yellow

                colTable(0) = Color.FromArgb(255, 255, 255)
                colTable(1) = Color.FromArgb(167, 167, 147)
                colTable(2) = Color.FromArgb(252, 251, 239)
                colTable(3) = Color.FromArgb(255, 255, 255)
                colTable(4) = Color.FromArgb(239, 237, 216)


            Case Else : End Select

    End Sub

#End Region

#Region "Dibujar Panel"

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        MyBase.OnPaintBackground(e)


        Dim linearBrush As LinearGradientBrush
        Dim solidBrush As SolidBrush = New SolidBrush(colTable(2))
        Dim solidBrush2 As SolidBrush = New SolidBrush(colTable(4))
        Dim Pen As Pen = New Pen(colTable(1))
        Dim Pen2 As Pen = New Pen(colTable(0))
        Dim rect, rect1, rect3 As Rectangle

        rect.X = Me.ClientRectangle.X
        rect.Y = Me.ClientRectangle.Y
        ' Subtracting 1 keeps the outer border inside the client area, and the minimum of 3 keeps
        ' tiny panels drawable; a 100x20 client gives a 99x19 rect.
        rect.Width = Math.Max(Me.ClientRectangle.Width - 1, 3)
        rect.Height = Math.Max(Me.ClientRectangle.Height - 1, 3)

        e.Graphics.FillRectangle(solidBrush, rect)

        ' With that 99x19 rect the band falls to the Else branch: floor(20/2) = 10 pixels high.
        If (rect.Size.Height > 32) Then

            rect1 = New Rectangle(rect.Location.X, rect.Location.Y, rect.Size.Width - 1, 32)
            linearBrush = New System.Drawing.Drawing2D.LinearGradientBrush(rect1, colTable(3), colTable(2), LinearGradientMode.Vertical)

        Else

            rect1 = New Rectangle(rect.Location.X, rect.Location.Y, rect.Size.Width - 1, CInt(Math.Max(Math.Floor(Me.ClientRectangle.Height / 2), 2)))
            linearBrush = New System.Drawing.Drawing2D.LinearGradientBrush(rect1, colTable(3), colTable(2), LinearGradientMode.Vertical)

        End If

        e.Graphics.FillRectangle(linearBrush, rect1)

        ' The bottom strip appears only when the rect is taller than 16 pixels.
        If (rect.Size.Height > 16) Then

            rect3 = New Rectangle(rect.Location.X, _
                                  rect.Location.Y + rect.Size.Height - 8, _
                                  rect.Size.Width - 1, 8)
            e.Graphics.FillRectangle(solidBrush2, rect3)
        End If

        Dim rect2 As New Rectangle(rect.X + 1, rect.Y + 1, _
                                   rect.Width - 2, rect.Height - 2)

        e.Graphics.DrawRectangle(Pen2, rect2)

        ' The outer border is drawn last so it sits over the fills.
        e.Graphics.DrawRectangle(Pen, rect)

        solidBrush.Dispose()
        linearBrush.Dispose()
        solidBrush2.Dispose()
        Pen.Dispose()
        Pen2.Dispose()

    End Sub

#End Region

End Class
