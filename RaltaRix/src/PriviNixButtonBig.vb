' Makes a button whose whole look comes from swapping the ImageIndex of the inner button
' btnMyButtons. The mouse handlers call one of three selectors, and each picks an image from
' StyleNumber. The inner button's click is passed on through this control's own Click event.
Imports System.Windows.Forms

''' <summary>
''' 控件描述: 按钮
''' </summary>
<System.ComponentModel.DefaultEvent("Click")> _
Public Class PriviNixButtonBig
    ''' <summary>
    ''' Picks one of four image sets. Any value outside 1 to 4 falls back to set 1 in every
    ''' selector.
    ''' </summary>
    Dim StyleNumber As Short = 1
    Dim TextString As String = "Button1"

    ''' <summary>
    ''' Shadows the inherited Click. Listeners get the inner button's click, with the inner button
    ''' as sender rather than this control.
    ''' </summary>
    Public Shadows Event Click As EventHandler

    Private Sub ucButtons_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ButtonOnMouseOut()
    End Sub

    Private Sub btnMyButtons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMyButtons.Click
        RaiseEvent Click(sender, e)
    End Sub

    Private Sub btnMyButtons_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMyButtons.MouseEnter
        ButtonOnMouseOver()
    End Sub

    Private Sub btnMyButtons_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMyButtons.MouseLeave
        ButtonOnMouseOut()
    End Sub

    Private Sub btnMyButtons_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMyButtons.MouseDown
        ButtonOnClick()
    End Sub

    ''' <summary>
    ''' Releasing the mouse shows the resting image, not the hover image, even while the pointer is
    ''' still over the button.
    ''' </summary>
    Private Sub btnMyButtons_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMyButtons.MouseUp
        ButtonOnMouseOut()
    End Sub


    ''' <summary>
    ''' Resting images are at indices 0 to 3, one per style. Hover and pressed use the same layout
    ''' shifted by 4 and 8, so style 3 shows 2, 6 and 10.
    ''' </summary>
    Private Sub ButtonOnMouseOut()
        Select Case StyleNumber
            Case 1
                btnMyButtons.ImageIndex = 0
            Case 2
                btnMyButtons.ImageIndex = 1
            Case 3
                btnMyButtons.ImageIndex = 2
            Case 4
                btnMyButtons.ImageIndex = 3
            Case Else
                btnMyButtons.ImageIndex = 0
        End Select
    End Sub

    Private Sub ButtonOnMouseOver()
        Select Case StyleNumber
            Case 1
                btnMyButtons.ImageIndex = 4
            Case 2
                btnMyButtons.ImageIndex = 5
            Case 3
                btnMyButtons.ImageIndex = 6
            Case 4
                btnMyButtons.ImageIndex = 7
            Case Else
                btnMyButtons.ImageIndex = 4
        End Select
    End Sub

    Private Sub ButtonOnClick()
        Select Case StyleNumber
            Case 1
                btnMyButtons.ImageIndex = 8
            Case 2
                btnMyButtons.ImageIndex = 9
            Case 3
                btnMyButtons.ImageIndex = 10
            Case 4
                btnMyButtons.ImageIndex = 11
            Case Else
                btnMyButtons.ImageIndex = 8
        End Select
    End Sub



    Public Property ButtonStyle() As Short
        Get
            Return StyleNumber
        End Get
        Set(ByVal value As Short)
            ' Only stores the style. The image changes at the next load or mouse event.
            StyleNumber = value
        End Set
    End Property

    Public Property ButtonText() As String
        Get
            Return TextString
        End Get
        Set(ByVal value As String)
            ' Kept in the field for the getter and also copied onto the inner button so it shows.
            TextString = value
            btnMyButtons.Text = value
        End Set
    End Property


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
