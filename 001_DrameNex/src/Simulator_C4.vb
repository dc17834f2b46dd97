' Simulates a serial data logger entirely in memory, so the host code can talk to it as if a real
' device were attached. A 64 KB byte array holds the logger's RAM, clock registers and
' non-volatile settings, with optional extra banks, and most routines read or write it at fixed
' addresses. Received bytes in Simu_RxBuffer drive a state machine that wakes on any byte and then
' enters computer, terminal or EP packet mode; replies go into a circular transmit queue that a
' one-shot timer hands to SerialPort1_DataReceived. A half-second clock timer advances the
' simulated time and writes headers and samples into per-channel circular log areas.
' Simu_Initialise must run before anything else, and LoadLoggerInfoFile can replace the memory
' image from a saved text file.
Imports System.IO

Module Simulator_C4
    ''' <summary>
    ''' Timeouts in this group count ticks of Simu_CommsTimer, whose interval Simu_Initialise sets
    ''' to 107 ms: 10 ticks is about 1.07 s, 15 about 1.6 s and 200 about 21.4 s.
    ''' Simu_CommsTimer_Tick decrements CommsTimeout and InterCharTimeout and acts when one reaches
    ''' zero; DELAYTIMEOUT is also written as a plain value into non-volatile bytes &amp;H5006 and
    ''' &amp;H6023.
    ''' </summary>
    Private Const WAKEUPMODETIMEOUT As Integer = 10
    Private Const COMPUTERMODETIMEOUT As Integer = 15
    Private Const TERMINALMODETIMEOUT As Integer = 200
    Private Const EPMODETIMEOUT As Integer = 200
    Private Const EPINTERCHARTIMEOUT As Integer = 10
    Private Const DELAYTIMEOUT As Integer = 20
    ''' <summary>
    ''' The receive and transmit arrays use these values as upper bounds, so each holds 257 bytes;
    ''' the transmit ring indexes Mod SIMU_TXBUFFERSIZE and so never touches its last element.
    ''' </summary>
    Friend Const SIMU_TXBUFFERSIZE As Integer = 256
    Friend Const SIMU_RXBUFFERSIZE As Integer = 256
    ''' <summary>
    ''' These are Windows Forms timers, so Tick runs on the UI thread and handlers never overlap
    ''' each other, but the Application.DoEvents loops in ProcessCTCommand let transmit, receive and
    ''' clock ticks run in the middle of a command.
    ''' </summary>
    Private WithEvents Simu_CommsTimer As Timer
    Friend WithEvents Simu_RxTimer As Timer
    Friend WithEvents Simu_TxTimer As Timer
    Friend WithEvents Simu_ClockTimer As Timer
    ''' <summary>
    ''' ClockTimer_Tick adds exactly this many milliseconds per tick, so simulated time follows the
    ''' tick count rather than the PC clock, and the per-tick event counters count half-seconds.
    ''' </summary>
    Friend Const SIMU_CLOCKINTERVAL As Integer = 500

    ''' <summary>
    ''' Set only by LoadLoggerInfoFile in this module; SecondsTickTimer_Simulator does nothing until
    ''' it is True.
    ''' </summary>
    Friend Simu_Running As Boolean = False
    Friend Simu_Version As String
    ''' <summary>
    ''' Main address space, dimensioned to 65536 bytes so any UShort address is in range.
    ''' SimuReadMemoryByte treats &amp;H0000-&amp;H3FFF as RAM, &amp;H4000-&amp;H4FFF as clock
    ''' registers and the rest as non-volatile settings.
    ''' </summary>
    Friend Simu_Memory As Byte()
    ''' <summary>
    ''' Extra 64 KB banks indexed (bank, address); the bank count comes from byte &amp;H1D1, and
    ''' Simu_AllocateExtendedMemory reallocates the array, losing its contents.
    ''' </summary>
    Friend Simu_ExtendedMemory As Byte(,)
    Friend Simu_Features As Logger_C4_Protocol.Features_C4

    ''' <summary>
    ''' Bytes waiting to be interpreted, always kept from index 0 with Simu_RxBufferCount giving how
    ''' many are valid; in EP mode index 0 holds the packet length.
    ''' </summary>
    Friend Simu_RxBuffer(SIMU_RXBUFFERSIZE) As Byte
    Friend Simu_RxBufferCount As Short = 0
    ''' <summary>
    ''' Circular transmit queue: Simu_TxBufferOutdex is the oldest byte and Simu_TxBufferCount the
    ''' number queued, so TxBytes and TxString write at (Outdex + Count) Mod SIMU_TXBUFFERSIZE and
    ''' only raise the count.
    ''' </summary>
    Friend Simu_TxBuffer(SIMU_TXBUFFERSIZE) As Byte
    Friend Simu_TxBufferOutdex As Short = 0
    Friend Simu_TxBufferCount As Short = 0
    ''' <summary>
    ''' Simu_Baudrate is the rate the simulated port talks at, and output is dropped whenever it
    ''' differs from SerialPort1.BaudRate. ChangeBaudRate only sets Simu_NewBaudRate, Simu_Sleep
    ''' restores both from Simu_DefaultBaudRate, and the terminal command JFIX copies the current
    ''' rate into the default.
    ''' </summary>
    Friend Simu_Baudrate As Integer = 1200
    Friend Simu_NewBaudRate As Integer = 1200
    Friend Simu_DefaultBaudRate As Integer = 1200
    Dim Initialised As Boolean = False
    ''' <summary>
    ''' Link state driven by Simu_ProcessReceivedChars: Sleep until any byte arrives, Wakeup until a
    ''' mode letter, then Computer, Terminal or EP until a timeout or quit returns to Sleep; Delay
    ''' only waits out its timeout after a wrong password.
    ''' </summary>
    Dim CommsMode As LoggerState = LoggerState.Sleep
    Private Enum LoggerState
        Sleep
        Wakeup
        Terminal
        Computer
        EP
        Delay
    End Enum
    ''' <summary>
    ''' Decides what ProcessCTCommand does with the next completed line in Terminal or Computer
    ''' mode; Outputting means a command is still sending, so only a CR is acted on.
    ''' </summary>
    Dim InputMode As CTInputMode = CTInputMode.Command
    Private Enum CTInputMode
        Command
        Notepad
        MemoryModify
        ValidatePassword
        Password1
        Password2
        Outputting
    End Enum

    ''' <summary>
    ''' Both are decremented by Simu_CommsTimer_Tick and 0 means disabled. CommsTimeout puts the
    ''' logger to sleep on expiry; InterCharTimeout discards a partly received EP packet.
    ''' </summary>
    Dim CommsTimeout As Short = 0
    Dim InterCharTimeout As Short = 0
    Dim InputString As String = ""
    ''' <summary>
    ''' Unrecognised wake-up bytes tolerated: set to 2 when leaving Sleep, so the second non-mode
    ''' byte sends the logger back to sleep.
    ''' </summary>
    Dim CharLimit As Short
    Dim MemoryModifyAddress As UShort
    ''' <summary>
    ''' EP reply buffer: byte 0 is the length, byte 1 the logger address, payload from byte 2 and
    ''' the checksum at the index equal to the length. It survives between packets so a repeated
    ''' sequence number can be answered by resending it unchanged.
    ''' </summary>
    Dim EPPacket(255) As Byte
    ''' <summary>
    ''' Last sequence numbers of multi-packet EP B, W and P transfers; -1 means none in progress,
    ''' and ProcessEPPacket resets all three to -1 except the one for the command just received.
    ''' </summary>
    Dim LastEP_W_Seq As Short
    Dim LastEP_P_Seq As Short
    ''' <summary>
    ''' Notepad cursor shared by EP P (next byte to send) and EP W (where the last chunk started, so
    ''' a retried chunk is rewritten in place rather than appended).
    ''' </summary>
    Dim LastNotepadLine As UShort
    Dim LastEP_B_Seq As Short
    ''' <summary>
    ''' Set by the terminal W command so the notepad is emptied only when the first new line
    ''' arrives; Simu_Sleep and ClearNotepad cancel it.
    ''' </summary>
    Dim ClearNotepadRequest As Boolean = False
    ''' <summary>
    ''' Tested by the long output loops of B, D and P. Simu_Sleep sets it, a CR received while
    ''' Outputting sets it, and the Command branch of ProcessCTCommand clears it before each
    ''' command.
    ''' </summary>
    Dim AbortComms As Boolean = False
    ''' <summary>
    ''' An empty Password means none is set. PasswordValid gates every EP command except Q, V and z;
    ''' it is recomputed on each EP wake-up and set by a correct z packet.
    ''' </summary>
    Dim Password As String = ""
    Dim Password1 As String
    Dim PasswordValid As Boolean = True
    Friend Simu_CommsCableAttached As Boolean = True
    Friend Simu_FirmwareSize As Integer = 0
    Friend Simu_FirmwareDigest(15) As Byte
    ''' <summary>
    ''' Seconds left on the simulated water valve, or -1 when idle; started by writes to &amp;H103
    ''' in SimuWriteMemoryByte and counted down by SecondsTickTimer_Simulator.
    ''' </summary>
    Friend Simu_WaterValveTimer As Short = -1
    ''' <summary>
    ''' Simulated logger time. Clock_DayOfWeek is kept separately in 0-6 and only stepped when the
    ''' date changes, so a day-of-week written through the clock registers stays offset from the
    ''' real weekday.
    ''' </summary>
    Private Clock As Date
    Private Clock_DayOfWeek As Short
    ''' <summary>
    ''' Working copy of the channel being processed by ClockTimer_Tick. CheckSpace, WriteHeader,
    ''' NextAddress and the byte helpers read these module fields instead of taking parameters, so
    ''' they only make sense inside that loop; ChanStart and ChanEnd are written back to memory at
    ''' the end of each channel's pass.
    ''' </summary>
    Private ChanNum As Short
    Private ChanStart As UShort
    Private ChanEnd As UShort
    Private ChanLimit As UShort
    Private ChanBank As Byte
    ''' <summary>
    ''' Cursor for a B dump, shared by the terminal and EP paths: InitialiseBinaryDump sets it and
    ''' RawReadBinaryDumpDataByteAndInc advances it, wrapping at BinaryDumpLimit.
    ''' </summary>
    Private BinaryDumpAddress As UShort
    Private BinaryDumpEnd As UShort
    Private BinaryDumpLimit As UShort
    Private BinaryDumpBank As Byte
    Private BinaryDumpSize As UShort
    Private BinaryDumpChannel As Short
    Private EventIntervalCounter(7) As Short
    Private PulseCounter(7) As Integer
    Private PulseChannel As Short = -1
    Private PulseSemaphore As Boolean = False
    ''' <summary>
    ''' FirstHeader makes a channel write a header before its first record after StartLogging;
    ''' FirstLog makes the first update of Count and Summary channels only reset their accumulators.
    ''' </summary>
    Private FirstHeader(7) As Boolean
    Private FirstLog(7) As Boolean
    ''' <summary>
    ''' Running statistics for Summary_LoRes channels, fed once per simulated second from the
    ''' simulated voltage and emptied by ClearSummary when a record is written.
    ''' </summary>
    Private SummaryMax(7) As Byte
    Private SummaryMin(7) As Byte
    Private SummaryCount(7) As Integer
    Private SummaryTotal(7) As Integer
    Private SummarySquaredTotal(7) As Integer
    ''' <summary>
    ''' IsControlling from the previous second, so ClockTimer_Tick can act only on the change from
    ''' not controlling to controlling.
    ''' </summary>
    Private WasControlling As Boolean

    ''' <summary>
    ''' Runs once; later calls return at once because Initialised stays True. Order matters: memory
    ''' must exist before Simu_InitialiseNVMemory writes defaults, and Simu_Features must be filled
    ''' before Simu_uCColdReset, which branches on it.
    ''' </summary>
    Friend Sub Simu_Initialise()
        If Not Initialised Then
            Initialised = True
            Simu_CommsTimer = New System.Windows.Forms.Timer
            Simu_CommsTimer.Interval = 107
            Simu_RxTimer = New System.Windows.Forms.Timer
            Simu_TxTimer = New System.Windows.Forms.Timer
            Simu_ClockTimer = New System.Windows.Forms.Timer
            Simu_ClockTimer.Interval = SIMU_CLOCKINTERVAL
            ' An upper bound of UShort.MaxValue gives 65536 bytes, indices 0 to &HFFFF.
            ReDim Simu_Memory(UShort.MaxValue)
            Simu_InitialiseNVMemory()
            Simu_Version = Options.CurrentOptions.SimuVersion
            ' Features come from the virtual version built from the saved options (mode 0), not
            ' from the memory image.
            C4_GetFeatures(Simu_GetVirtualVersion(0), Simu_Features)
            Simu_DefaultBaudRate = Options.CurrentOptions.SimuCommsRate
            If Simu_Features.GSMModem Then
                Simu_Memory(&H500D) = 1
            End If
            ' The cold reset ends by starting the clock timer and running Simu_uCWarmReset.
            Simu_uCColdReset()
        End If
    End Sub

    ''' <summary>
    ''' Each call counts a running valve timer down by one. Bit &amp;H40 of &amp;H103 stays set
    ''' while the count is still 0 or more; when it drops to -1 the &amp;H9F mask clears bits
    ''' &amp;H20 and &amp;H40 together. A timer of 2 gives 1 and 0 with the bit set, then -1 with
    ''' both bits cleared.
    ''' </summary>
    Friend Sub SecondsTickTimer_Simulator()
        If Simu_Running Then
            If Simu_WaterValveTimer > -1 Then
                Simu_WaterValveTimer -= 1
                If Simu_WaterValveTimer > -1 Then
                    Simu_Memory(&H103) = Simu_Memory(&H103) Or &H40
                Else
                    Simu_Memory(&H103) = Simu_Memory(&H103) And &H9F
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mode 0 takes version, expansion and C4S mode from the saved options, mode 1 from the running
    ''' simulator (Simu_Version and bytes &amp;H5059 and &amp;H505A); any other mode leaves the
    ''' version empty. A C version of 430 or above with expansion 4 or 5 and C4S mode 1 is reported
    ''' as R2 plus the version from its third character, so C435 becomes R235; every other case
    ''' returns Simu_Version.
    ''' </summary>
    Friend Function Simu_GetVirtualVersion(ByVal mode As Short) As String
        Dim Version As String = ""
        Dim Expansion As Byte = 0
        Dim C4SMode As Byte = 0
        Select Case mode
            Case 0
                Version = Options.CurrentOptions.SimuVersion
                Expansion = Options.CurrentOptions.SimuExpansion
                C4SMode = Options.CurrentOptions.SimuC4SMode
            Case 1
                Version = Simu_Version
                Expansion = Simu_Memory(&H5059)
                C4SMode = Simu_Memory(&H505A)
        End Select
        If Version.StartsWith("C") And _
           Val(Mid(Version, 2)) >= 430 AndAlso _
           ((Expansion = 4 Or Expansion = 5) And C4SMode = 1) Then Return "R2" & Mid(Version, 3)
        Return Simu_Version
    End Function

    ''' <summary>
    ''' Turns the expansion and transducer options into non-volatile configuration bytes. Most
    ''' values come from the variables passed to ExpansionOption; this method writes them to fixed
    ''' addresses and then applies the transducer 1 and 2 options on top. LoadLoggerInfoFile
    ''' reverses the transducer mapping when it copies a loaded image back into the options.
    ''' </summary>
    Friend Sub Simu_SetChannelMapping()
        Dim ChannelConfiguration As UShort
        Dim C1ChannelConfiguration As Byte
        Dim C2ChannelConfiguration As Byte
        Dim ExpCh5ControlType As Byte
        Dim ExpCh5Trigger As Byte
        Dim ModemControlType As Byte
        Dim ModemTrigger As Byte
        Dim ExpCh6ControlType As Byte
        Dim ControllerVerticalTransducerNumber As Byte
        Dim ExpCh6OtherTransducers As Byte
        Dim TransComm As Byte

        Dim VTransducerNumbers(7) As Byte
        Dim VTransducerTypes(7) As Byte

        ExpansionOption(Options.CurrentOptions.SimuExpansion, Options.CurrentOptions.SimuC4SMode, _
                        ChannelConfiguration, C1ChannelConfiguration, C2ChannelConfiguration, _
                        ExpCh5ControlType, ExpCh5Trigger, ModemControlType, ModemTrigger, _
                        ExpCh6ControlType, _
                        VTransducerNumbers, VTransducerTypes, _
                        ControllerVerticalTransducerNumber, ExpCh6OtherTransducers)
        ' The 16-bit channel configuration is stored low byte first: &H5000 gets bits 0-7, &H5001
        ' bits 8-15.
        Simu_Memory(&H5000) = ChannelConfiguration And &HFF
        Simu_Memory(&H5001) = ChannelConfiguration \ 256
        Simu_Memory(&H5051) = C1ChannelConfiguration And 31
        Simu_Memory(&H5052) = C2ChannelConfiguration And 31
        Dim f As Byte = 0
        ' Moves bits 7, 6 and 5 of the configuration byte to bits 7, 5 and 3: for s = 1 to 3 it
        ' tests bit 8 - s and adds 1 << (9 - 2s). &HE0 gives 128 + 32 + 8 = &HA8 and &H40 alone
        ' gives 32; the low five bits were stored separately at &H5051 and &H5052.
        For s As Integer = 1 To 3
            f += IIf((C1ChannelConfiguration And (1 << (8 - s))) > 0, 1 << (9 - (s + s)), 0)
        Next
        Simu_Memory(&H5053) = f
        f = 0
        For s As Integer = 1 To 3
            f += IIf((C2ChannelConfiguration And (1 << (8 - s))) > 0, 1 << (9 - (s + s)), 0)
        Next
        Simu_Memory(&H5054) = f
        Simu_Memory(&H5055) = ExpCh5ControlType
        Simu_Memory(&H5056) = ExpCh5Trigger
        Simu_Memory(&H5043) = ModemControlType
        Simu_Memory(&H5057) = ModemTrigger
        Simu_Memory(&H5058) = ExpCh6ControlType
        Simu_Memory(&H5059) = Options.CurrentOptions.SimuExpansion
        ' Only PUMPCON and REGULO carry the C4S mode into &H505A; every other expansion, TDCR3
        ' included, stores 0.
        Select Case Options.CurrentOptions.SimuExpansion
            Case Logger_C4_Protocol.C4S_EXP.TDCR3
                TransComm = 0
            Case Logger_C4_Protocol.C4S_EXP.PUMPCON, Logger_C4_Protocol.C4S_EXP.REGULO
                TransComm = Options.CurrentOptions.SimuC4SMode
            Case Else
                TransComm = 0
        End Select
        Simu_Memory(&H505A) = TransComm
        Simu_Memory(&H5200) = 22
        ' Eight transducer numbers go to &H5204-&H520B and eight types to &H520C-&H5213;
        ' Simu_uCWarmReset copies both tables into RAM at &HC4 and &HB8.
        For t As Integer = 0 To 7
            Simu_Memory(&H5204 + t) = VTransducerNumbers(t)
            Simu_Memory(&H520C + t) = VTransducerTypes(t)
        Next t
        Simu_Memory(&H5214) = ControllerVerticalTransducerNumber
        Simu_Memory(&H5215) = ExpCh6OtherTransducers
        ' Transducer 1 uses slot &H5204: the option forces number 1; otherwise channel 1's
        ' configuration chooses &HFF (unused) or 0 (analogue), and a Digital setting is also
        ' changed back to Unused in the options themselves.
        Simu_Memory(&H501B) = IIf(Options.CurrentOptions.SimuC4STransducer1, 1, 0)
        If Options.CurrentOptions.SimuC4STransducer1 Then
            Simu_Memory(&H5204) = 1
        Else
            Select Case Options.CurrentOptions.SimuC4SChannel1
                Case Logger_C4_Protocol.ChanCfg.Unused
                    Simu_Memory(&H5204) = &HFF
                Case Logger_C4_Protocol.ChanCfg.GPI, _
                Logger_C4_Protocol.ChanCfg.Analogue_Pressure, _
                Logger_C4_Protocol.ChanCfg.GPI_Analogue_Pressure, _
                Logger_C4_Protocol.ChanCfg.CP
                    Simu_Memory(&H5204) = 0
                Case Logger_C4_Protocol.ChanCfg.Digital
                    Options.CurrentOptions.SimuC4SChannel1 = Logger_C4_Protocol.ChanCfg.Unused
                    Simu_Memory(&H5204) = &HFF
            End Select
            ' Whatever ExpansionOption left there, number 1 is kept only when the transducer 1
            ' option is on, so a leftover 1 becomes &HFF.
            If Simu_Memory(&H5204) = 1 Then Simu_Memory(&H5204) = &HFF
        End If
        ' Transducer 2 uses slot &H5207 with number 2, and a leftover 2 is likewise turned into
        ' &HFF when the option is off.
        Simu_Memory(&H502D) = IIf(Options.CurrentOptions.SimuC4STransducer2, 1, 0)
        If Options.CurrentOptions.SimuC4STransducer2 Then
            Simu_Memory(&H5207) = 2
        Else
            If Simu_Memory(&H5207) = 2 Then Simu_Memory(&H5207) = &HFF
        End If
    End Sub

    ''' <summary>
    ''' Writes factory defaults into RAM and non-volatile bytes. Some addresses are written twice
    ''' and the later value wins: &amp;H5018 ends as 96, and &amp;H5000 and &amp;H5001 end with the
    ''' values from Simu_SetChannelMapping, which runs after the direct writes. Bytes
    ''' &amp;H5004-&amp;H5007 are the four bytes the EP n command compares against and that the warm
    ''' reset copies to &amp;H2DD.
    ''' </summary>
    Friend Sub Simu_InitialiseNVMemory()
        Simu_Memory(&H5000) = &H51
        Simu_Memory(&H5004) = &HB0
        Simu_Memory(&H5005) = &HDA
        Simu_Memory(&H5006) = DELAYTIMEOUT
        Simu_Memory(&H5007) = 6
        Simu_Memory(&H5018) = &HC1
        Simu_Memory(&H501B) = 0
        Simu_Memory(&H501C) = 102
        Simu_Memory(&H501D) = 102
        Simu_Memory(&H502D) = 0
        Simu_Memory(&H502E) = 102
        Simu_Memory(&H502F) = 102
        Simu_Memory(&H503F) = 0
        Simu_Memory(&HFB) = 122
        Simu_Memory(&HAE5) = 5
        Simu_Memory(&HAE6) = 127
        Simu_Memory(&HAE7) = 183
        Simu_Memory(&HAE9) = 254
        Simu_Memory(&HAEA) = 180
        Simu_Memory(&HAEB) = &HA5
        Simu_Memory(&HAED) = &HA5
        Simu_Memory(&H23B2) = 0
        Simu_Memory(&H23B3) = 4
        Simu_Memory(&H5000) = &H5A
        Simu_Memory(&H500C) = 1
        ' Values from 1 to 254 in &H500C, &H5016, &H5017 and &H501A are read by Simu_uCWarmReset
        ' as present hardware options.
        Simu_Memory(&H5016) = 32
        Simu_Memory(&H5017) = 32
        Simu_Memory(&H5018) = 96
        Simu_Memory(&H5019) = 32
        Simu_SetChannelMapping()
        Dim Regulo As Byte
        Dim OptionB As Byte
        ' Regulo and OptionB follow the same expansion selection as Simu_SetChannelMapping; TDCR3
        ' additionally sets &H505C to 1.
        Select Case Options.CurrentOptions.SimuExpansion
            Case Logger_C4_Protocol.C4S_EXP.TDCR3
                Regulo = 0
                OptionB = 0
                Simu_Memory(&H505C) = 1
            Case Logger_C4_Protocol.C4S_EXP.PUMPCON, Logger_C4_Protocol.C4S_EXP.REGULO
                Regulo = Options.CurrentOptions.SimuC4SMode
                OptionB = PremiumFeaturesToReguloOptions()
            Case Else
                Regulo = 0
                OptionB = 0
        End Select
        Simu_Memory(&H505A) = Regulo
        Simu_Memory(&H505B) = OptionB
        ' StringToArray copies this fixed text into memory starting at &H6004.
        StringToArray("Tadiran TL4930", Simu_Memory, &H6004)
        Simu_Memory(&H6022) = &HBE
        Simu_Memory(&H6023) = DELAYTIMEOUT
        Simu_Memory(&H6024) = &H5A
        Simu_Memory(&H6025) = &H17
        Simu_Memory(&H6026) = 1
        Simu_Memory(&H603C) = 100
    End Sub

    ''' <summary>
    ''' Rebuilds RAM state as after power-up: comms go to sleep first, then pressure-control,
    ''' channel-pointer, notepad, memory-size and modem bytes are set, the clock restarts and the
    ''' warm reset copies configuration into RAM. Non-volatile bytes from &amp;H5000 up are not
    ''' touched apart from &amp;H5059.
    ''' </summary>
    Friend Sub Simu_uCColdReset()
        Simu_Sleep()
        ' Bit 3 of &H6D holds the modem always-on option; LoadLoggerInfoFile reads the same bit
        ' back.
        Simu_Memory(&H6D) = IIf(Options.CurrentOptions.SimuModemAlwaysOn, 8, 0)
        If Simu_Features.PressureControl Then
            Simu_Memory(&H103) = 6
            Simu_Memory(&H109) = &HFF
            Simu_Memory(&H10A) = &HFF
            Simu_Memory(&H10C) = &HFF
            Simu_Memory(&H10D) = &HFF
            If Simu_Features.IsModulo Then
                Simu_Memory(&H1C8) = &H80
                Simu_Memory(&H1C9) = &H80
            ElseIf Simu_Features.IsRegulo Then
                Simu_Memory(&H118) = &H80
                Simu_Memory(&H119) = &H80
            End If
        End If
        ' Sets every 16-bit pointer from &H190 to &H1CF to &H8000 (&H80 high byte, 0 low): the
        ' start &H190, end &H1A0 and limit &H1B0 tables for eight channels, the bank bytes at
        ' &H1C0 (so each channel's bank reads &H80), the notepad start at &H1BE and the notepad
        ' bank at &H1CE.
        For i As Integer = &H190 To &H1CE Step 2
            Simu_Memory(i) = &H80
            Simu_Memory(i + 1) = 0
        Next i
        ' Must follow the loop: ClearNotepad copies the new start &H8000 from &H1BE/&H1BF into the
        ' end pointer, leaving an empty notepad.
        ClearNotepad()
        Simu_Memory(&H1D1) = Options.CurrentOptions.SimuMemorySize
        ' Allocation reads &H1D1, so it has to come after the memory size option is stored there.
        Simu_AllocateExtendedMemory()
        Simu_Memory(&H29D) = 1
        Simu_Memory(&H2AB) = &HFE
        Simu_Memory(&H2AD) = &HFE
        Simu_Memory(&H2AF) = &HFE
        Simu_Memory(&H2DD) = 21
        Simu_Memory(&H2DE) = &HCD
        Simu_Memory(&H2DF) = 91
        Simu_Memory(&H2E0) = 7
        ' Bit 5 (32) of &H2EA marks GPRS and bit 7 (128) WITS, so both options on give 160.
        Simu_Memory(&H2EA) = IIf(Options.CurrentOptions.SimuModemGPRS, 32, 0) + IIf(Options.CurrentOptions.SimuModemWITS, 128, 0)
        Simu_Memory(&HB12) = &HFF
        Simu_Memory(&H5059) = Options.CurrentOptions.SimuExpansion
        ' The clock always restarts at midnight on 1 January 2000 with day-of-week 0;
        ' SimuEnableClock(True) starts the clock timer only if it was stopped.
        Clock = New Date(2000, 1, 1, 0, 0, 0)
        Clock_DayOfWeek = 0
        SimuEnableClock(True)
        Simu_uCWarmReset()
    End Sub

    ''' <summary>
    ''' Copies non-volatile configuration into its RAM copies, depending on the feature set. Called
    ''' by the cold reset, by writes to &amp;H1B0 and &amp;H5003, and by licence packets that touch
    ''' &amp;H5000-&amp;H52FF.
    ''' </summary>
    Friend Sub Simu_uCWarmReset()
        If Simu_Features.BasicHardwareOptions Then
            ' Builds hardware-presence flags in &H2CA: bit 0 when byte 0 is zero, and bits 1, 2, 4
            ' and 5 when &H5016, &H5017, &H500C and &H501A hold 1 to 254. With the defaults (byte
            ' 0 = 0, then 32, 32, 1, 0) this gives 1 + 2 + 4 + 16 = 23.
            Simu_Memory(&H2CA) = IIf(Simu_Memory(0) > 0, 0, 1) Or IIf(Simu_Memory(&H5016) > 0 And Simu_Memory(&H5016) < 255, 2, 0) Or IIf(Simu_Memory(&H5017) > 0 And Simu_Memory(&H5017) < 255, 4, 0) Or IIf(Simu_Memory(&H500C) > 0 And Simu_Memory(&H500C) < 255, 16, 0) Or IIf(Simu_Memory(&H501A) > 0 And Simu_Memory(&H501A) < 255, 32, 0)
            ' The four bytes at &H5004-&H5007 replace the cold-reset values at &H2DD-&H2E0.
            For a As Integer = 0 To 3
                Simu_Memory(&H2DD + a) = Simu_Memory(&H5004 + a)
            Next a
        End If
        If Simu_Features.FullHardwareOptions Then
            ' Transducer types go to &HB8-&HBF and numbers to &HC4-&HCB; ClockTimer_Tick searches
            ' &HB8-&HBF for a type 5 transducer.
            For a As Integer = 0 To 7
                Simu_Memory(&HB8 + a) = Simu_Memory(&H520C + a)
                Simu_Memory(&HC4 + a) = Simu_Memory(&H5204 + a)
            Next a
            Simu_Memory(&HC2) = Simu_Memory(&H5214)
            Simu_Memory(&HC3) = Simu_Memory(&H5215)
        End If
    End Sub

    ''' <summary>
    ''' The first dimension is the bank: with the ExtendedMemory feature and &amp;H1D1 = 8 banks 0-7
    ''' are created, otherwise a single bank 0. Each bank has 65536 bytes and earlier contents are
    ''' discarded.
    ''' </summary>
    Friend Sub Simu_AllocateExtendedMemory()
        ReDim Simu_ExtendedMemory(IIf(Simu_Features.ExtendedMemory AndAlso Simu_Memory(&H1D1) > 0, Simu_Memory(&H1D1) - 1, 0), UShort.MaxValue)
    End Sub

    ''' <summary>
    ''' With premium features on, REGULO gives &amp;H5F and PUMPCON &amp;H20; any other expansion
    ''' falls out of the Select and gets the default 0, as does premium features off.
    ''' </summary>
    Friend Function PremiumFeaturesToReguloOptions() As Byte
        If Options.CurrentOptions.SimuC4SPremiumFeatures Then
            Select Case Options.CurrentOptions.SimuExpansion
                Case Logger_C4_Protocol.C4S_EXP.REGULO : Return &H5F
                Case Logger_C4_Protocol.C4S_EXP.PUMPCON : Return &H20
            End Select
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Counts both timeouts down independently, leaving a counter at 0 alone so 0 means off.
    ''' CommsTimeout reaching zero sleeps the logger; InterCharTimeout reaching zero drops any
    ''' partial EP packet.
    ''' </summary>
    Private Sub Simu_CommsTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Simu_CommsTimer.Tick
        If CommsTimeout > 0 Then
            CommsTimeout -= 1
            If CommsTimeout = 0 Then Simu_Sleep()
        End If
        If InterCharTimeout > 0 Then
            InterCharTimeout -= 1
            If InterCharTimeout = 0 Then Simu_RxBufferCount = 0
        End If
    End Sub

    ''' <summary>
    ''' One-shot: the timer is switched off before processing, so the handler runs once each time
    ''' the timer is enabled.
    ''' </summary>
    Private Sub RxTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Simu_RxTimer.Tick
        Simu_RxTimer.Enabled = False
        Simu_ProcessReceivedChars()
    End Sub

    ''' <summary>
    ''' One-shot like the receive timer; SerialPort1_DataReceived gets Nothing for sender and event
    ''' data, so that handler must cope with both being Nothing when called from here.
    ''' </summary>
    Private Sub TxTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Simu_TxTimer.Tick
        Simu_TxTimer.Enabled = False
        SerialPort1_DataReceived(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Interprets Simu_RxBuffer according to CommsMode. Terminal and Computer input is line-edited
    ''' and handed to ProcessCTCommand on CR, EP bytes are collected until a whole packet is present
    ''' and then given to ProcessEPPacket, and Delay ignores everything.
    ''' </summary>
    Friend Sub Simu_ProcessReceivedChars()
        Select Case CommsMode
            Case LoggerState.Sleep
                ' Every byte present is discarded, not only the first.
                Simu_RxBufferCount = 0 'First char helps wake the device up and will be ignored
                CommsMode = LoggerState.Wakeup
                CommsTimeout = WAKEUPMODETIMEOUT
                Simu_CommsTimer.Enabled = True
                CharLimit = 2
            Case LoggerState.Wakeup
                Dim c As Byte
                ' Consumes one byte at a time until a mode letter changes CommsMode or the buffer
                ' empties; each unrecognised byte uses up one unit of CharLimit.
                Do While CommsMode = LoggerState.Wakeup And Simu_RxBufferCount > 0
                    c = Simu_RxBuffer(0)
                    RemoveFirstRxChar()
                    Select Case c
                        Case Asc("C"c), Asc("c"c) 'Computer Mode
                            CommsMode = LoggerState.Computer
                            ' Bit 3 (&H8) of &H60 marks computer mode and Simu_Sleep clears it
                            ' again; features are refreshed from the virtual version built from
                            ' memory (mode 1).
                            Simu_Memory(&H60) = Simu_Memory(&H60) Or &H8
                            CommsTimeout = COMPUTERMODETIMEOUT
                            Dim Version As String = Simu_GetVirtualVersion(1)
                            Logger_C4_Protocol.C4_GetFeatures(Version, Simu_Features)
                            ' With a password set the banner ends in P instead of CR, and the next
                            ' line is checked as the password.
                            If Password.Length = 0 Then
                                TxString("" & vbCr & Version & vbCr)
                            Else
                                TxString("" & vbCr & Version & "P")
                                InputMode = CTInputMode.ValidatePassword
                            End If
                        ' Only upper-case L enters EP mode, unlike C and T. The EP sequence state
                        ' is reset, and PasswordValid starts True only when no password is set.
                        Case Asc("L"c)
                            CommsMode = LoggerState.EP
                            Simu_Memory(&H60) = Simu_Memory(&H60) Or &H40
                            CommsTimeout = EPMODETIMEOUT
                            LastEP_B_Seq = -1
                            LastEP_P_Seq = -1
                            LastEP_W_Seq = -1
                            PasswordValid = (Password.Length = 0)
                        Case Asc("T"c), Asc("t"c)
                            CommsMode = LoggerState.Terminal
                            Simu_Memory(&H60) = Simu_Memory(&H60) Or &HA
                            CommsTimeout = TERMINALMODETIMEOUT
                            Logger_C4_Protocol.C4_GetFeatures(Simu_GetVirtualVersion(1), Simu_Features)
                            ' Version is divided by 100 and shown with two decimals, so 435 prints
                            ' as 4.35.
                            TxString("" & vbCr & vbLf & Simu_Features.Name & " Monitor " & (Simu_Features.Version / 100).ToString("0.00") & vbCr & vbLf & vbCr & vbLf)
                            If Password.Length = 0 Then
                                TxString("]")
                            Else
                                TxString("Password:")
                                InputMode = CTInputMode.ValidatePassword
                            End If
                        ' With CharLimit starting at 2, the second unknown byte after waking puts
                        ' the logger back to sleep, and Simu_Sleep also empties the buffer.
                        Case Else
                            CharLimit -= 1
                            If CharLimit = 0 Then Simu_Sleep()
                    End Select
                Loop
                ' Bytes that followed the mode letter in the same chunk, such as a command typed
                ' right after C, are processed at once in the new mode by a recursive call; after
                ' Simu_Sleep the count is zero, so no call is made.
                If Simu_RxBufferCount > 0 And CommsMode <> LoggerState.Wakeup Then Simu_ProcessReceivedChars()
            Case LoggerState.EP
                ' Started only if not already running, so it times the whole packet from its first
                ' processed chunk rather than being refreshed for each byte.
                If InterCharTimeout = 0 Then InterCharTimeout = EPINTERCHARTIMEOUT
                ' Byte 0 is the packet length L, and the packet is complete once L + 1 bytes are
                ' present, the checksum sitting at index L. L = 5 needs six bytes: length,
                ' address, command, two data bytes and checksum.
                If Simu_RxBufferCount > Simu_RxBuffer(0) Then 'Complete packet
                    InterCharTimeout = 0 'Disable InterCharTimeOut
                    ' The byte at index L must equal the low byte of CalculateChecksum(buffer, L),
                    ' and byte 1 must equal the logger address in &H6A; a packet failing either is
                    ' dropped without a reply and without refreshing the idle timeout.
                    If (Simu_RxBuffer(Simu_RxBuffer(0)) = (CalculateChecksum(Simu_RxBuffer, Simu_RxBuffer(0)) And &HFF)) AndAlso _
                        Simu_RxBuffer(1) = Simu_Memory(&H6A) Then 'Check Checksum and Address
                        CommsTimeout = EPMODETIMEOUT 'Next EP message refreshes the timeout
                        ProcessEPPacket()
                    End If
                    ' The whole buffer is cleared, so any bytes received beyond this packet are
                    ' discarded with it.
                    Simu_RxBufferCount = 0
                End If
            Case LoggerState.Terminal, LoggerState.Computer
                ' Every received chunk in these modes restarts the idle timeout for the current
                ' mode.
                CommsTimeout = IIf(CommsMode = LoggerState.Computer, COMPUTERMODETIMEOUT, TERMINALMODETIMEOUT)
                Dim c As String = ""
                For a As Integer = 0 To Simu_RxBufferCount - 1
                    c &= Convert.ToChar(Simu_RxBuffer(a))
                Next a
                Simu_RxBufferCount = 0
                Select Case InputMode
                    ' While a command is still sending, only a CR matters: it sets AbortComms for
                    ' the output loop to see, and all other typed bytes are dropped.
                    Case CTInputMode.Outputting
                        If c.Contains(vbCr) Then
                            AbortComms = True 'Waiting for EOR to handle
                        End If
                    Case Else
                        ' In the three password modes each echoed character is replaced by *.
                        ' Computer mode echoes nothing because TxTerminalString only sends in
                        ' Terminal mode.
                        Dim PasswordChar As Boolean = InputMode = CTInputMode.ValidatePassword Or InputMode = CTInputMode.Password1 Or InputMode = CTInputMode.Password2
                        For Each ci As Char In c
                            ' Command and memory-modify input is upper-cased, making commands and
                            ' hex digits case-insensitive; notepad and password text keep their
                            ' case.
                            If InputMode = CTInputMode.Command Or InputMode = CTInputMode.MemoryModify Then ci = UCase(ci)
                            Select Case ci
                                Case ControlChars.Cr
                                    If InputMode <> CTInputMode.MemoryModify Then TxTerminalString(vbCr & vbLf)
                                    ProcessCTCommand(InputString)
                                    InputString = ""
                                ' In memory-modify mode + and - complete the entry at once without
                                ' a CR, so typing 3F+ after M writes &H3F and steps to the next
                                ' address.
                                Case "+"c, "-"c
                                    InputString &= ci
                                    If InputMode = CTInputMode.MemoryModify Then
                                        ProcessCTCommand(InputString)
                                        InputString = ""
                                    Else
                                        TxTerminalString(IIf(PasswordChar, "*", ci))
                                    End If
                                ' Backspace drops the last buffered character and echoes that
                                ' character (or *) back; with nothing buffered it is ignored.
                                Case ControlChars.Back
                                    If InputString <> "" Then
                                        TxTerminalString(IIf(PasswordChar, "*", Right(InputString, 1)))
                                        InputString = Left(InputString, InputString.Length - 1)
                                    End If
                                Case Else
                                    TxTerminalString(IIf(PasswordChar, "*", ci))
                                    InputString &= ci
                            End Select
                        Next ci
                End Select
            ' Delay swallows all input until CommsTimeout expires, when Simu_CommsTimer_Tick calls
            ' Simu_Sleep.
            Case LoggerState.Delay
                'Nothing

        End Select

    End Sub

    ''' <summary>
    ''' Returns the link to Sleep and cancels anything in progress: AbortComms stops output loops,
    ''' input mode and notepad request are reset, both baud rates return to the default, and the
    ''' bank select at &amp;H1D0 returns to &amp;H80, main memory.
    ''' </summary>
    Friend Sub Simu_Sleep()
        AbortComms = True
        Simu_RxBufferCount = 0
        CommsMode = LoggerState.Sleep
        ' Mask &HB5 clears bits 1, 3 and 6 (&H4A), the mode bits set on wake-up for Terminal
        ' (&HA), Computer (&H8) and EP (&H40), while the logging bit 0 is kept.
        Simu_Memory(&H60) = Simu_Memory(&H60) And &HB5
        Simu_CommsTimer.Enabled = False
        InputMode = CTInputMode.Command
        ClearNotepadRequest = False
        Simu_Baudrate = Simu_DefaultBaudRate
        Simu_NewBaudRate = Simu_DefaultBaudRate
        Simu_Memory(&H1D0) = &H80
    End Sub

    ''' <summary>
    ''' Shifts the remaining bytes down one place and decrements the count; callers only call it
    ''' while Simu_RxBufferCount is above zero.
    ''' </summary>
    Private Sub RemoveFirstRxChar()
        If Simu_RxBufferCount > 1 Then
            For i As Integer = 1 To Simu_RxBufferCount - 1
                Simu_RxBuffer(i - 1) = Simu_RxBuffer(i)
            Next i
        End If
        Simu_RxBufferCount -= 1
    End Sub

    'C4 COMMAND TERMINAL CODE
    Private Sub ProcessCTCommand(ByVal cmd As String)
        ' Handles one completed input line according to InputMode. Branches that leave with Exit
        ' Sub keep their new InputMode and send no prompt; all others fall through to send ] in
        ' Terminal mode and return to Command mode.
        Select Case InputMode
            Case CTInputMode.ValidatePassword
                ' A wrong password answers EH? (E in Computer mode) and enters Delay for
                ' DELAYTIMEOUT ticks; InputMode stays ValidatePassword until the Simu_Sleep at the
                ' end of the delay resets it.
                If cmd <> Password Then 'Incorrect Password
                    If CommsMode = LoggerState.Computer Then TxString("" & vbCr)
                    TxCTResultString("EH?")
                    TxTerminalString(vbCr & vbLf)
                    CommsTimeout = DELAYTIMEOUT
                    CommsMode = LoggerState.Delay
                    Exit Sub
                Else
                    TxCTLine("")
                End If
            Case CTInputMode.Command
                ' Outputting makes Simu_ProcessReceivedChars treat a CR as an abort while this
                ' command runs, and AbortComms is cleared so the command starts clean.
                InputMode = CTInputMode.Outputting
                AbortComms = False
                Select Case UCase(Left(cmd, 1))
                    Case "A"
                        TxCTResultString("NOTEPAD")
                        InputMode = CTInputMode.Notepad
                        Exit Sub
                    Case "B"
                        ' The channel is given as 1 to 8 after B, so B3 selects index 2; anything
                        ' else, including a bare B (Val gives 0, minus 1), answers EH?.
                        BinaryDumpChannel = Val(Mid(cmd, 2)) - 1
                        If BinaryDumpChannel >= 0 And BinaryDumpChannel <= 7 Then
                            InitialiseBinaryDump()
                            ' Sends the size as two raw bytes, high first, then the text 000, then
                            ' the data; ChrW of a byte value comes back unchanged through
                            ' TxString's AscW for values 0-255.
                            TxString(ChrW(BinaryDumpSize >> 8))
                            TxString(ChrW(BinaryDumpSize And &HFF))
                            TxString("000")
                            Dim sl As UShort = 0
                            ' Each byte restarts the idle timeout, and every 128 bytes the loop
                            ' pumps events until the transmit queue is empty, because the queue
                            ' holds only 256 bytes and TxString drops whatever does not fit.
                            While BinaryDumpAddress <> BinaryDumpEnd And Not AbortComms
                                TxString(ChrW(ReadBinaryDumpDataByteAndInc()))
                                CommsTimeout = IIf(CommsMode = LoggerState.Computer, COMPUTERMODETIMEOUT, TERMINALMODETIMEOUT)
                                sl += 1
                                If sl = 128 Then
                                    sl = 0
                                    While Simu_TxBufferCount > 0
                                        Application.DoEvents()
                                    End While
                                End If
                            End While
                            ' Input typed during the dump, such as the aborting CR, is thrown
                            ' away.
                            Simu_RxBufferCount = 0
                            TxCTLine("")
                        Else
                            TxCTResultString("EH?")
                        End If
                    Case "D"
                        TxCTLine("")
                        ' D takes a four-digit hex start and end, padded with F. "D10" dumps
                        ' &H10FF to &HFFFF, and "D" alone dumps the single byte &HFFFF. Non-hex
                        ' digits answer EH?.
                        Dim start As String = Left(Mid(cmd, 2) & "FFFFFFFF", 8)
                        ' Kept as Integer although parsed as UInt16, so FromAddress can step from
                        ' &HFFFF to &H10000 and end the loop when ToAddress is &HFFFF. If the
                        ' start is above the end only the leading blank line is sent.
                        Dim FromAddress, ToAddress As Integer
                        Try
                            FromAddress = Convert.ToUInt16(Left(start, 4), 16)
                            ToAddress = Convert.ToUInt16(Right(start, 4), 16)
                        Catch ex As Exception
                            TxCTResultString("EH?")
                            Exit Select
                        End Try
                        Dim op As UInt16 = 0
                        Dim line As Short = 0
                        Dim s As String = ""
                        ' Terminal rows show a four-digit address and 16 bytes separated by
                        ' spaces, with a - after the eighth and a blank line after every fourth
                        ' row; Computer mode sends bare hex pairs, 32 characters per line.
                        While (FromAddress <= ToAddress And Not AbortComms)
                            If op = 0 Then
                                If CommsMode = LoggerState.Terminal Then s = FromAddress.ToString("X4")
                            ElseIf op = 8 Then
                                If CommsMode = LoggerState.Terminal Then s &= " -"
                            End If
                            If CommsMode = LoggerState.Terminal Then s &= " "
                            s &= SimuReadMemoryByte(FromAddress).ToString("X2")
                            FromAddress += 1
                            op += 1
                            If op = 16 Then
                                op = 0
                                TxCTLine(s)
                                s = ""
                                If CommsMode = LoggerState.Terminal Then
                                    line += 1
                                    If line = 4 Then
                                        line = 0
                                        TxCTLine("")
                                    End If
                                End If
                                ' After each full row the idle timeout restarts and events are
                                ' pumped until the queue has drained.
                                CommsTimeout = IIf(CommsMode = LoggerState.Computer, COMPUTERMODETIMEOUT, TERMINALMODETIMEOUT)
                                While Simu_TxBufferCount > 0
                                    Application.DoEvents()
                                End While
                            End If
                        End While
                        ' A final partial row, when the range is not a multiple of 16 bytes, is
                        ' sent here.
                        If s.Length > 0 Then TxCTLine(s)
                    Case "E"
                        ' Deletes the last notepad line by walking the end pointer back until the
                        ' byte before it is a CR or it reaches the start. With AB CR CD CR stored
                        ' from b, e goes from b+6 down to b+3 (the byte at b+2 is the first CR),
                        ' removing CD CR.
                        Dim b As Integer = GetNotepadStartPointer()
                        Dim e As UInt16 = GetNotepadEndPointer()
                        Dim bank As Byte = GetNotepadBank()
                        If e > b Then
                            Dim c As Byte
                            Do
                                e -= 1
                                ' Bank rule used throughout: bank 128 means the main array; bank 0
                                ' maps addresses &H8000 and up to the main array and the lower
                                ' half to extended bank 0; any other bank lies wholly in
                                ' Simu_ExtendedMemory.
                                If bank = 128 OrElse (bank = 0 And e - 1 >= &H8000US) Then
                                    c = Simu_Memory(e - 1)
                                Else
                                    c = Simu_ExtendedMemory(bank, e - 1)
                                End If
                            Loop Until e = b OrElse c = Asc(vbCr)
                            SetNotepadEndPointer(e)
                        End If
                    Case "F"
                    Case "I"
                        Dim cp As String = Mid(cmd, 2, 1)
                        Select Case cp
                            Case "1" To "8"
                                Dim ch As Short = Val(cp) - 1
                                Select Case Simu_Memory(&H50 + ch * 2) And &H8F
                                    ' For these types the command stays open: it pumps events and,
                                    ' each time the clock tick sets PulseSemaphore for this
                                    ' channel, sends BEL (7) and in Terminal mode an EVENT line,
                                    ' until a CR is read from the receive buffer.
                                    Case 1, 4, 5, 15
                                        TxCTLine("")
                                        CommsTimeout = TERMINALMODETIMEOUT
                                        Dim c As Byte = 0
                                        PulseChannel = ch
                                        PulseSemaphore = False
                                        Do
                                            Application.DoEvents()
                                            If PulseSemaphore Then
                                                PulseSemaphore = False
                                                TxString(ChrW(&H7))
                                                If CommsMode = LoggerState.Terminal Then TxCTLine("EVENT")
                                                CommsTimeout = TERMINALMODETIMEOUT
                                            End If
                                            If Simu_RxBufferCount > 0 Then
                                                c = Simu_RxBuffer(0)
                                                RemoveFirstRxChar()
                                            End If
                                        Loop Until c = Asc(vbCr)
                                        TxCTLine("")
                                    Case 2, 3
                                        ' State channels reply 0000 or 0001 from the simulated
                                        ' control state.
                                        Dim value As Integer = IIf(Options.CurrentOptions.SimuControlState(ch), 1, 0)
                                        TxCTLine(value.ToString("X4"))
                                    Case 6, 7, 135
                                        ' The frequency is split into two 7-bit halves, each
                                        ' printed as two hex digits: 300 gives 2 and 44, sent as
                                        ' 022C.
                                        Dim freq As Integer = Options.CurrentOptions.SimuControlFrequency(ch)
                                        Dim part As Integer = freq >> 7
                                        Dim s As String = part.ToString("X2")
                                        part = freq And 127
                                        TxCTLine(s & part.ToString("X2"))
                                    Case 9, 13
                                        ' Voltage types print the simulated voltage as four hex
                                        ' digits.
                                        TxCTLine(Options.CurrentOptions.SimuControlVoltage(ch).ToString("X4"))
                                    Case 11
                                        Dim se As Integer = Options.CurrentOptions.SimuControlShaftEnc
                                        Dim part As Integer = se >> 7
                                        Dim s As String = part.ToString("X2")
                                        part = se And 127
                                        TxCTLine(s & part.ToString("X2"))
                                    Case Else
                                        TxCTResultString("EH?")
                                End Select
                            ' II is accepted and does nothing.
                            Case "I"
                            Case Else
                                TxCTResultString("EH?")
                        End Select
                    Case "J"
                        ' Baud changes need the _9600Comms feature. JFIX makes the current rate
                        ' the default that Simu_Sleep restores; Jxx reads xx as hex, so J96 gives
                        ' &H96 and asks for 9600, and ChangeBaudRate returns True for codes it
                        ' rejects.
                        If Simu_Features._9600Comms Then
                            If cmd = "JFIX" Then
                                Simu_DefaultBaudRate = Simu_Baudrate
                            ElseIf cmd.Length = 3 Then
                                If ChangeBaudRate(Val("&H" & Mid(cmd, 2, 2))) Then
                                    TxCTResultString("EH?")
                                End If
                            Else
                                TxCTResultString("EH?")
                            End If
                        Else
                            TxCTResultString("EH?")
                        End If
                    Case "M"
                        Try
                            ' The address is padded with F to four hex digits, so M1 opens &H1FFF
                            ' and a bare M opens &HFFFF.
                            MemoryModifyAddress = Convert.ToUInt16(Left(Mid(cmd, 2) & "FFFF", 4), 16)
                        Catch ex As Exception
                            TxCTResultString("EH?")
                            Exit Select
                        End Try
                        PresentMemoryLocation()
                        ' The session continues in memory-modify mode; Exit Sub skips the prompt
                        ' and the return to Command mode.
                        InputMode = CTInputMode.MemoryModify
                        Exit Sub
                    Case "O"
                        ' Toggles logging on bit 0 of &H60; the reply is STARTED or STOPPED, cut
                        ' to S in Computer mode.
                        If Simu_Memory(&H60) And &H1 Then
                            TxCTResultString(StopLogging())
                        Else
                            TxCTResultString(StartLogging())
                        End If
                    Case "P"
                        ' Prints the notepad line by line: bytes are gathered into a 256-character
                        ' scratch string up to a CR or the end pointer, and Left drops the last
                        ' gathered character before the line is sent. Each line waits for the
                        ' queue to drain.
                        Dim p As Integer = GetNotepadStartPointer()
                        Dim e As Integer = GetNotepadEndPointer()
                        Dim bank As Byte = GetNotepadBank()
                        Dim s As String = Space(256)
                        While p < e And Not AbortComms
                            Dim a As UShort = 0
                            Dim b As Byte
                            Do
                                If bank = 128 OrElse (bank = 0 And p + a >= &H8000) Then
                                    b = Simu_Memory(p + a)
                                Else
                                    b = Simu_ExtendedMemory(bank, p + a)
                                End If
                                Mid(s, a + 1, 1) = Convert.ToChar(b)
                                a += 1
                            Loop Until p + a >= e Or b = Asc(vbCr)
                            TxCTLine(Left(s, a - 1))
                            p += a
                            CommsTimeout = IIf(CommsMode = LoggerState.Computer, COMPUTERMODETIMEOUT, TERMINALMODETIMEOUT)
                            While Simu_TxBufferCount > 0
                                Application.DoEvents()
                            End While
                        End While
                        Simu_RxBufferCount = 0
                        TxCTLine("")
                    ' Quitting goes straight to Sleep, with no prompt.
                    Case "Q"
                        Simu_Sleep()
                        Exit Sub
                    Case "R"
                        ' R alone selects main memory (&H80); Rxx stores hex xx in &H1D0, which
                        ' SimuReadMemoryByte and SimuWriteMemoryByte use to pick the bank for D
                        ' and M.
                        If Simu_Features.ExtendedMemory Then
                            If Len(cmd) = 1 Then
                                Simu_Memory(&H1D0) = &H80
                            Else
                                Simu_Memory(&H1D0) = Val("&H" & Mid(cmd, 2, 2))
                            End If
                        Else
                            TxCTResultString("EH?")
                        End If
                    Case "W"
                        ' Unlike A, W only flags the notepad for clearing; it is emptied when the
                        ' first new line arrives, so going to sleep before typing leaves it
                        ' intact. In both cases one line is stored and the mode then returns to
                        ' Command.
                        ClearNotepadRequest = True
                        TxCTResultString("NOTEPAD")
                        InputMode = CTInputMode.Notepad
                        Exit Sub
                    Case "Z"
                        ' A password change asks twice; the first entry is held in Password1.
                        TxString(IIf(CommsMode = LoggerState.Computer, "S", "Set new password:"))
                        InputMode = CTInputMode.Password1
                        Exit Sub
                    Case ""
                        'Do Nothing - nothing required
                    Case Else
                        TxCTResultString("EH?")
                End Select
                InputMode = CTInputMode.Command
            Case CTInputMode.Notepad
                ' Appends the line plus a CR at the end pointer, one byte per character, using the
                ' bank rule, then moves the end pointer past it.
                If ClearNotepadRequest Then ClearNotepad()
                Dim e As Integer = GetNotepadEndPointer()
                Dim NPBank As Byte = GetNotepadBank()
                cmd &= vbCr
                For a As Integer = 1 To Len(cmd)
                    Dim b As UInt16 = e + a - 1
                    If NPBank = 128 OrElse (NPBank = 0 And b >= &H8000) Then
                        Simu_Memory(b) = AscW(Mid(cmd, a, 1))
                    Else
                        Simu_ExtendedMemory(NPBank, b) = AscW(Mid(cmd, a, 1))
                    End If
                Next a
                SetNotepadEndPointer(e + Len(cmd))
            Case CTInputMode.MemoryModify
                'M command
                Dim c As String = Right(cmd, 1)
                Dim modifier As Short
                Select Case c
                    Case "+"
                        modifier = 1
                        cmd = Left(cmd, cmd.Length - 1)
                    Case "-"
                        modifier = -1
                        cmd = Left(cmd, cmd.Length - 1)
                    Case Else
                        modifier = 0
                End Select
                If cmd <> "" Then
                    Dim v As Byte = Val("&H" & Right(cmd, 2))
                    ' SimuWriteMemoryByte returns True when the address is protected, and ** is
                    ' shown; the byte read back afterwards shows what memory really holds.
                    If SimuWriteMemoryByte(MemoryModifyAddress, v) Then
                        TxString(IIf(CommsMode = LoggerState.Computer, "**", " **"))
                    End If
                    TxTerminalString("  ")
                    TxString(SimuReadMemoryByte(MemoryModifyAddress).ToString("X2"))
                End If
                ' Stepping wraps from &HFFFF to 0 and from 0 to &HFFFF and shows the next address
                ' while staying in memory-modify mode; an entry ending in a plain CR ends the
                ' session.
                If modifier <> 0 Then
                    If modifier = 1 And MemoryModifyAddress = UShort.MaxValue Then
                        MemoryModifyAddress = 0
                    ElseIf modifier = -1 And MemoryModifyAddress = 0 Then
                        MemoryModifyAddress = UShort.MaxValue
                    Else
                        MemoryModifyAddress += modifier
                    End If
                    PresentMemoryLocation()
                    Exit Sub
                Else
                    TxTerminalString(vbCr & vbLf)
                End If
            Case CTInputMode.Password1
                If CommsMode = LoggerState.Computer Then TxString("" & vbCr)
                Password1 = cmd
                TxString(IIf(CommsMode = LoggerState.Computer, "R", "Re-type password:"))
                InputMode = CTInputMode.Password2
                Exit Sub
            Case CTInputMode.Password2
                If CommsMode = LoggerState.Computer Then TxString("" & vbCr)
                ' Both entries must match; two matching empty entries clear the password.
                If cmd = Password1 Then
                    Password = cmd
                    If cmd = "" Then
                        TxCTResultString("Password cleared")
                    Else
                        TxCTResultString("Password set")
                    End If
                    TxCTLine("")
                Else
                    TxCTResultString("EH?")
                    TxTerminalString(vbCr & vbLf)
                End If
        End Select
        ' Terminal prompt after each command that did not exit early.
        If CommsMode = LoggerState.Terminal Then TxString("]")
        InputMode = CTInputMode.Command
    End Sub

    ''' <summary>
    ''' Computer mode gets only the first character of a result, so EH? becomes E and STARTED
    ''' becomes S.
    ''' </summary>
    Private Sub TxCTResultString(ByRef s As String)
        If CommsMode = LoggerState.Computer Then
            TxCTLine(Left(s, 1))
        Else
            TxCTLine(s)
        End If
    End Sub

    ''' <summary>
    ''' Lines end in CR in Computer mode and CR LF in Terminal mode.
    ''' </summary>
    Private Sub TxCTLine(ByRef s As String)
        TxString(s)
        TxString(IIf(CommsMode = LoggerState.Computer, vbCr, vbCr & vbLf))
    End Sub

    ''' <summary>
    ''' Echo and layout text sent only in Terminal mode.
    ''' </summary>
    Private Sub TxTerminalString(ByRef s As String)
        If CommsMode = LoggerState.Terminal Then TxString(s)
    End Sub

    ''' <summary>
    ''' Starts a new line, then shows AAAA VV followed by a space in Terminal mode, or only the two
    ''' hex digits in Computer mode.
    ''' </summary>
    Private Sub PresentMemoryLocation()
        TxCTLine("")
        Dim s As String = MemoryModifyAddress.ToString("X4") & " "
        TxTerminalString(s)
        s = SimuReadMemoryByte(MemoryModifyAddress).ToString("X2")
        TxString(s)
        s = " "
        TxTerminalString(s)
    End Sub

    'EP PROTOCOL CODE
    Private Sub ProcessEPPacket()
        ' Handles one checked EP packet: byte 2 is the command, bytes 3 onward its data and byte 0
        ' its length. A command whose length or sub-code does not match what a case expects falls
        ' through with no reply.
        Dim c As Byte = Simu_RxBuffer(2)
        ' Any other command ends an in-progress B, P or W sequence, so a later non-zero sequence
        ' number for it is refused.
        If c <> Asc("B"c) Then LastEP_B_Seq = -1
        If c <> Asc("P"c) Then LastEP_P_Seq = -1
        If c <> Asc("W"c) Then LastEP_W_Seq = -1
        ' While a password is set and not yet given, only Q, V and z are served; everything else
        ' is ignored without a reply.
        If PasswordValid OrElse c = Asc("Q"c) Or c = Asc("V"c) Or c = Asc("z"c) Then
            Dim length As Byte = Simu_RxBuffer(0)
            Select Case c
                Case Asc("B"c) 'Read data
                    ' Dump in packets: sequence 0 starts a dump of the channel in byte 4 (1-8), a
                    ' repeated sequence on the same channel resends the stored reply, and any
                    ' other sequence sends the next chunk. A non-zero sequence with no dump
                    ' running, or for another channel, answers &H45.
                    If length = 5 Then
                        Dim seq As Byte = Simu_RxBuffer(3)
                        Dim ch As Short = Simu_RxBuffer(4) - 1
                        If seq > 0 And (LastEP_B_Seq = -1 Or ch <> BinaryDumpChannel) Then
                            TxEPResult(&H45)
                            Exit Sub
                        ElseIf LastEP_B_Seq = seq And ch = BinaryDumpChannel Then 'Repeat
                            TxBytes(EPPacket, EPPacket(0) + 1)
                            Exit Sub
                        Else
                            BinaryDumpChannel = ch
                            Dim c2 As UInt16 = 2
                            ' The first packet carries the two size bytes and 000 ahead of the
                            ' data, as the terminal B command does.
                            If seq = 0 Then
                                InitialiseBinaryDump()
                                EPPacket(2) = BinaryDumpSize >> 8
                                EPPacket(3) = BinaryDumpSize And &HFF
                                EPPacket(4) = AscW("0")
                                EPPacket(5) = AscW("0")
                                EPPacket(6) = AscW("0")
                                c2 = 7
                            End If
                            ' Payload fills indices up to 129, at most 128 bytes per packet and
                            ' fewer in the first; once the dump end is reached, replies carry no
                            ' payload.
                            While c2 < 130 And (BinaryDumpAddress <> BinaryDumpEnd)
                                EPPacket(c2) = ReadBinaryDumpDataByteAndInc()
                                c2 += 1
                            End While
                            TxEPPacket(c2)
                            LastEP_B_Seq = seq
                            Exit Sub
                        End If
                    End If
                Case Asc("D"c) 'Read Memory
                    If length = 6 Then
                        ' The address is big-endian in bytes 3 and 4, and byte 5 says how many
                        ' bytes to read through SimuReadMemoryByte.
                        Dim address As UInt16 = Simu_RxBuffer(3) * 256 + Simu_RxBuffer(4)
                        Dim length2 As Byte = Simu_RxBuffer(5)
                        ' A 4-byte read at &H3ED gets a synthetic reply: byte 2 is 0 and byte 5
                        ' alternates between 0 and 8 every three seconds of the PC clock.
                        If address = &H3ED And length2 = 4 Then
                            EPPacket(2) = 0
                            EPPacket(5) = IIf(DateTime.Now.Second Mod 6 < 3, 0, 8)
                        Else
                            For a As Integer = 0 To length2 - 1
                                EPPacket(2 + a) = SimuReadMemoryByte(address + a)
                            Next a
                        End If
                        TxEPPacket(length2 + 2)
                        Exit Sub
                    End If
                Case Asc("F"c) 'Read Memory Block
                    ' Sub-code C reports the firmware size as three bytes, most significant first,
                    ' so 65536 goes as 1, 0, 0; sub-code DF with length 11 returns the 16-byte
                    ' digest loaded from the logger info file.
                    If Simu_RxBuffer(3) = Convert.ToByte("C"c) And length = 4 Then
                        EPPacket(2) = Simu_FirmwareSize \ (&H100 * &H100)
                        EPPacket(3) = Simu_FirmwareSize \ &H100 And &HFF
                        EPPacket(4) = Simu_FirmwareSize And &HFF
                        TxEPPacket(5)
                        Exit Sub
                    ElseIf Simu_RxBuffer(3) = Convert.ToByte("D"c) And Simu_RxBuffer(4) = Convert.ToByte("F"c) And length = 11 Then
                        System.Buffer.BlockCopy(Simu_FirmwareDigest, 0, EPPacket, 2, 16)
                        TxEPPacket(18)
                        Exit Sub
                    End If
                Case Asc("I"c) 'Execute Immediate Command
                    Dim Channel As Byte = Simu_RxBuffer(3)
                    If Channel = Asc("I"c) Then
                        Dim Operation As Byte = Simu_RxBuffer(4)
                        Dim c2 As Byte
                        Select Case Operation
                            Case 3 'ETS
                                c2 = Simu_RxBuffer(5)
                                If c2 <> &HA8 Then Exit Sub
                                Dim angle As Single = 2 * Math.PI * DateTime.Now.Second / 60
                                Dim v As Short
                                EPPacket(2) = 0
                                v = 64 * Math.Sin(angle)
                                EPPacket(3) = IIf(v >= 0, v, v + 256)
                                EPPacket(4) = 0
                                v = 64 * Math.Cos(angle)
                                EPPacket(5) = IIf(v >= 0, v, v + 256)
                                EPPacket(6) = 0
                                EPPacket(7) = 0
                                TxEPPacket(8)
                                Exit Sub
                            Case 4 'Load Cal/Mag NV to RAM
                                c2 = 0
                            Case 9 'Commit RAM to Cal NV
                                c2 = 0
                            Case Else
                                Exit Sub
                        End Select
                        TxEPResult(c2)
                        Exit Sub
                    End If
                Case Asc("J"c)
                    ' An unsupported rate gets no reply; a supported one is confirmed at the old
                    ' rate, because ChangeBaudRate only changes Simu_NewBaudRate.
                    If Simu_Features._9600Comms And length = 4 Then
                        If Not ChangeBaudRate(Simu_RxBuffer(3)) Then TxEPResult(0)
                        Exit Sub
                    End If
                Case Asc("M"c) 'Write Memory
                    ' Writes length - 5 data bytes from index 5 to the big-endian address, so
                    ' length 7 writes two bytes. Each goes through SimuWriteMemoryByte, whose
                    ' protection result is ignored, and success is always returned.
                    If length > 5 Then
                        Dim address As UInt16 = Simu_RxBuffer(3) * 256 + Simu_RxBuffer(4)
                        For a As Integer = 0 To length - 6
                            SimuWriteMemoryByte(address + a, Simu_RxBuffer(5 + a))
                        Next a
                        TxEPResult(0)
                        Exit Sub
                    End If
                Case Asc("n"c)
                    ' Licence packet with sub-code 49, needing the LicenceKey feature: DataLength
                    ' bytes from index 4, the last two being CRC bytes. Every other byte is XORed
                    ' with 154 and alternately with the first and second CRC byte before the CRC
                    ' is checked.
                    If length > 3 Then
                        Dim exc As Byte = Simu_RxBuffer(3)
                        If exc = 49 AndAlso Simu_Features.LicenceKey Then
                            Dim DataLength As Short = length - 4
                            If DataLength >= 11 Then 'Minimum packet size
                                Dim Masterpacket(DataLength - 1) As Byte
                                Array.Copy(Simu_RxBuffer, 4, Masterpacket, 0, DataLength)
                                Dim CRCMSB As Byte = Masterpacket(DataLength - 2)
                                Dim CRCLSB As Byte = Masterpacket(DataLength - 1)
                                For a As Integer = 0 To DataLength - 3
                                    Masterpacket(a) = Masterpacket(a) Xor 154 Xor IIf(a Mod 2 = 0, CRCMSB, CRCLSB)
                                Next a
                                ' The CRC of the decoded bytes must equal the second CRC byte ×
                                ' 256 plus the first; otherwise the reply is 2.
                                If CRC_8408_Array(Masterpacket, 0, DataLength - 2) <> CRCLSB * 256 + CRCMSB Then
                                    TxEPResult(2) 'invalid CRC
                                    Exit Sub
                                End If
                                ' Bytes 1 to 4 must equal &H5004-&H5007, otherwise 3; byte 0 must
                                ' equal the expansion in &H5059 unless it is 255, otherwise 4.
                                For a As Integer = 1 To 4
                                    If Masterpacket(a) <> Simu_Memory(&H5003 + a) Then
                                        TxEPResult(3) 'wrong ESN
                                        Exit Sub
                                    End If
                                Next a
                                Dim vb As Byte = Masterpacket(0)
                                If vb < 255 Then
                                    If vb <> Simu_Memory(&H5059) Then
                                        TxEPResult(4) 'incompatible C4S version
                                        Exit Sub
                                    End If
                                End If
                                ' Records start at offset 5 as count, address high, address low
                                ' and count data bytes. This first pass checks that every record
                                ' ends before the CRC and that together they reach it exactly; the
                                ' minimum of 11 bytes is the 5-byte header, one record with a
                                ' single data byte, and the two CRC bytes.
                                Dim p As UInt16 = 5
                                Do
                                    If p + Masterpacket(p) + 3 > DataLength - 2 Then
                                        TxEPResult(2) 'invalid CRC
                                        Exit Sub
                                    End If
                                    p += Masterpacket(p) + 3
                                Loop Until p >= DataLength - 2
                                p = 5
                                Dim WarmResetRequired As Boolean = False
                                ' The second pass writes records straight into Simu_Memory,
                                ' bypassing the protection in SimuWriteMemoryByte; MaxLength holds
                                ' each record's address. A record starting in &H5000-&H52FF
                                ' triggers a warm reset afterwards so the RAM copies pick up the
                                ' change.
                                Do
                                    Dim MaxLength As UShort = Masterpacket(p + 1) * 256 + Masterpacket(p + 2)
                                    If MaxLength >= &H5000 And MaxLength < &H5300 Then WarmResetRequired = True
                                    For a As Integer = 0 To Masterpacket(p) - 1
                                        Simu_Memory(MaxLength + a) = Masterpacket(p + 3 + a)
                                    Next a
                                    p += Masterpacket(p) + 3
                                Loop While p < DataLength - 2
                                If WarmResetRequired Then Simu_uCWarmReset()
                                TxEPResult(0)
                                Exit Sub
                            Else
                                TxEPResult(2)
                                Exit Sub
                            End If
                        End If
                    End If
                Case Asc("O"c) 'Start/Stop Log
                    ' Byte 3 = 0 stops and 1 starts logging; the result code is the first
                    ' character of the returned text, which is S in both cases. Other values get
                    ' no reply.
                    If Simu_RxBuffer(3) = 0 Then
                        TxEPResult(AscW(StopLogging()))
                        Exit Sub
                    ElseIf Simu_RxBuffer(3) = 1 Then
                        TxEPResult(AscW(StartLogging()))
                        Exit Sub
                    End If
                Case Asc("P"c) 'Read Notepad Content
                    ' Notepad read, one line up to and including its CR per packet. Sequence 0
                    ' restarts at the notepad start, a repeated sequence resends the stored reply,
                    ' a non-zero sequence with no read running answers &H45, and once nothing is
                    ' left the reply is ! and CR.
                    If length = 4 Then
                        Dim sequence As Byte = Simu_RxBuffer(3)
                        If sequence > 0 And LastEP_P_Seq = -1 Then
                            TxEPResult(&H45)
                        ElseIf LastEP_P_Seq = sequence Then 'Repeat
                            TxBytes(EPPacket, EPPacket(0) + 1)
                            Exit Sub
                        Else
                            If sequence = 0 Then LastNotepadLine = GetNotepadStartPointer()
                            Dim e As UInt16 = GetNotepadEndPointer()
                            If LastNotepadLine >= e Then
                                EPPacket(2) = AscW("!")
                                EPPacket(3) = 13
                                TxEPPacket(4)
                            Else
                                Dim bank As Byte = GetNotepadBank()
                                Dim b As Byte
                                Dim index As UInt16 = 2
                                Do
                                    If bank = 128 OrElse (bank = 0 And LastNotepadLine >= &H8000US) Then
                                        b = Simu_Memory(LastNotepadLine)
                                    Else
                                        b = Simu_ExtendedMemory(bank, LastNotepadLine)
                                    End If
                                    EPPacket(index) = b
                                    LastNotepadLine += 1
                                    index += 1
                                Loop While b <> 13 And LastNotepadLine <> e
                                TxEPPacket(index)
                            End If
                            LastEP_P_Seq = sequence
                            Exit Sub
                        End If
                    End If
                Case Asc("Q"c) 'Disconnect
                    Simu_Sleep()
                    Exit Sub
                Case Asc("R"c)
                    If length = 4 Then
                        ' Byte 3 becomes the bank select used by later D and M packets.
                        Simu_Memory(&H1D0) = Simu_RxBuffer(3)
                        TxEPResult(0)
                        Exit Sub
                    End If
                Case Asc("V"c) 'Query Version
                    ' The reply holds the first four characters of the virtual version, with P
                    ' added when a password is set.
                    Dim v As String = Simu_GetVirtualVersion(1)
                    For a As Integer = 1 To 4
                        EPPacket(a + 1) = AscW(Mid(v, a, 1))
                    Next a
                    If Password.Length = 0 Then
                        TxEPPacket(6)
                    Else
                        EPPacket(6) = AscW("P")
                        TxEPPacket(7)
                    End If
                    Exit Sub
                Case Asc("W"c) 'Write Notepad
                    ' Notepad write: sequence 0 clears the notepad; a repeated sequence rewrites
                    ' its chunk from the same start (LastNotepadLine) instead of appending it
                    ' again; a new sequence appends at the end pointer. The length - 4 data bytes
                    ' start at index 4.
                    If length > 4 Then
                        Dim sequence As Byte = Simu_RxBuffer(3)
                        Dim StartPointer As UInt16
                        If sequence > 0 And LastEP_W_Seq = -1 Then
                            TxEPResult(&H45)
                            Exit Sub
                        ElseIf sequence = 0 Then
                            ClearNotepad()
                        End If
                        If LastEP_W_Seq = sequence Then 'Repeat
                            StartPointer = LastNotepadLine
                        Else
                            StartPointer = GetNotepadEndPointer()
                            LastNotepadLine = StartPointer
                            LastEP_W_Seq = sequence
                        End If
                        Dim bank As Byte = GetNotepadBank()
                        For a As Integer = 0 To length - 5
                            Dim current As UInt16 = StartPointer + a
                            If bank = 128 OrElse (bank = 0 And current >= &H8000US) Then
                                Simu_Memory(current) = Simu_RxBuffer(4 + a)
                            Else
                                Simu_ExtendedMemory(bank, current) = Simu_RxBuffer(4 + a)
                            End If
                        Next a
                        SetNotepadEndPointer(StartPointer + length - 4)
                        TxEPResult(0)
                        Exit Sub
                    End If
                Case Asc("Z"c)
                    ' The new password is bytes 3 to length - 1, everything between the command
                    ' and the checksum; when a password exists this needs a correct z first.
                    Password = ""
                    For a As Integer = 3 To length - 1
                        Password &= Convert.ToChar(Simu_RxBuffer(a))
                    Next a
                    TxEPResult(0)
                    Exit Sub
                Case Asc("z"c)
                    ' A wrong password answers &H45 and enters Delay, after which the link sleeps.
                    Dim EnteredPassword As String = ""
                    For a As Integer = 3 To length - 1
                        EnteredPassword &= Convert.ToChar(Simu_RxBuffer(a))
                    Next a
                    If EnteredPassword = Password Then
                        TxEPResult(0)
                        PasswordValid = True
                    Else
                        TxEPResult(&H45)
                        CommsTimeout = DELAYTIMEOUT
                        CommsMode = LoggerState.Delay
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Result 0 goes out as a packet with no payload; any other code travels as one payload byte.
    ''' </summary>
    Private Sub TxEPResult(ByVal result As Byte)
        If result = 0 Then
            TxEPPacket(2)
        Else
            EPPacket(2) = result
            TxEPPacket(3)
        End If
    End Sub

    ''' <summary>
    ''' The length counts the bytes before the checksum, which goes at index length, and length + 1
    ''' bytes are sent. TxEPResult(0) therefore sends three bytes: 2, the address and the checksum.
    ''' </summary>
    Private Sub TxEPPacket(ByVal length As Byte)
        EPPacket(0) = length
        EPPacket(1) = Simu_Memory(&H6A)
        EPPacket(length) = CalculateChecksum(EPPacket, length) And &HFF
        TxBytes(EPPacket, length + 1)
    End Sub

    ''' <summary>
    ''' Uses the bank in &amp;H1D0 when extended memory exists, otherwise main memory (&amp;H80). In
    ''' main memory &amp;H4000-&amp;H4FFF is the clock: the address is masked with
    ''' COMPUTERMODETIMEOUT, whose value 15 keeps the low four bits, so the block repeats every 16
    ''' bytes and &amp;H4013 reads the seconds at &amp;H4003.
    ''' </summary>
    Private Function SimuReadMemoryByte(ByVal address As UInt16) As Byte
        Dim bank As Byte = IIf(Simu_Features.ExtendedMemory, Simu_Memory(&H1D0), &H80)
        If bank = 128 OrElse (bank = 0 And address >= &H8000US) Then
            If address < &H4000US Then 'RAM
                Return Simu_Memory(address)
            ElseIf address < &H5000US Then 'Memory Mapping
                Dim b As UInt16 = &H4000US + (address And COMPUTERMODETIMEOUT)
                ' Reading offset 0 takes a fresh snapshot of all eight clock registers,
                ' centiseconds first; any other offset returns the last snapshot, so offset 0 has
                ' to be read first for current values.
                If b = &H4000US Then
                    Simu_Memory(&H4000) = Clock.Millisecond \ 10
                    Simu_Memory(&H4001) = Clock.Hour
                    Simu_Memory(&H4002) = Clock.Minute
                    Simu_Memory(&H4003) = Clock.Second
                    Simu_Memory(&H4004) = Clock.Month
                    Simu_Memory(&H4005) = Clock.Day
                    Simu_Memory(&H4006) = Clock.Year Mod 100
                    Simu_Memory(&H4007) = Clock_DayOfWeek
                End If
                Return Simu_Memory(b)
            Else 'NV Memory
                Return Simu_Memory(address)
            End If
        Else
            Return Simu_ExtendedMemory(bank, address)
        End If
    End Function

    ''' <summary>
    ''' Writes one byte with the logger's side effects and returns True only when a RAM address is
    ''' protected. Clock registers are applied to Clock instead of memory, and non-volatile bytes
    ''' are stored as given.
    ''' </summary>
    Private Function SimuWriteMemoryByte(ByVal address As UInt16, ByVal b As Byte) As Boolean
        Dim bank As Byte = IIf(Simu_Features.ExtendedMemory, Simu_Memory(&H1D0), &H80)
        If bank = 128 OrElse (bank = 0 And address >= &H8000US) Then
            If address < &H4000US Then
                ' While logging (bit 0 of &H60), &H40-&H6C except &H65 and the pointer tables
                ' &H180-&H1CF are protected, and &H60 itself stays writable. With bit 7 of &H60
                ' set and no full hardware options, &H60 is protected as well.
                If Simu_Memory(&H60) And 1 Then
                    If (address >= 64 And address < &H6D And address <> 101) OrElse _
                       (address >= 384 And address < &H1D0) Then Return True
                ElseIf (Simu_Memory(&H60) And &H80) > 0 And Not Simu_Features.FullHardwareOptions Then
                    If (address >= 64 And address < &H6D And address <> 101 And address <> &H60) OrElse _
                       (address >= 384 And address < 464) Then Return True
                End If
                ' Tested against the old &H60, before it is stored: setting bit 7 from clear makes
                ' channel 1's type byte 7 and zeroes the type bytes of channels 2 to 8.
                If address = &H60 AndAlso (b And &H80) > 0 AndAlso (Simu_Memory(&H60) And &H80) = 0 Then
                    Simu_Memory(&H50) = 7
                    For a As Integer = &H52 To &H5E Step 2
                        Simu_Memory(a) = 0
                    Next a
                End If
                Select Case address
                    'Mask off unused bits
                    Case &H200 : Simu_Memory(address) = (b And &H1F) Or ((b Xor Simu_Memory(address)) And &HE0)
                    Case &H201 To &H208 : Simu_Memory(address) = (b And &H3F) Or ((b Xor Simu_Memory(address)) And &HC0)
                    Case &H280 To &H287 : Simu_Memory(address) = (Simu_Memory(address) And &HC0) Or ((b Xor Simu_Memory(address)) And &H3F)
                    Case Else : Simu_Memory(address) = b
                End Select
                Select Case address
                    ' Setting bit 5 with the valve idle starts it for the seconds in &H104; with
                    ' LongWaterValveTime and bit 7 of &H104 set, the low seven bits count tens of
                    ' seconds, so &H83 gives 30. Clearing bit 6 while it runs stops it and clears
                    ' bit 5. This flag comes from Logger_C4_Protocol.CurrentFeatures_C4, not
                    ' Simu_Features.
                    Case &H103
                        If (Simu_Memory(&H103) And &H20) > 0 And Simu_WaterValveTimer = -1 Then
                            Simu_WaterValveTimer = Simu_Memory(&H104)
                            If Logger_C4_Protocol.CurrentFeatures_C4.LongWaterValveTime Then
                                If (Simu_Memory(&H104) And &H80) > 0 Then Simu_WaterValveTimer = (Simu_Memory(&H104) And &H7F) * 10
                            End If
                        ElseIf (Simu_Memory(&H103) And &H40) = 0 And Simu_WaterValveTimer > -1 Then
                            Simu_WaterValveTimer = -1
                            Simu_Memory(&H103) = Simu_Memory(&H103) And &HDF
                        End If
                    ' A write to &H1B0 clears counters and index bytes for all eight channels,
                    ' only for features the logger has, then reruns the warm reset.
                    Case &H1B0
                        Simu_Memory(&H1D8) = 0
                        Simu_Memory(&HB03) = 0
                        If Simu_Features.GSMModem Then
                            Simu_Memory(&H20A) = 0
                            Simu_Memory(&H6D) = Simu_Memory(&H6D) And &HFB
                        End If
                        If Simu_Features.SnapshotIndex Then Simu_Memory(&HB12) = &HFF

                        If Simu_Features.FullHardwareOptions Then Simu_Memory(&HAE4) = 0 : Simu_Memory(&H2BA) = 0
                        For a As Integer = 0 To 7
                            ' With extended memory each channel's bank byte returns to main memory
                            ' (&H80).
                            If Simu_Features.ExtendedMemory Then Simu_Memory(&H1C0 + a * 2) = &H80
                            If Simu_Features.GSMModem Then
                                Simu_Memory(&H201 + a) = 0
                                Simu_Memory(&H260 + a) = 0
                                Simu_Memory(&H270 + a * 2) = 0
                                Simu_Memory(&H271 + a * 2) = 0
                                If Simu_Features.AdvancedAlarms Then
                                    Simu_Memory(&H980 + a * 16) = 0
                                    Simu_Memory(&H981 + a * 16) = 0
                                    For c As Integer = 0 To 5
                                        Simu_Memory(&H985 + c + a * 16) = 0
                                    Next c
                                    Simu_Memory(&H98B + a * 16) = 0
                                End If
                            End If
                        Next a
                        Simu_uCWarmReset()
                    ' Moving the notepad start empties the notepad.
                    Case &H1BE, &H1BF
                        ClearNotepad()
                End Select
            ElseIf address >= &H4000US Then
                If address < &H5000US Then
                    ' The low four bits pick a clock field; out-of-range values and offsets 8-15
                    ' are ignored. Each field is changed by adding the difference, so other fields
                    ' may move: setting day 31 in February carries into March. The year adds b
                    ' minus the current two-digit year, so 24 in 2000 gives 2024.
                    Select Case address And &HF
                        Case 0
                            If b < 100 Then Clock = Clock.AddMilliseconds((b * 10) - Clock.Millisecond)
                        Case 1
                            If b < 24 Then Clock = Clock.AddHours(b - Clock.Hour)
                        Case 2
                            If b < 60 Then Clock = Clock.AddMinutes(b - Clock.Minute)
                        Case 3
                            If b < 60 Then Clock = Clock.AddSeconds(b - Clock.Second)
                        Case 4
                            If b >= 1 And b <= 12 Then Clock = Clock.AddMonths(b - Clock.Month)
                        Case 5
                            If b >= 1 And b <= 31 Then Clock = Clock.AddDays(b - Clock.Day)
                        Case 6
                            If b < 100 Then Clock = Clock.AddYears(b - Clock.Year Mod 100)
                        Case 7
                            If b <= 6 Then Clock_DayOfWeek = b
                    End Select
                Else
                    Simu_Memory(address) = b
                    ' A write to &H5003 refreshes the RAM copies through the warm reset.
                    If address = &H5003 Then Simu_uCWarmReset()
                End If
            End If
        Else
            ' The top bit of the bank is masked off here, so bank &H81 writes to extended bank 1.
            Simu_ExtendedMemory(bank And 127, address) = b
        End If
        Return False
    End Function

    ''' <summary>
    ''' Notepad pointers are stored big-endian: start at &amp;H1BE/&amp;H1BF, end at
    ''' &amp;HD7/&amp;HD8.
    ''' </summary>
    Private Function GetNotepadStartPointer() As UInt16
        Return Simu_Memory(&H1BE) * &H100 + Simu_Memory(&H1BF)
    End Function

    Private Function GetNotepadEndPointer() As UInt16
        Return Simu_Memory(&HD7) * &H100 + Simu_Memory(&HD8)
    End Function

    ''' <summary>
    ''' The notepad bank is read from &amp;H1CE with extended memory, otherwise it is main memory
    ''' (&amp;H80).
    ''' </summary>
    Private Function GetNotepadBank() As Byte
        Return IIf(Simu_Features.ExtendedMemory, Simu_Memory(&H1CE), &H80)
    End Function

    Private Sub SetNotepadEndPointer(ByVal p As UInt16)
        Simu_Memory(&HD7) = p >> 8
        Simu_Memory(&HD8) = p And &HFF
    End Sub

    ''' <summary>
    ''' Empties the notepad by setting the end pointer to the start; the old text stays in memory.
    ''' </summary>
    Private Sub ClearNotepad()
        ClearNotepadRequest = False
        Simu_Memory(&HD7) = Simu_Memory(&H1BE)
        Simu_Memory(&HD8) = Simu_Memory(&H1BF)
    End Sub

    ''' <summary>
    ''' Channel 0 begins at 0 and channel n at channel n - 1's limit from the &amp;H1B0 table; with
    ''' extended memory, a channel whose bank byte differs from the previous channel's begins at 0.
    ''' For channel 2 this compares &amp;H1C4 with &amp;H1C2 and otherwise returns &amp;H1B2 × 256 +
    ''' &amp;H1B3.
    ''' </summary>
    Private Function GetChannelBegin(ByVal channel As Short) As UInt16
        If channel = 0 Then
            Return 0
        Else
            Dim w As Short = channel * 2
            If Simu_Features.ExtendedMemory Then
                If Simu_Memory(&H1C0 + w) <> Simu_Memory(&H1C0 + w - 2) Then Return 0
            End If
            Return Simu_Memory(&H1B0 + w - 2) * 256 + Simu_Memory(&H1B1 + w - 2)
        End If
    End Function

    ''' <summary>
    ''' Prepares a dump of BinaryDumpChannel. Recorded data is a chain of blocks, each starting with
    ''' a header of &amp;HFF and a two-byte link to the next header, &amp;HFFFF ending the chain.
    ''' </summary>
    Private Sub InitialiseBinaryDump()
        Dim a As Short = BinaryDumpChannel * 2
        Dim BinaryDumpStart As UInt16 = Simu_Memory(&H190 + a) * &H100 + Simu_Memory(&H191 + a)
        BinaryDumpEnd = Simu_Memory(&H1A0 + a) * &H100 + Simu_Memory(&H1A1 + a)
        BinaryDumpLimit = Simu_Memory(&H1B0 + a) * &H100 + Simu_Memory(&H1B1 + a)
        BinaryDumpBank = IIf(Simu_Features.ExtendedMemory, Simu_Memory(&H1C0 + a), 0)
        BinaryDumpAddress = BinaryDumpStart

        Dim EventHeaders As Short = 0
        Dim SkipHeaders As Short
        'Skip pre-dump headers
        While BinaryDumpAddress <> BinaryDumpEnd
            ' Counts the headers reachable from the start; a first byte other than &HFF or a
            ' &HFFFF link ends the count.
            If RawReadBinaryDumpDataByteAndInc() = &HFF Then
                EventHeaders += 1
                BinaryDumpAddress = RawReadBinaryDumpDataByteAndInc() * 256 + RawReadBinaryDumpDataByteAndInc()
                If BinaryDumpAddress = &HFFFFUS Then Exit While
            Else : Exit While
            End If
        End While
        BinaryDumpAddress = BinaryDumpStart
        SkipHeaders = Simu_Memory(&H65)
        ' With PartialDataRead, &H65 is the number of most recent headers to return: with five
        ' headers and &H65 = 2, the three oldest are skipped by following their links. SkipHeaders
        ' ends up as the number of headers inside the dump.
        If Simu_Features.PartialDataRead AndAlso SkipHeaders > 0 Then
            If SkipHeaders > EventHeaders Then SkipHeaders = EventHeaders
            EventHeaders -= SkipHeaders
            'Skip to first header
            While EventHeaders > 0 And BinaryDumpAddress <> BinaryDumpEnd
                If RawReadBinaryDumpDataByteAndInc() = &HFF Then
                    EventHeaders -= 1
                    BinaryDumpAddress = RawReadBinaryDumpDataByteAndInc() * 256 + RawReadBinaryDumpDataByteAndInc()
                Else : Exit While
                End If
            End While
        Else
            SkipHeaders = EventHeaders 'Ignore Headers - Read all
        End If
        ' Unwrapped data is the end minus the cursor. Wrapped data adds the part up to the limit
        ' and the part from the channel's begin: start &H9000, end &H8100, limit &HA000 and begin
        ' &H8000 give &H1000 + &H100 = &H1100 bytes.
        If BinaryDumpEnd >= BinaryDumpStart Then
            BinaryDumpSize = BinaryDumpEnd - BinaryDumpAddress
        Else
            BinaryDumpSize = (BinaryDumpLimit - BinaryDumpAddress) + (BinaryDumpEnd - GetChannelBegin(BinaryDumpChannel))
        End If
        ' Adds 3 for the 000 sent after the size and takes off 2 (6 with MaxMinHeaders) per header
        ' in the dump, the bytes that ReadBinaryDumpDataByteAndInc reads but does not return.
        BinaryDumpSize += 3 - (SkipHeaders * IIf(Simu_Features.MaxMinHeaders, 6, 2))
    End Sub

    ''' <summary>
    ''' Returns one dump byte; for the header marker &amp;HFF it also swallows the two link bytes,
    ''' and four more with MaxMinHeaders, so only the marker reaches the host.
    ''' </summary>
    Private Function ReadBinaryDumpDataByteAndInc() As Byte
        Dim b As Byte = RawReadBinaryDumpDataByteAndInc()
        If b = &HFF Then
            RawReadBinaryDumpDataByteAndInc()
            RawReadBinaryDumpDataByteAndInc()
            If Simu_Features.MaxMinHeaders Then
                RawReadBinaryDumpDataByteAndInc()
                RawReadBinaryDumpDataByteAndInc()
                RawReadBinaryDumpDataByteAndInc()
                RawReadBinaryDumpDataByteAndInc()
            End If
        End If
        Return b
    End Function

    ''' <summary>
    ''' Reads at the cursor with the bank rule and wraps from BinaryDumpLimit to the channel's
    ''' begin.
    ''' </summary>
    Private Function RawReadBinaryDumpDataByteAndInc() As Byte
        Dim r As Byte
        If BinaryDumpBank = 128 OrElse (BinaryDumpBank = 0 And BinaryDumpAddress >= &H8000US) Then
            r = Simu_Memory(BinaryDumpAddress)
        Else
            r = Simu_ExtendedMemory(BinaryDumpBank, BinaryDumpAddress)
        End If
        BinaryDumpAddress += 1
        If BinaryDumpAddress >= BinaryDumpLimit Then BinaryDumpAddress = GetChannelBegin(BinaryDumpChannel)
        Return r
    End Function

    ''' <summary>
    ''' Does nothing when already logging but always answers STARTED. Otherwise each channel's last
    ''' value at &amp;HA2/&amp;HA3 is set to 255, 255, and every channel is flagged to write a
    ''' header first.
    ''' </summary>
    Private Function StartLogging() As String
        Dim CNTRL As Byte = Simu_Memory(&H60)
        If (CNTRL And &H1) = 0 Then
            For a As Integer = 0 To 7
                Simu_Memory(&HA2 + a * 2) = 255
                Simu_Memory(&HA3 + a * 2) = 255
                FirstHeader(a) = True
                FirstLog(a) = True
            Next a
            ' Single link (bit 4 of &H60) is cleared, each channel's full flag (bit 4 of its &H50
            ' byte) is cleared, and start and end pointers are set to the channel's begin,
            ' emptying every channel.
            If CNTRL And &H10 Then  'Single Link
                CNTRL = CNTRL And &HEF 'cancel single link flag
                For a As Integer = 0 To 7
                    Dim b As Short = a * 2
                    Simu_Memory(&H50 + b) = Simu_Memory(&H50 + b) And &HEF
                    Dim address As UInt16 = GetChannelBegin(a)
                    Simu_Memory(&H190 + b) = address >> 8
                    Simu_Memory(&H191 + b) = address And &HFF
                    Simu_Memory(&H1A0 + b) = address >> 8
                    Simu_Memory(&H1A1 + b) = address And &HFF
                Next a
            End If
            Simu_Memory(&H60) = CNTRL Or &H1 'set logging flag
        End If
        Return "STARTED"
    End Function

    ''' <summary>
    ''' Only clears the logging bit; pointers and data stay as they are.
    ''' </summary>
    Private Function StopLogging() As String
        Simu_Memory(&H60) = Simu_Memory(&H60) And &HFE 'clear logging flag
        Return "STOPPED"
    End Function

    ''' <summary>
    ''' Maps a rate code to a rate, such as &amp;H96 to 9600 and &amp;H11 to 115200, each rate above
    ''' 1200 needing its feature. Unknown or unsupported codes return True and change nothing;
    ''' otherwise only Simu_NewBaudRate is set and False is returned.
    ''' </summary>
    Private Function ChangeBaudRate(ByVal ratecode As Byte) As Boolean
        Dim newrate As Integer = 0
        Select Case ratecode
            Case &H12
                newrate = 1200
            Case &H24
                If Simu_Features._9600Comms Then newrate = 2400
            Case &H48
                If Simu_Features._9600Comms Then newrate = 4800
            Case &H96
                If Simu_Features._9600Comms Then newrate = 9600
            Case &H19
                If Simu_Features._38400Comms Then newrate = 19200
            Case &H38
                If Simu_Features._38400Comms Then newrate = 38400
            Case &H57
                If Simu_Features._38400Comms Then newrate = 57600
            Case &H11
                If Simu_Features._115200Comms Then newrate = 115200
        End Select
        If newrate = 0 Then
            Return True
        Else
            Simu_NewBaudRate = newrate
            Return False
        End If
    End Function

    'Simulate communication
    'TxBytes, TxString and CheckDataReceivedThreshold
    'Automatically act like the hardware UART's FIFO buffer (waiting until full)
    'So erratic behaviour is not encountered
    Private Sub TxBytes(ByRef b As Byte(), ByVal count As Short)
        ' Queues bytes only when the simulated rate matches the host port's rate, so a rate
        ' mismatch means the host receives nothing. When the queue cannot hold them all, the count
        ' is cut so one slot stays free and the rest is dropped.
        If Simu_Baudrate = SerialPort1.BaudRate Then
            If Simu_TxBufferCount + count > SIMU_TXBUFFERSIZE Then count = SIMU_TXBUFFERSIZE - Simu_TxBufferCount - 1
            For a As Integer = 0 To count - 1
                Simu_TxBuffer((Simu_TxBufferOutdex + Simu_TxBufferCount) Mod SIMU_TXBUFFERSIZE) = b(a)
                Simu_TxBufferCount += 1
            Next a
            SimuCheckDataReceivedThreshold()
        End If
    End Sub

    Private Sub TxString(ByRef s As String)
        ' Same queueing as TxBytes, one byte per character from AscW, so characters are expected
        ' to be 0-255.
        If Simu_Baudrate = SerialPort1.BaudRate Then
            Dim count As Short = Len(s)
            If Simu_TxBufferCount + count >= SIMU_TXBUFFERSIZE Then count = SIMU_TXBUFFERSIZE - Simu_TxBufferCount - 1
            For a As Integer = 1 To count
                Simu_TxBuffer((Simu_TxBufferOutdex + Simu_TxBufferCount) Mod SIMU_TXBUFFERSIZE) = AscW(Mid(s, a, 1))
                Simu_TxBufferCount += 1
            Next a
            SimuCheckDataReceivedThreshold()
        End If
    End Sub

    ''' <summary>
    ''' Once enough bytes are queued for the port's receive threshold, arms the one-shot transmit
    ''' timer with the time they take at 10 bits per byte plus 1 ms, so the interval is never zero:
    ''' a threshold of 1 at 1200 baud gives 10000 / 1200 + 1, about 9 ms.
    ''' </summary>
    Friend Sub SimuCheckDataReceivedThreshold()
        If Simu_TxBufferCount >= SerialPort1.ReceivedBytesThreshold Then
            Simu_TxTimer.Interval = (10000 * SerialPort1.ReceivedBytesThreshold) / Simu_Baudrate + 1
            Simu_TxTimer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Acts only on a change of state, keeps the simulator control form's checkbox in step when
    ''' that form exists, and when starting with a real logger attached stores the difference
    ''' between the simulated clock and GetClock() in LoggerClockOffset.
    ''' </summary>
    Friend Sub SimuEnableClock(ByVal state As Boolean)
        If Simu_ClockTimer.Enabled <> state Then
            Simu_ClockTimer.Enabled = state
            If Form1a.SimulatorControlObj IsNot Nothing Then Form1a.SimulatorControlObj.EnableClockCheckBox.Checked = state
            If state And LoggerAttached Then
                LoggerClockOffset = Clock - GetClock()
            End If
        End If
    End Sub

    'Handles the Logger Clock
    Private Sub ClockTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Simu_ClockTimer.Tick
        ' Simulates the logger's heartbeat: each tick advances the clock by 500 ms and generates
        ' simulated events, and on ticks where the seconds change it writes headers and samples
        ' for each logging channel. Pressure-control inputs are refreshed once per second, and
        ' logging stops when no used channel has room left.
        Dim prevClock As Date = Clock
        Clock = Clock.AddMilliseconds(SIMU_CLOCKINTERVAL) 'Always uses milliseconds
        ' The day-of-week counter steps on each change of date, independently of the date's real
        ' weekday.
        If prevClock.DayOfWeek <> Clock.DayOfWeek Then Clock_DayOfWeek = (Clock_DayOfWeek + 1) Mod 7
        Dim LoggingEnabled As Boolean = (Simu_Memory(&H60) And 1) > 0
        Dim presetstarted As Boolean = Simu_Features.PresetStart AndAlso Simu_Memory(&H66) > 0
        Dim IntervalPeriod As Integer
        ' Logging interval from &H61 with unit &H62: 0 seconds, 1 minutes, 2 hours, anything else
        ' a fixed 1 s; &H61 = 5 with unit 1 gives 300 s.
        Select Case Simu_Memory(&H62)
            Case 0 : IntervalPeriod = Simu_Memory(&H61)
            Case 1 : IntervalPeriod = Simu_Memory(&H61) * 60
            Case 2 : IntervalPeriod = Simu_Memory(&H61) * 3600
            Case Else : IntervalPeriod = 1
        End Select
        ' A 1 s time resolution needs the _1SecTimeRes feature and bit 5 of &H60; otherwise it is
        ' 10 s.
        Dim Resolution As Short = IIf(Simu_Features._1SecTimeRes AndAlso (Simu_Memory(&H60) And &H20) > 0, 1, 10)
        Dim timeofday As Integer = Clock.Hour * 3600 + Clock.Minute * 60 + Clock.Second
        'TimeofDay calc requires event counter for event timing
        Dim Timer_13_Bit As Integer
        ' Timestamps fit in 14 bits: seconds within the current four-hour block at 1 s resolution
        ' (0-14399), tens of seconds since midnight at 10 s (0-8639). At 13:25:47 timeofday is
        ' 48347, giving 5147 or 4834.
        If Resolution = 1 Then
            Timer_13_Bit = timeofday Mod 14400
        Else 'Resolution = 10
            Timer_13_Bit = timeofday \ 10
        End If

        Dim FoundChannel As Boolean = False
        ' ChanNum is the module field, so CheckSpace and the write helpers see the current
        ' channel.
        For ChanNum = 0 To 7
            Dim ChanAddress As Short = ChanNum * 2

            ' Channel 1 (index 0) is handled as a shaft encoder whenever bit 7 of &H60 is set;
            ' otherwise the type is the &H50 byte masked with &H8F, which leaves out the full flag
            ' in bit 4.
            Dim ChanType As Logger_C4_Protocol.ChType = IIf(ChanNum = 0 AndAlso (Simu_Memory(&H60) And &H80) > 0, Logger_C4_Protocol.ChType.Shaft_Encoder, Simu_Memory(&H50 + ChanAddress) And &H8F)
            If ChanType <> Logger_C4_Protocol.ChType.Unused Then
                If LoggingEnabled Then
                    ChanStart = Simu_Memory(&H190 + ChanAddress) * 256 + Simu_Memory(&H191 + ChanAddress)
                    ChanEnd = Simu_Memory(&H1A0 + ChanAddress) * 256 + Simu_Memory(&H1A1 + ChanAddress)
                    ChanLimit = Simu_Memory(&H1B0 + ChanAddress) * 256 + Simu_Memory(&H1B1 + ChanAddress)
                    ChanBank = IIf(Simu_Features.ExtendedMemory, Simu_Memory(&H1C0 + ChanAddress), 0)
                    ' The last recorded value is stored as two 7-bit halves, high × 128 + low, and
                    ' is the reference for threshold filtering.
                    Dim LogvalueMax As UInt16 = Simu_Memory(&HA2 + ChanAddress) * 128 + Simu_Memory(&HA3 + ChanAddress)
                    Dim threshold As Byte = Simu_Memory(&H180 + ChanAddress)

                    Dim OldClockSec As Byte = prevClock.Second
                    Dim NewClockSec As Byte = Clock.Second
                    ' Sampling happens only on the tick where the seconds field changes, so once
                    ' per simulated second.
                    If OldClockSec <> NewClockSec Then 'Check for new second/heartbeat
                        Dim Update As Boolean = True
                        ' A preset start in &H66 (day) and &H67 (hour) holds sampling back until
                        ' the clock reaches that hour; the first match clears &H66 and
                        ' presetstarted, so the remaining channels also go ahead that second.
                        If presetstarted Then
                            'i.e. if logger is waiting for preset start time
                            'don't do anything unless this is the start time
                            If Simu_Memory(&H66) <> Clock.Day Or _
                           Simu_Memory(&H67) <> Clock.Hour Then
                                Update = False
                            Else
                                'logger is exactly at the point when it starts logging
                                'now reset preset flag to allow data to be recorded!
                                Simu_Memory(&H66) = 0
                                presetstarted = False
                            End If
                        End If
                        If Update Then
                            If NewClockSec = 0 Then
                                'Record new header every New Day
                                'OR every 4 hours (if logging with a timer resolution of 1s)
                                If Clock.Minute = 0 And (Clock.Hour = 0 Or _
                                                         (Resolution = 1 And Clock.Hour Mod 4 = 0)) Then
                                    ' A header is forced at midnight, and also every four hours at
                                    ' 1 s resolution, matching the four-hour period of that
                                    ' timestamp; LogvalueMax is reset so the next value is written
                                    ' whatever the threshold.
                                    WriteHeader()
                                    LogvalueMax = UInt16.MaxValue
                                ElseIf ChanType = Logger_C4_Protocol.ChType.Event_HiRes Then
                                    If Not FirstHeader(ChanNum) AndAlso Clock.Minute Mod 10 = 0 Then
                                        If CheckSpace(1) Then WriteDataByteAndInc(254)
                                    End If
                                End If
                            End If
                            Select Case ChanType
                                ' A state channel writes one word per interval, the timestamp with
                                ' the state in bit 14: state 1 at timestamp 4834 gives 21218,
                                ' written as 165 and 98.
                                Case Logger_C4_Protocol.ChType.State
                                    If (timeofday Mod IntervalPeriod) = 0 Then
                                        If FirstHeader(ChanNum) Then
                                            WriteHeader()
                                            LogvalueMax = UInt16.MaxValue
                                        End If
                                        If CheckSpace(2) Then
                                            Dim c As Integer = IIf(Options.CurrentOptions.SimuControlState(ChanNum), 1, 0)
                                            WriteDataWordAndInc(Timer_13_Bit + (c << 14))
                                            Simu_Memory(&HA2 + ChanAddress) = 0
                                            Simu_Memory(&HA3 + ChanAddress) = c
                                        End If
                                    End If
                                Case Logger_C4_Protocol.ChType.Event_LoRes, Logger_C4_Protocol.ChType.Event_HiRes
                                    ' Event channels only need their header here; their records
                                    ' are written when events occur further down.
                                    If FirstHeader(ChanNum) Then WriteHeader()
                                Case Logger_C4_Protocol.ChType.State_Alarm, Logger_C4_Protocol.ChType.Index_Only, Logger_C4_Protocol.ChType.Transient, Logger_C4_Protocol.ChType.CSO_Echo, Logger_C4_Protocol.ChType.GSM_Cells, Logger_C4_Protocol.ChType.Debug_Log
                                Case Logger_C4_Protocol.ChType.Frequency, Logger_C4_Protocol.ChType.Shaft_Encoder, Logger_C4_Protocol.ChType.Voltage_LoRes, Logger_C4_Protocol.ChType.Voltage_HiRes, Logger_C4_Protocol.ChType.Count, Logger_C4_Protocol.ChType.Summary_LoRes
                                    ' The update period is the channel multiplier at &H40 + 2n
                                    ' times the interval, and an update happens when the time of
                                    ' day is a multiple of it.
                                    Dim p As Integer = Simu_Memory(&H40 + ChanAddress) * IntervalPeriod
                                    If (timeofday Mod p) = 0 Then 'If UPDATING
                                        ' The first update of Count and Summary channels only
                                        ' starts accumulating, so their first record covers a full
                                        ' period.
                                        If ChanType = Logger_C4_Protocol.ChType.Count And FirstLog(ChanNum) Then
                                            FirstLog(ChanNum) = False
                                            PulseCounter(ChanNum) = 0
                                        ElseIf ChanType = Logger_C4_Protocol.ChType.Summary_LoRes And FirstLog(ChanNum) Then
                                            FirstLog(ChanNum) = False
                                            ClearSummary(ChanNum)
                                        Else
                                            If FirstHeader(ChanNum) Then
                                                WriteHeader()
                                                LogvalueMax = UInt16.MaxValue
                                            End If
                                            Select Case ChanType
                                                Case Logger_C4_Protocol.ChType.Count, Logger_C4_Protocol.ChType.Frequency, Logger_C4_Protocol.ChType.Voltage_HiRes
                                                    ' Needs 2 bytes, or 4 with a threshold since a
                                                    ' timestamp then precedes each value. A value within
                                                    ' plus or minus the threshold of the last one is
                                                    ' skipped (65536 marks that): with last 100 and
                                                    ' threshold 5, 103 is skipped and 106 is written
                                                    ' with its timestamp.
                                                    If CheckSpace(IIf(threshold = 0, 2, 4)) Then
                                                        Dim Logvalue As Integer
                                                        If ChanType = Logger_C4_Protocol.ChType.Count Then
                                                            Logvalue = PulseCounter(ChanNum)
                                                            ' Counts are capped at 16383 so the value fits two
                                                            ' 7-bit bytes.
                                                            If Logvalue > 16383 Then Logvalue = 16383
                                                            PulseCounter(ChanNum) = 0
                                                        Else
                                                            Logvalue = Options.CurrentOptions.SimuControlFrequency(ChanNum)
                                                        End If
                                                        If threshold > 0 Then 'if threshold check set
                                                            If Logvalue <= _
                                                               CInt(LogvalueMax) + threshold And _
                                                               Logvalue >= CInt(LogvalueMax) - threshold Then
                                                                Logvalue = 65536
                                                            Else
                                                                WriteDataWordAndInc(Timer_13_Bit)
                                                            End If
                                                        End If
                                                        If Logvalue <> 65536 Then
                                                            WriteDataWordAndInc(Logvalue)
                                                            Simu_Memory(&HA2 + ChanAddress) = Logvalue >> 7
                                                            Simu_Memory(&HA3 + ChanAddress) = Logvalue And 127
                                                        End If
                                                    End If
                                                ' Low-resolution voltage is one byte with the same
                                                ' threshold rule; its last value is kept in &HA3
                                                ' alone.
                                                Case Logger_C4_Protocol.ChType.Voltage_LoRes
                                                    If CheckSpace(IIf(threshold = 0, 1, 3)) Then
                                                        Dim Logvalue As Integer = Options.CurrentOptions.SimuControlVoltage(ChanNum)
                                                        If threshold > 0 Then 'if threshold check set
                                                            If Logvalue <= _
                                                               CInt(LogvalueMax) + threshold And _
                                                               Logvalue >= CInt(LogvalueMax) - threshold Then
                                                                Logvalue = 65536
                                                            Else
                                                                WriteDataWordAndInc(Timer_13_Bit)
                                                            End If
                                                        End If
                                                        If Logvalue <> 65536 Then
                                                            WriteDataByteAndInc(Logvalue)
                                                            Simu_Memory(&HA2 + ChanAddress) = 0
                                                            Simu_Memory(&HA3 + ChanAddress) = Logvalue And 255
                                                        End If
                                                    End If
                                                Case Logger_C4_Protocol.ChType.Summary_LoRes
                                                    'Write summary
                                                    If CheckSpace(4) Then
                                                        ' Writes maximum, minimum, mean and the standard
                                                        ' deviation sqrt(n × sum of squares - sum²) / n.
                                                        ' Samples 10 and 20 give n = 2, sum 30, sum of
                                                        ' squares 500, mean 15 and deviation sqrt(100) / 2 =
                                                        ' 5. The record is written before this second's
                                                        ' sample is added, so that sample starts the next
                                                        ' period.
                                                        WriteDataByteAndInc(SummaryMax(ChanNum))
                                                        WriteDataByteAndInc(SummaryMin(ChanNum))
                                                        Dim a As Integer = SummaryTotal(ChanNum) / SummaryCount(ChanNum)
                                                        WriteDataByteAndInc(a)
                                                        WriteDataByteAndInc(((CLng(SummaryCount(ChanNum)) * SummarySquaredTotal(ChanNum)) - SummaryTotal(ChanNum) ^ 2) ^ 0.5 / SummaryCount(ChanNum))
                                                        ClearSummary(ChanNum)
                                                        Simu_Memory(&HA2 + ChanAddress) = 0
                                                        Simu_Memory(&HA3 + ChanAddress) = a And 255
                                                    End If
                                                Case Logger_C4_Protocol.ChType.Shaft_Encoder
                                                    If CheckSpace(IIf(threshold = 0, 2, 4)) Then
                                                        ' Shaft encoder values follow the same threshold
                                                        ' rule and 7-bit split as Count and Frequency.
                                                        Dim sv As Integer = Options.CurrentOptions.SimuControlShaftEnc
                                                        If threshold > 0 Then 'if threshold check set
                                                            If sv <= _
                                                               CInt(LogvalueMax) + threshold And _
                                                               sv >= CInt(LogvalueMax) - threshold Then
                                                                sv = 65536
                                                            Else
                                                                WriteDataWordAndInc(Timer_13_Bit)
                                                            End If
                                                        End If
                                                        If sv <> 65536 Then
                                                            WriteDataWordAndInc(sv)
                                                            Simu_Memory(&HA2 + ChanAddress) = sv >> 7
                                                            Simu_Memory(&HA3 + ChanAddress) = sv And 127
                                                        End If
                                                    End If
                                            End Select
                                        End If
                                    End If
                            End Select

                            ' Summary statistics take one sample per simulated second.
                            If ChanType = Logger_C4_Protocol.ChType.Summary_LoRes Then
                                Dim v As Integer = Options.CurrentOptions.SimuControlVoltage(ChanNum)
                                If v > SummaryMax(ChanNum) Then SummaryMax(ChanNum) = v
                                If v < SummaryMin(ChanNum) Then SummaryMin(ChanNum) = v
                                SummaryCount(ChanNum) += 1
                                SummaryTotal(ChanNum) += v
                                SummarySquaredTotal(ChanNum) += v * v
                            End If
                        End If
                    End If
                End If
                'Events
                If Options.CurrentOptions.SimuControlEvent(ChanNum) <> 0 Then
                    EventIntervalCounter(ChanNum) += 1
                    If EventIntervalCounter(ChanNum) >= (Options.CurrentOptions.SimuControlEvent(ChanNum) * 2) Then
                        EventIntervalCounter(ChanNum) = 0
                        If ChanNum = PulseChannel Then PulseSemaphore = True
                        If LoggingEnabled And Not presetstarted Then
                            PulseCounter(ChanNum) += 1
                            If ChanType = Logger_C4_Protocol.ChType.Event_LoRes Or ChanType = Logger_C4_Protocol.ChType.Event_HiRes Then
                                If CheckSpace(2) Then
                                    Dim v As Integer
                                    If ChanType = Logger_C4_Protocol.ChType.Event_LoRes Then
                                        v = Timer_13_Bit
                                    Else 'event hires
                                        ' High-resolution events are timed in twentieths of a
                                        ' second within a ten-minute block (0-11999): 13:25:47.500
                                        ' gives 347 × 20 + 10 = 6950.
                                        v = (timeofday Mod 600) * 20 + (Clock.Millisecond \ 50)
                                    End If
                                    WriteDataWordAndInc(v)
                                End If
                            End If
                        End If
                    End If
                Else
                    EventIntervalCounter(ChanNum) = 0
                End If
                ' Pointers moved by CheckSpace and the writes are saved back, and any channel
                ' whose full flag is clear keeps logging alive.
                If LoggingEnabled Then
                    Simu_Memory(&H190 + ChanAddress) = ChanStart >> 8
                    Simu_Memory(&H191 + ChanAddress) = ChanStart And &HFF
                    Simu_Memory(&H1A0 + ChanAddress) = ChanEnd >> 8
                    Simu_Memory(&H1A1 + ChanAddress) = ChanEnd And &HFF
                    If (Simu_Memory(&H50 + ChanAddress) And &H10) = 0 Then FoundChannel = True
                End If
            End If
        Next ChanNum
        ' Once per second the simulated voltages 0 and 1 are copied into &HB6 and &HB7 under the
        ' listed conditions.
        If Simu_Features.PressureControl Then
            If prevClock.Second <> Clock.Second Then
                Dim IsControlling As Boolean = (Simu_Memory(Logger_C4_Protocol.CNTFLG) And &H80) > 0
                If Simu_Features.IsModulo Or LoggingEnabled Or IsControlling Or Simu_Features.AdvancedControl Then
                    Simu_Memory(&HB6) = Options.CurrentOptions.SimuControlVoltage(0)
                End If
                If LoggingEnabled Or IsControlling Or Simu_Features.AdvancedControl Then
                    Simu_Memory(&HB7) = Options.CurrentOptions.SimuControlVoltage(1)
                End If
                If Simu_Features.AdvancedControl Then
                    '5 volt load
                    If Simu_Memory(&H5059) = 5 Then
                        ' With expansion 5 the first transducer of type 5 in &HB8-&HBF supplies
                        ' &HB4; if none is found the loop ends at 8 and nothing is written.
                        Dim loadtransnum As Short
                        For loadtransnum = 0 To 7
                            If Simu_Memory(&HB8 + loadtransnum) = 5 Then Exit For
                        Next loadtransnum
                        If loadtransnum <= 7 Then
                            Simu_Memory(&HB4) = Options.CurrentOptions.SimuControlVoltage(loadtransnum)
                        End If
                    End If
                    ' On the change to controlling, bits in &H11C and &H81 are reset; then bit 4
                    ' of &H11C follows &HB7 against a limit summed from &H107, &H12F, &H130 and
                    ' &H104, bits 5 and 6 are recomputed from the limits at &H131/&H132 and &H135
                    ' over VMAX, and bit 0 copies &H127 into &H107.
                    If IsControlling Then
                        If Not WasControlling Then
                            'Is controlling and was not controlling
                            'Reset
                            Simu_Memory(&H11C) = Simu_Memory(&H11C) And &H97
                            Simu_Memory(&H81) = Simu_Memory(&H81) And &HF3
                        End If
                        If Simu_Memory(&H12F) > 0 Then
                            Dim VU As Byte = Simu_Memory(&H107) + Simu_Memory(&H12F) + Simu_Memory(&H130) - Simu_Memory(&H104)
                            If Simu_Memory(&HB7) < VU And _
                                (Simu_Memory(&H81) And &H8) > 0 Then
                                Simu_Memory(&H11C) = Simu_Memory(&H11C) Or &H10
                                Simu_Memory(&H81) = Simu_Memory(&H81) And &HF7
                            ElseIf Simu_Memory(&HB7) > VU Then
                                Simu_Memory(&H11C) = Simu_Memory(&H11C) And &HEF
                            End If
                        End If
                        Dim s As Byte = Simu_Memory(&H11C) And &H9F
                        If (s And &H2) > 0 AndAlso Simu_Memory(&HB7) <= (Simu_Memory(&H131) + Simu_Memory(&H132)) Then
                            s += &H20
                        ElseIf Simu_Memory(&H135) > 0 AndAlso Simu_Memory(&HB6) > (Simu_Memory(Logger_C4_Protocol.VMAX) + Simu_Memory(&H135)) Then
                            s += &H40
                        End If
                        Simu_Memory(&H11C) = s
                        If (s And &H1) > 0 Then
                            Simu_Memory(&H107) = Simu_Memory(&H127)
                        End If
                    Else
                        Simu_Memory(&H11C) = Simu_Memory(&H11C) And &HEF
                    End If
                    WasControlling = IsControlling
                End If
            End If
        End If

        ' Logging stops when no used channel has room left, including when every channel is
        ' unused.
        If LoggingEnabled AndAlso Not FoundChannel Then
            StopLogging()
        End If
    End Sub

    ''' <summary>
    ''' Checks that bytes more bytes fit after ChanEnd without reaching ChanStart. A full channel
    ''' (bit 4 of its &amp;H50 byte) fails at once. Reaching ChanStart needs bit 2 of &amp;H60 and a
    ''' header there whose link is not &amp;HFFFF; ChanStart then moves to the next header, dropping
    ''' the oldest block, and checking goes on. Otherwise the channel is marked full.
    ''' </summary>
    Private Function CheckSpace(ByVal bytes As Short) As Boolean
        Dim ChanFlags As Short = 80 + ChanNum * 2
        If (Simu_Memory(ChanFlags) And &H10) > 0 Then Return False
        Dim address As UInt16 = ChanEnd
        For a As Integer = 1 To bytes
            NextAddress(address)
            If address = ChanStart Then
                If (Simu_Memory(&H60) And &H4) = 0 Then GoTo NoSpace
                Dim c As UInt16 = ChanStart
                Dim b As Byte = ReadByteAndInc(c)
                If b < 255 Then GoTo NoSpace
                c = ReadByteAndInc(c) * 256 + ReadByteAndInc(c)
                If c = &HFFFFUS Then GoTo NoSpace
                ChanStart = c
            End If
        Next
        Return True 'enough space
NoSpace:
        Simu_Memory(ChanFlags) = Simu_Memory(ChanFlags) Or &H10
        Return False
    End Function

    ''' <summary>
    ''' Needs 18 bytes, or 22 with MaxMinHeaders. When the channel already holds data, the header
    ''' chain is walked from ChanStart and the header whose link is &amp;HFFFF is pointed at
    ''' ChanEnd, where the new header goes.
    ''' </summary>
    Private Sub WriteHeader()
        If CheckSpace(IIf(Simu_Features.MaxMinHeaders, 22, 18)) Then
            Dim CURRF As Short = ChanNum * 2
            If ChanEnd <> ChanStart Then
                Dim a As UInt16 = ChanStart
                Do Until ReadByteAndInc(a) <> &HFF
                    Dim last As UInt16 = a
                    a = ReadByteAndInc(a) * 256 + ReadByteAndInc(a)
                    If a = &HFFFFUS Then
                        WriteByteAndInc(last, ChanEnd >> 8)
                        WriteByteAndInc(last, ChanEnd And &HFF)
                        Exit Do
                    End If
                Loop
            End If
            ' The marker &HFF and a &HFFFF link make the new header the end of the chain; then
            ' come four optional zero bytes, year, month, day, second, minute, hour, interval and
            ' unit, the channel's &H40, &H180 and &H50 byte pairs and the channel index: 3 + 6 + 2
            ' + 6 + 1 = 18 bytes.
            WriteDataByteAndInc(&HFF)
            WriteDataByteAndInc(&HFF)
            WriteDataByteAndInc(&HFF)
            If Simu_Features.MaxMinHeaders Then
                WriteDataByteAndInc(0)
                WriteDataByteAndInc(0)
                WriteDataByteAndInc(0)
                WriteDataByteAndInc(0)
            End If
            WriteDataByteAndInc(Clock.Year Mod 100)
            WriteDataByteAndInc(Clock.Month)
            WriteDataByteAndInc(Clock.Day)
            WriteDataByteAndInc(Clock.Second)
            WriteDataByteAndInc(Clock.Minute)
            WriteDataByteAndInc(Clock.Hour)
            WriteDataByteAndInc(Simu_Memory(&H61))
            WriteDataByteAndInc(Simu_Memory(&H62))
            WriteDataByteAndInc(Simu_Memory(&H40 + CURRF))
            WriteDataByteAndInc(Simu_Memory(&H41 + CURRF))
            WriteDataByteAndInc(Simu_Memory(&H180 + CURRF))
            WriteDataByteAndInc(Simu_Memory(&H181 + CURRF))
            WriteDataByteAndInc(Simu_Memory(&H50 + CURRF))
            WriteDataByteAndInc(Simu_Memory(&H51 + CURRF))
            WriteDataByteAndInc(ChanNum)
            FirstHeader(ChanNum) = False
        End If
    End Sub

    ''' <summary>
    ''' Steps within the channel's ring: reaching ChanLimit wraps to the channel's begin.
    ''' </summary>
    Private Sub NextAddress(ByRef address As UInt16)
        address += 1
        If address >= ChanLimit Then
            address = GetChannelBegin(ChanNum)
        End If
    End Sub

    ''' <summary>
    ''' Reads through ChanBank with the bank rule, then advances with wrap.
    ''' </summary>
    Private Function ReadByteAndInc(ByRef address As UInt16) As Byte
        Dim r As Byte
        If ChanBank = 128 OrElse (ChanBank = 0 And address >= &H8000US) Then
            r = Simu_Memory(address)
        Else
            r = Simu_ExtendedMemory(ChanBank, address)
        End If
        NextAddress(address)
        Return r
    End Function

    Private Sub WriteByteAndInc(ByRef address As UInt16, ByVal b As Byte)
        If ChanBank = 128 OrElse (ChanBank = 0 And address >= &H8000US) Then
            Simu_Memory(address) = b
        Else
            Simu_ExtendedMemory(ChanBank, address) = b
        End If
        NextAddress(address)
    End Sub

    ''' <summary>
    ''' Appends at ChanEnd, which advances with each byte.
    ''' </summary>
    Private Sub WriteDataByteAndInc(ByVal b As Byte)
        WriteByteAndInc(ChanEnd, b)
    End Sub

    ''' <summary>
    ''' Splits a word into two 7-bit bytes, high first; for values up to 16383 both bytes are 0-127,
    ''' so data never equals the &amp;HFF header marker or the 254 marker.
    ''' </summary>
    Private Sub WriteDataWordAndInc(ByVal w As UInt16)
        WriteDataByteAndInc(CByte(w >> 7))
        WriteDataByteAndInc(CByte(w And 127))
    End Sub

    ''' <summary>
    ''' The minimum starts at 254 and the maximum at 0, so the first sample sets both.
    ''' </summary>
    Private Sub ClearSummary(ByVal channel As Short)
        SummaryMax(channel) = 0
        SummaryMin(channel) = 255 - 1
        SummaryCount(channel) = 0
        SummaryTotal(channel) = 0
        SummarySquaredTotal(channel) = 0
    End Sub

    ''' <summary>
    ''' Parser state for LoadLoggerInfoFile; a line starting with -- selects the next section.
    ''' </summary>
    Private Enum LoggerInfoFileSection
        NoParse
        Start
        LoggerHeader
        Notepad
        MemoryDump
    End Enum

    ''' <summary>
    ''' Loads a saved logger info text file: header lines set version, firmware data and clock,
    ''' numbered notepad lines are held until the memory dump, and hex dump lines fill main memory
    ''' and extended banks. After a good load the options are updated from the image and saved, the
    ''' simulator is marked running and comms start. Errors offer Abort, Retry or Ignore, and Retry
    ''' reruns the whole load.
    ''' </summary>
    Friend Sub LoadLoggerInfoFile(ByVal pathandfilename As String, ByVal editfile As Boolean)
        Dim minaddress As Byte
        Simu_Initialise()
        ' The clock timer is stopped and is not restarted anywhere in this method.
        SimuEnableClock(False)
        Dim result As MsgBoxResult
        Do
            result = MsgBoxResult.Ok
            Dim loggerinfofile As StreamReader = Nothing
            Try 'open text file
                loggerinfofile = My.Computer.FileSystem.OpenTextFileReader(pathandfilename, System.Text.Encoding.Default)
                Dim section As LoggerInfoFileSection = LoggerInfoFileSection.Start
                Dim Notepad(20) As String
                Dim InMemoryDump As Boolean = False
                Do While Not loggerinfofile.EndOfStream And result = MsgBoxResult.Ok
                    Dim loggerinfofileline As String = loggerinfofile.ReadLine()
                    If loggerinfofileline.StartsWith("--") Then
                        ' Dashes are removed and the rest trimmed, so ---- NOTEPAD ---- selects
                        ' the notepad section; unknown titles stop parsing until the next title.
                        Select Case Trim(loggerinfofileline.Replace("-", ""))
                            Case "LOGGER HEADER"
                                section = LoggerInfoFileSection.LoggerHeader
                            Case "NOTEPAD"
                                section = LoggerInfoFileSection.Notepad
                            Case "MEMORY DUMP"
                                section = LoggerInfoFileSection.MemoryDump
                                minaddress = 128
                                InMemoryDump = True
                            Case "MEMORY BANK 1 DUMP"
                                section = LoggerInfoFileSection.MemoryDump
                                minaddress = 1
                            Case "MEMORY BANK 2 DUMP"
                                section = LoggerInfoFileSection.MemoryDump
                                minaddress = 2
                            Case Else
                                section = LoggerInfoFileSection.NoParse
                        End Select
                    Else
                        Select Case section
                            Case LoggerInfoFileSection.Start
                                ' The first line must start "DrameNex". After the next space from
                                ' the eighth character on, the rest must read exactly "Logger
                                ' Info", "Exception" or "Snapshot".
                                If Not loggerinfofileline.StartsWith("DrameNex") Then result = MsgBoxResult.Abort
                                ' The search for the space starts at character 8, and the text
                                ' after it must match one of the three titles exactly.
                                Dim wherespace As UInt16 = InStr(8, loggerinfofileline, " ")
                                If wherespace = 0 Then
                                    result = MsgBoxResult.Abort
                                Else 'theres a space
                                    Select Case Mid(loggerinfofileline, wherespace + 1)
                                        Case "Logger Info", "Exception", "Snapshot"
                                        Case Else : result = MsgBoxResult.Abort
                                    End Select
                                End If
                                If result = MsgBoxResult.Abort Then MsgBox("Not a valid Logger Info file", MsgBoxStyle.Exclamation)
                                section = LoggerInfoFileSection.LoggerHeader
                            Case LoggerInfoFileSection.LoggerHeader 'Extract logger info from file
                                Select Case Left(loggerinfofileline, 14)
                                    ' The version is one letter from column 15 (or R for the
                                    ' S_MODULO name) plus the character after the next space and
                                    ' the two after that: text C 4.35 from column 15 gives C435.
                                    ' Lines ending in the bracketed model code are refused.
                                    Case "      Logger: " 'Contains Version and SN
                                        If loggerinfofileline.EndsWith("[E5565]") Then
                                            MsgBox("Simulator does not support Newlog 4 (E5565) products", MsgBoxStyle.Exclamation)
                                            result = MsgBoxResult.Abort
                                        Else
                                            If Mid(loggerinfofileline, 15, S_MODULO.Length) = S_MODULO Then
                                                Simu_Version = "R"
                                            Else
                                                Simu_Version = Mid(loggerinfofileline, 15, 1)
                                            End If
                                            Dim numpos As UInt16 = InStr(15, loggerinfofileline, " ")
                                            Simu_Version &= Mid(loggerinfofileline, numpos + 1, 1) & Mid(loggerinfofileline, numpos + 3, 2)
                                            C4_GetFeatures(Simu_Version, Simu_Features)
                                        End If
                                    Case "    F/W size: "
                                        If loggerinfofileline.EndsWith("n/a") Then
                                            Simu_FirmwareSize = 0
                                        Else
                                            ' The size is given in kilobytes, so 64 gives 65536.
                                            Simu_FirmwareSize = Val(Mid(loggerinfofileline, 15)) * 1024
                                        End If
                                    Case "  F/W digest: "
                                        If loggerinfofileline.EndsWith("n/a") Then
                                            Array.Clear(Simu_FirmwareDigest, 0, Simu_FirmwareDigest.Length)
                                        Else
                                            ' Sixteen hex pairs, one every three characters from
                                            ' column 15.
                                            For i As Integer = 0 To 15
                                                Simu_FirmwareDigest(i) = Convert.ToByte(Mid(loggerinfofileline, 15 + i * 3, 2), 16)
                                            Next i
                                        End If
                                    Case "Logger Clock: "
                                        If loggerinfofileline.Length >= 39 Then
                                            ' The 21-character date and time start at column 19,
                                            ' after a three-letter day name at column 15; the day
                                            ' index comes from the name's place in the list, so
                                            ' Wed at position 10 gives 3, and an unknown name
                                            ' falls back to the parsed date's weekday.
                                            Clock = DateTime.Parse(Mid(loggerinfofileline, 19, 21))
                                            Dim dayIndex As UInt16 = InStr("SunMonTueWedThuFriSat", Mid(loggerinfofileline, 15, 3))
                                            Clock_DayOfWeek = IIf(dayIndex = 0, Clock.DayOfWeek, (dayIndex - 1) \ 3)
                                        End If
                                        section = LoggerInfoFileSection.NoParse
                                End Select
                            Case LoggerInfoFileSection.Notepad
                                If loggerinfofileline.Length > 0 Then
                                    ' Lines carry a two-digit number, one separator character and
                                    ' text from column 4; only numbers 1 to 20 are kept, each with
                                    ' a CR added.
                                    Dim notepadline As Short = CShort(Val(Left(loggerinfofileline, 2)))
                                    If notepadline > 0 And notepadline < Notepad.GetLength(0) Then
                                        Notepad(notepadline) = Mid(loggerinfofileline, 4) & vbCr
                                    End If
                                End If
                            Case LoggerInfoFileSection.MemoryDump
                                If loggerinfofileline.Length > 0 Then
                                    'First four characters are a hex address
                                    Dim address As UInt16 = Convert.ToUInt16(Left(loggerinfofileline, 4), 16)
                                    'Remaining hex numbers are numeric values
                                    Dim datum As UInt16 = 6
                                    ' Each line is a four-digit hex address followed by up to 16
                                    ' hex bytes at columns 6, 9 and so on up to 51. The address
                                    ' sticks at &HFFFF instead of wrapping. minaddress picks the
                                    ' target: 128 is main memory, 1 and 2 extended banks, which
                                    ' only exist once the main dump has passed &H1E0.
                                    While datum < Len(loggerinfofileline) And datum < 53
                                        Dim b As Byte = Convert.ToByte(Mid(loggerinfofileline, datum, 2), 16)
                                        If minaddress = 128 OrElse (minaddress = 0 And address >= &H8000US) Then
                                            Simu_Memory(address) = b
                                        Else
                                            Simu_ExtendedMemory(minaddress, address) = b
                                        End If
                                        If address < UInt16.MaxValue Then address += 1
                                        datum += 3
                                    End While
                                    ' Once the line reaching &H1E0 is loaded, the bank and
                                    ' memory-size bytes below it are valid: with extended memory a
                                    ' zero bank select becomes main memory with 8 banks, the banks
                                    ' are allocated, and the saved notepad lines are written from
                                    ' the notepad start.
                                    If address = &H1E0 AndAlso minaddress = 128 Then
                                        If Simu_Features.ExtendedMemory AndAlso Simu_Memory(&H1D0) = 0 Then
                                            Simu_Memory(&H1D0) = &H80
                                            Simu_Memory(&H1D1) = 8
                                        End If
                                        Simu_AllocateExtendedMemory()
                                        ClearNotepad()
                                        Dim e As UInt16 = GetNotepadEndPointer()
                                        Dim b As Byte = GetNotepadBank()
                                        Dim n As Short = 1
                                        ' Lines are taken from 1 up to the first missing number,
                                        ' so a gap hides all later lines.
                                        While n < Notepad.Length AndAlso Notepad(n) IsNot Nothing
                                            Dim s As String = Notepad(n)
                                            For q As Integer = 1 To Len(s)
                                                Dim a As UInt16 = e + q - 1
                                                If b = 128 OrElse (b = 0 And a >= &H8000US) Then
                                                    Simu_Memory(a) = AscW(Mid(s, q, 1)) And 255
                                                Else
                                                    Simu_ExtendedMemory(b, a) = AscW(Mid(s, q, 1)) And 255
                                                End If
                                            Next q
                                            e += Len(s)
                                            n += 1
                                        End While
                                        SetNotepadEndPointer(e)
                                    End If
                                End If
                        End Select
                    End If
                Loop 'end reader loop
                If result <> MsgBoxResult.Abort Then
                    ' Only a file with a memory dump is accepted; its settings are copied into the
                    ' options and saved, then features are recomputed from those options.
                    If InMemoryDump Then
                        Options.CurrentOptions.SimuVersion = Simu_Version
                        ' Without extended memory the saved memory size becomes 0.
                        If Not Simu_Features.ExtendedMemory Then Simu_Memory(&H1D1) = 0
                        Options.CurrentOptions.SimuMemorySize = Simu_Memory(&H1D1)
                        Options.CurrentOptions.SimuExpansion = Simu_Memory(&H5059)
                        Select Case Options.CurrentOptions.SimuExpansion
                            Case Logger_C4_Protocol.C4S_EXP.PUMPCON, Logger_C4_Protocol.C4S_EXP.REGULO
                                Options.CurrentOptions.SimuC4SMode = Simu_Memory(&H505A)
                                Options.CurrentOptions.SimuC4SPremiumFeatures = Simu_Memory(&H505B) > 0
                            Case Else
                                Options.CurrentOptions.SimuC4SMode = 0
                                Options.CurrentOptions.SimuC4SPremiumFeatures = False
                        End Select
                        ' Reverses Simu_SetChannelMapping: slot &H5204 holding 0 means analogue, 1
                        ' digital with transducer 1, and 255 unused.
                        Select Case Simu_Memory(&H5204)
                            Case 0 : Options.CurrentOptions.SimuC4SChannel1 = GetChannel1AnalogCfg(Options.CurrentOptions.SimuExpansion)
                            Case 1 : Options.CurrentOptions.SimuC4SChannel1 = Logger_C4_Protocol.ChanCfg.Digital
                            Case 255 : Options.CurrentOptions.SimuC4SChannel1 = Logger_C4_Protocol.ChanCfg.Unused
                        End Select
                        Options.CurrentOptions.SimuC4STransducer1 = Simu_Memory(&H5204) = 1
                        Options.CurrentOptions.SimuC4STransducer2 = Simu_Memory(&H5207) = 2
                        Options.CurrentOptions.SimuModemGPRS = Simu_Features.GPRS AndAlso (Simu_Memory(&H2EA) And &H20) > 0
                        Options.CurrentOptions.SimuModemWITS = Simu_Features.WITS AndAlso (Simu_Memory(&H2EA) And &H80) > 0
                        Options.CurrentOptions.SimuModemAlwaysOn = Simu_Features.ModemAlwaysOn AndAlso (Simu_Memory(&H6D) And &H8) > 0
                        Options.SaveOptions(Options.SaveOptionsMasks.Simulator)
                        C4_GetFeatures(Simu_GetVirtualVersion(0), Simu_Features)

                        ' If the image was logging, channels continue without a new first header
                        ' or first-update reset, so recording resumes in the existing blocks.
                        If (Simu_Memory(&H60) And &H1) > 0 Then
                            For i As Integer = 0 To 8 - 1
                                FirstHeader(i) = False
                                FirstLog(i) = False
                                PulseCounter(i) = 0
                                ClearSummary(i)
                            Next i
                        End If
                        ' Simu_Running enables SecondsTickTimer_Simulator.
                        Simu_Running = True
                        Form1a.MyForm1.UpdatePortName()
                    Else
                        MsgBox("No logger details present in file to load into Simulator.", MsgBoxStyle.Exclamation)
                        result = MsgBoxResult.Abort
                    End If
                End If
                If editfile Then
                    If MsgBox("View Logger Info File in text editor?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Try
                            OpenOnDesktop(pathandfilename)
                        Catch ex As Exception
                            MsgBox(ex.Message & vbCrLf & "attempting to view " & pathandfilename, MsgBoxStyle.Exclamation)
                        End Try
                    End If
                End If
                ' Comms start only after a successful load, whether or not the file was also
                ' opened for viewing.
                If result <> MsgBoxResult.Abort Then StartComms(True)
            Catch ex As Exception
                ' Abort and Ignore end the loop; Retry reopens the file and starts over.
                result = MsgBox(ex.Message & vbCrLf & pathandfilename, MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Critical Or MsgBoxStyle.Question)
            Finally
                If loggerinfofile IsNot Nothing Then loggerinfofile.Close()
            End Try
        Loop Until result <> MsgBoxResult.Retry
    End Sub

End Module
