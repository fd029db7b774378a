''' <summary>
''' A text box that keeps a gray placeholder label over itself while empty, can limit typed keys to
''' digits and optional '.', '-' and '+', and can tint itself light yellow while focused. The
''' placeholder is a separate Label added to the parent's Controls, not to the box.
''' fnDefaultLabelCreate builds or re-lays it out on construction, parent change, resize, move,
''' alignment change and re-show. fnDefaultTextSetting decides whether it shows from the trimmed
''' text. Focus entry hides it and saves the back color into BackupBackColor, which OnLeave and
''' OnEnabledChanged restore. Enter raises evKeyEnter and, when fnSetEnterToTabTF is on, is turned
''' into a Tab.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(System.Windows.Forms.TextBox)), _
System.ComponentModel.DefaultEvent("evKeyEnter")> _
Public Class VistaBox
    Inherits System.Windows.Forms.TextBox

    ''' <summary>
    ''' Numeric mode: turns on the key filter in OnKeyPress, lets fnMoneyValue return a number, and
    ''' enables comma handling in fnSetMoneyValue, OnGotFocus and OnLeave when CommaSeparate is also
    ''' set.
    ''' </summary>
    Dim OnlyNumber As Boolean = False
    Dim CommaSeparate As Boolean = False
    Dim DecimalPoint As Boolean = False
    Dim Minus As Boolean = False
    Dim Plus As Boolean = False
    Dim Require As Boolean = False
    Dim blnEnterToTabTF As Boolean = False

    ''' <summary>
    ''' Placeholder text; while it is empty the label is never made visible, because
    ''' fnDefaultTextSetting requires a length above zero.
    ''' </summary>
    Dim strDefaultText As String = ""
    Private WithEvents lblDefaultText As System.Windows.Forms.Label
    Private WithEvents lblCrossText As System.Windows.Forms.Label

    ''' <summary>
    ''' Colors to restore after focus, disable or read-only changes; the BackColor and ForeColor
    ''' overrides refresh them on every outside assignment.
    ''' </summary>
    Dim BackupForeColor As System.Drawing.Color = SystemColors.WindowText
    Dim BackupBackColor As System.Drawing.Color = SystemColors.Window

    ''' <summary>
    ''' Gates both the yellow focus tint and the WhiteSmoke disabled tint, plus the comma
    ''' reformatting done on focus and leave.
    ''' </summary>
    Dim AutoBackColor As Boolean = True

    ''' <summary>
    ''' The label must exist before any override runs, since OnEnter, OnVisibleChanged and
    ''' OnEnabledChanged use lblDefaultText without a Nothing check.
    ''' </summary>
    Public Sub New()

        ' 이 호출은 Windows Form 디자이너에 필요합니다.
        InitializeComponent()

        ' InitializeComponent() 호출 뒤에 초기화 코드를 추가하세요.
        Call fnDefaultLabelCreate()

    End Sub
    Property fnSetEnterToTabTF() As Boolean
        Get
            Return blnEnterToTabTF
        End Get
        Set(ByVal Value As Boolean)
            blnEnterToTabTF = Value
        End Set
    End Property
    Property fnInputNumber() As Boolean
        Get
            Return OnlyNumber
        End Get
        Set(ByVal Value As Boolean)
            ' Turning numeric mode on disables the IME and caps input at 10 characters; turning it
            ' off sets 40 characters but leaves ImeMode as it was.
            If Value = True Then
                Me.ImeMode = System.Windows.Forms.ImeMode.Disable
                Me.MaxLength = 10
            Else
                Me.MaxLength = 40
            End If
            OnlyNumber = Value
        End Set
    End Property
    Property fnInputAutoComma() As Boolean
        Get
            Return CommaSeparate
        End Get
        Set(ByVal Value As Boolean)
            CommaSeparate = Value
        End Set
    End Property
    Property fnInputDecimalPoint() As Boolean
        Get
            Return DecimalPoint
        End Get
        Set(ByVal Value As Boolean)
            DecimalPoint = Value
        End Set
    End Property
    Property fnInputMinus() As Boolean
        Get
            Return Minus
        End Get
        Set(ByVal Value As Boolean)
            Minus = Value
        End Set
    End Property
    Property fnInputPlus() As Boolean
        Get
            Return Plus
        End Get
        Set(ByVal Value As Boolean)
            Plus = Value
        End Set
    End Property
    Property fnInputRequire() As Boolean
        Get
            Return Require
        End Get
        Set(ByVal Value As Boolean)
            Require = Value
        End Set
    End Property

    Property fnSetBackColorChange() As Boolean
        Get
            Return AutoBackColor
        End Get
        Set(ByVal Value As Boolean)
            AutoBackColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Gives 0 whenever numeric mode is off; otherwise the trimmed Text goes through
    ''' DF.fnFormatInteger.
    ''' </summary>
    ReadOnly Property fnMoneyValue() As Double
        Get
            If OnlyNumber = True Then
                Return DF.fnFormatInteger(Me.Text)
            Else
                Return 0
            End If
        End Get
    End Property

    ''' <summary>
    ''' With numeric and comma modes on, the decimal count comes from the part after the first '.'.
    ''' For example, "1234.5" splits into two parts, so DF.fnFormatComma gets 1, and "+" is prefixed
    ''' when Plus is set. Otherwise the value is stored as given, and the Text setter trims it.
    ''' </summary>
    WriteOnly Property fnSetMoneyValue() As String
        Set(ByVal Value As String)
            If OnlyNumber = True Then
                If CommaSeparate = True Then
                    If Value.Length = 0 Then
                        Me.Text = ""
                    ElseIf Value.Split(".").Length = 1 Then
                        Me.Text = IIf(Plus = True, "+", "") & DF.fnFormatComma(Value)
                    Else
                        Me.Text = IIf(Plus = True, "+", "") & DF.fnFormatComma(Value, Value.Split(".")(1).Length)
                    End If
                Else
                    Me.Text = Value
                End If
            Else
                Me.Text = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Reads MyBase.Text, so surrounding spaces are kept, and removes every comma; "1,234" gives
    ''' "1234".
    ''' </summary>
    ReadOnly Property fnMoneyValue2() As String
        Get
            Dim ReturnValue As String = MyBase.Text
            Try
                ReturnValue = ReturnValue.Replace(",", "")
                If ReturnValue.Length = 0 Then ReturnValue = ""
            Catch ex As Exception
                ReturnValue = ""
            End Try

            Return ReturnValue
        End Get
    End Property
    ''' <summary>
    ''' Trimming on both get and set means every Text.Length test in this class ignores surrounding
    ''' whitespace; each assignment also re-decides placeholder visibility.
    ''' </summary>
    Overrides Property Text() As String
        Get
            Return MyBase.Text.Trim
        End Get
        Set(ByVal Value As String)
            MyBase.Text = Value.Trim
            Call fnDefaultTextSetting()
        End Set
    End Property

    ''' <summary>
    ''' Recording the value here makes it the color that leave and re-enable restore. In design mode
    ''' the label is rebuilt so its back color follows.
    ''' </summary>
    Overrides Property BackColor() As System.Drawing.Color
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            MyBase.BackColor = Value
            BackupBackColor = Value
            If Me.DesignMode Then
                Call fnDefaultLabelCreate()
            End If
        End Set
    End Property
    Overrides Property ForeColor() As System.Drawing.Color
        Get
            Return MyBase.ForeColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            MyBase.ForeColor = Value
            BackupForeColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Pushes the new placeholder to the label at once and re-checks whether it should show.
    ''' </summary>
    Property fnTextDefault() As String
        Get
            Return strDefaultText
        End Get
        Set(ByVal Value As String)
            strDefaultText = Value
            Me.lblDefaultText.Text = strDefaultText
            Call fnDefaultTextSetting()
        End Set
    End Property

    ''' <summary>
    ''' The minimum is raised to at least 1, so empty text always fails; the maximum is checked only
    ''' when above 0. For example, ("Name", 2, 5) with "abcdef" has length 6 &gt; 5, so it shows the
    ''' "5자 이하" message, focuses the box and returns False. An empty strMessageBox suppresses the
    ''' message but still focuses and fails.
    ''' </summary>
    Function fnValidCheck(ByVal strMessageBox As String, Optional ByVal intMinLength As Integer = 0, Optional ByVal intMaxLength As Integer = 0) As Boolean

        If intMinLength < 1 Then
            intMinLength = 1
        End If

        If Me.Text.Length < intMinLength Then
            If strMessageBox.Length > 0 Then
                If intMinLength > 1 Then
                    DF.fnMessageBox(RaltaRix.DF.MessageType.MsgEtcExclamation, strMessageBox & " " & intMinLength & "자 이상 입력하여 주세요.", "확인")
                Else
                    DF.fnMessageBox(RaltaRix.DF.MessageType.MsgEtcExclamation, strMessageBox & " 입력하여 주세요.", "확인")
                End If
            End If
            Me.Focus()
            Return False
        End If

        If Me.Text.Length > intMaxLength And intMaxLength > 0 Then
            If strMessageBox.Length > 0 Then
                If intMaxLength > 0 Then
                    DF.fnMessageBox(RaltaRix.DF.MessageType.MsgEtcExclamation, strMessageBox & " " & intMaxLength & "자 이하로 입력하여 주세요.", "확인")
                Else
                    DF.fnMessageBox(RaltaRix.DF.MessageType.MsgEtcExclamation, strMessageBox & " 입력하여 주세요.", "확인")
                End If
            End If
            Me.Focus()
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Each layout-affecting override re-runs fnDefaultLabelCreate so the label keeps covering the
    ''' box.
    ''' </summary>
    Protected Overrides Sub OnParentChanged(ByVal e As System.EventArgs)
        MyBase.OnParentChanged(e)
        Call fnDefaultLabelCreate()
    End Sub
    ''' <summary>
    ''' Creates the label and attaches its Click handler only once, then on every call recopies
    ''' color, cursor, alignment and bounds from the box. Location is in parent coordinates, inset
    ''' by 2 pixels: a box at (10,20) sized 100x21 gives a label at (12,22) sized 96x17.
    ''' </summary>
    Private Sub fnDefaultLabelCreate()

        If Me.lblDefaultText Is Nothing Then
            Me.lblDefaultText = New System.Windows.Forms.Label
            Me.lblDefaultText.Name = "lblDefaultText"
            AddHandler Me.lblDefaultText.Click, AddressOf Me.lblClick
        End If

        With lblDefaultText
            .AutoSize = False
            .BackColor = Me.BackColor
            If Me.Enabled Then
                .ForeColor = Color.Gray
                .Cursor = Windows.Forms.Cursors.IBeam
            Else
                .ForeColor = Color.Gainsboro
                .Cursor = Windows.Forms.Cursors.Default
            End If
            Select Case Me.TextAlign
                Case HorizontalAlignment.Left
                    .TextAlign = ContentAlignment.MiddleLeft
                Case HorizontalAlignment.Center
                    .TextAlign = ContentAlignment.MiddleCenter
                Case HorizontalAlignment.Right
                    .TextAlign = ContentAlignment.MiddleRight
            End Select
            .Location = New Point(Me.Location.X + 2, Me.Location.Y + 2)
            .Size = New Size(Me.Size.Width - 4, Me.Size.Height - 4)
            .Text = strDefaultText
        End With

        ' BringToFront keeps the label above the text box in the parent's z-order. When the box
        ' has no parent, the label is taken off whatever parent it had.
        If Not Me.Parent Is Nothing Then
            Me.Parent.Controls.Add(Me.lblDefaultText)
            Me.lblDefaultText.BringToFront()
        ElseIf Not Me.lblDefaultText.Parent Is Nothing Then
            Me.lblDefaultText.Parent.Controls.Remove(Me.lblDefaultText)
        End If

        Call fnDefaultTextSetting()

    End Sub
    ''' <summary>
    ''' Clicking the gray placeholder hides it and moves focus into the box, so it acts like a click
    ''' on the box; nothing happens while disabled.
    ''' </summary>
    Private Sub lblClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.Enabled = True Then
            If sender.Equals(Me.lblDefaultText) Then
                Me.lblDefaultText.Visible = False
            ElseIf sender.Equals(Me.lblCrossText) Then
                Me.Text = ""
                Me.lblCrossText.Visible = False
            End If
            Me.Focus()
        End If
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        Call fnDefaultLabelCreate()
    End Sub

    Protected Overrides Sub OnTextAlignChanged(ByVal e As System.EventArgs)
        MyBase.OnTextAlignChanged(e)
        Call fnDefaultLabelCreate()
    End Sub

    Protected Overrides Sub OnMove(ByVal e As System.EventArgs)
        MyBase.OnMove(e)
        Call fnDefaultLabelCreate()
    End Sub

    Private Sub fnCrossLabelCreate()

    End Sub


    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
        MyBase.OnTextChanged(e)
    End Sub

#Region "이벤트"

#Region "키 관련 이벤트"
    ''' <summary>
    ''' Enter raises evKeyEnter in every mode, and key char 1 (Ctrl+A) selects all. In numeric mode,
    ''' backspace, 127 and 3, 22, 24 (Ctrl+C, Ctrl+V, Ctrl+X) fall through unchanged. Digits pass,
    ''' and '.', '-' and '+' pass only when their flag is on; every other key is swallowed. Each
    ''' character is judged alone, not by its position or how often it occurs.
    ''' </summary>
    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        MyBase.OnKeyPress(e)
        If e.KeyChar = ChrW(13) Then
            RaiseEvent evKeyEnter(Me, e)
        End If
        If Asc(e.KeyChar) = 1 Then Me.SelectAll()
        If OnlyNumber = True Then
            If e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = ChrW(127) Or Asc(e.KeyChar) = 3 Or Asc(e.KeyChar) = 22 Or Asc(e.KeyChar) = 24 Then
            ElseIf Char.IsDigit(e.KeyChar) Then
                e.Handled = False
            ElseIf e.KeyChar = "." Then
                If DecimalPoint Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            ElseIf e.KeyChar = "-" Then
                If Minus Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            ElseIf e.KeyChar = "+" Then
                If Plus Then
                    e.Handled = False
                Else
                    e.Handled = True
                End If
            Else
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Declared as the control's default event in the class attribute.
    ''' </summary>
    Event evKeyEnter(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Runs only when the box does not accept returns itself; Enter is marked handled and a Tab
    ''' keystroke is sent so focus moves on. Any exception from SendKeys is swallowed.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)
        Try
            If blnEnterToTabTF = True And Me.AcceptsReturn = False Then
                If e.KeyData = Keys.Enter Then
                    e.Handled = True
                    SendKeys.Send("{TAB}")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region
#Region "포커스 관련 이벤트"
    ''' <summary>
    ''' The color is captured before tinting because assigning Me.BackColor goes through the
    ''' override, which would store LightYellow as the backup. It is reassigned right after. Comma
    ''' text is then passed through DF.fnFormatInteger, and everything is selected last.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)     'ControlGotFocus ( 컨트롤이 포커스를 얻었을때 발생하는 이벤트 
        MyBase.OnGotFocus(e)
        fnDefaultTextStartInput()
        Dim intbc As System.Drawing.Color = Me.BackColor

        If AutoBackColor Then
            Me.BackColor = Color.LightYellow
            BackupBackColor = intbc

            If OnlyNumber And CommaSeparate Then
                If Me.Text.Length > 0 Then
                    Me.Text = DF.fnFormatInteger(Me.Text)
                End If
            End If
        End If

        Me.SelectAll()

    End Sub
    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)        'ControlEnter ( Tab키로 포커스가 설정될때 발생 )
        MyBase.OnEnter(e)
        Me.lblDefaultText.Visible = False
    End Sub
    ''' <summary>
    ''' Placeholder visibility is re-checked first, then the saved color is restored. Numeric comma
    ''' text goes back through DF.fnFormatComma with its full length as the second argument.
    ''' </summary>
    Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)        'LostFocus ( 컨트롤이 포커스를 잃었을때 발생
        MyBase.OnLeave(e)
        fnDefaultTextSetting()

        If AutoBackColor Then
            Me.BackColor = BackupBackColor

            If OnlyNumber And CommaSeparate Then
                If Me.Text.Length > 0 Then
                    Me.Text = DF.fnFormatComma(Me.Text, Me.Text.Length)
                End If
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The label sits on the parent, so hiding the box does not hide it and it is hidden here
    ''' explicitly. Showing the box again re-lays it out.
    ''' </summary>
    Protected Overrides Sub OnVisibleChanged(ByVal e As System.EventArgs)
        MyBase.OnVisibleChanged(e)

        If Me.Visible = False Then
            Me.lblDefaultText.Visible = Me.Visible
        Else
            Call fnDefaultLabelCreate()
        End If
    End Sub

    ''' <summary>
    ''' When disabling, MyBase.BackColor is used so the saved color is not overwritten with
    ''' WhiteSmoke. When re-enabling, the override restores it. The base call comes last, so
    ''' handlers see the new colors.
    ''' </summary>
    Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
        If AutoBackColor Then
            If Me.Enabled = True Then
                Me.BackColor = BackupBackColor
                Me.lblDefaultText.Cursor = Windows.Forms.Cursors.IBeam
            Else
                BackupBackColor = Me.BackColor
                MyBase.BackColor = Color.WhiteSmoke
                Me.lblDefaultText.Cursor = Windows.Forms.Cursors.Default
            End If
        End If
        MyBase.OnEnabledChanged(e)
    End Sub

    ''' <summary>
    ''' Read-only forces black text through MyBase, keeping the user's color in BackupForeColor, and
    ''' clearing read-only restores it.
    ''' </summary>
    Protected Overrides Sub OnReadOnlyChanged(ByVal e As System.EventArgs)
        If Me.ReadOnly Then
            BackupForeColor = Me.ForeColor
            MyBase.ForeColor = Color.Black
        Else
            Me.ForeColor = BackupForeColor
        End If
        MyBase.OnReadOnlyChanged(e)
    End Sub

#Region "마우스 이벤트"
    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        MyBase.OnMouseEnter(e)
        fnCrossButtonStartInput()
    End Sub
#End Region

#End Region

    Private Sub fnDefaultTextStartInput()
        If Me.Enabled = True Then
            lblDefaultText.Visible = False
        Else
        End If
    End Sub
    ''' <summary>
    ''' The placeholder shows only for empty trimmed text with non-empty placeholder text, and then
    ''' follows the box's own Visible. In design mode the label stays hidden and the placeholder is
    ''' painted in gray straight onto the client area.
    ''' </summary>
    Private Sub fnDefaultTextSetting()
        If Me.Text.Length = 0 And strDefaultText.Length > 0 Then
            lblDefaultText.Visible = Me.Visible
        Else
            lblDefaultText.Visible = False
        End If
        If Me.DesignMode Then
            lblDefaultText.Visible = False

            Dim rc As Rectangle = Me.ClientRectangle
            Dim g As System.Drawing.Graphics = Me.CreateGraphics()
            g.DrawString(strDefaultText, Me.Font, System.Drawing.Brushes.Gray, rc)
            g.Dispose()
        End If
    End Sub
    Private Sub fnCrossButtonStartInput()

    End Sub
End Class
