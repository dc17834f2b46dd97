' Handles the terminal form's menus, status-bar labels and clipboard commands, and runs the serial
' exchanges that wake a data logger and its modem. Port settings go through SetRate, SetRTS and
' SetDTR, which keep the status-bar labels in step with SerialPort1. WakeLoggerModem probes the
' logger at the configured initial rate and picks one of two protocols from how it answers. It may
' prompt for a password, fills LoggerAPN, and on success leaves the port at 9600 bps. ModemCmd and
' WaitForATOK then exchange command lines with the modem and leave the reply text in Rx. Every
' wait loop pumps Application.DoEvents and checks AbortModemComms, so the form keeps responding
' and an abort ends the wait.
Imports Microsoft.VisualBasic.ControlChars


Partial Friend Class TerminalForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the reply text from the last ModemCmd or WaitForATOK call, or from the G command in
    ''' WakeLoggerModem. It is overwritten by each of them.
    ''' </summary>
    Friend Rx As String
    ''' <summary>
    ''' Set to Ignore just before the password box is shown. If it reads Abort once WaitForBox
    ''' returns, WakeLoggerModem gives up.
    ''' </summary>
    Private BoxResult As MsgBoxResult
    ''' <summary>
    ''' Passed to ParseTechnicalStuff together with the selected text. The Copy ToolTip command
    ''' copies it only when its length is non-zero, and Len of Nothing is 0.
    ''' </summary>
    Private CopiedToolTip As String

    Private OutputtingFnKeyString As Boolean
    ''' <summary>
    ''' Valid is cleared at the start of every wake. It is set again only after the server, username
    ''' and password have all been read from the logger.
    ''' </summary>
    Private LoggerAPN As APN

    ''' <summary>
    ''' Milliseconds to wait after sending G before reading the whole reply.
    ''' </summary>
    Private Const GCMDDELAY As Integer = 500
    ''' <summary>
    ''' Stored as the first byte of the buffer written in the non-C4 branch of WakeLoggerModem.
    ''' </summary>
    Private Const KEEP_MODEM_AWAKE As Integer = 15

    Friend WithEvents RateToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Password_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents PortToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private Sub WITSToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles WITSToolStripMenuItem.DropDownOpening
        ' The WITS key items are enabled only when none of the four busy flags is set. All four
        ' are evaluated each time the menu opens.
        Dim enab As Boolean = Not InterpretModemComms And Not OutputtingFnKeyString And Not N4_Terminal And Not InModemCommsSession
        ProgramWITSKeyToolStripMenuItem.Enabled = enab
        VerifyWITSKeyToolStripMenuItem.Enabled = enab
    End Sub

    Private Sub OptionsToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.DropDownOpening
        ' The check marks are recomputed on every opening, so they follow whether Form1a currently
        ' holds each object.
        FunctionKeysToollStripMenuItem.Checked = (Form1a.FunctionKeysObj IsNot Nothing)
        ShowCommsToolStripMenuItem.Checked = (Form1a.ShowCommsObj IsNot Nothing)
    End Sub

    ''' <summary>
    ''' Every rate change goes through here, so the label always matches the port. For example,
    ''' SetRate(9600) shows "9600 bps".
    ''' </summary>
    Private Sub SetRate(ByVal newrate As Integer)
        SerialPort1.BaudRate = newrate
        RateToolStripStatusLabel.Text = CStr(newrate) & " bps"
    End Sub
    Private Sub R1200ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles R1200ToolStripMenuItem.Click
        SetRate(1200)
    End Sub
    Private Sub R2400ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles R2400ToolStripMenuItem.Click
        SetRate(2400)
    End Sub
    Private Sub R4800ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles R4800ToolStripMenuItem.Click
        SetRate(4800)
    End Sub
    Private Sub R9600ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles R9600ToolStripMenuItem.Click
        SetRate(9600)
    End Sub

    Private Sub R19200ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles R19200ToolStripMenuItem.Click
        SetRate(19200)
    End Sub

    Private Sub R38400ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles R38400ToolStripMenuItem.Click
        SetRate(38400)
    End Sub

    Private Sub R57600ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles R57600ToolStripMenuItem.Click
        SetRate(57600)
    End Sub

    Private Sub R115200ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles R115200ToolStripMenuItem.Click
        SetRate(115200)
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Edit_CopyToolStripMenuItem.Click, CopyToolStripMenuItem.Click
        ' Clipboard.SetText throws on an empty string, so nothing is copied unless some text is
        ' selected.
        If CharTextBox.SelectionLength > 0 Then Clipboard.SetText(CharTextBox.SelectedText)
    End Sub

    Private Sub CopyToolTipToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Edit_CopyToolTipToolStripMenuItem.Click, CopyToolTipToolStripMenuItem.Click
        If Len(CopiedToolTip) > 0 Then Clipboard.SetText(CopiedToolTip)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Edit_PasteToolStripMenuItem.Click, PasteToolStripMenuItem.Click
        ' Pasted text is sent out through the serial port, not inserted into CharTextBox.
        LoggedSerialStringWrite(Clipboard.GetText)
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Edit_SelectAllToolStripMenuItem.Click, SelectAllToolStripMenuItem.Click
        CharTextBox.SelectAll()
    End Sub

    Private Sub ClearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Edit_ClearAllToolStripMenuItem.Click, ClearAllToolStripMenuItem.Click
        CharTextBox.Clear()
    End Sub

    Private Sub CharTextBox_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CharTextBox.MouseUp
        ' Only left-button releases are handled. When the parsed text is empty, any tooltip
        ' already showing is removed rather than an empty one being shown.
        If e.Button <> System.Windows.Forms.MouseButtons.Left Then Exit Sub
        Dim TipString As String = CharTextBox.SelectedText
        TipString = ParseTechnicalStuff(TipString, CopiedToolTip)
        If TipString.Length = 0 Then
            ToolTip1.RemoveAll()
            Exit Sub
        End If
        ToolTip1.Show(TipString, CharTextBox)
    End Sub

    Private Sub ToolTip1_Draw(ByVal sender As ToolTip, ByVal e As System.Windows.Forms.DrawToolTipEventArgs) Handles ToolTip1.Draw
        ' The tooltip is owner-drawn: the background is filled, a black border is drawn, and the
        ' text is drawn in the default system font using the tooltip's fore colour.
        Using BackBrush As New SolidBrush(sender.BackColor)
            e.Graphics.FillRectangle(BackBrush, e.Bounds)
        End Using
        e.Graphics.DrawRectangle(Pens.Black, e.Bounds)
        TextRenderer.DrawText( _
            e.Graphics, e.ToolTipText, SystemFonts.DefaultFont, e.Bounds, _
            sender.ForeColor, TextFormatFlags.Default)
    End Sub

    Private Sub ToolStripStatusLabel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles RateToolStripStatusLabel.MouseEnter, IMToolStripStatusLabel.MouseEnter
        ' Shows a hand cursor while the pointer is over the rate or IM label. Leaving either label
        ' restores the form's default cursor.
        Cursor = Cursors.Hand
    End Sub
    Private Sub ToolStripStatusLabel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles RateToolStripStatusLabel.MouseLeave, IMToolStripStatusLabel.MouseLeave
        Cursor = Cursors.Default
    End Sub

    Private Sub RTSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RTSToolStripMenuItem.Click
        SetRTS(Not SerialPort1.RtsEnable)   'Note that changing this state toggles the corresponding state in the GPRS modem
    End Sub

    ''' <summary>
    ''' Sets the line and mirrors it on the label: "RTS+" on light green when set, "RTS–" on orange
    ''' when clear.
    ''' </summary>
    Private Sub SetRTS(ByVal newrts As Boolean)
        SerialPort1.RtsEnable = newrts          'Changing the state of RTS toggles the corresponding state in the GPRS modem
        RTSToolStripStatusLabel.Text = "RTS" + IIf(newrts, "+", "–")
        RTSToolStripStatusLabel.BackColor = IIf(newrts, Color.LightGreen, Color.Orange)
    End Sub

    Private Sub DTRToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTRToolStripMenuItem.Click
        SetDTR(Not SerialPort1.DtrEnable)
    End Sub

    ''' <summary>
    ''' Works the same way as SetRTS, but for the DTR line and its label.
    ''' </summary>
    Private Sub SetDTR(ByVal newdtr As Boolean)
        SerialPort1.DtrEnable = newdtr
        DTRToolStripStatusLabel.Text = "DTR" + IIf(newdtr, "+", "–")
        DTRToolStripStatusLabel.BackColor = IIf(newdtr, Color.LightGreen, Color.Orange)
    End Sub

    Private Sub RateToolStripStatusLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RateToolStripStatusLabel.Click
        ' Clicking the rate label opens the Port menu's drop-down.
        PortToolStripMenuItem.ShowDropDown()
    End Sub

    ''' <summary>
    ''' Busy-waits on wall-clock time while pumping messages. It returns early if AbortModemComms is
    ''' set, so callers must check that flag themselves. For example, Delay(200) returns once more
    ''' than 200 ms have passed.
    ''' </summary>
    Private Sub Delay(ByVal millisecs As Integer)
        Dim StartTime As DateTime = Now
        Dim ElapsedTime As TimeSpan
        Do
            Application.DoEvents()
            If AbortModemComms Then Exit Sub
            ElapsedTime = Now - StartTime
        Loop Until ElapsedTime.TotalMilliseconds > millisecs
    End Sub

    Private Sub RxClear()
        'Clears garbage characters as the gprs modem is waking
        Dim StartTime As DateTime
        ' Starting at -1 makes the first pass set StartTime. Without that, StartTime would keep
        ' its default Date and the loop would exit at once.
        Dim OldCount As Short = -1
        Do
            If AbortModemComms Then Exit Sub
            ' The 200 ms timer restarts whenever the byte count changes, so a steady stream of
            ' garbage keeps the wait going until the input has been quiet for 200 ms.
            If OldCount = SerialBytesToRead() Then
                Application.DoEvents()
            Else
                StartTime = Now
                OldCount = SerialBytesToRead()
            End If
        Loop Until (Now - StartTime).TotalMilliseconds > 200 'Wait two hundred ms for no change.

        LoggedDiscardInBuffer()
    End Sub

    ''' <summary>
    ''' Sends cmd plus CR, then collects reply lines until an OK or ERROR line. It also returns
    ''' False on a timeout or a "&gt; " prompt, so callers must judge the outcome from Rx. A timeout
    ''' of -1 means 10000 ms.
    ''' </summary>
    Friend Function ModemCmd(ByVal cmd As String, ByVal timeout As Integer) As Boolean
        'Returns true if aborting comms or serial port error while waiting for the reply


        If timeout = -1 Then timeout = 10000
' Jumped back to when a lone "4" line is followed by silence. The command is resent and Rx is
' reset.
Begin:
        LoggedSerialStringWrite(cmd + CR)
        Rx = ""
        Dim echocheck As String
        Dim keepreading As Boolean
        Do
            echocheck = ""
            Dim chardata As Byte
            ' Skips CR and LF bytes so that each line starts at its first real character.
            Do
                Dim waittime As Integer = timeout
                Do
                    ' The wait for a line's first byte is split into chunks of at most 15000 ms,
                    ' with a bare CR sent after each chunk that still leaves time. For example, a
                    ' 40000 ms timeout gives chunks of 15000, 15000 and 10000, sends two CRs, and
                    ' then returns False.
                    Dim waitchunk As Integer = IIf(waittime > 15000, 15000, waittime)
                    waittime -= waitchunk
                    Dim SpinUntil As Date = Now.AddMilliseconds(waitchunk)
                    Do Until Now >= SpinUntil
                        ' Leaves all the wait loops as soon as a byte is waiting.
                        If SerialBytesToRead() > 0 Then GoTo CharArrived
                        If AbortModemComms Or SerialPortError Then Return True
                        Application.DoEvents()
                    Loop
                    If waittime = 0 Then Return False
                    LoggedSerialStringWrite(CR)
                Loop
CharArrived:
                chardata = LoggedSerialByteRead()
            Loop While chardata = 13 Or chardata = 10
            Do
                echocheck = echocheck + ChrW(chardata)
                ' "> " has no line terminator, so it is recognised as soon as both characters have
                ' arrived.
                If echocheck = "> " Then
                    Rx = echocheck
                    Return False
                End If
                Dim SpinUntil As Date = Now.AddMilliseconds(100)
                ' Bytes within a line may be at most 100 ms apart. If a partial line stalls
                ' longer, the call ends, and Rx keeps only the lines already completed.
                Do While SerialBytesToRead() = 0
                    If Now > SpinUntil Then
                        If echocheck = "4" Then GoTo Begin
                        Return False    'Timeout
                    End If
                    If AbortModemComms Or SerialPortError Then
                        Return True
                    End If
                    Application.DoEvents()
                Loop
                chardata = LoggedSerialByteRead()
            Loop While chardata <> 13 And chardata <> 10

            keepreading = False

            ' The extra read drops the byte after the terminator. Rx becomes "OK" only when no
            ' other line was gathered, so a reply of "abc" then "OK" leaves Rx = "abc".
            If echocheck = "OK" Then
                LoggedSerialByteRead()   'Throw away CR
                If Rx.Length = 0 Then Rx = echocheck
            ElseIf echocheck.Contains("ERROR") Then
                LoggedSerialByteRead()   'Throw away CR
                If Rx.Length > 0 Then Rx += CrLf
                Rx += echocheck
            Else
                keepreading = True
                ' A case-insensitive echo of cmd clears Rx, throwing away anything before it.
                ' Other lines are joined with CrLf; for example, echo, "abc", "def", "OK" gives
                ' "abc" CrLf "def".
                If UCase(echocheck) = UCase(cmd) Then
                    Rx = ""
                Else
                    If Rx.Length > 0 Then Rx += CrLf
                    Rx += echocheck
                End If
            End If
        Loop While keepreading
        Return False
    End Function

    ''' <summary>
    ''' Returns True on failure or abort and False on success. The port rate found on entry is used
    ''' only in the non-C4 no-response case.
    ''' </summary>
    Private Function WakeLoggerModem() As Boolean
        'Returns true if error or comms aborted
        LoggerAPN.Valid = False
        ' Makes sure the status message starts on a fresh line.
        If CharTextBox.Text.Length > 0 And Not CharTextBox.Text.EndsWith(CrLf) Then CharTextBox.AppendText(CrLf)
        CharTextBox.AppendText("Waking logger...")
        CurrentFeatures_C4.IsValid = False
        Dim Reply As String
        Dim CurrentBaudRate As Integer = SerialPort1.BaudRate
        SetRate(CurrentOptions.InitialCommsRate)
        LoggedDiscardInBuffer()
        LoggedSerialStringWrite(CR)
        Delay(200)
        LoggedSerialStringWrite("C")        'Ask for C4 features
        Delay(200)
        ' Exactly 6 bytes after "C" identifies the C4 protocol. Characters 2 to 5 of the reply go
        ' to C4_GetFeatures, and a trailing "P" means a password is required.
        If SerialBytesToRead() = 6 Then     'C4 logger identified
            CurrentProtocol = LoggerProtocol.C4
            Reply = LoggedSerialReadExisting(-1)
            C4_GetFeatures(Mid(Reply, 2, 4), CurrentFeatures_C4)
            If Reply.EndsWith("P") Then
                'Password option
                LoggedSerialStringWrite(CR)
                Delay(200)
                LoggedDiscardInBuffer()

                Dim StartTime As DateTime = Date.Now
                ' The text length is recorded so the prompt appended here can be selected and
                ' deleted once WaitForBox returns.
                Dim start As Integer = Len(CharTextBox.Text)
                CharTextBox.AppendText("   Logger password:  ")
                Password_TextBox.Location = GetLocationForBox()
                With Password_TextBox
                    BoxResult = MsgBoxResult.Ignore
                    .Text = ""
                    .Visible = True
                    .Focus()
                End With
                WaitForBox(False)
                Password_TextBox.Visible = False
                CharTextBox.Select(start, Len(CharTextBox.Text) - start)
                CharTextBox.SelectedText = ""

                Reply = Trim(Password_TextBox.Text)
                ' An empty password, an Abort result or a comms abort gives up.
                If Reply = "" Or BoxResult = MsgBoxResult.Abort Or AbortModemComms Then Return True
GetAtLeast2SecondsAfterPasswordWasRequested:
                ' Spins until at least 2.2 seconds have passed since the password prompt appeared.
                If (Now - StartTime).TotalSeconds < 2.2 Then
                    Application.DoEvents()
                    GoTo GetAtLeast2SecondsAfterPasswordWasRequested
                End If

                LoggedSerialStringWrite(CR)
                Delay(200)
                LoggedSerialStringWrite("C")
                Delay(200)
                LoggedDiscardInBuffer()
                LoggedSerialStringWrite(Reply + CR)    'Test the password
                Delay(200)
                Reply = LoggedSerialReadExisting(-1)
                ' The password is accepted only if the reply is a single CR. Anything else,
                ' including no reply at all, is reported as incorrect.
                If Reply <> CR Then
                    CharTextBox.AppendText(" Incorrect password" & CrLf)
                    Return True
                End If
            End If

            If CurrentFeatures_C4.GPRS Then
                'Save APN particulars
                If C4_CM_Read(960, 80) Then
                    CharTextBox.AppendText("** Timeout reading APN **")
                    Return True
                End If
                LoggerAPN.Valid = True
                LoggerAPN.Server = MemoryArrayToString(960, 32)
                LoggerAPN.Username = MemoryArrayToString(992, 32)
                LoggerAPN.Password = MemoryArrayToString(1024, 16)
            End If
            LoggedSerialStringWrite("G" + CR)
            Delay(GCMDDELAY)
            Rx = LoggedSerialReadExisting(-1)
            ' "N" is checked before "E", so a reply containing both is reported as no battery.
            If Rx.Contains("N") Then
                CharTextBox.AppendText("** No battery **")
                Return True
            ElseIf Rx.Contains("E") Then
                CharTextBox.AppendText("** No GSM modem! **")
                Return True
            End If
            CharTextBox.AppendText("OK,")

        Else            'Not a C4 logger
            Delay(300)
            ' The array has 285 bytes, indices 0 to 284.
            Dim MCB(284) As Byte
            MCB(0) = KEEP_MODEM_AWAKE
            Dim WriteResult As N4_Error = N4WriteCommand(MCB, 0, 0, 1)
            Select Case WriteResult
                Case N4_Error.NoError
                    CurrentProtocol = LoggerProtocol.N4
                    ' The three fields read next span 64 bytes from offset 69: 32 + 16 + 16, at
                    ' offsets 69, 101 and 117.
                    N4ReadCommand(MCB, 69, 69, 64)
                    LoggerAPN.Valid = True
                    LoggerAPN.Server = ArrayToString(MCB, 69, 32, False)
                    LoggerAPN.Username = ArrayToString(MCB, 101, 16, False)
                    LoggerAPN.Password = ArrayToString(MCB, 117, 16, False)
                    N4ModemPassThroughCommand(0)
                    SetNewlog4Terminal(False)
                    CharTextBox.AppendText("OK,")

                ' These errors count as failure only when the rate on entry was not 9600. At 9600
                ' the case falls through and the wake is treated as successful.
                Case N4_Error.NoResponse, N4_Error.LoggerNotInCMO
                    If CurrentBaudRate <> 9600 Then
                        CharTextBox.AppendText("** No response from logger **")
                        Return True
                    End If

                Case Else
                    CharTextBox.AppendText("** " + N4_ErrorToString(WriteResult) + " **")
                    Return True

            End Select
        End If
        ' Every successful path ends with the port at 9600 bps.
        SetRate(9600)
        CharTextBox.AppendText(" modem...")
        Return False        'Successful wake
    End Function
    ''' <summary>
    ''' Sends AT about every 2 seconds until a reply contains OK (returns 0), two garbled replies
    ''' come without a silent pass in between (returns 2), or time runs out (returns 1).
    ''' </summary>
    Private Function WaitForATOK() As Short
        'Returns 0 for OK, 1 for error, 2 for rate mismatch
        Dim retries As Short
        Dim Timeout As DateTime

        Dim StartTime As Date = Now
        ' Moving the start back 500 ms sets the deadline about 29.5 s after the call, which allows
        ' roughly 15 attempts of at least 2 s each.
        StartTime = StartTime.AddMilliseconds(-500)
        Timeout = StartTime.AddSeconds(30)
        retries = 0

        Do
            LoggedSerialStringWrite("AT" + CR)
            Delay(2000)
            Rx = LoggedSerialReadExisting(-1)
            ' A silent pass resets the mismatch count. A reply containing AT but not OK neither
            ' resets nor increments it.
            If Rx = "" Then
                retries = 0
            ElseIf Rx.Contains("OK") Then
                CharTextBox.AppendText("OK" & CrLf)
                Return 0
            ElseIf Not Rx.Contains("AT") Then
                retries += 1
                If retries >= 2 Then
                    CharTextBox.AppendText("** Rate mismatch **" & CrLf)
                    Return 2
                End If
            End If
        Loop While Now <= Timeout
        CharTextBox.AppendText("** No response from modem **" & CrLf)
        Return 1
    End Function
    Private Sub WakeModemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WakeModemToolStripMenuItem.Click
        ' The menu item calls ShowModemInfo with False.
        ShowModemInfo(False)
    End Sub

End Class
