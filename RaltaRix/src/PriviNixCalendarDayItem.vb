' Shows one calendar entry as an image beside a name label, cutting the name with an ellipsis when
' it would not fit. Double-clicks are reported with the entry's stored category string and index.
' Values given to the constructor wait in fields until Load applies the image index, writes the
' name and docks the control to the top. Later label resizes write the name again.
Imports System.Windows.Forms


''' <summary>
''' 控件描述: Calendar控件每日的item项
''' </summary>
<System.ComponentModel.DefaultEvent("evItemDoubleClick")> _
Public Class PriviNixCalendarDayItem

    Dim strItemDiv As String = ""
    Dim intItemIdx As Integer = 0
    Dim intItemImage As Integer = 0
    Dim strItemName As String = ""
    Dim clrItemColor As Color = Color.Black


    Private Sub ucCalendarCellItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblItemImage.ImageIndex = intItemImage
        SetItemName()

        Me.Dock = DockStyle.Top
    End Sub

    Private Sub lblItemName_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblItemName.SizeChanged
        SetItemName()
    End Sub

    Private Sub SetItemName()
        ' Any failure is discarded and the label keeps its previous text and colour.
        Try

            Dim intByteCount As Integer = 0
            Dim intWordCount As Integer = 0
            Dim strWords As String = ""

            ' Estimates the width at 6 pixels per byte in the system default encoding, padded for
            ' the five leading spaces. A 10-byte name gives (10+5)*6+5 = 95.
            intByteCount = ((System.Text.Encoding.Default.GetByteCount(strItemName) + 5) * 6) + 5

            If intByteCount > lblItemName.Width Then  '字节长度大于大于文本布局宽度才进行截断处理
                ' Bytes to keep. A label 80 wide gives Floor(80/6) - 7 = 6, and every width below
                ' 54 clamps to 2.
                intWordCount = Math.Floor((lblItemName.Width / 6)) - 7
                If intWordCount < 2 Then intWordCount = 2    '保证最少有两个文字，过滤最小显示文本宽度可能出现有一个字节导致乱码
                Dim bytItemName As Byte() = System.Text.Encoding.Default.GetBytes(strItemName)
                strWords = System.Text.Encoding.Default.GetString(bytItemName, 0, Math.Min(intWordCount, bytItemName.Length))
                ' Cutting inside a multi-byte character decodes it as '?', and this drops it,
                ' along with any real trailing '?'.
                strWords = strWords.TrimEnd("?"c)
                lblItemName.Text = "     " & strWords & "…"
            Else
                lblItemName.Text = "     " & strItemName
            End If
            lblItemName.ForeColor = clrItemColor

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' 设置Item的所有者
    ''' </summary>
    Public Property fnPopMenuCellitem() As ContextMenuStrip
        Set(ByVal value As ContextMenuStrip)
            Me.ContextMenuStrip = value
        End Set
        Get
            Return Me.ContextMenuStrip
        End Get
    End Property

    ''' <summary>
    ''' 设置Item的ImageList
    ''' </summary>
    Public WriteOnly Property fnSetImageList() As ImageList
        Set(ByVal value As ImageList)
            lblItemImage.ImageList = value
        End Set
    End Property

    ''' <summary>
    ''' 设置ToolTip
    ''' </summary>
    Public WriteOnly Property fnSetToolTip() As String
        Set(ByVal value As String)
            ToolTip1.SetToolTip(lblItemName, value)
        End Set
    End Property

    Private Sub lblItemName_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblItemName.MouseEnter
        lblItemName.ForeColor = Color.White
        lblItemName.BackColor = Color.FromKnownColor(KnownColor.Highlight)
        ' Hovering moves focus to the parent control, so the item must already sit inside one.
        Me.Parent.Focus()
    End Sub

    Private Sub lblItemName_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblItemName.MouseLeave
        lblItemName.ForeColor = clrItemColor
        lblItemName.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Carries the category string and index given at construction. With the parameterless
    ''' constructor they are empty and 0.
    ''' </summary>
    Public Event evItemDoubleClick(ByVal sender As Object, ByVal ItemDiv As String, ByVal ItemIdx As Integer)
    Private Sub lblItemName_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblItemName.DoubleClick
        RaiseEvent evItemDoubleClick(Me, strItemDiv, intItemIdx)
    End Sub


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByVal InItemDiv As String, ByVal InIdx As Integer, ByVal InItemImage As Integer, ByVal InItemName As String, ByVal InItemColor As Color)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        strItemDiv = InItemDiv
        ' These values are only stored here. Load shows the image index and name, and the image
        ' appears only once an ImageList is set.
        intItemIdx = InIdx
        intItemImage = InItemImage
        strItemName = InItemName
        clrItemColor = InItemColor

    End Sub

End Class
