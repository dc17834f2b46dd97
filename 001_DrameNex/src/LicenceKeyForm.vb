''' <summary>
''' Sends a logger licence key (the logger's own feature key, as issued, in hexadecimal) with the
''' 'n' command and shows the logger's answer. OK is offered once the logger has accepted the key;
''' the caller then restarts the session so the new features are read.
''' </summary>
Partial Class LicenceKeyForm

    ' The smallest key: version, 4 serial bytes, one record (count, address, 1 byte) and the CRC.
    Private Const MINKEYLENGTH As Integer = 11
    Private Const LICENCEKEYRECORDS As Byte = 49

    ' Set on the receive thread, shown by ShowResult on the UI thread.
    Private ReplyLength As Byte
    Private ReplyStatus As Byte
    ' Notices a session that ends (no answer) while the key is out.
    Private WithEvents ReplyWaitTimer As New Timer With {.Interval = 500}

    Private Function KeyBytes() As Byte()
        Dim hex As String = KeyTextBox.Text.Replace(" ", "").Replace("-", "").Replace(vbCr, "").Replace(vbLf, "")
        If hex.Length Mod 2 <> 0 OrElse Not hex.All(Function(c) Uri.IsHexDigit(c)) Then Return Nothing
        Dim key(hex.Length \ 2 - 1) As Byte
        For i As Integer = 0 To key.Length - 1
            key(i) = Convert.ToByte(hex.Substring(2 * i, 2), 16)
        Next
        Return key
    End Function

    Private Sub KeyTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles KeyTextBox.TextChanged
        Dim key() As Byte = KeyBytes()
        SendButton.Enabled = key IsNot Nothing AndAlso key.Length >= MINKEYLENGTH AndAlso key.Length <= C4_DataBlockSize
        OK_Button.Enabled = False
        ResultLabel.Text = ""
    End Sub

    Private Sub SendButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SendButton.Click
        SendButton.Enabled = False
        KeyTextBox.ReadOnly = True
        ResultLabel.Text = "Sending key..."
        Dim cmd As Byte() = New Byte() {CByte(C4_Cmd.LicenceKey), LICENCEKEYRECORDS}.Concat(KeyBytes()).ToArray
        CommsQueue_AddCommand(cmd, EventHandlerTypes.CommsEvent.C4_LicenceKey, 1)
        ReplyWaitTimer.Start()
    End Sub

    Private Sub ReplyWaitTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ReplyWaitTimer.Tick
        If Not Comms.LoggerAttached Then
            ReplyWaitTimer.Stop()
            ResultLabel.Text = "Communication with the logger ended without an answer to the key."
        End If
    End Sub

    Friend Sub RxThread_Result()
        ReplyLength = RxBuffer(0)
        ReplyStatus = If(RxBuffer(0) > 2, RxBuffer(2), CByte(0))
    End Sub

    Friend Sub ShowResult()
        ReplyWaitTimer.Stop()
        KeyTextBox.ReadOnly = False
        If ReplyLength = 2 Then
            ResultLabel.Text = "The logger has accepted the licence key." & vbCrLf & "Click OK to reconnect and read its features."
            OK_Button.Enabled = True
            OK_Button.Focus()
            Exit Sub
        End If
        Select Case ReplyStatus
            Case 2 : ResultLabel.Text = "The logger refused the key: the key is not valid. Check that it was typed correctly."
            Case 3 : ResultLabel.Text = "The logger refused the key: it was issued for another logger (serial number)."
            Case 4 : ResultLabel.Text = "The logger refused the key: it does not suit this logger's hardware version."
            Case Else : ResultLabel.Text = "The logger refused the key (code " & CStr(ReplyStatus) & ")."
        End Select
        SendButton.Enabled = True
    End Sub

End Class
