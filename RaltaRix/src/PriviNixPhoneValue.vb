' Wraps the txtPhone text box as a phone-number input. Values assigned through Text or fnSetNumber
' are kept raw in strPhone and shown through DF.fnFormatPhoneNumber, while reading Text returns
' the box's contents with hyphens removed. KeyPress limits typing to digits, hyphens and editing
' keys, and the box is reformatted when left. fnValidInput checks the digit count, and the prefix
' only for the Mobile type. Enter raises evKeyEnter and can also be turned into a Tab.
Imports System.Windows.Forms

<System.ComponentModel.DefaultEvent("evKeyEnter")> _
Public Class PriviNixPhoneValue
    Inherits UserControl

    Public Enum InputType
        Mobile = 1
        Telephone = 2
        All = 3
    End Enum

    Public Event evKeyEnter(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' When true, and the box does not accept returns, txtPhone_KeyDown turns Enter into a Tab
    ''' keystroke.
    ''' </summary>
    Dim blnEnterToTabTF As Boolean = False
    Dim enCurrType As InputType = InputType.All
    ''' <summary>
    ''' Only updated by the fnSetNumber setter, so after the user edits the box it can differ from
    ''' Text.
    ''' </summary>
    Dim strPhone As String = ""
    Dim blnHideMid As Boolean = False

    Public Property fnSetEnterToTabTF() As Boolean
        Get
            Return blnEnterToTabTF
        End Get
        Set(ByVal Value As Boolean)
            blnEnterToTabTF = Value
        End Set
    End Property
    Public Overrides Property Text() As String
        Get
            ' Reads the box, not strPhone, so user edits are included.
            Return fnGetOnlyNumber
        End Get
        Set(ByVal value As String)
            fnSetNumber = value

        End Set
    End Property
    Public Property fnSetNumber() As String
        Get
            Return strPhone
        End Get
        Set(ByVal value As String)
            strPhone = value
            ' A read-only box is formatted with the second argument True, an editable one with
            ' False.
            If txtPhone.ReadOnly Then
                txtPhone.Text = DF.fnFormatPhoneNumber(value, True, False)
            Else
                txtPhone.Text = DF.fnFormatPhoneNumber(value, False, False)
            End If
        End Set
    End Property

    Public ReadOnly Property fnGetOnlyNumber() As String
        Get
            ' Only hyphens are removed; any other character left in the box stays in the result.
            Return txtPhone.Text.Replace("-", "")
        End Get
    End Property

    Public ReadOnly Property fnGetNumberWithSymbol() As String
        Get
            Return DF.fnFormatPhoneNumber(txtPhone.Text, False, False)
        End Get
    End Property

    Public Property fnReadOnly() As Boolean
        Get
            Return txtPhone.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            txtPhone.ReadOnly = value
        End Set
    End Property

    Public Property fnNumberType() As PriviNixPhoneValue.InputType
        Get
            Return enCurrType
        End Get
        Set(ByVal enValue As PriviNixPhoneValue.InputType)
            enCurrType = enValue
        End Set
    End Property

    Public Property fnBackColor() As System.Drawing.Color
        Get
            Return txtPhone.BackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            txtPhone.BackColor = value
        End Set
    End Property

    Public Function fnValidCheck(ByVal strName As String) As Boolean
        Return fnValidInput(strName)
    End Function

    Public Function fnValidInput(ByVal strName As String) As Boolean
        ' The result starts as True; each failed check shows a message box, focuses txtPhone, sets
        ' False and exits at once.
        fnValidInput = True

        ' Fewer than 8 digits fails for every type, which also guarantees the Substring calls
        ' below have enough characters.
        If Me.fnGetOnlyNumber.Length < 8 Then
            fnValidInput = False
            MsgBox(strName + " 입력하여 주세요.", MsgBoxStyle.Exclamation, "확인")
            txtPhone.Focus()
            fnValidInput = False
            Exit Function
        End If

        ' For Mobile, "0101234567" passes (prefix 010, 10 digits), while "0121234567" fails the
        ' prefix list. Telephone and All get only the length check above.
        If Me.enCurrType = InputType.Mobile Then
            If Not Me.fnGetOnlyNumber.Substring(0, 2) = "01" Then
                fnValidInput = False
                MsgBox(strName + "를 확인하세요.", MsgBoxStyle.Exclamation, "확인")
                txtPhone.Focus()
                fnValidInput = False
                Exit Function
            End If

            Dim strTemp As String = Me.fnGetOnlyNumber.Substring(0, 3)

            Select Case strTemp
                Case "010", "011", "016", "017", "018", "019"
                Case Else
                    fnValidInput = False
                    MsgBox(strName + "를 확인하세요.", MsgBoxStyle.Exclamation, "확인")
                    txtPhone.Focus()
                    fnValidInput = False
                    Exit Function
            End Select

            Select Case Me.fnGetOnlyNumber.Length
                Case 10, 11
                Case Else
                    fnValidInput = False
                    MsgBox(strName + "를 확인하세요.", MsgBoxStyle.Exclamation, "확인")
                    txtPhone.Focus()
                    fnValidInput = False
                    Exit Function
            End Select
        End If

    End Function

    Private Sub txtPhone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhone.GotFocus
        ' A short value is not selected; the caret is placed at its end.
        If txtPhone.Text.Length < 7 Then
            txtPhone.Select(txtPhone.TextLength, 0)
        End If

    End Sub

    Private Sub txtPhone_Leave(ByVal sender As Object, _
                               ByVal e As System.EventArgs) Handles txtPhone.Leave

        ' Reformats what was typed on leaving; strPhone is not updated.
        txtPhone.Text = DF.fnFormatPhoneNumber(txtPhone.Text, False, False)

    End Sub


    Private Sub txtPhone_KeyDown(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPhone.KeyDown

        ' SendKeys moves focus as a Tab would, and Handled marks the Enter key as dealt with in
        ' KeyDown.
        If blnEnterToTabTF And Not txtPhone.AcceptsReturn Then
            If e.KeyData = Keys.Enter Then
                SendKeys.Send("{TAB}")
                e.Handled = True
            End If
        End If

    End Sub

    Private Sub txtPhone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPhone.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            RaiseEvent evKeyEnter(Me, e)
        End If

        ' Character 3 comes from Ctrl+C; with nothing selected the whole text is copied.
        If Asc(e.KeyChar) = 3 Then
            If txtPhone.SelectedText.Length = 0 Then
                Clipboard.SetDataObject(txtPhone.Text)
            End If
        End If

        If Asc(e.KeyChar) = 1 Then 'ctrl + A
        End If

        ' The empty branch leaves Handled unset, so Backspace, 127, Ctrl+C and Ctrl+V (22) pass
        ' through. Digits and hyphens are also allowed, and every other character is blocked.
        If e.KeyChar = ControlChars.Back Or e.KeyChar = ChrW(127) _
           Or Asc(e.KeyChar) = 3 Or Asc(e.KeyChar) = 22 Then

        ElseIf Char.IsDigit(e.KeyChar) Then
            e.Handled = False

        ElseIf CStr(e.KeyChar) = "-" Then
            e.Handled = False
        Else
            e.Handled = True
        End If

    End Sub

End Class
