' A text box for phone numbers that keeps the number the user or caller supplied in strPhone,
' apart from what is displayed. The Text setter stores the raw value and shows the string DF
' returns for it, while OnTextChanged copies typed text back into strPhone unless the bnlUpdateTF
' flag marks a programmatic update. Focus handlers swap in a highlight colour and, with
' fnSetHideMidTF on, clear the box on entry and redisplay the stored number on leave. Key handlers
' limit typed input to digits and hyphens, raise evKeyEnter on Enter and can turn Enter into Tab,
' and fnValidCheck checks the stored digits.
Imports System.ComponentModel
''' <summary>
''' DefaultEvent makes evKeyEnter the event the designer wires up when the control is
''' double-clicked.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(TextBox)), DefaultEvent("evKeyEnter")> _
Public Class VistaPhone

    Dim blnEnterToTabTF As Boolean = False
    Dim BackupForeColor As Color = SystemColors.WindowText
    ''' <summary>
    ''' Colour restored when focus leaves or the control is re-enabled; the BackColor setter,
    ''' OnGotFocus and OnEnabledChanged all overwrite it.
    ''' </summary>
    Dim BackupBackColor As Color = SystemColors.Window
    Dim AutoBackColor As Boolean = True
    Dim blnHideMid As Boolean = False
    ''' <summary>
    ''' Raw number as last set or typed; it can differ from MyBase.Text, which holds DF's display
    ''' form.
    ''' </summary>
    Dim strPhone As String = ""
    ''' <summary>
    ''' While True, OnTextChanged neither updates strPhone nor raises TextChanged, so programmatic
    ''' display changes don't replace the raw number.
    ''' </summary>
    Dim bnlUpdateTF As Boolean = False
    Dim enCurrType As InputType = InputType.All
    Enum InputType
        Mobile = 1
        Telephone = 2
        All = 3
    End Enum
    Public Property fnSetHideMidTF() As Boolean
        Get
            Return blnHideMid
        End Get
        Set(ByVal Value As Boolean)
            blnHideMid = Value
        End Set
    End Property
    Public Property fnSetEnterToTabTF() As Boolean
        Get
            Return blnEnterToTabTF
        End Get
        Set(ByVal Value As Boolean)
            blnEnterToTabTF = Value
        End Set
    End Property
    Public Property fnSetBackColorChange() As Boolean
        Get
            Return AutoBackColor
        End Get
        Set(ByVal Value As Boolean)
            AutoBackColor = Value
        End Set
    End Property
    Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal Value As String)
            ' Stores the untrimmed value; only the displayed copy is trimmed and passed through DF
            ' with the hide flag.
            strPhone = Value
            bnlUpdateTF = True
            MyBase.Text = DF.fnFormatPhoneNumber(Value.Trim, False, blnHideMid)
            bnlUpdateTF = False
        End Set
    End Property
    Public Overrides Property BackColor() As System.Drawing.Color
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal Value As Color)
            MyBase.BackColor = Value
            BackupBackColor = Value
        End Set
    End Property
    Public Overrides Property ForeColor() As Color
        Get
            Return MyBase.ForeColor
        End Get
        Set(ByVal Value As Color)
            MyBase.ForeColor = Value
            BackupForeColor = Value
        End Set
    End Property
    Public Property fnNumberType() As InputType
        Get
            Return enCurrType
        End Get
        Set(ByVal Value As InputType)
            enCurrType = Value
        End Set
    End Property
    Public ReadOnly Property fnGetOnlyNumber() As String 'Symbol제외
        Get
            Return DF.fnGetNumber(strPhone, True)
        End Get
    End Property
    Public ReadOnly Property fnGetNumberWithSymbol() As String 'Symbol포함
        Get
            ' Unlike the Text setter, always passes False as the hide flag, so the result does not
            ' depend on fnSetHideMidTF.
            Dim strTemp As String = DF.fnFormatPhoneNumber(strPhone, False, False)
            Return strTemp
        End Get
    End Property
    Public Function fnValidCheck(ByVal strName As String) As Boolean
        Dim blnTF As Boolean = True 
        ' Any type needs at least 8 digits; shorter input shows a message, refocuses the box and
        ' fails.
        If Me.fnGetOnlyNumber.Length < 8 Then
            blnTF = False
            MsgBox(strName & " 입력하여 주세요.", MsgBoxStyle.Exclamation, "확인")
            Me.Focus()
            Return False
        End If
        ' Only Mobile gets prefix and length rules; Telephone and All pass once the 8-digit
        ' minimum is met.
        If enCurrType = InputType.Mobile Then
            If Me.fnGetOnlyNumber.Substring(0, 2) <> "01" Then
                blnTF = False
                MsgBox(strName & " 확인하세요.", MsgBoxStyle.Exclamation, "확인")
                Me.Focus()
                Return False
            End If
            ' Substring(0, 3) is reached only with 8 or more digits, so it cannot run past the
            ' end.
            Dim strFront As String = Me.fnGetOnlyNumber.Substring(0, 3)
            Select Case strFront
                Case "010", "011", "016", "017", "018", "019"
                Case Else
                    blnTF = False
                    MsgBox(strName & " 확인하세요.", MsgBoxStyle.Exclamation, "확인")
                    Me.Focus()
                    Return False
            End Select
            ' For example, 0101234567 (10 digits, prefix 010) passes, while 012345678 fails the
            ' "01" prefix list above.
            Select Case Me.fnGetOnlyNumber.Length
                Case 10, 11
                Case Else
                    blnTF = False
                    MsgBox(strName & " 확인하세요.", MsgBoxStyle.Exclamation, "확인")
                    Me.Focus()
                    Return False
            End Select
        End If
        Return blnTF
    End Function

    ' 숫자만 입력 가능
    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        MyBase.OnKeyPress(e)
        'Return키가 눌렸을 경우 Event 발생.
        If e.KeyChar = Chr(Keys.Enter) Then
            RaiseEvent evKeyEnter(Me, e)
        End If
        ' After SelectAll, character 1 is not a digit, so the filter below still marks it handled.
        If Asc(e.KeyChar) = 1 Then '^A -> 전체선택
            Me.SelectAll()
        End If
        ' Backspace, Delete (127) and Ctrl+C, Ctrl+V, Ctrl+X (3, 22, 24) leave before the filter,
        ' so they are never marked handled.
        If e.KeyChar = CType(ChrW(Keys.Back), Char) _
        Or e.KeyChar = CType(ChrW(127), Char) _
        Or Asc(e.KeyChar) = 3 Or Asc(e.KeyChar) = 22 Or Asc(e.KeyChar) = 24 Then
            '복사, 붙여넣기, 삭제는 허용
            Exit Sub
        End If

        Dim strTemp As String
        ' Enter also falls through here and is marked handled after evKeyEnter has fired.
        If Char.IsDigit(e.KeyChar) Then
            e.Handled = False ' 숫자 일 경우
        Else
            strTemp = e.KeyChar
            If strTemp = "-" Then
                e.Handled = False
            Else
                e.Handled = True ' 사용자 입력 무시
            End If
        End If
    End Sub
    ' Enter키를 Tab키로 대신 전달
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        ' Skipped when AcceptsReturn is set, so a multiline box keeps Enter as a line break; the
        ' base handler runs first, so KeyDown subscribers still see Enter.
        If (blnEnterToTabTF And Not MyBase.AcceptsReturn) Then
            If e.KeyData = Keys.Enter Then
                SendKeys.Send("{TAB}")
                e.Handled = True
            End If
        End If
    End Sub
    'Text 변경시 번호 저장
    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
        If bnlUpdateTF = True Then
            Exit Sub
        End If
        ' Typed text is stored as displayed, hyphens included.
        strPhone = MyBase.Text
        MyBase.OnTextChanged(e)
    End Sub
    ' 포커스를 얻었을때 색깔 변경.
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        MyBase.OnGotFocus(e)
        Dim strTemp As String
        Dim clTemp As Color = MyBase.BackColor
        If AutoBackColor = True Then
            MyBase.BackColor = Color.LightYellow
            ' Saves the colour from before the highlight so OnLeave can restore it.
            BackupBackColor = clTemp
        End If
        If blnHideMid = True Then
            bnlUpdateTF = True
            strTemp = strPhone
            ' Setting Text clears strPhone through the setter, so the saved copy is put back; the
            ' field then keeps the number while the box shows empty.
            Me.Text = ""
            strPhone = strTemp
            bnlUpdateTF = False
        Else
            MyBase.SelectAll()
        End If
    End Sub
    ' 포커스를 잃었을때 색깔 변경.
    Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)
        MyBase.OnLeave(e)
        If AutoBackColor = True Then
            MyBase.BackColor = BackupBackColor
        End If
        bnlUpdateTF = True
        ' Redisplays the stored number through the Text setter on leaving.
        Me.Text = strPhone
        bnlUpdateTF = False
    End Sub
    ' Enabled가 변경되면 색깔 변경.
    Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
        If AutoBackColor = True Then
            If Enabled = True Then
                MyBase.BackColor = BackupBackColor

            Else
                ' Saves the current colour so re-enabling restores it rather than WhiteSmoke.
                BackupBackColor = MyBase.BackColor
                MyBase.BackColor = Color.WhiteSmoke
            End If
        End If
        MyBase.OnEnabledChanged(e)
    End Sub
    'ReadOnly 변경시 색깔 변경.
    Protected Overrides Sub OnReadOnlyChanged(ByVal e As System.EventArgs)
        ' Runs even when AutoBackColor is off; read-only text is forced to black and the previous
        ' colour is restored when editing is allowed again.
        If MyBase.ReadOnly Then
            BackupForeColor = MyBase.ForeColor
            MyBase.ForeColor = Color.Black
        Else
            MyBase.ForeColor = BackupForeColor
        End If
        MyBase.OnReadOnlyChanged(e)
    End Sub
    Public Event evKeyEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
End Class
