' Two controls are nested in VistraltaRixs. PointLabel pulses its background between white and
' aquamarine, and VistaPanel paints a white background with a gradient band and an outline chosen
' by its style flags. Setting PointLabel's fnActionPoint to True starts a foreground thread that
' steps the color toward TargetColor 21 times, 10 ms apart, and reads and writes BackColor through
' Invoke. When a pulse ends while ActPoint is still True, the thread flips the target and starts
' the next thread. fnActionPointAutoStop saves the flag and fnActionPointAutoPlay restores it, so
' they are meant to be called in that order. VistaPanel does all its drawing in OnPaintBackground
' on every paint.
Option Explicit On
Option Strict On

Imports System
Imports System.Windows.Forms
Imports System.Drawing

Partial Public Class VistraltaRixs

    '=======================================================================
    ' VistaStyle를 제외한 단색 Color변경
    '=======================================================================

    <System.Drawing.ToolboxBitmapAttribute(GetType(System.Windows.Forms.Label))> Class PointLabel
        Inherits Label

        ''' <summary>
        ''' The worker reads this after each pulse to decide whether to start another, so False ends
        ''' the chain.
        ''' </summary>
        Private ActPoint As Boolean = False
        ''' <summary>
        ''' If fnActionPointAutoPlay runs before any fnActionPointAutoStop, it restores this initial
        ''' False.
        ''' </summary>
        Private TempActPoint As Boolean = False  ' Page 정지 시 사용
        ''' <summary>
        ''' Holds the most recently started pulse thread. Each chained pulse overwrites it.
        ''' </summary>
        Private CC As System.Threading.Thread    ' 색변경 
        ''' <summary>
        ''' Written on the UI thread by the setter and by the worker between pulses, and read by the
        ''' worker on every step.
        ''' </summary>
        Private TargetColor As Color             ' 목표색  
        Private Delegate Function ColorGetter() As Color
        Private Delegate Sub ColorSetter(ByVal c As Color)

        ''' <summary>
        ''' Called on the worker thread. Off the UI thread it re-invokes itself through Invoke, so
        ''' BackColor is read on the UI thread and the boxed result is cast back to Color.
        ''' </summary>
        Private Function fnGetColor() As Color
            If Me.InvokeRequired Then
                Return CType(Me.Invoke(New ColorGetter(AddressOf fnGetColor)), Color)
            End If
            Return Me.BackColor
        End Function

        ''' <summary>
        ''' Invoke blocks the worker until the UI thread has applied the color, which paces each
        ''' step.
        ''' </summary>
        Private Sub fnSetColor(ByVal c As Color)
            If Me.InvokeRequired Then
                Me.Invoke(New ColorSetter(AddressOf fnSetColor), c)
            Else
                Me.BackColor = c
            End If
        End Sub

        Public Sub New()
            ' 생성자
        End Sub

        ''' <summary>
        ''' Clearing ActPoint makes a worker that reaches the end of its loop start no further
        ''' pulse.
        ''' </summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            MyBase.Dispose(disposing)
            ActPoint = False
        End Sub

        Public Property fnActionPoint() As Boolean
            Get          ' Action Paint 여부 
                Return ActPoint
            End Get
            Set(ByVal value As Boolean)
                ' Only a real change acts, so setting True twice does not start a second thread.
                If ActPoint <> value Then
                    ActPoint = value
                    If ActPoint = True Then
                        Me.BackColor = Color.White
                        TargetColor = Color.Aquamarine
                        fnCallThread()
                    Else
                        ' During Thread.Sleep a thread is in WaitSleepJoin, not Running, so a
                        ' sleeping worker is not aborted. It finishes its steps toward the white
                        ' target set below and, seeing ActPoint False, starts no new pulse.
                        If CC IsNot Nothing AndAlso CC.ThreadState = Threading.ThreadState.Running Then
                            CC.Abort()
                        End If
                        Me.BackColor = Color.White
                        TargetColor = Color.White
                    End If
                End If
            End Set

        End Property
        '=======================================================================
        '화면 전환시 Threading 중지 호출
        '=======================================================================

        Public Sub fnActionPointAutoStop()
            ' Goes through the setter, so the stop logic above runs as well as saving the state.
            TempActPoint = ActPoint
            fnActionPoint = False
        End Sub

        Public Sub fnActionPointAutoPlay()
            ' Restoring True from False through the setter starts a fresh pulse from white.
            fnActionPoint = TempActPoint
        End Sub

        Private Sub fnCallThread()
            Try
                ' In the designer no thread starts, so the label keeps the white the setter
                ' assigned.
                If Me.DesignMode Then Exit Sub
                ' Any exception from creating or starting the thread is swallowed, which leaves
                ' ActPoint True with no pulse running.
                CC = New Threading.Thread(AddressOf fnColorChange)
                CC.Name = "AlphaColor"
                ' A foreground thread keeps the process alive until it ends.
                CC.IsBackground = False
                CC.Start()
            Catch ex As Exception

            End Try
        End Sub

        Private Sub fnColorChange()
            Dim CCount As Integer = 0

            Dim AlphaR As Short = 1, AlphaG As Short = 1, AlphaB As Short = 1

            Dim StartColor As Color = fnGetColor()
            Dim R As Byte = StartColor.R
            Dim G As Byte = StartColor.G
            Dim B As Byte = StartColor.B
            ' These are per-channel step sizes. Going from white to aquamarine (127,255,212), 21
            ' steps leave R at 255-126=129 and B at 255-42=213, so a pulse can stop short of its
            ' target. G stays 255 because the else branch subtracts 1 and the clamp puts it back.
            AlphaR = 6
            AlphaG = 1
            AlphaB = 2

            Try
                ' The loop always runs 21 times whether or not the target is reached. Once a
                ' channel reaches its target, the clamps hold it there.
                While CCount <> 21
                    '==========================
                    ' Red Color 부분
                    '==========================
                    If R < TargetColor.R Then
                        R += CByte(AlphaR)
                        If R > TargetColor.R Then
                            R = TargetColor.R
                        End If
                    Else
                        R -= CByte(AlphaR)
                        If R < TargetColor.R Then
                            R = TargetColor.R
                        End If
                    End If
                    '==========================
                    ' Green Color 부분
                    '==========================
                    If G < TargetColor.G Then
                        G += CByte(AlphaG)
                        If G > TargetColor.G Then
                            G = TargetColor.G
                        End If
                    Else
                        G -= CByte(AlphaG)
                        If G < TargetColor.G Then
                            G = TargetColor.G
                        End If
                    End If
                    '==========================
                    ' Blue Color 부분
                    '==========================
                    If B < TargetColor.B Then
                        B += CByte(AlphaB)
                        If B > TargetColor.B Then
                            B = TargetColor.B
                        End If
                    Else
                        B -= CByte(AlphaB)
                        If B < TargetColor.B Then
                            B = TargetColor.B
                        End If
                    End If

                    ' FromArgb with three components gives a fully opaque color.
                    Dim StepColor As Color = Color.FromArgb(R, G, B)
                    fnSetColor(StepColor)
                    ' While the pulse runs, a step landing exactly on white shows aquamarine instead.
                    If ActPoint AndAlso StepColor.ToArgb = Color.White.ToArgb Then
                        fnSetColor(Color.Aquamarine)
                    End If
                    CCount += 1
                    System.Threading.Thread.Sleep(10)
                End While
            Catch ex As OverflowException
            Catch ex As Exception
            End Try

            ' The next pulse reads the current BackColor as its start, so each pulse continues
            ' from wherever the last one stopped. The target flip compares ARGB integers, so any
            ' target other than white flips to white.
            If ActPoint = True Then '연속되는 Point
                If TargetColor.ToArgb = Color.White.ToArgb Then
                    TargetColor = Color.Aquamarine
                Else
                    TargetColor = Color.White
                End If
                ' This replaces CC with a new thread, and the current thread then returns and
                ' ends.
                fnCallThread()
            End If
        End Sub
    End Class

    <System.Drawing.ToolboxBitmapAttribute(GetType(System.Windows.Forms.Panel))> Class VistaPanel
        Inherits Panel
        ''' <summary>
        ''' These flags are read only in OnPaintBackground. Their setters do not invalidate, so a
        ''' change shows at the next paint.
        ''' </summary>
        Private PanelStyle As Boolean = False
        Private PanelToolbar As Boolean = False
        Private PanelNoStyle As Boolean = False
        Private PanelNoOutLine As Boolean = False

        Public Sub New()
            ' The band position depends on the height, so a resize has to repaint the whole panel.
            Me.ResizeRedraw = True
            PanelStyle = False
        End Sub

        Public Property fnStyle3D() As Boolean
            Get
                Return PanelStyle
            End Get
            Set(ByVal value As Boolean)
                PanelStyle = value
            End Set
        End Property

        Public Property fnStyleToolBar() As Boolean
            Get
                Return PanelToolbar
            End Get
            Set(ByVal value As Boolean)
                PanelToolbar = value
            End Set
        End Property

        Public Property fnStyleNo() As Boolean
            Get
                Return PanelNoStyle
            End Get
            Set(ByVal value As Boolean)
                PanelNoStyle = value
            End Set
        End Property

        Public Property fnStyleNoOutLine() As Boolean
            Get
                Return PanelNoOutLine
            End Get
            Set(ByVal value As Boolean)
                PanelNoOutLine = value
            End Set
        End Property

        ''' <summary>
        ''' The base background is painted first and then drawn over. The flags are checked in
        ''' order: toolbar, then 3D, then the default, so fnStyleToolBar overrides fnStyle3D.
        ''' </summary>
        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            Dim R As Rectangle         'Background
            Dim R2 As Rectangle
            Dim LB As Drawing2D.LinearGradientBrush
            Dim SolidBrush1 As New SolidBrush(Color.White)
            ' P1 is the outline pen, and the toolbar branch recolors it. P2 is used only in the
            ' toolbar branch.
            Dim P1 As New Pen(Color.FromArgb(127, 157, 185))
            Dim P2 As New Pen(Color.FromArgb(188, 208, 227))

            Dim PH As Integer
            ' When the panel is not docked, zero or negative client sizes are raised to 1.
            If Me.Dock <> DockStyle.None Then
                R = Me.ClientRectangle
                R2 = Me.ClientRectangle
            Else
                R.X = Me.ClientRectangle.X
                R.Y = Me.ClientRectangle.Y
                If Me.ClientRectangle.Width > 0 Then
                    R.Width = Me.ClientRectangle.Width
                Else
                    R.Width = 1
                End If
                If Me.ClientRectangle.Height > 0 Then
                    R.Height = Me.ClientRectangle.Height
                Else
                    R.Height = 1
                End If
                R2 = R
            End If

            ' DrawRectangle covers width+1 by height+1 pixels, so R is shrunk by one to keep the
            ' outline inside the client area.
            If R.Width > 1 Then
                R.Width = R.Width - 1
            End If
            If R.Height > 1 Then
                R.Height = R.Height - 1
            End If

            ' With a zero width, R.Width is 1 after clamping and is not shrunk, becomes 2 here and
            ' 4 below.
            If Me.ClientRectangle.Width = 0 Then
                R.Width = R.Width + 1
            End If
            If Me.ClientRectangle.Height = 0 Then
                R.Height = R.Height + 1
            End If

            ' Both rectangles are kept at least 4 by 4, so the gradient brush never receives an
            ' empty rectangle.
            If R.Width < 4 Then
                R.Width = 4
            End If
            If R.Height < 4 Then
                R.Height = 4
            End If

            If R2.Width < 4 Then
                R2.Width = 4
            End If
            If R2.Height < 4 Then
                R2.Height = 4
            End If

            ' The toolbar band is the bottom 30 pixels, with no white fill or outline. With a
            ' height of 100, the band spans y 70–100 and the two lines sit at y 98 and 99.
            If PanelToolbar = True Then 'Draw ToolBar Style
                R2.Y = R2.Height - 30
                R2.Height = 30
                LB = New Drawing2D.LinearGradientBrush(R2, Color.White, Color.FromArgb(240, 239, 226), System.Drawing.Drawing2D.LinearGradientMode.Vertical)
                P1.Color = Color.FromArgb(185, 183, 183)
                P2.Color = Color.White
                e.Graphics.FillRectangle(LB, R2)
                e.Graphics.DrawLine(P1, R2.X, R2.Y + R2.Height - 2, R2.X + R2.Width, R2.Y + R2.Height - 2)
                e.Graphics.DrawLine(P2, R2.X, R2.Y + R2.Height - 1, R2.X + R2.Width, R2.Y + R2.Height - 1)
            ElseIf PanelStyle = True Then 'Darw Vista style
                ' With an outline, the band is inset 2 pixels. With a width of 200, the band
                ' starts at x 2 and is 196 wide.
                If PanelNoOutLine = False Then
                    R2.X = R2.X + 2
                    R2.Y = R2.Y + 2
                    If R2.Width > 4 Then
                        R2.Width = R2.Width - 4
                    Else
                        R2.Width = 1
                    End If
                End If

                ' The 3D band is always 30 pixels tall at the top, whatever the panel height.
                R2.Height = 30
                LB = New Drawing2D.LinearGradientBrush(R2, Color.FromArgb(206, 237, 255), Color.White, System.Drawing.Drawing2D.LinearGradientMode.Vertical)

                e.Graphics.FillRectangle(SolidBrush1, R)
                If PanelNoStyle = False Then
                    e.Graphics.FillRectangle(LB, R2)
                End If
                If PanelNoOutLine = False Then
                    e.Graphics.DrawRectangle(P1, R)
                End If
            Else
                ' The default band takes the bottom third, with 31 as the minimum. With a height
                ' of 150, PH is 50 and the band starts at y 100. With a height of 60, PH becomes
                ' 31 and the band starts at y 29.
                PH = CInt(R2.Height / 3)
                If PH < 30 Then PH = 31

                R2.Y = R2.Height - PH
                If PanelNoOutLine = False Then
                    R2.X = R2.X + 2
                    If R2.Width > 4 Then
                        R2.Width = R2.Width - 4
                    Else
                        R2.Width = 1
                    End If
                End If
                R2.Height = PH
                LB = New Drawing2D.LinearGradientBrush(R2, Color.White, Color.FromArgb(239, 238, 227), System.Drawing.Drawing2D.LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(SolidBrush1, R)
                If PanelNoStyle = False Then
                    e.Graphics.FillRectangle(LB, R2)
                End If
                ' Fills white from (2,2), as wide as the band and as tall as the band's top
                ' offset, over the area above the band.
                e.Graphics.FillRectangle(SolidBrush1, 2, 2, R2.Width, R2.Y)

                If PanelNoOutLine = False Then
                    e.Graphics.DrawRectangle(P1, R)
                End If
            End If

            ' LB is assigned in every branch, so all four objects exist here and are released
            ' after each paint.
            SolidBrush1.Dispose()
            P1.Dispose()
            P2.Dispose()
            LB.Dispose()
        End Sub

        ''' <summary>
        ''' With an empty body, the base handling of a parent visibility change never runs.
        ''' </summary>
        Protected Overrides Sub OnParentVisibleChanged(ByVal e As System.EventArgs)
        End Sub
    End Class
End Class
