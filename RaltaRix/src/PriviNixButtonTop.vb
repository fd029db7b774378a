''' <summary>
''' Repaints itself when the pointer enters, leaves or moves over it, and when it loses focus, so
''' any drawing that depends on mouse or focus state is redone on each of those events. The gap
''' properties and the soft-button flag only store values and trigger no repaint. Two helpers build
''' new bitmaps from a source image: one scales alpha by an opacity factor, and the other darkens
''' red, green and blue to 90 percent.
''' </summary>
Public Class PriviNixButtonTop
    ''' <summary>
    ''' Protected, so subclasses read these directly; the Set properties store them without
    ''' invalidating.
    ''' </summary>
    Protected GapX As Integer = 0
    Protected GapY As Integer = 0
    Protected GapImageX As Integer = 0
    Protected GapImageY As Integer = 0

    Private blnSoftButtonTF As Boolean = False

    Public Property SetXGap As Integer
        Get
            Return GapX
        End Get
        Set(value As Integer)
            GapX = value
        End Set
    End Property

    Public Property SetYGap As Integer
        Get
            Return GapY
        End Get
        Set(value As Integer)
            GapY = value
        End Set
    End Property

    Public Property SetImageXGap As Integer
        Get
            Return GapImageX
        End Get
        Set(value As Integer)
            GapImageX = value
        End Set
    End Property

    Public Property SetImageYGap As Integer
        Get
            Return GapImageY
        End Get
        Set(value As Integer)
            GapImageY = value
        End Set
    End Property


    Public Property fnSoftButton As Boolean
        Get
            Return blnSoftButtonTF
        End Get
        Set(value As Boolean)
            blnSoftButtonTF = value
        End Set
    End Property

    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        MyBase.OnMouseEnter(e)
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        MyBase.OnMouseLeave(e)
        Me.Invalidate()
    End Sub
    Protected Overrides Sub OnMouseMove(ByVal mevent As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseMove(mevent)
        ' Every move event repaints, not only crossing the edge, so work done per paint runs at
        ' the pointer's event rate.
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
        MyBase.OnLostFocus(e)
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Starting from the identity matrix, only alpha is scaled; an opacity of 0.5 turns an opaque
    ''' pixel's alpha of 255 into about 128, and colors stay unchanged.
    ''' </summary>
    Private Function fnSetImageOpacity(ByVal img As Image, ByVal opacity As Single) As Image
        ' Created outside the Try, so a zero-sized source throws to the caller rather than being
        ' swallowed.
        Dim bmp As New Bitmap(img.Width, img.Height)
        ' Any drawing failure is discarded, and the blank transparent bitmap of the same size is
        ' returned instead.
        Try
            Using graphics As Graphics = Graphics.FromImage(bmp)
                Dim colormatrix As New Imaging.ColorMatrix()
                colormatrix.Matrix33 = opacity
                Using imgAttribute As New Imaging.ImageAttributes()
                    imgAttribute.SetColorMatrix(colormatrix, Imaging.ColorMatrixFlag.[Default], Imaging.ColorAdjustType.Bitmap)
                    graphics.DrawImage(img, New Rectangle(0, 0, bmp.Width, bmp.Height), 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, imgAttribute)
                End Using
            End Using
        Catch ex As Exception
        End Try
        Return bmp
    End Function

    Private Function fnSetImageHard(ByVal img As Image) As Image
        Dim bmp As New Bitmap(img.Width, img.Height)
        Try
            Using graphics As Graphics = Graphics.FromImage(bmp)
                Dim colormatrix As New Imaging.ColorMatrix()
                ' Multiplying each channel by 0.9 darkens it, so a red of 200 becomes 180; alpha
                ' keeps its identity factor of 1.
                colormatrix.Matrix00 = 0.9 '빨강
                colormatrix.Matrix11 = 0.9 '녹색
                colormatrix.Matrix22 = 0.9 '파랑
                Using imgAttribute As New Imaging.ImageAttributes()
                    imgAttribute.SetColorMatrix(colormatrix, Imaging.ColorMatrixFlag.[Default], Imaging.ColorAdjustType.Bitmap)
                    graphics.DrawImage(img, New Rectangle(0, 0, bmp.Width, bmp.Height), 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, imgAttribute)
                End Using
            End Using
        Catch ex As Exception
        End Try
        Return bmp
    End Function
End Class
