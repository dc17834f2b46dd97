' Handles the terminal window's menu actions: WITS security key verification through modem AT
' commands, switching Newlog 4 terminal mode, opening helper and report forms, and sending binary
' Newlog 4 packets. Each modem dialogue runs between BeginModemCommsSession and
' EndModemCommsSession. Prompts for typed input place a text box with GetLocationForBox, then
' WaitForBox pumps events until Box_KeyPress sets BoxResult. N4ReadCommand, N4WriteCommand and
' N4ModemPassThroughCommand build a packet from byte 2 onward, and N4Command stamps the command ID
' and CRC, sends it and collects the framed reply.
Option Explicit On
Imports System.Threading
Imports System.Net.Mail
Imports System.IO.Ports
Imports System.Globalization.CultureInfo
Imports DrameNex.Subroutines
Imports DrameNex.Comms
Imports System.Management
Partial Class TerminalForm
    Inherits System.Windows.Forms.Form
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Private Const NOWITS As String = "Modem does not support WITS security key functions"
    Private Const WITSERROR As String = "WITS security key command failure"
    Private Const WITSKEYNOT32 As String = "Key is not 32 hexadecimal characters (0-9, A-F)"
    Private Const WOPEN0 As String = "Modem application is not running (+WOPEN: 0)"

    ''' <summary>
    ''' The WITS check runs only at 9600 baud. Every exit after BeginModemCommsSession goes through
    ''' the ExitCommsSession label, so EndModemCommsSession restores the terminal on every path.
    ''' </summary>
    Private Sub VerifyWITSSecurityKeyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerifyWITSKeyToolStripMenuItem.Click
        If Comms.SerialPort1.BaudRate <> 9600 Then
            MsgBox(NEED9600, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        BeginModemCommsSession()
        ModemCmd("AT+WOPEN?", -1)
        If Rx = "" Then
            MsgBox(NEEDMODEM, MsgBoxStyle.Exclamation)
        ElseIf Val(Mid$(Rx, 9)) = 0 Then
            MsgBox(WOPEN0, MsgBoxStyle.Exclamation)
        Else
            ModemCmd("AT+DNPKEY?", -1)
            If Not Rx.Contains("+DNPKEY:") Then
                MsgBox(NOWITS, MsgBoxStyle.Exclamation)
                GoTo ExitCommsSession
            End If
            ' The status number follows the colon and a space. For example, "+DNPKEY: 5" gives 5.
            ' The codes the messages here rely on are 0 for failure, 4 for bad key length, 5 for
            ' no key, 6 for verified and 7 for mismatch.
            Dim Y As Double = Val(Mid$(Rx, InStr(Rx, ":") + 2))
            If Y = 0 Then
                MsgBox(WITSERROR, MsgBoxStyle.Exclamation)
                GoTo ExitCommsSession
            End If
            If Y = 5 Then
                MsgBox("No key present", MsgBoxStyle.Exclamation)
                GoTo ExitCommsSession
            End If
            CharTextBox.AppendText("Enter key to verify:  ")
            WITSkey_TextBox.Text = ""
            ' Re-prompts for as long as the modem answers 4. The user can leave with Esc, or with
            ' an abort of modem comms, which exits through the label.
            Do
                WITSkey_TextBox.Location = GetLocationForBox()
                WITSkey_TextBox.Visible = True
                WITSkey_TextBox.Focus()
                WaitForBox(True)
                WITSkey_TextBox.Visible = False
                If BoxResult = MsgBoxResult.Abort Or AbortModemComms = True Then
                    GoTo ExitCommsSession
                End If
                ' Double quotes are stripped from the typed key so that it cannot end the quoted
                ' AT argument early.
                ModemCmd("AT+DNPKEY=2,""" & WITSkey_TextBox.Text.Replace("""", "") & """", -1)
                Y = Val(Mid$(Rx, InStr(Rx, ":") + 2))
                If Y = 0 Then
                    MsgBox(WITSERROR, MsgBoxStyle.Exclamation)
                    GoTo ExitCommsSession
                End If
                If Y = 4 Then
                    MsgBox(WITSKEYNOT32, MsgBoxStyle.Exclamation)
                End If
            Loop While Y = 4    'key length error
            If Y = 5 Then
                MsgBox("No key present", MsgBoxStyle.Exclamation)
            ElseIf Y = 6 Then
                CharTextBox.AppendText("Verified OK")
            ElseIf Y = 7 Then
                CharTextBox.AppendText("** MISMATCH **")
            End If
        End If
ExitCommsSession:
        EndModemCommsSession()
    End Sub

    Private Sub Newlog4TerminalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Newlog4TerminalToolStripMenuItem.Click
        SetNewlog4Terminal(Not N4_Terminal)
        If Not N4_Terminal Then
            CharTextBox.AppendText(vbCrLf)
        End If
    End Sub

    ''' <summary>
    ''' Returns early when the mode is unchanged, so the command ID and logger ID are reset only
    ''' when the mode is actually switched on.
    ''' </summary>
    Private Sub SetNewlog4Terminal(ByVal enable As Boolean)
        If N4_Terminal = enable Then Exit Sub
        N4_Terminal = enable
        UpdateShortcutKeyMenuItems()
        Newlog4TerminalToolStripMenuItem.Checked = N4_Terminal
        If N4_Terminal Then
            '   set up to send terminal keystrokes as commands to Newlog 4 project
            N4_KeyBusy = False
            N4_ID = 0
            ' -1 marks the logger ID as unknown. UpdateNewlog4TerminalStatus leaves it out of the
            ' status label until N4Command stores an ID from a valid reply.
            N4_LoggerID = -1
            UpdateNewlog4TerminalStatus()
            CharTextBox.AppendText("Use ""?"" for help" & vbCrLf)
            N4PromptForNewCommand()
        Else
            IMToolStripStatusLabel.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Sent big-endian in bytes 0 and 1 of every Newlog 4 packet.
    ''' </summary>
    Private N4_ID As UInt16
    Private N4_LoggerID As Integer
    Private N4_KeyBusy As Boolean

    Private Sub UpdateNewlog4TerminalStatus()
        If N4_Terminal Then
            IMToolStripStatusLabel.Text = "Newlog 4 Terminal (Command ID=" & N4_ID
            If N4_LoggerID >= 0 Then IMToolStripStatusLabel.Text &= ", Logger ID=" & N4_LoggerID
            IMToolStripStatusLabel.Text &= ")"
        End If
    End Sub

    ''' <summary>
    ''' Opens the function keys window 300 pixels right of and 30 pixels below this form, or closes
    ''' it if it already exists.
    ''' </summary>
    Private Sub FunctionKeysToollStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FunctionKeysToollStripMenuItem.Click
        If Form1a.FunctionKeysObj Is Nothing Then
            Form1a.FunctionKeysObj = New FunctionKeysForm
            Form1a.FunctionKeysObj.Location = Me.Location + New System.Drawing.Size(300, 30)
            Form1a.FunctionKeysObj.Show()
        Else
            Form1a.FunctionKeysObj.Close()
        End If
    End Sub

    Private Sub ESCClosesWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ESCClosesWindowToolStripMenuItem.Click
        ' XOR with 8 flips only bit 3 of the option word. The checkmark is then set from that bit.
        Options.CurrentOptions.OptionsList1 = Options.CurrentOptions.OptionsList1 Xor 8
        ESCClosesWindowToolStripMenuItem.Checked = ((Options.CurrentOptions.OptionsList1 And 8) > 0)
    End Sub

    Private Sub TimeStampToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimeStampToolStripMenuItem.Click
        TimeStamp = Not TimeStamp
        TimeStampToolStripMenuItem.Checked = TimeStamp
    End Sub

    Private Sub ShowCommsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowCommsToolStripMenuItem.Click
        If Form1a.ShowCommsObj Is Nothing Then
            Form1a.ShowCommsObj = New ShowCommsForm
            Form1a.ShowCommsObj.SetTitle(PortToolStripStatusLabel.Text)
            Form1a.ShowCommsObj.Show()
            Me.Activate()
        Else
            Form1a.ShowCommsObj.Close()
        End If
    End Sub

    Private Sub SnapshotToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SnapshotToolStripMenuItem.Click
        Dim myReportForm As New ReportForm
        ' FormInUse stays True only while the modal report dialog is open.
        Form1a.FormInUse = True
        myReportForm.ReportMode = ReportForm.ReportType.Snapshot
        myReportForm.Basefile = Subroutines.DumpState(Nothing)
        myReportForm.ShowDialog()
        Form1a.FormInUse = False
    End Sub

    Private Sub ReportIssueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportIssueToolStripMenuItem.Click
        Dim myReportForm As New ReportForm
        Form1a.FormInUse = True
        myReportForm.ReportMode = ReportForm.ReportType.ReportIssue
        myReportForm.ShowDialog()
        Form1a.FormInUse = False
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox.ShowDialog()
    End Sub

    Friend Sub StartKeepModemAwakeTimer()
        ' The first tick comes after GCMDDELAY. Each tick then sets the interval to 15 seconds, so
        ' later carriage returns go out every 15 seconds.
        KeepModemAwakeTimer.Interval = GCMDDELAY
        Me.KeepModemAwakeTimer.Start()
    End Sub

    Friend Sub StopKeepModemAwakeTimer()
        Me.KeepModemAwakeTimer.Stop()
    End Sub

    Private Sub KeepModemAwakeTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeepModemAwakeTimer.Tick
        ' Send out a carriage return to
        ' ' keep modem awake so that the modem disconnect
        ' ' timer does not time out.
        KeepModemAwakeTimer.Interval = 15000
        Comms.LoggedSerialStringWrite(vbCr)
    End Sub

    Private Function GetLocationForBox() As System.Drawing.Point
        ' Gets the pixel position of the last character in the terminal text. That position is
        ' relative to the text box, so it is moved down by the menu strip height to place the
        ' prompt box over that character on the form.
        GetLocationForBox = New System.Drawing.Point(CType(Me.CharTextBox.GetPositionFromCharIndex(Len(Me.CharTextBox.Text) - 1), System.Drawing.Size))
        GetLocationForBox.Offset(0, Me.MenuStrip1.Size.Height)
    End Function

    ''' <summary>
    ''' Disables the terminal text box so that keys reach the prompt box. BoxResult is set to Ignore
    ''' as a "no answer yet" marker, and DoEvents keeps the UI responsive until Box_KeyPress or an
    ''' abort ends the wait. The keep-awake timer is stopped here even when it was not started.
    ''' </summary>
    Private Sub WaitForBox(ByVal keepalive As Boolean)
        CharTextBox.Enabled = False
        BoxResult = MsgBoxResult.Ignore
        If keepalive Then StartKeepModemAwakeTimer()
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop Until BoxResult <> MsgBoxResult.Ignore Or AbortModemComms
        StopKeepModemAwakeTimer()
        CharTextBox.Enabled = True
    End Sub
    ''' <summary>
    ''' Enter maps to Ok and Esc (character 27) to Abort. Setting Handled keeps those characters out
    ''' of the box text.
    ''' </summary>
    Private Sub Box_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PIN_TextBox.KeyPress, Password_TextBox.KeyPress, WITSkey_TextBox.KeyPress
        If e.KeyChar = vbCr Then
            BoxResult = MsgBoxResult.Ok
            e.Handled = True
        ElseIf e.KeyChar = Chr(27) Then
            BoxResult = MsgBoxResult.Abort
            e.Handled = True
        End If
    End Sub

    Private Sub BeginModemCommsSession()
        InModemCommsSession = True
        UpdateShortcutKeyMenuItems()
        CharTextBox.Cursor = Cursors.WaitCursor
        ' The terminal timer stays off for the whole session. EndModemCommsSession turns it back
        ' on only if the port is still open.
        TerminalTimer.Enabled = False
        AbortModemComms = False
        LastKey = vbNullChar
        EnableSavedModemRx = True
        SavedModemRx = ""
    End Sub

    Private Sub EndModemCommsSession()
        InModemCommsSession = False
        UpdateShortcutKeyMenuItems()
        StopKeepModemAwakeTimer()
        ' On a serial port error the window closes and the rest of the cleanup is skipped.
        If SerialPortError Then
            Me.Close()
            Exit Sub
        End If
        If SerialPort1.IsOpen Then
            With CharTextBox
                .SelectionStart = .TextLength
                ' Adds a line break only when there are at least two characters and the text does
                ' not already end with CRLF, so session output starts on a fresh line.
                If .TextLength >= 2 Then If Not .Text.EndsWith(vbCrLf) Then .AppendText(vbCrLf)
                .Cursor = System.Windows.Forms.Cursors.Default
            End With
            TerminalTimer.Enabled = True
        End If
        EnableSavedModemRx = False
    End Sub

    ''' <summary>
    ''' Values are distinct powers of two, so modes can be combined as bit flags.
    ''' </summary>
    Public Enum TelitMode As Short
        _2G = 1
        _3G = 2
        _4G_Cat1 = 4
        _4G_M = 8
        _4G_NB = 16
    End Enum

    Public Enum GPRSClass As Integer
        Undefined = 0
        CSD_SMS = 1
        GPRS_IP = 2
        CSD_SMS_GPRS_IP = 3
    End Enum

    Public Structure Modem
        Public Code As Byte
        Public Make As Subroutines.ModemMake
        Public Name As String
        Public Version As String
    End Structure

    ''' <summary>
    ''' Packet layout is: bytes 0 and 1 hold the command ID, big-endian; the payload follows; and
    ''' the last two bytes hold a CRC, low byte first, over everything before them. txpktlength
    ''' includes the CRC. A reply has a 6-byte header whose byte 5 is the payload length, then the
    ''' payload, then its CRC.
    ''' </summary>
    Private Function N4Command(ByRef txbuf() As Byte, ByVal txpktlength As Int16, ByRef rxbuf() As Byte) As Logger_N4_Protocol.N4_Error
        'max pkt size is 263 bytes
        Dim crc As UInt16
        Dim CmdTimeout As DateTime
        Dim bytestoread As Int16
        txbuf(0) = N4_ID >> 8
        txbuf(1) = N4_ID And &HFF
        crc = CRC_8408_Array(txbuf, 0, txpktlength - 2)
        txbuf(txpktlength - 2) = crc And &HFF
        txbuf(txpktlength - 1) = crc >> 8
        N4_CommsBusy = True
        ' Old input is discarded first so that stale bytes are not read as the reply header.
        LoggedDiscardInBuffer()
        LoggedSerialBufferWrite(txbuf, 0, txpktlength)
        'receive response    'max response length is 263 bytes
        CmdTimeout = Date.Now.AddSeconds(1 + (10 * (txpktlength + 6) / SerialPort1.BaudRate))
        While SerialBytesToRead() < 6
            If SerialPortError Then N4_CommsBusy = False : Return Logger_N4_Protocol.N4_Error.NoResponse
            If Date.Compare(Date.Now, CmdTimeout) > 0 Then
                Dim bytesavailable As Integer = SerialBytesToRead()
                LoggedDiscardInBuffer()
                N4_CommsBusy = False
                ' After a timeout, an empty buffer means no reply at all. A partial header counts
                ' as an invalid reply.
                Return IIf(bytesavailable = 0, Logger_N4_Protocol.N4_Error.NoResponse, Logger_N4_Protocol.N4_Error.InvalidResponse)
            End If
        End While
        LoggedSerialBufferRead(rxbuf, 0, 6)
        bytestoread = rxbuf(5)
        ' The payload length comes from header byte 5, and two CRC bytes follow the payload. With
        ' 255 bytes at 9600 baud the limit is 0.3 + 2570/9600, about 0.57 seconds.
        CmdTimeout = Date.Now.AddSeconds(0.3 + (10 * (bytestoread + 2) / SerialPort1.BaudRate))
        While SerialBytesToRead() < bytestoread + 2
            If SerialPortError Then N4_CommsBusy = False : Return Logger_N4_Protocol.N4_Error.NoResponse
            If Date.Compare(Date.Now, CmdTimeout) > 0 Then
                LoggedDiscardInBuffer()
                N4_CommsBusy = False
                Return Logger_N4_Protocol.N4_Error.InvalidResponse
            End If
        End While
        LoggedSerialBufferRead(rxbuf, 6, bytestoread + 2)
        ' The busy flag is cleared on every return path. Here that happens before the CRC check,
        ' since no more serial I/O follows.
        N4_CommsBusy = False
        ' The CRC covers the header and payload, bytestoread+6 bytes. It is compared with the low
        ' byte at index bytestoread+6 and the high byte at index bytestoread+7.
        crc = CRC_8408_Array(rxbuf, 0, bytestoread + 6)
        If crc <> (rxbuf(bytestoread + 7) * 256 + rxbuf(bytestoread + 6)) Then Return Logger_N4_Protocol.N4_Error.CRCError
        ' The logger's ID is taken from reply bytes 0 and 1, big-endian, and shown in the status
        ' label.
        N4_LoggerID = rxbuf(0) * 256 + rxbuf(1)
        UpdateNewlog4TerminalStatus()
        Return Logger_N4_Protocol.N4_Error.OK
    End Function

    ''' <summary>
    ''' The write packet is 8+length bytes: 'W', a big-endian address, a length byte, and then the
    ''' data copied from mem at offset into byte 6 onward. rbuff holds 9 bytes, exactly a status
    ''' reply: a 6-byte header, one status byte and the CRC.
    ''' </summary>
    Private Function N4WriteCommand(ByRef mem() As Byte, ByVal offset As UInt16, ByVal writeaddress As UInt16, ByVal length As Int16) As Logger_N4_Protocol.N4_Error
        Dim wbuff(7 + length) As Byte
        Dim ans As Logger_N4_Protocol.N4_Error
        Dim rbuff(8) As Byte
        wbuff(2) = CByte(Asc("W"))
        wbuff(3) = writeaddress >> 8
        wbuff(4) = writeaddress And &HFF
        wbuff(5) = length
        System.Buffer.BlockCopy(mem, offset, wbuff, 6, length)
        ans = N4Command(wbuff, 8 + length, rbuff)
        If ans <> 0 Then Return ans
        If rbuff(2) <> Asc("S") Then Return Logger_N4_Protocol.N4_Error.InvalidResponse  'should not happen
        ' A status reply carries the logger's result code in byte 6, and it is returned as the
        ' error value.
        Return rbuff(6)
    End Function

    ''' <summary>
    ''' rbuff holds 263 bytes, which is a 6-byte header, up to 255 data bytes and a 2-byte CRC. In
    ''' the 9-byte request, byte 6 stays zero ahead of the CRC.
    ''' </summary>
    Private Function N4ReadCommand(ByRef mem() As Byte, ByVal offset As UInt16, ByVal readaddress As UInt16, ByVal length As Int16) As Logger_N4_Protocol.N4_Error
        '255 bytes max
        Dim wbuff(8) As Byte
        Dim ans As Logger_N4_Protocol.N4_Error
        Dim rbuff(262) As Byte
        wbuff(2) = CByte(Asc("R"))
        wbuff(3) = readaddress >> 8
        wbuff(4) = readaddress And &HFF
        wbuff(5) = length
        ans = N4Command(wbuff, 9, rbuff)
        If ans <> 0 Then Return ans
        Select Case rbuff(2)
            Case Asc("S")
                Return rbuff(6)
            Case Asc("W")
                ' Copies the requested length, not the length byte in the reply header, from reply
                ' byte 6 into mem at offset.
                System.Buffer.BlockCopy(rbuff, 6, mem, offset, length)
                Return Logger_N4_Protocol.N4_Error.OK
            Case Else
                Return Logger_N4_Protocol.N4_Error.InvalidResponse  'should not happen
        End Select
    End Function

    ''' <summary>
    ''' Sends a 'G' packet with address 0, length 1 and the single action-flags byte at index 6,
    ''' then returns the status code from the logger's 'S' reply.
    ''' </summary>
    Private Function N4ModemPassThroughCommand(ByVal actionflags As Byte) As Logger_N4_Protocol.N4_Error
        Dim wbuff(8) As Byte
        Dim ans As Logger_N4_Protocol.N4_Error
        Dim rbuff(8) As Byte
        wbuff(2) = CByte(Asc("G"))
        wbuff(3) = 0
        wbuff(4) = 0
        wbuff(5) = 1
        wbuff(6) = actionflags
        ans = N4Command(wbuff, 9, rbuff)
        If ans <> 0 Then Return ans
        If rbuff(2) <> Asc("S") Then Return Logger_N4_Protocol.N4_Error.InvalidResponse  'should not happen
        Return rbuff(6)
    End Function

End Class
