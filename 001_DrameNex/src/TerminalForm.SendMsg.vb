Partial Friend Class TerminalForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends text as an SMS to number through the modem (PDU mode), for SendMsgForm. Returns the
    ''' outcome as text for the user.
    ''' </summary>
    Friend Function SendSMS(ByVal number As String, ByVal text As String) As String
        ' Refuses to run while any other modem session, interpreted modem traffic, Newlog4
        ' terminal use or function-key output is in progress.
        If InModemCommsSession Or InterpretModemComms Or N4_Terminal Or OutputtingFnKeyString Then Return "Terminal busy"
        If SerialPort1.BaudRate <> 9600 Then Return NEED9600

        Dim result As String
        BeginModemCommsSession()
        If CharTextBox.Text.Length > 0 And Not CharTextBox.Text.EndsWith(vbCrLf) Then CharTextBox.AppendText(vbCrLf)
        CharTextBox.AppendText("Sending message to " & number.Trim() & "... ")
        Dim pdu As String = Subroutines.MakeSubmitPDU(number, text)
        ' ModemCmd returns True when the user aborts, and Rx holds the reply. AT+CMGF=0 selects
        ' PDU mode, and an empty reply means no modem answered.
        If ModemCmd("AT+CMGF=0", -1) Then
            result = "Aborted"
        ElseIf Rx = "" Then
            result = NEEDMODEM
        ElseIf ParseModemError(Rx) <> 0 Then
            result = Rx & "  " & FindModemErrorFromString(Rx).Description
        ElseIf ModemCmd("AT+CMGS=" & CStr(pdu.Length \ 2 - 1), -1) Then
            result = "Aborted"
        ElseIf Rx <> "> " Then
            result = "No prompt from modem: " & Rx & "  " & FindModemErrorFromString(Rx).Description
        ElseIf ModemCmd(pdu & Chr(26), 60000) Then
            result = "Aborted"
        ElseIf Rx.Contains("+CMGS") Then
            result = "Sent OK"
        Else
            result = "Not sent: " & Rx & "  " & FindModemErrorFromString(Rx).Description
        End If
        CharTextBox.AppendText(result)
        ' This line is reached on every outcome, so the session opened above is always ended.
        EndModemCommsSession()
        Return result
    End Function

End Class
