''' <summary>
''' Shows a button picture taken from one of four image lists at a single index, and turns clicks on
''' the control or on its two inner buttons into one Click event. The properties store the index and
''' the enabled flag, but pictures are applied only after Load has run and set FormLoadComplete;
''' Load then applies the stored state once. While enabled, mouse enter, down, up and leave swap
''' between the hover, pressed and normal lists at the same index, and clicks are forwarded. Before
''' Load, or while disabled, both are ignored.
''' </summary>
<System.ComponentModel.DefaultEvent("Click")> _
Public Class PriviNixButtonMini
    ''' <summary>
    ''' Each value is also the index into every image list, so 22, TypeOption, is the highest value
    ''' Load allows.
    ''' </summary>
    Public Enum ButonTypeText
        TypeSearch = 0  '검색
        TypePrev = 1    '이전
        TypeNext = 2    '다음
        TypeToday = 3   '금일
        TypeModify = 4  '수정
        TypeRemove = 5  '제거
        TypeMap = 6     '지도
        Type10Milion = 7  '1000 만원
        Type1Milion = 8 '100 만원
        Type1Thousand = 9 '10 만원
        TypeReset = 10     '설정
        TypePhoto = 11  '사진
        TypeDiscount = 12  '할인
        TypeWeek = 13
        TypeMonth = 14
        TypeOK = 15
        TypeAdd = 16
        TypeAll = 17
        TypeOpen = 18
        TypeClose = 19
        TypeTerm = 20
        TypeTermMonth = 21
        TypeOption = 22

    End Enum

    ''' <summary>
    ''' ButtonType 에 넣는 이미지 번호 (ButonTypeText 와 같은 값)
    ''' </summary>
    Public Enum ButtonTypeInt
        ''' <summary>
        ''' These reuse the text values, so TypeViewTerm is 20 and shows the same image as TypeTerm.
        ''' </summary>
        TypePrev = ButonTypeText.TypePrev
        TypeNext = ButonTypeText.TypeNext
        TypeToday = ButonTypeText.TypeToday
        TypeViewTerm = ButonTypeText.TypeTerm
    End Enum
    Public Enum ButonTypeImage
        TypeSearch = ButonTypeText.TypeSearch
    End Enum

    ''' <summary>
    ''' Raised only from ButtonClick, with this control as sender even when an inner button was
    ''' clicked.
    ''' </summary>
    Public Event Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    ''' <summary>
    ''' Index into all four image lists; the default 0 shows the TypeSearch image.
    ''' </summary>
    Private Buttons As Integer = 0
    Private SetEnabled As Boolean = True

    ''' <summary>
    ''' False until Load runs; until then the property setters only store values, and no picture or
    ''' Enabled change is applied.
    ''' </summary>
    Private FormLoadComplete As Boolean = False

    Private Sub PriviNixButtonMini_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The upper bound is enforced only here: a stored 30 becomes 22, but values set after Load
        ' reach the image lists unchanged.
        If Buttons > 22 Then Buttons = 22

        FormLoadComplete = True
        SetButtonImage()
    End Sub

    Public Property ButtonType As Integer
        Get
            Return Buttons
        End Get
        Set(value As Integer)
            Buttons = value
            SetButtonImage()
        End Set
    End Property

    ''' <summary>
    ''' Shares storage with ButtonType; setting TypeTerm stores 20, and a stored number that is not
    ''' an enum member is returned cast as it is.
    ''' </summary>
    Public Property ButtonType2 As ButonTypeText
        Get
            Return CType(Buttons, ButonTypeText)
        End Get
        Set(value As ButonTypeText)
            Buttons = CInt(value)
            SetButtonImage()
        End Set
    End Property

    Public Property ButtonEnabled As Boolean
        Get
            Return SetEnabled
        End Get
        Set(value As Boolean)
            SetEnabled = value
            SetButtonImage()
        End Set
    End Property

    ''' <summary>
    ''' Sets Enabled before the picture and takes the disabled picture from imgButtonsNo at the same
    ''' index, so every list must hold an image at each index used.
    ''' </summary>
    Private Sub SetButtonImage()
        If FormLoadComplete Then
            Me.Enabled = SetEnabled
            If SetEnabled Then
                Me.BackgroundImage = Me.imgButtons.Images.Item(Buttons)
            Else
                Me.BackgroundImage = Me.imgButtonsNo.Images.Item(Buttons)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The hidden button, the control surface and the focus button all go through ButtonClick, so
    ''' the same guards apply to each.
    ''' </summary>
    Private Sub btnHiddenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHiddenButton.Click
        Call ButtonClick(Me, e)
    End Sub

    Private Sub btnMiniButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Click
        Call ButtonClick(Me, e)
    End Sub
    Private Sub btnFocus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFocus.Click
        Call ButtonClick(Me, e)
    End Sub

    Private Sub ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' These guards match SetButtonImage's state: no Click is raised before Load or while
        ' ButtonEnabled is False.
        If Not FormLoadComplete Then Exit Sub
        If Not SetEnabled Then Exit Sub

        RaiseEvent Click(sender, e)
    End Sub

    Private Sub PriviNixButtonMini_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        If Not FormLoadComplete Then Exit Sub
        ' While disabled, the imgButtonsNo picture stays in place through every mouse event.
        If Not SetEnabled Then Exit Sub

        Me.BackgroundImage = Me.imgButtonsOver.Images.Item(Buttons)

    End Sub

    Private Sub PriviNixButtonMini_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        If Not FormLoadComplete Then Exit Sub
        If Not SetEnabled Then Exit Sub

        Me.BackgroundImage = Me.imgButtons.Images.Item(Buttons)

    End Sub

    Private Sub PriviNixButtonMini_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        If Not FormLoadComplete Then Exit Sub
        If Not SetEnabled Then Exit Sub

        Me.BackgroundImage = Me.imgButtonsClick.Images.Item(Buttons)

    End Sub

    Private Sub PriviNixButtonMini_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        If Not FormLoadComplete Then Exit Sub
        If Not SetEnabled Then Exit Sub

        ' Returns to the normal picture, not the hover one, even when the pointer is still over
        ' the control.
        Me.BackgroundImage = Me.imgButtons.Images.Item(Buttons)

    End Sub

    Private Sub btnHiddenButton_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHiddenButton.GotFocus
        ' btnFocus serves as the visible focus mark while the hidden button holds keyboard focus;
        ' clicking it also raises Click.
        btnFocus.Visible = True
    End Sub

    Private Sub btnHiddenButton_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHiddenButton.Leave
        btnFocus.Visible = False
    End Sub
End Class
