' A user control for editing an email address in two parts: a text box for the part before "@",
' and a domain part that is either picked from a combo of preset domains or typed into txtEmail3.
' The combo's selection handler copies the chosen domain into txtEmail3, or shows txtEmail3 for
' typing when the "-" item is picked. Because of that, txtEmail3 alone holds the domain part that
' is read back. The Set/fnSet property pairs and Text all route to the same getters and setters.
' The combo is filled once, on Load or on the first domain assignment, whichever comes first.
Option Explicit On

Public Class PriviNixEmailValue
    ''' <summary>
    ''' Filled by SetUserEmail just before each read of SetEmailAddress, so it is only a scratch
    ''' value.
    ''' </summary>
    Private UserEmail As String = ""

    ''' <summary>
    ''' Becomes True once the combo list is built; it stops a rebuild and keeps the selection
    ''' handler idle while items are added.
    ''' </summary>
    Private ControlLoadCompleteTF As Boolean = False

    Private blnEnterToTabTF As Boolean = False

    ''' <summary>
    ''' Cleared while SetMailServer selects combo items in code, so the selection handler does not
    ''' move focus to txtEmail3.
    ''' </summary>
    Private blnSetFocusTF As Boolean = True

    Public Property fnSetEnterToTabTF As Boolean
        Get
            Return blnEnterToTabTF
        End Get
        Set(ByVal value As Boolean)
            blnEnterToTabTF = value
            ' The combo does not get this setting; its Enter key is handled in cboEmail2_KeyDown
            ' using this field.
            txtEmail1.fnSetEnterToTabTF = blnEnterToTabTF
            txtEmail3.fnSetEnterToTabTF = blnEnterToTabTF
        End Set
    End Property
    ''' <summary>
    ''' @앞 문자열
    ''' </summary>
    Public Property SetUserID As String
        Get
            Return txtEmail1.Text
        End Get
        Set(ByVal value As String)
            txtEmail1.Text = value
        End Set
    End Property
    ''' <summary>
    ''' @앞 문자열
    ''' </summary>
    Public Property fnSetUserID As String
        Get
            Return SetUserID
        End Get
        Set(ByVal value As String)
            SetUserID = value
        End Set
    End Property
    ''' <summary>
    ''' @뒤 문자열
    ''' </summary>
    Public Property SetMailServer As String
        Get
            Return txtEmail3.Text
        End Get
        Set(ByVal value As String)
            ' A domain can be assigned before Load runs, so the combo is filled here first so
            ' there are items to select.
            If ControlLoadCompleteTF = False Then
                UpdateComboMailPortal()
            End If

            txtEmail3.Text = ""
            cboEmail2.Visible = True
            txtEmail3.Visible = False

            If value.Length > 0 Then
                DF.fnSetComboIdx(cboEmail2, value.ToLower, 0)

                blnSetFocusTF = False

                ' If the combo ends at index 0 or below (the placeholder or nothing), the value is
                ' treated as a custom domain: the "-" item is chosen and the lowercased value is
                ' then written to txtEmail3.
                If cboEmail2.SelectedIndex <= 0 Then
                    DF.fnSetComboIdx(cboEmail2, "-", 0)
                    txtEmail3.Text = value.ToLower
                End If

                blnSetFocusTF = True

            Else
                DF.fnSetComboIdx(cboEmail2, "", 0)
            End If
        End Set
    End Property
    ''' <summary>
    ''' @뒤 문자열
    ''' </summary>
    Public Property fnSetMailServer As String
        Get
            Return SetMailServer
        End Get
        Set(ByVal value As String)
            SetMailServer = value
        End Set
    End Property
    ''' <summary>
    ''' 이메일 주소 반환
    ''' </summary>
    Public Property SetEmailAddress As String
        Get
            ' The address is rebuilt from the text boxes on every read, so it always reflects
            ' current input.
            SetUserEmail()
            Return UserEmail
        End Get
        Set(ByVal value As String)
            If value.Split("@").Length = 2 Then
                Me.fnSetUserID = value.Split("@")(0)
                Me.fnSetMailServer = value.Split("@")(1)
            Else
                SetUserID = value
                fnSetMailServer = ""
            End If
        End Set
    End Property
    ''' <summary>
    ''' 이메일 주소 반환
    ''' </summary>
    Public Property fnSetEmailAddress As String
        Get
            Return SetEmailAddress
        End Get
        Set(ByVal value As String)
            SetEmailAddress = value
        End Set
    End Property

    Public Overrides Property Text As String
        Get
            Return SetEmailAddress
        End Get
        Set(ByVal value As String)
            SetEmailAddress = value
        End Set
    End Property

    Public Function fnValidCheck() As Boolean
        Return fnValidInput()
    End Function

    ''' <summary>
    ''' 문자열이 입력되었는지 점검; OK: True, 입력되지 않다면; False
    ''' </summary>
    Public Function fnValidInput() As Boolean
        Dim blnOkTF As Boolean = True

        ' The checks run in order and the second is skipped once the first fails, so at most one
        ' message is shown.
        If fnSetUserID.Length = 0 Then
            blnOkTF = False
            MsgBox("Email주소를 입력하여 주세요.", MsgBoxStyle.Exclamation, "확인")
            txtEmail1.Focus()
            blnOkTF = False
        End If

        If blnOkTF = True And fnSetMailServer.Length = 0 Then
            blnOkTF = False
            MsgBox("Email주소를 입력하여 주세요.", MsgBoxStyle.Exclamation, "확인")
            ' Focus goes to whichever domain control is currently visible.
            If txtEmail3.Visible Then txtEmail3.Focus() Else cboEmail2.Focus()
            blnOkTF = False
        End If

        Return blnOkTF
    End Function

    Private Sub privinixEmailValue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        txtEmail1.Font = Me.Font
        txtEmail3.Font = Me.Font

        cboEmail2.Font = Me.Font

        UpdateComboMailPortal()
    End Sub

    Private Sub UpdateComboMailPortal()
        If ControlLoadCompleteTF = True Then Exit Sub

        Try
            cboEmail2.BeginUpdate()
            cboEmail2.Items.Clear()

            ' The first item is a placeholder with an empty value; the last item carries "-",
            ' which the selection handler treats as free entry.
            cboEmail2.Items.Add(New MyCode("메일선택", ""))
            cboEmail2.Items.Add(New MyCode("네이버", "naver.com"))
            cboEmail2.Items.Add(New MyCode("다음", "daum.net"))
            cboEmail2.Items.Add(New MyCode("G메일", "gmail.com"))
            cboEmail2.Items.Add(New MyCode("야후", "yahoo.co.kr"))
            cboEmail2.Items.Add(New MyCode("파란", "paran.com"))
            cboEmail2.Items.Add(New MyCode("엠팔", "empal.com"))
            cboEmail2.Items.Add(New MyCode("드림위즈", "dreamwiz.com"))
            cboEmail2.Items.Add(New MyCode("프리챌", "freechal.com"))
            cboEmail2.Items.Add(New MyCode("핫메일", "hotmail.com"))
            cboEmail2.Items.Add(New MyCode("네이트", "nate.com"))
            cboEmail2.Items.Add(New MyCode("직접입력", "-"))

        Catch ex As Exception

        Finally
            cboEmail2.EndUpdate()
        End Try

        ' This selection happens before the flag is set, so the selection handler ignores it.
        If cboEmail2.Items.Count > 0 Then cboEmail2.SelectedIndex = 0

        ControlLoadCompleteTF = True
    End Sub

    Private Sub cboEmail2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEmail2.SelectedIndexChanged
        If ControlLoadCompleteTF = False Then Exit Sub

        ' On "-", txtEmail3 is shown over the hidden combo for typing; otherwise txtEmail3 is
        ' hidden and set to the string DF.fnComboData returns for the selection.
        If DF.fnComboData(cboEmail2, 0) = "-" Then
            txtEmail3.Visible = True
            txtEmail3.BringToFront()
            txtEmail3.SelectAll()
            cboEmail2.Visible = False

            If blnSetFocusTF = True Then
                txtEmail3.Focus()
            End If
        Else
            txtEmail3.Visible = False
            txtEmail3.Text = DF.fnComboData(cboEmail2, 0)
        End If
    End Sub

    Private Sub SetUserEmail()
        ' An empty domain makes the whole address empty even when a user ID was typed; user "abc"
        ' with no domain reads as "".
        If txtEmail3.Text.Length = 0 Then
            UserEmail = ""
        Else
            UserEmail = txtEmail1.Text + "@" + txtEmail3.Text
        End If
        
    End Sub

    Private Sub cboEmail2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboEmail2.KeyDown
        ' The event is forwarded to the control's own KeyDown processing before the Enter check.
        MyBase.OnKeyDown(e)

        If blnEnterToTabTF = True Then
            If e.KeyData = Keys.Enter Then
                ' Enter moves focus to the next control by simulating a Tab key press.
                SendKeys.Send("{TAB}")
            End If
        End If
    End Sub

    Private Sub PriviNixEmailValue_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FontChanged
        ' This keeps the child fonts in step with later font changes; Load copies the font once at
        ' start.
        txtEmail1.Font = Me.Font
        txtEmail3.Font = Me.Font

        cboEmail2.Font = Me.Font
    End Sub

    Private Sub txtEmail1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail1.Enter

    End Sub
End Class
