Imports System.Text.RegularExpressions

''' <summary>
''' Modem, network and SMS helpers of the terminal (TerminalForm) and of the remote comms tab.
''' </summary>
Partial Module Subroutines

    Friend Enum ModemMake
        Unknown = 0
        SierraWireless = 1
        Telit = 2
    End Enum

    ''' <summary>Values are the HWCFG_GSMModem codes (Logger_C4_Protocol.vb).</summary>
    Friend Enum DEVCODES As Byte
        VzwSL6087 = 1
        VzwSL8080 = 2
        VzwSL8081 = 3
        VzwSL8082 = 4
        VzwSL8083 = 5
        VzwSL8084 = 6
        VzwSL8085 = 7
        Le910eu1 = 32
        Le910B1eu = 33
        Gl910 = 40
        UE910GL = 41
        UE910euR = 42
        UE910euD = 43
        UE910eu = 44
        ME910_C1E1 = 48
        ME910_C1E2 = 49
        ME910_C1NV = 50
        ME910_C1NA = 51
        ME910_C1K1 = 53
        ME910_C1J1 = 54
        ME910_C1AU = 55
        ME910_C1WW = 56
        NE910C1E1 = 57
        ME910G1WW = 58
        ME910G1W1 = 59
        ME310G1WW = 60
        ME310G1W1 = 61
        PlsQ24 = 65
        PlsQ24PL = 66
    End Enum

    ''' <summary>
    ''' Number uses the same coding as ParseModemError: +CME codes as they are, +CMS codes plus
    ''' 100000, and -1 when no table entry was found.
    ''' </summary>
    Friend Structure ModemError
        Dim Number As Integer
        Dim Description As String
        Dim Help As String
    End Structure

    ''' <summary>+CREG/+CGREG &lt;stat&gt; (3GPP 27.007), plus sentinels the modem never sends.</summary>
    Friend Enum RegState
        NotSearching = 0
        Home = 1
        Searching = 2
        Denied = 3
        Unknown = 4
        Roaming = 5
        ''' <summary>
        ''' These negative values only ever come from the program, never from the modem;
        ''' RegStateToString shows NoRegistration and Initialise as "-".
        ''' </summary>
        NoRegistration = -1
        Initialise = -2
        NotSupported = -3
    End Enum

    ''' <summary>+COPS &lt;AcT&gt; (3GPP 27.007; 8 = LTE Cat M1 and 9 = NB-IoT as on Telit).</summary>
    Friend Enum AccessTechnology
        Unknown = -1
        _2G = 0
        _3G = 2
        _4G_Cat1 = 7
        _4G_M = 8
        _4G_NB = 9
    End Enum

    ''' <summary>
    ''' Only the constructor sets Valid to True, so an APN declared with Dim has Valid False and
    ''' Nothing strings until it is filled in.
    ''' </summary>
    Friend Structure APN
        Dim Server As String
        Dim Username As String
        Dim Password As String
        Dim Valid As Boolean
        Sub New(ByVal server As String, ByVal username As String, ByVal password As String)
            Me.Server = server
            Me.Username = username
            Me.Password = password
            Valid = True
        End Sub
    End Structure

    Friend Structure Network
        Dim Prefix As String        ' MCC + MNC
        Dim Name As String
        Dim Country As String
        Dim _APN As APN
        Function LongNameAndCountry() As String
            ' Concatenating with "" turns a Country of Nothing into "", so the empty Network
            ' returned by a failed look-up gives "" and not Nothing.
            If Name = "" Then Return Country & ""
            Return Name & " (" & Country & ")"
        End Function
    End Structure

    Friend Structure SIMIssuer
        Dim Prefix As String        ' leading ICCID digits
        Dim Name As String
        Dim Country As String
        Dim _APN As APN
        Function LongNameAndCountry() As String
            If Name = "" Then Return Country & ""
            Return Name & " (" & Country & ")"
        End Function
    End Structure

    ''' <summary>
    ''' RSet right-aligns the label within 19 characters, so all values start in the same column.
    ''' "Network: " (9 characters) gets 10 leading spaces; a label longer than 19 is cut short.
    ''' </summary>
    Private Const LABELWIDTH As Integer = 19     ' as TerminalForm.ALIGNMENT

    Private Function Labelled(ByVal label As String, ByVal value As String) As String
        Return RSet(label, LABELWIDTH) & value & vbCrLf
    End Function

#Region "Modem errors"

    Private Function NewModemError(ByVal number As Integer, ByVal description As String, Optional ByVal help As String = "") As ModemError
        Dim e As ModemError
        e.Number = number
        e.Description = description
        e.Help = help
        Return e
    End Function

    ' +CME ERROR codes (3GPP 27.007, Sierra Wireless WIP 8xx, Telit 5xx) and, offset by 100000,
    ' +CMS ERROR codes (3GPP 27.005), as ParseModemError returns them.
    Private ReadOnly ModemErrors() As ModemError = {
        NewModemError(3, "Operation not allowed"),
        NewModemError(4, "Operation not supported"),
        NewModemError(10, "SIM not inserted", "Check that the SIM card is fitted and the right way round."),
        NewModemError(11, "SIM PIN required", "Enter the PIN, or remove the PIN lock with a phone."),
        NewModemError(12, "SIM PUK required", "The SIM is blocked: unblock it with its PUK in a phone."),
        NewModemError(13, "SIM failure"),
        NewModemError(14, "SIM busy"),
        NewModemError(16, "Incorrect password"),
        NewModemError(30, "No network service", "Check the aerial and the network coverage."),
        NewModemError(100, "Unknown error"),
        NewModemError(148, "Unspecified GPRS error"),
        NewModemError(149, "PDP authentication failure", "Check the APN user name and password."),
        NewModemError(515, "Please wait, initialisation or command processing in progress"),
        NewModemError(553, "Context already activated"),
        NewModemError(555, "Activation failed", "Check the APN."),
        NewModemError(812, "Bearer connection failure: GPRS network failure"),
        NewModemError(814, "Bearer connection failure: PPP authentication failed", "Check the APN user name and password."),
        NewModemError(842, "Destination host unreachable"),
        NewModemError(843, "Connection reset by peer"),
        NewModemError(100302, "Operation not allowed"),
        NewModemError(100310, "SIM not inserted", "Check that the SIM card is fitted and the right way round."),
        NewModemError(100311, "SIM PIN required"),
        NewModemError(100330, "SMS service centre address unknown", "Set the service centre number (AT+CSCA)."),
        NewModemError(100500, "Unknown SMS error"),
        NewModemError(100515, "Please wait, initialisation or command processing in progress")
    }

    ''' <summary>
    ''' 0 = no error in the reply, -1 = ERROR without a number, n = "+CME ERROR: n",
    ''' 100000 + n = "+CMS ERROR: n". A verbose error text (AT+CMEE=2) is looked up in the table.
    ''' </summary>
    Friend Function ParseModemError(ByVal rx As String) As Integer
        If rx Is Nothing Then Return 0
        Dim offset As Integer = 0
        Dim p As Integer = rx.IndexOf("+CME ERROR:", StringComparison.Ordinal)
        If p < 0 Then
            p = rx.IndexOf("+CMS ERROR:", StringComparison.Ordinal)
            offset = 100000
        End If
        If p >= 0 Then
            Dim s As String = rx.Substring(p + 11).Trim()
            Dim m As Match = Regex.Match(s, "^\d+")
            ' This handles a numeric code: "+CME ERROR: 10" returns 10 and "+CMS ERROR: 330"
            ' returns 100330.
            If m.Success Then Return offset + CInt(m.Value)
            Dim eol As Integer = s.IndexOfAny(New Char() {CChar(vbCr), CChar(vbLf)})
            ' Verbose text is compared only up to the end of its line, so the OK or other lines
            ' that follow in the same reply do not spoil the match.
            If eol >= 0 Then s = s.Substring(0, eol)
            For Each e As ModemError In ModemErrors
                ' The comparison ignores case and searches only the table half that matches the
                ' error type. "Operation not allowed" appears in both halves, so a +CMS reply
                ' gives 100302 and a +CME reply gives 3.
                If (e.Number >= 100000) = (offset > 0) AndAlso String.Compare(e.Description, s, True) = 0 Then Return e.Number
            Next
            ' A marker followed by text that is not in the table counts as an error without a
            ' known number.
            Return -1
        End If
        ' This catches a bare "ERROR" (or any text containing it) with no +CME or +CMS marker.
        If rx.Contains("ERROR") Then Return -1
        Return 0
    End Function

    ''' <summary>
    ''' The table entry for the error in a modem reply. Number is -1 when the reply holds no known
    ''' error.
    ''' </summary>
    Friend Function FindModemErrorFromString(ByVal rx As String) As ModemError
        Dim n As Integer = ParseModemError(rx)
        ' A parsed number that is not in the table, and -1 itself, both fall through to the empty
        ' entry numbered -1.
        If n <> 0 Then
            For Each e As ModemError In ModemErrors
                If e.Number = n Then Return e
            Next
        End If
        Return NewModemError(-1, "")
    End Function

#End Region

#Region "Registration and access technology"

    Friend Function RegStateToString(ByVal state As RegState) As String
        ' Converting to Integer lets this select values 6 to 8, which are valid <stat> values but
        ' not members of the enum.
        Select Case CInt(state)
            Case RegState.NotSearching : Return "Not registered, not searching"
            Case RegState.Home : Return "Registered, home network"
            Case RegState.Searching : Return "Searching..."
            Case RegState.Denied : Return "Registration denied"
            Case RegState.Unknown : Return "Unknown"
            Case RegState.Roaming : Return "Registered, roaming"
            Case 6 : Return "Registered for SMS only, home network"
            Case 7 : Return "Registered for SMS only, roaming"
            Case 8 : Return "Emergency services only"
            Case RegState.NotSupported : Return "Not supported"
            Case RegState.NoRegistration, RegState.Initialise : Return "-"
            Case Else : Return "State " & CInt(state)
        End Select
    End Function

    ''' <summary>Takes any +COPS &lt;AcT&gt; value: 1 and 3 are 2G variants, 4 to 6 are 3G (HSPA).</summary>
    Friend Function AcTtoString(ByVal act As AccessTechnology) As String
        Select Case CInt(act)
            ' Values 1 and 3 are not enum members, but a caller may cast any received <AcT> to the
            ' enum, and they land here.
            Case 0, 1, 3 : Return "2G"
            Case 2, 4, 5, 6 : Return "3G"
            Case AccessTechnology._4G_Cat1 : Return "4G"
            Case AccessTechnology._4G_M : Return "LTE-M"
            Case AccessTechnology._4G_NB : Return "NB-IoT"
            Case Else : Return "Unknown"
        End Select
    End Function

    ''' <summary>
    ''' Band numbers as text, runs of three or more written as a range: {1,2,3,8,20} gives
    ''' "1-3,8,20". An empty list gives "".
    ''' </summary>
    Friend Function BandsFromList(ByVal bands As List(Of Short)) As String
        ' The list is copied before sorting, so the caller's list keeps its order.
        Dim l As New List(Of Short)(bands)
        l.Sort()
        Dim parts As New List(Of String)
        Dim i As Integer = 0
        Do While i < l.Count
            Dim j As Integer = i
            ' This extends j while each next value is exactly one more than the current one.
            ' Duplicates break a run: {3,3,4} gives "3,3,4".
            Do While j + 1 < l.Count AndAlso l(j + 1) = l(j) + 1
                j += 1
            Loop
            ' A run of exactly two values is written as separate numbers, so {7,8} gives "7,8" and
            ' not "7-8".
            If j - i >= 2 Then
                parts.Add(l(i) & "-" & l(j))
            Else
                For k As Integer = i To j
                    parts.Add(CStr(l(k)))
                Next
            End If
            i = j + 1
        Loop
        Return String.Join(",", parts)
    End Function

#End Region

#Region "Networks and SIM issuers"

    Private Function NewNetwork(ByVal prefix As String, ByVal name As String, ByVal country As String, Optional ByVal server As String = "", Optional ByVal username As String = "", Optional ByVal password As String = "") As Network
        Dim n As Network
        n.Prefix = prefix
        n.Name = name
        n.Country = country
        n._APN = New APN(server, username, password)
        ' Valid is cleared after the constructor sets it, so only operators listed with a server
        ' name have a usable APN; country-only entries never do.
        n._APN.Valid = server <> ""
        Return n
    End Function

    ' MCC (country) or MCC+MNC (operator) prefixes of an IMSI or PLMN, with the operator's usual APN.
    Private Networks() As Network = {
        NewNetwork("234", "", "UK"),
        NewNetwork("23410", "O2", "UK", "mobile.o2.co.uk", "o2web", "password"),
        NewNetwork("23415", "Vodafone", "UK", "internet", "web", "web"),
        NewNetwork("23420", "Three", "UK", "three.co.uk"),
        NewNetwork("23430", "EE", "UK", "everywhere", "eesecure", "secure"),
        NewNetwork("23433", "EE", "UK", "everywhere", "eesecure", "secure"),
        NewNetwork("272", "", "Ireland"),
        NewNetwork("204", "", "Netherlands"),
        NewNetwork("262", "", "Germany"),
        NewNetwork("310", "", "USA"),
        NewNetwork("310260", "T-Mobile", "USA"),
        NewNetwork("310410", "AT&T", "USA"),
        NewNetwork("311480", "Verizon", "USA"),
        NewNetwork("90128", "Test SIM", "International")
    }

    Private Function NewSIMIssuer(ByVal prefix As String, ByVal name As String, ByVal country As String) As SIMIssuer
        Dim i As SIMIssuer
        i.Prefix = prefix
        i.Name = name
        i.Country = country
        i._APN = New APN("", "", "")
        ' Every SIM issuer entry has an invalid APN, because the issuer table carries no APN data.
        i._APN.Valid = False
        Return i
    End Function

    ' ICCID prefixes: "89", the country calling code, then the issuer.
    Private SIMIssuers() As SIMIssuer = {
        NewSIMIssuer("8944", "", "UK"),
        NewSIMIssuer("894410", "Vodafone", "UK"),
        NewSIMIssuer("894411", "O2", "UK"),
        NewSIMIssuer("894412", "EE", "UK"),
        NewSIMIssuer("894420", "Three", "UK"),
        NewSIMIssuer("89353", "", "Ireland"),
        NewSIMIssuer("8931", "", "Netherlands"),
        NewSIMIssuer("8949", "", "Germany"),
        NewSIMIssuer("8901", "", "USA"),
        NewSIMIssuer("8988", "", "International")
    }

    Private Function DigitsOf(ByVal s As String) As String
        If s Is Nothing Then Return ""
        ' Quotes, spaces, a leading "+" and similar characters are removed, so a quoted PLMN from
        ' +COPS or a formatted ICCID still matches the prefixes.
        Return Regex.Replace(s, "[^0-9]", "")
    End Function

    Private NetworkTableSorted As Boolean

    ''' <summary>
    ''' Orders the network and SIM issuer tables longest prefix first, so that the first prefix an
    ''' IMSI or ICCID starts with is the most specific one. Called at start-up, or by the first
    ''' look-up.
    ''' </summary>
    Friend Sub SortNetworkTable()
        ' Sorting longest prefix first puts "23410" before "234" and "310260" before "310"; equal
        ' lengths are ordered by text so the order is fixed.
        Array.Sort(Networks, Function(a As Network, b As Network) If(a.Prefix.Length <> b.Prefix.Length, b.Prefix.Length - a.Prefix.Length, String.CompareOrdinal(a.Prefix, b.Prefix)))
        Array.Sort(SIMIssuers, Function(a As SIMIssuer, b As SIMIssuer) If(a.Prefix.Length <> b.Prefix.Length, b.Prefix.Length - a.Prefix.Length, String.CompareOrdinal(a.Prefix, b.Prefix)))
        NetworkTableSorted = True
    End Sub

    ''' <summary>
    ''' The operator (or only the country) of an IMSI or PLMN ("23415"), by its longest known
    ''' prefix. Unknown numbers give an empty Network.
    ''' </summary>
    Friend Function FindNetworkFromIMSI(ByVal imsi As String) As Network
        ' The tables are sorted lazily on first use, so look-ups are correct even if
        ' SortNetworkTable was never called at start-up.
        If Not NetworkTableSorted Then SortNetworkTable()
        Dim d As String = DigitsOf(imsi)
        ' Fewer than three digits cannot hold a country code, so such input gives the empty
        ' Network. "23499" matches only "234" and so gives the country "UK" with no operator name.
        If d.Length >= 3 Then
            For Each n As Network In Networks
                If d.StartsWith(n.Prefix) Then Return n
            Next
        End If
        Return NewNetwork("", "", "")
    End Function

    Friend Function FindSIMIssuerFromICCID(ByVal iccid As String) As SIMIssuer
        If Not NetworkTableSorted Then SortNetworkTable()
        Dim d As String = DigitsOf(iccid)
        ' There is no length check here: empty input or unknown digits match no prefix and give
        ' the empty issuer.
        For Each i As SIMIssuer In SIMIssuers
            If d.StartsWith(i.Prefix) Then Return i
        Next
        Return NewSIMIssuer("", "", "")
    End Function

#End Region

#Region "SMS PDU (3GPP 23.040)"

    ' GSM 03.38 default alphabet; ESC (27) leads into the extension table below.
    Private ReadOnly GSMAlphabet As String =
        "@£$¥èéùìòÇ" & vbLf & "Øø" & vbCr & "ÅåΔ_ΦΓΛΩΠΨΣΘΞ" & ChrW(27) & "ÆæßÉ !""#¤%&'()*+,-./0123456789:;<=>?" &
        "¡ABCDEFGHIJKLMNOPQRSTUVWXYZÄÖÑÜ§¿abcdefghijklmnopqrstuvwxyzäöñüà"
    ''' <summary>
    ''' Entry k is the extension code for character k of GSMExtChars, so code 20 after ESC is "^"
    ''' and code 101 is "€"; the two must stay in step.
    ''' </summary>
    Private ReadOnly GSMExtCodes() As Byte = {10, 20, 40, 41, 47, 60, 61, 62, 64, 101}
    Private Const GSMExtChars As String = vbFormFeed & "^{}\[~]|€"

    Private Function HexToBytes(ByVal s As String) As Byte()
        Dim m As Match = Regex.Match(s.Trim(), "^[0-9A-Fa-f]+")
        Dim h As String = m.Value
        ' Only the leading hex digits are used, and an odd last digit is dropped. Empty input
        ' gives an empty array, and indexing it in GetPDUInfo throws, which lands in that method's
        ' Catch.
        Dim b(h.Length \ 2 - 1) As Byte
        For i As Integer = 0 To b.Length - 1
            b(i) = Convert.ToByte(h.Substring(i * 2, 2), 16)
        Next
        Return b
    End Function

    ''' <summary>
    ''' This unpacks 7-bit characters stored least significant bit first. Bytes 41 21: character 1
    ''' starts at bit 7, so v = (&amp;H41 &gt;&gt; 7) Or (&amp;H21 &lt;&lt; 1) = &amp;H42 = "B".
    ''' </summary>
    Private Function Septets(ByVal b() As Byte, ByVal start As Integer, ByVal count As Integer) As String
        Dim sb As New System.Text.StringBuilder
        Dim escape As Boolean = False
        For n As Integer = 0 To count - 1
            Dim bitpos As Integer = n * 7
            Dim k As Integer = start + bitpos \ 8
            Dim shift As Integer = bitpos Mod 8
            Dim v As Integer = b(k) >> shift
            ' When the shift is 0 or 1, all seven bits are in the same byte; at larger shifts the
            ' high bits come from the next byte.
            If shift > 1 Then v = v Or (CInt(b(k + 1)) << (8 - shift))
            v = v And &H7F
            ' After ESC, the next septet is looked up in the extension table; an unknown extension
            ' code is shown as a space.
            If escape Then
                Dim x As Integer = Array.IndexOf(GSMExtCodes, CByte(v))
                sb.Append(If(x >= 0, GSMExtChars(x), " "c))
                escape = False
            ElseIf v = 27 Then
                escape = True
            Else
                sb.Append(GSMAlphabet(v))
            End If
        Next
        Return sb.ToString()
    End Function

    Private Function SemiOctets(ByVal b() As Byte, ByVal start As Integer, ByVal count As Integer) As String
        Dim s As String = ""
        For i As Integer = start To start + count - 1
            ' Each octet holds two digits with the low nibble first, so byte &H21 gives "12"; a
            ' filler nibble shows as "F".
            s &= (b(i) And &HF).ToString("X") & (b(i) >> 4).ToString("X")
        Next
        Return s
    End Function

    Private Function DecodeAddress(ByVal b() As Byte, ByVal start As Integer, ByVal digits As Integer, ByVal toa As Byte) As String
        ' For an alphanumeric address the length counts semi-octets, so it is turned into septets:
        ' 14 semi-octets are 56 bits, which is 8 characters.
        If (toa And &H70) = &H50 Then Return Septets(b, start, digits * 4 \ 7)      ' alphanumeric
        ' Substring cuts off the "F" filler that an odd digit count leaves in the last octet.
        Dim s As String = SemiOctets(b, start, (digits + 1) \ 2).Substring(0, digits)
        If (toa And &H70) = &H10 Then s = "+" & s                                   ' international
        Return s
    End Function

    ''' <summary>
    ''' Decodes an SMS-DELIVER or SMS-SUBMIT PDU (with its leading SMSC field, as +CMGL lists and
    ''' +CMGS takes it). Mode 2 gives the message text only; any other mode gives
    ''' "from/to &lt;number&gt;: text" and the service centre time of a received message.
    ''' </summary>
    Friend Function GetPDUInfo(ByVal pdu As String, ByVal mode As Integer) As String
        Try
            Dim b() As Byte = HexToBytes(pdu)
            ' b(0) is the SMSC length in octets; skipping it plus that many octets reaches the
            ' first octet of the TPDU.
            Dim i As Integer = 1 + b(0)                     ' skip the SMSC
            Dim fo As Byte = b(i) : i += 1
            ' Message type indicator bits: 1 means SMS-SUBMIT, and anything else is decoded as an
            ' SMS-DELIVER.
            Dim submit As Boolean = (fo And 3) = 1
            If submit Then i += 1                           ' message reference
            Dim digits As Integer = b(i)
            Dim address As String = DecodeAddress(b, i + 2, digits, b(i + 1))
            ' The address takes two octets (length and type) plus one octet per two digits,
            ' rounded up.
            i += 2 + (digits + 1) \ 2
            Dim dcs As Byte = b(i + 1) : i += 2             ' PID, DCS
            Dim stamp As String = ""
            If submit Then
                ' Bits 3-4 of the first octet give the validity period format: 2 means relative (1
                ' octet), and 1 or 3 mean enhanced or absolute (7 octets); 0 means no validity
                ' field.
                Select Case (fo >> 3) And 3                 ' validity period format
                    Case 2 : i += 1
                    Case 1, 3 : i += 7
                End Select
            Else
                Dim t As String = SemiOctets(b, i, 6)
                ' The six swapped octets read as YYMMDDhhmmss, and Mid (1-based) rearranges them
                ' as DD/MM/YY hh:mm:ss. The seventh octet, the time zone, is skipped but not
                ' shown.
                stamp = Mid(t, 5, 2) & "/" & Mid(t, 3, 2) & "/" & Mid(t, 1, 2) & " " & Mid(t, 7, 2) & ":" & Mid(t, 9, 2) & ":" & Mid(t, 11, 2)
                i += 7
            End If
            Dim udl As Integer = b(i) : i += 1
            Dim header As Integer = 0                       ' octets of user data header
            ' When the UDHI bit (&H40) is set, the header length octet plus that many octets
            ' precede the text.
            If (fo And &H40) <> 0 Then header = b(i) + 1
            Dim alphabet As Integer = 0                     ' 0 = GSM 7 bit, 1 = 8 bit, 2 = UCS2
            ' Group 00xx carries the alphabet in bits 2-3, group F carries it in bit 2 (7 bit or 8
            ' bit only), and group E is UCS2. Every other group, and the reserved value 3, is
            ' decoded as GSM 7 bit.
            If (dcs And &HC0) = 0 Then
                alphabet = (dcs >> 2) And 3
            ElseIf (dcs And &HF0) = &HF0 Then
                alphabet = (dcs >> 2) And 1
            ElseIf (dcs And &HF0) = &HE0 Then
                alphabet = 2
            End If
            Dim text As String
            Select Case alphabet
                Case 1
                    text = ""
                    ' For 8-bit data the UDL counts octets including the header; bytes outside
                    ' printable ASCII are shown as <hh>.
                    For k As Integer = i + header To i + udl - 1
                        text &= If(b(k) >= 32 And b(k) < 127, ChrW(b(k)), "<" & b(k).ToString("X2") & ">")
                    Next
                Case 2
                    text = System.Text.Encoding.BigEndianUnicode.GetString(b, i + header, udl - header)
                Case Else
                    ' For 7-bit data the UDL counts septets, including the header and its fill
                    ' bits, so the header is skipped in septets rounded up: a 6-octet header is 48
                    ' bits, giving (48 + 6) \ 7 = 7 septets.
                    Dim skip As Integer = (header * 8 + 6) \ 7
                    text = Septets(b, i, udl).Substring(skip)
            End Select
            If mode = 2 Then Return text
            Dim s As String = If(submit, "to ", "from ") & address & ": " & text
            If stamp <> "" Then s &= "  (sent " & stamp & ")"
            Return s
        Catch ex As Exception
            Return "Invalid PDU " & pdu
        End Try
    End Function

    ''' <summary>
    ''' An SMS-SUBMIT PDU (no SMSC, so the SIM's service centre is used; validity 7 days) carrying
    ''' text in the GSM 7 bit alphabet. Characters outside it are sent as "?".
    ''' </summary>
    Friend Function MakeSubmitPDU(ByVal number As String, ByVal text As String) As String
        Dim toa As String = "81"                            ' national
        number = number.Trim().Replace(" ", "")
        ' A leading "+" selects type of address 91 and is removed; otherwise 81 is used.
        If number.StartsWith("+") Then
            toa = "91"                                      ' international
            number = number.Substring(1)
        End If
        ' "00" gives an SMSC length of 0. "11" is SMS-SUBMIT with a relative validity period,
        ' which GetPDUInfo reads back as one octet. The final "00" is the message reference. The
        ' digit count goes before the address type.
        Dim pdu As String = "001100" & number.Length.ToString("X2") & toa
        If number.Length Mod 2 = 1 Then number &= "F"
        For k As Integer = 0 To number.Length - 1 Step 2
            ' Digits are swapped in pairs after padding an odd count with F, so "12345" becomes 21
            ' 43 F5.
            pdu &= number(k + 1) & number(k)
        Next
        Dim codes As New List(Of Integer)
        For Each c As Char In text
            Dim x As Integer = GSMAlphabet.IndexOf(c)
            ' The check x <> 27 stops a literal ESC character from being sent as an escape;
            ' characters in the extension table take two septets (27, then their code).
            If x >= 0 AndAlso x <> 27 Then
                codes.Add(x)
            ElseIf GSMExtChars.IndexOf(c) >= 0 Then
                codes.Add(27)
                codes.Add(GSMExtCodes(GSMExtChars.IndexOf(c)))
            Else
                ' Asc("?") is 63, which is also the position of "?" in GSMAlphabet, so the
                ' replacement is a valid GSM code.
                codes.Add(Asc("?"))
            End If
        Next
        ' The codes are packed at 7 bits each, the reverse of Septets: "A" and "B" (65, 66) pack
        ' into the two bytes 41 21.
        Dim packed((codes.Count * 7 + 7) \ 8 - 1) As Byte
        For n As Integer = 0 To codes.Count - 1
            Dim bitpos As Integer = n * 7
            Dim k As Integer = bitpos \ 8
            Dim shift As Integer = bitpos Mod 8
            packed(k) = CByte(packed(k) Or ((codes(n) << shift) And &HFF))
            If shift > 1 Then packed(k + 1) = CByte(packed(k + 1) Or (codes(n) >> (8 - shift)))
        Next
        ' PID 00 and DCS 00 (GSM 7 bit) come before the validity octet AD. The UDL is the septet
        ' count, so escaped characters count twice toward the limit.
        pdu &= "0000AD" & codes.Count.ToString("X2")
        For Each x As Byte In packed
            pdu &= x.ToString("X2")
        Next
        Return pdu
    End Function

#End Region

#Region "Cell information"

    Private Function GSMBand(ByVal arfcn As Integer, ByVal bands As Integer) As String
        ' Case 0 is tested after 1 To 124 has not matched, so ARFCN 0 falls under E-GSM with
        ' 975-1023.
        Select Case arfcn
            Case 1 To 124 : Return "900"
            Case 0, 975 To 1023 : Return "E-GSM 900"
            Case 128 To 251 : Return "850"
            Case 512 To 810
                ' DCS 1800 and PCS 1900 share these numbers; the active band setting (Sierra
                ' Wireless index, TerminalForm.BandInfo2G) tells them apart.
                Select Case bands
                    ' Example: ARFCN 600 gives "1900" when bands is 3, 4 or 6, and "1800" when
                    ' bands is -1 (not known).
                    Case 3, 4, 6 : Return "1900"
                    Case 7 : Return "1800/1900"
                    Case Else : Return "1800"
                End Select
            Case 811 To 885 : Return "1800"
            Case Else : Return "?"
        End Select
    End Function

    Private Function UMTSBand(ByVal uarfcn As Integer) As String
        Select Case uarfcn
            Case 10562 To 10838 : Return "2100"
            Case 9662 To 9938 : Return "1900"
            Case 1162 To 1513 : Return "1800"
            Case 1537 To 1738 : Return "1700"
            Case 4357 To 4458 : Return "850"
            Case 2937 To 3088 : Return "900"
            Case Else : Return "?"
        End Select
    End Function

    ' First downlink EARFCN of LTE bands (3GPP 36.101); a band runs up to the next entry's start.
    Private ReadOnly LTEBandStarts() As Integer = {0, 600, 1200, 1950, 2400, 2650, 2750, 3450, 3800, 5010, 5180, 5280, 5380, 5730, 5850, 6000, 6150, 6450, 8040, 8690, 9040, 9210, 9660, 66436, 67336, 68586, 68936}
    Private ReadOnly LTEBandNumbers() As Short = {1, 2, 3, 4, 5, 0, 7, 8, 0, 12, 13, 14, 0, 17, 18, 19, 20, 0, 25, 26, 0, 28, 0, 66, 0, 71, 0}

    Private Function LTEBand(ByVal earfcn As Integer) As String
        ' The search runs from the highest start down, and the first start at or below the EARFCN
        ' gives the band. EARFCN 6300 lies at or above 6150, giving "B20"; entries with 0 mark
        ' gaps, shown as "?".
        For k As Integer = LTEBandStarts.Length - 1 To 0 Step -1
            If earfcn >= LTEBandStarts(k) Then Return If(LTEBandNumbers(k) > 0, "B" & LTEBandNumbers(k), "?")
        Next
        ' Only a negative EARFCN gets here, because the first start is 0.
        Return "?"
    End Function

    Private Function NetworkLine(ByVal plmn As String) As String
        Return plmn & "  " & FindNetworkFromIMSI(plmn).LongNameAndCountry()
    End Function

    ''' <summary>
    ''' Decodes Sierra Wireless +CCED cell information (AT+CCED=0,3: serving cell with its 13
    ''' fields, up to 6 neighbours of 7 fields, then the timing advance). bands is the active 2G
    ''' band setting, or -1 when not known.
    ''' </summary>
    Friend Function DecodeCCED(ByVal rx As String, ByVal bands As Integer) As String
        Dim values As String = ""
        ' All CCED: lines are joined with commas into one field list, so a reply split over
        ' several lines keeps its field numbering.
        For Each line As String In rx.Split(New Char() {CChar(vbCr), CChar(vbLf)}, StringSplitOptions.RemoveEmptyEntries)
            Dim p As Integer = line.IndexOf("CCED:", StringComparison.Ordinal)
            If p >= 0 Then values &= If(values = "", "", ",") & line.Substring(p + 5).Trim()
        Next
        If values = "" Then
            Dim err As ModemError = FindModemErrorFromString(rx)
            ' With no cell data, the reply's error (if it is in the table) or "none" is shown; the
            ' extra line break leaves a blank line after the block.
            Return Labelled("Cell info: ", If(err.Number >= 0, err.Description, "none")) & vbCrLf
        End If
        ' Quotes are removed so that the MCC and MNC join into a plain PLMN; Fld returns "" for a
        ' missing field instead of throwing.
        Dim f() As String = values.Replace("""", "").Split(","c)
        Dim Fld = Function(k As Integer) As String
                      If k < f.Length Then Return f(k).Trim()
                      Return ""
                  End Function
        Dim s As String = ""
        If Fld(0) <> "" Then s &= Labelled("Network: ", NetworkLine(Fld(0) & Fld(1)))
        If Fld(2) <> "" Then s &= Labelled("LAC / Cell ID: ", Fld(2) & " / " & Fld(3))
        If Fld(5) <> "" Then s &= Labelled("BSIC / ARFCN: ", Fld(4) & " / " & Fld(5) & " (" & GSMBand(CInt(Val(Fld(5))), bands) & ")")
        If Fld(6) <> "" Then
            Dim q As String = If(Fld(9) = "" Or Fld(9) = "99", "", ", RxQual " & Fld(9))
            ' RxLev is converted to dBm by subtracting 110: RxLev 40 gives -70 dBm. RxQual 99
            ' means not known, and is left out.
            s &= Labelled("Signal: ", CStr(CInt(Val(Fld(6))) - 110) & " dBm (RxLev " & Fld(6) & ")" & q)
        End If
        For n As Integer = 0 To 5
            ' Neighbour n's fields start at 13 + 7n; within a group, +2/+3 are LAC/CI, +5 is the
            ' ARFCN and +6 the RxLev. A neighbour is listed only when it has both an ARFCN and an
            ' RxLev.
            Dim k As Integer = 13 + n * 7
            If Fld(k + 5) <> "" AndAlso Fld(k + 6) <> "" Then
                s &= Labelled("Neighbour " & (n + 1) & ": ", Fld(k + 5).PadLeft(4) & " (" & GSMBand(CInt(Val(Fld(k + 5))), bands) & ")  " &
                              CStr(CInt(Val(Fld(k + 6))) - 110) & " dBm  LAC/CI " & Fld(k + 2) & "/" & Fld(k + 3))
            End If
        Next
        ' Field 55 follows the six neighbour groups: 13 + 6 × 7.
        If Fld(55) <> "" Then s &= Labelled("Timing advance: ", Fld(55))
        Return s & vbCrLf
    End Function

    ' Field names of the #MONIZIP formats (Telit), by access technology.
    Private ReadOnly MONIZIP2G() As String = {"PLMN", "BSIC", "RxQual", "LAC", "Id", "ARFCN", "PWR", "TA"}
    Private ReadOnly MONIZIP3G() As String = {"PLMN", "PSC", "RSCP", "LAC", "Id", "EcIo", "UARFCN", "PWR", "DRX", "SCR"}
    Private ReadOnly MONIZIP4G() As String = {"PLMN", "RSRP", "RSRQ", "TAC", "Id", "EARFCN", "PWR", "DRX"}

    ''' <summary>
    ''' Decodes Telit #MONI / #MONIZIP replies (one line per cell) for the network plmn reached
    ''' with access technology act. bands is the active 2G band setting, or -1.
    ''' </summary>
    Friend Function DecodeMONI(ByVal rx As String, ByVal plmn As String, ByVal act As AccessTechnology, ByVal bands As Integer) As String
        Dim s As String = Labelled("Network: ", If(plmn = "", "Unknown", AcTtoString(act) & "  " & NetworkLine(plmn)))
        Dim cell As Integer = 0
        For Each line As String In rx.Split(New Char() {CChar(vbCr), CChar(vbLf)}, StringSplitOptions.RemoveEmptyEntries)
            Dim p As Integer = line.IndexOf(":", StringComparison.Ordinal)
            ' Echoed commands, OK and other lines are skipped; only lines that ParseModemError
            ' sees as an error are reported.
            If Not line.StartsWith("#MONI") OrElse p < 0 Then
                If ParseModemError(line) <> 0 Then s &= Labelled("Cell info: ", line & "  " & FindModemErrorFromString(line).Description)
                Continue For
            End If
            Dim body As String = line.Substring(p + 1).Trim()
            Dim pairs As New List(Of KeyValuePair(Of String, String))
            Dim name As String = ""
            If line.StartsWith("#MONIZIP") Then
                Dim names() As String = MONIZIP2G
                ' Field names follow the access technology passed in: 3G for 2 and 4 to 6, 4G for
                ' 7 to 9, and the 2G layout otherwise, including Unknown. Fields beyond the name
                ' list are dropped.
                Select Case CInt(act)
                    Case 2, 4, 5, 6 : names = MONIZIP3G
                    Case 7, 8, 9 : names = MONIZIP4G
                End Select
                Dim f() As String = body.Split(","c)
                For k As Integer = 0 To Math.Min(f.Length, names.Length) - 1
                    pairs.Add(New KeyValuePair(Of String, String)(names(k), f(k).Trim()))
                Next
            Else
                ' "<network name> KEY:value KEY:value ..."
                Dim ms As MatchCollection = Regex.Matches(body, "([A-Za-z]+):\s*(\S*)")
                ' Any text before the first KEY:value pair is the network name, which is put in
                ' front of the cell's line.
                If ms.Count > 0 Then name = body.Substring(0, ms(0).Index).Trim()
                For Each m As Match In ms
                    pairs.Add(New KeyValuePair(Of String, String)(m.Groups(1).Value, m.Groups(2).Value))
                Next
            End If
            Dim info As String = ""
            Dim cc As String = ""
            For Each kv As KeyValuePair(Of String, String) In pairs
                Dim v As String = kv.Value
                Select Case kv.Key.ToUpper()
                    ' CC is held back and joined to the following NC, so "Cc:234 Nc:10" shows as
                    ' "PLMN 23410"; this works only when CC comes before NC.
                    Case "CC" : cc = v : Continue For
                    Case "NC" : v = cc & v : info &= "PLMN " & v : Continue For
                    Case "ARFCN" : v &= " (" & GSMBand(CInt(Val(v)), bands) & ")"
                    Case "UARFCN" : v &= " (" & UMTSBand(CInt(Val(v))) & ")"
                    Case "EARFCN" : v &= " (" & LTEBand(CInt(Val(v))) & ")"
                    ' Any "dBm" the modem already wrote, in any case, is removed before " dBm" is
                    ' added, so the unit is never doubled.
                    Case "PWR" : v = Regex.Replace(v, "(?i)dbm", "") & " dBm"
                End Select
                info &= If(info = "", "", "  ") & kv.Key & " " & v
            Next
            If name <> "" Then info = name & "  " & info
            cell += 1
            ' The first #MONI line is labelled as the serving cell and the rest are numbered from
            ' 2.
            s &= Labelled(If(cell = 1, "Serving cell: ", "Cell " & cell & ": "), info)
        Next
        If cell = 0 Then s &= Labelled("Cell info: ", "none")
        Return s & vbCrLf
    End Function

#End Region

#Region "Decoding text for the user"

    ''' <summary>
    ''' A logger's trace line of server traffic ("&gt;" sent to the server, "&lt;" received from it)
    ''' as a text line; control characters are shown as &lt;hh&gt;. maxchars limits the data shown
    ''' (-1 = all).
    ''' </summary>
    Friend Function GetServerCommsInfo(ByVal line As String, ByVal prefix As String, ByVal maxchars As Integer) As String
        ' The first character gives the direction: ">" means to the server, and anything else is
        ' shown as from the server.
        Dim data As String = Mid(line, 2)
        Dim shown As String = ""
        For Each c As Char In data
            ' The limit counts shown characters, including <hh> expansions, so maxchars 0 shows
            ' only "...".
            If maxchars >= 0 AndAlso shown.Length >= maxchars Then shown &= "..." : Exit For
            shown &= If(AscW(c) >= 32 And AscW(c) < 127, CStr(c), "<" & AscW(c).ToString("X2") & ">")
        Next
        Return prefix & If(line.StartsWith(">"), "To server: ", "From server: ") & shown & vbCrLf
    End Function

    ''' <summary>
    ''' Explains a piece of modem or logger text (error code, +CREG/+COPS/+CSQ reply, cell
    ''' information, IMSI, ICCID, PLMN, SMS PDU, number). Returns "" when there is nothing to say;
    ''' copytext receives the same text for copying.
    ''' </summary>
    Friend Function ParseTechnicalStuff(ByVal selection As String, ByRef copytext As String) As String
        Dim s As String = If(selection, "").Trim()
        Dim result As String = ""
        Dim m As Match
        If s = "" Then
        ElseIf s.Contains("ERROR") Then
            Dim e As ModemError = FindModemErrorFromString(s)
            If e.Number <> -1 Then result = e.Description & If(e.Help <> "", vbCrLf & e.Help, "")
        ElseIf s.Contains("CCED:") Then
            result = DecodeCCED(s, -1).TrimEnd()
        ElseIf s.Contains("#MONI") Then
            result = DecodeMONI(s, "", AccessTechnology.Unknown, -1).TrimEnd()
        Else
            ' With two leading numbers the second is <stat> (the first is the unsolicited mode);
            ' with one number it is <stat>. "+CREG: 2,1,"1A2B","0C3D",7" gives "Registered, home
            ' network", LAC/TAC 1A2B, cell ID 0C3D and 4G.
            m = Regex.Match(s, "^\+C(G|E)?REG:\s*(\d+)(?:,(\d+))?(?:,""?(\w*)""?,""?(\w*)""?(?:,(\d+))?)?")
            If m.Success Then
                Dim stat As Integer = CInt(If(m.Groups(3).Success, m.Groups(3).Value, m.Groups(2).Value))
                result = RegStateToString(CType(stat, RegState))
                If m.Groups(4).Value <> "" Then result &= vbCrLf & "LAC/TAC " & m.Groups(4).Value & ", cell ID " & m.Groups(5).Value
                If m.Groups(6).Success Then result &= ", " & AcTtoString(CType(CInt(m.Groups(6).Value), AccessTechnology))
            ElseIf s.StartsWith("+COPS:") Then
                Dim f() As String = Mid(s, 7).Replace("""", "").Split(","c)
                If f.Length >= 3 Then
                    ' Only a numeric operator field finds a network. "+COPS: 0,2,"23415",7" gives
                    ' "Network: 23415  Vodafone (UK)" and "Access technology: 4G".
                    result = "Network: " & f(2).Trim() & "  " & FindNetworkFromIMSI(f(2)).LongNameAndCountry()
                    If f.Length >= 4 Then result &= vbCrLf & "Access technology: " & AcTtoString(CType(CInt(Val(f(3))), AccessTechnology))
                End If
            ElseIf s.StartsWith("+CSQ:") Then
                ' Val stops at the comma, so only <rssi> is read. 15 gives 15 × 2 - 113 = -83 dBm;
                ' values 32 to 98 give no text.
                Dim rssi As Integer = CInt(Val(Mid(s, 6)))
                Select Case rssi
                    Case 0 To 31 : result = "Signal: " & (rssi * 2 - 113) & " dBm" & If(rssi = 31, " or more", If(rssi = 0, " or less", ""))
                    Case 99 : result = "Signal: not known"
                End Select
            ElseIf Regex.IsMatch(s, "^\d+$") Then
                ' 19 or 20 digits starting "89" are an ICCID; 14 or 15 digits are an IMSI and 5 or
                ' 6 digits a PLMN. An all-digit string never reaches the PDU branch below.
                Select Case s.Length
                    Case 19, 20
                        If s.StartsWith("89") Then result = "SIM issuer: " & FindSIMIssuerFromICCID(s).LongNameAndCountry()
                    Case 14, 15, 5, 6
                        result = FindNetworkFromIMSI(s).LongNameAndCountry()
                        If result <> "" Then result = "Network: " & result
                End Select
                ' Unrecognised numbers of up to nine digits are shown in hex, and nine digits fit
                ' a Long: "12345" (no network with prefix 123) gives "12345 = &H3039".
                If result = "" AndAlso s.Length <= 9 Then result = s & " = &H" & Hex(CLng(s))
            ElseIf Regex.IsMatch(s, "^[0-9A-Fa-f]{14,}$") AndAlso s.Length Mod 2 = 0 Then
                ' Even-length hex of 14 or more characters is tried as a PDU first; if that fails,
                ' it is shown as ASCII, with "." for non-printable bytes.
                result = GetPDUInfo(s, 1)
                If result.StartsWith("Invalid") Then
                    result = ""
                    For k As Integer = 0 To s.Length - 2 Step 2
                        Dim v As Integer = Convert.ToInt32(s.Substring(k, 2), 16)
                        result &= If(v >= 32 And v < 127, ChrW(v), ".")
                    Next
                End If
            Else
                m = Regex.Match(s, "^(?:&H|0x)([0-9A-Fa-f]{1,8})$")
                ' At most eight hex digits are accepted, so the value always fits Int64: "0x1F"
                ' gives "0x1F = 31".
                If m.Success Then result = s & " = " & Convert.ToInt64(m.Groups(1).Value, 16)
            End If
        End If
        copytext = result
        Return result
    End Function

#End Region
End Module
