' Implements the keyboard side of a serial terminal form. A command interpreter for a Newlog4
' logger reads, dumps and writes logger memory, selects tables and changes the link rate through
' N4ReadCommand and N4WriteCommand. The form also sends function-key macro strings and sets menu
' enable and check state. Keys reach N4ProcessTerminalKey one at a time; on Enter it parses the
' text after the last N4_PROMPT, runs the command, appends results to CharTextBox and prints a new
' prompt. Shared flags tie the parts together: N4_KeyBusy and N4_KeyAbort let a key stop a long
' listing, N4_Modifying turns Enter, + and - into memory-edit stepping, and OutputtingFnKeyString
' with AbortModemComms lets the status label stop a macro.
Imports System.IO.Ports

Imports System
Imports System.Text
Imports System.ComponentModel

Partial Friend Class TerminalForm
    Inherits System.Windows.Forms.Form

#Region " Newlog4 Terminal"

    ''' <summary>
    ''' Handles one key for the logger terminal. Keys pass through to the text box unless a command
    ''' consumes them, so typed characters build the command line that Enter later parses. While a
    ''' dump or table listing runs (N4_KeyBusy), the key is swallowed and only raises N4_KeyAbort,
    ''' which those loops test after Application.DoEvents lets this handler run.
    ''' </summary>
    Private Sub N4ProcessTerminalKey(ByVal e As KeyPressEventArgs)
        If N4_KeyBusy Then
            e.Handled = True
            N4_KeyAbort = True
            Exit Sub
        End If

        ' Setting KeyChar to its uppercase form makes the text box show it uppercased, so hex
        ' digits and command letters reach the parser in one case.
        e.KeyChar = UCase(e.KeyChar)
        ' Backspace is refused when the text ends with the prompt or with the "." that ends a
        ' modify-mode line, so the user cannot erase the marker that the InStrRev calls below
        ' search for to find where input starts.
        If e.KeyChar = ControlChars.Back _
            AndAlso (CharTextBox.Text.EndsWith(N4_PROMPT) _
                     Or CharTextBox.Text.EndsWith(".")) Then
            e.Handled = True
            Exit Sub
        End If

        ' In modify mode only Enter, + and - are acted on; any other key is typed as the new hex
        ' value.
        If N4_Modifying Then
            If e.KeyChar = ControlChars.Cr _
                Or e.KeyChar = "+" _
                Or e.KeyChar = "-" Then
                e.Handled = True
                Dim error_code As N4_Error = N4_Error.OK
                ' The new value is whatever was typed after the last ".", e.g. after "1000 12."
                ' typing "3F" gives "3F".
                Dim s As String = Trim(Mid(CharTextBox.Text, InStrRev(CharTextBox.Text, ".") + ".".Length))
                ' With nothing typed, error_code stays OK and nothing is written, so the key only
                ' steps the address or ends the edit.
                If s.Length > 0 Then
                    Dim w_data(0) As Byte
                    ' Only the last two hex characters count, so typing "123" writes 0x23.
                    w_data(0) = Val("&H" & Microsoft.VisualBasic.Right(s, 2))

                    ' The byte is written, then read back and shown after the typed value so the
                    ' user sees what the logger now holds; a nonzero error from either call is
                    ' printed and ends modify mode.
                    error_code = N4WriteCommand(w_data, 0, N4_ModifyAddress, 1)
                    If error_code = 0 Then
                        Dim r_data(0) As Byte
                        error_code = N4ReadCommand(r_data, 0, N4_ModifyAddress, 1)
                        If error_code = 0 Then
                            CharTextBox.AppendText("  " & r_data(0).ToString("X2"))
                        End If
                    End If
                    If error_code Then
                        CharTextBox.AppendText(ControlChars.CrLf & N4_ErrorToString(error_code) & ControlChars.CrLf)
                        N4_Modifying = False
                    End If
                End If
                ' Enter ends editing; + and - step the address with wraparound over 0000 to FFFF,
                ' e.g. + at FFFF goes to 0000 and - at 0000 goes to FFFF. The next address is then
                ' shown by the block at the end of this method.
                If error_code = 0 Then
                    CharTextBox.AppendText(ControlChars.CrLf)
                    Select Case e.KeyChar
                        Case ControlChars.Cr
                            N4_Modifying = False
                        Case "+"c
                            If N4_ModifyAddress = &HFFFF Then
                                N4_ModifyAddress = 0
                            Else
                                N4_ModifyAddress += 1US
                            End If
                        Case "-"c
                            If N4_ModifyAddress = 0 Then
                                N4_ModifyAddress = &HFFFFUS
                            Else
                                N4_ModifyAddress -= 1US
                            End If
                    End Select
                End If
            End If
    
        Else
            ' Outside modify mode only Enter is acted on; other keys are typed into the command
            ' line.
            If e.KeyChar = ControlChars.Cr Then
                e.Handled = True
    
                ' The command is the text after the last prompt; its first character picks the
                ' command and the trimmed rest is the parameter, e.g. "D1000 10FF" gives D with
                ' "1000 10FF".
                Dim cmd As String = Mid(CharTextBox.Text, InStrRev(CharTextBox.Text, N4_PROMPT) + N4_PROMPT.Length)
                Dim param As String = Trim(Mid(cmd, 2))
                CharTextBox.AppendText(ControlChars.CrLf)
                Select Case UCase(Microsoft.VisualBasic.Left(cmd, 1))
                    Case "D"
                        'Read memory.
                        Dim s1 As String = ""
                        Dim s2 As String = ""
                        Dim s1_int As Integer
                        Dim s2_int As Integer
    
                        ' Start and end are split at a space; otherwise the first four characters
                        ' are the start and the rest the end, so "D10002000" and "D1000 2000" mean
                        ' the same. A missing end defaults to FFFF and an empty start parses as 0.
                        Dim space As Integer = InStr(param, " ")
                        If space > 0 Then
                            s1 = Microsoft.VisualBasic.Left(param, space - 1)
                            s2 = Mid(param, space + 1)
                        Else
                            s1 = Microsoft.VisualBasic.Left(param, 4)
                            s2 = IIf(param.Length > 4, Mid(param, 5), "FFFF")
                        End If
    
                        'Get numbers.
                        s1_int = Val("&H" & Microsoft.VisualBasic.Right(s1, 4) & "&")
                        ' In both conversions only the last four hex digits are used, and the
                        ' trailing "&" makes Val parse them as a Long, so FFFF gives 65535 rather
                        ' than -1 and the range compare works.
                        s2_int = Val("&H" & Microsoft.VisualBasic.Right(s2, 4) & "&")
                        ' A start above the end does nothing except reprompt.
                        If s1_int > s2_int Then Exit Select
    
                        N4_KeyAbort = False
                        N4_KeyBusy = True
                        Dim last_block As Boolean = False
                        Dim first_block As Boolean = True
                        ' 256 bytes is more than the largest block of 128 bytes.
                        Dim rx_data(255) As Byte
    
                        Do
                            ' Get a block of data.
                            Dim length As Short
                            ' Blocks are 16 bytes when the end is FFFF, the open-ended default,
                            ' and 128 bytes otherwise; the last block is cut to end at s2_int,
                            ' e.g. 1000 to 1005 gives one 6-byte block.
                            length = IIf(s2_int = &HFFFFI, &H10S, &H80S)
                            If s1_int + length > s2_int + 1 Then
                                length = s2_int + 1 - s1_int
                            End If
    
                            Dim error_code As N4_Error
                            error_code = N4ReadCommand(rx_data, 0, CUShort(s1_int), length)
                            ' A rejected length means the table ends inside this block. The code
                            ' rounds the length up to a power of two and binary-searches, with
                            ' one-byte reads, for the last address the logger accepts.
                            If error_code = N4_Error.LengthParameterOutOfRange Then
    
                                ' If requested length greater than possible for current
                                ' logger, get longest possible and return.
                                length = 1 << Int(Math.Log(CDbl(length)) / Math.Log(2.0) + 0.999)
                                ' Example with 16: delta starts at 8, and because the last result
                                ' was an error the first step subtracts, probing offset 7. If that
                                ' read works the length goes to 12, else to 4, halving delta until
                                ' it is 0. A failed final probe means the length is one past the
                                ' end, so it is reduced by one.
                                Dim delta As Short = length \ 2S
                                Do While delta > 0 And (error_code = N4_Error.OK _
                                                    Or error_code = N4_Error.LengthParameterOutOfRange _
                                                    Or error_code = N4_Error.StartAddressOutOfRange)
                                    length += IIf(error_code = N4_Error.OK, delta, -delta)
                                    delta \= 2S
                                    error_code = N4ReadCommand(rx_data, 0, CUShort(s1_int + length - 1), 1S)
                                Loop
                                If error_code = N4_Error.LengthParameterOutOfRange _
                                    Or error_code = N4_Error.StartAddressOutOfRange Then
                                    length -= 1S
                                End If
                                ' A block longer than one byte is then read again in full at the
                                ' length found, and last_block stops the dump after it is printed.
                                If length > 1S Then
                                    error_code = N4ReadCommand(rx_data, 0, CUShort(s1_int), length)
                                Else
                                    error_code = N4_Error.OK
                                End If
    
                                last_block = True
                            ElseIf error_code = N4_Error.StartAddressOutOfRange And Not first_block Then
                                ' If last block is even multiple of length, next block
                                ' will have length 0 because address is one above end
                                ' of table.
                                last_block = True
                                Exit Do
                            End If
    
                            ' Any other error is printed and stops the dump without the "End of
                            ' table" line.
                            If error_code Then
                                CharTextBox.AppendText(N4_ErrorToString(error_code) & ControlChars.CrLf)
                                Exit Do
                            End If
    
                            ' Each output line holds 16 bytes, prefixed with the address of its
                            ' first byte and with " -" before the ninth, e.g. "1000 00 01 02 03 04
                            ' 05 06 07 - 08 ... 0F". Lines restart at each block, and a part line
                            ' left at the end is flushed below.
                            Dim line_length As Short = 0S
                            Dim s3 As String = ""
                            For i As Integer = 0 To length - 1
                                If line_length = 0 Then
                                    s3 = (s1_int + i).ToString("X4")
                                End If
                                line_length += 1S
                                If line_length = 9 Then
                                    s3 &= " -"
                                End If
                                s3 &= " " & rx_data(i).ToString("X2")
                                If line_length = 16S Then
                                    line_length = 0S
                                    CharTextBox.AppendText(s3 & ControlChars.CrLf)
                                End If
                            Next
                            If line_length > 0S Then
                                CharTextBox.AppendText(s3 & ControlChars.CrLf)
                            End If
    
                            ' DoEvents lets a pressed key reach the handler above and set
                            ' N4_KeyAbort, which the loop test checks.
                            s1_int += length
                            first_block = False
                            Application.DoEvents()
                        Loop While s1_int <= s2_int And Not last_block And Not N4_KeyAbort
    
                        If last_block Then
                            CharTextBox.AppendText("End of table" & ControlChars.CrLf)
                        End If
    
                        ' Cleared so later keys are typed normally again.
                        N4_KeyBusy = False
    
                    Case "G"
                        'Wake modem. 
    
                        Dim error_code As N4_Error = N4ModemPassThroughCommand(Val("&H" & param))
                        ' Only after the logger accepts the request does the form call
                        ' SetNewlog4Terminal(False) and set the local port to 9600. Plain "G"
                        ' passes 0, since Val of "&H" alone is 0.
                        If error_code = 0 Then
                            SetNewlog4Terminal(False)
                            SetRate(9600)
                        Else
                            CharTextBox.AppendText(N4_ErrorToString(error_code) & ControlChars.CrLf)
                        End If
    
                    Case "I"
                        ' The ID is decimal, unlike the hex parameters of the other commands; the
                        ' status display is refreshed to show it.
                        N4_ID = CUShort(Val(param))
                        CharTextBox.AppendText("Using ID " & N4_ID & ControlChars.CrLf)
                        UpdateNewlog4TerminalStatus()
                    Case "J"
                        'Change rate.
                        Dim rate As Integer
                        Dim rate_code As Byte
                        ' Only the listed two-digit prefixes are accepted, e.g. "24" gives 2400
                        ' with code 4. Anything else leaves rate at Nothing, which is 0 for an
                        ' Integer and marks the request invalid below.
                        Select Case param
                            Case "12"
                                rate = 1200
                                rate_code = 3
                            Case "24"
                                rate = 2400
                                rate_code = 4
                            Case "48"
                                rate = 4800
                                rate_code = 5
                            Case "96"
                                rate = 9600
                                rate_code = 6
                            Case "19"
                                rate = 19200
                                rate_code = 7
                            Case Else
                                rate = Nothing
                        End Select
                        If rate = Nothing Then
                            CharTextBox.AppendText("Invalid rate." & ControlChars.CrLf)
                        Else
    
                            Dim error_code As N4_Error
                            Dim w_data(0) As Byte
    
                            ' Writing 0 to address 0 selects table 0, just as the T command
                            ' selects a table by writing its number there; the rate code then goes
                            ' to address 17 of it.
                            w_data(0) = 0
                            error_code = N4WriteCommand(w_data, 0, 0, 1)
                            If error_code = 0 Then
                                w_data(0) = rate_code
                                error_code = N4WriteCommand(w_data, 0, 17, 1)
                            Else
                                ' If management mode turned off, try to turn on. First try
                                ' to turn it off because if that command timed out due to a
                                ' a short in the PC cable (e.g., from the previous rate
                                ' change), it will be ok to turn it on again and still be
                                ' assured that the logger is not in management mode.
                                Dim no_comms As Boolean = False
                                Dim bad_table As Boolean = False
                                If error_code = N4_Error.InvalidDataTable Then
                                    bad_table = True
                                ElseIf error_code = N4_Error.LoggerNotConnected Then
                                    bad_table = True
                                    no_comms = True
                                End If
    
                                ' Other errors are reported as they are. For these two, the table
                                ' numbered KEEP_MODEM_AWAKE is selected and the rate code is
                                ' written to its address 44, and also to address 42 when the
                                ' logger was not connected, since that error sets both flags.
                                If no_comms Or bad_table Then
    
                                    w_data(0) = KEEP_MODEM_AWAKE
                                    error_code = N4WriteCommand(w_data, 0, 0, 1)
    
                                    If error_code = N4_Error.OK And bad_table Then
                                        ' Modem (card in socket) wants different rate.
                                        w_data(0) = rate_code
                                        error_code = N4WriteCommand(w_data, 0, 44, 1)
                                    End If
    
                                    If error_code = N4_Error.OK And no_comms Then
                                        ' Logger not connected.
                                        w_data(0) = rate_code
                                        error_code = N4WriteCommand(w_data, 0, 42, 1)
                                    End If
    
                                End If
    
                            End If
                            ' The local port rate changes only after the logger accepted the new
                            ' code, so the PC does not move to a rate the logger never received.
                            If error_code = 0 Then
                                SetRate(rate)
                                CharTextBox.AppendText("New rate = " & rate & ControlChars.CrLf)
                            Else
                                CharTextBox.AppendText(N4_ErrorToString(error_code) & ControlChars.CrLf)
                            End If
                        End If
    
                    Case "M"
                        'Change memory.
                        Dim i As Short = InStr(param, "=")
                        If i > 0 Then
                            'M ...=xx
                            Dim result As N4_Error = N4WriteCommand( _
                                New Byte() {Val("&H" & Mid(param, i + 1, 2))}, 0, _
                                CUShort(Val("&H" & Microsoft.VisualBasic.Left(param, i - 1) & "&")), 1)
                            If result Then CharTextBox.AppendText(N4_ErrorToString(result) & ControlChars.CrLf)
                        Else
                            'M ...
                            N4_Modifying = True
                            ' Without "=", modify mode starts at the last four hex digits; the
                            ' block at the end of this method then reads and shows that address.
                            N4_ModifyAddress = Val("&H" & Microsoft.VisualBasic.Right(param, 4) & "&")
                        End If
    
                    Case "R"
                        'Reset logger.
                        Dim my_data(0) As Byte
                        ' Selects table 40h, then writes 8 to address 94 of it; if the first write
                        ' fails its error is printed and the second is skipped.
                        my_data(0) = &H40
                        Dim class_error As N4_Error = N4WriteCommand(my_data, 0, 0, 1)
                        If class_error = 0 Then
                            my_data(0) = &H8
                            class_error = N4WriteCommand(my_data, 0, 94, 1)
                            If class_error = 0 Then
                                CharTextBox.AppendText("Logger reset" & ControlChars.CrLf)
                            Else
                                CharTextBox.AppendText(N4_ErrorToString(class_error) & ControlChars.CrLf)
                            End If
                        Else
                            CharTextBox.AppendText(N4_ErrorToString(class_error) & ControlChars.CrLf)
                        End If
    
                    Case "T"
                        ' "T" lists tables up to 16 and "T+" goes on into the 64 to 67 and 80 to
                        ' 83 ranges; any other parameter is a hex table number to select.
                        If param = "" Or param = "+" Then
                            'Get table list.
                            N4_KeyAbort = False
                            N4_KeyBusy = True
                            CharTextBox.AppendText("Table  Length  Strategy" & ControlChars.CrLf)
    
                            Dim table As Byte = 0
                            Dim logger_found As Boolean = False
                            Dim log_found As Boolean = False
                            ' Each pass selects a table by writing its number to address 0.
                            ' InvalidDataTable and LoggerNotConnected just mean that table is
                            ' absent, so the walk goes on; any other error is printed and stops
                            ' it.
                            Do
                                Dim temp_data(3) As Byte
                                temp_data(0) = table
                                Dim my_error As N4_Error = N4WriteCommand(temp_data, 0, 0, 1)
                                If my_error = 0 Then
                                    CharTextBox.AppendText(table.ToString("X2") & "h    ")
                                    ' Tables with a strategy are read for four bytes: bytes 1 and
                                    ' 2 are the length, high byte first, and byte 3 the strategy,
                                    ' e.g. 00 01 20 05 prints 0120h and 5. Other tables print
                                    ' their name instead.
                                    If N4_TableHasStrategy(table) Then
                                        my_error = N4ReadCommand(temp_data, 0, 0, 4)
                                        If my_error = 0 Then
                                            CharTextBox.AppendText((temp_data(1) * &H100 + temp_data(2)).ToString("X4") & "h   " & CStr(temp_data(3)).PadLeft(3, " "c) & " " & N4_StrategyToString(temp_data(3)) & ControlChars.CrLf)
                                        End If
                                    Else
                                        CharTextBox.AppendText(Space(12) & N4_TableToString(table) & ControlChars.CrLf)
                                    End If
                                End If
                                If Not (my_error = N4_Error.OK Or my_error = N4_Error.InvalidDataTable Or my_error = N4_Error.LoggerNotConnected) Then
                                    CharTextBox.AppendText(N4_ErrorToString(my_error) & ControlChars.CrLf)
                                    Exit Do
                                End If
                                ' The next table skips unused ranges: a missing table 0 jumps to
                                ' KEEP_MODEM_AWAKE and a missing 15 to 64. Table 16 goes to 64
                                ' only if table 0 existed, else to 80, and table 67 goes to 80
                                ' only if 15 existed, else to 255.
                                Select Case table
                                    Case 0
                                        If my_error = 0 Then
                                            log_found = True
                                            table += 1
                                        Else
                                            table = KEEP_MODEM_AWAKE
                                        End If
                                    Case 15
                                        If my_error = 0 Then
                                            logger_found = True
                                            table += 1
                                        Else
                                            table = 64
                                        End If
                                    Case 16
                                        If log_found Then
                                            table = 64
                                        Else
                                            table = 80
                                        End If
                                    Case 67
                                        If logger_found Then
                                            table = 80
                                        Else
                                            table = 255
                                        End If
                                    Case Else
                                        table += 1
                                End Select
                                ' DoEvents lets a key set N4_KeyAbort. The loop ends on abort,
                                ' once past 83, or for plain "T" once past 16, because And binds
                                ' tighter than Or in the test.
                                Application.DoEvents()
                            Loop Until param = "" And table > 16 Or table > 83 Or N4_KeyAbort
                            N4_KeyBusy = False
                        Else
                            'Change table.
                            Dim Value As Byte = Val("&H" & param)
                            Dim my_data(0) As Byte
                            my_data(0) = Value
                            ' Selects the table by writing its hex number to address 0, as the
                            ' listing does.
                            Dim class_error As N4_Error = N4WriteCommand(my_data, 0, 0, 1)
                            If class_error = 0 Then
                                CharTextBox.AppendText("New Logger Table = " & Hex(Value) & ControlChars.CrLf)
                            Else
                                CharTextBox.AppendText(N4_ErrorToString(class_error) & ControlChars.CrLf)
                            End If
                        End If
    
                    Case "?"
                        Dim my_msg As String = _
                            "  ""Dssss eeee"" - Dump memory." & ControlChars.CrLf & _
                            "     ssss = start address, hex (default 0000)." & ControlChars.CrLf & _
                            "     eeee = end address, hex (default FFFF)." & ControlChars.CrLf & _
                            "     Press any key during output to stop." & ControlChars.CrLf & _
                            "  ""G"" - Wake modem for pass-through operation." & ControlChars.CrLf & _
                            "  ""Gxx"" - Wake modem to send msgs. xx is hex." & ControlChars.CrLf & _
                            "     b0=Status, b1=Log, b2=Data, b3=SDS, b4=long session." & ControlChars.CrLf & _
                            "  ""Ii"" - Set comms ID (default 0). i = ID, decimal." & ControlChars.CrLf & _
                            "  ""Jr"" - Change comms rate. r = first 2 digits of new rate, e.g. 24 for 2400." & ControlChars.CrLf & _
                            "  ""Maaaa"" - View And Modify memory." & ControlChars.CrLf & _
                            "     aaaa = address to modify, hex." & ControlChars.CrLf & _
                            "     When address contents presented, enter new hex value" & ControlChars.CrLf & _
                            "     and/or <Enter>, ""+"", or ""-""." & ControlChars.CrLf & _
                            "  ""Maaaa=xx"" - Set memory without read." & ControlChars.CrLf & _
                            "  ""T"" - List available tables." & ControlChars.CrLf & _
                            "  ""Tt"" - Set current table. t = table address, hex." & ControlChars.CrLf
                        ' Lists the commands parsed above with their parameter formats.
                        CharTextBox.AppendText(my_msg)
    
                End Select
            End If
        End If
    
        ' After a handled key in terminal mode, modify mode shows the current address and its byte
        ' ending in ".", e.g. "1001 A5.", where typing resumes; a read error here ends modify
        ' mode. Otherwise a new prompt is printed.
        If e.Handled And N4_Terminal Then
            If N4_Modifying Then
                Dim r_data(0) As Byte
                Dim error_code As N4_Error = N4ReadCommand(r_data, 0, N4_ModifyAddress, 1)
                If error_code = 0 Then
                    CharTextBox.AppendText(N4_ModifyAddress.ToString("X4") & " " & r_data(0).ToString("X2") & ".")
                Else
                    CharTextBox.AppendText(N4_ErrorToString(error_code) & ControlChars.CrLf)
                    N4_Modifying = False
                End If
            End If
            If Not N4_Modifying Then N4PromptForNewCommand()
        End If
    
        ' A serial port error flagged during any command closes the form.
        If SerialPortError Then Me.Close()
    End Sub

    ''' <summary>
    ''' The Enter handler takes the command as the text after the last copy of this prompt.
    ''' </summary>
    Private Sub N4PromptForNewCommand()
        CharTextBox.AppendText(N4_PROMPT)
    End Sub

#End Region

#Region " Menus "

    ''' <summary>
    ''' Any key sets AbortTest. With neither Ctrl nor Shift, F11 closes the form. Ctrl shortcuts
    ''' work only when no modem session or comms interpretation is running, and combinations with
    ''' Shift do nothing here.
    ''' </summary>
    Private Sub TerminalForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        AbortTest = True
        If Not e.Control And Not e.Shift Then
            If e.KeyCode = Keys.F11 Then Me.Close()
        ElseIf Not InModemCommsSession And Not InterpretModemComms Then
            If e.Control And Not e.Shift Then
                If e.KeyCode = Keys.C Then
                    'Copy selected text to clipboard.
                    If CharTextBox.SelectionLength > 0 Then
                        ' SuppressKeyPress keeps the Ctrl+C from reaching the text box after the
                        ' selection is copied.
                        Clipboard.SetText(CharTextBox.SelectedText)
                        e.SuppressKeyPress = True
                    End If
                ElseIf e.KeyCode >= Keys.F1 And e.KeyCode <= Keys.F10 Then
                    'Output function key string item.
    
                    'Update status strip.
                    IMToolStripStatusLabel.Text = "CTRL F" & e.KeyCode - Keys.F1 + 1 & " outputting...   (click here to stop)"
                    IMToolStripStatusLabel.ForeColor = System.Drawing.Color.White
                    IMToolStripStatusLabel.BackColor = System.Drawing.Color.Red
                    ' OutputtingFnKeyString lets a click on the red status label set
                    ' AbortModemComms to stop output, and UpdateShortcutKeyMenuItems disables the
                    ' port menu items meanwhile.
                    OutputtingFnKeyString = True
                    UpdateShortcutKeyMenuItems()
                    AbortModemComms = False
    
                    'Get Fn key string.
                    Dim fn_key_string As String = Options.CurrentOptions.FnKeyString(Options.CurrentOptions.FnKeyCurrentPageIndex, e.KeyCode - Keys.F1)
                    ' Ctrl+F1 to Ctrl+F10 map to indexes 0 to 9 on the current page of strings;
                    ' the key press is suppressed only when that string is not empty.
                    If fn_key_string.Length > 0 Then e.SuppressKeyPress = True
    
                    'Send string to logger.
                    Dim repeat As Int16 = -1
                    ' The string is sent from a byte queue in which "$" starts an inline code.
                    ' Bytes before a code go out in one write, and each code is either rewritten
                    ' in place or causes a wait, a repeat or truncation.
                    Dim queue As New List(Of Byte)
                    queue.AddRange(Encoding.ASCII.GetBytes(fn_key_string))
                    Dim i As Int16 = 0
                    Do
                        '$ indicates text that is a control code. EOL = any other character.
                        i = queue.FindIndex(i, Function(x As Byte) x = Asc("$"))
                        ' With no more codes, the rest is sent and the queue emptied, which ends
                        ' the loop.
                        If i < 0 Then
                            LoggedSerialBufferWrite(queue.ToArray, 0, queue.Count)
                            queue.Clear()
                        ElseIf i + 1 = queue.Count Then
                            queue.RemoveAt(i)
                        Else
                            Dim control_code As Byte = queue(i + 1)
                            ' "$$" becomes one literal "$", and i moves past it so it is not read
                            ' as a code.
                            If control_code = Asc("$") Then
                                queue.RemoveAt(i)
                                i += 1
                            ElseIf control_code = Asc("T") Then
                                ' "$Tnn" needs two characters after the T; if they are missing,
                                ' the rest of the string is dropped.
                                If i + 3 >= queue.Count Then
                                    queue.RemoveRange(i, queue.Count - i)
                                    Continue Do
                                End If
                                AbortModemComms = False
                                LoggedSerialBufferWrite(queue.ToArray, 0, i)
                                ' Waits for the bytes just written to leave the port at 10 bits
                                ' per character, e.g. 20 bytes at 9600 baud is 10000 × 20 / 9600 ≈
                                ' 21 ms. It then waits nn tenths of a second, nn read as decimal,
                                ' and removes the sent bytes and the code.
                                Delay(CInt(10000 * i / SerialPort1.BaudRate))
                                Dim s As String = Encoding.UTF8.GetString(queue.GetRange(i + 2, 2).ToArray)
                                Delay(Val(s) * 100)
                                queue.RemoveRange(0, i + 4)
                                i = 0
                            ElseIf control_code = Asc("R") Then
                                'Repeat until send and receive is completed for item specified value of times,
                                'or until abort button is pressed.
                                'Make $R look like end of line.
                                queue.Add(Asc("0"))
                                queue.Add(Asc("0"))
                                ' The two "0"s added to the end ensure two characters follow a $R,
                                ' so a bare "$R" reads as 00. The count comes from the first $R
                                ' only. Each pass sends the bytes before it and reloads the
                                ' string, so $R03 sends three times before AbortModemComms ends
                                ' the loop, while 00 repeats until the status label is clicked.
                                If repeat = -1 Then
                                    repeat = Val(Encoding.UTF8.GetString(queue.GetRange(i + 2, 2).ToArray))
                                End If
                                If repeat > 0 Then
                                    repeat -= 1
                                    If repeat = 0 Then AbortModemComms = True
                                End If
                                LoggedSerialBufferWrite(queue.ToArray, 0, i)
                                queue.Clear()
                                queue.AddRange(Encoding.ASCII.GetBytes(fn_key_string))
                                i = 0
                                Application.DoEvents()
                            ElseIf control_code = Asc("_") Then
                                ' "$_" sends the bytes before it and discards the rest of the
                                ' string.
                                LoggedSerialBufferWrite(queue.ToArray, 0, i)
                                queue.Clear()
                            ElseIf i + 3 < queue.Count AndAlso Encoding.UTF8.GetString(queue.GetRange(i + 1, 3).ToArray) = "CRC" Then
                                Dim data As Byte() = queue.ToArray
                                Dim crc As UShort = CRC_8408_Array(data, 0, i)
                                queue(i) = CByte(crc And &HFFUS)
                                queue(i + 1) = CByte(crc >> 8)
                                queue.RemoveRange(i + 2, 2)
                                i += 2
                            ElseIf i + 3 < queue.Count AndAlso Encoding.UTF8.GetString(queue.GetRange(i + 1, 3).ToArray) = "CHK" Then
                                ' "$CHK" is replaced by one byte from CalculateChecksum over the
                                ' bytes before it, and i steps past that byte.
                                queue(i) = CalculateChecksum(queue.ToArray, i) And &HFFUS
                                queue.RemoveRange(i + 1, 3)
                                i += 1
                            ElseIf i + 2 < queue.Count Then
                                ' Any other "$" followed by two characters is read as a hex byte,
                                ' e.g. "$0D" becomes 0x0D.
                                Dim s As String = Encoding.UTF8.GetString(queue.GetRange(i + 1, 2).ToArray)
                                queue(i) = Val("&H" & s)
                                queue.RemoveRange(i + 1, 2)
                                ' Step past the decoded byte so one equal to "$" is not taken as
                                ' a code.
                                i += 1
                            Else
                                ' A "$" with only one character after it and no matching code ends
                                ' the string, and the rest is dropped.
                                queue.RemoveRange(i, queue.Count - i)
                            End If
                        End If
                    Loop While queue.Count > 0 And Not AbortModemComms
    
                    'Update status strip.
                    IMToolStripStatusLabel.Text = ""
                    IMToolStripStatusLabel.ForeColor = System.Drawing.SystemColors.ControlText
                    IMToolStripStatusLabel.BackColor = System.Drawing.SystemColors.Control
                    ' The status strip and menus are restored whichever way the loop ended, by an
                    ' empty queue or by AbortModemComms.
                    OutputtingFnKeyString = False
                    UpdateShortcutKeyMenuItems()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A click stops output only while a function-key string is being sent.
    ''' </summary>
    Private Sub IMToolStripStatusLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IMToolStripStatusLabel.Click
        If OutputtingFnKeyString Then
            AbortModemComms = True
        End If
    End Sub

    ''' <summary>
    ''' Before the context menu shows, tooltips are cleared, and Copy, Copy tooltip and Paste are
    ''' enabled only when there is a selection, a copied tooltip or clipboard text.
    ''' </summary>
    Private Sub ContextMenuStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ToolTip1.RemoveAll()
        CopyToolStripMenuItem.Enabled = (CharTextBox.SelectionLength > 0)
        CopyToolTipToolStripMenuItem.Enabled = CopiedToolTip.Length > 0
        PasteToolStripMenuItem.Enabled = Clipboard.ContainsText
    End Sub

    ''' <summary>
    ''' The Edit menu applies the same three rules to its own items.
    ''' </summary>
    Private Sub EditToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.DropDownOpening
        Edit_CopyToolStripMenuItem.Enabled = (CharTextBox.SelectionLength > 0)
        Edit_CopyToolTipToolStripMenuItem.Enabled = CopiedToolTip.Length > 0
        Edit_PasteToolStripMenuItem.Enabled = Clipboard.ContainsText
    End Sub

    ''' <summary>
    ''' Checks the item matching the port's current rate; a rate not in the list leaves none
    ''' checked.
    ''' </summary>
    Private Sub PortToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles PortToolStripMenuItem.DropDownOpening
        Dim x As Integer = SerialPort1.BaudRate
        R1200ToolStripMenuItem.Checked = (x = 1200)
        R2400ToolStripMenuItem.Checked = (x = 2400)
        R4800ToolStripMenuItem.Checked = (x = 4800)
        R9600ToolStripMenuItem.Checked = (x = 9600)
        R19200ToolStripMenuItem.Checked = (x = 19200)
        R38400ToolStripMenuItem.Checked = (x = 38400)
        R57600ToolStripMenuItem.Checked = (x = 57600)
        R115200ToolStripMenuItem.Checked = (x = 115200)
    End Sub

    ''' <summary>
    ''' Every item here is off while a function-key string is output or a modem session runs. Beyond
    ''' that, interpreting modem comms and the logger terminal each disable the other's menu item,
    ''' and Modem off and Signal information need both to be off.
    ''' </summary>
    Private Sub UpdateShortcutKeyMenuItems()
        Dim no_i_am_not_studying As Boolean = Not OutputtingFnKeyString And Not InModemCommsSession
        Dim enable_menu_item As Boolean = no_i_am_not_studying And Not InterpretModemComms And Not N4_Terminal
        WakeModemToolStripMenuItem.Enabled = no_i_am_not_studying And Not InterpretModemComms
        ModemOffToolStripMenuItem.Enabled = enable_menu_item
        SignalInformationToolStripMenuItem.Enabled = enable_menu_item
        InterpretModemCommsToolStripMenuItem.Enabled = no_i_am_not_studying And Not N4_Terminal
        Newlog4TerminalToolStripMenuItem.Enabled = no_i_am_not_studying And Not InterpretModemComms
    End Sub

    ''' <summary>
    ''' Modem items are enabled only when no mode or output is active, and Recall also needs saved
    ''' received data. Send msg is shown only when bit 40h of OptionsList2 is set, and is checked
    ''' while SendMsgObj exists.
    ''' </summary>
    Private Sub ModemToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModemToolStripMenuItem.DropDownOpening
        Dim no_i_am_not_studing As Boolean = Not InterpretModemComms And Not OutputtingFnKeyString And Not N4_Terminal And Not InModemCommsSession
        RecallLowLevelCommsToolStripMenuItem.Enabled = no_i_am_not_studing And SavedModemRx.Length > 0
        NetworksAndRegistrationToolStripMenuItem.Enabled = no_i_am_not_studing
        AccessTechnologyAndBandsToolStripMenuItem.Enabled = no_i_am_not_studing
        RequestOwnNumberSMSToolStripMenuItem.Enabled = no_i_am_not_studing
        DWLTransferToolStripMenuItem.Enabled = no_i_am_not_studing
        ConfigureModemToolStripMenuItem.Enabled = no_i_am_not_studing

        SendMsgToolStripMenuItem.Enabled = no_i_am_not_studing
        SendMsgToolStripMenuItem.Visible = (CLng(Options.CurrentOptions.OptionsList2) And &H40L) > 0
        SendMsgToolStripMenuItem.Checked = Not SendMsgObj Is Nothing
    End Sub

#End Region

End Class
