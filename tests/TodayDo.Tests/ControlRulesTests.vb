''' <summary>
''' 입력 컨트롤들의 주된 규칙 (금액, 전화번호, 주민번호, 이메일, 비밀번호 수준)
''' </summary>
Public Class ControlRulesTests
    <Fact>
    Public Sub MoneyBoxFormatsAndFiltersKeys()
        Using frm As New Form, txt As New VistaBox With {.fnInputNumber = True, .fnInputAutoComma = True}
            frm.Controls.Add(txt) : frm.Show() : Application.DoEvents()
            txt.fnSetMoneyValue = "1234567"
            ' The digits come back with thousands separators in Text, while fnMoneyValue still
            ' gives the plain number.
            Assert.Equal("1,234,567", txt.Text)
            Assert.Equal(1234567.0, txt.fnMoneyValue)
            Dim e As New KeyPressEventArgs("a"c)
            ' OnKeyPress is protected, so it is invoked through reflection; with fnInputNumber
            ' set, a letter must come back marked Handled.
            GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(txt, {e})
            Assert.True(e.Handled)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ResidentNumberIsCheckedAndGivesTheBirthDate()
        Using frm As New Form, jumin As New PriviNixJumin
            frm.Controls.Add(jumin) : frm.Show() : Application.DoEvents()
            ' This number and the one below differ only in their last digit, which alone decides
            ' validity; 900101 is expected to read as 1990/01/01.
            jumin.Text = "9001011234568"
            Assert.True(jumin.fnValidCheck("A"))
            Assert.Equal("1990/01/01", jumin.fnGetBirthDate)
            Assert.True(jumin.fnGetMaleTF)
            jumin.Text = "9001011234567"
            ' The failing check runs under fnAnswerAll with OK, and the texts it returns must be
            ' exactly this one warning.
            Dim shown = fnAnswerAll(Sub() Assert.False(jumin.fnValidCheck("A")), DialogResult.OK)
            Assert.Equal({"주민등록번호를 확인하세요."}, shown)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub PhoneAndEmailValuesAreValidatedAndPasswordLevelIsShown()
        Using frm As New Form, phone As New PriviNixPhoneValue, mail As New PriviNixEmailValue With {.Top = 30}, level As New PriviNixPasswordLevel With {.Top = 60}, pw As New TextBox With {.Top = 90}
            frm.Controls.AddRange({phone, mail, level, pw}) : frm.Show() : Application.DoEvents()
            phone.Text = "01012345678"
            Assert.True(phone.fnValidCheck("휴대폰을"))
            Assert.Equal("010-1234-5678", phone.fnGetNumberWithSymbol)
            mail.fnSetEmailAddress = "hong@example.com"
            Assert.True(mail.fnValidCheck())
            Assert.Equal("hong", mail.fnSetUserID)
            ' Once bound to pw, each change of pw.Text is expected to update lblSafetyHelp's
            ' ImageIndex at once. "abc" gives 1; "abc!efg1" gives 3, being eight characters long
            ' and adding a symbol and a digit.
            level.SetTextBox = pw
            Dim lbl = fnCtl(Of Label)(level, "lblSafetyHelp")
            pw.Text = "abc"
            Assert.Equal(1, lbl.ImageIndex)
            pw.Text = "abc!efg1"
            Assert.Equal(3, lbl.ImageIndex)
            frm.Close()
        End Using
    End Sub
End Class
