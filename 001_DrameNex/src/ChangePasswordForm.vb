''' <summary>
''' Asks for the logger's new password (twice); the caller sends it. Empty turns protection off.
''' </summary>
Partial Class ChangePasswordForm

    Friend Property Password As String
        Get
            Return PasswordTextBox.Text
        End Get
        Set(ByVal value As String)
            PasswordTextBox.Text = value
            ConfirmTextBox.Text = value
        End Set
    End Property

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        If PasswordTextBox.Text <> ConfirmTextBox.Text Then
            MsgBox("The two passwords are different.", MsgBoxStyle.Exclamation)
            ConfirmTextBox.Focus()
        ElseIf PasswordTextBox.Text <> Trim(PasswordTextBox.Text) OrElse PasswordTextBox.Text.Any(Function(c) AscW(c) < 33 Or AscW(c) > 126) Then
            ' The logger takes the password as ASCII, and logon trims what is typed.
            MsgBox("Use letters, digits and punctuation only, without spaces.", MsgBoxStyle.Exclamation)
            PasswordTextBox.Focus()
        Else
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

End Class
