' Lets the user switch interpretation of modem traffic on and off, replay the saved raw traffic,
' and view or change a cellular modem's access technology and frequency bands through dialogs. The
' bands handler calls GetSupportedAcTModes, GetAcTMode, GetSupportedBands and GetActiveBands in
' that order. Each fills dialog fields through ByRef arguments and returns True when a ModemCmd
' call returns True, so the first abort skips the rest. Every exchange goes through ModemCmd and
' the shared Rx string, which each command overwrites, so a reply must be parsed before the next
' command. After OK, the dialog's edited values are rebuilt into Sierra Wireless or Telit AT
' commands.
Option Explicit On
Option Infer Off

Partial Friend Class TerminalForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Status bar label that reads "Interpreting Modem Comms" while interpretation is on and is
    ''' blank while it is off.
    ''' </summary>
    Friend WithEvents IMToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel

    ''' <summary>
    ''' All 32 bits set. GetActiveBands starts both 4G masks at this value, and the Telit AT#BND
    ''' builder leaves out any 4G field that still holds it, so it marks "not read" rather than a
    ''' real band mask.
    ''' </summary>
    Friend Const NO4GBANDS As UInt32 = &HFFFFFFFFUI     '32-bit value used to indicate that no active 4G bands are present

#Region "Interpret Modem Comms"
    ''' <summary>
    ''' Flips InterpretModemComms and keeps the menu tick and EnableSavedModemRx in step with it, so
    ''' raw traffic is saved for recall only while interpreting. Whichever way it flips, the partial
    ''' reply buffer and the IMC_ tracking values are reset, so nothing from one session carries
    ''' into the next.
    ''' </summary>
    Private Sub InterpretModemCommsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InterpretModemCommsToolStripMenuItem.Click
        InterpretModemComms = Not (InterpretModemComms)
        InterpretModemCommsToolStripMenuItem.Checked = InterpretModemComms

        EnableSavedModemRx = InterpretModemComms

        If (InterpretModemComms = True) Then
            IMToolStripStatusLabel.Text = "Interpreting Modem Comms"
            CharTextBox.BackColor = SystemColors.Control
            ' Starting a session empties the saved traffic, so a later recall shows only what
            ' arrived after this point.
            SavedModemRx = ""
        Else
            IMToolStripStatusLabel.Text = ""
            CharTextBox.BackColor = SystemColors.Window

            ' If IMC_CrLfPending shows that a line end is still owed, it is appended now so later
            ' terminal output starts on a new line.
            If (IMC_CrLfPending = True) Then
                CharTextBox.AppendText(vbCrLf)
            End If
        End If

        ModemRx = ""
        IMC_CrLfPending = False
        IMC_ModemInfoLastLine = 0
        IMC_ReportOK = False
        ' Registration, network and access technology trackers go back to their starting values,
        ' so values from the previous session are not carried forward.
        IMC_LastCREGstate = RegState.Initialise
        IMC_LastCGREGstate = RegState.Initialise
        IMC_LastPLMN = ""
        IMC_LastAcT = AccessTechnology.Unknown
        IMC_CumulativeMONI = ""
        UpdateShortcutKeyMenuItems()
    End Sub

#End Region

    ''' <summary>
    ''' Shown by both settings dialogs when the modem's reply to a plain "AT" is anything other than
    ''' exactly "OK".
    ''' </summary>
    Private Const NEEDMODEM As String = "No response from modem"

    ''' <summary>
    ''' Prints the saved raw traffic between two banner lines and then empties it, so each recall
    ''' shows only traffic gathered since the last recall or since interpretation was switched on.
    ''' </summary>
    Private Sub RecallLowLevelCommsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecallLowLevelCommsToolStripMenuItem.Click
        SavedModemRx = Replace(SavedModemRx, vbNullChar, " ")     'ensure that CHR(0) does not appear in text box (it generates strange looking characters in the text box)
        ' Makes sure the opening banner starts at the beginning of a line, even if the terminal
        ' text currently ends mid-line.
        If (CharTextBox.Text.EndsWith(vbCrLf) = False) Then
            CharTextBox.AppendText(vbCrLf)
        End If
        ' The dash counts make both banners 70 characters wide: 20 + 1 + 24 + 1 + 24 here, and 20
        ' + 1 + 22 + 1 + 26 for the closing banner.
        CharTextBox.AppendText(StrDup(20, "-") & " " & "RECALLED LOW LEVEL COMMS" & " " & StrDup(24, "-") & vbCrLf)
        CharTextBox.AppendText(SavedModemRx)
        ' The saved traffic may end mid-line, so the closing banner gets its own line too.
        If (CharTextBox.Text.EndsWith(vbCrLf) = False) Then
            CharTextBox.AppendText(vbCrLf)
        End If
        CharTextBox.AppendText(StrDup(20, "-") & " " & "END OF LOW LEVEL COMMS" & " " & StrDup(26, "-") & vbCrLf)

        SavedModemRx = ""
    End Sub

    ''' <summary>
    ''' Fills five flags for the access technology choices the modem offers: index 0 is pure 2G,
    ''' index 1 is pure 3G, index 2 is LTE only (set when AT#WS46 is refused), and indexes 3 and 4
    ''' come from the flight modes that AT#WS46 reports. Sierra Wireless answers come from the model
    ''' code alone, while Telit answers come from querying the modem. telitNBprefcapable is only
    ''' ever set True here and never cleared, so it keeps the caller's value unless flight mode 3 is
    ''' reported. Returns True when a ModemCmd call returns True, leaving the flags partly filled.
    ''' </summary>
    Private Function GetSupportedAcTModes(ByRef supportedAcTModes() As Boolean, ByRef telitNBprefcapable As Boolean) As Boolean
        Dim p As Short
        Dim i As Integer
        Dim AllLTE As Boolean

        ' ReDim gives a new all-False array of five, so nothing from the caller's previous array
        ' survives. Makes other than the two handled below return with every flag False.
        ReDim supportedAcTModes(0 To 4)

        Select Case CurrentModem.Make
            Case ModemMake.SierraWireless
                ' Model code 1 offers only index 0, codes 2 to 7 offer all five, and any other
                ' code leaves every flag False.
                Select Case CurrentModem.Code
                    Case 1                          'MC7750
                        supportedAcTModes(0) = True
                    Case 2 To 7                     'MC7304, MC7354 and MC7430 variants
                        For i = 0 To 4
                            supportedAcTModes(i) = True
                        Next
                End Select

            Case ModemMake.Telit
                If (ModemCmd("AT+WS46=?", -1) = True) Then
                    Return True                             'unable to get list of supported Access Technology modes (aborted)
                End If
                ' The supported modes follow the first "(" in the reply. If there is none, no
                ' Telit flag is set and the function still returns False.
                p = CShort(InStr(Rx, "(", CompareMethod.Binary))
                If (p > 0) Then
                    ' Ranges are expanded. For example, a reply of (12,22,25) gives 12, 22 and 25,
                    ' which set indexes 0 and 1, and also trigger the LTE probe below when the
                    ' model code is 32 to 39.
                    Dim w As Collections.Generic.List(Of Integer) = ParseNumbers(Mid(Rx, p))    'w(0 to w.Count-1) contains the list of supported basic Access Technology modes
                    Dim v As Integer = w.Count
                    For i = 1 To v
                        Select Case w(i - 1)
                            Case 12         '2G
                                supportedAcTModes(0) = True         'Pure 2G
                            Case 22         '3G
                                supportedAcTModes(1) = True         'Pure 3G
                            ' Values 23, 24, 26 and 27 are accepted but set no flag, and the same
                            ' goes for any value not listed.
                            Case 23
                            Case 24
                            Case 25         '3G/2G
                                supportedAcTModes(0) = True         'Pure 2G
                                supportedAcTModes(1) = True         'Pure 3G
                                'LE910-V3G or LE910-NA V3
                                If (CurrentModem.Code >= 32 And CurrentModem.Code <= 39) Then
                                    AllLTE = True
                                End If
                            Case 26
                            Case 27
                            Case 28         '4G
                                AllLTE = True
                            Case 29         '4G/3G
                                supportedAcTModes(0) = True         'Pure 2G
                                supportedAcTModes(1) = True         'Pure 3G
                            Case 30         '4G/2G
                                supportedAcTModes(0) = True         'Pure 2G
                                AllLTE = True
                            Case 31         '4G/3G/2G
                                supportedAcTModes(1) = True         'Pure 3G
                                AllLTE = True
                        End Select
                    Next

                    ' Any value that set AllLTE leads to a second query, whose reply decides
                    ' between index 2 alone and the flight-mode indexes 3 and 4.
                    If (AllLTE = True) Then
                        'LTE appears to be supported so see if alternate flight modes are also supported
                        If (ModemCmd("AT#WS46=?", -1) = True) Then
                            Return True                         'unable to get modem response (aborted)
                        End If
                        ' An error reply means the flight-mode command is not accepted, so only
                        ' the LTE-only choice at index 2 is offered.
                        If (ParseModemError(Rx) <> 0) Then
                            'modem does not accept #WS46
                            supportedAcTModes(2) = True                'DFS LTE only enabled
                        Else
                            p = CShort(InStr(Rx, "("))
                            If (p > 0) Then
                                Dim w2 As Collections.Generic.List(Of Integer) = ParseNumbers(Mid(Rx, p))     'w2(0 to w2.Count - 1) contains the list of supported flight modes
                                Dim v2 As Integer = w2.Count
                                AllLTE = False
                                ' Flight mode 0 offers index 3, mode 1 offers index 4, mode 2
                                ' offers both, and mode 3 offers both and also marks the modem as
                                ' able to prefer NB. For example, a list of (0-3) sets indexes 3
                                ' and 4 and the NB flag.
                                For i = 1 To v2
                                    Select Case w2(i - 1)
                                        Case 0
                                            supportedAcTModes(3) = True
                                        Case 1
                                            supportedAcTModes(4) = True
                                        Case 2
                                            supportedAcTModes(3) = True
                                            supportedAcTModes(4) = True
                                        Case 3
                                            supportedAcTModes(3) = True
                                            supportedAcTModes(4) = True
                                            telitNBprefcapable = True
                                    End Select
                                Next
                            End If
                        End If
                    End If
                End If
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Reads the current mode into one code that the bands dialog handler later turns back into
    ''' commands. For Sierra Wireless the code is 0 or 1, or 2 plus the second AT+WWSM value. For
    ''' Telit it is a base of 0 to 7 taken from AT+WS46; this base is replaced by 4 when AT#WS46 is
    ''' refused, or raised by 8, 16 or 24 according to the reported preference. -1 means the mode
    ''' was not read or not mapped.
    ''' </summary>
    Friend Function GetAcTMode(ByRef actmode As Short, ByRef telitNBpref As Boolean) As Boolean
        'Get the current Access Technology Mode
        'Returns True if further possible commands aborted
        actmode = -1                'default to unknown
        ' Set True below only when AT#WS46 reports NB preference; every other path leaves it
        ' False.
        telitNBpref = False
        Select Case CurrentModem.Make
            Case ModemMake.SierraWireless
                ' Code 1 is fixed at mode 0 without asking the modem, and codes outside 1 to 7
                ' stay at -1.
                Select Case CurrentModem.Code
                    Case 1                          'MC7750
                        actmode = 0
                    Case 2 To 7                     'MC7304, MC7354 and MC7430 variants
                        If (ModemCmd("AT+WWSM?", -1) = True) Then
                            Return True
                        End If
                        If Rx.StartsWith("+WWSM") = True Then
                            ' The reply's eighth character is the first digit after "+WWSM: ".
                            ' When it is 2, the number after the comma is added, so "+WWSM: 2,1"
                            ' gives 3. This matches the write path, which sends modes of 2 and
                            ' above as "2," followed by the mode minus 2.
                            actmode = CShort(Val(Mid(Rx, 8, 1)))
                            If actmode = 2 Then
                                actmode = CShort(actmode + Val(Mid(Rx, InStr(Rx, ",") + 1)))
                            End If
                        End If
                End Select

            Case ModemMake.Telit
                If (ModemCmd("AT+WS46?", -1) = True) Then
                    Return True
                End If
                Dim nbpref As Boolean = False
                ' Val reads the number that follows "+WS46: " and stops at the first non-digit, so
                ' "+WS46: 30" gives 30.
                Select Case Val(Mid(Rx, 8))
                    Case 12         '2G
                        actmode = 1
                    Case 22         '3G
                        actmode = 2
                    Case 25         '3G/2G
                        ' The meaning of 25 depends on the model: codes 32 to 39 map it to 7,
                        ' codes 41 to 47 map it to 3, and any other code leaves -1.
                        Select Case CurrentModem.Code
                            Case 32 To 39               'LE910-V3G or LE910-NA V3
                                actmode = 7
                            Case 41 To 47
                                actmode = 3
                        End Select
                    Case 28         '4G
                        actmode = 0
                        ' Only the values 28 and 30 go on to the AT#WS46 query below.
                        nbpref = True
                    Case 29         '4G/3G
                        actmode = 3
                    Case 30         '4G/2G
                        actmode = 1
                        nbpref = True
                    Case 31         '4G/3G/2G
                        actmode = 6
                End Select

                If (nbpref = True) Then
                    If (ModemCmd("AT#WS46?", -1) = True) Then
                        Return True
                    End If
                    ' An error reply replaces the base mode with 4, whichever of 28 or 30 was
                    ' read.
                    If (ParseModemError(Rx) <> 0) Then
                        actmode = 4                     'the modem does not accept #WS46
                    Else
                        ' The offsets stack on the base. For example, AT+WS46 30 (base 1) with
                        ' AT#WS46 1 gives 17, which the write path splits back into 30 and, via
                        ' And 24, a preference of 1. Value 3 uses the same offset as 2 and is told
                        ' apart only by telitNBpref. Any other value leaves the base unchanged.
                        Select Case Val(Mid(Rx, 8))     'index into flight modes
                            Case 0              'LTE preferred
                                actmode += 8
                            Case 1              '2g preferred
                                actmode += 16
                            Case 2              '3g preferred
                                actmode += 24
                            Case 3              'nb preferred
                                actmode += 24
                                telitNBpref = True
                        End Select
                    End If
                End If
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Marks which band indexes the modem can use. supported2G has 8 entries, supported3G has 9,
    ''' and supported4G has 96, of which only 0 to 31 and 64 to 95 are ever set. Sierra Wireless 2G
    ''' bands come from AT+WMBS=? and its 3G bands from a fixed list per model code. Telit bands
    ''' come from AT#BND=?, and each family is parsed only if supportedtech (the flags from
    ''' GetSupportedAcTModes) allows it. Returns True when a ModemCmd call returns True.
    ''' </summary>
    Private Function GetSupportedBands(ByRef supportedtech() As Boolean, ByRef supported2G() As Boolean, ByRef supported3G() As Boolean, ByRef supported4G() As Boolean) As Boolean
        Dim p As Short
        Dim i As Integer
        Dim list1 As Collections.Generic.List(Of String)
        Dim w1 As UInteger

        'returns supported2G: index 0 to 7
        'returns supported3G: index 0 to 8
        'returns supported4G: index 0 to 95 but only indexes 0 to 31 and 64 to 95 can be supported
        ReDim supported2G(0 To 7)
        ReDim supported3G(0 To 8)
        ' ReDim always gives fresh all-False arrays, so any band that is not reported stays False.
        ReDim supported4G(0 To 95)
        Select Case CurrentModem.Make
            Case ModemMake.SierraWireless
                If (ModemCmd("AT+WMBS=?", -1) = True) Then
                    Return True                     'aborted
                End If
                If (Rx.StartsWith("+WMBS:") = True) Then
                    ' The first field after "+WMBS: " is expanded into 2G band indexes. If the
                    ' reply has any other prefix, the 2G array stays all False.
                    list1 = ParseFields(Mid(Rx, 8))
                    ParseBands(list1(0), supported2G)           'decode the 2g bands currently supported by modem
                End If

                'we assume 3G bands are fixed according to modem
                Rx = ""
                ' Rx is reused here as a scratch band list. Any other model code leaves it empty,
                ' so ParseBands just clears the 3G array. For example, codes 6 and 7 set indexes
                ' 0, 4 and 5.
                Select Case CurrentModem.Code
                    Case 2, 3                           'MC7304 variants
                        Rx = "1,4"
                    Case 4, 5                           'MC7354 variants
                        Rx = "0,7"
                    Case 6, 7                           'MC7430 variants
                        Rx = "0,4,5"
                End Select
                ParseBands(Rx, supported3G)             'decode the 3g bands currently supported by modem

            Case ModemMake.Telit

                If (ModemCmd("AT#BND=?", -1) = True) Then
                    Return True                 'aborted
                End If
                If (Rx.StartsWith("#BND:") = True) Then
                    list1 = ParseFields(Mid(Rx, 7))                            '#BND="900","1900","64-1024","?","-32"
                    ' supportedtech index 0 gates 2G, index 1 gates 3G, and indexes 2 to 4 gate
                    ' 4G.
                    If (supportedtech(0) = True) Then
                        ParseBands(list1(0), supported2G)           'decode the 2g bands currently supported by modem
                    End If
                    If (list1.Count >= 2) Then
                        If (supportedtech(1) = True) Then
                            ParseBands(list1(1), supported3G)           'decode the 3g bands currently supported by modem
                        End If
                        If (list1.Count >= 3) Then
                            If (supportedtech(2) = True Or supportedtech(3) = True Or supportedtech(4) = True) Then
                                ' Only the text after the first dash is used, read as a 32-bit
                                ' mask whose lowest bit is index 0. For example, "64-1024" gives
                                ' 1024, which is bit 10, so only supported4G(10) is set. That text
                                ' must be a decimal that fits in 32 bits, or Convert.ToUInt32
                                ' throws. With no dash, the low indexes stay False.
                                p = CShort(InStr(list1(2), "-"))
                                If (p > 0) Then
                                    Rx = Mid(list1(2), p + 1)
                                    w1 = Convert.ToUInt32(Rx)
                                    For i = 0 To 31
                                        supported4G(i) = CBool(w1 And 1)            'the low lte frequency bands (< 64)
                                        w1 = w1 >> 1                                'N.B. Do shifts to avoid possible overflow
                                    Next
                                End If
                                ' The fifth field fills indexes 64 to 95 in the same way; the
                                ' fourth field is never read.
                                If (list1.Count >= 5) Then
                                    p = CShort(InStr(list1(4), "-"))
                                    If (p > 0) Then
                                        Rx = Mid(list1(4), p + 1)
                                        w1 = Convert.ToUInt32(Rx)
                                        For i = 64 To 95
                                            supported4G(i) = CBool(w1 And 1)            'the high lte frequency bands (>= 64)
                                            w1 = w1 >> 1                                'N.B. Do shifts to avoid possible overflow
                                        Next
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Walks s one character at a time, collecting digits into C. A dash moves C into A as the
    ''' start of a range. Any character other than a digit, dash or space ends the current number,
    ''' adding A to C inclusive when a range is open, or just C otherwise. For example, "(0-3,7)"
    ''' gives 0, 1, 2, 3 and 7. Spaces are skipped without ending a number, so "1 2" gives 12. A
    ''' reversed range such as "5-2" adds nothing, and a dash with no digits before it leaves A
    ''' empty, so "-32" gives 32.
    ''' </summary>
    Friend Function ParseNumbers(ByVal s As String) As Collections.Generic.List(Of Integer)
        'return a list of integers from the string s that contains a range of numbers and letters
        'valid characters are:
        '0 to 9                 append to string C     (values to be converted to an integer)
        '-                      transfer C to A        (indicates that A is the start of a range of values)
        'space                  ignored
        'any other character    used to insert a separator
        'where the integer values from A to C should be added to the list
        Dim A As String                 'string A
        Dim C As String                 'string C
        Dim i As Double                 'value under test
        Dim i1 As Short         'string position counter
        Dim v As Char                           'character under test
        Dim Nums As Collections.Generic.List(Of Integer)
        Dim aval As Double

        ' The extra ")" ends the last number, so a string that ends with digits still adds them.
        s &= ")"                        'add terminator
        i1 = 1
        A = ""
        C = ""
        Nums = New Collections.Generic.List(Of Integer)
        While i1 <= Len(s)
            v = CChar(Mid(s, i1, 1))
            Select Case v
                Case "0"c To "9"c
                    C = C & v                          'add the character to C
                Case "-"c
                    A = C
                    C = ""
                Case " "c                               'number separator
                Case Else
                    If (A <> "") Then
                        aval = Val(A)
                        ' The bounds come from Val, so digits are read as decimal, and the loop
                        ' runs exactly once when the start of the range equals its end.
                        For i = aval To Val(C)
                            Nums.Add(CInt(i))
                        Next
                        A = ""
                    ElseIf (C <> "") Then
                        Nums.Add(CInt(Val(C)))
                    End If
                    C = ""
            End Select
            i1 += 1
        End While
        Return Nums
    End Function

    ''' <summary>
    ''' Clears bandmodes first, so only the indexes listed in s end up True; for example, "0,4,5"
    ''' sets indexes 0, 4 and 5. A listed number beyond the array's bounds throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Friend Sub ParseBands(ByVal s As String, ByRef bandmodes() As Boolean)
        Dim list As Collections.Generic.List(Of Integer)
        Dim i As Integer

        Array.Clear(bandmodes, 0, bandmodes.GetLength(0))
        list = ParseNumbers(s)
        For i = 1 To list.Count
            bandmodes(list(i - 1)) = True
        Next
    End Sub

    ''' <summary>
    ''' Reads the bands currently enabled, as raw numbers for the dialog to edit. Sierra Wireless 2G
    ''' comes from AT+WMBS? and 3G from AT+WUBS?; Telit values come from the fields of AT#BND?. A
    ''' family is queried or read only if at least one of its bands is supported. Otherwise it keeps
    ''' the -1 or NO4GBANDS marker, which the apply code uses to leave that family out of its
    ''' commands. Returns True when a ModemCmd call returns True.
    ''' </summary>
    Private Function GetActiveBands(ByRef supported2G() As Boolean, ByRef supported3G() As Boolean, ByRef supported4G() As Boolean, ByRef bands2G As Short, ByRef bands3G As Short, ByRef bands4G As UInteger, ByRef bands4Gext As UInteger) As Boolean
        'Get the Active Bands
        Dim list As Collections.Generic.List(Of String)

        bands2G = -1
        bands3G = -1
        bands4G = NO4GBANDS
        bands4Gext = NO4GBANDS
        Select Case CurrentModem.Make
            Case ModemMake.SierraWireless
                'read 2G bands
                If (supported2G.Contains(True) = True) Then
                    If (ModemCmd("AT+WMBS?", -1) = True) Then
                        Return True
                    End If
                    If Rx.Contains("+WMBS") = True Then
                        ' Val reads the number after the first seven characters up to its first
                        ' non-digit, so "+WMBS: 3,1" gives 3.
                        bands2G = CShort(Val(Mid(Rx, 8)))
                    End If
                End If

                'read 3G bands
                If (supported3G.Contains(True) = True) Then
                    If (ModemCmd("AT+WUBS?", -1) = True) Then
                        Return True
                    End If
                    If Rx.Contains("+WUBS") = True Then
                        'expect +WUBS: "003" where the complete band is a hexadecimal number    (supports up to 16 3G bands - first is 0, last is 15)
                        Rx = Mid(Rx, InStr(Rx, """") + 1)
                        Rx = Strings.Left(Rx, InStr(Rx, """") - 1)
                        bands3G = Convert.ToInt16(Rx, 16)
                    End If
                End If

            Case ModemMake.Telit
                If (ModemCmd("AT#BND?", -1) = True) Then
                    Return True
                End If
                If (Rx.StartsWith("#BND") = True) Then
                    list = ParseFields(Mid(Rx, 7))                            '#BND="900","1900","64-1024","?","-32"
                    If (list.Count >= 1) Then
                        'read 2G bands
                        If (supported2G.Contains(True) = True) Then
                            ' Each Telit field is read with Val as a decimal number, stopping at
                            ' its first non-digit.
                            bands2G = CShort(Val(list(0)))
                        End If
                        If (list.Count >= 2) Then

                            'read 3G bands
                            If (supported3G.Contains(True) = True) Then
                                bands3G = CShort(Val(list(1)))
                            End If

                            'read 4G bands
                            'list(2) is normally always returned by modem - if band is not supported then will be "0"
                            If (list.Count >= 3) Then
                                If (supported4G.Contains(True) = True) Then
                                    ' The fourth field is skipped. When a fifth field is present
                                    ' it holds the extended 4G mask; otherwise bands4Gext keeps
                                    ' NO4GBANDS.
                                    bands4G = CUInt(Val(list(2)))
                                    If (list.Count >= 5) Then
                                        bands4Gext = CUInt(Val(list(4)))
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Opens the networks and registration dialog only when the port runs at 9600 baud, the modem
    ''' answers "AT" with exactly "OK", GetModemType returns False and the model code is not 0. Past
    ''' the baud check, the form is disposed and the session ended on every path, including
    ''' refusals.
    ''' </summary>
    Private Sub NetworksAndRegistrationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NetworksAndRegistrationToolStripMenuItem.Click
        Dim form As NetworksAndRegistrationForm

        form = New NetworksAndRegistrationForm
        If (SerialPort1.BaudRate <> 9600) Then
            MsgBox(NEED9600, MsgBoxStyle.Exclamation)
        Else
            BeginModemCommsSession()
            ModemCmd("AT", GCMDDELAY)
            If (Rx <> "OK") Then
                MsgBox(NEEDMODEM, MsgBoxStyle.Exclamation)
            Else
                If (GetModemType() = False) Then
                    ' Code 0 is treated as unrecognised: the user is shown the modem name and no
                    ' dialog opens.
                    If (CurrentModem.Code = 0) Then
                        MsgBox("Unrecognised modem: " & CurrentModem.Name & vbCrLf & "Unable to view or edit settings.", MsgBoxStyle.Exclamation)
                    Else
                        form.MyParentTerminalForm = Me
                        form.ShowDialog()
                    End If
                End If
            End If
            form.Dispose()
            EndModemCommsSession()
        End If

    End Sub

    ''' <summary>
    ''' Runs the four readers in order, stops at the first abort, and shows the dialog only if all
    ''' four succeed. On OK it writes the edited settings back: AT+WMBS, AT+WUBS and AT+WWSM for
    ''' Sierra Wireless, each skipped while its value is still a marker, or AT+WS46, an optional
    ''' AT#WS46 and AT#BND for Telit. Exit Select leaves the make-specific block and skips the
    ''' remaining commands, but the restart prompt still follows.
    ''' </summary>
    Private Sub AccessTechnologyAndBandsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AccessTechnologyAndBandsToolStripMenuItem.Click
        Dim form As AccessTechnologyAndBandsForm
        Dim Cmd As String
        Dim RestartModem As Boolean

        form = New AccessTechnologyAndBandsForm
        RestartModem = False
        If (SerialPort1.BaudRate <> 9600) Then
            MsgBox(NEED9600, MsgBoxStyle.Exclamation)
        Else
            BeginModemCommsSession()
            ModemCmd("AT", GCMDDELAY)
            If (Rx <> "OK") Then
                MsgBox(NEEDMODEM, MsgBoxStyle.Exclamation)
            Else
                If (GetModemType() = False) Then
                    If (CurrentModem.Code = 0) Then
                        MsgBox("Unrecognised modem: " & CurrentModem.Name & vbCrLf & "Unable to view or edit settings.", MsgBoxStyle.Exclamation)
                    Else
                        With form
                            .MyParentTerminalForm = Me

                            'get the supported access technology modes and the current mode
                            If GetSupportedAcTModes(.SupportedAcTModes, .TelitNBPrefCapable) = False Then
                                If GetAcTMode(.CurrentAcTMode, .TelitNBPref) = False Then

                                    'Get the supported bands (4G: index 0 to 31 for bands < 64; + (index 64 to 95 for bands >= 64))
                                    If (GetSupportedBands(.SupportedAcTModes, .Supported2G, .Supported3G, .Supported4G) = False) Then
                                        'Get the active bands for each implemented technology
                                        If (GetActiveBands(.Supported2G, .Supported3G, .Supported4G, .Bands2G, .Bands3G, .Bands4G, .Bands4GExt) = False) Then
                                            'if user changes the technology/aquisition mode or band selection then run the change
                                            StartKeepModemAwakeTimer()              'included to avoid modem entering airplane mode
                                            Dim result As DialogResult = form.ShowDialog()
                                            StopKeepModemAwakeTimer()
                                            If (result = DialogResult.OK) Then
                                                Select Case CurrentModem.Make
                                                    Case ModemMake.SierraWireless
                                                        If (form.Bands2G <> -1) Then
                                                            ' The 2G mask is sent as decimal with a trailing
                                                            ' ",1". Error 515 repeats the command once a second
                                                            ' until it succeeds or AbortModemComms is set. Any
                                                            ' other error is echoed to the terminal, and the
                                                            ' next setting is still tried.
                                                            Cmd = "AT+WMBS=" & form.Bands2G & ",1"
                                                            Do
                                                                ModemCmd(Cmd, -1)
                                                                Select Case ParseModemError(Rx)
                                                                    Case 0              'no error - continue
                                                                        Exit Do
                                                                    Case 515            'SIM busy
                                                                        Delay(1000)
                                                                        If (AbortModemComms = True) Then
                                                                            Exit Do
                                                                        End If
                                                                    Case Else
                                                                        CharTextBox.AppendText(Cmd & vbCrLf & Rx & vbCrLf)
                                                                        Exit Do
                                                                End Select
                                                            Loop
                                                            ' An abort during the 515 retries skips the
                                                            ' remaining Sierra Wireless commands.
                                                            If (AbortModemComms = True) Then
                                                                Exit Select                                                 'user aborted command sequence
                                                            End If
                                                        End If
                                                        If (form.Bands3G <> -1) Then
                                                            ' The 3G mask goes back as three hex digits in
                                                            ' quotes, the same form GetActiveBands reads, so 3
                                                            ' becomes "003". Here a ModemCmd abort also ends the
                                                            ' block.
                                                            Cmd = "AT+WUBS=" & Chr(34) & form.Bands3G.ToString("X3") & Chr(34)
                                                            Do
                                                                If (ModemCmd(Cmd, -1) = True) Then
                                                                    Exit Select
                                                                Else
                                                                    Select Case ParseModemError(Rx)
                                                                        Case 0
                                                                            Exit Do
                                                                        Case 515                     'SIM busy
                                                                            Delay(1000)
                                                                            If (AbortModemComms = True) Then
                                                                                Exit Do
                                                                            End If
                                                                        Case Else                             'SIM not inserted, PIN required etc.
                                                                            CharTextBox.AppendText(Cmd & vbCrLf & Rx & vbCrLf)
                                                                            Exit Do
                                                                    End Select
                                                                End If
                                                            Loop
                                                            If (AbortModemComms = True) Then
                                                                Exit Select
                                                            End If
                                                        End If
                                                        If (form.CurrentAcTMode >= 0) Then
                                                            ' Undoes the decoding in GetAcTMode: modes 0 and 1
                                                            ' are sent alone, and higher modes as 2 plus the
                                                            ' remainder, so mode 3 sends AT+WWSM=2,1.
                                                            Cmd = "AT+WWSM=" & IIf(form.CurrentAcTMode < 2, CStr(form.CurrentAcTMode), "2," & CStr(form.CurrentAcTMode - 2))
                                                            Do
                                                                ModemCmd(Cmd, -1)
                                                                Select Case ParseModemError(Rx)
                                                                    Case 0              'no error - continue
                                                                        Exit Do
                                                                    Case 515            'SIM busy
                                                                        Delay(1000)
                                                                        If (AbortModemComms = True) Then
                                                                            Exit Do
                                                                        End If
                                                                    Case Else
                                                                        CharTextBox.AppendText(Cmd & vbCrLf & Rx & vbCrLf)
                                                                        Exit Do
                                                                End Select
                                                            Loop
                                                            If (AbortModemComms = True) Then
                                                                Exit Select                                                 'user aborted command sequence
                                                            End If
                                                        End If

                                                    Case ModemMake.Telit

                                                        Dim wa As Boolean
                                                        Dim ws46 As Integer

                                                        wa = False
                                                        ' Maps the dialog's mode code back to an AT+WS46
                                                        ' value. Modes 8, 9, 16, 17, 24 and 25 carry a
                                                        ' preference in their 8, 16 or 24 offset and also
                                                        ' need AT#WS46, which wa records.
                                                        Select Case form.CurrentAcTMode
                                                            Case 1
                                                                ws46 = 12                   '2G
                                                            Case 2
                                                                ws46 = 22                   '3G
                                                            Case 3
                                                                Select Case CurrentModem.Code
                                                                    Case 32 To 39           'LE910-V3G or LE910-NA V3
                                                                        ws46 = 29
                                                                    Case 41 To 47
                                                                        ws46 = 25
                                                                    Case Else
                                                                End Select
                                                            Case 4
                                                                ws46 = 28
                                                            Case 5
                                                                ws46 = 30
                                                            Case 6
                                                                ws46 = 31
                                                            Case 7
                                                                ws46 = 25
                                                            Case 8, 16, 24
                                                                ws46 = 28
                                                                wa = True
                                                            Case 9, 17, 25
                                                                ws46 = 30
                                                                wa = True
                                                            Case 10 To 15, 18 To 23                             'not used by Telit Cellular Modems
                                                        End Select

                                                        'send the initial AT+WS46 command
                                                        If (ModemCmd("AT+WS46=" & CStr(ws46), 60000) = True) Then
                                                            ' A ModemCmd abort here skips both AT#WS46 and
                                                            ' AT#BND.
                                                            Exit Select
                                                        End If

                                                        'send the optional AT#WS46 command
                                                        If (wa = True) Then
                                                            ' And 24 keeps only the preference offset, so 17 And
                                                            ' 24 is 16, giving preference 1.
                                                            Select Case form.CurrentAcTMode And 24
                                                                Case 8
                                                                    ws46 = 0                'LTE preferred
                                                                Case 16
                                                                    ws46 = 1                '2g preferred
                                                                Case 24
                                                                    ws46 = 2                '3g preferred
                                                                    If form.TelitNBPref = True Then
                                                                        ws46 = 3            'nb preferred
                                                                    End If
                                                            End Select
                                                            ' Three steps are chained by OrElse, and each ends
                                                            ' the block if its ModemCmd returns True. First the
                                                            ' current preference is read. If that reply ends in
                                                            ' " 3" and the target is below 2, preference 2 is
                                                            ' set first. Then the target is set. The middle
                                                            ' ModemCmd runs only when both of its tests hold.
                                                            If (ModemCmd("AT#WS46?", 60000) = True) OrElse (Rx.EndsWith(" 3") And ws46 < 2 AndAlso ModemCmd("AT#WS46=2", 60000) = True) OrElse (ModemCmd("AT#WS46=" & CStr(ws46), 60000) = True) Then
                                                                Exit Select
                                                            End If
                                                        End If

                                                        'send the AT#BND command
                                                        Cmd = "AT#BND="
                                                        ' Fields are written left to right, and a family
                                                        ' left unset before a field that is written becomes
                                                        ' "0". Models 32 to 39 always get at least three
                                                        ' fields. For example, 2G 1, 3G -1, 4G 2 and no
                                                        ' extended mask give AT#BND=1,0,2, and with every
                                                        ' value unset a model outside 32 to 39 gets
                                                        ' AT#BND=0.
                                                        Dim dfs As Boolean = (CurrentModem.Code >= 32 And CurrentModem.Code <= 39)            'LE910-V3G or LE910-NA V3
                                                        If (form.Bands2G <> -1) Then
                                                            Cmd &= form.Bands2G
                                                        Else
                                                            Cmd &= "0"
                                                        End If
                                                        If (form.Bands3G <> -1 Or form.Bands4G <> NO4GBANDS Or dfs = True) Then
                                                            Cmd &= ","
                                                            If (form.Bands3G <> -1) Then
                                                                Cmd &= form.Bands3G
                                                            Else
                                                                Cmd &= "0"
                                                            End If
                                                            If (form.Bands4G <> NO4GBANDS Or dfs = True) Then
                                                                Cmd &= ","
                                                                If (form.Bands4G <> NO4GBANDS) Then
                                                                    Cmd &= form.Bands4G
                                                                Else
                                                                    Cmd &= "0"
                                                                End If
                                                                ' The extended mask goes in the fifth field, with 0
                                                                ' filling the fourth.
                                                                If (form.Bands4GExt <> NO4GBANDS) Then
                                                                    Cmd &= ",0," & form.Bands4GExt
                                                                End If
                                                            End If
                                                        End If
                                                        If (ModemCmd(Cmd, 60000) = True) Then
                                                            Exit Select
                                                        End If
                                                        ' Unlike the Sierra Wireless path, an error reply
                                                        ' here is not retried; it is echoed to the terminal.
                                                        If (ParseModemError(Rx) <> 0) Then
                                                            CharTextBox.AppendText(Cmd & vbCrLf & Rx & vbCrLf)
                                                            Exit Select
                                                        End If
                                                End Select
                                                ' The restart prompt follows every OK, whether the
                                                ' commands above all went through or were cut short.
                                                StartKeepModemAwakeTimer()              'included to avoid modem entering airplane mode
                                                Dim answer As MsgBoxResult = MsgBox("Changing the Access Technology and/or Bands may require the modem to be restarted to take effect." & vbCrLf & "Restart now?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
                                                StopKeepModemAwakeTimer()
                                                If (answer = MsgBoxResult.Yes) Then
                                                    ' Only a bare carriage return is written here;
                                                    ' ShowModemInfo(True) runs later, after the comms
                                                    ' session has been ended below.
                                                    LoggedSerialStringWrite(vbCr)
                                                    RestartModem = True
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End With
                    End If
                End If
            End If
            ' The form is disposed and the session ended whether or not the dialog was shown or
            ' any reader aborted.
            form.Dispose()
            EndModemCommsSession()
            If (RestartModem = True) Then
                ShowModemInfo(True)
            End If
        End If
    End Sub

End Class
