' Polls the serial port on a timer and shows what arrives in a text box, either as raw text with
' optional time stamps or, when modem comms are interpreted, as readable messages. In interpreted
' mode, received text builds up in ModemRx across ticks and is split into CR-ended lines and into
' length-prefixed blocks marked by Nul "M!" Nul. Each line goes to ReportModemLine, which turns AT
' commands and responses into readable messages. A command sets IMC_ModemInfoNextLine, and that
' value moves into IMC_ModemInfoLastLine when the next line arrives, so an answer line is read
' according to the line before it. Key presses are swallowed, stored, passed to N4 handling or
' written to the port, depending on the mode flags.
Partial Class TerminalForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' Received text not yet consumed, kept between ticks: a partial line without its CR, or a
    ''' framed block still shorter than its length character says.
    ''' </summary>
    Dim ModemRx As String
    ''' <summary>
    ''' Set after a framed block is shown, so the next reported line starts on a new line of the
    ''' text box.
    ''' </summary>
    Dim IMC_CrLfPending As Boolean
    ''' <summary>
    ''' The expectation code left by the previous line; it decides how an answer line with no prefix
    ''' is read.
    ''' </summary>
    Dim IMC_ModemInfoLastLine As Short
    Dim IMC_ModemInfoNextLine As Short
    ''' <summary>
    ''' One-shot flag: the line right after the bearer start command prints "OK" only if it is OK,
    ''' and the flag is cleared either way.
    ''' </summary>
    Dim IMC_ReportOK As Boolean
    ''' <summary>
    ''' Last reported registration states, so only changes are printed.
    ''' </summary>
    Dim IMC_LastCREGstate, IMC_LastCGREGstate As RegState
    Dim IMC_LastPLMN As String
    Dim IMC_LastAcT As AccessTechnology
    ''' <summary>
    ''' Gathers #MONI lines until an OK arrives and they are decoded together.
    ''' </summary>
    Dim IMC_CumulativeMONI As String
    ''' <summary>
    ''' True only between a CONNECT line and the next line.
    ''' </summary>
    Dim IMC_Connected As Boolean

    Private Sub TerminalTimer_Tick(sender As Object, e As System.EventArgs) Handles TerminalTimer.Tick

        ' While N4 comms own the port, nothing is read, so their data stays in the port buffer.
        If N4_CommsBusy Then Exit Sub

        Dim rxlen As Integer = SerialBytesToRead()

        If SerialPortError Then
            Me.Close()
            Exit Sub
        End If

        Dim rxstr As String = ""

        If rxlen > 0 Then

            If Simu_Running Then
                ' Limits the read to what the simulated baud rate could deliver in one tick:
                ' milliseconds times bits per second over 10000, i.e. ten bits per character. A
                ' 100 ms tick at 9600 baud allows 96 characters.
                Dim maxlen As Integer = CInt(TerminalTimer.Interval * Simu_Baudrate / 10000)
                If rxlen > maxlen Then rxlen = maxlen
            End If

            rxstr = LoggedSerialReadExisting(rxlen)

        End If

        If InterpretModemComms Then

            ' After CONNECT, a tick with nothing new but pending text puts "<" just before the
            ' final CrLf of the box and drops that pending text; with fewer than two characters, a
            ' CrLf is added first so the selection index is not negative.
            If (IMC_Connected) AndAlso (ModemRx.Length > 0) AndAlso (rxlen = 0) Then
                If CharTextBox.TextLength < 2 Then CharTextBox.AppendText(vbCrLf)
                CharTextBox.Select(CharTextBox.TextLength - 2, 0)
                CharTextBox.SelectedText = "<"
                ModemRx = ""
                Exit Sub
            End If

            If rxlen > 0 Then

                ModemRx = ModemRx & rxstr

                Dim startover As Boolean

                Do

                    startover = False

                    Dim args_pos, crlf_pos As Integer

                    ' A block is one length character, then Nul "M!" Nul, then its payload;
                    ' args_pos points at the marker, so the length character sits at args_pos - 1.
                    args_pos = InStr(ModemRx, vbNullChar & "M!" & vbNullChar, CompareMethod.Binary)
                    crlf_pos = InStr(ModemRx, vbCr, CompareMethod.Binary)

                    ' A CR is taken as a line end only when no block starts before it, so a CR
                    ' inside a block's payload does not split the block.
                    If (crlf_pos > 0) AndAlso ((args_pos = 0) Or (crlf_pos < args_pos - 1)) Then

                        Dim cmdline As String = Strings.Left(ModemRx, crlf_pos - 1)

                        ModemRx = Mid$(ModemRx, crlf_pos + 1)

                        ' Removes CR, LF and Chr(3) characters from the start of the line; these
                        ' are left over from CrLf pairs and control bytes.
                        Do
                            Dim c As Char = CChar(Strings.Left(cmdline, 1))
                            If (c <> vbCr) AndAlso (c <> vbLf) AndAlso (c <> Chr(3)) Then
                                Exit Do
                            Else
                                cmdline = Mid$(cmdline, 2)
                            End If
                        Loop

                        If cmdline <> "" Then

                            If IMC_CrLfPending Then
                                CharTextBox.AppendText(vbCrLf)
                                IMC_CrLfPending = False
                            End If

                            ReportModemLine(cmdline)

                        End If

                        ' Loops again, since one read can hold several lines and blocks.
                        startover = True

                    ElseIf args_pos > 1 Then

                        ' Drops any text ahead of the length character, so the block starts at
                        ' position 1.
                        If args_pos > 2 Then ModemRx = Mid$(ModemRx, args_pos - 1)

                        ' From here on rxlen holds the block length taken from the character code,
                        ' not the number of bytes read.
                        rxlen = AscW(ModemRx)

                        ' The block is used only once all of it is buffered; otherwise the loop
                        ' ends and the next tick adds more. With length code 10, chars 6 to 10
                        ' (five) are shown and the buffer restarts at char 12, so char 11 is
                        ' dropped with the block.
                        If Len(ModemRx) > rxlen Then
                            CharTextBox.AppendText(Mid$(ModemRx, 6, rxlen - 5))
                            ModemRx = Mid$(ModemRx, rxlen + 2)
                            IMC_CrLfPending = True
                            startover = True
                        End If

                    End If

                Loop While startover

            End If

        Else

            If rxlen > 0 Then

                If TimeStamp Then

                    Dim stamp As String = GetTimeStamp()

                    Dim nextlastchar As Char

                    ' An empty box counts as ending in LF, so the first received character gets a
                    ' stamp.
                    If CharTextBox.Text.Length = 0 Then
                        nextlastchar = CChar(vbLf)
                    Else
                        nextlastchar = CChar(Strings.Right(CharTextBox.Text, 1))
                    End If

                    Dim s As String = ""
                    Dim i As Integer
                    Dim c, lastchar As Char

                    For i = 1 To rxlen
                        lastchar = nextlastchar
                        c = CChar(Mid$(rxstr, i, 1))
                        ' A stamp goes after each LF; a lone CR gets an LF and a stamp. "A" CR "B"
                        ' becomes stamp "A" CR LF stamp "B", while CR LF is left as it is.
                        Select Case lastchar
                            Case CChar(vbLf)
                                s = s & stamp
                            Case CChar(vbCr)
                                If c <> CChar(vbLf) Then
                                    s = s & vbLf & stamp
                                End If
                        End Select
                        s = s & CStr(c)
                        nextlastchar = c
                    Next

                    CharTextBox.AppendText(s)

                Else

                    CharTextBox.AppendText(rxstr)

                End If

            End If

        End If

    End Sub

    Private Sub ReportModemLine(ByVal cmdline As String)

        ' Connected and the expectation last for one line only; each branch below must set them
        ' again to keep them.
        IMC_Connected = False

        IMC_ModemInfoLastLine = IMC_ModemInfoNextLine
        IMC_ModemInfoNextLine = 0

        If IMC_ReportOK Then
            IMC_ReportOK = False
            If cmdline = "OK" Then
                AppendLine("OK")
                Exit Sub
            End If
        End If

        ' Commands set the code that the answer line(s) after them are read by: 1 ATI3, 2 serial
        ' number, 3 IMSI, 4 WCBM, 6 data connect, 7 attach, 8 CCED, 9 disconnected, 10 socket, 11
        ' to 13 registration, 14 SMS listening.
        If cmdline = "ATI3" Then
            IMC_ModemInfoNextLine = 1
        ElseIf cmdline = "AT+FLID?" Then
            IMC_ModemInfoNextLine = 2
        ElseIf cmdline = "AT+CIMI" Then
            IMC_ModemInfoNextLine = 3
        ElseIf cmdline = "AT+WCBM?" Then
            IMC_ModemInfoNextLine = 4
        ElseIf cmdline = "AT+CMGL=4" Then
            ' The listening message is printed once; OK lines and error-free lines keep code 14
            ' alive.
            If IMC_ModemInfoLastLine <> 14 Then AppendLine("Listening for SMS...")
            IMC_ModemInfoNextLine = 14
        ElseIf (IMC_ModemInfoLastLine = 14) And (cmdline = "OK") Then
            IMC_ModemInfoNextLine = 14

        ElseIf (IMC_CumulativeMONI.Length > 0) And (IMC_LastPLMN.Length > 0) And (cmdline = "OK") Then
            AppendLine(vbCrLf & DecodeMONI(IMC_CumulativeMONI, IMC_LastPLMN, IMC_LastAcT, -1))
            IMC_CumulativeMONI = ""

        ElseIf (cmdline = "AT+WIPDATA=2,1,1") OrElse (cmdline = "AT#SO=1") Then
            IMC_ModemInfoNextLine = 6
        ElseIf (IMC_ModemInfoLastLine = 6) And (cmdline = "CONNECT") Then
            AppendLine("Connected to server" & vbCrLf)
            IMC_Connected = True
        ElseIf cmdline = "AT+CREG?" Then
            IMC_ModemInfoNextLine = 11
        ElseIf cmdline = "AT+CGREG?" Then
            IMC_ModemInfoNextLine = 12
        ElseIf cmdline = "AT+CREG?;+CGREG?" Then
            IMC_ModemInfoNextLine = 13
        ElseIf ((IMC_ModemInfoLastLine = 11) Or (IMC_ModemInfoLastLine = 13)) And (cmdline.StartsWith("+CREG")) Then
            Dim n As RegState = CType(Val(ParseFields(Mid$(cmdline, 8))(1)), RegState)
            If n <> IMC_LastCREGstate Then
                ' A change to NoRegistration is stored but not printed.
                If n <> RegState.NoRegistration Then AppendLine("CSD+SMS register: " & RegStateToString(n))
                IMC_LastCREGstate = n
            End If
            If IMC_ModemInfoLastLine = 13 Then IMC_ModemInfoNextLine = 12
        ElseIf (IMC_ModemInfoLastLine = 12) And (cmdline.StartsWith("+CGREG")) Then
            Dim n As RegState = CType(Val(ParseFields(Mid$(cmdline, 8))(1)), RegState)
            If n <> IMC_LastCGREGstate Then
                If n <> RegState.NoRegistration Then AppendLine("GPRS/IP register: " & RegStateToString(n))
                IMC_LastCGREGstate = n
            End If
        ElseIf cmdline.StartsWith("+COPS") Then
            ' Field 2 is the network code and field 3 the access technology; with exactly three
            ' fields 2G is assumed, and with fewer both are cleared and nothing is printed.
            Dim col As List(Of String) = ParseFields(Mid$(cmdline, 8))
            IMC_LastPLMN = ""
            IMC_LastAcT = AccessTechnology.Unknown
            If col.Count >= 3 Then
                IMC_LastPLMN = col(2)
                If col.Count > 3 Then
                    IMC_LastAcT = CType(Val(col(3)), AccessTechnology)
                Else
                    IMC_LastAcT = AccessTechnology._2G
                End If
                Dim str As String = AcTtoString(IMC_LastAcT) & " network: " & IMC_LastPLMN & "  "
                Dim n As Network = FindNetworkFromIMSI(IMC_LastPLMN)
                AppendLine(str & n.LongNameAndCountry)
            End If
        ElseIf cmdline = "AT+CGATT=1" Then
            IMC_ModemInfoNextLine = 7
        ElseIf cmdline = "AT+CCED=0,3" Then
            IMC_ModemInfoNextLine = 8
        ElseIf (cmdline = "SHUTDOWN") OrElse (cmdline = "NO CARRIER") OrElse (cmdline.StartsWith("AT#SGACT=1,0")) Then
            If IMC_ModemInfoLastLine <> 9 Then AppendLine("Disconnected from server *")
            IMC_ModemInfoNextLine = 9
        ElseIf (cmdline.Contains("+CPOF")) OrElse (cmdline = "AT#SHDN") Then
            AppendLine("Deregistering")
        ElseIf cmdline = "GSM OFF" Then
            AppendLine("Modem off")
        ElseIf cmdline = "GSM STDBY" Then
            AppendLine("Modem standby")
        ElseIf cmdline.StartsWith("AT+CGCLASS=") Then
            ' Takes the text after the first quote and drops the last character, so AT+CGCLASS="B"
            ' gives B.
            Dim gprsclass As String = Mid$(cmdline, InStr(cmdline, Chr(34)) + 1)
            gprsclass = Strings.Left(gprsclass, gprsclass.Length - 1)
            AppendLine("Set GPRS class: " & Chr(34) & gprsclass & Chr(34) & " " & GPRSClassInfo(ConvertGPRSClass(gprsclass)))
        ElseIf (cmdline = "AT+WIPBR=4,6,0") OrElse (cmdline.StartsWith("AT#SGACT=1,1")) Then
            AppendLine("Starting GPRS/IP bearer...")
            IMC_ReportOK = True
        ElseIf cmdline.StartsWith("AT+WIPCREATE=2,1,") Then
            ' Mid$ from 14 starts just after "AT+WIPCREATE=", giving host in field 2 and port in
            ' field 3; for AT#SD the port is field 2 and the host field 3.
            Dim col As List(Of String) = ParseFields(Mid$(cmdline, 14))
            AppendLine("Contacting " & col(2) & ", port " & col(3) & "...")
        ElseIf cmdline.StartsWith("AT#SD=") Then
            Dim col As List(Of String) = ParseFields(Mid$(cmdline, 7))
            AppendLine("Contacting " & col(3) & ", port " & col(2) & "...")
            IMC_ModemInfoNextLine = 10
        ElseIf (IMC_ModemInfoLastLine = 10) AndAlso (cmdline = "OK") Then
            AppendLine("Socket connected")
        ElseIf cmdline = "+WIPREADY: 2,1" Then
            AppendLine("Socket connected")
        ElseIf cmdline.StartsWith("AT+WITS=1") Then
            AppendLine("Starting WITS protocol")
        Else
            ' Lines matching no command above are sorted by their first character.
            Select Case Strings.Left(cmdline, 1)
                Case "+", "#"
                    If cmdline.StartsWith("+CCID") Then
                        Dim iccid As String = Mid$(cmdline, 8).Replace("""", "")
                        Dim str As String = "SIM ICCID: " & iccid & "  "
                        Dim i As SIMIssuer = FindSIMIssuerFromICCID(iccid)
                        AppendLine(str & i.LongNameAndCountry)
                    ElseIf cmdline.StartsWith("+CGCLASS") Then
                        Dim gprsclass As String = Mid$(cmdline, InStr(cmdline, Chr(34)) + 1)
                        gprsclass = Strings.Left(gprsclass, gprsclass.Length - 1)
                        AppendLine("GPRS class: " & Chr(34) & gprsclass & Chr(34) & " " & GPRSClassInfo(ConvertGPRSClass(gprsclass)))
                    ElseIf cmdline.StartsWith("+CSQ") Then
                        cmdline = Mid$(cmdline, 6)
                        ' Val reads the number after "+CSQ:" up to the comma; "+CSQ: 20,99" prints
                        ' 36.
                        AppendLine("Signal: " & CStr(Val(cmdline) * 2 - 4))
                    ElseIf cmdline.StartsWith("+CMGL") Then
                        IMC_ModemInfoNextLine = 5
                    ElseIf cmdline.StartsWith("+CCED") Then
                        AppendLine(vbCrLf & DecodeCCED(cmdline, -1))
                    ElseIf cmdline.StartsWith("#MONI") Then
                        IMC_CumulativeMONI &= cmdline & vbCrLf
                    Else
                        ' Zero means no error code was found in the line.
                        Dim errnum As Integer = ParseModemError(cmdline)
                        If errnum = 0 Then
                            If IMC_ModemInfoLastLine = 14 Then
                                IMC_ModemInfoNextLine = 14
                            End If
                        ElseIf errnum = 843 Then
                            If IMC_ModemInfoLastLine <> 9 Then AppendLine("Disconnected from server")
                            IMC_ModemInfoNextLine = 9
                        ElseIf errnum = 10 Then
                            AppendLine("*** SIM not detected ***")
                        Else
                            ' Errors after the IMSI and WCBM queries, 148 after attach and 30
                            ' after CCED are not shown.
                            If ((IMC_ModemInfoLastLine = 3) Or (IMC_ModemInfoLastLine = 4)) Then errnum = 0
                            If ((IMC_ModemInfoLastLine = 7) AndAlso (errnum = 148)) Then errnum = 0
                            If ((IMC_ModemInfoLastLine = 8) AndAlso (errnum = 30)) Then errnum = 0
                            If errnum <> 0 Then AppendLine("*** " & cmdline & "  " & FindModemErrorFromString(cmdline).Description)
                        End If
                    End If
                Case ">", "<"
                    If cmdline.StartsWith("> ") Then
                        If cmdline.Length > 2 Then AppendLine("Send SMS: " & GetPDUInfo(Mid$(cmdline, 3), 1))
                    Else
                        ' Lines starting with "<", or ">" without a following space, go to server
                        ' comms decoding.
                        CharTextBox.AppendText(GetServerCommsInfo(cmdline, PrefixTime(), -1))
                    End If
                Case Else
                    Dim str As String
                    ' Unprefixed answers are read by the code left by the previous command; code 4
                    ' and others print nothing.
                    Select Case IMC_ModemInfoLastLine
                        Case 1
                            AppendLine("ATI3: " & cmdline)
                        Case 2
                            AppendLine("Product s/n: " & cmdline)
                        Case 3
                            str = "SIM IMSI: " & cmdline & "  "
                            Dim n As Network = FindNetworkFromIMSI(cmdline)
                            AppendLine(str & n.LongNameAndCountry)
                        Case 5
                            AppendLine("Receive SMS: " & GetPDUInfo(cmdline, 1))
                    End Select
            End Select
        End If

    End Sub

    Private Sub AppendLine(ByRef s As String)
        CharTextBox.AppendText(PrefixTime() & s & vbCrLf)
    End Sub


    Private LastKey As Char

    Private InterpretModemComms As Boolean
    Private InModemCommsSession As Boolean

    Private TimeStamp As Boolean

    ''' <summary>
    ''' Returns the stamp only when time stamps are on, so messages and raw text share one format.
    ''' </summary>
    Private Function PrefixTime() As String

        If TimeStamp Then
            PrefixTime = GetTimeStamp()
        Else
            PrefixTime = ""
        End If

    End Function

    Private Function GetTimeStamp() As String

        ' Day/month/two-digit year, 24-hour time with tenths of a second, and a trailing space to
        ' separate it from the text.
        Return Date.Now.ToString("dd/MM/yy HH:mm:ss.f ")

    End Function


    Private Const TRYMODEMCOMMS As Integer = 30

    ' Joined to the text box, not to the form: with KeyPreview the form would swallow the keys
    ' typed into the password, PIN and WITS key boxes during a modem session.
    Private Sub TerminalForm_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles CharTextBox.KeyPress

        Me.ToolTip1.RemoveAll()

        ' Escape closes the form only when bit 8 of OptionsList1 is set and no modem session is
        ' running.
        If (e.KeyChar = Chr(27)) AndAlso
            ((CLng(Options.CurrentOptions.OptionsList1) And 8L) > 0L) AndAlso Not InModemCommsSession Then

            Me.Close()

            e.Handled = True

            Exit Sub

        End If

        ' The interpreted view is read-only: keys are swallowed.
        If InterpretModemComms Then
            e.Handled = True
        ElseIf InModemCommsSession Then
            ' During a session the key is stored for the session code, and Escape asks it to
            ' abort.
            LastKey = e.KeyChar
            If e.KeyChar = Chr(27) Then AbortModemComms = True
            e.Handled = True
        ElseIf N4_Terminal Then
            N4ProcessTerminalKey(e)
        Else
            ' Typed characters go to the port and are not echoed, so the box shows only what comes
            ' back.
            LoggedSerialStringWrite(e.KeyChar)
            e.Handled = True
        End If

    End Sub


    ''' <summary>
    ''' N4_CommsBusy stops the timer reading the port; N4_Terminal sends keys to N4 handling.
    ''' </summary>
    Dim N4_Terminal, N4_CommsBusy As Boolean

End Class
