' Menu handlers on the terminal form that drive a modem over the shared serial port. They
' configure it with AT command sequences chosen by logger protocol and modem make, send a .dwl
' file in XMODEM-style checksum blocks, request the SIM's own number by SMS and read the reply,
' program a WITS key, and open or close a message form. Each session handler checks the port rate,
' calls BeginModemCommsSession, and sends every later exit to a label that calls
' EndModemCommsSession. ModemCmd leaves the modem's reply in Rx, and a True result from it
' abandons the sequence. Long waits poll with Application.DoEvents so the form stays responsive
' and AbortModemComms can be seen.
Option Explicit On

Imports System.Device.Location
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports System.Management

Partial Friend Class TerminalForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entry box for the WITS key. It is visible only while a key is being typed, and it is placed
    ''' over the terminal text so the input sits on the prompt line.
    ''' </summary>
    Friend WithEvents WITSkey_TextBox As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Message form opened and closed by the Send Message menu item; it is Nothing until first
    ''' opened.
    ''' </summary>
    Friend SendMsgObj As SendMsgForm

    ''' <summary>
    ''' Escape sequence written straight to the port during the 115200-to-9600 sequence, bypassing
    ''' ModemCmd and its reply check.
    ''' </summary>
    Const MODEMESCAPE As String = vbCr & "---" & vbCr
    Const NEED12009600 As String = "Must be talking to modem at 9600, or ready to wake logger at 1200"""
    Const ESCAPEPREDELAY As Integer = 1100    'millisecs before and after sending escape sequence
    'need wait time > S12 command (50hSecs) to avoid "OK" being sent as part of escape sequence

    Private Sub ConfigureModemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfigureModemToolStripMenuItem.Click
        ' Holds codes from Subroutines.ParseModemError; 0 means no error was found in the reply.
        Dim ErrorCode As Integer

        ' Only 1200 bps is accepted here. Exit Sub is used because no session has begun yet.
        If Comms.SerialPort1.BaudRate <> 1200 Then
            MsgBox("Must be ready to wake logger at 1200bps.",
                    MsgBoxStyle.Exclamation, "DrameNex - Configure Modem")
            Exit Sub
        End If

        ' From here on every failure jumps to Done so the session is always ended; a True from
        ' WakeLoggerModem abandons the session.
        BeginModemCommsSession()
        If WakeLoggerModem() Then GoTo Done

        Select Case Comms.CurrentProtocol
            Case Comms.LoggerProtocol.C4
                ' The WaitForATOK result selects how flow control is set. On 0 it is sent as a
                ' checked command, on 1 it is written without waiting for a reply, and on 2 the
                ' modem is first moved from 115200 to 9600. Any other value goes straight on to
                ' configuring.
                Select Case WaitForATOK()
                    Case 0
                        If ModemCmd("AT+IFC=0,0", -1) Then GoTo Done
                    Case 1
                        Comms.LoggedSerialStringWrite("AT+IFC=0,0" & vbCr)
                        RxClear()
                    Case 2
                        CharTextBox.AppendText("Change rate from 115200 to 9600...")
                        ' Each write is followed by RxClear so stray replies do not reach the next
                        ' step. The local port rate is changed between writes: G and AT+IPR=9600
                        ' go out at 115200, the later commands at 9600, and AT&W then stores the
                        ' setting.
                        Comms.LoggedSerialStringWrite(MODEMESCAPE)
                        RxClear()
                        Comms.LoggedSerialStringWrite("J11" & vbCr)
                        RxClear()
                        Comms.SerialPort1.BaudRate = 115200
                        Comms.LoggedSerialStringWrite("G" & vbCr)
                        RxClear()
                        Comms.LoggedSerialStringWrite("AT+IPR=9600" & vbCr)
                        RxClear()
                        Comms.LoggedSerialStringWrite(MODEMESCAPE)
                        RxClear()
                        Comms.LoggedSerialStringWrite("J96" & vbCr)
                        RxClear()
                        Comms.SerialPort1.BaudRate = 9600
                        Comms.LoggedSerialStringWrite("G" & vbCr)
                        RxClear()
                        Comms.LoggedSerialStringWrite("AT+IFC=0,0" & vbCr)
                        RxClear()
                        If ModemCmd("AT&W", -1) Then GoTo Done
                        CharTextBox.AppendText("OK" & vbCrLf)
                End Select
            Case Comms.LoggerProtocol.N4
                ' For N4, any nonzero WaitForATOK result abandons the session.
                If WaitForATOK() > 0 Then GoTo Done
        End Select

        CharTextBox.AppendText("Configuring...")
        ' The Make, Code, Version and Name of CurrentModem steer every branch below; a True result
        ' here abandons.
        If GetModemType() Then GoTo Done

        Select Case Comms.CurrentProtocol
            Case Comms.LoggerProtocol.C4
                Select Case CurrentModem.Make
                    Case Subroutines.ModemMake.SierraWireless
                        If ModemCmd("ATE1", -1) Then GoTo Done
                        If ModemCmd("AT+CMEE=1", -1) Then GoTo Done
                        If ModemCmd("AT+CMGF=0", -1) Then GoTo Done
                        ' Hardware flow control is set only when the logger's feature flags mark
                        ' the modem as always on.
                        If Logger_C4_Protocol.CurrentFeatures_C4.ModemAlwaysOn Then
                            If ModemCmd("AT+IFC=2,2", -1) Then GoTo Done
                        End If
                        If ModemCmd("AT+WAIP=1", -1) Then GoTo Done
                        'Wait for SIM to respond - up to 30 secs
                        Dim TStart As Date = DateAdd(DateInterval.Second, 30, Date.Now)
                        ' TStart is a deadline, not a start time. The loop re-queries AT+CNMI?
                        ' until the reply parses with no error or 30 seconds pass. Codes 100515
                        ' and 100302 are retried after an extra second. Code 100310 prints SIM not
                        ' detected and any other code prints the raw reply, and both abandon.
                        Do
                            If ModemCmd("AT+CNMI?", -1) Then GoTo Done
                            ErrorCode = Subroutines.ParseModemError(Rx)
                            Select Case ErrorCode
                                Case 0
                                    GoTo SimReady
                                Case 100515, 100302
                                    Delay(1000) ' longer delay
                                Case Else
                                    CharTextBox.AppendText(CStr(IIf(ErrorCode = 100310, _
                                                      "** SIM not detected **", Rx)) & vbCrLf)
                                    GoTo Done
                            End Select
                        Loop While TStart >= Date.Now
                        ' Reached only when the deadline passes while the retry codes are still
                        ' being returned.
                        CharTextBox.AppendText("** Timeout waiting for SIM (>" & CStr(TRYMODEMCOMMS) & " secs) **" & vbCrLf)
                        GoTo Done
' Jumped to only on a clean AT+CNMI? reply, which skips the timeout message.
SimReady:
                        If ModemCmd("AT+CNMI=2,0", -1) Then GoTo Done
                        If ModemCmd("AT+CLIP=1", -1) Then GoTo Done
                        If ModemCmd("AT+WGPRS=4,,,8", -1) Then GoTo Done     ' release class CC GPRS
                        If ModemCmd("AT+CREG=2", -1) Then GoTo Done
                        If ModemCmd("AT+CGREG=2", -1) Then GoTo Done
                        If ModemCmd("AT+CGEREP=0,0", -1) Then GoTo Done     ' no GPRS indications
                        If ModemCmd("AT+WIND=8201", -1) Then GoTo Done
                        If ModemCmd("AT+CTZU=0", -1) Then GoTo Done
                        ' Codes 2 to 7 get AT+WHCNF=9,1, and get the extra WHCNF=8 setting only
                        ' when Version is at least "R7.53". The comparison is on text, character
                        ' by character, so "R7.60" passes and "R7.5" does not.
                        Select Case CurrentModem.Code
                            Case 2 To 7
                                If CurrentModem.Version >= "R7.53" Then
                                    If ModemCmd("AT+WHCNF=8,1,2,0,1,0", -1) Then GoTo Done
                                End If
                                If ModemCmd("AT+WHCNF=9,1", -1) Then GoTo Done
                        End Select
                        If ModemCmd("AT+CSAS", -1) Then GoTo Done
                        ' The reply to AT+CSAS is parsed again, and any nonzero code is reported
                        ' as a missing SIM.
                        ErrorCode = Subroutines.ParseModemError(Rx)
                        If ErrorCode Then
                            CharTextBox.AppendText("** SIM not detected **")
                            GoTo Done
                        End If

                    Case Subroutines.ModemMake.Telit
                        ' The Telit path sets the modem's own rate to 9600 first, with a 100 ms
                        ' pause before the next command.
                        If ModemCmd("AT+IPR=9600", -1) Then GoTo Done
                        Delay(100)
                        If ModemCmd("AT&P", -1) Then GoTo Done
                        If ModemCmd("AT#QSS=1", -1) Then GoTo Done
                        If ModemCmd("AT+CMEE=1", -1) Then GoTo Done  'Report real network errors
                        If ModemCmd("AT+CMGF=0", -1) Then GoTo Done
                        If ModemCmd("AT+CREG=0", -1) Then GoTo Done
                        If ModemCmd("AT+CGREG=0", -1) Then GoTo Done
                        If ModemCmd("AT#E2ESC=1", -1) Then GoTo Done     'allow +++ escape sequence
                        If ModemCmd("AT+CTZU=1", -1) Then GoTo Done     'enable daylight adjustment
                        If ModemCmd("AT#NITZ=7,0", -1) Then GoTo Done     'use NITZ and AT+CTZU=1 to keep time updated
                        If ModemCmd("AT+CNMI=2,0", -1) Then GoTo Done     'route incoming msgs direct to TE (don't store in SIM)
                        If ModemCmd("AT#SCFG=1,1,550,90,600,5", -1) Then GoTo Done  'set GPRS context 1 (IP addr, APN, DNS etc)
                        If ModemCmd("AT#SCFGEXT=1,2,0,0,0,0", -1) Then GoTo Done    'set GPRS context 1 (retrans etc)
                        If ModemCmd("AT#SCFGEXT2=1,0,1", -1) Then GoTo Done    'set max packet size
                        If ModemCmd("AT+CFUN=5", -1) Then GoTo Done    'deregister, start SIM application and disable RF
                        ' Only the low two bits of Freqs_2G_4G are tested. When they are not both
                        ' set, caller ID and the class 8 setting are added.
                        If (Freqs_2G_4G And 3) < 3 Then    '3G-only, or 2G and 3G
                            If ModemCmd("AT+CLIP=1", -1) Then GoTo Done    'Calling Line Presentation  = on
                            If ModemCmd("AT#MSCLASS=8,0", -1) Then GoTo Done    'GPRS class 8 with no TCP/IP stack activation.
                        End If
                        If CurrentModem.Code >= 32 And CurrentModem.Code <= 39 Then
                            If ModemCmd("AT#RXDIV=0", -1) Then GoTo Done    'select diversity antenna
                        End If
                        ' For codes 48 to 61, and for the GPIO lines on codes 60 and 61, the
                        ' ModemCmd result is ignored, so a rejected command there does not abandon
                        ' configuration.
                        If CurrentModem.Code >= 48 And CurrentModem.Code <= 61 Then
                            'May fail if not able to operate on current band, so ignore any errors
                            ModemCmd("AT#CCIOTOPT=0001", -1)
                        End If
                        If CurrentModem.Code = 60 Or CurrentModem.Code = 61 Then
                            ModemCmd("AT#GPIO=1,0,9", -1)   'GPS antenna power
                            ModemCmd("AT#GPIO=2,0,10", -1)   '3v3 switching power
                        End If
                    Case Else
                        CharTextBox.AppendText("Unrecognised modem:" & CurrentModem.Name & vbCrLf)
                        GoTo Done
                End Select
                ' Stores the profile for both the Sierra Wireless and Telit paths; an unrecognised
                ' make has already jumped to Done.
                If ModemCmd("AT&W", -1) Then GoTo Done

                'start GPRS session
                If CurrentModem.Code < 32 Then 'Telit modems don't need this
                    ' Only codes below 32 start the modem application, with a 10 second reply
                    ' timeout.
                    If ModemCmd("AT+WOPEN=1", 10000) Then GoTo Done   'start modem application
                End If

            Case Comms.LoggerProtocol.N4
                If ModemCmd("AT&P", -1) Then GoTo Done    'select one of two available user profiles-always forces profile 0 after power cycle
                If ModemCmd("AT+CMEE=1", -1) Then GoTo Done  'Report real network errors
                If ModemCmd("AT+CFUN=5", -1) Then GoTo Done   ' SIM active and RF inactive
                If ModemCmd("AT#SCFG=1,1,550,90,600,5", -1) Then GoTo Done    'set GPRS context 1 (IP addr, APN, DNS etc)
                If ModemCmd("AT#SCFGEXT=1,1,1,0", -1) Then GoTo Done    'set GPRS context 1 (retrans etc)
                If ModemCmd("AT#MSCLASS=8", -1) Then GoTo Done  ' GPRS class 8
                If ModemCmd("AT+CMGF=0", -1) Then GoTo Done 'PDU format for SMS
                If ModemCmd("AT+CNMI=2,0", -1) Then GoTo Done 'route incoming msgs direct to TE (don't store in SIM)

                ' Extra setup depends on the modem code; other codes go straight to the LED save
                ' and AT&W.
                Select Case CurrentModem.Code
                    Case 40 'ME910-GL
                        If ModemCmd("AT#SLED=2", -1) Then GoTo Done
                    Case 58 To 59  'ME310G1 family
                        If ModemCmd("AT#BND=5,0,524416,0,0", -1) Then GoTo Done
                        ' For code 58, success of AT+WS46=12 (ModemCmd returning False) jumps past
                        ' the two WS46 commands below, and failure abandons. Code 59 runs both
                        ' WS46 commands instead. Both codes then reach the GPIO and LED commands.
                        If CurrentModem.Code = 58 Then  'ME310G1-WW
                            If Not ModemCmd("AT+WS46=12", -1) Then
                                GoTo NoWS46_12
                            Else
                                GoTo Done
                            End If
                        End If
                        'continue here for ME310G1-NA etc
                        If ModemCmd("AT+WS46=28", -1) Then GoTo Done
                        If ModemCmd("AT#WS46=0", -1) Then GoTo Done
NoWS46_12:
                        If ModemCmd("AT#GPIO=1,0,2", -1) Then GoTo Done      'connect external antenna and LEDs
                        If ModemCmd("AT#SLED=4", -1) Then GoTo Done      'connect external antenna and LEDs
                        ' The result is ignored here, as in the C4 branch, so a rejected option
                        ' does not stop configuration.
                        ModemCmd("AT#CCIOTOPT=0001", -1)
                End Select
                If ModemCmd("AT#SLEDSAV", -1) Then GoTo Done
                If ModemCmd("AT&W", -1) Then GoTo Done
        End Select

        CharTextBox.AppendText("OK" & vbCrLf)
        ' The keep-awake timer runs only while the question box is open, so the modem stays up
        ' however long the user takes to answer.
        StartKeepModemAwakeTimer()
        Dim Result As MsgBoxResult = MsgBox("Configuration complete." & vbCrLf & "Switch modem off now?",
         MsgBoxStyle.Question + MsgBoxStyle.YesNo, "DrameNex - Configure Modem")
        StopKeepModemAwakeTimer()
        If Result = MsgBoxResult.Yes Then
            ' A quiet gap of ESCAPEPREDELAY milliseconds precedes the off command.
            Delay(ESCAPEPREDELAY)
            Comms.LoggedSerialStringWrite(MODEMOFF)
        End If

Done:
        ' Every path after BeginModemCommsSession ends here.
        EndModemCommsSession()
    End Sub


    Private Sub DWLTransferToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DWLTransferToolStripMenuItem.Click
        ' The whole file is held in memory; FileBufCtr is the offset of the next block's first
        ' byte.
        Dim FileBuf() As Byte
        Dim FileBufCtr As Integer
        Dim OldText As String
        Dim Pc As Integer
        Dim Percent As Double
        Dim StartTime As DateTime
        Dim TotToSend As Integer
        ' Declared as Byte, starting at 1 and wrapping after 255, as XMODEM block numbers do.
        Dim TxBlockNo As Byte
        Dim TxBlock() As Byte      '132 byte buffer for block being transmitted
        Dim T As String, Time As Double

        ' Either rate is accepted. This check exits to Done, which skips EndModemCommsSession
        ' because no session has started yet.
        If Comms.SerialPort1.BaudRate <> 1200 And Comms.SerialPort1.BaudRate <> 9600 Then
            MsgBox(NEED12009600, MsgBoxStyle.Exclamation, "DrameNex - DWL Transfer")
            GoTo Done
        End If

        BeginModemCommsSession()
        If WakeLoggerModem() Then GoTo GetOut
        If WaitForATOK() > 0 Then GoTo GetOut
        ' Keeps the modem awake while the user picks a file; the timer is stopped again before
        ' AT+WDWL.
        StartKeepModemAwakeTimer()

        With DWLOpenFileDialog
            .InitialDirectory = Options.CurrentOptions.DWLFileDir
            .FileName = Options.LastDWLFileName
            .Title = My.Application.Info.ProductName
            .Filter = "DWL files (*.dwl)|*.dwl|All files (*.*)|*.*"
            If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then GoTo GetOut
            Options.LastDWLFileName = Path.GetFileName(.FileName)
            If Options.CurrentOptions.DWLFileDir <> Path.GetDirectoryName(.FileName) Then
                ' Yes makes this folder the default and saves it. No keeps the old default and
                ' carries on. Cancel abandons the transfer.
                Select Case MsgBox("Directory for this DWL file is different from the program default." & vbCrLf & vbCrLf _
                 & "Set program default to this directory?",
                  CInt(MsgBoxStyle.Question) Or CInt(MsgBoxStyle.YesNoCancel))
                    Case MsgBoxResult.Cancel : GoTo GetOut
                    Case MsgBoxResult.Yes : Options.CurrentOptions.DWLFileDir = Path.GetDirectoryName(.FileName)
                                            Options.SaveOptions(Options.SaveOptionsMasks.Files)
                End Select
            End If
        End With

        Try
            FileBuf = My.Computer.FileSystem.ReadAllBytes(DWLOpenFileDialog.FileName)
        Catch ex As Exception
            MsgBox("Error loading file" & vbCrLf & DWLOpenFileDialog.FileName, MsgBoxStyle.Exclamation)
            GoTo GetOut
        End Try

        StopKeepModemAwakeTimer()
        ' The reply must contain +WDWL. The modem must then send NAK (21), which in XMODEM
        ' checksum mode tells the sender to begin.
        If ModemCmd("AT+WDWL", GCMDDELAY) Then GoTo GetOut
        If Not Rx.Contains("+WDWL") Then
            MsgBox("No reply from modem", MsgBoxStyle.Exclamation)
            GoTo GetOut
        End If
        CharTextBox.AppendText("Transferring... ")
        ' Text before the progress figure. Each update selects everything after it and replaces
        ' it, so progress rewrites one spot instead of appending.
        OldText = CharTextBox.Text
        If WaitFor_ACK_NAK(20) <> 21 Then    'NAK
            MsgBox("No NAK from modem", MsgBoxStyle.Exclamation)
            GoTo GetOut
        End If

        StartTime = DateTime.Now
        TotToSend = FileBuf.Length
        TxBlockNo = 1
        FileBufCtr = 0
        ' Layout: byte 0 is SOH, byte 1 the block number, byte 2 its complement (255 minus the
        ' number), bytes 3 to 130 the data, and byte 131 the checksum.
        ReDim TxBlock(0 To 131)    '128 data bytes + 3 header bytes (SOH, block no, 255-block no) + 1 checksum byte
        Do While TotToSend > 0
            TxBlock(0) = 1    'SOH
            TxBlock(1) = TxBlockNo
            TxBlock(2) = 255 - TxBlockNo
            ' Example: a 1000 byte file sends seven full blocks (896 bytes). The last block then
            ' has BytesThisBlock = 104, and bytes 107 to 130 are padded with 26.
            Dim BytesThisBlock As Byte = IIf(TotToSend > 128, 128, TotToSend)
            Buffer.BlockCopy(FileBuf, FileBufCtr, TxBlock, 3, BytesThisBlock)
            If BytesThisBlock < 128 Then 'pad last block with SUB
                For Pc = 3 + BytesThisBlock To 3 + 127
                    TxBlock(Pc) = 26
                Next
            End If
            ' The checksum is the sum of the 128 data bytes only, kept to its low 8 bits. For
            ' example, 128 bytes of 26 sum to 3328, which is stored as 0.
            Dim CheckSum As Integer = 0
            For Pc = 3 To 131 - 1    'data bytes only
                CheckSum = CheckSum + TxBlock(Pc)
            Next
            TxBlock(131) = CheckSum And 255
            ' Any reply other than ACK (6) resends the same block, including NAK or a 5 second
            ' timeout returning -1. The block is sent at most twice.
            Dim Retries As Short = 0
            Do
                Retries = Retries + 1
                If Retries > 2 Then
                    MsgBox("No ACK from modem after 2 tries", MsgBoxStyle.Exclamation)
                    GoTo GetOut
                End If
                Comms.LoggedSerialBufferWrite(TxBlock, 0, 132)   'actually transmit block
                T = ""
                ' Remaining time is elapsed time scaled by bytes left over bytes sent. After 10 s
                ' with 2560 of 12800 bytes sent, 10 × 10240 / 2560 gives 40 s, shown as "00:40"
                ' with 20.0%. The 2 s and FileBufCtr checks skip the estimate at the start.
                Time = (DateTime.Now - StartTime).TotalSeconds
                If Time > 2 AndAlso FileBufCtr > 0 Then      '2 secs - avoid divide by zero errors
                    ' TimeSpan text is hh:mm:ss with an optional fraction, so the five characters
                    ' after the first colon are mm:ss.
                    T = TimeSpan.FromSeconds(Time * (FileBuf.Length - FileBufCtr) / FileBufCtr).ToString    'get hh:mm:ss.ms
                    T = ", " & Mid(T, InStr(T, ":") + 1, 5) & " remaining"       'get mm:ss
                End If
                CharTextBox.Select(OldText.Length, CharTextBox.Text.Length - OldText.Length)
                Percent = 100 * FileBufCtr / FileBuf.Length
                CharTextBox.SelectedText = Percent.ToString("0.0") & "%" & T
            Loop Until WaitFor_ACK_NAK(5) = 6    'ACK
            ' Checked only once a block is acknowledged; a CR ends the modem's download command
            ' before leaving.
            If AbortModemComms Then      'user aborted the terminal session
                Comms.LoggedSerialStringWrite(vbCr)    'exit AT+WDWL command
                GoTo GetOut
            End If
            ' Advances by a full 128 even on the short last block; the loop still ends because
            ' TotToSend reaches 0.
            FileBufCtr = FileBufCtr + 128
            ' 255 + 1 = 256, masked to 0, so the numbering runs 1 to 255, then 0, 1, and so on.
            TxBlockNo = (TxBlockNo + 1) And 255   'ensure blockCount rolls from 255 to zero
            TotToSend = TotToSend - BytesThisBlock
        Loop
        ' EOT reuses the block buffer. Only its first byte is sent, and it must be answered with
        ' ACK within 10 seconds.
        TxBlock(0) = 4 'EOT
        Comms.LoggedSerialBufferWrite(TxBlock, 0, 1)   'only actually transmit EOT
        If WaitFor_ACK_NAK(10) <> 6 Then    'ACK
            MsgBox("No ACK from modem after final EOT", MsgBoxStyle.Exclamation)
            GoTo GetOut
        End If

        ' A plain AT follows the transfer, and its reply is discarded.
        Comms.LoggedSerialStringWrite("AT" & vbCr)
        RxClear()
        CharTextBox.Select(OldText.Length, CharTextBox.Text.Length - OldText.Length)
        CharTextBox.SelectedText = "100%... " & "OK"

        StartKeepModemAwakeTimer()
        Dim Result As MsgBoxResult = MsgBox("Transfer complete." & vbCrLf & "Switch modem off now?",
         MsgBoxStyle.Question + MsgBoxStyle.YesNo, "DrameNex - DWL Transfer")
        StopKeepModemAwakeTimer()
        If Result = MsgBoxResult.Yes Then
            Delay(ESCAPEPREDELAY)
            Comms.LoggedSerialStringWrite(MODEMOFF)
        End If

GetOut:
        ' Exits after the session has started land here; Done below skips EndModemCommsSession.
        EndModemCommsSession()

Done:
    End Sub

    ' Returns the first byte received, or -1 on timeout or error
    Private Function WaitFor_ACK_NAK(timeout As Short) As Short
        Dim TStart As DateTime

        ' TStart is the deadline, timeout seconds ahead. The body runs at least once, so a byte
        ' already waiting is returned even with a zero timeout.
        TStart = DateAdd(DateInterval.Second, timeout, DateTime.Now)
        Do
            Try
                ' Any byte is returned as it is, not only ACK or NAK; callers compare it with 6
                ' and 21.
                If Comms.SerialPort1.BytesToRead > 0 Then
                    Return Comms.LoggedSerialByteRead()
                End If
            Catch ex As Exception
                ' A read failure sets the shared SerialPortError flag and reports -1, the same as
                ' a timeout.
                Comms.SerialPortError = True
                Return -1
            End Try
            ' Yields to the form between polls. There is no sleep, so the loop polls as fast as
            ' DoEvents returns.
            Application.DoEvents()
        Loop While TStart >= DateTime.Now
        Return -1
    End Function

    Private Sub RequestOwnNumberSMSToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RequestOwnNumberSMSToolStripMenuItem.Click
        ' Holds the class text read from the modem, quotes included, so it can be written back at
        ' Done.
        Dim [Class] As String = ""    ' Storage for service class to be used for SMS (over-ride default)
        Dim ModemError As Integer
        Dim DestinationAddress As String
        Dim TOAofDestinationAddress As String
        Dim PDU As String
        Dim Result As Short
        Dim SearchStart As Short
        Dim PDUStart As Short
        Dim SecondPart As String
        Dim PDUInfo As String
        Dim T As DateTime
        Dim Timeout As DateTime
        Dim GottaWarnYouBoutTheRegister As Boolean
        ' Stays -1 until the reply message is found; its list index is then used to delete the
        ' message.
        Dim MsgID As Short = -1

        ' Exit Sub rather than GoTo Done, because no session has begun.
        If Comms.SerialPort1.BaudRate <> 9600 Then
            MsgBox(NEED9600, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        BeginModemCommsSession()

        ' An empty reply is taken to mean that no modem answered.
        ModemCmd("AT+CGCLASS?", -1)
        If Rx = "" Then
            MsgBox(NEEDMODEM, MsgBoxStyle.Exclamation)
            GoTo Done
        End If

        If Rx.Contains("CGCLASS:") Then
            ' Takes the reply from its first quote to the end, so a +CGCLASS: "CG" reply gives
            ' "CG" with its quotes. Only "CG" is switched to "CC", but any class read here is
            ' written back at Done.
            [Class] = Mid(Rx, InStr(Rx, """"))
            If [Class] = """CG""" Then    ' Send SMS as "CC"
                ModemCmd("AT+CGCLASS=""CC""", 10000)
                ModemError = Subroutines.ParseModemError(Rx)
                If ModemError Then
                    MsgBox("Cannot register for SMS." & vbCrLf & Rx, MsgBoxStyle.Exclamation)
                    GoTo Done
                End If
            End If
        End If

        'Timeout after 30 seconds
        T = DateTime.Now
        ' Polls registration once a second for up to 30 s. The loop condition 1 = 0 is never true,
        ' so the loop ends only by Exit Do or the timeout jump.
        Timeout = T.AddSeconds(30)
        GottaWarnYouBoutTheRegister = False
        Do
            ModemCmd("AT+CREG?", -1)
            ' Matches status 1 or 5 in the +CREG reply, the registered-home and registered-roaming
            ' values of the standard.
            If Rx.Contains(",1") Or Rx.Contains(",5") Then    ' we are ready to send/receive SMS
                ' The flag makes "Registering" print once, and "Registered" print only if a wait
                ' was shown.
                If GottaWarnYouBoutTheRegister Then
                    CharTextBox.AppendText("Registered" & vbCrLf)
                End If
                Exit Do
            Else
                If GottaWarnYouBoutTheRegister = False Then
                    GottaWarnYouBoutTheRegister = True
                    CharTextBox.AppendText("Registering for SMS... ")
                End If
            End If
            If Timeout < DateTime.Now Then
                CharTextBox.AppendText("** Timeout **" & vbCrLf)
                GoTo Done
            End If
            Delay(1000)
        Loop Until 1 = 0

        ModemCmd("AT+CIMI", -1)

        ' The IMSI prefix returned by AT+CIMI selects which destination the request goes to.
        If Rx.StartsWith("90128") Then    'test SIM
            DestinationAddress = "555000123" 'message goes to the test number
        Else
            DestinationAddress = "+447700900123" 'message relay
        End If
        ' A leading + marks an international number: type 91 is used and the + is dropped before
        ' encoding. Any other number gets type 81.
        If DestinationAddress.StartsWith("+") Then
            TOAofDestinationAddress = "91"      'international type of address
            DestinationAddress = Mid(DestinationAddress, 2)
        Else
            TOAofDestinationAddress = "81"      'national type of address
        End If

        ' The digit count is taken before padding, then the digits follow in swapped pairs. For
        ' example, "12345" gives length 05, is padded to "12345F" and is encoded as "2143F5",
        ' before the fixed tail is added.
        PDU = "001100" & DestinationAddress.Length.ToString("X2") & TOAofDestinationAddress
        If DestinationAddress.Length Mod 2 = 1 Then DestinationAddress = DestinationAddress & "F"   'F pad for odd length
        For CTR1 As Integer = 1 To DestinationAddress.Length - 1 Step 2          'swap the nibbles
            PDU = PDU & Mid(DestinationAddress, CTR1 + 1, 1) & Mid(DestinationAddress, CTR1, 1)
        Next
        PDU = PDU & "0000AD0174"

        ModemCmd("AT+CMGF=0", -1)
        CharTextBox.AppendText("Sending request message... ")
        ' The count passed to AT+CMGS is the PDU's octets (two hex characters each) minus the
        ' leading one, which the command's length excludes.
        ModemCmd("AT+CMGS=" & CStr(PDU.Length \ 2 - 1), -1)   'expect ">" prompt
        Comms.LoggedSerialStringWrite(PDU & Chr(26)) 'Ctrl-Z terminator

        ' The reply accumulates across reads until OK followed by CR LF. Everything up to and
        ' including the echoed Ctrl-Z is dropped first, so the echoed PDU is not searched.
        Rx = ""
        Do
            Application.DoEvents()
            If AbortModemComms Then GoTo Done
            Rx = Rx & Comms.LoggedSerialReadExisting(-1)
            SearchStart = InStr(Rx, Chr(26))  'get rid of the ctrl-Z (terminator)
            If SearchStart > 0 Then Rx = Mid(Rx, SearchStart + 1)
            ' On ERROR it waits 100 ms for the rest of the line and removes every CR and LF to
            ' join the reply onto one line. It then appends the description and help from
            ' Subroutines.FindModemErrorFromString when an error number is found.
            If Rx.Contains("ERROR") Then
                Delay(100)
                Rx = Rx & Comms.LoggedSerialReadExisting(-1)
                Do
                    SearchStart = InStr(Rx, vbCr)
                    If SearchStart = 0 Then SearchStart = InStr(Rx, vbLf)
                    If SearchStart > 0 Then
                        Rx = Microsoft.VisualBasic.Left(Rx, SearchStart - 1) & Mid(Rx, SearchStart + 1)
                    End If
                Loop Until SearchStart = 0
                Dim MError As Subroutines.ModemError = Subroutines.FindModemErrorFromString(Rx)
                If MError.Number >= 0 Then
                    Rx = Rx & vbCrLf & MError.Description
                    If MError.Help.Length > 0 Then
                        Rx = Rx & vbCrLf & MError.Help
                    End If
                End If
                MsgBox("Error sending message: " & Rx, MsgBoxStyle.Exclamation)
                GoTo Done
            End If
        Loop Until Rx.Contains("OK" & vbCr & vbLf)
        CharTextBox.AppendText("OK" & vbCrLf)
        CharTextBox.AppendText("Waiting for reply... ")

        T = DateTime.Now
        ' Waits up to 2 minutes for the reply, listing stored messages each second and checking
        ' AbortModemComms on every pass.
        Timeout = T.AddMinutes(2)
        MsgID = -1
        Do
            Delay(1000)
            Application.DoEvents()
            If AbortModemComms Then GoTo Done
            If Timeout < DateTime.Now Then
                CharTextBox.AppendText("** Timeout **" & vbCrLf)
                GoTo Done
            End If

            ' Each +CMGL: header line is followed by a PDU line; the scan walks the headers from
            ' SearchStart.
            ModemCmd("AT+CMGL=4", 20000)
            SearchStart = 1
            Do
                SearchStart = InStr(SearchStart, Rx, "+CMGL:")
                If SearchStart > 0 Then
                    ' InStr returns 0 when no CRLF follows, so a PDUStart of 2 means the header is
                    ' the last line.
                    PDUStart = InStr(SearchStart, Rx, vbCrLf) + 2
                    If PDUStart = 2 Then Exit Do  'nothing to read

                    ' A line starting with + is another header, so scanning resumes there.
                    If Mid(Rx, PDUStart, 1) = "+" Then  'no PDU on this line, look for another
                        SearchStart = PDUStart
                    Else
                        Result = CShort(InStr(PDUStart, Rx, vbCrLf))
                        ' With no closing CRLF, the PDU runs to the end of Rx.
                        If Result = 0 Then Result = Rx.Length + 1
                        SecondPart = Mid(Rx, PDUStart, Result - PDUStart)
                        'SecondPart will hold PDU entry
                        PDUInfo = Subroutines.GetPDUInfo(SecondPart, 2)
                        If PDUInfo.StartsWith("Your number is:") Then
                            CharTextBox.AppendText(PDUInfo & vbCrLf)
                            ' The index is read from the four characters after "+CMGL:". Val skips
                            ' the space and stops at the comma, so "+CMGL: 3,1" gives 3.
                            MsgID = CShort(Val(Mid(Rx, SearchStart + 6, 4)))
                            Exit Do
                        Else
                            ' Scanning resumes after this PDU line. When no further header is
                            ' found, SearchStart becomes 0 and MsgID stays -1 for another poll.
                            SearchStart = Result    'look for another
                        End If
                    End If
                End If
            Loop Until SearchStart = 0
        Loop Until MsgID >= 0
        ' Deletes the reply message so a later request does not find it.
        ModemCmd("AT+CMGD=" & CStr(MsgID), 10000)
Done:
        ' Restores the class read at the start, whether or not it was changed.
        If [Class] <> "" Then ModemCmd("AT+CGCLASS=" & [Class], -1)
        EndModemCommsSession()
    End Sub


    Private Sub SendMsgToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SendMsgToolStripMenuItem.Click
        ' Toggles the message form: it creates and shows one when none is held, and otherwise
        ' closes the held instance.
        If SendMsgObj Is Nothing Then
            SendMsgObj = New SendMsgForm
            SendMsgObj.Show()
        Else
            SendMsgObj.Close()
        End If
    End Sub


    Private Sub ProgramWITSSecurityKeyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProgramWITSKeyToolStripMenuItem.Click
        Dim WitsCommandOutcome As Double

        ' Only 9600 bps is accepted; the handler exits before any session is started.
        If Comms.SerialPort1.BaudRate <> 9600 Then
            MsgBox(NEED9600, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        BeginModemCommsSession()

        ModemCmd("AT+WOPEN?", -1)
        If Rx = "" Then
            MsgBox(NEEDMODEM, MsgBoxStyle.Exclamation)
            GoTo Done
        End If
        ' The reply has the form "+WOPEN: n", so Mid from character 9 starts at n. A value of 0
        ' stops with the WOPEN0 message.
        If Val(Mid(Rx, 9)) = 0 Then      'AT+WOPEN= n
            MsgBox(WOPEN0, MsgBoxStyle.Exclamation)
            GoTo Done
        End If

        ModemCmd("AT+DNPKEY?", -1)
        If Not Rx.Contains("+DNPKEY:") Then
            MsgBox(NOWITS, MsgBoxStyle.Exclamation)
            GoTo Done
        End If
        ' The outcome is the number after ": " in the +DNPKEY reply. 0 is treated as an error, and
        ' 3 as a key already present.
        WitsCommandOutcome = Val(Mid(Rx, InStr(Rx, ":") + 2))
        If WitsCommandOutcome = 0 Then
            MsgBox(WITSERROR, MsgBoxStyle.Exclamation)
            GoTo Done
        End If

        If WitsCommandOutcome = 3 Then  'key previously set
            If MsgBox("Replace existing key?", CInt(MsgBoxStyle.YesNo) Or CInt(MsgBoxStyle.Question)) = MsgBoxResult.No Then GoTo Done
            ' Clearing the old key must be answered with +DNPKEY: 2 before a new key is asked for.
            ModemCmd("AT+DNPKEY=0", -1)
            If Not Rx.Contains("+DNPKEY: 2") Then
                MsgBox(WITSERROR, MsgBoxStyle.Exclamation)
                GoTo Done
            End If
        End If

        CharTextBox.AppendText("Enter new key:  ")
        WITSkey_TextBox.Text = ""
        ' Loops until a key is accepted. Outcome 4 shows the length message and asks again, 0 or 3
        ' abandon, and any other value ends the loop.
        Do
            ' The box is moved to the caret position on each pass, because the terminal text may
            ' have grown since the last one.
            WITSkey_TextBox.Location = GetLocationForBox()
            WITSkey_TextBox.Visible = True    ' Need first character on same line
            WITSkey_TextBox.Focus()
            ' WaitForBox waits for the entry to finish. A BoxResult of Abort, or AbortModemComms,
            ' ends the session without programming.
            WaitForBox(True)
            WITSkey_TextBox.Visible = False
            If BoxResult = MsgBoxResult.Abort Or AbortModemComms Then GoTo Done
            ' Double quotes are stripped from the typed key so it cannot close the quoted argument
            ' early.
            ModemCmd("AT+DNPKEY=1,""" & WITSkey_TextBox.Text.Replace("""", "") & """", -1)
            WitsCommandOutcome = Val(Mid(Rx, InStr(Rx, ":") + 2))
            If WitsCommandOutcome = 0 Then          'ERROR
                MsgBox(WITSERROR, MsgBoxStyle.Exclamation)
                GoTo Done
            End If
            If WitsCommandOutcome = 3 Then          '+KEYE
                MsgBox("Key exists in modem - cannot program", MsgBoxStyle.Exclamation)
                GoTo Done
            End If
            If WitsCommandOutcome = 4 Then          'KEY_TOO_SHORT
                MsgBox(WITSKEYNOT32, MsgBoxStyle.Exclamation)
            Else
                Exit Do
            End If
        Loop

        CharTextBox.AppendText("Programmed OK")

Done:
        ' Ends the session on every path that began it.
        EndModemCommsSession()
    End Sub

End Class
