' Runs an interactive modem diagnostic that writes a formatted report into CharTextBox. It can
' restart or wake the modem first, then queries identity, SIM, radio bands, GPRS class and network
' registration, reads a SIM-stored message reserve and, when an APN is configured, tests a data
' connection with it. Every step sends a command through ModemCmd and reads the reply from the
' shared Rx field. A True return from ModemCmd jumps to SM2, which ends the comms session opened
' at the start; unhandled error replies go to SM0, which prints Rx with its description first. The
' IMSI and ICCID found are stored on Form1a and reused for lookups, the reserve checksum and the
' APN choice.
Imports Microsoft.VisualBasic.ControlChars

Partial Friend Class TerminalForm
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------
    '   Show modem info 
    '------------------------------------------------------------------------------
    Private Sub ShowModemInfo(ByVal rebootmodem As Boolean)
        Dim i As Integer, b7 As Boolean, b8 As Boolean
        Dim TMode0 As Short, i01 As Integer
        ' DateTimeXX is the baseline for the seconds shown while registering. DateTimeReg records
        ' the first moment either register reports Home or Roaming, and later anchors the Sierra
        ' Wireless initialisation count.
        Dim RegStatus1 As RegState, RegStatus2 As RegState, LastRegStatus1 As RegState, LastRegStatus2 As RegState, DateTimeXX As DateTime, DateTimeReg As DateTime
        Dim CREGerr As Boolean, CGREGerr As Boolean, RegDone As Boolean

        BeginModemCommsSession()
        ' Starts on a fresh line so the 70-dash separator never joins earlier terminal text.
        If CharTextBox.Text.Length > 0 And Not CharTextBox.Text.EndsWith(CrLf) Then CharTextBox.AppendText(CrLf)
        CharTextBox.AppendText(StrDup(70, "-") + CrLf)

        If rebootmodem Then
            CharTextBox.AppendText("Restarting...") : Delay(5000)
            Select Case CurrentModem.Make
                Case ModemMake.SierraWireless : If ModemCmd("AT+CFUN=1", 1000) Then GoTo SM2
                Case ModemMake.Telit
                    If ModemCmd("AT#REBOOT", 1000) Then GoTo SM2
                    ' After AT#REBOOT, AT is polled once a second while the modem keeps answering
                    ' OK. The loop stops on the first other reply or once 30 s have passed.
                    Dim DateTimeXXX As DateTime = DateTime.Now.AddSeconds(30)
                    Do
                        If ModemCmd("AT", 100) Then GoTo SM2
                        Delay(1000)
                    Loop Until DateTime.Now > DateTimeXXX Or Rx <> "OK"
            End Select
        Else
            If WakeLoggerModem() Then GoTo SM2
        End If

        ' Set half a second early. It is pushed forward later by any time the user spends at the
        ' PIN prompt.
        DateTimeXX = DateAndTime.Now.AddMilliseconds(-500)
        If WaitForATOK() > 0 Then GoTo SM2

        CharTextBox.AppendText(RSet("Modem type & ver: ", ALIGNMENT))
        If GetModemType() Then GoTo SM2
        CharTextBox.AppendText(CurrentModem.Name & ", " & CurrentModem.Version & CrLf)

        CharTextBox.AppendText(RSet("Modem S/N (IMEI): ", ALIGNMENT))
        If ModemCmd("AT+CGSN", -1) Then GoTo SM2
        CharTextBox.AppendText(Rx & CrLf)

        CharTextBox.AppendText(RSet("WITS app: ", ALIGNMENT))
        If CurrentModem.Make = ModemMake.SierraWireless Then
            If ModemCmd("AT+WITS?", GCMDDELAY) Then GoTo SM2
            If ParseModemError(Rx) Then
                CharTextBox.AppendText("No" & CrLf)
            Else
                ' Keeps only what follows the 7-character "+WITS: " prefix.
                If Rx.StartsWith("+WITS: ") Then Rx = Mid(Rx, 8)
                CharTextBox.AppendText(Rx & CrLf)
            End If
        Else : CharTextBox.AppendText("No" & CrLf)
        End If

        ' The rest of the report runs only when AT+FLID? itself does not fail. An error reply
        ' merely leaves out the Product S/N line.
        If ModemCmd("AT+FLID?", -1) = False Then
            If Trim(Rx) <> "" And ParseModemError(Rx) = 0 Then _
                CharTextBox.AppendText(RSet("Product S/N: ", ALIGNMENT) & Rx & CrLf)

            ' Cleared first so a no-SIM or failed run leaves no IMSI or ICCID from an earlier run.
            Form1a.TerminalIMSI = ""
            Form1a.TerminalICCID = ""
            CharTextBox.AppendText(RSet("SIM IMSI: ", ALIGNMENT))
            If ModemCmd("AT+CMEE=1", -1) Then GoTo SM2               'Verbose errors
            ' All SIM retry limits below are measured from t01.
            Dim t01 As Date = Now
            Do
                If ModemCmd("AT+CIMI", -1) Then GoTo SM2
                ' Replies starting with "000" are retried after 1 s, and no time limit is applied
                ' on this path.
                If Rx.StartsWith("000") Then Delay(1000) : Continue Do 'Sierra Wireless random numbers
                Select Case ParseModemError(Rx)
                    Case 0 : Exit Do
                    Case 100515, 515, 100302, 14
                        ' These codes are retried once a second with a dot shown, for up to 20 s
                        ' from t01.
                        If (Now - t01).TotalSeconds > 20 Then CharTextBox.AppendText("  ** Timeout **") : GoTo SM2
                        CharTextBox.AppendText(".") : Delay(1000)
                    Case 4, 10, -1
                        If CurrentModem.Make = ModemMake.Telit Then
                            ' Telit modems get 5 s of retries for these codes before the SIM is
                            ' reported missing. Jumping to SM3 with an empty IMSI skips the ICCID
                            ' query and the registration loop.
                            If (Now - t01).TotalSeconds < 5 Then CharTextBox.AppendText(".") : Delay(1000) : Continue Do
                        End If

                        CharTextBox.AppendText(" ** NO SIM **" & CrLf) : Form1a.TerminalIMSI = "" : GoTo SM3
                    Case 3
                        If CurrentModem.Make = ModemMake.Telit Then
                            ' Telit retries code 3 for 5 s before it is shown as an error; other
                            ' makes show it at once.
                            If (Now - t01).TotalSeconds > 5 Then GoTo SM0
                            CharTextBox.AppendText(".") : Delay(1000)
                        Else : GoTo SM0 'NB some users reported CME ERROR: 3 "Operation not allowed" when accessing SIM with Quad-band Telit GE864-QUAD-A; cause unknown
                        End If
                    Case 100310
                        CharTextBox.AppendText("** No SIM **" & CrLf) : Form1a.TerminalIMSI = "" : GoTo SM3
                    Case 11, 100011
                        Dim DateTime2 As Date = DateAndTime.Now
                        If ModemCmd("AT+CPINC", -1) Then GoTo SM2
                        ' Takes the number after the first colon of the +CPINC reply as the
                        ' attempts left. With no colon, InStr gives 0 and the whole reply goes to
                        ' Val.
                        Dim npinretrysLeft As Short = Val(Mid(Rx, InStr(Rx, ":") + 1))
                        ' Remembers where the prompt starts so it can be cut out again after the
                        ' PIN box closes.
                        i = Len(CharTextBox.Text)
                        CharTextBox.AppendText("** Enter PIN:  ")
                        PIN_TextBox.Location = GetLocationForBox()
                        CharTextBox.AppendText("           WARNING: " & npinretrysLeft & " attempt" & IIf(npinretrysLeft > 1, "s", "") + " left")
                        ' BoxResult is reset to Ignore so an earlier Abort is not read back. The
                        ' box is prefilled with "0000" and selected for overtyping.
                        With PIN_TextBox : BoxResult = MsgBoxResult.Ignore : .Text = "0000" : .SelectAll() : .Visible = True : .Focus() : End With
                        WaitForBox(True)
                        PIN_TextBox.Visible = False
                        ' Removes the prompt and the attempts warning, leaving the report as it
                        ' was.
                        CharTextBox.Select(i, Len(CharTextBox.Text) - i) : CharTextBox.SelectedText = ""
                        If BoxResult = MsgBoxResult.Abort Or AbortModemComms Then GoTo SM2
                        Dim enteredPIN As String = Trim(PIN_TextBox.Text)
                        If ModemCmd("AT+CPIN=" & enteredPIN, -1) Then GoTo SM2
                        ' Shifts both baselines forward by the time spent at the prompt and on
                        ' AT+CPIN. This keeps user typing time out of the 20 s SIM limit and out
                        ' of the registration seconds. The loop then retries AT+CIMI.
                        DateTimeXX = DateTimeXX.Add(DateAndTime.Now - DateTime2)
                        t01 = t01.Add(DateAndTime.Now - DateTime2)
                    Case Else : GoTo SM0
                End Select
            Loop
            Form1a.TerminalIMSI = Rx
            ' Inserts a space after 6 digits for IMSIs starting "310", otherwise after 5. For
            ' example, "310410123456789" shows as "310410 123456789".
            If Form1a.TerminalIMSI.StartsWith("310") Then CharTextBox.AppendText(Strings.Left(Form1a.TerminalIMSI, 6) & " " & Mid(Form1a.TerminalIMSI, 7)) _
                Else CharTextBox.AppendText(Strings.Left(Form1a.TerminalIMSI, 5) & " " & Mid(Form1a.TerminalIMSI, 6))
            CharTextBox.AppendText("  " + FindNetworkFromIMSI(Form1a.TerminalIMSI).LongNameAndCountry() + CrLf)

SM3:        If Form1a.TerminalIMSI.Length > 0 Then
                If ModemCmd("AT+CCID", -1) = True Then GoTo SM2
                ' If AT+CCID's reply lacks "CCID", AT#CCID is tried instead.
                If Rx.Contains("CCID") = False AndAlso ModemCmd("AT#CCID", -1) = True Then GoTo SM2
                Form1a.TerminalICCID = Rx
                ' Mid from 8 drops the 7-character label and space, then the quotes are removed.
                ' For example, +CCID: "8944..." becomes 8944....
                If Form1a.TerminalICCID.Contains("CCID") = True Then Form1a.TerminalICCID = Mid(Form1a.TerminalICCID, 8).Replace("""", "")

                CharTextBox.AppendText(RSet("SIM ICCID: ", ALIGNMENT) + Form1a.TerminalICCID + "  " + FindSIMIssuerFromICCID(Form1a.TerminalICCID).LongNameAndCountry() + CrLf)
            End If

            ' TMode0 is reused below to assume a GPRS class on Telit modems.
            If GetAcTMode(TMode0, b8) Then GoTo SM2                   'Check radio access technology modes
            CharTextBox.AppendText(RSet("Access Technology: ", ALIGNMENT) + AcTInfo(TMode0, b8) + CrLf)
            Dim GSMBand0 As Integer, WCDMABand As Integer, LTEBand As UInt32, LTEBand2 As UInt32
            Dim ModemModes() As Boolean = Nothing, GSMBands() As Boolean = Nothing, GSMBands1807() As Boolean = Nothing, WCDMABands() As Boolean = Nothing
            ' OrElse means the bands are only read once the supported modes were read without
            ' failure.
            If GetSupportedAcTModes(ModemModes, b7) OrElse GetSupportedBands(ModemModes, GSMBands, GSMBands1807, WCDMABands) Then GoTo SM2
            If GetActiveBands(GSMBands, GSMBands1807, WCDMABands, GSMBand0, WCDMABand, LTEBand, LTEBand2) Then GoTo SM2
            ' A value of -1, or NO4GBANDS for 4G, leaves that technology's line out. An empty band
            ' description prints as "-".
            If GSMBand0 <> -1 Then
                Dim l1 As String = BandInfo2G(GSMBand0) : If l1 = "" Then l1 = "-"
                CharTextBox.AppendText(RSet("Active 2G bands: ", ALIGNMENT) & l1 & CrLf)
            End If
            If WCDMABand <> -1 Then
                Dim l3 As String = BandInfo3G(WCDMABand) : If l3 = "" Then l3 = "-"
                CharTextBox.AppendText(RSet("Active 3G bands: ", ALIGNMENT) & l3 & CrLf)
            End If
            If LTEBand <> NO4GBANDS Then
                Dim l4 As String = BandInfo4G(LTEBand, LTEBand2) : If l4 = "" Then l4 = "-"
                CharTextBox.AppendText(RSet("Active 4G bands: ", ALIGNMENT) & l4 & CrLf)
            End If

            Dim ModemGPRSClass As GPRSClass = GPRSClass.Undefined
            CharTextBox.AppendText(RSet("GPRS class: ", ALIGNMENT))
            If ModemCmd("AT+CGCLASS?", -1) Then GoTo SM2
            Dim iQuote As Short = InStr(Rx, Chr(34))
            If iQuote = 0 Then
                Dim t1 As String = "Undefined"
                If CurrentModem.Make = ModemMake.Telit Then
                    ' When the class is not reported, Telit modems assume CSD_SMS_GPRS_IP if bit 0
                    ' of TMode0 is set, otherwise GPRS_IP.
                    If (TMode0 And 1) > 0 Then ModemGPRSClass = GPRSClass.CSD_SMS_GPRS_IP Else ModemGPRSClass = GPRSClass.GPRS_IP
                    t1 += " - assumed " + GPRSClassInfo(ModemGPRSClass)
                End If
                CharTextBox.AppendText(t1 & CrLf)
            Else
                ' Takes the text after the first quote and drops the last character. For example,
                ' +CGCLASS: "B" gives B.
                Dim t2 As String = Mid(Rx, iQuote + 1) : t2 = Strings.Left(t2, t2.Length - 1)
                ModemGPRSClass = ConvertGPRSClass(t2)
                CharTextBox.AppendText("""" + t2 + """ (" + GPRSClassInfo(ModemGPRSClass) + ")" + CrLf)
            End If

            ' Length acts as a Boolean here. With no IMSI, the report goes straight to SM1.
            If Form1a.TerminalIMSI.Length Then
                'Registration loop  
                Dim LastSecs0 As Short = -1, RegString1, RegString2 As String
                ' Initialise differs from any state read back, so the first reading is always
                ' printed.
                RegString1 = "" : RegString2 = "" : LastRegStatus1 = RegState.Initialise : LastRegStatus2 = RegState.Initialise : CREGerr = False : CGREGerr = False : DateTimeReg = Nothing : RegDone = False
                ' The registration block starts at i and is rewritten in place on each pass.
                i = CharTextBox.TextLength

                Do
                    ' Seconds since the baseline, rounded into Int16.
                    Dim nSecs As Int16 = (Now - DateTimeXX).TotalSeconds
                    ' Pumps UI events until the wall-clock second changes, so the registers are
                    ' polled about once a second. LastSecs0 starts at -1, so the first pass does
                    ' not wait.
                    Do : Application.DoEvents() : Loop Until DateAndTime.Now.Second <> LastSecs0
                    LastSecs0 = DateAndTime.Now.Second

                    RegStatus1 = RegState.NotSupported
                    If ModemGPRSClass <> GPRSClass.GPRS_IP Then
                        If ModemCmd("AT+CREG?", -1) Then GoTo SM2
                        If Rx.StartsWith("+CREG") = False Then GoTo SM0                  'trap error
                        ' The state is the number after the first comma; for example, "+CREG: 0,5"
                        ' gives 5.
                        RegStatus1 = Val(Mid(Rx, InStr(Rx, ",") + 1))
                        ' The flag turns True for every state except Searching, NotSearching and
                        ' Denied, so it includes both registered states and the not-applicable
                        ' case.
                        CREGerr = RegStatus1 <> RegState.Searching And RegStatus1 <> RegState.NotSearching And RegStatus1 <> RegState.Denied
                        ' The line is refreshed on a change, and on every pass while still
                        ' pending, so the seconds keep counting.
                        If RegStatus1 <> LastRegStatus1 OrElse (RegStatus1 = RegState.Searching Or RegStatus1 = RegState.NotSearching Or RegStatus1 = RegState.Denied) Then
                            RegString1 = nSecs.ToString("+0 sec")     'show seconds for registrations
                            RegString1 = RegString1 + ", " + RegStateToString(RegStatus1)

                            If DateTimeReg = Nothing AndAlso (RegStatus1 = RegState.Home Or RegStatus1 = RegState.Roaming) Then DateTimeReg = DateAndTime.Now
                            LastRegStatus1 = RegStatus1
                        End If
                    Else : CREGerr = True
                    End If

                    RegStatus2 = RegState.NotSupported
                    If ModemGPRSClass <> GPRSClass.CSD_SMS Then
                        If ModemCmd("AT+CGREG?", -1) Then GoTo SM2
                        If Rx.StartsWith("+CGREG") = False Then GoTo SM0                'trap error
                        RegStatus2 = Val(Mid(Rx, InStr(Rx, ",") + 1))
                        ' For GPRS-only modems, NotSearching counts as Searching, so the loop
                        ' keeps waiting.
                        If ModemGPRSClass = GPRSClass.GPRS_IP And RegStatus2 = RegState.NotSearching Then RegStatus2 = RegState.Searching
                        CGREGerr = RegStatus2 <> RegState.Searching And RegStatus2 <> RegState.NotSearching And RegStatus2 <> RegState.Denied
                        If RegStatus2 <> LastRegStatus2 OrElse (RegStatus2 = RegState.Searching Or RegStatus2 = RegState.NotSearching Or RegStatus2 = RegState.Denied) Then
                            RegString2 = nSecs.ToString("+0 sec")
                            If RegStatus2 = RegState.NotSupported Then
                                RegString2 &= ", GPRS not supported"
                            Else
                                RegString2 = RegString2 + ", " + RegStateToString(RegStatus2)
                                ' On CSD_SMS_GPRS_IP modems with Code 1, 65 or 66, GPRS is noted
                                ' as not registering on its own. CGREGerr is forced True, so the
                                ' loop does not wait on it.
                                If ModemGPRSClass = GPRSClass.CSD_SMS_GPRS_IP And (CurrentModem.Code = 1 Or CurrentModem.Code = 65 Or CurrentModem.Code = 66) Then RegString2 &= " (doesn't automatically register)" : CGREGerr = True
                                If DateTimeReg = Nothing AndAlso (RegStatus2 = RegState.Home Or RegStatus2 = RegState.Roaming) Then DateTimeReg = DateAndTime.Now
                            End If
                            LastRegStatus2 = RegStatus2
                        End If
                    Else : CGREGerr = True
                    End If

                    ' Checked in order, and only the first matching branch runs. Registration is
                    ' done when both flags are set.
                    If CREGerr And CGREGerr Then
                        RegDone = True                      'GSM / GPRS error
                    ElseIf RegStatus1 = RegState.Denied And (RegStatus2 = RegState.Home Or RegStatus2 = RegState.Roaming) Then  'Ignore lack of CSD and SMS for GPRS operation
                        ' Asks for the numeric operator format and reads the reply fields after
                        ' "+COPS: ". A CS denial counts as done only when the fourth field is a 4G
                        ' access technology; a missing fourth field is taken as 2G.
                        If ModemCmd("AT+COPS=3,2;+COPS?", -1) Then GoTo SM2               'Access Technology error (eg SIM registered for EDGE only and we only support GSM)
                        If Rx.StartsWith("+COPS:") = False Then GoTo SM0
                        Dim sl1 As List(Of String) = ParseFields(Mid(Rx, 8))
                        If sl1.Count >= 3 Then
                            Dim acctech As AccessTechnology
                            If sl1.Count > 3 Then acctech = Val(sl1.Item(3)) Else acctech = AccessTechnology._2G
                            If acctech = AccessTechnology._4G_Cat1 Or acctech = AccessTechnology._4G_M Or acctech = AccessTechnology._4G_NB Then RegDone = True
                        End If

                    ElseIf LastKey = vbCr Then
                        ' Pressing Enter ends the loop and marks any still-searching line as
                        ' cancelled.
                        If LastRegStatus1 = RegState.Searching Then RegString1 &= "  ** Cancelled **"
                        If LastRegStatus2 = RegState.Searching Then RegString2 &= "  ** Cancelled **"
                        RegDone = True
                    ElseIf nSecs >= 300 Then
                        ' Gives up after 300 s from the baseline.
                        If LastRegStatus1 = RegState.Searching Then RegString1 &= "  ** Timeout **"
                        If LastRegStatus2 = RegState.Searching Then RegString2 &= "  ** Timeout **"
                        RegDone = True
                    End If

                    Dim s19 As String = ""
                    If ModemGPRSClass <> GPRSClass.GPRS_IP Then s19 &= RSet("CSD+SMS register: ", ALIGNMENT) + RegString1 + CrLf  'Show message and SMS registration information
                    If ModemGPRSClass <> GPRSClass.CSD_SMS Then s19 &= RSet("GPRS/IP register: ", ALIGNMENT) + RegString2 + CrLf
                    ' Replaces everything from i with the fresh block, so each line updates in
                    ' place.
                    CharTextBox.Select(i, Len(CharTextBox.Text) - i) : CharTextBox.SelectedText = s19
                Loop Until RegDone

                ' If registration was never seen, the count starts 8 s after the baseline. A time
                ' later than now is pulled back to the baseline.
                If DateTimeReg = Nothing Then DateTimeReg = DateTimeXX.AddSeconds(8)
                If DateTimeReg > Now Then DateTimeReg = DateTimeXX

                Dim s18 As String = ""                                      'Read UpDate state for SIM
                Select Case CurrentModem.Make
                    Case ModemMake.SierraWireless
                        CharTextBox.AppendText(RSet("Initialising: ", ALIGNMENT)) : i = Len(CharTextBox.Text)
                        Do
                            Dim nSecs2 As Short = (Now - DateTimeReg).TotalSeconds
                            ' Shows seconds since registration, overwriting the previous count.
                            CharTextBox.Select(i, Len(CharTextBox.Text) - i) : CharTextBox.SelectedText = nSecs2.ToString("+0 sec")
                            ' After 60 s the session ends without the rest of the report.
                            If nSecs2 >= 60 Then CharTextBox.Select(i, Len(CharTextBox.Text) - i) : CharTextBox.SelectedText = "  ** Timeout **" : GoTo SM2
                            ' The warning sits after i, so the next pass overwrites it rather than
                            ' stacking it.
                            If nSecs2 >= KEEP_MODEM_AWAKE Then CharTextBox.AppendText("  Warning: long initialisation time  ")
                            If ModemCmd("AT+WCBM?", -1) Then GoTo SM2
                            i01 = ParseModemError(Rx)
                            Select Case i01
                                Case 0
                                Case 515, 100515 : Delay(1000) 'Write in progress; e.g. after AT+CPIN=<pin> with Sierra Wireless modems
                                ' Any other error is shown and Rx is cleared, so the reserve later
                                ' reads "Unlimited".
                                Case Else : CharTextBox.Select(i, Len(CharTextBox.Text) - i) : CharTextBox.SelectedText = Rx & "... ignore & continue" : Rx = "" : Exit Do
                            End Select
                        Loop While i01 <> 0
                        s18 = Rx
                        CharTextBox.AppendText(CrLf)
                    Case ModemMake.Telit
                        ' Reads 8 bytes with +CRSM. A success reply starts "+CRSM: 144,0,"
                        ' followed by hex.
                        If ModemCmd("AT+CRSM=176,28485,0,0,8", -1) Then GoTo SM2
                        If ParseModemError(Rx) = 0 Then
                            ' A pair of quote characters with nothing inside, so the reserve shows
                            ' "Undefined" unless the reply parses.
                            s18 = """"""
                            ' The 16 hex digits are split into four 4-digit words written as
                            ' decimals inside quotes. For example, 000A00FF01000002 becomes
                            ' "10,255,256,2".
                            If Rx.StartsWith("+CRSM: 144,0,") Then Rx = Mid(Rx, 14) : If Rx.Length = 16 Then s18 = """" & Convert.ToUInt16(Strings.Left(Rx, 4), 16) & "," & Convert.ToUInt16(Mid(Rx, 5, 4), 16) & "," & Convert.ToUInt16(Mid(Rx, 9, 4), 16) & "," & Convert.ToUInt16(Mid(Rx, 13, 4), 16) & """"
                        Else : s18 = ""
                        End If
                End Select

                CharTextBox.AppendText(RSet("Service Centre: ", ALIGNMENT))  'Show service center and message reserve information
                If ModemCmd("AT+CSCA?", -1) Then GoTo SM2
                Select Case ParseModemError(Rx)
                    ' Prints the reply from its first double quote onward.
                    Case 0 : CharTextBox.AppendText(Mid(Rx, InStr(Rx, Chr(34))) & CrLf) 'from first double-quote
                    Case 330, 100330 : CharTextBox.AppendText("Undefined" & CrLf)
                    Case Else : CharTextBox.AppendText(Rx & CrLf)
                End Select
                CharTextBox.AppendText(RSet("Message reserve: ", ALIGNMENT))

                ' An empty s18 comes from a Telit +CRSM error or a skipped Sierra Wireless read.
                If s18 = "" Then
                    CharTextBox.AppendText("Unlimited" & CrLf)
                Else
                    ' Keeps only the text between the first two double quotes.
                    s18 = Mid(s18, InStr(s18, Chr(34)) + 1) : s18 = Strings.Left(s18, InStr(s18, Chr(34)) - 1)
                    If s18 = "" Then
                        CharTextBox.AppendText("Undefined" & CrLf)
                    Else
                        Dim sl1 As List(Of String) = ParseFields(s18)
                        If sl1.Count <> 4 Then
                            CharTextBox.AppendText("** Invalid **" & CrLf) 'parse string and sanity check
                        Else
                            ' The fields are, in order, checksum, message reserve, update
                            ' reference and total messages.
                            Dim CRC As Integer = sl1.Item(0), msgreserve As Integer = sl1.Item(1), updateref As Integer = sl1.Item(2), totalmsgs As Integer = sl1.Item(3)
                            ' The checksum covers the low and high bytes of the reserve and of the
                            ' update reference, then the IMSI reversed. A computed &HFFFF is
                            ' stored as &HFFFE. For example, a reserve of 300 gives ChrW(44) then
                            ' ChrW(1).
                            Dim calccrc As UInt16 : Dim s20 As String = ChrW(msgreserve And 255) & ChrW(msgreserve \ 256) & ChrW(updateref And 255) & ChrW(updateref \ 256) & StrReverse(Form1a.TerminalIMSI) : calccrc = CRC_8408_String(s20) : If calccrc = &HFFFF Then calccrc = &HFFFE
                            If CRC <> calccrc Then
                                CharTextBox.AppendText("** Invalid **" & CrLf)
                            Else
                                ' &HFFFE marks an unlimited reserve.
                                If msgreserve = &HFFFE Then CharTextBox.AppendText("Unlimited" & CrLf) Else CharTextBox.AppendText(RSet(msgreserve, 5) & CrLf)
                                CharTextBox.AppendText(RSet("Total messages: ", ALIGNMENT) + RSet(totalmsgs, 5) + CrLf)
                                CharTextBox.AppendText(RSet("Update: ", ALIGNMENT))
                                If updateref = &HFFFE Then
                                    CharTextBox.AppendText("Unlimited" & CrLf)
                                ElseIf updateref = 0 Then
                                    CharTextBox.AppendText("Expired" & CrLf)
                                Else
                                    ' Decodes the reference as day, month and two-digit year. For
                                    ' example, 9000 gives day 9000 Mod 31 + 1 = 11, month 72 \ 31
                                    ' + 1 = 03 and year 24, so it shows as 11/03/24.
                                    CharTextBox.AppendText(updateref Mod 31 + 1 & "/")
                                    CharTextBox.AppendText(((updateref Mod 372) \ 31 + 1).ToString("00") + "/")
                                    CharTextBox.AppendText((updateref \ 372).ToString("00") + CrLf)
                                End If
                            End If
                        End If
                    End If
                End If

                If LoggerAPN.Valid Then                                                    'APN server info
                    Dim MNOAPN As APN = New APN
                    ' The normal APN comes from the SIM issuer found by ICCID, or else from the
                    ' home network found by IMSI. If neither has a server, an empty APN is shown.
                    Dim issuer As SIMIssuer = FindSIMIssuerFromICCID(Form1a.TerminalICCID)
                    If issuer._APN.Server <> "" Then
                        MNOAPN = issuer._APN
                    Else    'Redirect SIMs; fetch the network APN parameters for use as fall back
                        Dim homeNetwork As Network = FindNetworkFromIMSI(Form1a.TerminalIMSI)
                        If homeNetwork._APN.Server <> "" Then MNOAPN = homeNetwork._APN
                    End If

                    CharTextBox.AppendText(RSet("Normal APN: ", ALIGNMENT) + FormatAPN(MNOAPN) + CrLf)
                    CharTextBox.AppendText(RSet("Current APN: ", ALIGNMENT))
                    If LoggerAPN.Server = "" Then
                        CharTextBox.AppendText("** Undefined **" + CrLf)
                    Else
                        CharTextBox.AppendText(FormatAPN(LoggerAPN) & " - Testing...")
                        Select Case CurrentModem.Make
                            Case ModemMake.SierraWireless
                                ' Sets up the bearer with the logger's server, username and
                                ' password, then waits up to 120 s for it to start. After success
                                ' it closes the bearer and the IP configuration.
                                If ModemCmd("AT+WIPCFG=1", -1) Then GoTo SM2
                                If ModemCmd("AT+WIPBR=1,6", -1) Then GoTo SM2
                                If ModemCmd("AT+WIPBR=2,6,11,""" & LoggerAPN.Server & """", -1) Then GoTo SM2
                                If ModemCmd("AT+WIPBR=2,6,0,""" & LoggerAPN.Username & """", -1) Then GoTo SM2
                                If ModemCmd("AT+WIPBR=2,6,1,""" & LoggerAPN.Password & """", -1) Then GoTo SM2
                                If ModemCmd("AT+WIPBR=4,6,0", 120000) Then GoTo SM2
                                ' On error, a new indented line is started so SM0 prints the reply
                                ' under the Testing line.
                                i01 = ParseModemError(Rx) : If i01 Then CharTextBox.AppendText(CrLf + Space(ALIGNMENT)) : GoTo SM0 Else CharTextBox.AppendText("OK" + CrLf)
                                If ModemCmd("AT+WIPBR=5,6", -1) Then GoTo SM2
                                If ModemCmd("AT+WIPBR=0,6", -1) Then GoTo SM2
                                If ModemCmd("AT+WIPCFG=0", -1) Then GoTo SM2
                            Case ModemMake.Telit
                                If ModemCmd("AT+CGDCONT=1,""IP"",""" & LoggerAPN.Server & """", -1) Then GoTo SM2
                                ' Defines context 1 with the logger APN and activates it with the
                                ' credentials, allowing 120 s.
                                If ModemCmd("AT#SGACT=1,1,""" & LoggerAPN.Username & """,""" & LoggerAPN.Password & """", 120000) Then GoTo SM2
                                i01 = ParseModemError(Rx)
                                If i01 Then
                                    ' Error 553 is reported as already activated, and the code
                                    ' jumps to SM1 past the deactivation.
                                    If i01 = 553 Then CharTextBox.AppendText(" - OK (already activated)" + CrLf) : GoTo SM1
                                    CharTextBox.AppendText(CrLf + Space(ALIGNMENT)) : GoTo SM0
                                Else : CharTextBox.AppendText("OK" + CrLf)
                                End If
                                If ModemCmd("AT#SGACT=1,0", -1) Then GoTo SM2
                        End Select
                    End If
                End If
            End If
' Starts ContinuousCellInfo and returns without reaching EndModemCommsSession here.
SM1:        ContinuousCellInfo(True)
            Exit Sub
' Prints the failing reply with its looked-up description, then falls through to SM2.
SM0:        CharTextBox.AppendText(Rx & "  " & FindModemErrorFromString(Rx).Description & CrLf)
        End If
' Every failure path jumps here, closing the session opened by BeginModemCommsSession.
SM2:    EndModemCommsSession()
    End Sub
End Class
