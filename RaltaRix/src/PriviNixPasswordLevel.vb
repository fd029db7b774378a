' Rates the text of the assigned TextBox as a password on each change and shows the result as
' lblSafetyHelp's image index: 0 when empty, 1 under seven characters, 3 with a digit and a
' non-word character, 2 otherwise.
Imports System.Windows.Forms
Imports System.Text.RegularExpressions

Public Class PriviNixPasswordLevel

    Private WithEvents TargetTextBox As TextBox
    Public Property SetTextBox() As TextBox
        Get
            Return TargetTextBox
        End Get
        Set(ByVal value As TextBox)
            ' Because the field is WithEvents, assigning it moves the TextChanged handler to the
            ' new box, so no rating runs until a box is set.
            TargetTextBox = value
        End Set
    End Property

    Private Sub TargetTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TargetTextBox.TextChanged
        PasswordSafetyLevel()
    End Sub

    Private Sub PasswordSafetyLevel()

        If TargetTextBox.Text.Length = 0 Then
            lblSafetyHelp.ImageIndex = 0
            Exit Sub
        End If

        '### 지정 글자 이하라면 안정성 낮음
        If TargetTextBox.Text.Length < 7 Then
            lblSafetyHelp.ImageIndex = 1
            Exit Sub
        End If

        '### 숫자 + 영문,특수문자 혼합 조합 이라면 안정성 높음
        If Regex.IsMatch(TargetTextBox.Text, "[\d]") And _
           Regex.IsMatch(TargetTextBox.Text, "[\W]") Then
            ' "abc1234" gets 2, since letters, digits and underscore are word characters, while
            ' "abc12#45" gets 3.
            lblSafetyHelp.ImageIndex = 3
            Exit Sub

        Else
            lblSafetyHelp.ImageIndex = 2
            Exit Sub
        End If

    End Sub
   
End Class
