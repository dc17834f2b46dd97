' Part of the terminal form that identifies the attached modem and shows a continuously refreshed
' cell and signal report in the terminal text box, plus a menu command that sends an escape string
' and an APN formatter. GetModemType fills the shared CurrentModem field, and BandInfo2G,
' BandInfo3G, BandInfo4G and AcTInfo read its Make (and sometimes Code) to choose a make-specific
' decoding of band and access-technology numbers. ContinuousCellInfo needs the port at 9600 bps.
' It identifies the modem, gathers supported and active bands, then repeatedly queries supply
' voltage and cell data and redraws the report about every 5.1 seconds. It collects unsolicited
' modem lines between refreshes and stops on a key press or abort, ending the comms session in
' either case.
Partial Friend Class TerminalForm
    Inherits Form


#Region "Constants and global vars"

    ''' <summary>
    ''' Filled by GetModemType and read by the band and access-technology formatters, so
    ''' GetModemType must run first or those formatters fall back to their empty-string results for
    ''' an unknown make.
    ''' </summary>
    Friend CurrentModem As Modem

#End Region ' Constants and global vars

#Region "Get modem info"

    ''' <summary>
    ''' Builds the APN string from server, then username and password joined by commas, e.g. Server
    ''' "srv", Username "u", Password "p" gives "srv,u,p"; with an empty username only "srv" is
    ''' returned and any password is dropped.
    ''' </summary>
    Private Function FormatAPN(ByRef _apn As APN) As String
        FormatAPN = _apn.Server
        If _apn.Username <> "" Then FormatAPN = FormatAPN & "," & _apn.Username & "," & _apn.Password
    End Function

#End Region ' Get modem info

#Region "Modem on/off"

    ''' <summary>
    ''' The three plus signs are framed by carriage returns so that they stand alone on the line
    ''' rather than joining whatever text precedes or follows them.
    ''' </summary>
    Private Const MODEMOFF As String = vbCr & "+++" & vbCr

    Private Sub ModemOffToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ModemOffToolStripMenuItem.Click

        LoggedSerialStringWrite(MODEMOFF)

    End Sub

#End Region ' Modem on/off

#Region "Continuous cell information"

    ''' <summary>
    ''' Set per recognised Telit model in GetModemType and reset to 0 there on every call, so models
    ''' without an entry (and all Sierra Wireless models) leave it at 0.
    ''' </summary>
    Private Freqs_2G_4G As Byte         ' bit set = 900, 1800, 850, 1900, 800, 2600
    Private Const NEED9600 As String = "Must be talking to modem at 9600bps to use this feature"

    ' Get make, type and version

    Private Function GetModemType() As Boolean
        ' True is the failure result: every early Exit Function after a failed ModemCmd leaves it
        ' True, and only reaching the end sets False, which the caller tests with If Not.
        GetModemType = True

        ' For error reporting
        CurrentModem.Code = 0
        ' Fields are cleared first so that a failed command or unrecognised model never leaves
        ' details of a previously identified modem behind.
        CurrentModem.Name = ""
        CurrentModem.Version = ""
        CurrentModem.Make = ModemMake.Unknown
        Freqs_2G_4G = 0

        ' A True result from ModemCmd aborts identification; on success the reply is left in Rx
        ' and read as the firmware version.
        If ModemCmd("AT+CGMR", -1) Then Exit Function
        CurrentModem.Version = Rx

        ' Translatating LE910 IDs of PLS8-E modem is not easy as there may be more model versions to come 
        ' Changing approach: go by version info more than model IDs 
        ' The following logic only makes sense for SW here; Telit has to be handled as before
        Dim i As Short = InStr(CurrentModem.Version, ".Q24")   ' may also be PL
        If i > 0 Then
            CurrentModem.Name = Mid(CurrentModem.Version, i + 1, 5)
            CurrentModem.Make = ModemMake.SierraWireless
            If CurrentModem.Name = "Q24PL" Then CurrentModem.Code = DEVCODES.PlsQ24PL Else CurrentModem.Code = DEVCODES.PlsQ24

        Else

            ' Only modems whose version string lacks ".Q24" are asked for their model ID, and the
            ' reply decides between the "SL" branch and the Telit branch.
            If ModemCmd("AT+CGMM", -1) Then Exit Function
            If Rx.StartsWith("SL") Then         ' Verizion devices only ?

                ' Verizon device
                CurrentModem.Make = ModemMake.SierraWireless
                ' Only the first six characters are kept, so a model reply with a suffix such as
                ' "SL8082T" still matches "SL8082".
                CurrentModem.Name = Strings.Left(Rx, 6)
                Select Case CurrentModem.Name
                    Case "SL6087"
                        CurrentModem.Code = DEVCODES.VzwSL6087
                    Case "SL8080"
                        CurrentModem.Code = DEVCODES.VzwSL8080
                    Case "SL8081"
                        CurrentModem.Code = DEVCODES.VzwSL8081
                    Case "SL8082"
                        CurrentModem.Code = DEVCODES.VzwSL8082
                    Case "SL8083"
                        CurrentModem.Code = DEVCODES.VzwSL8083
                    Case "SL8084"
                        CurrentModem.Code = DEVCODES.VzwSL8084
                    Case "SL8085"
                        CurrentModem.Code = DEVCODES.VzwSL8085
                    Case Else
                        ' An unlisted "SL" model keeps its name but is marked Unknown, which makes
                        ' the band and access-technology formatters return empty strings for it.
                        CurrentModem.Make = ModemMake.Unknown
                End Select

                ' Done Verizion device

            Else

                ' What is left is Telit (still)
                CurrentModem.Name = Rx
                CurrentModem.Make = ModemMake.Telit
                ' The whole model reply must match exactly, so any extra suffix or spacing falls
                ' through to Case Else and leaves the make Unknown.
                Select Case CurrentModem.Name
                    Case "LE910-EU1"
                        CurrentModem.Code = DEVCODES.Le910eu1
                        Freqs_2G_4G = 4     ' 900/1800
                    Case "LE910B1-EU"
                        CurrentModem.Code = DEVCODES.Le910B1eu
                        Freqs_2G_4G = 6     ' 900/1900
                    Case "GE910-QUAD-V2", "GE910-QUAD-V3"
                        CurrentModem.Code = DEVCODES.Gl910
                    Case "UE910-GL"
                        CurrentModem.Code = DEVCODES.UE910GL
                    Case "UE910-EUR"
                        CurrentModem.Code = DEVCODES.UE910euR
                        Freqs_2G_4G = 2     ' 1800
                    Case "UE910-EUD"
                        CurrentModem.Code = DEVCODES.UE910euD
                        Freqs_2G_4G = 2     ' 1800
                    Case "UE910-EU"
                        CurrentModem.Code = DEVCODES.UE910eu
                        Freqs_2G_4G = 2     ' 1800
                    Case "ME910C1-E1"
                        CurrentModem.Code = DEVCODES.ME910_C1E1
                        Freqs_2G_4G = 27    ' 1800/1900 850
                    Case "ME910C1-E2"
                        CurrentModem.Code = DEVCODES.ME910_C1E2
                        Freqs_2G_4G = 24    ' 1800/1900
                    Case "ME910C1-NV"
                        CurrentModem.Code = DEVCODES.ME910_C1NV
                        Freqs_2G_4G = 11    ' 900/1800 850
                    Case "ME910C1-NA"
                        CurrentModem.Code = DEVCODES.ME910_C1NA
                        Freqs_2G_4G = 11    ' 900/1800 850
                    Case "ME910C1-K1"
                        CurrentModem.Code = DEVCODES.ME910_C1K1
                        Freqs_2G_4G = 27    ' 1800/1900 850
                    Case "ME910C1-J1"
                        CurrentModem.Code = DEVCODES.ME910_C1J1
                        Freqs_2G_4G = 27    ' 1800/1900 850
                    Case "ME910C1-AU"
                        CurrentModem.Code = DEVCODES.ME910_C1AU
                        Freqs_2G_4G = 27    ' 1800/1900 850
                    Case "ME910C1-WW"
                        CurrentModem.Code = DEVCODES.ME910_C1WW
                        Freqs_2G_4G = 24    ' 1800/1900
                    Case "NE910C1-E1"
                        CurrentModem.Code = DEVCODES.NE910C1E1
                        Freqs_2G_4G = 19    ' 900/1800 800
                    Case "ME910G1-WW"
                        CurrentModem.Code = DEVCODES.ME910G1WW
                        Freqs_2G_4G = 24    ' 1800/1900
                    Case "ME910G1-W1"
                        CurrentModem.Code = DEVCODES.ME910G1W1
                        Freqs_2G_4G = 27    ' 1800/1900 850
                    Case "ME310G1-WW"
                        CurrentModem.Code = DEVCODES.ME310G1WW
                        Freqs_2G_4G = 24    ' 1800/1900
                    Case "ME310G1-W1"
                        CurrentModem.Code = DEVCODES.ME310G1W1
                        Freqs_2G_4G = 27    ' 1800/1900 850

                    Case Else
                        CurrentModem.Make = ModemMake.Unknown
                        ' Your Telit modem model was not recognized
                End Select

                ' Done Telit only

            End If
        End If

        ' Reached only when every command succeeded; an unrecognised model still counts as success
        ' here, with Make set to Unknown.
        GetModemType = False
    End Function

    ' Parse cell info

    Private Function ConvertGPRSClass(ByVal s As String) As GPRSClass
        ' Both "A" and "B" map to the same combined class; any other string, including empty,
        ' gives Undefined.
        Select Case s
            Case "A", "B"
                Return GPRSClass.CSD_SMS_GPRS_IP
            Case "CG"
                Return GPRSClass.GPRS_IP
            Case "CC"
                Return GPRSClass.CSD_SMS
            Case Else
                Return GPRSClass.Undefined
        End Select
    End Function

    ''' <summary>
    ''' Produces display text for a GPRSClass, returning an empty string for Undefined or any
    ''' unlisted value so callers can print it unconditionally.
    ''' </summary>
    Private Function GPRSClassInfo(ByVal gc As GPRSClass)
        Select Case gc
            Case GPRSClass.CSD_SMS_GPRS_IP
                Return "CSD + SMS + GPRS/IP"
            Case GPRSClass.GPRS_IP
                Return "GPRS/IP"
            Case GPRSClass.CSD_SMS
                Return "CSD + SMS"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' The same band number means different frequency sets per make, e.g. band 0 is "850" for
    ''' Sierra Wireless but "900/1800" for Telit; numbers outside a table and unknown makes fall
    ''' through to the empty string.
    ''' </summary>
    Friend Function BandInfo2G(ByVal band As Integer) As String
        Select Case CurrentModem.Make
            Case ModemMake.SierraWireless
                Select Case band
                    Case 0
                        Return "850"
                    Case 1
                        Return "900"
                    Case 2
                        Return "1800"
                    Case 3
                        Return "1900"
                    Case 4
                        Return "850/1900 (US)"
                    Case 5
                        Return "900/1800"
                    Case 6
                        Return "900/1900"
                    Case 7
                        Return "850/900/1800/1900"
                End Select
            Case ModemMake.Telit
                Select Case band
                    Case 0
                        Return "900/1800"
                    Case 1
                        Return "900/1900"
                    Case 2
                        Return "850/1800"
                    Case 3
                        Return "850/1900 (US)"
                    Case 4
                        Return "900/1800/1900"
                    Case 5
                        Return "850/900/1800/1900"
                End Select
        End Select
        Return ""
    End Function

    Friend Function BandInfo3G(ByVal band As Integer) As String
        Select Case CurrentModem.Make
            Case ModemMake.SierraWireless
                ' The SL6087 uses another encoding that this bit decoder does not handle, so it
                ' yields an empty string instead of a wrong list.
                If CurrentModem.Code = DEVCODES.VzwSL6087 Then         ' different encoding
                    Return ""
                End If
                ' Sierra Wireless values are a bit mask, each set bit adding "/frequency"; e.g.
                ' band 3 sets bits 1 and 2, giving "/1900/2100", and Mid from 2 strips the leading
                ' slash to "1900/2100". A zero mask gives "".
                Dim s As String = ""
                If band And 32 Then s += "/800"
                If band And 16 Then s += "/850"
                If band And 128 Then s += "/900"
                If band And 8 Then s += "/1700"
                If band And 4 Then s += "/1800"
                If band And 256 Then s += "/1700-9"
                If band And 2 Then s += "/1900"
                If band And 1 Then s += "/2100"
                If band And 64 Then s += "/2600"
                Return Mid(s, 2)
            Case ModemMake.Telit
                ' Telit values are an enumerated index, not a mask, so combined sets such as 3
                ' ("850/1900/2100") have their own entries.
                Select Case band
                    Case 0
                        Return "2100"
                    Case 1
                        Return "1900"
                    Case 2
                        Return "850"
                    Case 3
                        Return "850/1900/2100"
                    Case 4
                        Return "850/1900"
                    Case 5
                        Return "900"
                    Case 6
                        Return "900/2100"
                    Case 7
                        Return "1700"
                End Select
            Case Else
                ' Do nothing
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Telit only: each set bit of band is LTE band (bit position + 1) and each set bit of bandext
    ''' is band (bit position + 65), e.g. band 5 and bandext 1 give the list 1, 3, 65, which
    ''' BandsFromList turns into text.
    ''' </summary>
    Friend Function BandInfo4G(ByVal band As UInteger, ByVal bandext As UInteger) As String
        Select Case CurrentModem.Make
            Case ModemMake.Telit
                Dim blist As New List(Of Short)
                ' The NO4GBANDS value marks a mask with no information and is skipped entirely, so
                ' it never adds bands.
                If band <> NO4GBANDS Then
                    ' Shifting right once per pass tests the low bit 32 times, covering every bit
                    ' of the UInteger.
                    For i = 1 To 32
                        If band And 1 Then blist.Add(i)
                        band = band >> 1
                    Next
                End If
                If bandext <> NO4GBANDS Then
                    For j = 65 To 96
                        If bandext And 1 Then blist.Add(j)
                        bandext = bandext >> 1
                    Next
                End If
                Return BandsFromList(blist)
            Case Else

                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Fixed-preference wrapper around AcTInfo with telitNBpref False, for callers that pass only
    ''' the mode value.
    ''' </summary>
    Friend Function AcTInfoNoPref(ByVal mode As Short) As String
        Return AcTInfo(mode, False)
    End Function

    Friend Function AcTInfo(ByVal act As Short, ByVal telitNBpref As Boolean) As String
        Select Case CurrentModem.Make
            Case ModemMake.SierraWireless
                ' Sierra Wireless modes are single enumerated values from -1 to 4; anything else
                ' falls out of the Select to the final empty string.
                Select Case act
                    Case -1
                        Return "Unknown (need SIM)"
                    Case 0
                        Return AcTtoString(AccessTechnology._2G)
                    Case 1
                        Return AcTtoString(AccessTechnology._3G)
                    Case 2
                        Return AcTtoString(AccessTechnology._2G) & " + " & AcTtoString(AccessTechnology._3G) & " (automatic)"
                    Case 3
                        Return AcTtoString(AccessTechnology._2G) & "(preferred) + " & AcTtoString(AccessTechnology._3G)
                    Case 4
                        Return AcTtoString(AccessTechnology._2G) & " + " & AcTtoString(AccessTechnology._3G) & "(preferred)"
                End Select
            Case ModemMake.Telit
                ' Telit modes are a bit mask; each set bit appends " + " and a technology name,
                ' e.g. act 3 builds " + " 2G " + " 3G, and Mid from 4 drops the leading
                ' three-character separator. A zero mask gives "".
                Dim s As String = ""
                If act And 1 Then s += " + " & AcTtoString(AccessTechnology._2G)
                If act And 2 Then s += " + " & AcTtoString(AccessTechnology._3G)
                If act And 4 Then s += " + " & AcTtoString(AccessTechnology._4G_Cat1)
                If act And 8 Then
                    s = s & " + " & AcTtoString(AccessTechnology._4G_M)
                    ' When both the 8 and 16 bits are present, the preference flag decides which
                    ' of the two technologies is tagged "(preferred)".
                    If act And 16 And Not telitNBpref Then s += "(preferred)"
                End If
                If act And 16 Then
                    s = s & " + " & AcTtoString(AccessTechnology._4G_NB)
                    If act And 8 And telitNBpref Then s += "(preferred)"
                End If
                Return Mid(s, 4)
            Case Else
                ' Do nothing
        End Select
        Return ""
    End Function


    Private Sub SignalInformationToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SignalInformationToolStripMenuItem.Click
        ' Starts the report on a fresh line so it does not run into text already in the terminal.
        CharTextBox.AppendText(vbCrLf)                              ' Go to next line

        ' False means a new comms session is begun inside ContinuousCellInfo rather than joining
        ' one the caller already opened.
        ContinuousCellInfo(False)
    End Sub

    ''' <summary>
    ''' Column width used to right-align labels such as "Modem supply: " and "Unsolicited: " so
    ''' their values line up.
    ''' </summary>
    Private Const ALIGNMENT = 19

    Private Sub ContinuousCellInfo(ByVal continuesession As Boolean)

        ' Preset
        If SerialPort1.BaudRate <> 9600 Then
            ' The report is only run at 9600 bps; exiting here returns before any session is
            ' begun, so EndModemCommsSession is not reached on this path.
            MsgBox(NEED9600, MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Not continuesession Then BeginModemCommsSession()

        ' Remembered before "Talking to modem..." is printed, so the first refresh erases that
        ' message along with everything printed after it.
        Dim FirstPrintPos As Integer = Len(CharTextBox.Text)

        CharTextBox.AppendText("Talking to modem... ")

        ' Taken before the slow preset queries, so the first refresh timer may already be partly
        ' used up when the loop starts.
        Dim LastRefresh As DateTime = Now

        ' Each preset step follows the same convention as GetModemType, proceeding only when it
        ' returns False; any True result skips the whole report and goes straight to ending the
        ' session.
        If Not GetModemType() Then
            Dim supported As Boolean
            Dim supportedAcTmodes() As Boolean
            Dim supportedBands() As Boolean
            Dim supportedEbands() As Boolean
            Dim supported4Gbands() As Boolean
            Dim activeBands As Integer
            Dim activeEbands As Integer
            Dim active4Gbands As UInteger
            Dim active4GbandsExt As UInteger
            If Not GetSupportedAcTModes(supportedAcTmodes, supported) Then
                If Not GetSupportedBands(supportedAcTmodes, supportedBands, supportedEbands, supported4Gbands) Then
                    If Not GetActiveBands(supportedBands, supportedEbands, supported4Gbands, activeBands, activeEbands, active4Gbands, active4GbandsExt) Then

                        ' Done preset
                        Dim UnsolicitedStuff As String = ""

                        ' Each pass of this loop is one refresh; Continue While inside the inner
                        ' wait loop starts a new query round, while Exit While ends the report.
                        While True

                            Dim supplylev As String = ""
                            ' Supply monitoring runs only when bit value 32 of OptionsList1 is
                            ' set; otherwise supplylev stays empty and no supply line is printed.
                            If (Options.CurrentOptions.OptionsList1 And 32) > 0 Then           ' Modem supply level monitor option
                                Dim supplystart As Short = 0
                                ' -1 marks "no reading" so the text stays "n/a", while a parsed 0
                                ' is shown as "?".
                                Dim supply As Short = -1
                                supplylev = ("n/a")
                                Select Case CurrentModem.Make

                                    Case ModemMake.SierraWireless
                                        If CurrentModem.Code = DEVCODES.VzwSL6087 Then
                                            If ModemCmd("AT+WBCM=2", -1) Then Exit While
                                            If Rx.StartsWith("+WBCI") Then supplystart = InStr(Rx, ",") + 1
                                        Else
                                            If ModemCmd("AT!PCVOLT?", -1) Then Exit While
                                            ' The reply is read from 9 characters past the start
                                            ' of "voltage:" (8 characters plus one separator) for
                                            ' 4 digits as millivolts, e.g. "3800" becomes "3.800
                                            ' V".
                                            If Rx.StartsWith("Volt") Then supplystart = InStr(Rx, "voltage:") + 9
                                        End If
                                        If supplystart > 0 Then
                                            supply = CType(Val(Mid(Rx, supplystart, 4)), Short)
                                            supplylev = (supply / 1000).ToString("0.000 V")
                                        End If

                                    Case ModemMake.Telit
                                        If ModemCmd("AT#CBC", -1) Then Exit While
                                        If Rx.StartsWith("#CBC") Then supplystart = InStr(Rx, ",") + 1
                                        If supplystart > 0 Then
                                            ' Telit gives the value after the first comma; three
                                            ' digits are read in hundredths of a volt, e.g. "380"
                                            ' becomes "3.80 V".
                                            supply = CType(Val(Mid(Rx, supplystart, 3)), Short)
                                            supplylev = (supply / 100).ToString("0.00 V")
                                        End If

                                    Case Else
                                        ' set defaults earlier to emulate old behaviour
                                End Select

                                If supply = 0 Then supplylev = "?"
                                ' RSet pads "Modem supply: " (14 characters) on the left to
                                ' ALIGNMENT, 19 characters, and the blank line separates it from
                                ' the cell report.
                                supplylev = RSet("Modem supply: ", ALIGNMENT) & supplylev & vbCrLf & vbCrLf
                            End If

                            Dim modemeq As String = ""
                            Select Case CurrentModem.Make

                                Case ModemMake.SierraWireless
                                    ' SW can handle 4G in CCED
                                    If ModemCmd("AT+CCED=0,3", -1) Then Exit While
                                    ' When the extended CCED request returns modem error 30 the
                                    ' query is retried in the shorter form before decoding.
                                    If ParseModemError(Rx) = 30 Then
                                        If ModemCmd("AT+CCED=0,1", -1) Then Exit While
                                    End If
                                    modemeq = DecodeCCED(Rx, activeBands)

                                Case ModemMake.Telit
                                    ' Sets the operator format to numeric before reading COPS;
                                    ' errors from this first command decide whether the report can
                                    ' continue at all.
                                    If ModemCmd("AT+COPS=3,2", -1) Then Exit While       ' CELL? not supported (resending command earlier without comma doesn't work)
                                    Select Case ParseModemError(Rx)
                                        Case 0
                                            If ModemCmd("AT+COPS?", -1) Then Exit While
                                        ' Error 10 is reported as no SIM and ends the report
                                        ' rather than looping on a card that cannot answer.
                                        Case 10
                                            CharTextBox.AppendText("** No SIM **" & vbCrLf)
                                            Exit While
                                        Case Else
                                            CharTextBox.AppendText(FindModemErrorFromString(Rx).Description)
                                            Exit While
                                    End Select

                                    If Rx.StartsWith("+COPS:") Then
                                        ' Mid from 8 skips the 7-character "+COPS: " prefix; at
                                        ' least three fields are needed to get the operator, and
                                        ' the access technology defaults to 2G when the fourth
                                        ' field is absent.
                                        Dim fields As List(Of String) = ParseFields(Mid(Rx, 8))
                                        If fields.Count >= 3 Then
                                            Dim _act As AccessTechnology
                                            If fields.Count > 3 Then
                                                _act = CType(Val(fields(3)), AccessTechnology)
                                            Else
                                                _act = AccessTechnology._2G
                                            End If

                                            Select Case CurrentModem.Code
                                                ' Codes from ME910_C1E1 up to 63 use the plain MONI
                                                ' query; every other Telit code uses MONIZIP.
                                                Case DEVCODES.ME910_C1E1 To 63
                                                    If ModemCmd("AT#MONI=7;#MONI", -1) Then Exit While
                                                Case Else
                                                    If ModemCmd("AT#MONIZIP=7;#MONIZIP", -1) Then Exit While
                                                    ' A bare "OK" means MONIZIP returned no cell lines;
                                                    ' for codes from Le910eu1 up to but not including
                                                    ' Gl910 the query is repeated with MONIZIP=0.
                                                    If (Rx = "OK") And (CurrentModem.Code >= DEVCODES.Le910eu1) And (CurrentModem.Code < DEVCODES.Gl910) Then      ' Telit only
                                                        ' LE910x1 can handle CCED, so if MONIZIP has no info, tell MONI to use NL format
                                                        If ModemCmd("AT#MONIZIP=0;#MONIZIP", -1) Then Exit While
                                                    End If
                                            End Select
                                            modemeq = DecodeMONI(Rx, fields(2), _act, activeBands)

                                        Else

                                            ' With too few COPS fields the decoder is still called
                                            ' with empty values and an unknown technology so the
                                            ' report shows its placeholder output.
                                            modemeq = DecodeMONI("", "", AccessTechnology.Unknown, -1)    ' Pass unknown UMTS ACT

                                        End If
                                    End If

                                Case Else
                                    ' Do nothing
                            End Select

                            ' Deletes the previous round's output (or the initial message) from
                            ' FirstPrintPos to the end, so the report is redrawn in place rather
                            ' than scrolling.
                            If FirstPrintPos <> Len(CharTextBox.Text) Then                    ' Remove all messages of previous status inquiry
                                CharTextBox.Select(FirstPrintPos, Len(CharTextBox.Text) - FirstPrintPos)
                                CharTextBox.SelectedText = ""
                            End If

                            If UnsolicitedStuff <> "" Then
                                CharTextBox.AppendText(UnsolicitedStuff)
                                UnsolicitedStuff = ""
                                ' Moving FirstPrintPos past the unsolicited lines keeps them
                                ' permanently on screen; later refreshes erase only what follows
                                ' them.
                                FirstPrintPos = Len(CharTextBox.Text)            ' Remove the text for sure
                            End If

                            If supplylev.Length > 0 Then CharTextBox.AppendText(supplylev)
                            CharTextBox.AppendText(modemeq)
                            ' Marks where the "Scanning." progress text starts so it can be erased
                            ' when the report ends.
                            Dim LastPrintPos As Integer = Len(CharTextBox.Text)
                            CharTextBox.AppendText("Scanning.")

                            Dim LastDotTime As DateTime = Now
                            Do
                                ' Keeps the form responsive during the wait, so the stop control
                                ' and key presses can be seen by AbortModemComms and LastKey.
                                Application.DoEvents()
                                If AbortModemComms Then Exit Do      ' Pressing stop

                                ' The refresh time is advanced by a fixed 5.1 s step rather than
                                ' reset to Now, keeping a steady cadence even when a query round
                                ' takes a while.
                                If (Now - LastRefresh).TotalSeconds >= 5.1 Then
                                    LastRefresh = LastRefresh.AddSeconds(5.1)
                                    Continue While
                                End If

                                ' Adds a progress dot every half second while waiting for the next
                                ' refresh.
                                If (Now - LastDotTime).TotalSeconds >= 0.5 Then
                                    LastDotTime = Now
                                    CharTextBox.AppendText(".")
                                End If

                                If SerialBytesToRead() > 0 Then

                                    ' Waits until the receive count has stopped growing for 200
                                    ' ms, so a multi-line unsolicited message is read whole;
                                    ' LastDotTime is reused as that deadline.
                                    Dim stablebuflen As Short = 0
                                    Do
                                        If stablebuflen < SerialBytesToRead() Then
                                            stablebuflen = SerialBytesToRead()
                                            LastDotTime = DateTime.Now.AddMilliseconds(200)
                                        End If
                                    Loop While Now <= LastDotTime

                                    Rx = LoggedSerialReadExisting(-1)
                                    Do

                                        ' Strips leading CRLF pairs so each unsolicited line
                                        ' starts with its content.
                                        Do While Rx.StartsWith(vbCrLf)
                                            Rx = Mid(Rx, 3)    ' Skip cleanly over any CRLF pairs at start of new unsolicited stuff 
                                        Loop

                                        If Rx <> "" Then
                                            ' Splits the buffer into lines, e.g. "+CREG: 1"
                                            ' followed by CRLF gives position 9, so Left takes 8
                                            ' characters and the rest, starting with CRLF, is
                                            ' stripped on the next pass; a final line without CRLF
                                            ' uses length + 1 to take all of it.
                                            stablebuflen = InStr(Rx, vbCrLf)
                                            If stablebuflen = 0 Then stablebuflen = Len(Rx) + 1

                                            ' Right of the 23-character dotted label with width 19
                                            ' keeps "......Unsolicited: ", matching the supply
                                            ' label's alignment.
                                            UnsolicitedStuff = UnsolicitedStuff & Strings.Right("..........Unsolicited: ", ALIGNMENT) & Strings.Left(Rx, stablebuflen - 1) & vbCrLf
                                            Rx = Mid(Rx, stablebuflen)
                                        End If
                                    Loop While Rx <> ""

                                    ' Received data triggers an immediate new round, so
                                    ' unsolicited lines are shown at once with a fresh report
                                    ' below them.
                                    Continue While
                                End If

                            Loop While LastKey = vbNullChar
                            ' Loop until key pressed

                            ' erase the scanning message before eventually exiting
                            If SerialPort1.IsOpen Then
                                ' Erased only while the port is still open; either way the next
                                ' line leaves the loop and ends the report.
                                CharTextBox.Select(LastPrintPos, Len(CharTextBox.Text) - LastPrintPos)
                                CharTextBox.SelectedText = ""
                            End If
                            Exit While
                        End While
                        ' Loop until closing
                    End If

                    ' ignore silently..
                    ' don't claim it's unsupported just because we have no info

                End If
            End If
        End If
        ' Reached on every path after the 9600 bps check, including preset failures and errors
        ' inside the loop, even when continuesession skipped BeginModemCommsSession.
        EndModemCommsSession()

    End Sub

#End Region ' Continuous cell information

End Class
