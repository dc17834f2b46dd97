''' <summary>
''' Composes a text message and sends it as an SMS, through the modem the terminal talks to, to a
''' logger's number (TerminalForm.SendSMS).
''' </summary>
Public Class SendMsgForm

    Private Sub SendButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SendButton.Click
        Dim terminal As TerminalForm = Form1a.TerminalObj
        If terminal Is Nothing Then Exit Sub
        If Not System.Text.RegularExpressions.Regex.IsMatch(NumberTextBox.Text.Trim(), "^\+?[0-9]{3,20}$") Then
            StatusLabel.Text = "Enter the logger's number (digits, optionally starting with +)."
            Exit Sub
        End If
        SendButton.Enabled = False
        StatusLabel.Text = "Sending..."
        StatusLabel.Text = terminal.SendSMS(NumberTextBox.Text, MessageTextBox.Text)
        SendButton.Enabled = True
    End Sub

    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Sub SendMsgForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing while a message is being sent aborts the modem exchange.
        If Not SendButton.Enabled AndAlso Form1a.TerminalObj IsNot Nothing Then Form1a.TerminalObj.AbortModemComms = True
    End Sub

    Private Sub SendMsgForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Form1a.TerminalObj IsNot Nothing Then Form1a.TerminalObj.SendMsgObj = Nothing
    End Sub

End Class
