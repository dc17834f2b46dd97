' Implements the host side of a packet protocol for a family of data loggers, and keeps local
' images of logger memory. C4_TxBuildNextPacket frames each queued command array as length byte,
' C4_ChainID, payload and checksum, and C4_SendCommand sends it. C4_SerialPort1_DataReceived
' reassembles the reply, checks its checksum and copies read data into C4_Memory, the banked
' C4_ExtendedMemory or C4_IOMemory, choosing by the command still held in TxBuffer. The reply to
' the C4_FirstPacket event fills CurrentFeatures_C4 from a resource version table and sets the
' address fields that differ by logger, so feature tests and those addresses only mean something
' after that reply. Other routines read the memory images to scale channel values from notepad
' text, gather logs and histories, derive expansion register defaults and write text dumps, and
' they see only the reads that have already completed.
Imports System.Globalization
Imports System.Threading

Module Logger_C4_Protocol

    ''' <summary>
    ''' Only C4S_MODE.REGULO is tested, in ExpansionOption, where it adds extra mapping and shadow
    ''' entries for the REGULO and PUMPCON expansions; any other mode value keeps the plain layout.
    ''' </summary>
    Public Enum C4S_MODE As Byte
        CELLO = &H0
        REGULO = &H1
    End Enum

    ''' <summary>
    ''' Expansion codes read by ExpansionOption, BuildChannel1ComboBox and GetChannel1AnalogCfg.
    ''' CR4, SDI12, GS4_TRANS and GS8 have no case in any of them, so they get the no-expansion
    ''' register defaults, a channel 1 list holding only "Unused", and ChanCfg.Unused.
    ''' </summary>
    Public Enum C4S_EXP As Byte
        NONE = &H0
        UNIV8CH = &H1
        DUALENC = &H2
        TDCR3 = &H3
        REGULO = &H4
        PUMPCON = &H5
        GS4 = &H6
        GS4_HIRES = &H7
        GS4_DUALENC = &H8
        MSFM25 = &H9
        CELLOIS = &HA
        CELLOIS_UNIV8CH = &HB
        CELLOIS_DUALENC = &HC
        RS485_MODBUS = &HD
        DR3 = &HE
        DR3_VAM = &HF
        CP = &H10
        HART = &H11
        CR4 = &H12
        SDI12 = &H13
        GS4_TRANS = &H14
        GS8 = &H15
    End Enum

    ''' <summary>
    ''' These values are numerically equal to the numbers ExpansionOption stores in its mapping
    ''' array: 0, 1 to 3, 4 and 5, 6, and &amp;HFF, which is the default for every channel before an
    ''' expansion case changes it.
    ''' </summary>
    Public Enum MapHW As Byte
        GPI = &H0
        TDCR1 = &H1
        TDCR2 = &H2
        TDCR3 = &H3
        ENC1 = &H4
        ENC2 = &H5
        MODBUS = &H6
        HART = &H7
        NONE = &HFF
    End Enum

    ''' <summary>
    ''' Unused and Disabled share 0, so GetRawDataType's Unused case also catches Disabled.
    ''' Voltage_HiRes (135) and Summary_HiRes (141) are 128 plus 7 and plus 13, so the &amp;H8F mask
    ''' in C4_MemoryAnnotation keeps them apart from Frequency and Summary_LoRes.
    ''' </summary>
    Friend Enum ChType As Integer
        Unused = 0
        Disabled = 0
        Event_LoRes = 1
        State_Alarm = 2
        State = 3
        Index_Only = 4
        Count = 5
        Transient = 6
        Frequency = 7
        Voltage_HiRes = 135
        CSO_Echo = 8
        Voltage_LoRes = 9
        GSM_Cells = 10
        Shaft_Encoder = 11
        Summary_LoRes = 13
        Summary_HiRes = 141
        Debug_Log = 14
        Event_HiRes = 15
    End Enum

    ''' <summary>
    ''' Each value is an index into ChanCfgText, so the order of that array has to follow these
    ''' numbers; BuildChannel1ComboBox adds its items through that lookup.
    ''' </summary>
    Friend Enum ChanCfg
        Unused = 0
        GPI = 1
        Analogue_Pressure = 2
        GPI_Analogue_Pressure = 3
        CP = 4
        Digital = 5
    End Enum

    ''' <summary>
    ''' A numeric hardware code paired with its display text; the HWCFG_* tables below are arrays of
    ''' these, and their codes are not consecutive, so an entry's position differs from its Value.
    ''' </summary>
    Public Structure Device
        Public Value As Short
        Public Name As String
        Friend Sub New(ByVal v As Short, ByRef n As String)
            Value = v
            Name = n
        End Sub
    End Structure

    '#################################################################################
    '# RETRIEVAL OF FEATURES FROM LOGGER
    '#################################################################################

    <Serializable()> Friend Structure Features_C4
        ''' <summary>
        ''' Set True only when a 't' entry in the version table matches the logger type, and cleared
        ''' again by a later 'e' entry; C4_KeepAwake queues its extra polling only when this is
        ''' True.
        ''' </summary>
        Public IsValid As Boolean
        ''' <summary>
        ''' Three 32-bit masks taken from the hex digits after a 'c' entry, with Code1 from the
        ''' rightmost eight digits. Each flag property below masks one bit and lets VB convert the
        ''' result to Boolean, so any nonzero result is True; for example Code1 = &amp;H9 makes
        ''' ThresholdRecording and EnhancedProtocol True and every other Code1 flag False.
        ''' </summary>
        Public Code1 As UInteger
        Public Code2 As UInteger
        Public Code3 As UInteger
        ''' <summary>
        ''' Type is the first character of the version text and Version its next three characters
        ''' read as a number, so a reply starting "X412" gives 'X' and 412; C4_DumpLoggerHeader
        ''' later prints the version as 4.12.
        ''' </summary>
        Public [Type] As Char
        Public Version As Short
        ''' <summary>
        ''' Starts as Version rounded down to a hundred, then is raised or lowered by 'v' entries in
        ''' C4_GetFeatures.
        ''' </summary>
        Public HighestVersion As Short
        ''' <summary>
        ''' Holds "Device " plus the type character until an 'n' entry supplies a name; the six Is*
        ''' flags below are set by comparing this name with the S_* strings.
        ''' </summary>
        Public Name As String
        Public MemorySize As Short
        Public IsCello As Boolean
        Public IsMetrolog As Boolean
        Public IsModulo As Boolean
        Public IsNewlog As Boolean
        Public IsRegulo As Boolean
        Public IsUtilog As Boolean

        ''' <summary>
        ''' True when either IsModulo or IsRegulo is set; GetProfileMemoryAlloc and C4_DumpMemory
        ''' use it to take the pressure-control table into account.
        ''' </summary>
        Public ReadOnly Property PressureControl As Boolean
            Get
                Return IsModulo Or IsRegulo
            End Get
        End Property

        Public ReadOnly Property ThresholdRecording As Boolean
            Get
                Return Code1 And &H1
            End Get
        End Property

        Public ReadOnly Property _1SecTimeRes As Boolean
            Get
                Return Code1 And &H2
            End Get
        End Property

        Public ReadOnly Property RotatingStore As Boolean
            Get
                Return Code1 And &H4
            End Get
        End Property

        Public ReadOnly Property EnhancedProtocol As Boolean
            Get
                Return Code1 And &H8
            End Get
        End Property

        Public ReadOnly Property PartialDataRead As Boolean
            Get
                Return Code1 And &H10
            End Get
        End Property

        Public ReadOnly Property PresetStart As Boolean
            Get
                Return Code1 And &H20
            End Get
        End Property

        ' CODE BIT  6 - Seconds time base is NOT available
        Public ReadOnly Property NoSecsTimebase As Boolean
            Get
                Return Code1 And &H40
            End Get
        End Property

        ' CODE BIT  7 - Hours time base is NOT available
        Public ReadOnly Property NoHoursTimebase As Boolean
            Get
                Return Code1 And &H80
            End Get
        End Property

        ' CODE BIT  8 - Flowlog record divider is editable
        Public ReadOnly Property FlowlogEventDividerEditable As Boolean
            Get
                Return Code1 And &H100
            End Get
        End Property

        ' CODE BIT  9 - Clock can be edited while logging
        Public ReadOnly Property ClockEditableWhileLogging As Boolean
            Get
                Return Code1 And &H200
            End Get
        End Property

        Public ReadOnly Property ExtendedMemory As Boolean
            Get
                Return Code1 And &H400
            End Get
        End Property

        ' CODE BIT 11 - Logger has basic set of alarms
        Public ReadOnly Property BasicAlarms As Boolean
            Get
                Return Code1 And &H800
            End Get
        End Property

        Public ReadOnly Property IndexRegisters As Boolean
            Get
                Return Code1 And &H1000
            End Get
        End Property

        ' CODE BIT 13 - 'H' command sends max/mins header
        Public ReadOnly Property MaxMinHeaders As Boolean
            Get
                Return Code1 And &H2000
            End Get
        End Property

        ' CODE BIT 14 - Logger dials out-of-hours in one sequence
        Public ReadOnly Property SingleSequenceDialout As Boolean
            Get
                Return Code1 And &H4000
            End Get
        End Property

        ''' <summary>
        ''' GetProfileMemoryAlloc fills profile entries 0 to 7 only when this bit is set.
        ''' </summary>
        Public ReadOnly Property ProfileAlarms As Boolean
            Get
                Return Code1 And &H8000
            End Get
        End Property

        ''' <summary>
        ''' C4_RaiseCommsRate does nothing unless this bit is set; _38400Comms and _115200Comms then
        ''' cap how far the rate may be raised.
        ''' </summary>
        Public ReadOnly Property _9600Comms As Boolean
            Get
                Return Code1 And &H10000
            End Get
        End Property

        Public ReadOnly Property ClockAdjustable As Boolean
            Get
                Return Code1 And &H20000
            End Get
        End Property

        ''' <summary>
        ''' Selects the end of the first C4_Memory dump range (2895 or 815), enables the
        ''' modem-related annotation rows and the Save0298 restore after StartLogging, and, together
        ''' with ErrorLogCategories, category collection for the modem log.
        ''' </summary>
        Public ReadOnly Property GSMModem As Boolean
            Get
                Return Code1 And &H40000
            End Get
        End Property

        Public ReadOnly Property GPRS As Boolean
            Get
                Return Code1 And &H80000
            End Get
        End Property

        Public ReadOnly Property HiddenChannels As Boolean
            Get
                Return Code1 And &H100000
            End Get
        End Property

        ''' <summary>
        ''' C4_MemoryAnnotation shows the always-on settings row and the two CLI match rows only
        ''' when this is set.
        ''' </summary>
        Public ReadOnly Property ModemAlwaysOn As Boolean
            Get
                Return Code1 And &H200000
            End Get
        End Property

        Public ReadOnly Property _38400Comms As Boolean
            Get
                Return Code1 And &H400000
            End Get
        End Property

        Public ReadOnly Property HoursCommsInterval As Boolean
            Get
                Return Code1 And &H800000
            End Get
        End Property

        Public ReadOnly Property _30MinsCommsInterval As Boolean
            Get
                Return Code1 And &H1000000
            End Get
        End Property

        Public ReadOnly Property _5MinsCommsInterval As Boolean
            Get
                Return Code1 And &H2000000
            End Get
        End Property

        ''' <summary>
        ''' Gates the second APN rows of the memory annotation, on top of the gprs test made there.
        ''' </summary>
        Public ReadOnly Property GPRSAPN2 As Boolean
            Get
                Return Code1 And &H4000000
            End Get
        End Property

        ''' <summary>
        ''' Gates the pressure-control message rows #2 to #5 in the memory annotation.
        ''' </summary>
        Public ReadOnly Property _5PagerSMSNums As Boolean
            Get
                Return Code1 And &H8000000
            End Get
        End Property

        Public ReadOnly Property SubDailyIndexMsgSend As Boolean
            Get
                Return Code1 And &H10000000
            End Get
        End Property

        ''' <summary>
        ''' Without this bit C4_DumpLoggerHeader prints "n/a" for firmware size and digest, even
        ''' when strings for them are passed.
        ''' </summary>
        Public ReadOnly Property FWSizeAndDigest As Boolean
            Get
                Return Code1 And &H20000000
            End Get
        End Property

        Public ReadOnly Property _1MinCommsInterval As Boolean
            Get
                Return Code1 And &H40000000
            End Get
        End Property

        Public ReadOnly Property InactivityConfidMsg As Boolean
            Get
                Return Code1 And &H80000000
            End Get
        End Property

        '#################################################################################

        Public ReadOnly Property SolitaryDataMsg As Boolean
            Get
                Return Code2 And &H1
            End Get
        End Property

        ''' <summary>
        ''' Combined with GSMModem in C4_CollectModemLog to decide whether category bytes are
        ''' gathered alongside the modem log.
        ''' </summary>
        Public ReadOnly Property ErrorLogCategories As Boolean
            Get
                Return Code2 And &H2
            End Get
        End Property

        ''' <summary>
        ''' One of three flags that make C4_DumpMemory add the memory bank 1 dump.
        ''' </summary>
        Public ReadOnly Property LastGSMNonRegister As Boolean
            Get
                Return Code2 And &H4
            End Get
        End Property

        Public ReadOnly Property Display As Boolean
            Get
                Return Code2 And &H8
            End Get
        End Property

        Public ReadOnly Property ThresholdProfileAlarms As Boolean
            Get
                Return Code2 And &H10
            End Get
        End Property

        ''' <summary>
        ''' When set, C4_QuitCommsSession queues a two-byte Quit command, which C4_TxBuildNextPacket
        ''' sends through its Input path instead of the plain no-reply quit.
        ''' </summary>
        Public ReadOnly Property QuickQuit As Boolean
            Get
                Return Code2 And &H20
            End Get
        End Property

        ''' <summary>
        ''' Together with FullHardwareOptions, decides whether the region starting at 8192 is
        ''' included in the memory dump.
        ''' </summary>
        Public ReadOnly Property WITS As Boolean
            Get
                Return Code2 And &H40
            End Get
        End Property

        Public ReadOnly Property Password As Boolean
            Get
                Return Code2 And &H80
            End Get
        End Property

        Public ReadOnly Property SummaryAlarms As Boolean
            Get
                Return Code2 And &H100
            End Get
        End Property

        Public ReadOnly Property DST As Boolean
            Get
                Return Code2 And &H200
            End Get
        End Property

        ''' <summary>
        ''' Makes GetProfileMemoryAlloc read the eight 16-byte advanced alarm descriptors from 2432
        ''' and lets their start addresses bound the profile alarm sizes.
        ''' </summary>
        Public ReadOnly Property AdvancedAlarms As Boolean
            Get
                Return Code2 And &H400
            End Get
        End Property

        Public ReadOnly Property GPRSPressureControlAlarms As Boolean
            Get
                Return Code2 And &H800
            End Get
        End Property

        Public ReadOnly Property ClockedOutput1 As Boolean
            Get
                Return Code2 And &H1000
            End Get
        End Property

        Public ReadOnly Property APNandIPmodes As Boolean
            Get
                Return Code2 And &H2000
            End Get
        End Property

        ''' <summary>
        ''' Changes how the memory annotation reads bits 4 to 6 of the MAO byte, and lets any of
        ''' those bits count as "enabled".
        ''' </summary>
        Public ReadOnly Property ExtendedMAO As Boolean
            Get
                Return Code2 And &H4000
            End Get
        End Property

        ''' <summary>
        ''' Makes the memory dump include the HWCFG block: 32 bytes, or 128 when FullHardwareOptions
        ''' is also set.
        ''' </summary>
        Public ReadOnly Property BasicHardwareOptions As Boolean
            Get
                Return Code2 And &H8000
            End Get
        End Property

        Public ReadOnly Property SnapshotIndex As Boolean
            Get
                Return Code2 And &H10000
            End Get
        End Property

        Public ReadOnly Property ClockedOutput2 As Boolean
            Get
                Return Code2 And &H20000
            End Get
        End Property

        ''' <summary>
        ''' Widens several dump ranges, adds the HWMAP, cell data and bank 2 dumps, and makes
        ''' C4_DisableShaftEncoder and C4_EnableShaftEncoder do nothing.
        ''' </summary>
        Public ReadOnly Property FullHardwareOptions As Boolean
            Get
                Return Code2 And &H40000
            End Get
        End Property

        ''' <summary>
        ''' Without this bit C4_RaiseCommsRate never requests more than 38400 baud.
        ''' </summary>
        Public ReadOnly Property _115200Comms As Boolean
            Get
                Return Code2 And &H80000
            End Get
        End Property

        ''' <summary>
        ''' Passed as the valid argument of C4_CollectLog, so without it the system log comes back
        ''' empty; it also moves the bank 1 dump start down to 64512.
        ''' </summary>
        Public ReadOnly Property SystemLog As Boolean
            Get
                Return Code2 And &H100000
            End Get
        End Property

        ''' <summary>
        ''' Passed as the valid argument of C4_CollectLog, so without it the movement log comes back
        ''' empty.
        ''' </summary>
        Public ReadOnly Property MovementLog As Boolean
            Get
                Return Code2 And &H200000
            End Get
        End Property

        Public ReadOnly Property HibernationExit As Boolean
            Get
                Return Code2 And &H400000
            End Get
        End Property

        Public ReadOnly Property AdvancedControl As Boolean
            Get
                Return Code2 And &H800000
            End Get
        End Property

        Public ReadOnly Property SecondarySMS As Boolean
            Get
                Return Code2 And &H1000000
            End Get
        End Property

        Public ReadOnly Property LicenceKey As Boolean
            Get
                Return Code2 And &H2000000
            End Get
        End Property

        Public ReadOnly Property UTP As Boolean
            Get
                Return Code2 And &H4000000
            End Get
        End Property

        Public ReadOnly Property RelativeTransientThresholds As Boolean
            Get
                Return Code2 And &H8000000
            End Get
        End Property

        Public ReadOnly Property AntennaControl As Boolean
            Get
                Return Code2 And &H10000000
            End Get
        End Property

        Public ReadOnly Property SIM_ICCID As Boolean
            Get
                Return Code2 And &H20000000
            End Get
        End Property

        Public ReadOnly Property TCPUDPPressureControlAlarms As Boolean
            Get
                Return Code2 And &H40000000
            End Get
        End Property

        Public ReadOnly Property DivertAlarmsAndClockedOutputs As Boolean
            Get
                Return Code2 And &H80000000
            End Get
        End Property

        ''' <summary>
        ''' Passed as the valid argument of C4_CollectLog for the sensor log, and moves the bank 2
        ''' dump start down to 64256.
        ''' </summary>
        Public ReadOnly Property SensorLog As Boolean
            Get
                Return Code3 And &H1
            End Get
        End Property

        Public ReadOnly Property ScheduledSwitchDailyProfile As Boolean
            Get
                Return Code3 And &H2
            End Get
        End Property

        Public ReadOnly Property LPPControlAllChannels As Boolean
            Get
                Return Code3 And &H4
            End Get
        End Property

        Public ReadOnly Property LongWaterValveTime As Boolean
            Get
                Return Code3 And &H8
            End Get
        End Property

        Public ReadOnly Property Averaging_Ch0 As Boolean
            Get
                Return Code3 And &H10
            End Get
        End Property

        Public ReadOnly Property Averaging_AllChans As Boolean
            Get
                Return Code3 And &H20
            End Get
        End Property

        Public ReadOnly Property RS485_Bus1_Parity As Boolean
            Get
                Return Code3 And &H40
            End Get
        End Property

        Public ReadOnly Property Satellite As Boolean
            Get
                Return Code3 And &H80
            End Get
        End Property

        Public ReadOnly Property MODBUS_Signed As Boolean
            Get
                Return Code3 And &H100
            End Get
        End Property

    End Structure

    ''' <summary>
    ''' Global feature set written in place by C4_GetFeatures when the reply to the C4_FirstPacket
    ''' event is handled; until then every flag reads False, and each later first-packet reply
    ''' overwrites it.
    ''' </summary>
    Friend CurrentFeatures_C4 As New Features_C4
    ''' <summary>
    ''' Thresholds for 'v' entries in C4_GetFeatures: once HighestVersion has reached 430 (IsNewlog
    ''' or IsCello) or 244 (IsRegulo), a later 'v' entry below that threshold pulls HighestVersion
    ''' back down to the entry's version.
    ''' </summary>
    Friend Const CELLONEWHWVERSION As Integer = 430
    Friend Const REGULONEWHWVERSION As Integer = 244

    ''' <summary>
    ''' Reads the version table in My.Resources.LOGRVERS as an indented tree. Each non-space
    ''' character starts an entry, and its column within the line is its depth. An entry that fails
    ''' its test (type, major digit or version) marks the branch invalid, so deeper entries are
    ''' skipped until one appears at the same column. An entry shallower than the current depth ends
    ''' the parse. Entries that pass set fields of feat, which is reset first, and later 'c' or 'n'
    ''' entries on the accepted path overwrite earlier ones.
    ''' </summary>
    Friend Sub C4_GetFeatures(ByVal versioncode As String, ByRef feat As Features_C4)
        Dim vs As String
        Dim src As Short
        Dim offset As Short   ' the number of characters read
        Dim numstart As Short
        Dim invalid As Boolean = False
        Dim rangestart As Short
        Dim ch As Char
        Dim codes As String

        vs = My.Resources.LOGRVERS
        ' src, offset and rangestart all start at 0, so on the first line the column offset - src
        ' counts from 1.
        src = 0
        feat.IsValid = False
        feat.Code1 = 0
        feat.Code2 = 0
        feat.Code3 = 0
        ' Left and Mid return strings that VB converts implicitly: the first character goes to
        ' Type and characters 2 to 4 to the Short Version, so a non-numeric version field makes
        ' this assignment throw.
        feat.Type = Left(versioncode, 1)
        feat.Version = Mid(versioncode, 2, 3)
        feat.Name = "Device " & feat.Type
        ' Integer division keeps only the hundreds, so Version 412 gives HighestVersion 400 before
        ' any 'v' entry is seen.
        feat.HighestVersion = 100 * (feat.Version \ 100)

        ' Spaces match neither case below and are skipped; only control characters and printable
        ' characters do any work.
        Do
            offset = offset + 1
            ch = Mid(vs, offset, 1)
            Select Case ch
                ' A control character marks a new line, and src records its position so that
                ' offset - src is the column of the characters that follow. Past the end Mid
                ' returns an empty string, which also compares below a space; this, or a shallower
                ' entry, ends the loop.
                Case Is < " "
                    src = offset
                    If offset > Len(vs) Then
                        Exit Do
                    End If
                Case Is > " "
                    ' While invalid, entries deeper than rangestart (the failed entry's column)
                    ' are skipped, including the rest of the failed entry's own line. An entry at
                    ' the same column is processed as a sibling and clears invalid.
                    If Not (invalid And offset - src > rangestart) Then
                        ' An entry shallower than the current depth means the accepted branch is
                        ' finished, so parsing stops there even if later lines would match.
                        If offset - src < rangestart Then
                            Exit Do
                        End If
                        ' Each processed entry sets the depth to its own column, so tokens further
                        ' along the same line count as nested under the first one.
                        rangestart = offset - src
                        invalid = False
                        Select Case ch
                            ' 'c' is followed by hex digits up to a comma or line end, with spaces
                            ' allowed. After the spaces are removed, the rightmost eight digits go
                            ' to Code1, the eight before them to Code2 and any eight before those
                            ' to Code3; for example "1 00000004" gives Code2 = 1 and Code1 = 4.
                            ' Masks that no digits reach keep their earlier values.
                            Case "c"c
                                numstart = offset
                                Do
                                    numstart = numstart + 1
                                    ch = Mid(vs, numstart, 1)
                                Loop Until ch = "," Or ch < " "
                                codes = Mid(vs, offset + 1, numstart - (offset + 1)).Replace(" ", "")
                                feat.Code1 = Convert.ToUInt32(Right(codes, 8), 16)
                                If codes.Length > 8 Then
                                    codes = Left(codes, codes.Length - 8)
                                    feat.Code2 = Convert.ToUInt32(Right(codes, 8), 16)
                                    If codes.Length > 8 Then
                                        codes = Left(codes, codes.Length - 8)
                                        feat.Code3 = Convert.ToUInt32(Right(codes, 8), 16)
                                    End If
                                End If
                                ' offset is left on the terminating comma or control character,
                                ' which the next pass of the loop steps over.
                                offset = numstart
                            ' 'e' clears IsValid and skips the character that follows it.
                            Case "e"c
                                feat.IsValid = False
                                offset = offset + 1
                            ' 't' compares the next character with the logger type: a match sets
                            ' IsValid and a mismatch makes this branch invalid. Either way the
                            ' type character and the one after it are skipped.
                            Case "t"c
                                If Mid(vs, offset + 1, 1) = feat.Type Then
                                    feat.IsValid = True
                                Else
                                    invalid = True
                                End If
                                offset = offset + 2
                            ' 'm' compares its next character with the first digit of the version,
                            ' so an entry "m4" passes for version 412.
                            Case "m"c
                                If Mid(vs, offset + 1, 1) <> Mid(versioncode, 2, 1) Then
                                    invalid = True
                                End If
                                offset = offset + 2
                            ' 'n' takes the rest of the line, up to the next control character, as
                            ' the logger name.
                            Case "n"c
                                numstart = offset + 1
                                Do
                                    offset = offset + 1
                                Loop Until Mid(vs, offset, 1) < " "

                                ' Read name and derive constants
                                feat.Name = Mid(vs, numstart, offset - numstart)
                                feat.IsCello = (feat.Name = S_CELLO)
                                feat.IsMetrolog = (feat.Name = S_METROLOG)
                                feat.IsModulo = (feat.Name = S_MODULO)
                                feat.IsNewlog = (feat.Name = S_NEWLOG)
                                feat.IsRegulo = (feat.Name = S_REGULO)
                                feat.IsUtilog = (feat.Name = S_UTILOG)
                            ' 'v' reads the next three characters as a version and raises
                            ' HighestVersion when larger: with Version 432, "v410" then "v425"
                            ' take it from 400 to 410 and then 425. The two ElseIf tests can
                            ' instead lower it at a hardware threshold. An entry above the
                            ' logger's own Version marks the branch invalid, so settings nested
                            ' under it apply only to firmware at or above that version. The three
                            ' digits and the character after them are skipped.
                            Case "v"c
                                Dim version As Short
                                version = CShort(Mid(vs, offset + 1, 3))
                                If version > feat.HighestVersion Then
                                    feat.HighestVersion = version
                                ElseIf (feat.IsNewlog Or feat.IsCello) And feat.HighestVersion >= CELLONEWHWVERSION And version < CELLONEWHWVERSION Then
                                    feat.HighestVersion = version
                                ElseIf feat.IsRegulo And feat.HighestVersion >= REGULONEWHWVERSION And version < REGULONEWHWVERSION Then
                                    feat.HighestVersion = version
                                End If
                                If version > feat.Version Then
                                    invalid = True
                                End If
                                offset = offset + 4
                        End Select
                    End If
            End Select
        Loop
    End Sub

    ''' <summary>
    ''' Queues a memory read as {Read, address high byte, address low byte, count}; address
    ''' &amp;H0123 with count 7 gives {68, 1, &amp;H23, 7}. count ends up in a Byte, so it must lie
    ''' between 0 and 255, and the reply is later copied to the address held in these bytes.
    ''' </summary>
    Friend Sub C4_CQAddRead(ByVal startaddress As UInt16, ByVal count As Short, ByVal handler As EventHandlerTypes.CommsEvent, ByVal priority As Short)
        Dim cmd As Byte()
        cmd = {CByte(C4_Cmd.Read), (startaddress >> 8), (startaddress And &HFF), count}
        CommsQueue_AddCommand(cmd, handler, priority)
    End Sub

    ''' <summary>
    ''' Queues only the address and length with the WriteFromMem pseudo-command.
    ''' C4_TxBuildNextPacket copies the data bytes from the memory image when it builds the packet,
    ''' so the logger receives the image as it is at that moment, not at queue time.
    ''' </summary>
    Friend Sub C4_CQAddWrite(ByVal startaddress As UInt16, ByVal count As Short, ByVal handler As EventHandlerTypes.CommsEvent, ByVal priority As Short)
        Dim cmd As Byte()
        cmd = {CByte(C4_Cmd.WriteFromMem), (startaddress >> 8), (startaddress And &HFF), count}
        CommsQueue_AddCommand(cmd, handler, priority)
    End Sub

    ''' <summary>
    ''' Same layout as C4_CQAddRead but with ReadIOMem, which C4_TxBuildNextPacket sends as a normal
    ''' Read while flagging the reply for C4_IOMemory.
    ''' </summary>
    Friend Sub C4_CQAddIORead(ByVal startaddress As UInt16, ByVal count As Short, ByVal handler As EventHandlerTypes.CommsEvent, ByVal priority As Short)
        Dim cmd As Byte()
        cmd = {CByte(C4_Cmd.ReadIOMem), (startaddress >> 8), (startaddress And &HFF), count}
        CommsQueue_AddCommand(cmd, handler, priority)
    End Sub

    ''' <summary>
    ''' The data comes from C4_IOMemory and, as with C4_CQAddWrite, is copied when the packet is
    ''' built.
    ''' </summary>
    Friend Sub C4_CQAddIOWrite(ByVal startaddress As UInt16, ByVal count As Short, ByVal handler As EventHandlerTypes.CommsEvent, ByVal priority As Short)
        Dim cmd As Byte()
        cmd = {CByte(C4_Cmd.WriteIOMem), (startaddress >> 8), (startaddress And &HFF), count}
        CommsQueue_AddCommand(cmd, handler, priority)
    End Sub

    ''' <summary>
    ''' With QuickQuit the command is {Quit, Quit}; C4_TxBuildNextPacket sends such a pair through
    ''' its Input path rather than the no-reply quit path.
    ''' </summary>
    Friend Sub C4_QuitCommsSession(ByVal handler As EventHandlerTypes.CommsEvent, ByVal priority As Short)
        Dim cmd As Byte()
        cmd = CType(IIf(CurrentFeatures_C4.QuickQuit, {CByte(C4_Cmd.Quit), CByte(C4_Cmd.Quit)}, {CByte(C4_Cmd.Quit)}), Byte())
        CommsQueue_AddCommand(cmd, handler, priority)
    End Sub

    ''' <summary>
    ''' Commands with a letter comment are sent as those codes. ReadIOMem to WriteFromMem and
    ''' SetShaftEncoder are host-side pseudo-commands that C4_TxBuildNextPacket rewrites into Read
    ''' or Write packets; ReadI2C and WriteI2C get an Input prefix instead.
    ''' </summary>
    Friend Enum C4_Cmd As Byte
        None = 0

        ReadData = 66   ' B

        Read = 68   ' D - Read memory

        Firmware = 70   ' F - Requests firmware ids

        Modem = 71   ' G

        Input = 73   ' I

        SetRate = 74   ' J - Sets the baudrate

        SetShaftEncoder = 7

        Write = 77   ' M - Write bytes to memory

        StartStop = 79   ' O - Start-stop logging

        ReadNotepad = 80   ' P - Read notepad

        Quit = 81   ' Q - Quit

        SetBank = 82   ' R - Sets the memory bank

        Version = 86   ' V - Version

        WriteNotepad = 87   ' W - Write notepad line

        LicenceKey = 110   ' n - Licence key

        SetPassword = 90   ' Z - Set password

        SubmitPassword = 122   ' z

        ReadIOMem = 1
        WriteIOMem = 2
        ReadI2C = 3
        WriteI2C = 4
        WriteFromNWL = 5
        WriteFromMem = 6

    End Enum

    ''' <summary>
    ''' Frames a queued command in TxBuffer as [length][C4_ChainID][command bytes][checksum], where
    ''' the length byte counts every byte after itself. Pseudo-commands are rewritten first, and the
    ''' connection mode, timeouts and C4_ReadingIO are set so the receive handler knows where the
    ''' reply belongs. The packet is then sent either with or without waiting for a reply.
    ''' </summary>
    Friend Sub C4_TxBuildNextPacket(ByRef command() As Byte)
        Dim cmd As C4_Cmd
        ' cmd keeps the original opcode even after the I2C prefixing below, so the later Select
        ' Case and send-path tests see ReadI2C or WriteI2C, not Input.
        cmd = command(0)

        ' After the Concat the array starts {Input, ReadI2C, ...}, and the next line overwrites
        ' the second element too, giving {Input, Input} followed by the remaining original bytes.
        If cmd = C4_Cmd.ReadI2C Or cmd = C4_Cmd.WriteI2C Then
            ' Prefix packet with 'I'
            command = {CByte(C4_Cmd.Input)}.Concat(command).ToArray
            command(1) = C4_Cmd.Input
        End If
        ' Three framing bytes are added: length, chain ID and checksum. A 4-byte read command
        ' therefore makes a 7-byte packet whose length byte is 6.
        TxPacketLength = command.Length + 3
        Buffer.BlockCopy(command, 0, TxBuffer, 2, command.Length)
        ' Cleared for every packet, so only a ReadIOMem reply is steered into C4_IOMemory.
        C4_ReadingIO = False

        Select Case cmd

            ' Becomes a one-byte memory write to address &H0060: the cached byte keeps its low
            ' seven bits and command(1) is ORed in, so {SetShaftEncoder, 0} clears bit 7.
            ' C4_Memory itself is not changed, which lets C4_EnableShaftEncoder restore the old
            ' value by writing the cached byte back.
            Case C4_Cmd.SetShaftEncoder
                TxPacketLength = 7
                TxBuffer(2) = C4_Cmd.Write
                TxBuffer(3) = &H0
                TxBuffer(4) = &H60
                TxBuffer(5) = (C4_Memory(&H60) And &H7F) Or command(1)

            ' All three become a plain Write packet of datalength + 6 bytes:
            ' [length][chain][Write][address high][address low][data][checksum]. The data is
            ' copied in now from the source chosen below. Unlike a read, there is no count byte.
            Case C4_Cmd.WriteIOMem, C4_Cmd.WriteFromNWL, C4_Cmd.WriteFromMem
                Dim datalength As Short
                datalength = command(3)
                TxPacketLength = datalength + 6
                TxBuffer(2) = C4_Cmd.Write
                TxBuffer(3) = command(1)
                TxBuffer(4) = command(2)
                Dim address As UInt16
                address = TxBuffer(3) * 256 + TxBuffer(4)

                Select Case cmd
                    Case C4_Cmd.WriteFromMem
                        ' C4_Memory holds bank &H80 (DEFAULTMEMORYBANK) and the upper half of bank
                        ' 0; every other address comes from the flat C4_ExtendedMemory index 65536
                        ' * bank + address. OrElse binds looser than And, so bank 0 below &H8000
                        ' also goes to the extended array. For example bank 2, address &HFD00
                        ' reads from flat index 131072 + 64768.
                        If C4_MemoryBank = DEFAULTMEMORYBANK OrElse C4_MemoryBank = 0 And address >= MEMORYBANK0PARTITION Then
                            Buffer.BlockCopy(C4_Memory, address, TxBuffer, 5, datalength)
                        Else
                            Buffer.BlockCopy(C4_ExtendedMemory, 65536 * C4_MemoryBank + address, TxBuffer, 5, datalength)
                        End If

                    Case C4_Cmd.WriteIOMem
                        Buffer.BlockCopy(C4_IOMemory, address, TxBuffer, 5, datalength)

                    Case C4_Cmd.WriteFromNWL
                        If Form1a.LoadNWLFileObj IsNot Nothing Then Buffer.BlockCopy(Form1a.LoadNWLFileObj.DataMemory, address, TxBuffer, 5, datalength)
                End Select

            ' Sent as a normal Read; C4_ReadingIO tells C4_SerialPort1_DataReceived to store the
            ' reply in C4_IOMemory instead of the main image.
            Case C4_Cmd.ReadIOMem
                TxBuffer(2) = C4_Cmd.Read
                C4_ReadingIO = True
        End Select
        TxBuffer(0) = TxPacketLength - 1
        TxBuffer(1) = C4_ChainID

        ' Add checksum
        TxBuffer(TxPacketLength - 1) = CalculateChecksum(TxBuffer, TxPacketLength - 1) And &HFF

        ' NewConnectedMode reports read or write activity, in its critical form while
        ' CriticalComms is positive; commands in neither list, such as Quit, Firmware or SetBank,
        ' leave it unchanged.
        If LoggerAttached Then
            Select Case cmd
                Case C4_Cmd.ReadIOMem, C4_Cmd.ReadI2C, C4_Cmd.ReadData, C4_Cmd.Read, C4_Cmd.Input, C4_Cmd.ReadNotepad, C4_Cmd.Version
                    NewConnectedMode = CType(IIf(CriticalComms > 0, ConnectedMode.CriticalReading, ConnectedMode.Reading), ConnectedMode)
                Case C4_Cmd.WriteIOMem, C4_Cmd.WriteI2C, C4_Cmd.WriteFromNWL, C4_Cmd.WriteFromMem, C4_Cmd.SetShaftEncoder, C4_Cmd.Write, C4_Cmd.StartStop, C4_Cmd.WriteNotepad, C4_Cmd.SetPassword
                    NewConnectedMode = CType(IIf(CriticalComms > 0, ConnectedMode.CriticalWriting, ConnectedMode.Writing), ConnectedMode)
            End Select
        End If

        ' Input commands and a QuickQuit pair are not sent as built. The command is re-queued with
        ' the same received event at priority 4, the state moves to Input1, and a bare 4-byte Quit
        ' packet [3][chain][Quit][checksum] is written in its place.
        If cmd = C4_Cmd.Input Or (cmd = C4_Cmd.Quit AndAlso command.Length = 2 AndAlso command(1) = C4_Cmd.Quit) Then
            CommsQueue_AddCommand(command, CurrentPacketReceivedEvent, 4)
            ' IIf returns Object, and the integer division gives 3 ticks for IsModulo and 2
            ' otherwise, using the same 200-per-tick conversion as C4_SetPacketTimeout.
            WaitForTicks = IIf(CurrentFeatures_C4.IsModulo, 600, 400) \ 200
            CurrentCommsState = CommsState.Input1
            ' TxBuffer(1) still holds C4_ChainID from above, so only the length, command and
            ' checksum bytes are rewritten; the checksum covers the first three bytes.
            TxBuffer(0) = 3
            TxBuffer(2) = C4_Cmd.Quit
            TxBuffer(3) = CalculateChecksum(TxBuffer, 2 + 1) And &HFF
            LoggedSerialBufferWrite(TxBuffer, 0, 1 + 3)
            Thread.Sleep(50)

        ElseIf cmd = C4_Cmd.Quit Or cmd = C4_Cmd.Modem Then
            ' Send packet to logger without waiting for a reply
            LoggedSerialBufferWrite(TxBuffer, 0, TxPacketLength)
            ' Quit and Modem get no reply, so the received event is queued straight after the
            ' write, followed by a 50 ms pause.
            EventQueue_Add(CurrentPacketReceivedEvent)
            Thread.Sleep(50)

        Else
            ' RetryCount is reset only here, so resends through C4_SendCommand keep counting
            ' against the same packet.
            RetryCount = 0
            C4_SendCommand()
        End If
    End Sub

    ' Start sending packet.  This needs to be a separate sub, as it serves multiple purposes beyond initial packet send
    Friend Sub C4_SendCommand()
        ' Delay next keep-awake command
        KeepAwakeTimer = C4_KeepAwakeInterval

        ' Prepare in-port for receiving data
        LoggedDiscardInBuffer()
        ' KeepAwakeTimer is reloaded on every send, resends included. Clearing these flags
        ' restarts C4_SerialPort1_DataReceived at the header stage, and a threshold of 1 makes the
        ' first DataReceived event fire on the length byte alone.
        C4_HeadReceived = False
        C4_PulseInput = False
        SerialPort1.ReceivedBytesThreshold = 1
        C4_SetPacketTimeout()
        CurrentCommsState = CommsState.NoReply

        LoggedSerialBufferWrite(TxBuffer, 0, TxPacketLength)
    End Sub

    ''' <summary>
    ''' C4_KeepAwakeInterval is reloaded into KeepAwakeTimer at each send, and C4_ResponseTimeout is
    ''' added to every serial packet timeout. C4_LingerTimeout (15) serves both as the gap limit in
    ''' WriteMemoryDiffs and as the mask that ends each 16-byte row in the hex dumps.
    ''' </summary>
    Friend Const C4_KeepAwakeInterval As Integer = 10
    Friend Const C4_ResponseTimeout As Integer = 5
    Friend Const C4_RxHeadLength As Short = 1
    Friend Const C4_LingerTimeout As Integer = 15
    Friend Const C4_LingerCRs As Integer = 4
    ''' <summary>
    ''' Reloaded into C4_InputTimer after each pulse byte; C4_MeterICTimeout is loaded instead when
    ''' a meter string begins.
    ''' </summary>
    Friend Const C4_PulseInputTimeout As Short = 110
    Friend Const C4_MeterICTimeout As Short = 2
    ''' <summary>
    ''' Extra ticks that C4_SetPacketTimeout adds for a firmware digest request and for a StartStop
    ''' packet whose first parameter is 1.
    ''' </summary>
    Friend Const C4_FWDigestTimeout As Short = 70
    Friend Const C4_StartTimeout As Short = 50
    Friend Const C4_WaitForBaudRateChange As Short = 50

    ''' <summary>
    ''' The serial timeout is the transmit time in milliseconds, 1000 * bytes / (baud / 10), divided
    ''' by 200, plus C4_ResponseTimeout. A 7-byte packet at 9600 baud takes about 7 ms, which gives
    ''' 0 + 5 = 5 ticks. Over WiFi fixed values are used instead.
    ''' </summary>
    Friend Sub C4_SetPacketTimeout()
        If WiFiEnabled Then
            WaitForTicks = 25
            WiFiTimeout = 5
        Else
            WaitForTicks = CLng(1000 * TxPacketLength / (SerialPort1.BaudRate / 10)) \ 200 + C4_ResponseTimeout
        End If
        ' TxBuffer(3) = 68 followed by Firmware selects the digest request, whose 16-byte reply
        ' the receive handler copies into FirmwareDigest; both timeouts are extended by the same
        ' tick counts.
        If TxBuffer(2) = C4_Cmd.Firmware And TxBuffer(3) = 68 And TxBuffer(4) = C4_Cmd.Firmware Then
            WaitForTicks = WaitForTicks + C4_FWDigestTimeout
            WiFiTimeout = WiFiTimeout + C4_FWDigestTimeout
        ElseIf TxBuffer(2) = C4_Cmd.StartStop And TxBuffer(3) = 1 Then
            WaitForTicks = WaitForTicks + C4_StartTimeout
            WiFiTimeout = WiFiTimeout + C4_StartTimeout
        End If
    End Sub

    ''' <summary>
    ''' Returns True while a packet is incomplete, has a zero length byte, fails its checksum, or
    ''' was handled in pulse-input mode. Returns False after a complete reply has been dispatched
    ''' and its data stored. It relies on TxBuffer still holding the command that was sent.
    ''' </summary>
    Friend Function C4_SerialPort1_DataReceived() As Boolean
        ' In pulse-input mode bytes are read one at a time. The first is taken as the header and
        ' ignored; later ones are pulse marks, a carriage return, or the start of a meter string.
        If C4_PulseInput Then
            LoggedSerialBufferRead(RxBuffer, 0, 1)
            If Not C4_HeadReceived Then
                C4_HeadReceived = True
            Else
                Select Case RxBuffer(0)
                    ' Bytes 7 and 45 each count one pulse. The first pulse starts the timing
                    ' window. Once 5 s or more have passed, the count so far divided by the
                    ' elapsed seconds is published, negated if the closing byte is 45. The counter
                    ' then restarts, with the current pulse as the first of the new window; for
                    ' example 10 pulses counted over 5.0 s publish 2.0.
                    Case 7, 45
                        If C4_PulseInputCounter = 0 Then
                            C4_PulseInputStart = DateTime.Now
                        Else
                            Dim elapsed As TimeSpan = DateTime.Now - C4_PulseInputStart
                            If elapsed.TotalSeconds >= 5 Then
                                If RxBuffer(0) = 45 Then
                                    C4_PulseInputCounter = -C4_PulseInputCounter
                                End If
                                Form1a.CTabLiveInputValue(C4_IcmdChannel) = C4_PulseInputCounter / (elapsed.TotalMilliseconds / 1000)
                                EventQueue_Add(EventHandlerTypes.CommsEvent.C4_NewPulseInputValue)
                                C4_PulseInputCounter = 0
                                C4_PulseInputStart = DateTime.Now
                            End If
                        End If
                        ' Each pulse reloads C4_InputTimer, and bit 0 of OptionsList1 adds an
                        ' audible beep.
                        C4_PulseInputCounter = C4_PulseInputCounter + 1
                        C4_InputTimer = C4_PulseInputTimeout
                        If (Options.CurrentOptions.OptionsList1 And 1) > 0 Then
                            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                        End If
                    ' A carriage return zeroes C4_InputTimer.
                    Case 13
                        C4_InputTimer = 0
                    ' Any other byte stops serial receiving and switches to collecting a meter
                    ' string, with C4_MeterString emptied and the short C4_MeterICTimeout loaded.
                    Case Else
                        DisableSerialPortReceive()
                        C4_InputTimer = C4_MeterICTimeout
                        C4_MeterString = ""
                        CurrentCommsState = CommsState.InputMeterString
                End Select
            End If
            Return True
        End If

        ' Header stage: the first byte is the number of bytes that follow. A zero length leaves
        ' C4_HeadReceived False, so the next byte is read as a header again.
        If Not C4_HeadReceived Then
            ' Over WiFi nothing is read from the port here or below; RxBuffer is used as it stands
            ' and the packet is processed in this same call.
            If Not WiFiEnabled Then
                LoggedSerialBufferRead(RxBuffer, 0, 1)
            End If
            RxTailLength = RxBuffer(0)
            If RxTailLength > 0 Then
                C4_HeadReceived = True
                ' The reply timeout is recomputed from the tail length plus 600 ms: 131 tail bytes
                ' at 9600 baud give 1000 * 131 / 960 + 600 ≈ 736 ms, or 3 ticks. The receive
                ' threshold is raised so the next event fires only when the whole tail can be
                ' read.
                WaitForTicks = CLng(1000 * RxTailLength / (SerialPort1.BaudRate / 10) + 600) \ 200
                SerialPort1.ReceivedBytesThreshold = RxTailLength
            End If
            If Not WiFiEnabled Then
                Return True
            End If
        End If
        If Not WiFiEnabled Then
            ' If fewer than RxTailLength bytes are waiting, return and wait for the next event.
            ' The tail is stored from RxBuffer(1), so RxBuffer(0) keeps the length.
            If SerialBytesToRead() < RxTailLength Then
                Return True
            End If
            LoggedSerialBufferRead(RxBuffer, 1, RxTailLength)
        End If
        DisableSerialPortReceive()
        ' Length byte plus tail; the last byte is the checksum over everything before it.
        RxPacketLength = 1 + RxTailLength
        ' A failed checksum normally drops the packet by returning True. During a notepad read
        ' whose byte before the checksum is not a carriage return, the packet is instead replaced
        ' by a 4-byte one whose single data byte is 33, the character code of "!". The ReadNotepad
        ' branch below then treats it as the end of the notepad, and C4_CorruptNotepad is raised.
        If (CalculateChecksum(RxBuffer, RxPacketLength - 1) And &HFF) <> RxBuffer(RxPacketLength - 1) Then
            If TxBuffer(2) = C4_Cmd.ReadNotepad AndAlso RxBuffer(RxPacketLength - 2) <> 13 Then
                ' Treat a corrupt notepad line as the end of the notepad
                RxPacketLength = 4
                RxBuffer(0) = 3
                RxBuffer(2) = 33
                EventQueue_Add(EventHandlerTypes.CommsEvent.C4_CorruptNotepad)
                WaitForTicks = 2
                CurrentCommsState = CommsState.WaitForRxComplete
            Else
                Return True
            End If
        End If

        ' Event-specific work runs before the data copy further down, so handlers called here see
        ' C4_Memory as it was before this reply's data is stored.
        Select Case CurrentPacketReceivedEvent
            Case EventHandlerTypes.CommsEvent.C4_FirstPacket
                ' The four bytes from RxBuffer(2) are the type character and three version digits
                ' passed to C4_GetFeatures; a reply longer than 7 bytes with 80 at RxBuffer(6)
                ' sets C4_PasswordEnabled.
                C4_GetFeatures(System.Text.Encoding.Default.GetString(RxBuffer, 2, 4), CurrentFeatures_C4)
                If RxPacketLength > 7 AndAlso RxBuffer(6) = 80 Then
                    C4_PasswordEnabled = True
                End If
                ' These address globals are chosen from IsRegulo at each first-packet reply, so
                ' they hold 0 until the first one arrives.
                FINDEX = IIf(CurrentFeatures_C4.IsRegulo, 181, 152)
                CNTFLG = IIf(CurrentFeatures_C4.IsRegulo, 258, 149)
                PCYLHS = IIf(CurrentFeatures_C4.IsRegulo, 272, 448)
                PCYLTH = IIf(CurrentFeatures_C4.IsRegulo, 273, 449)
                PCYL = IIf(CurrentFeatures_C4.IsRegulo, 274, 450)
                QCLFL = IIf(CurrentFeatures_C4.IsRegulo, 275, 470)
                REMN = IIf(CurrentFeatures_C4.IsRegulo, 277, 453)
                VMAX = IIf(CurrentFeatures_C4.IsRegulo, 278, 454)
                VMIN = IIf(CurrentFeatures_C4.IsRegulo, 279, 455)
                INCFCT = IIf(CurrentFeatures_C4.IsRegulo, 280, 456)
                DECFCT = IIf(CurrentFeatures_C4.IsRegulo, 281, 457)
                OBSTMX = IIf(CurrentFeatures_C4.IsRegulo, 282, 458)
                PMPTMX = IIf(CurrentFeatures_C4.IsRegulo, 283, 459)
                PMPONT = IIf(CurrentFeatures_C4.IsRegulo, 301, 460)

            Case EventHandlerTypes.CommsEvent.C4_BaudRateChanged
                ' The new rate is applied only after the logger has replied at the old rate, and
                ' the thread then pauses C4_WaitForBaudRateChange milliseconds.
                SerialPort1.BaudRate = NewBaudRate
                CurrentCommsState = CommsState.DoNothing
                Thread.Sleep(C4_WaitForBaudRateChange)

            Case EventHandlerTypes.CommsEvent.C4_StartLogging
                ' C4_StartedLogging is True only when the first data byte of the reply is 83.
                C4_StartedLogging = (RxBuffer(2) = 83)
                ' Save0298 is compared with address 664 (&H298). When a GSM-capable logger's copy
                ' differs, the saved value is put back into the image and written to the logger.
                If CurrentFeatures_C4.GSMModem And Not (Form1a.Save0298 = C4_Memory(664)) Then
                    C4_Memory(664) = Form1a.Save0298
                    C4_CQAddWrite(664, 1, EventHandlerTypes.CommsEvent.None, 3)
                End If

            Case EventHandlerTypes.CommsEvent.C4_HeaderRead1
                If Form1a.ScanHeadersObj IsNot Nothing Then
                    Form1a.ScanHeadersObj.RxThread_C4_HeaderRead1()
                End If
                ' Zeroing the command byte stops the Read case below from copying this reply into
                ' C4_Memory, leaving header data to the header-scan object.
                TxBuffer(2) = 0

            Case EventHandlerTypes.CommsEvent.C4_HeaderRead2
                If Form1a.ScanHeadersObj IsNot Nothing Then
                    Form1a.ScanHeadersObj.RxThread_C4_HeaderRead2()
                End If
                TxBuffer(2) = 0

            Case EventHandlerTypes.CommsEvent.C4_AccelRead
                If Form1a.OrientationObj IsNot Nothing Then
                    Form1a.OrientationObj.RxThread_AccelRead()
                End If

            Case EventHandlerTypes.CommsEvent.ReceivedDataBlock
                If Form1a.ReadData_C4_Obj IsNot Nothing Then
                    Form1a.ReadData_C4_Obj.RxThread_ReceivedDataBlock()
                End If

            Case EventHandlerTypes.CommsEvent.C4_LicenceKey
                If Form1a.LicenceKeyObj IsNot Nothing Then
                    Form1a.LicenceKeyObj.RxThread_Result()
                End If
        End Select

        ' Chooses what to do from the command that was sent, still held in TxBuffer(2). For reads,
        ' TxBuffer(5) is the requested count and TxBuffer(3..4) the big-endian address.
        Select Case CType(TxBuffer(2), C4_Cmd)
            Case C4_Cmd.Read
                ' DiscardReadInFlight drops the data of a read already on the wire; the reply is
                ' still consumed and the event handling above has already run.
                If Not DiscardReadInFlight Then
                    Dim address As UInt16
                    address = TxBuffer(3) * 256 + TxBuffer(4)
                    If C4_ReadingIO Then
                        If address < C4_IOMemory.Length Then
                            ' IO replies are kept only when the start address lies inside the
                            ' 1024-byte C4_IOMemory.
                            Buffer.BlockCopy(RxBuffer, 2, C4_IOMemory, address, TxBuffer(5))
                        End If
                    ElseIf C4_MemoryBank = DEFAULTMEMORYBANK OrElse C4_MemoryBank = 0 And address >= MEMORYBANK0PARTITION Then
                        ' Uses the same bank rule as writes in C4_TxBuildNextPacket, so a read and
                        ' a later write of one address go to the same array.
                        Buffer.BlockCopy(RxBuffer, 2, C4_Memory, address, TxBuffer(5))
                    Else
                        Buffer.BlockCopy(RxBuffer, 2, C4_ExtendedMemory, 65536 * C4_MemoryBank + address, TxBuffer(5))
                    End If
                End If

            Case C4_Cmd.Firmware
                Select Case TxBuffer(3)
                    ' Sub-command 67 returns a 24-bit big-endian size, so bytes 1, 2, 3 give
                    ' 66051; sub-command 68 returns the 16-byte digest.
                    Case 67
                        FirmwareSize = RxBuffer(2) * 65536 + RxBuffer(3) * 256 + RxBuffer(4)
                    Case 68
                        Buffer.BlockCopy(RxBuffer, 2, FirmwareDigest, 0, 16)
                End Select

            Case C4_Cmd.ReadNotepad
                Dim line As String
                ' The line text runs from RxBuffer(2) up to the checksum, with one trailing
                ' carriage return removed.
                line = System.Text.Encoding.Default.GetString(RxBuffer, 2, RxPacketLength - 3)
                If line.EndsWith(vbCr) Then
                    line = Left(line, Len(line) - 1)
                End If
                ' Lines are stored from index 1, and the request for the next line carries the
                ' count read so far, so the byte sent is the zero-based number of the next line.
                ' Reading stops at a line of "!" or after 20 lines, which fills the last slot of
                ' C4_SavedNotepadLines.
                C4_LastReadNotepadLine = C4_LastReadNotepadLine + 1
                C4_SavedNotepadCount = C4_LastReadNotepadLine
                C4_SavedNotepadLines(C4_LastReadNotepadLine) = line
                EventQueue_Add(EventHandlerTypes.CommsEvent.C4_NotepadLineRead)
                If line <> "!" And C4_LastReadNotepadLine < 20 Then
                    Dim cmd As Byte() = {CByte(C4_Cmd.ReadNotepad), CByte(C4_LastReadNotepadLine)}
                    CommsQueue_AddCommand(cmd, EventHandlerTypes.CommsEvent.None, 3)
                Else
                    EventQueue_Add(EventHandlerTypes.CommsEvent.C4_LastNotepadLineRead)
                End If

            Case C4_Cmd.SetBank
                ' The bank is recorded only once the logger has acknowledged SetBank, so packets
                ' built before the acknowledgement still use the previous bank.
                C4_MemoryBank = TxBuffer(3)

            Case C4_Cmd.WriteNotepad
                Dim linenumber As Short
                ' TxBuffer(3) is the zero-based number of the line just written, so linenumber
                ' becomes that line's 1-based number. While more lines remain, the next line is
                ' queued with its own zero-based number and a trailing carriage return. For
                ' example, after byte 0 is written in a 5-line notepad, Lines(2) is sent with byte
                ' 1.
                linenumber = TxBuffer(3) + 1
                If linenumber < C4_LoggerNotepad.Count Then
                    linenumber = linenumber + 1
                    Dim cmd As Byte() = {CByte(C4_Cmd.WriteNotepad), CByte(linenumber - 1)}
                    cmd = cmd.Concat(System.Text.Encoding.Default.GetBytes(C4_LoggerNotepad.Lines(linenumber) & vbCr)).ToArray
                    CommsQueue_AddCommand(cmd, EventHandlerTypes.CommsEvent.C4_WrittenConfigBlock, 3)
                End If

            Case C4_Cmd.SubmitPassword
                ' The password counts as correct when the reply's length byte is 2.
                C4_PasswordCorrect = (RxBuffer(0) = 2)
        End Select

        ' After a hardware configuration or map block has been written, its CRC is computed over
        ' the payload from offset 4. The length used is the little-endian value in the first two
        ' bytes minus 4, so a length of 64 covers 60 bytes. The CRC is stored little-endian in
        ' bytes 2 and 3 and queued as a separate two-byte write.
        Select Case CurrentPacketReceivedEvent
            Case EventHandlerTypes.CommsEvent.C4_HWCFGWR
                Dim crc As UInt16
                crc = CRC_8408_Array(C4_Memory, HWCFG + 4, C4_Memory(HWCFG) + C4_Memory(HWCFG + 1) * 256 - 4)
                C4_Memory(HWCFG + 2) = crc And &HFF
                C4_Memory(HWCFG + 3) = crc \ 256
                C4_CQAddWrite(HWCFG + 2, 2, EventHandlerTypes.CommsEvent.None, 3)
                If Form1a.Configure_C4_Obj IsNot Nothing Then
                    Form1a.Configure_C4_Obj.ReadingHWCFG = False
                End If

            Case EventHandlerTypes.CommsEvent.C4_HWMAPWR
                Dim crc As UInt16
                crc = CRC_8408_Array(C4_Memory, HWMAP + 4, C4_Memory(HWMAP) + C4_Memory(HWMAP + 1) * 256 - 4)
                C4_Memory(HWMAP + 2) = crc And &HFF
                C4_Memory(HWMAP + 3) = crc \ 256
                C4_CQAddWrite(HWMAP + 2, 2, EventHandlerTypes.CommsEvent.None, 3)
                If Form1a.Configure_C4_Obj IsNot Nothing Then
                    Form1a.Configure_C4_Obj.ReadingHWMAP = False
                End If
        End Select
        Return False
    End Function

    ''' <summary>
    ''' While a password is awaited, only a Version request is queued. Otherwise bytes &amp;H60 to
    ''' &amp;H66 are re-read; this range includes the setting and timebase bytes 96 to 98 used
    ''' elsewhere. With valid features, an empty queue entry carrying C4_M0060 follows, plus one
    ''' extra request chosen by whichever form or tab is showing.
    ''' </summary>
    Friend Sub C4_KeepAwake()
        Dim cmd As Byte()
        If C4_WaitingForPassword Then
            cmd = {CByte(C4_Cmd.Version)}
            CommsQueue_AddCommand(cmd, EventHandlerTypes.CommsEvent.None, 1)
            Return
        End If
        C4_CQAddRead(&H60, 7, EventHandlerTypes.CommsEvent.None, 1)
        If CurrentFeatures_C4.IsValid Then
            ' cmd is Nothing, so this queue entry has no command bytes and only carries the
            ' C4_M0060 event.
            cmd = Nothing
            CommsQueue_AddCommand(cmd, EventHandlerTypes.CommsEvent.C4_M0060, 1)
            ' An open form takes precedence over the tabs, and within each group only the first
            ' matching object or tab is served.
            If Form1a.FormInUse Then
                If Form1a.OrientationObj IsNot Nothing Then
                    Form1a.OrientationObj.ReadSensor()
                ElseIf Form1a.MagSenseObj IsNot Nothing AndAlso Form1a.MagSenseObj.ProcessEnable Then
                    Form1a.MagSenseObj.ReadSensor()
                ElseIf Form1a.WaterSamplingValveObj IsNot Nothing Then
                    Form1a.WaterSamplingValveObj.ReadStatus()
                End If
            Else
                If Form1a.MyForm1.MainTabControl.SelectedTab Is Form1a.MyForm1.C4_ChannelsTab Then
                    Form1a.MyForm1.C4_ChannelsTab_KeepAwake()
                ElseIf Form1a.MyForm1.MainTabControl.SelectedTab Is Form1a.MyForm1.C4_IndexTab Then
                    Form1a.MyForm1.C4_IndexTab_KeepAwake()
                ElseIf Form1a.MyForm1.MainTabControl.SelectedTab Is Form1a.MyForm1.C4_PressureControlTab Then
                    Form1a.MyForm1.C4_PressureControlTab_KeepAwake()
                ElseIf Form1a.MyForm1.MainTabControl.SelectedTab Is Form1a.MyForm1.C4_PowerTab Then
                    Form1a.MyForm1.C4_PowerTab_KeepAwake()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Raises the rate only above the current one and only if _9600Comms is set. The option is
    ''' capped to 9600 without _38400Comms and to 38400 without _115200Comms; an option of 115200 on
    ''' a logger with only the 38400 bit becomes 38400 and queues {SetRate, 56}. A rate missing from
    ''' C4_GetCommsRateParameter queues nothing, and the port itself changes only when the
    ''' C4_BaudRateChanged reply arrives.
    ''' </summary>
    Friend Sub C4_RaiseCommsRate()
        If Options.CurrentOptions.HighC4CommsRate > SerialPort1.BaudRate And CurrentFeatures_C4._9600Comms Then
            NewBaudRate = Options.CurrentOptions.HighC4CommsRate
            If NewBaudRate > 9600 And Not CurrentFeatures_C4._38400Comms Then
                NewBaudRate = 9600
            End If
            If NewBaudRate > 38400 And Not CurrentFeatures_C4._115200Comms Then
                NewBaudRate = 38400
            End If
            Dim rate As Byte = C4_GetCommsRateParameter(NewBaudRate)
            If rate > 0 Then
                Dim cmd As Byte() = {CByte(C4_Cmd.SetRate), rate}
                CommsQueue_AddCommand(cmd, EventHandlerTypes.CommsEvent.C4_BaudRateChanged, 3)
            End If
        End If
    End Sub

    Friend Sub C4_Disconnect()
        ' Answering No keeps the logger's WiFi on: no Quit is queued and the state goes straight
        ' to FinishComms.
        If WiFiEnabled AndAlso MsgBox("Finished with WiFi connection ?" & vbCrLf & "Choosing Yes will switch off WiFi in the logger.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
            CurrentCommsState = CommsState.FinishComms
            Return
        End If
        Dim cmd As Byte() = {CByte(C4_Cmd.Quit)}
        CommsQueue_AddCommand(cmd, EventHandlerTypes.CommsEvent.FinishedComms, 1)
    End Sub

    ''' <summary>
    ''' Logger parameter bytes for the supported baud rates; any other rate gives 0, which
    ''' C4_RaiseCommsRate treats as unsupported.
    ''' </summary>
    Friend Function C4_GetCommsRateParameter(ByVal baudrate As Integer) As Byte
        Select Case baudrate
            Case 2400
                Return 36
            Case 4800
                Return 72
            Case 9600
                Return 150
            Case 19200
                Return 25
            Case 38400
                Return 56
            Case 57600
                Return 87
            Case 115200
                Return 17
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' thischannel = -1 updates channels 0 to 7 in turn; any other value updates that channel once.
    ''' The byte at 65 + 2 * channel is passed as the read time used by Frequency channels.
    ''' </summary>
    Friend Sub UpdateNotepadScaling_Format_Units(ByVal thischannel As Short)
        Dim channel As Short
        If thischannel = -1 Then
            channel = 0
        Else
            channel = thischannel
        End If
        Do
            NotepadScaling(channel, Scaling(channel), C4_LoggerNotepad, C4_Memory(65 + channel * 2))
            channel = channel + 1
        Loop While thischannel = -1 And channel <= 7
    End Sub

    ''' <summary>
    ''' Rebuilds sc from the notepad. Defaults come first; then either fixed per-type scaling is
    ''' applied, when the measurand field is invalid or raw display is on, or values are parsed from
    ''' the notepad's scaling fields. ChannelType and IsPulse must already be set in sc, since both
    ''' are read here but never assigned.
    ''' </summary>
    Friend Sub NotepadScaling(ByVal channel As Short, ByRef sc As ScalingStruct, ByRef np As NotepadClass, ByVal readtime As Byte)
        sc.OutputRange = 1
        sc.OutputOffset = 0
        sc.InputRange = 1
        sc.InputOffset = 0
        sc.OutputOffsetEditable = False
        ' A channel starts as a rate only if it is a pulse channel; ParseTimeUnit can still clear
        ' this.
        sc.IsRate = sc.IsPulse
        sc.LeadingZeros = 0
        sc.MinimumDecimals = 0
        sc.SingleDigitIndexMultiplier = 1
        sc.BlankDigits = 0
        sc.IndexDigits = 9

        If Not np.ScalingFields(channel, 0).Valid Or Options.CurrentOptions.RawDisplayMode Then
            Select Case sc.ChannelType
                Case ChType.State_Alarm, ChType.State
                    sc.StateHigh = "HIGH"
                    sc.StateLow = "LOW"
                    sc.Decimals = 0
                Case ChType.Event_LoRes, ChType.Index_Only, ChType.Count, ChType.Event_HiRes
                    sc.Format = "0"
                    sc.Decimals = 0
                    sc.OverrangeFormat = "0.00E+00"
                    sc.Unit = "pulses"
                    sc.TimeUnit = "hour"
                    sc.TimeUnitFactor = 3600
                Case ChType.Frequency
                    sc.InputRange = readtime
                    ' Frequency decimals follow the read time: 1 gives 0 decimals, 2 to 10 give 1,
                    ' 11 to 100 give 2, and 0 or anything above 100 gives 3.
                    Select Case readtime
                        Case 1
                            sc.Format = "0"
                            sc.Decimals = 0
                        Case 2 To 10
                            sc.Format = "0.0"
                            sc.Decimals = 1
                        Case 11 To 100
                            sc.Format = "0.00"
                            sc.Decimals = 2
                        Case Else
                            sc.Format = "0.000"
                            sc.Decimals = 3
                    End Select
                    sc.Unit = "Hertz"
                Case ChType.Voltage_LoRes, ChType.Summary_LoRes
                    sc.OutputRange = 2.54
                    sc.InputRange = 254
                    sc.Format = "0.00"
                    sc.Decimals = 2
                    sc.Unit = "Volts"
                Case ChType.Shaft_Encoder
                    sc.OutputRange = 256
                    sc.InputRange = 256
                    sc.Format = "+0;-0"
                    sc.Decimals = 0
                    sc.Unit = "/256 revs"
                Case ChType.Voltage_HiRes
                    sc.OutputRange = 2.55
                    sc.InputRange = 16320
                    sc.Format = "0.0000"
                    sc.Decimals = 4
                    sc.Unit = "Volts"
                Case ChType.Transient
                    sc.OutputRange = 16383
                    sc.InputRange = 16383
                    sc.Format = "0"
                    sc.Decimals = 0
                    sc.Unit = "LSBs"
                ' Nothing further is set for these types, including raw type 12.
                Case ChType.CSO_Echo, ChType.GSM_Cells, 12, ChType.Debug_Log
            End Select
            ' Values at or above 10^(8 - decimals) switch to the overrange format, so two decimals
            ' give a limit of 10^6, keeping at most eight displayed digits.
            sc.MaxFormatValue = 10 ^ (8 - sc.Decimals)
            Return
        End If

        Dim scaletext, offsettext, inputrangetext, inputoffsettext As String
        ' Fields 1 to 4 hold the scale, output offset, input range and input offset text; for rate
        ' channels field 3 also carries the time unit.
        scaletext = np.GetScalingText(channel, 1)
        offsettext = np.GetScalingText(channel, 2)
        inputrangetext = np.GetScalingText(channel, 3)
        inputoffsettext = np.GetScalingText(channel, 4)

        ' For state channels the scale and offset fields hold the high and low state texts instead
        ' of numbers.
        If sc.ChannelType = ChType.State Or sc.ChannelType = ChType.State_Alarm Then
            sc.StateHigh = Trim(scaletext)
            sc.StateLow = Trim(offsettext)
            Return
        End If

        ParseScale(scaletext, sc)
        ' Val reads only "." as a decimal point, so the current culture's separator is swapped for
        ' one first.
        offsettext = offsettext.Replace(CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".")
        sc.OutputOffset = Val(offsettext)
        sc.OutputOffsetEditable = False
        ' The offset becomes editable only for analogue-type channels whose offset field is
        ' hidden, has no shadow channel and holds at least six characters.
        If (sc.ChannelType = ChType.Frequency Or sc.ChannelType = ChType.Voltage_LoRes Or sc.ChannelType = ChType.Shaft_Encoder Or sc.ChannelType = ChType.Summary_LoRes Or sc.ChannelType = ChType.Voltage_HiRes Or sc.ChannelType = ChType.Transient) AndAlso
           np.ScalingFields(channel, 2).ValueFieldType = NotepadClass.FieldType.Hidden And np.ScalingFields(channel, 2).ShadowChannel = -1 And Len(offsettext) >= 6 Then
            sc.OutputOffsetEditable = True
        End If

        If sc.ChannelType = ChType.Shaft_Encoder Then
            sc.InputRange = 256
            sc.InputOffset = 0
        Else
            ' An empty or zero input range becomes 1, so later divisions by InputRange stay
            ' defined.
            sc.InputRange = Val(inputrangetext)
            If sc.InputRange = 0 Then
                sc.InputRange = 1
            End If
            sc.InputOffset = Val(inputoffsettext)
        End If

        If sc.IsRate Then
            ParseTimeUnit(inputrangetext, sc)
        End If
    End Sub

    ''' <summary>
    ''' Parses a scale text such as "0.05 m3": the number sets OutputRange, its digit layout sets
    ''' Format, Decimals and the index fields, and the trailing text becomes Unit. That example
    ''' gives Decimals 2, MinimumDecimals 2, SingleDigitIndexMultiplier 5, MaxFormatValue 1e6,
    ''' Format "0.00", OutputRange 0.05, Unit "m3", BlankDigits 0 and IndexDigits 9.
    ''' </summary>
    Friend Sub ParseScale(ByVal s As String, ByRef scaleinfo As ScalingStruct)
        Dim pos As Short = 0
        Dim ch As String
        Dim signed As Boolean

        scaleinfo.MaxFormatValue = 100000000.0
        scaleinfo.Decimals = 0
        scaleinfo.LeadingZeros = 0
        scaleinfo.MinimumDecimals = 0
        scaleinfo.SingleDigitIndexMultiplier = 1
        scaleinfo.BlankDigits = 0
        scaleinfo.IndexDigits = 0
        ch = ""

        ' Skip leading spaces
        Do
            ' Mid past the end returns an empty string, so a blank or empty text stops here and
            ' ends with OutputRange 1 and an empty Unit.
            pos = pos + 1
            ch = Mid(s, pos, 1)
        Loop While ch = " "

        ' A leading sign is skipped for the digit scan but stays in the text Val reads later, and
        ' it makes both formats signed.
        signed = ch = "+" Or ch = "-"
        If signed Then
            pos = pos + 1
            ch = Mid(s, pos, 1)
        End If

        ' Leading zeros are counted separately; IndexDigits counts every digit before the point
        ' and the decimals after it, which are capped at seven.
        Do While ch = "0"
            scaleinfo.LeadingZeros = scaleinfo.LeadingZeros + 1
            scaleinfo.IndexDigits = scaleinfo.IndexDigits + 1
            pos = pos + 1
            ch = Mid(s, pos, 1)
        Loop

        Do While ch >= "0" And ch <= "9"
            ' The last nonzero digit seen, before or after the point, becomes
            ' SingleDigitIndexMultiplier.
            If ch > "0" Then
                scaleinfo.SingleDigitIndexMultiplier = CShort(Val(ch))
            End If
            scaleinfo.IndexDigits = scaleinfo.IndexDigits + 1
            pos = pos + 1
            ch = Mid(s, pos, 1)
        Loop

        If ch = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator Then
            ch = "."
            ' The replacement writes into the local copy of s, so Val later reads the number with
            ' "." whatever the culture.
            Mid(s, pos) = "."
        End If

        If ch = "." Then
            pos = pos + 1
            ch = Mid(s, pos, 1)
            Do While ch >= "0" And ch <= "9"
                ' Decimals stop growing at seven, though further digits are still scanned and can
                ' still set MinimumDecimals and the multiplier.
                If scaleinfo.Decimals < 7 Then
                    scaleinfo.Decimals = scaleinfo.Decimals + 1
                    scaleinfo.IndexDigits = scaleinfo.IndexDigits + 1
                End If
                If ch > "0" Then
                    scaleinfo.MinimumDecimals = scaleinfo.Decimals
                    scaleinfo.SingleDigitIndexMultiplier = CShort(Val(ch))
                End If
                pos = pos + 1
                ch = Mid(s, pos, 1)
            Loop
            ' MaxFormatValue drops by ten per decimal up to the last nonzero one: 1e8 for "10",
            ' 1e6 for "0.05".
            For n As Integer = 1 To scaleinfo.MinimumDecimals
                scaleinfo.MaxFormatValue = scaleinfo.MaxFormatValue / 10
            Next n
        End If

        scaleinfo.Format = IIf(scaleinfo.Decimals = 0, "0", "0." & StrDup(scaleinfo.Decimals, "0"))

        ' An exponent makes MaxFormatValue 0, so every value is shown in the exponent format. The
        ' exponent characters are skipped; "1E3 l" gives OutputRange 1000, Format "0" and Unit
        ' "l".
        If ch = "E" Or ch = "e" Then
            scaleinfo.MaxFormatValue = 0
            scaleinfo.OverrangeFormat = scaleinfo.Format & "E+00"
            Do
                pos = pos + 1
                ch = Mid(s, pos, 1)
            Loop While ch >= "0" And ch <= "9" Or ch = "+" Or ch = "-"
        Else
            scaleinfo.OverrangeFormat = "0.0000E+00"
        End If

        If signed Then
            scaleinfo.Format = "+" & scaleinfo.Format & ";-" & scaleinfo.Format
            scaleinfo.OverrangeFormat = "+" & scaleinfo.OverrangeFormat & ";" & scaleinfo.OverrangeFormat
        End If

        ' A zero or non-numeric range becomes 1, so scaling never multiplies by 0.
        scaleinfo.OutputRange = Val(Left(s, pos - 1))
        If scaleinfo.OutputRange = 0 Then
            scaleinfo.OutputRange = 1
        End If
        scaleinfo.Unit = Trim(Mid(s, pos))
        ' BlankDigits is the exponent of the integer part plus the decimals: 1000 gives 3 + 0, and
        ' 0.05 gives -2 + 2 = 0. The 1.001 factor keeps exact powers of ten from falling to the
        ' lower exponent.
        scaleinfo.BlankDigits = CShort(Int(Math.Log10(Math.Abs(scaleinfo.OutputRange) * 1.001)) + scaleinfo.Decimals)
        ' With at most one leading zero the index width falls back to 9; only scales with two or
        ' more leading zeros keep the counted digits.
        If scaleinfo.LeadingZeros <= 1 Then
            scaleinfo.IndexDigits = 9
        End If
    End Sub

    ''' <summary>
    ''' Reads the time unit after a "/" in the input-range text. A number there counts minutes, so
    ''' "/15" gives 900 s. Otherwise the first letter picks seconds, minutes or days, and anything
    ''' else, "h" included, gives hours. Empty text means per hour, and text without "/" makes the
    ''' channel a non-rate channel.
    ''' </summary>
    Friend Sub ParseTimeUnit(ByVal s As String, ByRef scaleinfo As ScalingStruct)
        If s = "" Then
            scaleinfo.TimeUnit = "hour"
            scaleinfo.TimeUnitFactor = 3600
            Return
        End If

        Dim slash As Short = InStr(s, "/")
        If slash > 0 Then
            scaleinfo.TimeUnit = Trim(Mid(s, slash + 1))
            Dim minutes As Short = CShort(Val(scaleinfo.TimeUnit))
            If minutes > 0 Then
                scaleinfo.TimeUnitFactor = 60.0 * minutes
            Else
                Select Case UCase(Left(scaleinfo.TimeUnit, 1))
                    Case "S"
                        scaleinfo.TimeUnitFactor = 1
                    Case "M"
                        scaleinfo.TimeUnitFactor = 60
                    Case "D"
                        scaleinfo.TimeUnitFactor = 86400
                    Case Else
                        scaleinfo.TimeUnitFactor = 3600
                End Select
            End If
        Else
            scaleinfo.IsRate = False
        End If
    End Sub

    ''' <summary>
    ''' Converts a raw value to engineering units. Rate channels go through Resolution. Count
    ''' channels first turn the count into a per-hour rate; analogue types apply input and output
    ''' offsets around the range ratio; Shaft_Encoder applies only the output offset. With offset
    ''' False only the ratio is applied. For example Count 30 over 900 s, OutputRange 100,
    ''' InputRange 1000 and zero offsets gives 30 * 3600 / 900 = 120, then 12.
    ''' </summary>
    Friend Function ScaledValue(ByRef ss As ScalingStruct, ByVal value As Double, ByVal timeinterval As Double, ByVal offset As Boolean) As Double
        If ss.IsRate Then
            Return value * Resolution(timeinterval, ss)
        ElseIf ss.InputRange = 0 Then
            ' A zero InputRange returns 0 instead of dividing.
            Return 0
        ElseIf offset Then
            Select Case ss.ChannelType
                Case ChType.Count
                    Return ss.OutputOffset + (value * 3600 / timeinterval - ss.InputOffset) * ss.OutputRange / ss.InputRange
                Case ChType.Transient, ChType.Frequency, ChType.Voltage_LoRes, ChType.Summary_LoRes, ChType.Voltage_HiRes
                    Return ss.OutputOffset + (value - ss.InputOffset) * ss.OutputRange / ss.InputRange
                Case ChType.Shaft_Encoder
                    Return ss.OutputOffset + value * ss.OutputRange / ss.InputRange
                Case Else
                    Return 0
            End Select
        Else
            Return value * ss.OutputRange / ss.InputRange
        End If
    End Function

    ''' <summary>
    ''' State channels return their state text, StateHigh for value 1 and StateLow otherwise. Rate
    ''' channels use RateFormat, which the Resolution call inside ScaledValue has just refreshed.
    ''' The other listed types switch to OverrangeFormat at MaxFormatValue. Units use
    ''' MeasurementUnit, not Unit.
    ''' </summary>
    Friend Function ScaledValueToString(ByRef ss As ScalingStruct, ByVal value As Double, ByVal timeinterval As Double, ByVal offsets As Boolean, ByVal units As Boolean) As String
        Dim text As String
        Dim scaled As Double = ScaledValue(ss, value, timeinterval, offsets)
        If ss.IsRate Then
            text = scaled.ToString(ss.RateFormat)
        Else
            Select Case ss.ChannelType
                Case ChType.State_Alarm, ChType.State
                    If value = 1 Then
                        Return ss.StateHigh
                    End If
                    Return ss.StateLow
                Case ChType.Count, ChType.Transient, ChType.Frequency, ChType.Voltage_LoRes, ChType.Shaft_Encoder, ChType.Summary_LoRes, ChType.Voltage_HiRes
                    text = scaled.ToString(IIf(Math.Abs(scaled) >= ss.MaxFormatValue, ss.OverrangeFormat, ss.Format))
                Case Else
                    Return ""
            End Select
        End If
        If units Then
            text = text & " " & ss.MeasurementUnit
        End If
        Return text
    End Function

    ''' <summary>
    ''' Pressure values are scaled like analogue channels with offsets and a time interval of 1.
    ''' </summary>
    Friend Function ScaledPressureValue(ByRef ss As ScalingStruct, ByVal value As UShort) As Double
        Return ScaledValue(ss, value, 1, True)
    End Function

    ''' <summary>
    ''' Inverse of the offset scaling, clamped to a byte. CByte rounds halves to even, so with
    ''' InputRange 255, OutputRange 10 and zero offsets a value of 5 gives 127.5 and then 128.
    ''' </summary>
    Friend Function BytePressureValue(ByRef scaling As ScalingStruct, ByVal value As Double) As Byte
        Dim raw As Single = scaling.InputOffset + (value - scaling.OutputOffset) * scaling.InputRange / scaling.OutputRange
        If raw > 255 Then
            Return 255
        ElseIf raw < 0 Then
            Return 0
        Else
            Return CByte(raw)
        End If
    End Function

    ''' <summary>
    ''' Only rate channels have a total: pulses times OutputRange with Unit appended; other channels
    ''' return an empty string.
    ''' </summary>
    Friend Function ScaledTotal(ByVal channel As Short, ByVal pulses As Double) As String
        With Scaling(channel)
            If .IsRate Then
                Dim total As Double = pulses * .OutputRange
                Return total.ToString(IIf(Math.Abs(total) >= .MaxFormatValue, .OverrangeFormat, .Format)) + " " + .Unit
            Else
                Return ""
            End If
        End With
    End Function

    ''' <summary>
    ''' Inverse of ScaledValue with the same case split; its Count example reverses as (12 * 1000 /
    ''' 100) * 900 / 3600 = 30.
    ''' </summary>
    Friend Function ReverseScaledValue(ByRef ss As ScalingStruct, ByVal value As Double, ByVal timeinterval As Double, ByVal offsets As Boolean) As Double
        If ss.IsRate Then
            Return value / Resolution(timeinterval, ss)
        ElseIf ss.OutputRange = 0 Then
            Return 0
        ElseIf offsets Then
            Select Case ss.ChannelType
                Case ChType.Count
                    Return ((value - ss.OutputOffset) * ss.InputRange / ss.OutputRange + ss.InputOffset) * timeinterval / 3600
                Case ChType.Transient, ChType.Frequency, ChType.Voltage_LoRes, ChType.Summary_LoRes, ChType.Voltage_HiRes
                    Return (value - ss.OutputOffset) * ss.InputRange / ss.OutputRange + ss.InputOffset
                Case ChType.Shaft_Encoder
                    Return (value - ss.OutputOffset) * ss.InputRange / ss.OutputRange
                Case Else
                    Return 0
            End Select
        Else
            Return value * ss.InputRange / ss.OutputRange
        End If
    End Function

    ''' <summary>
    ''' Flow resolution for Scaling(2): the per-pulse rate over the FRSINT interval (0 treated as
    ''' 1), multiplied by (FRSCAL + 4) / 4. With OutputRange 0.1, TimeUnitFactor 3600 and FRSINT 60
    ''' the base is 6, so FRSCAL 0 gives 6 and FRSCAL 4 gives 12. It also sets
    ''' Scaling(2).RateFormat.
    ''' </summary>
    Friend Function RegulatedFlowResolution() As Double
        Dim interval As Byte = C4_Memory(FRSINT)
        If interval = 0 Then
            interval = 1
        End If
        Dim res As Double
        With Scaling(2)
            res = Math.Abs(.OutputRange * .TimeUnitFactor / interval) * (C4_Memory(FRSCAL) + 4) / 4
        End With
        SetRateFormat(res, 1, Scaling(2))
        Return res
    End Function

    ''' <summary>
    ''' The raw byte times the resolution, formatted with the RateFormat just set; a byte of 10 at
    ''' resolution 6 gives "60".
    ''' </summary>
    Friend Function ScaledRegulatedFlowValue(ByVal b As Byte, ByVal units As Boolean) As String
        Dim value As Double = b * RegulatedFlowResolution()
        Dim text As String = value.ToString(Scaling(2).RateFormat)
        If units Then
            text = text & " " & Scaling(2).MeasurementUnit
        End If
        Return text
    End Function

    ''' <summary>
    ''' Value of one raw step. Rate channels give |OutputRange * TimeUnitFactor / interval| and
    ''' update RateFormat; 0.1 per pulse per hour over 900 s gives 0.4 and format "0.0". Count gives
    ''' a per-hour step, analogue types OutputRange / InputRange, Shaft_Encoder OutputRange / 256,
    ''' and other types 0. A zero interval is treated as 1.
    ''' </summary>
    Friend Function Resolution(ByVal timeinterval As Double, ByRef scaleinfo As ScalingStruct) As Double
        Dim res As Double
        If timeinterval = 0 Then
            timeinterval = 1
        End If
        If scaleinfo.IsRate Then
            Dim rate As Double = Math.Abs(scaleinfo.OutputRange * scaleinfo.TimeUnitFactor / timeinterval)
            SetRateFormat(rate, 1, scaleinfo)
            res = rate
        Else
            Select Case scaleinfo.ChannelType
                Case ChType.Count
                    If Not scaleinfo.IsRate Then
                        res = 3600 / timeinterval * scaleinfo.OutputRange / scaleinfo.InputRange
                    End If
                Case ChType.Transient, ChType.Frequency, ChType.Voltage_LoRes, ChType.Summary_LoRes, ChType.Voltage_HiRes
                    res = scaleinfo.OutputRange / scaleinfo.InputRange
                Case ChType.Shaft_Encoder
                    res = scaleinfo.OutputRange / 256
                Case Else
                    res = 0
            End Select
        End If
        Return res
    End Function

    ''' <summary>
    ''' RateDecimals is minus the decimal exponent of value. With sigdigs 1, one more decimal is
    ''' added when the mantissa is not a whole number. So 0.4 gives "0.0", 0.25 gives "0.00", and 6
    ''' and 1200 give "0"; zero or negative values also give "0".
    ''' </summary>
    Friend Sub SetRateFormat(ByVal value As Double, ByVal sigdigs As Short, ByRef s As ScalingStruct)
        If value <= 0 Then
            s.RateDecimals = 0
        Else
            ' The tiny offset keeps exact powers of ten, whose Log10 can come out just below the
            ' integer, from dropping to the lower exponent.
            Dim exponent As Double = Int(Math.Log10(value) + 0.0000001)
            s.RateDecimals = CShort(-exponent)
            If sigdigs = 1 Then
                Dim mantissa As Double = value / 10 ^ exponent
                ' Compares the mantissa rounded to an integer with the mantissa rounded to six
                ' decimals: 2.5 gives 2000000 against 2500000, so a decimal is added.
                If Int(mantissa + 0.1) * 1000000.0 <> Int(mantissa * 1000000.0 + 0.5) Then
                    s.RateDecimals = s.RateDecimals + 1
                End If
            Else
                s.RateDecimals = s.RateDecimals + (sigdigs - 1)
            End If
        End If
        If s.RateDecimals <= 0 Then
            s.RateDecimals = 0
            s.RateFormat = "0"
        Else
            s.RateFormat = "0." & StrDup(s.RateDecimals, "0")
        End If
    End Sub

    ''' <summary>
    ''' Display names for raw channel types; Unused also covers Disabled, and unlisted types give an
    ''' empty string.
    ''' </summary>
    Friend Function GetRawDataType(ByVal channel As Short) As String
        Select Case Scaling(channel).ChannelType
            Case ChType.Unused
                Return "Disabled"
            Case ChType.Event_LoRes
                Return "Event"
            Case ChType.State_Alarm
                Return "State Alarm"
            Case ChType.State
                Return "State"
            Case ChType.Index_Only
                Return "Index Only"
            Case ChType.Count
                Return "Count"
            Case ChType.Transient
                Return "Transient"
            Case ChType.Frequency
                Return "Frequency"
            Case ChType.CSO_Echo
                Return "CSO Echo"
            Case ChType.Voltage_LoRes
                Return "Voltage"
            Case ChType.GSM_Cells
                Return "GSM Cells"
            Case ChType.Shaft_Encoder
                Return "Shaft Encoder"
            Case ChType.Summary_HiRes
                Return "HR Summary"
            Case ChType.Summary_LoRes
                Return "Summary"
            Case ChType.Debug_Log
                Return "Debug Log"
            Case ChType.Event_HiRes
                Return "HR Event"
            Case ChType.Voltage_HiRes
                Return "HR Voltage"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Uses the notepad's measurand text unless raw mode is on or that text is blank. The fallback
    ''' is the raw type name, prefixed with the 1-based channel number except for shaft encoders;
    ''' channel 2 of type Count gives "Ch.3: Count".
    ''' </summary>
    Friend Function C4_GetMeasurand(ByVal channel As Short) As String
        Dim text As String = ""
        If Not Options.CurrentOptions.RawDisplayMode Then
            text = Trim(C4_LoggerNotepad.GetValueText(C4_LoggerNotepad.ScalingFields(channel, 0)))
        End If
        If text = "" Then
            text = GetRawDataType(channel)
            If Scaling(channel).ChannelType <> ChType.Shaft_Encoder Then
                text = "Ch." & CStr(channel + 1) & ": " & text
            End If
        End If
        Return text
    End Function

    ''' <summary>
    ''' Acts only for a shaft encoder on a logger without FullHardwareOptions, and the disabled flag
    ''' prevents repeats. An empty command carrying CriticalBegin2 is queued first, then
    ''' SetShaftEncoder with 0, which clears bit 7 of the logger's byte &amp;H60 while the cached
    ''' copy stays intact.
    ''' </summary>
    Friend Sub C4_DisableShaftEncoder()
        If C4_ShaftEncoder And Not CurrentFeatures_C4.FullHardwareOptions And Not C4_ShaftEncoderDisabled Then
            C4_ShaftEncoderDisabled = True
            Dim cmd As Byte() = Nothing
            CommsQueue_AddCommand(cmd, EventHandlerTypes.CommsEvent.CriticalBegin2, 1)
            cmd = {CByte(C4_Cmd.SetShaftEncoder), 0}
            CommsQueue_AddCommand(cmd, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    ''' <summary>
    ''' Counterpart of C4_DisableShaftEncoder: writes the cached byte &amp;H60 back, restoring the
    ''' bit that SetShaftEncoder cleared, then queues the CriticalEnd2 marker.
    ''' </summary>
    Friend Sub C4_EnableShaftEncoder()
        If C4_ShaftEncoder And Not CurrentFeatures_C4.FullHardwareOptions And C4_ShaftEncoderDisabled Then
            C4_ShaftEncoderDisabled = False
            C4_CQAddWrite(&H60, 1, EventHandlerTypes.CommsEvent.None, 1)
            Dim cmd As Byte() = Nothing
            CommsQueue_AddCommand(cmd, EventHandlerTypes.CommsEvent.CriticalEnd2, 1)
        End If
    End Sub

    ''' <summary>
    ''' Reads 256 bytes from bank 1 at &amp;HFF00 (flat index 130816 = 65536 + 65280). The first six
    ''' bytes are year, month, day, second, minute and hour and must be in range, followed by fixed
    ''' marker bytes. Only then is the text from byte 6, cut at the first CR LF, decoded and shown
    ''' after the recorded time.
    ''' </summary>
    Public Function CollectMFTR() As String
        Dim block(255) As Byte
        Buffer.BlockCopy(C4_ExtendedMemory, 130816, block, 0, 256)
        Dim valid As Boolean = True

        Dim year As Byte = block(0)
        If year > 99 Then valid = False
        Dim month As Byte = block(1)
        If month = 0 Or month > 12 Then valid = False
        Dim day As Byte = block(2)
        If day = 0 Or day > 31 Then valid = False
        Dim second As Byte = block(3)
        If second > 59 Then valid = False
        Dim minute As Byte = block(4)
        If minute > 59 Then valid = False
        Dim hour As Byte = block(5)
        If hour > 23 Then valid = False
        ' Byte 6 must be one of two accepted values and bytes 7 to 10 a fixed sequence; anything
        ' else reports that no signal information is stored.
        If Not (block(6) = 43) And Not (block(6) = 42) Then valid = False
        If Not (block(7) = 67) Or Not (block(8) = 67) Or Not (block(9) = 69) Or Not (block(10) = 68) Then valid = False

        If Not valid Then
            Return "No signal info stored"
        Else
            ' The year byte counts from 2000, so 0 to 99 gives 2000 to 2099.
            Dim recorded As New DateTime(2000 + year, month, day, hour, minute, second)
            Dim text As String = ArrayToString(block, 6, 250, False)
            Dim lineend As Short = InStr(text, vbCrLf)
            If lineend > 0 Then
                text = Left(text, lineend - 1)
            End If
            Return "Recorded " & recorded.ToString("dd MMM yyyy  HH:mm:ss") & vbCrLf & vbCrLf & DecodeCCED(text, -1)
        End If
    End Function

    ''' <summary>
    ''' Reads 71 three-byte big-endian counters from bank 1 starting at 65024 into counts, which
    ''' needs at least 71 elements, and returns their sum boxed as an Object.
    ''' </summary>
    Friend Function CollectTempHist(ByRef counts() As Integer) As Object
        Dim total As Integer = 0
        For n As Integer = 0 To 70
            Dim address As UShort = 65024 + n * 3
            counts(n) = C4_ExtendedMemory(1, address) * 65536 + C4_ExtendedMemory(1, address + 1) * 256 + C4_ExtendedMemory(1, address + 2)
            total = total + counts(n)
        Next n
        Return total
    End Function

    ''' <summary>
    ''' Each wrapper passes its feature flag, pointer block, bank and the start of its 512-byte
    ''' ring. Only the modem log can carry categories, and only with GSMModem and ErrorLogCategories
    ''' both set. Its bank 0 start at or above &amp;H8000 makes the data come from C4_Memory.
    ''' </summary>
    Friend Function C4_CollectModemLog() As Subroutines.Log
        Return C4_CollectLog(CurrentFeatures_C4.GSMModem, MODEMLOGPOINTERS, 0, 65024, CurrentFeatures_C4.GSMModem And CurrentFeatures_C4.ErrorLogCategories)
    End Function

    Friend Function C4_CollectSystemLog() As Subroutines.Log
        Return C4_CollectLog(CurrentFeatures_C4.SystemLog, SYSTEMLOGPOINTERS, 1, 64512, False)
    End Function

    Friend Function C4_CollectMovementLog() As Subroutines.Log
        Return C4_CollectLog(CurrentFeatures_C4.MovementLog, MOVEMENTLOGPOINTERS, 2, 65024, False)
    End Function

    Friend Function C4_CollectSensorLog() As Subroutines.Log
        Return C4_CollectLog(CurrentFeatures_C4.SensorLog, SENSORLOGPOINTERS, 2, 64256, False)
    End Function

    ''' <summary>
    ''' Copies a 512-byte ring log out of a memory image into lg.Buffer in time order. The pointer
    ''' block holds three little-endian addresses, first, last and sent, and any of them being 0
    ''' gives an empty log. When first is above last the ring has wrapped, so the part from first to
    ''' the ring end is copied before the part from the ring start up to last, with last excluded.
    ''' </summary>
    Friend Function C4_CollectLog(ByVal valid As Boolean, ByVal pointers As UShort, ByVal memorybank As Byte, ByVal logstartaddress As UShort, ByVal categories As Boolean) As Subroutines.Log
        Dim lg As New Subroutines.Log
        lg.CatBuffer = Nothing
        Dim cats(511) As Byte

        If categories Then
            ' Category entries are 56 two-byte words from 1952. Bit 1 of the high byte marks an
            ' entry as used, and bit 0 with the low byte gives a ring offset from 0 to 511 at
            ' which the high byte is stored, so CatBuffer lines up with the log bytes.
            For n As Integer = 1952 To 2062 Step 2
                If (C4_Memory(n + 1) And 2) > 0 Then
                    cats((C4_Memory(n + 1) And 1) * 256 + C4_Memory(n)) = C4_Memory(n + 1)
                End If
            Next n
            lg.CatBuffer = New Byte(511) {}
        End If

        If valid Then
            Dim first As UShort = C4_Memory(pointers + 1) * 256 + C4_Memory(pointers)
            Dim last As UShort = C4_Memory(pointers + 3) * 256 + C4_Memory(pointers + 2)
            Dim sent As UShort = C4_Memory(pointers + 5) * 256 + C4_Memory(pointers + 4)
            If first = 0 Or last = 0 Or sent = 0 Then
                lg.Length = 0
            Else
                lg.Buffer = New Byte(511) {}
                Dim address As UShort = first
                Dim offset As UShort = 0
                Dim count As UShort

                ' Log has wrapped around: copy the older part first
                If address > last Then
                    ' Example with ring start 65024, first 65400, last 65100 and sent 65050: the
                    ' wrapped part is 65536 - 65400 = 136 bytes and the rest 65100 - 65024 = 76,
                    ' so Length is 212.
                    count = logstartaddress + 512 - first
                    If memorybank = DEFAULTMEMORYBANK OrElse memorybank = 0 And address >= MEMORYBANK0PARTITION Then
                        Buffer.BlockCopy(C4_Memory, first, lg.Buffer, offset, count)
                    Else
                        Buffer.BlockCopy(C4_ExtendedMemory, 65536 * memorybank + first, lg.Buffer, offset, count)
                    End If
                    If categories Then
                        Buffer.BlockCopy(cats, first - logstartaddress, lg.CatBuffer, offset, count)
                    End If
                    offset = offset + count
                    address = logstartaddress
                End If

                count = last - address
                If memorybank = DEFAULTMEMORYBANK OrElse memorybank = 0 And address >= MEMORYBANK0PARTITION Then
                    Buffer.BlockCopy(C4_Memory, address, lg.Buffer, offset, count)
                Else
                    Buffer.BlockCopy(C4_ExtendedMemory, 65536 * memorybank + address, lg.Buffer, offset, count)
                End If
                If categories Then
                    Buffer.BlockCopy(cats, address - logstartaddress, lg.CatBuffer, offset, count)
                End If

                ' Unsent is the distance from first to sent around the ring; in the example 65050
                ' - 65400 = -350, plus 512, gives 162.
                lg.Unsent = CInt(sent) - CInt(first)
                If sent < first Then
                    lg.Unsent = lg.Unsent + 512
                End If
                lg.Length = offset + count
            End If
        Else
            lg.Length = 0
        End If
        Return lg
    End Function

    ''' <summary>
    ''' The charge ring is 256 bytes in bank 2 at 64768, read from the index at 2818 up to the end
    ''' index at 2817, wrapping with And 255. Each entry is three little-endian bytes, and a
    ''' trailing partial entry is dropped. From index 250 to 3 the loop yields three charges and
    ''' returns 3; charges must be large enough to hold them.
    ''' </summary>
    Public Function CollectChargeHistory(ByRef charges() As Integer) As Short
        Dim index As Short = C4_Memory(2818)
        Dim last As Short = C4_Memory(2817)
        Dim count As Short = 0
        Do While index <> last
            Dim charge As Integer = C4_ExtendedMemory(2, 64768 + index)
            index = (index + 1) And 255
            If index = last Then Exit Do
            charge = charge + C4_ExtendedMemory(2, 64768 + index) * 256
            index = (index + 1) And 255
            If index = last Then Exit Do
            charge = charge + C4_ExtendedMemory(2, 64768 + index) * 65536
            charges(count) = charge
            count = count + 1
            index = (index + 1) And 255
        Loop
        Return count
    End Function

    ''' <summary>
    ''' Queues reads of the pressure-control profile areas, each at most once per flag on Form1a,
    ''' and returns the number of blocks of up to 128 bytes queued; the flow area is 256 bytes at
    ''' 64512, or two blocks. With 4 levels in PROFTB the daily areas are 360 bytes at 63792 and
    ''' 64152 and the weekly area 2520 bytes at 61992. From 6 levels up the daily areas sit at 64000
    ''' and 64256. The integer divisions need a nonzero level count for the daily and weekly reads.
    ''' </summary>
    Friend Function ReadCP(ByVal flow As Boolean, ByVal daily1 As Boolean, ByVal daily2 As Boolean, ByVal weekly As Boolean) As Short
        Dim levels As Byte = C4_Memory(PROFTB) And &H7F
        Dim blocks As Short = 0
        If flow And Not Form1a.CPFlowRead Then
            Form1a.CPFlowRead = True
            blocks = blocks + C4_ReadMemoryInBlocks(64512, 256, EventHandlerTypes.CommsEvent.C4_CPBlockTransferred)
        End If
        If daily1 And Not Form1a.CPDaily1Read Then
            Form1a.CPDaily1Read = True
            blocks = blocks + C4_ReadMemoryInBlocks(IIf(levels >= 6, 64000, 64512 - 2880 \ levels), 1440 \ levels, EventHandlerTypes.CommsEvent.C4_CPBlockTransferred)
        End If
        If daily2 And Not Form1a.CPDaily2Read Then
            Form1a.CPDaily2Read = True
            blocks = blocks + C4_ReadMemoryInBlocks(IIf(levels >= 6, 64256, 64512 - 1440 \ levels), 1440 \ levels, EventHandlerTypes.CommsEvent.C4_CPBlockTransferred)
        End If
        If weekly And Not Form1a.CPWeeklyRead Then
            Form1a.CPWeeklyRead = True
            blocks = blocks + C4_ReadMemoryInBlocks(64512 - 10080 \ levels, 10080 \ levels, EventHandlerTypes.CommsEvent.C4_CPBlockTransferred)
        End If
        Return blocks
    End Function

    ''' <summary>
    ''' Splits a read into C4_DataBlockSize chunks with a shorter last one, so 360 bytes at 63792
    ''' become reads of 128, 128 and 104. A zero length queues nothing.
    ''' </summary>
    Friend Function C4_ReadMemoryInBlocks(ByVal address As UShort, ByVal length As UShort, ByVal ev As EventHandlerTypes.CommsEvent) As Short
        Dim current As Integer = address
        Dim blocks As Short = 0
        Dim finish As Integer = current + length
        Do While current < finish
            Dim count As Short = IIf(current < finish - C4_DataBlockSize, C4_DataBlockSize, finish - current)
            C4_CQAddRead(current, count, ev, 1)
            current = current + count
            blocks = blocks + 1
        Loop
        Return blocks
    End Function

    ''' <summary>
    ''' A channel's rate multiplier is the byte at 64 + 2 * channel.
    ''' </summary>
    Friend Function ChannelRateInSeconds(ByVal channel As Short) As Integer
        Return RateInSeconds(C4_Memory(64 + channel * 2))
    End Function

    ''' <summary>
    ''' The interval is the unit from byte 98 (1 for minutes, 2 for hours, otherwise seconds) times
    ''' byte 97 times the multiplier; byte 97 = 15, byte 98 = 1 and multiplier 2 give 1800 s.
    ''' </summary>
    Friend Function RateInSeconds(ByVal multiplier As Short) As Integer
        Dim unit As Integer
        Select Case C4_Memory(98)
            Case 1
                unit = 60
            Case 2
                unit = 3600
            Case Else
                unit = 1
        End Select
        Return unit * multiplier * C4_Memory(97)
    End Function

    ''' <summary>
    ''' A multiplier of 0 is reported as "Disabled" without computing a rate.
    ''' </summary>
    Friend Function FindSimpleRate(ByVal multiplier As Short) As String
        If multiplier = 0 Then
            Return "Disabled"
        Else
            Return SimplestRate(RateInSeconds(multiplier))
        End If
    End Function

    Friend Const C4_QuitInterval As Short = 50
    ''' <summary>
    ''' Block reads and WriteMemoryDiffs both split their transfers at this size.
    ''' </summary>
    Friend Const C4_DataBlockSize As Integer = 128

    ''' <summary>
    ''' False while waiting for a packet's length byte; C4_SendCommand clears it before each send.
    ''' </summary>
    Friend C4_HeadReceived As Boolean
    Friend C4_InitialChainID As Byte = 0
    ''' <summary>
    ''' Sent as the second byte of every packet that C4_TxBuildNextPacket builds.
    ''' </summary>
    Friend C4_ChainID As Byte = 255
    Friend C4_ReadingIO As Boolean
    ''' <summary>
    ''' C4_PasswordEnabled comes from the first packet, C4_WaitingForPassword limits keep-awake to a
    ''' Version request, and C4_PasswordCorrect is set from the SubmitPassword reply.
    ''' </summary>
    Friend C4_PasswordEnabled, C4_WaitingForPassword, C4_PasswordCorrect As Boolean
    Friend C4_Password As String
    Friend C4_StartedLogging As Boolean

    ''' <summary>
    ''' Index into Form1a.CTabLiveInputValue, where the pulse rate computed by the receive handler
    ''' is stored.
    ''' </summary>
    Friend C4_IcmdChannel As Short
    ''' <summary>
    ''' While True, every incoming byte goes through the pulse-input branch of the receive handler.
    ''' </summary>
    Friend C4_PulseInput As Boolean
    ''' <summary>
    ''' Counts pulses in the current timing window and is negated for a closing byte of 45 before
    ''' the rate is computed.
    ''' </summary>
    Friend C4_PulseInputCounter As Short
    Friend C4_PulseInputStart As Date

    ''' <summary>
    ''' Loaded with tick counts by the pulse and meter-string paths of the receive handler.
    ''' </summary>
    Friend C4_InputTimer As Short
    Friend C4_InputResponse As String
    Friend C4_CancelInput As Boolean
    Friend C4_MeterString As String
    Friend C4_ShaftEncoder As Boolean
    Friend C4_ShaftEncoderDisabled As Boolean
    Friend C4_SerialNumber As UInt32
    Friend C4_Controlling As Boolean

    Friend C4_OutletMode As ControlMode
    Friend C4_OutletProfile As ProfileType
    Friend C4_OutletAltProfile As ProfileType
    Friend C4_InletMode As ControlMode
    Friend C4_InletProfile As ProfileType

    Friend C4_LoggerNotepad As NotepadClass
    ''' <summary>
    ''' C4_LastReadNotepadLine counts the lines read so far, and C4_SavedNotepadCount mirrors it
    ''' after each line.
    ''' </summary>
    Friend C4_LastReadNotepadLine As Short
    ''' <summary>
    ''' Slots 1 to 20 hold the lines; the read path never writes slot 0.
    ''' </summary>
    Friend C4_SavedNotepadLines(20) As String
    Friend C4_SavedNotepadCount As Short
    ''' <summary>
    ''' C4_GPRScapable, together with bit 7 of byte 664, decides whether the memory annotation shows
    ''' GPRS text or dial-out numbers.
    ''' </summary>
    Friend C4_GPRScapable As Boolean
    Friend C4_WITScapable As Boolean
    Friend C4_ModemAlwaysOnCapable As Boolean
    ''' <summary>
    ''' ReadHWMAP loops until this becomes True, and returns at once if it already is.
    ''' </summary>
    Friend C4_HWMAPRead As Boolean

    ''' <summary>
    ''' Compared verbatim with the name from an 'n' version-table entry to set the Is* feature
    ''' flags.
    ''' </summary>
    Friend S_CELLO As String = "Cello"
    Friend S_METROLOG As String = "Metrolog"
    Friend S_MODULO As String = "Modulo"
    Friend S_NEWLOG As String = "Newlog"
    Friend S_REGULO As String = "Regulo"
    Friend S_UTILOG As String = "Utilog"

    '#################################################################################
    '# REGULO CONFIGURATION
    '#################################################################################

    ' Addresses that differ between Regulo and other loggers
    Friend FINDEX As UInt16
    ''' <summary>
    ''' FINDEX and the fields below each take one of two addresses, picked from IsRegulo when the
    ''' first packet's reply is handled; before that they are 0.
    ''' </summary>
    Friend CNTFLG As UInt16
    Friend PCYLHS As UInt16
    Friend PCYLTH As UInt16
    Friend PCYL As UInt16
    Friend QCLFL As UInt16
    Friend REMN As UInt16
    Friend VMAX As UInt16
    Friend VMIN As UInt16
    Friend INCFCT As UInt16
    Friend DECFCT As UInt16
    Friend OBSTMX As UInt16
    Friend PMPTMX As UInt16
    Friend PMPONT As UInt16

    ''' <summary>
    ''' Fixed image addresses. PROFTB holds the profile level count in its low seven bits, and its
    ''' bit 7 switches the dump start to the 10080-based area. TABLEX holds a big-endian table
    ''' address. FRSINT and FRSCAL are the flow interval and scale used by RegulatedFlowResolution.
    ''' MAO and MAOREG hold the always-on settings decoded in the annotation.
    ''' </summary>
    Friend Const VALVTO As UInt16 = 129
    Friend Const PROFTB As UInt16 = 259
    Friend Const OTOFVL As UInt16 = 260
    Friend Const TABLEX As UInt16 = 261
    Friend Const PREQ As UInt16 = 263
    Friend Const PTH As UInt16 = 264
    Friend Const COEFIN As UInt16 = 265
    Friend Const COEFEX As UInt16 = 266
    Friend Const NMEAN As UInt16 = 267
    Friend Const DBINL As UInt16 = 268
    Friend Const DBEXH As UInt16 = 269
    Friend Const NPULSE As UInt16 = 270
    Friend Const TSMAX As UInt16 = 271
    Friend Const ADVSET As UInt16 = 284
    Friend Const VTOEX As UInt16 = 285
    Friend Const VTOIN As UInt16 = 286
    Friend Const FLSTH As UInt16 = 287
    Friend Const TABXVAL As UInt16 = 289
    Friend Const TABLEY As UInt16 = 291
    Friend Const FRSINT As UInt16 = 293
    Friend Const FRSCAL As UInt16 = 294
    Friend Const FRFAIL As UInt16 = 295
    Friend Const FREQ As UInt16 = 296
    Friend Const FTH As UInt16 = 297
    Friend Const FLBYTE As UInt16 = 298
    Friend Const ALMDEC As UInt16 = 302
    Friend Const BVHEAD As UInt16 = 303
    Friend Const INOFVL As UInt16 = 304
    Friend Const INPREQ As UInt16 = 305
    Friend Const INPTH As UInt16 = 306
    Friend Const TABLEIN As UInt16 = 307
    Friend Const OPOFFS As UInt16 = 309
    Friend Const TLFOFF As UInt16 = 310
    Friend Const TLFTO As UInt16 = 311
    Friend Const PMOFVL As UInt16 = 312
    Friend Const ALMTIM As UInt16 = 314
    Friend Const ALMPOF As UInt16 = 315
    Friend Const MODN As UInt16 = 452
    Friend Const WIFI_AVAIL As UInt16 = 714
    Friend Const WIFI_DISP_ENABLES As UInt16 = 715
    Friend Const MAO As UInt16 = 747
    Friend Const MAOREG As UInt16 = 748
    Friend Const GPRSCSD1 As UInt16 = &H850   '2128
    Friend Const GPRSCSD2 As UInt16 = &H860   '2144
    Friend Const WIFI_NOCONNECTTO As UInt16 = &HAD2   '2770
    Friend Const WIFI_INACTIVITYTO As UInt16 = &HAD3   '2771
    Friend Const WIFI_PASSWORD As UInt16 = &HAD4   '2772

    Friend Const IO_Port1 As UInt16 = &H3E1 '993
    Friend Const IO_Port9 As UInt16 = &H3F1 '1009

    ''' <summary>
    ''' Each pointer block is six bytes, the first, last and sent addresses in little-endian order,
    ''' read by C4_CollectLog.
    ''' </summary>
    Friend Const MODEMLOGPOINTERS As Integer = &H2AA
    Friend Const SYSTEMLOGPOINTERS As Integer = &H1D2
    Friend Const MOVEMENTLOGPOINTERS As Integer = &HB04   '2820
    Friend Const SENSORLOGPOINTERS As Integer = &H5A2     '1442

    '#################################################################################

    Friend Const HWCFG As Integer = &H5000       ' fixed address
    Friend Const HWMAP As Integer = &H5200       ' fixed address
    ''' <summary>
    ''' Both HWCFG and HWMAP blocks start with a little-endian length and a two-byte CRC that the
    ''' receive handler recomputes after they are written; HWMAP_Maxlength is the size ReadHWMAP
    ''' reads and the dump shows.
    ''' </summary>
    Friend Const HWCFG_MaxLength As Integer = 128
    Friend Const HWMAP_Maxlength As Integer = 48
    ''' <summary>
    ''' Each cell area is dumped as 80 bytes; its description text starts at offset 4 and its
    ''' numeric row at offset 32.
    ''' </summary>
    Friend Const HWLI As Integer = &H6000
    Friend Const HWALK As Integer = &H6800

    ''' <summary>
    ''' Hardware option tables of code and display name; the codes are sparse, so an entry's
    ''' position in the array differs from its Value.
    ''' </summary>
    Friend HWCFG_WiFi() As Device =
        New Device() {
            New Device(1, "Gainspan GS2100")
        }
    Friend HWCFG_GSMModem() As Device =
        New Device() {
            New Device(1, "Sierra Wireless SL6087 (2G)"),
            New Device(2, "Sierra Wireless SL8080 (2G+3G)"),
            New Device(3, "Sierra Wireless SL8081 (2G+3G)"),
            New Device(4, "Sierra Wireless SL8082 (2G+3G)"),
            New Device(5, "Sierra Wireless SL8083 (2G+3G)"),
            New Device(6, "Sierra Wireless SL8084 (2G+3G)"),
            New Device(7, "Sierra Wireless SL8085 (2G+3G)"),
            New Device(32, "Telit LE910-EU1 (2G+Cat1)"),
            New Device(40, "Telit GE910-QUAD (2G)"),
            New Device(41, "Telit UE910-GL (2G+3G)"),
            New Device(42, "Telit UE910-EUR (2G+3G)"),
            New Device(43, "Telit UE910-EUD (2G+3G)"),
            New Device(44, "Telit UE910-EU (2G+3G)"),
            New Device(48, "Telit ME910C1-E1 (M+NB)"),
            New Device(49, "Telit ME910C1-E2 (2G+M+NB)"),
            New Device(50, "Telit ME910C1-NV (M)"),
            New Device(51, "Telit ME910C1-NA (M)"),
            New Device(52, "Telit ME910C1-N1 (M)"),
            New Device(53, "Telit ME910C1-K1 (M+NB)"),
            New Device(54, "Telit ME910C1-J1 (M+NB)"),
            New Device(55, "Telit ME910C1-AU (M+NB)"),
            New Device(56, "Telit ME910C1-WW (2G+M+NB)"),
            New Device(57, "Telit NE910C1-E1 (NB)"),
            New Device(58, "Telit ME910G1-WW (2G+M+NB)"),
            New Device(59, "Telit ME910G1-W1 (M+NB)"),
            New Device(60, "Telit ME310G1-WW (2G+M+NB)"),
            New Device(61, "Telit ME310G1-W1 (M+NB)"),
            New Device(65, "Wavecom Q24 Classic (2G)"),
            New Device(66, "Wavecom Q24 Plus (2G)"),
            New Device(67, "Wavecom Wismo (2G)")
        }
    ' GSM modem network bitmasks
    Friend Const MC3G As Byte = 1
    ''' <summary>
    ''' Single-bit network masks that can be combined in one byte.
    ''' </summary>
    Friend Const MCF800 As Byte = 2
    Friend Const MCF850 As Byte = 4
    Friend Const MCF900 As Byte = 8
    Friend Const MCF1700 As Byte = 16
    Friend Const MCF1900 As Byte = 32
    Friend Const MCF2100 As Byte = 64

    Friend HWCFG_Accelerometer() As Device =
        New Device() {
            New Device(1, "Freescale MMA8453Q (PCB A)"),
            New Device(2, "Freescale MMA8453Q (PCB B+)"),
            New Device(32, "ST Microelectronics LIS3DH (PCB A)"),
            New Device(33, "ST Microelectronics LIS3DH (PCB B+)")
        }
    Friend HWCFG_NFC() As Device =
        New Device() {
            New Device(1, "ams AS3953"),
            New Device(32, "ST Microelectronics M24SR04")
        }
    Friend HWCFG_BackupCell() As Device =
        New Device() {
            New Device(11, "TL4902/SL850 ½AA, 1.1Ah"),
            New Device(15, "TL4955 ⅔AA, 1.5Ah"),
            New Device(22, "LS14500 AA, 2.2Ah"),
            New Device(23, "TL4903/SL860 AA, 2.3Ah"),
            New Device(25, "ER14505 AA, 2.5Ah")
        }
    Friend HWCFG_Temperature() As Device =
        New Device() {
            New Device(1, "NXP/TI LM75B"),
            New Device(32, "Microchip MCP9808 (PCB A)"),
            New Device(33, "Microchip MCP9808 (PCB B+)")
        }
    Friend HWCFG_Display() As Device =
        New Device() {
            New Device(1, "SPLC782A (Cello GS)"),
            New Device(2, "ST7032 (Regulo)"),
            New Device(3, "NT7603 (Cello GS)")
        }
    Friend HWCFG_Transducers() As Device =
        New Device() {
            New Device(1, "External"),
            New Device(2, "Internal")
        }
    Friend HWCFG_Expansion() As Device =
        New Device() {
            New Device(1, "Universal 8ch"),
            New Device(2, "Dual Encoder"),
            New Device(3, "Digital Pressure 3"),
            New Device(4, "Regulo"),
            New Device(5, "Regulo Pump Controller"),
            New Device(6, "GS4"),
            New Device(7, "GS4, HR Voltage"),
            New Device(8, "GS4, Dual Encoder"),
            New Device(9, "MSFM 2.5"),
            New Device(10, "Cello IS"),
            New Device(11, "Cello IS, Univ. 8ch"),
            New Device(12, "Cello IS, Dual Encoder"),
            New Device(13, "RS-485/MODBUS"),
            New Device(14, "DR3"),
            New Device(15, "DR3 + VAM"),
            New Device(16, "Cathodic Protection"),
            New Device(17, "Cello 4H")
        }

    ' Note the following map to actual channel content in the logger
    Friend ChanCfgText() As String =
        {"Unused",
            "GPI",
            "Analogue Pressure",
            "GPI / Analogue Pressure",
            "CP",
            "Digital Pressure"
            }

    ''' <summary>
    ''' Image of the logger's default memory bank, 64 KB, filled by Read replies and used as the
    ''' source of WriteFromMem packets.
    ''' </summary>
    Friend C4_Memory(65535) As Byte
    ''' <summary>
    ''' Eight banks of 64 KB; Buffer.BlockCopy treats this array as flat, so bank b, address a sits
    ''' at 65536 * b + a.
    ''' </summary>
    Friend C4_ExtendedMemory(7, 65535) As Byte
    ''' <summary>
    ''' In bank 0, addresses from &amp;H8000 up are kept in C4_Memory rather than in the extended
    ''' array.
    ''' </summary>
    Friend Const MEMORYBANK0PARTITION As UInt16 = &H8000
    ''' <summary>
    ''' Current bank, set from TxBuffer when a SetBank reply arrives; DEFAULTMEMORYBANK (&amp;H80)
    ''' routes all traffic to C4_Memory.
    ''' </summary>
    Friend C4_MemoryBank As Short
    Friend Const DEFAULTMEMORYBANK As Byte = &H80
    Friend C4_IOMemory(1023) As Byte
    Friend FirmwareSize As Integer
    Friend FirmwareDigest(15) As Byte

    ''' <summary>
    ''' Fills the expansion-related register values for one expansion code. The no-expansion
    ''' defaults come first: length 90, all eight mappings &amp;HFF, each shadow equal to its
    ''' channel, pullup and debounce 6. Then the changes for that code are applied. mapping and
    ''' shadow need at least eight elements. For REGULO and PUMPCON, a regulomode equal to
    ''' C4S_MODE.REGULO also remaps one more channel and replaces every shadow.
    ''' </summary>
    Friend Sub ExpansionOption(ByVal expansioncode As C4S_EXP, ByVal regulomode As Short, ByRef length As UShort, ByRef digitaldir As Byte, ByRef digitallevel As Byte, ByRef analogdir As Byte, ByRef analoglevel As Byte, ByRef compvoltage As Byte, ByRef expansiondir As Byte, ByRef expansionlevel As Byte, ByRef mapping() As Byte, ByRef shadow() As Byte, ByRef pullup As Byte, ByRef debounce As Byte)
        Dim m As Integer   ' for index

        ' INITIALISE REGISTER CONTENTS TO 'NO EXPANSION' VALUES
        length = 90
        digitaldir = &HF9
        digitallevel = 0
        analogdir = &HF9
        analoglevel = 0
        compvoltage = &HFF
        expansiondir = &H1F
        expansionlevel = 0

        For m = 0 To 7
            mapping(m) = &HFF
            shadow(m) = m
        Next m
        pullup = 6
        debounce = 6

        Select Case expansioncode

            ' NONE still maps channels 1 and 2 to 0.
            Case C4S_EXP.NONE
                mapping(1) = 0
                mapping(2) = 0

                '#################################################################################################################################################################################
            Case C4S_EXP.UNIV8CH
                ' All eight channels map to 0, digitaldir, analogdir, pullup and debounce become
                ' 0, and the length grows to 94.
                length = 94
                digitaldir = 0
                digitallevel = 0
                analogdir = 0
                analoglevel = 0
                expansiondir = 27
                expansionlevel = 10
                For m = 0 To 7
                    mapping(m) = 0
                Next m
                pullup = 0
                debounce = 0

            ' Channels 3 and 4 take 4 and 5, and the shadows of channels 1 to 4 are swapped in
            ' pairs, 1 with 3 and 2 with 4.
            Case C4S_EXP.DUALENC
                expansiondir = 21
                expansionlevel = 5
                mapping(1) = 0
                mapping(2) = 0
                mapping(3) = 4
                mapping(4) = 5
                shadow(1) = 3
                shadow(2) = 4
                shadow(3) = 1
                shadow(4) = 2

            Case C4S_EXP.TDCR3
                length = 110
                expansionlevel = 7
                mapping(0) = 1
                mapping(1) = 0
                mapping(2) = 0
                mapping(3) = 2
                mapping(6) = 3

                '#################################################################################################################################################################################
            Case C4S_EXP.REGULO
                ' Same mapping, length and expansion level as TDCR3 but with different digitaldir
                ' and analogdir; in REGULO mode channel 7 also maps to 0 and every shadow is
                ' replaced by the fixed table below.
                length = 110
                digitaldir = 217
                analogdir = 121
                expansionlevel = 7
                mapping(0) = 1
                mapping(1) = 0
                mapping(2) = 0
                mapping(3) = 2
                mapping(6) = 3
                If regulomode = C4S_MODE.REGULO Then
                    mapping(7) = 0
                    shadow(0) = 3
                    shadow(1) = 0
                    shadow(2) = 1
                    shadow(3) = 24
                    shadow(4) = 27
                    shadow(5) = 43
                    shadow(6) = 59
                    shadow(7) = 10
                End If

            ' Length 92 with the TDCR3-style mapping of channels 0 to 3; in REGULO mode channel 5
            ' maps to 0, with a shadow table that differs from the REGULO one only at channel 4.
            Case C4S_EXP.PUMPCON
                length = 92
                digitaldir = 217
                analogdir = 217
                mapping(0) = 1
                mapping(1) = 0
                mapping(2) = 0
                mapping(3) = 2
                If regulomode = C4S_MODE.REGULO Then
                    mapping(5) = 0
                    shadow(0) = 3
                    shadow(1) = 0
                    shadow(2) = 1
                    shadow(3) = 24
                    shadow(4) = 5
                    shadow(5) = 43
                    shadow(6) = 59
                    shadow(7) = 10
                End If

                '#################################################################################################################################################################################
            Case C4S_EXP.GS4, C4S_EXP.GS4_HIRES, C4S_EXP.GS4_DUALENC
                ' The three GS4 variants share these settings and zero every mapping with
                ' Array.Clear. HIRES adds length 94 with expansiondir 27 and expansionlevel 10, as
                ' for UNIV8CH; DUALENC maps channels 1 and 2 to 4 and 5.
                digitaldir = 3
                digitallevel = 0
                analogdir = 0
                analoglevel = 0
                compvoltage = 3
                Array.Clear(mapping, 0, 8)
                pullup = 252
                debounce = 252
                Select Case expansioncode
                    Case C4S_EXP.GS4_HIRES
                        length = 94
                        expansiondir = 27
                        expansionlevel = 10
                    Case C4S_EXP.GS4_DUALENC
                        expansiondir = 21
                        expansionlevel = 5
                        mapping(1) = 4
                        mapping(2) = 5
                End Select

            ' Channel 1 maps to 4, channel 0 stays &HFF and channels 2 to 7 map to 0.
            Case C4S_EXP.MSFM25
                digitaldir = 3
                digitallevel = 0
                analogdir = 0
                analoglevel = 0
                compvoltage = 3
                expansiondir = 21
                expansionlevel = 5
                mapping(1) = 4
                mapping(2) = 0
                For m = 3 To 7
                    mapping(m) = 0
                Next m
                pullup = 0
                debounce = 0

            ' CELLOIS and CELLOIS_DUALENC set analogdir 248 and compvoltage 249 and map channels 1
            ' and 2 to 0; the dual-encoder variant also uses the swapped shadows of DUALENC.
            Case C4S_EXP.CELLOIS
                analogdir = 248
                analoglevel = 0
                compvoltage = 249
                expansiondir = 21
                expansionlevel = 5
                mapping(1) = 0
                mapping(2) = 0

            Case C4S_EXP.CELLOIS_UNIV8CH
                digitaldir = 0
                digitallevel = 0
                analogdir = 0
                analoglevel = 0
                compvoltage = 0
                expansiondir = 21
                expansionlevel = 5
                For m = 0 To 7
                    mapping(m) = 0
                Next m
                pullup = 0
                debounce = 0

            Case C4S_EXP.CELLOIS_DUALENC
                analogdir = 248
                analoglevel = 0
                compvoltage = 249
                expansiondir = 21
                expansionlevel = 5
                mapping(1) = 0
                mapping(2) = 0
                mapping(3) = 4
                mapping(4) = 5
                shadow(1) = 3
                shadow(2) = 4
                shadow(3) = 1
                shadow(4) = 2

                '#################################################################################################################################################################################
            Case C4S_EXP.RS485_MODBUS
                ' Channel 1 maps to 0 and channels 2 to 7 to 6, while channel 0 keeps &HFF.
                expansiondir = 27
                expansionlevel = 8
                mapping(1) = 0
                For m = 2 To 7
                    mapping(m) = 6
                Next m

            Case C4S_EXP.DR3
                analogdir = 248
                analoglevel = 0
                compvoltage = 249
                mapping(0) = 0
                mapping(1) = 0
                mapping(2) = 0

            Case C4S_EXP.DR3_VAM
                analogdir = 248
                analoglevel = 0
                mapping(0) = 0

                '#################################################################################################################################################################################
            Case C4S_EXP.CP
                analogdir = 240
                analoglevel = 0
                mapping(0) = 0
                mapping(1) = 0
                mapping(2) = 0
                mapping(3) = 0

            ' Length 94, channels 2 and 3 take 4 and 5, all others 0, and the expansion registers
            ' are cleared.
            Case C4S_EXP.HART
                length = 94
                digitaldir = 15
                digitallevel = 0
                analogdir = 12
                analoglevel = 0
                compvoltage = 15
                expansiondir = 0
                expansionlevel = 0
                mapping(0) = 0
                mapping(1) = 0
                mapping(2) = 4
                mapping(3) = 5
                mapping(4) = 0
                mapping(5) = 0
                mapping(6) = 0
                mapping(7) = 0
                pullup = 0
                debounce = 0
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the channel 1 list for an expansion from ChanCfgText entries. The analogue entry
    ''' comes from GetChannel1AnalogCfg, so the two functions must agree on which expansions offer
    ''' one.
    ''' </summary>
    Friend Sub BuildChannel1ComboBox(ByRef ch1cb As System.Windows.Forms.ComboBox, ByVal expansion As C4S_EXP)
        With ch1cb.Items
            .Clear()
            Select Case expansion
                Case C4S_EXP.NONE, C4S_EXP.DUALENC, C4S_EXP.TDCR3, C4S_EXP.REGULO, C4S_EXP.PUMPCON, C4S_EXP.RS485_MODBUS
                    .Add(ChanCfgText(ChanCfg.Unused))
                    .Add(ChanCfgText(ChanCfg.Digital))
                Case C4S_EXP.UNIV8CH, C4S_EXP.CELLOIS_UNIV8CH
                    .Add(ChanCfgText(GetChannel1AnalogCfg(expansion)))
                    .Add(ChanCfgText(ChanCfg.Digital))
                Case C4S_EXP.GS4, C4S_EXP.GS4_HIRES, C4S_EXP.GS4_DUALENC
                    .Add(ChanCfgText(ChanCfg.Unused))
                    .Add(ChanCfgText(GetChannel1AnalogCfg(expansion)))
                Case C4S_EXP.MSFM25
                    .Add(ChanCfgText(ChanCfg.Unused))
                Case C4S_EXP.CELLOIS, C4S_EXP.CELLOIS_DUALENC, C4S_EXP.DR3, C4S_EXP.DR3_VAM
                    .Add(ChanCfgText(ChanCfg.Unused))
                    .Add(ChanCfgText(GetChannel1AnalogCfg(expansion)))
                    .Add(ChanCfgText(ChanCfg.Digital))
                Case C4S_EXP.CP, C4S_EXP.HART
                    .Add(ChanCfgText(GetChannel1AnalogCfg(expansion)))
                Case Else
                    .Add(ChanCfgText(ChanCfg.Unused))
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Maps an expansion to its channel 1 analogue option: UNIV8CH and HART give GPI,
    ''' CELLOIS_UNIV8CH the combined option, and unlisted expansions Unused.
    ''' </summary>
    Friend Function GetChannel1AnalogCfg(ByVal expansion As C4S_EXP) As ChanCfg
        Select Case expansion
            Case C4S_EXP.UNIV8CH, C4S_EXP.HART
                Return ChanCfg.GPI
            Case C4S_EXP.GS4, C4S_EXP.GS4_HIRES, C4S_EXP.GS4_DUALENC, C4S_EXP.CELLOIS, C4S_EXP.CELLOIS_DUALENC, C4S_EXP.DR3, C4S_EXP.DR3_VAM
                Return ChanCfg.Analogue_Pressure
            Case C4S_EXP.CELLOIS_UNIV8CH
                Return ChanCfg.GPI_Analogue_Pressure
            Case C4S_EXP.CP
                Return ChanCfg.CP
            Case Else
                Return ChanCfg.Unused
        End Select
    End Function

    ''' <summary>
    ''' Computes start address, entry count and byte size for 17 profile slots: 0 to 7 are profile
    ''' alarms, 8 to 15 advanced alarms and 16 the pressure-control table. The arrays need at least
    ''' 17 elements and are cleared first, so disabled features leave zeros.
    ''' </summary>
    Friend Sub GetProfileMemoryAlloc(ByRef startaddress() As UInt16, ByRef profilesize() As UInt16, ByRef memorysize() As UInt16)
        Dim n As UInt16
        Dim seq, ac As Integer

        Array.Clear(startaddress, 0, startaddress.Length)
        Array.Clear(profilesize, 0, profilesize.Length)
        Array.Clear(memorysize, 0, memorysize.Length)

        If CurrentFeatures_C4.PressureControl Then
            ' Addresses here are big-endian, high byte first, unlike the little-endian log
            ' pointers.
            startaddress(16) = C4_Memory(TABLEX) * &H100 + C4_Memory(TABLEX + 1)
        End If

        If CurrentFeatures_C4.AdvancedAlarms Then
            For seq = 0 To 7
                n = 2432 + seq * 16
                startaddress(8 + seq) = C4_Memory(n) * &H100 + C4_Memory(n + 1)
                profilesize(8 + seq) = C4_Memory(n + 2) * &H100 + C4_Memory(n + 3)
                ' An advanced alarm uses 6 bytes per entry when bit 7 of its fifth descriptor byte
                ' is set, and 4 otherwise.
                memorysize(8 + seq) = CType(IIf((C4_Memory(n + 4) And 128) = 0, 4, 6) * profilesize(8 + seq), UInt16)
            Next seq
        End If

        If CurrentFeatures_C4.ProfileAlarms Then
            For seq = 0 To 7
                n = 624 + seq * 2
                startaddress(seq) = C4_Memory(n) * &H100 + C4_Memory(n + 1)
            Next seq

            Dim endaddress As UInt16
            For seq = 0 To 7
                If startaddress(seq) > 0 Then
                    ' Find the next profile start above this one
                    endaddress = 63488

                    ' A profile alarm has no stored size, so it extends to the nearest start at or
                    ' above it among the other profile alarms, the advanced alarms and the
                    ' pressure-control table, and never past 63488. For example, starts of 60000
                    ' and 61000 with the table at 62000 give the first a size of 1000.
                    If CurrentFeatures_C4.PressureControl Then
                        If startaddress(16) < endaddress Then endaddress = startaddress(16)
                    End If
                    For ac = 0 To 7
                        If CurrentFeatures_C4.AdvancedAlarms Then
                            n = startaddress(8 + ac)
                            If n > 0 AndAlso
                              n >= startaddress(seq) AndAlso
                              n < endaddress Then
                                endaddress = n
                            End If
                        End If
                        ' The alarm's own entry is skipped, but another profile alarm at the same
                        ' start gives it a size of 0.
                        If ac <> seq Then
                            n = startaddress(ac)
                            If n > 0 AndAlso
                               n >= startaddress(seq) AndAlso
                               n < endaddress Then
                                endaddress = n
                            End If
                        End If
                    Next ac
                    profilesize(seq) = endaddress - startaddress(seq)
                    memorysize(seq) = profilesize(seq)
                End If
            Next seq
        End If

    End Sub

    ''' <summary>
    ''' Returns the first channel whose byte at 656 + channel has bit 3 set, or -1 when none has.
    ''' </summary>
    Friend Function FindEnabledLPPControlChannel() As Short
        Dim ch As Integer
        For ch = 0 To 7
            If (C4_Memory(656 + ch) And 8) > 0 Then Return ch
        Next ch
        Return -1
    End Function

    '#################################################################################
    '	Logger Edit and Read commands
    '#################################################################################

    Friend Sub C4_DumpLoggerHeader(ByVal tw As IO.StreamWriter, ByRef serialnumber As String, ByRef fwsize As String, ByRef fwdigest As String)
        ' serialnumber, fwsize and fwdigest passed as Nothing suppress their lines. Size and
        ' digest print "n/a" without FWSizeAndDigest, and a serial whose Val is not positive
        ' prints as unknown.
        tw.WriteLine("---------- LOGGER HEADER ----------")
        tw.WriteLine()
        ' Version 412 prints as 4.12.
        tw.WriteLine("      Logger: " & CurrentFeatures_C4.Name & " " & FormatNumber(CurrentFeatures_C4.Version / 100, 2))
        If serialnumber IsNot Nothing Then
            tw.WriteLine("  Serial No.: " & CStr(IIf(Val(serialnumber) > 0, serialnumber, "Unknown in logger")))
        End If
        If fwsize IsNot Nothing Then
            tw.WriteLine("    F/W size: " & CStr(IIf(CurrentFeatures_C4.FWSizeAndDigest, fwsize, "n/a")))
        End If
        If fwdigest IsNot Nothing Then
            tw.WriteLine("  F/W digest: " & CStr(IIf(CurrentFeatures_C4.FWSizeAndDigest, fwdigest, "n/a")))
        End If
        tw.WriteLine("    PC Clock: " & Form1a.MyForm1.PCClockLabel.Text)
        tw.WriteLine("Logger Clock: " & Form1a.MyForm1.LoggerClockLabel.Text)
        tw.Write("    Features: ")
        ' The three masks are printed as six 4-digit hex groups, from the high half of Code3 to
        ' the low half of Code1.
        tw.Write((CurrentFeatures_C4.Code3 >> 16).ToString("X4") & " " & (CurrentFeatures_C4.Code3 And &HFFFF).ToString("X4") & " ")
        tw.Write((CurrentFeatures_C4.Code2 >> 16).ToString("X4") & " " & (CurrentFeatures_C4.Code2 And &HFFFF).ToString("X4") & " ")
        tw.WriteLine((CurrentFeatures_C4.Code1 >> 16).ToString("X4") & " " & (CurrentFeatures_C4.Code1 And &HFFFF).ToString("X4"))
        tw.WriteLine()
    End Sub

    Friend Sub C4_DumpNotepad(ByVal tw As IO.StreamWriter)
        tw.WriteLine("---------- NOTEPAD ----------")
        tw.WriteLine()
        ' Lines are numbered from 01 with two digits and a space.
        For n As Integer = 1 To C4_LoggerNotepad.Count
            tw.WriteLine(n.ToString("00 ") & C4_LoggerNotepad.Lines(n))
        Next n
        tw.WriteLine()
    End Sub

    Friend Sub C4_DumpMemory(ByVal tw As IO.StreamWriter)
        Dim startaddress As UInt16

        tw.WriteLine("---------- MEMORY DUMP ----------")
        tw.WriteLine()

        ' Dumps fixed regions whose extents depend on features; the main area runs from 64 to 2895
        ' with a GSM modem and to 815 otherwise.
        C4_MemoryToHexAndAnnotate(tw, 64, IIf(CurrentFeatures_C4.GSMModem, 2895, 815))

        If CurrentFeatures_C4.WITS Or CurrentFeatures_C4.FullHardwareOptions Then
            C4_MemoryToHexAndAnnotate(tw, 8192, IIf(CurrentFeatures_C4.FullHardwareOptions, 9471, 8703))
        End If

        C4_MemoryToHexAndAnnotate(tw, 12288, 13311)

        ' Hardware configuration data
        If CurrentFeatures_C4.BasicHardwareOptions Then
            C4_MemoryToHexAndAnnotate(tw, HWCFG, HWCFG + IIf(CurrentFeatures_C4.FullHardwareOptions, 127, 31))
        End If

        If CurrentFeatures_C4.FullHardwareOptions Then C4_MemoryToHexAndAnnotate(tw, HWMAP, HWMAP + HWMAP_Maxlength - 1)
        If CurrentFeatures_C4.FullHardwareOptions Then
            ' Backup cell data
            C4_MemoryToHexAndAnnotate(tw, HWLI, HWLI + 79)
            C4_MemoryToHexAndAnnotate(tw, HWALK, HWALK + 79)
        End If

        ' The tail of the image is dumped from 64768, or from 64000 for pressure control. For
        ' IsRegulo with a nonzero level count the start moves to the profile area and is aligned
        ' down to 16. With 11 levels and bit 7 set, 64512 - 10080 / 11 ≈ 63595.6 rounds to 63596
        ' and aligns to 63584; with 6 or more levels and bit 7 clear, the start stays 64000.
        startaddress = 64768
        If CurrentFeatures_C4.PressureControl Then
            startaddress = 64000
            If CurrentFeatures_C4.IsRegulo Then
                Dim maxlevel As Byte
                maxlevel = C4_Memory(PROFTB) And &H7F
                If maxlevel > 0 Then
                    If (C4_Memory(PROFTB) And 128) > 0 Then
                        startaddress = 64512 - 10080 / maxlevel
                    ElseIf maxlevel < 6 Then
                        startaddress = 64512 - 2880 / maxlevel
                    End If
                    startaddress = startaddress And &HFFF0US
                End If
            End If
        End If
        C4_MemoryToHexAndAnnotate(tw, startaddress, IIf(CurrentFeatures_C4.GSMModem, 65535, 65023))

        ' Memory bank1 data
        If CurrentFeatures_C4.LastGSMNonRegister Or CurrentFeatures_C4.FullHardwareOptions Or CurrentFeatures_C4.SystemLog Then
            tw.WriteLine("---------- MEMORY BANK 1 DUMP ----------")
            tw.WriteLine()
            ' Bank 1 starts at 64512 with SystemLog, otherwise at 65024 with FullHardwareOptions,
            ' otherwise at 65280.
            startaddress = IIf(CurrentFeatures_C4.SystemLog, 64512, IIf(CurrentFeatures_C4.FullHardwareOptions, 65024, 65280))
            C4_ExtendedMemoryToHex(tw, 1, startaddress, 65535)
        End If

        ' Memory bank2 data
        If CurrentFeatures_C4.FullHardwareOptions Then
            tw.WriteLine("---------- MEMORY BANK 2 DUMP ----------")
            tw.WriteLine()
            C4_ExtendedMemoryToHex(tw, 2, IIf(CurrentFeatures_C4.SensorLog, 64256, 64768), 65535)
        End If

    End Sub

    ''' <summary>
    ''' Writes rows of 16 bytes. Each row opens with a 4-digit hex address at a 16-byte boundary and
    ''' closes at the next boundary or at the end address; a start that is not on a boundary gives a
    ''' first row without an address.
    ''' </summary>
    Private Sub C4_MemoryToHexAndAnnotate(ByRef tw As IO.StreamWriter, ByVal startaddress As UInt16, ByVal endaddress As UInt16)
        ' Write start addresses as well as adresses after every block boundary to the known end of memory
        Dim x As Integer
        Dim add As String

        add = ""
        For x = startaddress To endaddress
            If (x And C4_LingerTimeout) = 0 Then add = x.ToString("X4")
            add = add & " " & C4_Memory(x).ToString("X2")
            If (x And C4_LingerTimeout) = C4_LingerTimeout OrElse x = endaddress Then
                ' LSet pads to 52 characters, exactly an address plus 16 " XX" groups, so each
                ' row's annotation for its aligned base address lines up in one column.
                tw.WriteLine(LSet(add, 52) & C4_MemoryAnnotation((x And &HFFF0US)))
            End If
        Next x
        tw.WriteLine()
    End Sub

    ''' <summary>
    ''' Returns text describing the 16-byte row at an aligned address, or an empty string for rows
    ''' it does not know; many rows appear only when the matching feature or GPRS mode is active.
    ''' </summary>
    Private Function C4_MemoryAnnotation(ByVal address As UInt16) As String
        Dim s As String
        Dim channel, channeltype As Integer
        Dim gprs As Boolean

        s = ""
        ' GPRS text is used only when the logger is GPRS-capable and bit 7 of byte 664 is set;
        ' otherwise dial-out text is shown.
        gprs = C4_GPRScapable And (C4_Memory(664) And 128) > 0

        Select Case address
            Case 80
                s = "Channels: "
                For channel = 0 To 7
                    If channel = 0 And C4_ShaftEncoder Then
                        s = s & "ShEnc "
                    Else
                        ' Channel type bytes sit every two bytes from 80; the &H8F mask keeps bit
                        ' 7, so 135 is shown as HR voltage.
                        channeltype = C4_Memory(80 + channel * 2) And &H8F
                        Select Case channeltype
                            Case 1 : s = s & "Event "
                            Case 2 : s = s & "StAlm "
                            Case 3 : s = s & "State "
                            Case 4 : s = s & "Index "
                            Case 5 : s = s & "Count "
                            Case 6 : s = s & "Trans "
                            Case 7 : s = s & "Freq "
                            Case 8 : s = s & "CSOEc "
                            Case 9 : s = s & "Volt "
                            Case 10 : s = s & "GSMCe "
                            Case 11 : s = s & "? "
                            Case 12 : s = s & "HRSum "
                            Case 13 : s = s & "Sum "
                            Case 14 : s = s & "DbLog "
                            Case 15 : s = s & "HREv "
                            Case 135 : s = s & "HRVo "
                            Case Else : s = s & "-- "
                        End Select
                    End If
                Next channel

            Case 96
                Dim setting As Byte
                setting = C4_Memory(96)
                ' Bit 0 shows logging or standby, bit 2 rotating or store-until-full, and bit 5 a
                ' 1 or 10 second resolution; byte 97 is the timebase count and byte 98 its unit.
                s = CStr(IIf((setting And 1) > 0, "Logging", "Standby"))
                s = s & ", Recording mode: " & CStr(IIf((setting And 4) > 0, "rotating", "store until full"))
                s = s & ", Time Res: " & CStr(IIf((setting And 32) > 0, "1", "10")) & " sec"
                s = s & ", Timebase: " & C4_Memory(97) & " "
                Select Case C4_Memory(98)
                    Case 0 : s = s & "sec"
                    Case 1 : s = s & "mins"
                    Case 2 : s = s & "hours"
                    Case Else : s = s & "?"
                End Select

            Case 656
                If CurrentFeatures_C4.GSMModem Then
                    s = "Remote comms mode: "
                    If gprs Then
                        s = s & "GPRS (" & CStr(IIf((C4_Memory(664) And 16) <> 0, "EP)", "msgs)"))
                    Else
                        s = s & CStr(IIf((C4_Memory(664) And 16) <> 0, "SMS", "Data call"))
                    End If
                End If

            Case 736
                If CurrentFeatures_C4.ModemAlwaysOn Then
                    s = "Modem always on: "
                    Dim mao As Byte
                    mao = C4_Memory(Logger_C4_Protocol.MAO)
                    ' Always-on counts as enabled when bit 6 is set, or, with ExtendedMAO, when
                    ' any of bits 4 to 6 is set. The low nibble is the polling interval in
                    ' 5-second steps (3 gives 15 sec, 0 means disabled) and bit 7 enables CLI
                    ' match.
                    If (mao And 64) > 0 _
                      Or (CurrentFeatures_C4.ExtendedMAO AndAlso
                          (mao And &H70) > 0) Then
                        s = s & "enabled"
                        s = s & ", Polling: " & CStr(IIf((mao And 15) = 0, "disabled", CStr((mao And 15) * 5) & " sec"))
                        s = s & ", "
                        If CurrentFeatures_C4.ExtendedMAO Then
                            Select Case mao And &H70
                                Case &H10, &H50 : s = s & "Undefined"
                                Case &H20 : s = s & "GPRS+PDP"
                                Case &H30 : s = s & "SMS+CSD+GPRS+PDP"
                                Case &H40 : s = s & "SMS+CSD"
                                Case &H60 : s = s & "GPRS"
                                Case &H70 : s = s & "SMS+CSD+GPRS"
                            End Select
                        Else
                            Select Case mao And &H30US
                                Case 0 : s = s & "SMS+CSD"
                                Case &H10 : s = s & "GPRS"
                                Case &H20 : s = s & "SMS+CSD+GPRS"
                                Case &H30 : s = s & "Undefined"
                            End Select
                        End If
                        s = s & ", CLI match: " & CStr(IIf((mao And 128) > 0, "enabled", "disabled"))
                        s = s & ", Reset modem: "
                        Dim mar As Byte
                        mar = C4_Memory(MAOREG)
                        ' &HFF means the reset is disabled; otherwise &H85, for example, keeps 5
                        ' steps and shows 02:30.
                        If mar = &HFFUS Then
                            s = s & "disabled"
                        Else
                            s = s & DateTime.FromBinary(0).AddMinutes((mar And &H3FUS) * &H1EUS).ToString("HH:mm")     ' remove validity flag by masking then scale by 30 minutes
                        End If
                    Else
                        s = s & "disabled"
                    End If
                End If

            Case 768
                If CurrentFeatures_C4.BasicAlarms Then
                    If gprs Then
                        s = "GPRS server URL:         " & MemoryArrayToString(768, 32)
                    Else
                        s = "Dial-out #1:             " & MemoryArrayToString(768, 16)
                    End If
                End If

            Case 784
                If CurrentFeatures_C4.BasicAlarms And Not gprs Then
                    s = "Dial-out #2:             " & MemoryArrayToString(784, 16)
                End If

            Case 800
                If CurrentFeatures_C4.BasicAlarms Then
                    If gprs Then
                        s = "GPRS server port:        " & MemoryArrayToString(800, 5)
                    Else
                        s = "Dial-out #3:             " & MemoryArrayToString(800, 16)
                    End If
                End If

            Case 816
                If CurrentFeatures_C4.GSMModem Then
                    s = "Pressure control msg #1: " & MemoryArrayToString(816, 16)
                End If

            Case 832
                If CurrentFeatures_C4.GSMModem Then
                    s = "Alarm & data msgs:       " & MemoryArrayToString(832, 16)
                End If

            Case 848
                If CurrentFeatures_C4.GSMModem Then
                    s = "Own number:              " & MemoryArrayToString(848, 16)
                End If

            Case 864
                If CurrentFeatures_C4.GSMModem Then
                    Dim imsi As String
                    imsi = MemoryArrayToString(864, 16)
                    s = "SIM IMSI:                " & imsi & "  " + FindNetworkFromIMSI(imsi).LongNameAndCountry()
                End If

            Case 880
                If CurrentFeatures_C4._5PagerSMSNums Then
                    s = "Pressure control msg #2: " & MemoryArrayToString(880, 16)
                End If

            Case 896
                If CurrentFeatures_C4._5PagerSMSNums Then
                    s = "Pressure control msg #3: " & MemoryArrayToString(896, 16)
                End If

            Case 912
                If CurrentFeatures_C4._5PagerSMSNums Then
                    s = "Pressure control msg #4: " & MemoryArrayToString(912, 16)
                End If

            Case 928
                If CurrentFeatures_C4._5PagerSMSNums Then
                    s = "Pressure control msg #5: " & MemoryArrayToString(928, 16)
                End If

            Case 960
                If gprs Then
                    s = "GPRS APN server name: " & MemoryArrayToString(960, 32)
                End If

            Case 992
                If gprs Then
                    s = "GPRS APN user name:   " & MemoryArrayToString(992, 32)
                End If

            Case 1024
                If gprs Then
                    s = "GPRS APN password:    " & MemoryArrayToString(1024, 16)
                End If

            Case 1072
                If gprs And CurrentFeatures_C4.GPRSAPN2 Then
                    s = "GPRS APN2 server name: " & MemoryArrayToString(1072, 16)
                End If

            Case 1088
                If gprs And CurrentFeatures_C4.GPRSAPN2 Then
                    s = "GPRS APN2 user name:   " & MemoryArrayToString(1088, 16)
                End If

            Case 1104
                If gprs And CurrentFeatures_C4.GPRSAPN2 Then
                    s = "GPRS APN2 password:    " & MemoryArrayToString(1104, 16)
                End If

            Case GPRSCSD1
                If CurrentFeatures_C4.ModemAlwaysOn Then
                    s = "CLI match #1: " & MemoryArrayToString(GPRSCSD1, 16)
                End If

            Case GPRSCSD2
                If CurrentFeatures_C4.ModemAlwaysOn Then
                    s = "CLI match #2: " & MemoryArrayToString(GPRSCSD2, 16)
                End If

            Case 8208
                s = "WITS server URL 1:  " & MemoryArrayToString(8208, 48)
            Case 8256
                s = "WITS server port 1: " & MemoryArrayToString(8256, 5)
            Case 8272
                s = "WITS server URL 2:  " & MemoryArrayToString(8261, 48)
            Case 8304
                s = "WITS server port 2: " & MemoryArrayToString(8309, 5)
            Case 8320
                s = "WITS server URL 3:  " & MemoryArrayToString(8314, 48)
            Case 8352
                s = "WITS server port 3: " & MemoryArrayToString(8362, 5)
            Case 8368
                s = "WITS server URL 4:  " & MemoryArrayToString(8367, 48)
            Case 8400
                s = "WITS server port 4: " & MemoryArrayToString(8415, 5)

            Case HWLI
                s = "Li cell: " & MemoryArrayToString(HWLI + 4, 30)

            Case HWLI + 32
                ' The numeric row is shown only when byte 1 is below &HFF and the text starts with
                ' a nonzero byte. Byte 2 is the capacity in tenths of Ah, bytes 3 and 4
                ' temperatures offset by 40, and byte 6 a current in tenths of mA; the second
                ' current is read n bytes after byte 5, where n is byte 5's value. Values 23, 20
                ' and 100 show "2.3Ah, -20..+60 deg.C".
                If C4_Memory(HWLI + 1) < &HFFUS And C4_Memory(HWLI + 4) > 0 Then
                    s = CStr(C4_Memory(HWLI + 32 + 2) / 10) &
                        "Ah, " & (C4_Memory(HWLI + 32 + 3) - 40).ToString("+0;-0") &
                        ".." & (C4_Memory(HWLI + 32 + 4) - 40).ToString("+0;-0") & " deg.C" &
                        ", " & CStr(C4_Memory(HWLI + 32 + 6) / 10) &
                        ".." & CStr(C4_Memory(HWLI + 32 + 5 + C4_Memory(HWLI + 32 + 5)) / 10) & " mA"
                End If

            Case HWALK
                s = "Alk cell: " & MemoryArrayToString(HWALK + 4, 30)

            Case HWALK + 32
                If C4_Memory(HWALK + 1) < &HFFUS And C4_Memory(HWALK + 4) > 0 Then
                    s = CStr(C4_Memory(HWALK + 32 + 2) / 10) &
                        "Ah, " & (C4_Memory(HWALK + 32 + 3) - 40).ToString("+0;-0") &
                        ".." & (C4_Memory(HWALK + 32 + 4) - 40).ToString("+0;-0") & " deg.C" &
                        ", " & CStr(C4_Memory(HWALK + 32 + 6) / 10) &
                        ".." & CStr(C4_Memory(HWALK + 32 + 5 + C4_Memory(HWALK + 32 + 5)) / 10) & " mA"
                End If
        End Select

        ' A leading space separates the annotation from the padded hex.
        If s.Length > 0 Then s = " " & s
        Return s
    End Function

    ''' <summary>
    ''' Same 16-byte rows as C4_MemoryToHexAndAnnotate, taken from one bank of C4_ExtendedMemory and
    ''' without annotations.
    ''' </summary>
    Private Sub C4_ExtendedMemoryToHex(ByRef tw As IO.StreamWriter, ByVal bank As Byte, ByVal startaddress As UInt16, ByVal endaddress As UInt16)
        ' Write start addresses as well as addresses after every block boundary to the known end of memory
        Dim x As Integer
        Dim add As String

        add = ""
        For x = startaddress To endaddress
            If (x And C4_LingerTimeout) = 0 Then add = x.ToString("X4")
            add = add & " " & C4_ExtendedMemory(bank, x).ToString("X2")
            If (x And C4_LingerTimeout) = C4_LingerTimeout OrElse x = endaddress Then tw.WriteLine(add)
        Next x
        tw.WriteLine()
    End Sub

    ''' <summary>
    ''' Queues one HWMAP read and spins with DoEvents until C4_HWMAPRead becomes True. Returns False
    ''' if the map was already read or the read completed, and True if the logger detaches while
    ''' waiting; the loop has no other exit.
    ''' </summary>
    Friend Function ReadHWMAP() As Object
        If C4_HWMAPRead Then Return False
        C4_CQAddRead(HWMAP, HWMAP_Maxlength, EventHandlerTypes.CommsEvent.C4_HWMAPRead, 1)
        Do Until C4_HWMAPRead
            My.Application.DoEvents()
            If LoggerAttached = False Then Return True
        Loop
        Return False
    End Function

    ''' <summary>
    ''' Reads memory with a text command, "D" plus the start and end addresses as 4-digit hex and a
    ''' carriage return, and parses the hex reply straight into C4_Memory. Returns True on timeout
    ''' and False on success.
    ''' </summary>
    Friend Function C4_CM_Read(ByVal startaddress As UInt16, ByVal count As Short) As Boolean
        Dim timeoutdate As Date
        Dim command As String = "D"
        Dim start As String = startaddress.ToString("X4")
        Dim finish As Integer = startaddress + count - 1
        Dim expected, lastlength As Integer
        Dim reply As String
        Dim pointer As Integer

        Comms.LoggedSerialStringWrite(command & start & finish.ToString("X4") & vbCr)
        ' The reply holds two hex characters per byte, one extra character per 16-byte group and
        ' one more besides, so 32 bytes give 1 + 64 + 2 = 67 characters.
        expected = 1 + count * 2 + (count + 15) \ 16
        lastlength = -1
        ' The 1-second limit restarts whenever the waiting count changes, so only a 1 s stall
        ' gives up. The loop ends only when the count equals expected exactly, so a longer reply
        ' also ends in the timeout.
        Do
            If lastlength <> Comms.SerialBytesToRead() Then
                lastlength = Comms.SerialBytesToRead()
                timeoutdate = DateTime.Now.AddSeconds(1)
            ElseIf DateTime.Now > timeoutdate Then
                Return True
            End If
        Loop Until lastlength = expected

        ' copy whole string
        reply = Comms.LoggedSerialReadExisting(-1)

        ' inspect each character
        pointer = 1
        ' pointer grows by one at the start of each 16-byte group, stepping over that group's
        ' extra character: byte 0 is read from position 2 and byte 16 from 3 + 32 = 35.
        For offset As Integer = 0 To count - 1
            If offset Mod 16 = 0 Then pointer = pointer + 1
            C4_Memory(startaddress + offset) = Hex2Dec(reply, pointer + offset * 2)
        Next offset
        Return False
    End Function

    ''' <summary>
    ''' Copies changed bytes from newmemory into C4_Memory over startadd to endadd and queues writes
    ''' that cover them, returning True if anything differed. WriteFromMem reads C4_Memory when the
    ''' packet is built, so the queued writes send the updated image.
    ''' </summary>
    Friend Function WriteMemoryDiffs(ByRef newmemory() As Byte, ByVal startadd As UInt16, ByVal endadd As UInt16) As Boolean
        ' blockstart 0 means no block is open.
        Dim blockstart As UInt16 = 0
        Dim blockend, lingercount As UInt16
        WriteMemoryDiffs = False
        For n As UInt16 = startadd To endadd
            If C4_Memory(n) <> newmemory(n) Then
                WriteMemoryDiffs = True
                C4_Memory(n) = newmemory(n)
                ' A change 128 or more bytes past the open block's start closes that block first,
                ' keeping each write within C4_DataBlockSize.
                If blockstart > 0 AndAlso n - blockstart >= C4_DataBlockSize Then
                    C4_CQAddWrite(blockstart, blockend - blockstart + 1, EventHandlerTypes.CommsEvent.None, 1)
                    blockstart = 0
                End If
                If blockstart = 0 Then blockstart = n
                blockend = n
                lingercount = 0
            ElseIf blockstart > 0 Then
                ' Up to 15 unchanged bytes after a change stay inside the block and are rewritten
                ' with it, and the 16th closes it. Changes at 100, 101 and 110 followed by no
                ' others become one 11-byte write when address 126 is reached.
                lingercount = lingercount + 1
                If lingercount > C4_LingerTimeout Then
                    C4_CQAddWrite(blockstart, blockend - blockstart + 1, EventHandlerTypes.CommsEvent.None, 1)
                    blockstart = 0
                End If
            End If
        Next n
        ' A block still open when the range ends is flushed here.
        If blockstart > 0 Then C4_CQAddWrite(blockstart, blockend - blockstart + 1, EventHandlerTypes.CommsEvent.None, 1)
    End Function

End Module
