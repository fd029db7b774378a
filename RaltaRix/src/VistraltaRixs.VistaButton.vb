' VistaButton, nested in VistraltaRixs, keeps a color style and four gap values that callers set
' and read through its properties, and asks for a repaint whenever the pointer enters, leaves or
' moves over it, or when it loses focus. The properties only store and return values, and none of
' them asks for a repaint itself. The constructor calls InitializeComponent before any property
' can be set.
Partial Public Class VistraltaRixs


    <System.Drawing.ToolboxBitmapAttribute(GetType(System.Windows.Forms.Button))> Partial Class VistaButton

        ''' <summary>
        ''' Defaults to Blue. Because the enum starts at 1, a ColorType holding 0 matches neither
        ''' member.
        ''' </summary>
        Private ButtonColorStyle As ColorType = ColorType.Blue
        ''' <summary>
        ''' All four gap fields start at zero, and the properties below store any Integer as given,
        ''' negatives included.
        ''' </summary>
        Private GapX As Integer = 0
        Private GapY As Integer = 0
        Private GapImageX As Integer = 0
        Private GapImageY As Integer = 0

        Public Enum ColorType
            Blue = 1
            Gray = 2
        End Enum
#Region "Button Property"


        Public Sub New()
            InitializeComponent()
        End Sub

        ''' <summary>
        ''' Setting a gap does not call Invalidate, so the set itself asks for no repaint.
        ''' </summary>
        Public Property fnSetXGap() As Integer
            Get
                Return GapX
            End Get
            Set(ByVal value As Integer)
                GapX = value
            End Set
        End Property

        Public Property fnSetYGap() As Integer
            Get
                Return GapY
            End Get
            Set(ByVal value As Integer)
                GapY = value
            End Set
        End Property

        Public Property fnSetImageXGap() As Integer
            Get
                Return GapImageX
            End Get
            Set(ByVal value As Integer)
                GapImageX = value
            End Set
        End Property

        Public Property fnSetImageYGap() As Integer
            Get
                Return GapImageY
            End Get
            Set(ByVal value As Integer)
                GapImageY = value
            End Set
        End Property

        Public Property fnButtonColorType() As ColorType
            Get
                Return ButtonColorStyle
            End Get
            Set(ByVal value As ColorType)
                ButtonColorStyle = value
            End Set
        End Property

        ''' <summary>
        ''' These mouse and focus overrides call the base, which raises the matching events, and
        ''' then repaint.
        ''' </summary>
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
            ' Every move event, not just entering or leaving, invalidates the whole control.
            Me.Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
            MyBase.OnLostFocus(e)
            Me.Invalidate()
        End Sub

#End Region
    End Class
End Class
