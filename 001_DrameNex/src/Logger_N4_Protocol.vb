''' <summary>
''' Implements a table-based serial protocol for a logger and an attached EM/IP unit. Queued
''' byte-array commands are turned into CRC-protected packets in TxBuffer by N4_TxBuildNextPacket
''' and sent by N4_SendCommand. N4_SerialPort1_DataReceived reassembles each reply in two stages (a
''' 6-byte head, then a tail) and copies returned data into N4_Tables, one byte array per table
''' number, where the array index equals the device address. N4_CurrentTable mirrors the table the
''' device has selected, and any read or write aimed at another table is requeued behind a
''' select-table packet. On connection, the select and header-read replies walk table numbers upward
''' from 0, decide follow-up reads from each header's strategy byte, and end in
''' N4_ReadChannelAssignments. The rest of the module raises and restores the baud rate, polls to
''' keep the link awake, converts the 3-byte floats and rates, and writes tables out as annotated
''' hex text.
''' </summary>
Module Logger_N4_Protocol

    ''' <summary>
    ''' One byte array per table number, 0 to N4_MaxTable. Each entry stays Nothing until a reply
    ''' allocates it. Received data is copied at its own device address, so a table's index equals
    ''' its device address. Working tables start with the header described by N4_TableHeader.
    ''' </summary>
    Friend N4_Tables(N4_MaxTable)() As Byte
    ''' <summary>
    ''' Changed in only two places: set from TxBuffer(6) when a select (a write to address 0)
    ''' returns OK, and forced to 0 on TemporaryBufferFull. N4_TxBuildNextPacket compares every read
    ''' and write against it.
    ''' </summary>
    Friend N4_CurrentTable As Byte 'table we are expecting in next reply

    ''' <summary>
    ''' Settled during the table scan. It becomes Logger when table 0 selects OK, EM_LoggerPort when
    ''' table 0 is rejected as InvalidDataTable, and EM_LocalPort when the logger is not connected
    ''' or when EM settings answer after the logger did. N4_RaiseCommsRate uses it to choose which
    ''' baud-rate register to write.
    ''' </summary>
    Friend N4_CurrentDevicePort As N4_DevicePort
    ''' <summary>
    ''' Holds the status byte RxBuffer(6) from the reply that carries the N4_StartLogging event.
    ''' </summary>
    Friend N4_StartLoggingResult As N4_Error

    ''' <summary>
    ''' The table scan stops after this table number. N4_FindTableFromStrategy and N4_DumpTables
    ''' loop from 0 to 16 inclusive, which also covers EM_Settings (15) and EM_Log (16).
    ''' </summary>
    Friend Const N4_MaxWorkingTable As Byte = 16
    ''' <summary>
    ''' Equals EM_Firmware (83), the highest table number, so N4_Tables has 84 slots.
    ''' </summary>
    Friend Const N4_MaxTable As Byte = N4_Table.EM_Firmware

    ''' <summary>
    ''' Number of bytes read from address 0 of table 0 as soon as the select of table 0 succeeds.
    ''' </summary>
    Friend Const N4_Table_MRT_Length As Integer = 71
    ''' <summary>
    ''' Fixed allocation of 65535 bytes made on the first write-type reply while table 83 is
    ''' selected.
    ''' </summary>
    Friend Const N4_Table_EM_Firmware_Length As Integer = &HFFFF

    Friend N4_SavedScratchpad As String
    Friend N4_Controlling As Boolean
    Friend N4_OutletMode As ControlMode  'need to save this because mode may be forced to manual temporarily

    ''' <summary>
    ''' Recorded by N4_RaiseCommsRate together with the address below, so that
    ''' N4_RestoreInitialBaudRate later writes the initial rate back to the same register.
    ''' </summary>
    Friend N4_CommsRateTable As Byte 'Table to be written to when setting comms rate
    Friend N4_CommsRateAddress As Byte 'Address, in table above, to write new commsrate parameter to

    ''' <summary>
    ''' Prefix for unit codes that have no name. N4_TableToScaling produces, for example, "Unit:15",
    ''' and N4_GetUnitFromText parses the number back out of it.
    ''' </summary>
    Friend Const S_UNIT As String = "Unit:"

    ''' <summary>
    ''' Reloaded into KeepAwakeTimer on every send. N4_KeepAwake queues its own poll only after the
    ''' timer has run down and the queue is empty.
    ''' </summary>
    Friend Const N4_KeepAwakeInterval As Integer = 10 '10 = 10 seconds
    ''' <summary>
    ''' Ticks added on top of the transmit time in N4_SetPacketTimeout, so even a short packet waits
    ''' at least 7 ticks for its reply.
    ''' </summary>
    Friend Const N4_ResponseTimeout As Integer = 7
    ''' <summary>
    ''' Reloaded with N4_KeepLoggerAwakeInterval after each OK status reply or write-type reply from
    ''' a non-EM table.
    ''' </summary>
    Friend N4_KeepLoggerAwakeTimer As Short

    ''' <summary>
    ''' The reply head is bytes 0-1, then the command/status byte at 2, the address at 3-4 and the
    ''' data count at 5. The count in the last head byte plus 2 CRC bytes gives the tail length.
    ''' </summary>
    Friend Const N4_RxHeadLength As Short = 6
    Friend Const N4_WaitForBaudRateChange As Short = 500 'time to allow logger/EM to change baud rate (msec)
    Friend Const N4_KeepLoggerAwakeInterval As Integer = 50
    ''' <summary>
    ''' Used twice: as the millisecond Sleep after sending a reset packet, and as the
    ''' milliseconds-per-second factor in both timeout calculations.
    ''' </summary>
    Friend Const N4_WaitForReset As Integer = 1000

    ''' <summary>
    ''' Largest single read used for EM settings. 255 bytes plus the 29-byte second read gives
    ''' N4_EM_Settings_Length (284).
    ''' </summary>
    Friend Const N4_DataBlockSize As Integer = &HFF
    ''' <summary>
    ''' Cleared by N4_SendCommand before each send. Set only after a head that announces at least
    ''' one data byte.
    ''' </summary>
    Friend N4_HeadReceived As Boolean
    ''' <summary>
    ''' Set when a status reply reports TemporaryBufferFull. Nothing in this module clears it.
    ''' </summary>
    Friend N4_TemporaryBufferFull As Boolean = False
    Friend N4_SetClockAfterReset As Boolean = False
    Friend N4_ClearProfilesAfterReset As Boolean = False

    Friend Const N4_RetriesAfterFWUpdate As Integer = 20
    ' Protocol description for Niagara 4
    Friend Const PORTERRORLASTVERSION = 499
    Friend Const MANUFACTURER_TELLANO = "TECHN"

    ''' <summary>
    ''' The seven day blocks in N4_ClockedOutputs are 36 bytes apart from offset 4, so Saturday's
    ''' block (220 + 36) ends exactly at 256.
    ''' </summary>
    Friend Const N4_ClockedOutputs_Length As Integer = 256
    ''' <summary>
    ''' Matches the two EM settings reads (0-254 and 255-283) and the end of the last field,
    ''' Ping_Server_Port (279 + 5).
    ''' </summary>
    Friend Const N4_EM_Settings_Length As Integer = 284
    ''' <summary>
    ''' The dump prints EM_Identity bytes 0 to 102. The last field, MQTT_Broker_Password, ends at 87
    ''' + 16 = 103.
    ''' </summary>
    Friend Const N4_EM_Identity_Length As Integer = 103

    ''' <summary>
    ''' Feature_N4 holds capability flags and names filled outside this module. Here, IsTellano
    ''' gates the NV memory reads and dumps, the MkIII flag with Logger_Version gates the P11_DIR
    ''' read, and both versions are printed divided by 100.
    ''' </summary>
    <Serializable()>
    Friend Structure Feature_N4
        Public IsTellano As Boolean
        Public Logger_Version As Short
        Public Logger_MkII_OrLater As Boolean
        Public Logger_MkIII_OrLater As Boolean
        Public Logger_Name As String
        Public MemorySize As Short
        Public EM_Name As String
        Public EM_Version As Short
    End Structure

    ''' <summary>
    ''' The single shared feature record read by the scan, dump and annotation code.
    ''' </summary>
    Friend CurrentFeatures_N4 As Feature_N4

    Friend Enum N4_DevicePort
        Unknown
        Logger
        EM_LoggerPort
        EM_LocalPort
    End Enum

    ''' <summary>
    ''' The first byte of each queued command and, after translation, byte 2 of each packet. Table,
    ''' WriteFromTable and Reset exist only in the queue and are always sent as Write packets. Write
    ''' and WriteRx share &amp;H57, so a Select Case matches whichever is listed first.
    ''' </summary>
    Friend Enum N4_Cmd As Byte
        None = &H0
        Modem = &H47    'Sent by the PC when it finds a GSM modem attached to its RS232 socket
        Read = &H52
        StatusRx = &H53
        Write = &H57
        WriteRx = &H57     'Same as write command above, just a different name for a different direction
        Table = &HA
        WriteFromTable = &HB
        Reset = &HC
    End Enum

    ''' <summary>
    ''' Negative values are detected locally; 0 and up arrive from the device as the status byte. OK
    ''' and NoError are both 0, and LoggerNotConnected and LoggerNotInCMO are both 129, so each pair
    ''' behaves as one value.
    ''' </summary>
    Friend Enum N4_Error As Short
        CRCError = -3
        InvalidResponse = -2
        NoResponse = -1
        OK = 0
        NoError = 0
        InvalidCommand = 1
        StartAddressOutOfRange = 2
        LengthParameterOutOfRange = 3
        WriteToReadOnlyRegister = 4
        DataOutOfRange = 5
        InvalidDataTable = 6
        RegisterOptionNotImplemented = 7
        ExistingDataMustBeCleared = 8
        IllegalWrite = 9
        IllegalRead = 10
        TemporaryBufferFull = 11
        InternalHardwareFault = 128
        LoggerNotConnected = 129
        LoggerNotInCMO = 129 'the logger behind the EM/IP is not in comms
        FirmwareInvalid = 130
        FirmwareUpdating = 131
    End Enum

    ''' <summary>
    ''' The header length is a big-endian 16-bit field at offsets 1-2, which puts the strategy at
    ''' offset 3 and the first payload byte at 4.
    ''' </summary>
    Enum N4_TableHeader
        Number = 0
        Length = 1
        Strategy = 3
        Payload = 4
    End Enum

    ''' <summary>
    ''' Tables 0 to 16 are working tables with a strategy header. Tables 64 to 67 and 80 to 81 are
    ''' raw memory, which N4_TableHasStrategy reports as headerless.
    ''' </summary>
    Enum N4_Table As Byte
        Logger_MRT = 0
        EM_Settings = 15
        EM_Log = 16
        Logger_Memory = 64
        Logger_XRAM0 = 65
        Logger_XRAM1 = 66
        Logger_NVMemory = 67
        EM_Memory0 = 80
        EM_Memory1 = 81
        EM_Identity = 82
        EM_Firmware = 83
    End Enum

    Enum EM_Settings_Functions 'All to be added to current 'functions' value, unless stated
        Reboot_Modem = 1
        Reset_MQTT_Broker = 2
        Log_Send = 3
        Log_All_Unsent = 4
        Log_Clear = 5
        Validate_FW = 6
        Validate_FW_And_Update = 7
        Identity_Write = 162 '31 + 131 as current == 131
    End Enum

    Enum N4_EMProductType
        EM_IP = 0
        Cello_M = 64
        Autogas_IP = 128
        Unallocated = 192
    End Enum
    ''' <summary>
    ''' Nine entries, matching N4_MAXDATACHANNELS and the size of N4_ChannelDataTables.
    ''' </summary>
    Friend Enum N4_ChannelData
        Analog1
        Analog2
        Analog3
        Analog4
        DerFlow
        Count1
        Count2
        Count3
        Count4
    End Enum

    ''' <summary>
    ''' Addresses inside the Logger_Memory table. Start1 to End1 (&amp;H80-&amp;H90) are 17 bytes,
    ''' which is Length1 (&amp;H11). End2 also sets the allocation size &amp;HE725 on the first
    ''' reply. Reset (&amp;H5E) is the address that N4_TxBuildNextPacket writes for a Reset command.
    ''' </summary>
    Friend Enum N4_Logger_Memory
        DigitalOutputs = &HB
        ADC0_Outlet = &H20
        ADC1_Inlet = &H22
        ADC2_Temp1 = &H24
        ADC3_Temp2 = &H26
        ADC4_Power = &H28
        Reset = &H5E
        Start1 = &H80
        Flags = &H81
        IntBatThresh = &H82
        ExtBatThresh = &H83
        OutletOffset = &H84
        InletOffset = &H85
        Temp1Offset = &H86
        Temp2Offset = &H87
        Scaler = &H88
        End1 = &H90
        Length1 = &H11
        P3_DIR = &HE6A4
        P11_IN = &HE720
        P11_OUT = &HE722
        P11_DIR = &HE724
        End2 = &HE724
    End Enum
    'P11_DIR See EC5 Controls/Zero offset for details and device syntax documentation

    Friend Enum N4_Logger_NVMemory
        ''' <summary>
        ''' The NV memory table has two regions. Length1 (512) covers 0 to &amp;H1FF, and Length2
        ''' (&amp;H88) covers &amp;H400 to &amp;H487. The version blocks are contiguous:
        ''' &amp;H400+&amp;H23=&amp;H423 and &amp;H423+&amp;HC=&amp;H42F. The table is allocated as
        ''' End2+1 bytes.
        ''' </summary>
        Start1 = 0
        TableNum_Inlet = 1
        TableNum_Outlet = 2
        TableNum_DigAlarms = 3
        TableNum_DigOutputs = 4
        TableNum_Scratchpad = 5
        TableNum_ControlProfile = 6
        TableNum_Count1 = 7
        TableNum_Count2 = 8
        TableNum_Temp1 = 9
        TableNum_Temp2 = 10
        TableNum_SiemensMeter = 11
        TableNum_DerivedFlow = 12
        TableNum_Count3 = 13
        TableNum_Count4 = 14
        TableNum_ControlOutputs = 18
        TableNum_Display = 19
        TableNum_Checksum = 20
        IntBatThresh = 21
        ExtBatThresh = 22
        OutletOffset = 23
        InletOffset = 24
        Temp1Offset = 25
        Temp2Offset = 26
        Scaler = 27
        UnitID = 28
        End1 = &H1FF
        Length1 = &H1FF + 1
        Start2 = &H400
        VersionStart1 = &H400
        VersionLength1 = &H23
        VersionStart2 = &H423
        VersionLength2 = &HC
        VersionStart3 = &H42F
        VersionLength3 = &H37
        End2 = &H487
        Length2 = &H87 + 1
    End Enum

    ''' <summary>
    ''' Byte offsets in table 0. Each _Size entry is a field length, for example DialOutNo1 at 23 +
    ''' 12 gives DialOutNo2 at 35. The 7-byte RTC runs from 59 to 65, ending on RTC_DOW.
    ''' </summary>
    Friend Enum N4_MRT
        UnitID = 4
        Manufacturer = 6
        Manufacturer_Size = 5
        Version = 11
        NumOfAnalogInputs = 13
        NumOfAnalogOutputs = 14
        NumOfDigitalInputs = 15
        NumOfDigitalOutputs = 16
        Current_Local_Baudrate = 17
        Default_Local_Baudrate = 18
        AlarmStatus = 19
        AlarmEnable = 20
        DialOnAlarm = 21
        Control = 22
        DialOutNo1 = 23
        DialOutNo1_Size = 12
        DialOutNo2 = 35
        DialOutNo2_Size = 12
        DialOutNo3 = 47
        DialOutNo3_Size = 12
        RTC = 59
        RTC_DOW = 65
        RTC_Size = 7
        UserCount = 66
        Memory = 68
    End Enum

    Friend Enum N4_PressureControl
        StepRate = 4
        SwitchTime = 5
        NextProfileOffset = 6
        CurrentProfileOffset = 8
        ProfilePressureOffset = 10
        TargetPressure = 11
        InletDeadband = 12
        ExhaustDeadband = 13
        InletCoefficient = 14
        ExhaustCoefficient = 15
        Threshold = 16
        ControlTimeout = 17
        Control = 18
        AlarmStatus = 19
        AlarmEnable = 20
        DialOnAlarm = 21
        AlarmHighTime = 22
        AlarmLowTime = 27
        IoFFlowLive = 32
        IoFThreshold = 34
        IoFStartTime = 36
        IoFEndTime = 37
        Profile = 38
    End Enum

    ''' <summary>
    ''' Time bases occupy offsets 23 to &amp;H3F (63), the byte just before AnalogData.Data would
    ''' start.
    ''' </summary>
    Friend Enum N4_DigitalAlarms
        ScanTime = 17
        Live = 18
        AlarmStatus = 19
        AlarmEnable = 20
        DialOnAlarm = 21
        DialOnClear = 22
        FirstTimeBase = 23
        LastTimeBase = &H3F
    End Enum

    ''' <summary>
    ''' Status is the 1-byte N4_Error code. FWLength takes 5-6, so MD5 starts at 7 and runs for 16
    ''' bytes.
    ''' </summary>
    Friend Enum N4_EM_Firmware
        Status = 4   'Carries 'N4_Error' value
        FWLength = 5
        MD5 = 7
        MD5_Size = 16
    End Enum

    ''' <summary>
    ''' Fields are packed end to end: the IMEI at 10+16 reaches the URL at 26, 26+40 reaches the
    ''' port at 66, then the username at 71 and the password at 87, ending at 103
    ''' (N4_EM_Identity_Length).
    ''' </summary>
    Friend Enum N4_EM_Identity
        SerialNo = 4
        SecondsOffset = 8
        ModemType = 9
        IMEI = 10
        IMEI_Size = 16

        MQTT_Broker_URL = 26
        MQTT_Broker_URL_Size = 40

        MQTT_Broker_Port = 66
        MQTT_Broker_Port_Size = 5

        MQTT_Broker_UserName = 71
        MQTT_Broker_UserName_Size = 16

        MQTT_Broker_Password = 87
        MQTT_Broker_Password_Size = 16
    End Enum


    ''' <summary>
    ''' Offsets in the EM_Settings table. The last field ends at 279 + 5 = 284
    ''' (N4_EM_Settings_Length), and the hex-dump annotations are keyed by the 16-byte rows that
    ''' contain these fields.
    ''' </summary>
    Friend Enum N4_EM_Settings
        Product_Type = 4
        Version = 5
        SerialNo = 7
        ModemType = 11

        HLC_Voltage = 12

        PWRIN_Voltage = 13
        PV_Voltage = 14
        PWRIN_Voltage_Alarm_Low_Threshold = 16
        PV_Voltage_Alarm_Low_Threshold = 17
        AlarmStatus = 19
        AlarmEnable = 20
        DialOnAlarm = 21

        UserID = 22
        IMEI = 26
        IMEI_Size = 16

        Current_Local_Baudrate = 42
        Default_Local_Baudrate = 43
        Current_Logger_Baudrate = 44
        Default_Logger_Baudrate = 45
        Maximum_Logger_Baudrate = 46
        Diagnostics = 47

        RTC = 48
        RTC_Size = 7
        Regular_Daily = 55
        Regular_Daily_Hour = 56
        Regular_Daily_Minute = 57
        Regular_SubDaily = 58
        Regular_Ping = 59
        Poll_SMS_Interval = 60
        Data_After_Alarm_Number = 61
        Data_After_Alarm_Interval = 62
        Data_After_Alarm_Countdown_Number = 63
        Data_After_Alarm_Countdown_Minutes = 64

        Op_Modes1 = 65
        Op_Modes2 = 66
        Functions = 67
        LED_Timeout = 68

        APN_Server = 69
        APN_Server_Size = 32
        APN_UserName = 101
        APN_UserName_Size = 16
        APN_Password = 117
        APN_Password_Size = 16

        MQTT_Broker_URL = 133
        MQTT_Broker_URL_Size = 40
        MQTT_Broker_Port = 173
        MQTT_Broker_Port_Size = 5
        MQTT_Broker_UserName = 178
        MQTT_Broker_UserName_Size = 16
        MQTT_Broker_Password = 194
        MQTT_Broker_Password_Size = 16

        MQTT_Inactivity_Timeout = 210
        MQTT_Session_Expiry = 211

        SMS_Accept_Number1 = 215
        SMS_Accept_Number1_Size = 16
        SMS_Accept_Number2 = 231
        SMS_Accept_Number2_Size = 16

        Ping_Server_URL = 247
        Ping_Server_URL_Size = 32
        Ping_Server_Port = 279
        Ping_Server_Port_Size = 5

    End Enum

    ''' <summary>
    ''' Each day block starts 36 bytes after the previous one, beginning at offset 4.
    ''' </summary>
    Friend Enum N4_ClockedOutputs
        Sunday = 4
        Monday = 40
        Tuesday = 76
        Wednesday = 112
        Thursday = 148
        Friday = 184
        Saturday = 220
    End Enum


    ''' <summary>
    ''' Offsets in a data-strategy table. Rate is a 2-byte count at 4-5 read by N4_RateToString.
    ''' Range is a 3-byte float at 6-8, Units at 9, and Offset at 18 is a signed byte. Recorded data
    ''' begins at 32.
    ''' </summary>
    Friend Enum N4_AnalogData
        Rate = 4
        Range = 6
        Units = 9
        NumOfRecords = 10
        AlarmLowThreshold = 12
        AlarmHighThreshold = 13
        LiveValue = 14
        DataCount = 16
        Offset = 18
        AlarmStatus = 19
        AlarmEnable = 20
        DialOnAlarm = 21
        AlarmHighTime = 22
        AlarmLowTime = 27
        Data = 32
    End Enum

    ''' <summary>
    ''' RecordsLength (2 bytes at 4) and Unsent (2 bytes at 6) both count from the start of the
    ''' table, so callers subtract Records (8) to get byte counts within the records area.
    ''' </summary>
    Friend Enum EM_Log
        RecordsLength = 4
        Unsent = 6
        Records = 8
    End Enum


    ''' <summary>
    ''' The value of header byte 3 in each working table. Strategies 1 to 6 and 10 are the data
    ''' strategies accepted by IsStrategyData.
    ''' </summary>
    Enum N4_Strategy As Byte
        MRT = 0
        Analog1_8b = 1
        Analog2_8b = 2
        Analog3_8b = 3
        Analog4_16b = 4
        Analog5_16b = 5
        Analog6_16b = 6
        Count = 10
        DigitalOutputs = 17
        DigitalAlarms = 25
        Scratchpad = 33
        PressureControl = 65
        Display = 66
        ControlOutputs = 67
        EM_Settings = 80
        EM_Log = 81
        EM_Identity = 82
        EM_Firmware = 83
    End Enum

    ''' <summary>
    ''' Codes 0 to 13 are followed by a jump to 20. These values index N4_Units directly.
    ''' </summary>
    Friend Enum N4_Unit As Byte
        bars_G = 0
        bars_A
        scf_hr
        cuf_hr
        scm_hr
        cum_hr
        ft_sec
        m_sec
        deg_C
        deg_K
        deg_F
        deg_R
        Volts
        Amps
        cum = 20 '20 and above are EM units
        cuft
        degrees
        IWG
        psi
        kPa
        ops
    End Enum

    ''' <summary>
    ''' Entries 14 to 19 are empty so that the array indices line up with N4_Unit. An empty entry
    ''' makes N4_TableToScaling fall back to the "Unit:n" form.
    ''' </summary>
    Friend N4_Units() As String = {
        "bars-G", "bars-A", "scf/hr", "cuf/hr",
        "scm/hr", "cum/hr", "ft/sec", "m/sec",
        "deg.C", "deg.K", "deg.F", "deg.R",
        "Volts", "Amps", "", "", "", "", "", "",
        "cum", "cuft", "degrees", "IWG", "psi", "kPa", "ops"}

    Friend N4_Rates() As String = {""}

    ''' <summary>
    ''' For each channel, the number of the table that holds its data, with 0 meaning none.
    ''' N4_GetMeasurand skips zero entries and indexes N4_Tables with the others.
    ''' </summary>
    Friend N4_ChannelDataTables(N4_MAXDATACHANNELS - 1) As Byte

    Friend Const N4_MAXDATACHANNELS As Integer = 9
    ''' <summary>
    ''' Channels 0 to 3 are the analog channels with offsets. N4_GetMeasurand gives channels 4 to 8
    ''' fixed names (derived flow, two counts, two valves).
    ''' </summary>
    Friend Const N4_MAXOFFSETCHANNELS As Integer = 4
    Friend Const N4_MAXANALOGCHANNELS As Integer = 5

    Friend Const N4_OUTLETCHANNEL As Integer = 0
    Friend Const N4_INLETCHANNEL As Integer = 1

    Friend N4_DataPresent As Boolean = False 'used by EM/IP communications. Set to true when response from strategy 0 (url/ip assigned)

#Region "Build command, construct packet, send packet"
    ''' <summary>
    ''' Builds {Read, table, addrHigh, addrLow, count}. Because count is a byte, one read fetches at
    ''' most 255 bytes. Address &amp;H0100 with count 29 gives {&amp;H52, table, 1, 0, 29}.
    ''' </summary>
    Friend Sub N4_CQAddRead(ByVal table As Byte, ByVal startaddress As UInt16, ByVal count As Byte, ByVal handler As EventHandlerTypes.CommsEvent, ByVal priority As Short)
        Dim command() As Byte = {N4_Cmd.Read, table, (startaddress >> 8), (startaddress And &HFF), count}
        CommsQueue_AddCommand(command, handler, priority)
    End Sub

    ''' <summary>
    ''' Sends no data of its own. When the packet is built, N4_TxBuildNextPacket copies count bytes
    ''' from N4_Tables at the same address, so edits made to the table array before then are the
    ''' ones that get sent.
    ''' </summary>
    Friend Sub N4_CQAddWrite(ByVal table As Byte, ByVal startaddress As UInt16, ByVal count As Byte, ByVal handler As EventHandlerTypes.CommsEvent, ByVal priority As Short)
        Dim command() As Byte = {N4_Cmd.WriteFromTable, table, (startaddress >> 8), (startaddress And &HFF), count}
        CommsQueue_AddCommand(command, handler, priority)
    End Sub

    ''' <summary>
    ''' A two-byte queue entry that N4_TxBuildNextPacket expands into a one-byte write of the table
    ''' number to address 0.
    ''' </summary>
    Friend Sub N4_CQAddSelectTable(ByVal table As Byte, ByVal handler As EventHandlerTypes.CommsEvent, ByVal priority As Short)
        Dim command() As Byte = {N4_Cmd.Table, table}
        CommsQueue_AddCommand(command, handler, priority)
    End Sub

    ''' <summary>
    ''' Turns one queued command into TxBuffer: bytes 0-1 are zero, byte 2 is the command, 3-4 the
    ''' address, 5 the count, data from 6, then a 2-byte CRC. For any write this makes
    ''' TxPacketLength equal to 8 plus the data count.
    ''' </summary>
    Friend Sub N4_TxBuildNextPacket(ByRef command() As Byte)

        'A 'command to build' from the queue consists of
        'Cmd|Table/ClockedOutputsOffset Low|ClockedOutputsOffset High|Address High*|Address Low*|Count*/ClockedOutputsOffset days|Byte1_Write*|Byte2_Write*|...|ByteN_Write*|Lenght
        'When 'Table' is selected to 'Table & address', then the table number follows the 'Cmd' and goes into position 3 of the tx packet
        'The actual split in the command may vary
        'e.g. {Read, table, addressH, addressL, N, length} and write for MRT or CurrentTable, or
        '     {Read, ClockOff, days, N, L} or {Read, offset, 0, 0, Table, length} for Clocked outputs,
        'The '*' are the bytes that vary. The '/' is a 'or' operator. Data could also bee int he command (never for a read)

        TxBuffer(0) = 0
        ' Bytes 0 and 1 of every packet are zero and are included in the CRC.
        TxBuffer(1) = 0

        Dim command_cmd As N4_Cmd = command(0)
        Dim command_table As Byte = command(1)

        ' Select commands skip the table check because they are what changes N4_CurrentTable.
        If command_cmd <> N4_Cmd.Table Then
            If command_table <> N4_CurrentTable Then 'Can only read/write data table that it was told to 'Table' at any time
                ' The original command goes back into the queue with its handler. This packet's
                ' handler is cleared so that the select reply raises nothing, and command_cmd
                ' becomes Table so the code below sends a select of command_table. For example,
                ' with table 0 current, a read queued for table 15 first sends a select of 15 and
                ' is itself sent after that reply sets N4_CurrentTable to 15.
                CommsQueue_AddCommand(command, CurrentPacketReceivedEvent, 4) 'Make the skipped read/write the next one in the queue, but in a high priority slot
                CurrentPacketReceivedEvent = EventHandlerTypes.CommsEvent.None
                command_cmd = N4_Cmd.Table
            ElseIf command_cmd = N4_Cmd.Reset Then
                ' Reset goes out as a fixed one-byte Write (&H57, the same value as N4_Cmd.Write)
                ' to address &H5E, which is N4_Logger_Memory.Reset.
                TxBuffer(2) = &H57
                TxBuffer(3) = 0 'offset High, always 0
                TxBuffer(4) = &H5E 'offset Low
                TxBuffer(5) = &H1 'number of bytes
                TxBuffer(6) = &H8 'data
                TxPacketLength = 9
            Else
                ' The address is rebuilt big-endian from command bytes 2 and 3.
                Dim absoluteaddress As UInt16 = command(2) * 256 + command(3)
                TxBuffer(2) = command_cmd
                TxBuffer(3) = absoluteaddress >> 8 'address High, which can be 0 in the case of writes to Logger Memory
                TxBuffer(4) = absoluteaddress And &HFF 'addressing the Low byte

                Select Case command_cmd

                    Case N4_Cmd.Read
                        TxBuffer(5) = command(4) 'N4 count/clocked output days
                        TxBuffer(6) = 0
                        TxPacketLength = 9
                    ' Sent on the wire as Write. Its data comes from the current table's array at
                    ' the same address, for example address 65 with count 1 copies
                    ' N4_Tables(current)(65) into TxBuffer(6), giving TxPacketLength 9.
                    Case N4_Cmd.WriteFromTable
                        TxBuffer(2) = N4_Cmd.Write
                        Dim tablelength As Byte = command(4)
                        TxBuffer(5) = tablelength 'number of bytes to write from the current table
                        Buffer.BlockCopy(N4_Tables(N4_CurrentTable), absoluteaddress, TxBuffer, 6, tablelength)
                        TxPacketLength = 8 + tablelength


                    ' Data is carried inline after the four command bytes. The baud-rate command
                    ' {Write, table, 0, address, index} therefore carries one data byte and gives
                    ' a 9-byte packet.
                    Case N4_Cmd.Write
                        Dim writelength As Byte = command.Length - 4
                        TxBuffer(5) = writelength 'number of data bytes
                        Buffer.BlockCopy(command, 4, TxBuffer, 6, writelength) 'data
                        TxPacketLength = 8 + writelength

                End Select
            End If
        End If

        ' A select is a write of the table number to address 0. The status-reply code relies on
        ' that address being 0 to recognise a select and take the new table number from
        ' TxBuffer(6).
        If command_cmd = N4_Cmd.Table Then
            TxBuffer(2) = &H57 'Fixed command
            TxBuffer(3) = 0 'offset High/clockedoutput0
            TxBuffer(4) = 0 'offset Low/clockedoutput0
            TxBuffer(5) = 1 'Byte count, here '1' for table #
            TxBuffer(6) = command_table
            TxPacketLength = 9
        End If

        ' The CRC covers everything except the last two bytes and is stored low byte first.
        ' N4_SerialPort1_DataReceived checks replies in the same byte order.
        Dim crc As UInt16 = CRC_8408_Array(TxBuffer, 0, TxPacketLength - 2)
        TxBuffer(TxPacketLength - 2) = crc And &HFF
        TxBuffer(TxPacketLength - 1) = crc >> 8

        ' The connected mode changes only for Table, Read, Write and WriteFromTable. A Reset
        ' leaves the current mode as it is.
        If LoggerAttached Then

            Select Case command_cmd
                Case N4_Cmd.Table, N4_Cmd.Read
                    NewConnectedMode = IIf(CriticalComms > 0, Comms.ConnectedMode.CriticalReading, Comms.ConnectedMode.Reading)
                Case N4_Cmd.WriteFromTable, N4_Cmd.Write
                    NewConnectedMode = IIf(CriticalComms > 0, Comms.ConnectedMode.CriticalWriting, Comms.ConnectedMode.Writing)
            End Select

        End If

        If command_cmd = N4_Cmd.Reset Then 'A 'Reset' packet doesn't elicit any response from the logger. (not even 'CANCEL' which would otherwise be very unusual.)
            LoggedSerialBufferWrite(TxBuffer, 0, TxPacketLength)
            ' This Sleep blocks the calling thread for N4_WaitForReset (1000 ms). No timeout is
            ' armed, and the handler event is queued directly because no reply will arrive.
            System.Threading.Thread.Sleep(N4_WaitForReset)
            EventQueue_Add(CurrentPacketReceivedEvent)
        Else
            ' Every newly built packet starts with a retry count of zero. N4_SendCommand sends
            ' TxBuffer as it stands, so it can resend without rebuilding.
            RetryCount = 0
            N4_SendCommand()
        End If
    End Sub


    ''' <summary>
    ''' The order of these steps matters. Stale input is discarded, and the head flag and the 6-byte
    ''' receive threshold are reset before writing, so the first data-received call reads a fresh
    ''' reply head.
    ''' </summary>
    Friend Sub N4_SendCommand()  'Assumes 'TX_Command set to command record to be sent

        KeepAwakeTimer = N4_KeepAwakeInterval

        LoggedDiscardInBuffer()

        N4_HeadReceived = False
        SerialPort1.ReceivedBytesThreshold = N4_RxHeadLength 'RxHandler must wait for incoming head
        N4_SetPacketTimeout()
        CurrentCommsState = CommsState.NoReply

        LoggedSerialBufferWrite(TxBuffer, 0, TxPacketLength)

    End Sub


    ''' <summary>
    ''' Example: a 9-byte packet at 9600 baud gives 1000*9/960 = 9.4, which rounds to 9, then 9\200
    ''' = 0, plus 7 = 7 ticks. A 263-byte packet at 1200 baud gives 2192\200 = 10, plus 7 = 17
    ''' ticks.
    ''' </summary>
    Friend Sub N4_SetPacketTimeout()
        'This performs the reverse calculation from 'ComposeAndTransmitPacket' to calculate the number
        'of (10 msec) ticks that verifies 'WaitForTimer=0' as 'response timeout'.
        WaitForTicks = ((N4_WaitForReset * TxPacketLength / (SerialPort1.BaudRate / 10)) \ 200) + N4_ResponseTimeout
    End Sub

#End Region
#Region "Receive packet"
    ''' <summary>
    ''' Returns True while more bytes are awaited (the head was just read or the tail is
    ''' incomplete), when the CRC fails, and when a LoggerNotConnected status arrives after table 0
    ''' is loaded. Returns False only after a complete reply has been dispatched.
    ''' </summary>
    Friend Function N4_SerialPort1_DataReceived() As Boolean

        ' This event handler is called four times for each packet.
        ' These are 1) If we already know how many bytes we need from the head packet, 
        ' 2) More bytes when we've received enough bytes from the head;
        ' 3) Any bytes that arrive before the tail packet completes and 
        ' 4) When the SerialPort.ReceiveThreshold = 1 and more bytes arrive.

        'If too few bytes in buffer, then return
        'Else if have not received packet head, then read the head
        'Then read the tail - if not all the bytes have arrived yet, then return.
        'Create response event with destination and RX bytes in packet and place on queue
        'Return false

        If Not N4_HeadReceived Then 'Only occurs once per command

            'Receive header packet
            LoggedSerialBufferRead(RxBuffer, 0, N4_RxHeadLength)
            ' The data count from head byte 5 plus the two CRC bytes. A count of 29 gives a tail
            ' of 31.
            RxTailLength = RxBuffer(N4_RxHeadLength - 1) + 2

            ' A head that announces no data leaves N4_HeadReceived False and the threshold at 6,
            ' so the next 6 bytes are read as a new head.
            If RxTailLength > 2 Then

                N4_HeadReceived = True
                ' The response timeout is rearmed for the tail length. A 31-byte tail at 9600 baud
                ' gives (32.3 + 600)\200 = 3 ticks.
                WaitForTicks = ((N4_WaitForReset * RxTailLength / (SerialPort1.BaudRate / 10)) + 600) \ 200

                SerialPort1.ReceivedBytesThreshold = RxTailLength

            End If

            Return True

        ElseIf SerialBytesToRead() < RxTailLength Then

            Return True

        Else

            ' The tail goes into RxBuffer directly after the head, so the first data byte is
            ' RxBuffer(6). For a status reply that byte is the status.
            LoggedSerialBufferRead(RxBuffer, N4_RxHeadLength, RxTailLength)

            DisableSerialPortReceive()

            RxPacketLength = N4_RxHeadLength + RxTailLength
            Dim crc As UInt16 = CRC_8408_Array(RxBuffer, 0, RxPacketLength - 2)

            ' On a CRC mismatch the reply is dropped without raising any event or touching the
            ' tables.
            If crc <> (RxBuffer(RxPacketLength - 1) * 256 + RxBuffer(RxPacketLength - 2)) Then
                Return True
            End If

            ' Handler-specific work runs before the generic copy below. In particular,
            ' N4_ScanTables_Read must allocate the table array before the Write case copies the
            ' header into it.
            Select Case CurrentPacketReceivedEvent

                Case EventHandlerTypes.CommsEvent.N4_ScanTables_Read 'Tables code wants to know the table length in response to 'Read' command
                    If RxBuffer(2) = N4_Cmd.Write Then 'table length is held in bytes 1 and 2 of the table
                        ' The length field at data offsets 1-2 (RxBuffer 7-8, valid because scan
                        ' reads start at address 0) minus 1 becomes the upper bound. A length of
                        ' &H120 gives tmp(287), which is 288 bytes. Any earlier array for the
                        ' table is replaced.
                        Dim tablelength As Integer = RxBuffer(7) * 256 + RxBuffer(8) - 1
                        Dim tmp(tablelength) As Byte
                        N4_Tables(N4_CurrentTable) = tmp
                    End If

                Case EventHandlerTypes.CommsEvent.N4_BaudRateChanged
                    ' The reply to the baud-rate write arrived at the old rate. The port switches
                    ' only now, then waits 500 ms for the device to change too.
                    SerialPort1.BaudRate = NewBaudRate
                    CurrentCommsState = CommsState.DoNothing 'When new baudrate has been set, don't change (e.g. in RxHandler) until this state has been acknowledged in 'HandleConnectedMode
                    System.Threading.Thread.Sleep(N4_WaitForBaudRateChange)

                Case EventHandlerTypes.CommsEvent.N4_StartLogging
                    N4_StartLoggingResult = RxBuffer(6)

                Case EventHandlerTypes.CommsEvent.N4_FinishedFWWrite
                    If FirmwareUpdate_N4_Obj IsNot Nothing Then 'in case returning from external flash
                        FirmwareUpdate_N4_Obj.FWUpdateResult = RxBuffer(6)
                    End If

                Case EventHandlerTypes.CommsEvent.N4_TestDataPresent
                    N4_DataPresent = RxBuffer(6) = 4 'Strategy 0 returns 4 if data transfer allowed, earlier firmware returns 0

                Case EventHandlerTypes.CommsEvent.ReceivedDataBlock
                    If ReadData_N4_Obj IsNot Nothing Then ReadData_N4_Obj.RxThread_ReceivedDataBlock()

            End Select

            ' Generic handling keyed on the command/status byte of the reply.
            Select Case RxBuffer(2)

                Case N4_Cmd.StatusRx
                    ' The address comes from the packet that was sent. Address 0 marks it as a
                    ' select, whose table number is in TxBuffer(6).
                    Dim absoluteaddress As UInt16 = TxBuffer(3) * 256 + TxBuffer(4)
                    Select Case CType(RxBuffer(6), N4_Error)

                        Case N4_Error.OK
                            If absoluteaddress = 0 Then 'Table is selected
                                N4_CurrentTable = TxBuffer(6)
                            End If

                            If Not IsTableEM(N4_CurrentTable) Then
                                N4_KeepLoggerAwakeTimer = N4_KeepLoggerAwakeInterval
                            End If

                        ' Forcing the current table to 0 makes the next read or write of any other
                        ' table send a fresh select first.
                        Case N4_Error.TemporaryBufferFull
                            N4_CurrentTable = 0
                            N4_TemporaryBufferFull = True
                            'Response packet swallowed by application

                        Case N4_Error.LoggerNotConnected
                            ' Once table 0 has been read, this status ends processing here. During
                            ' the first scan it falls through so the scan logic below can switch
                            ' the port to EM_LocalPort.
                            If N4_Tables(0) IsNot Nothing Then
                                Return True
                            End If

                    End Select

                Case N4_Cmd.Write 'RxBuffer(2) = command/status.  RxBuffer(3-4) = address

                    ' Tables whose size is not learned from a header are allocated on their first
                    ' reply: memory tables get fixed sizes, and EM_Identity uses the length field
                    ' only when the reply starts at address 0. Any other table stays Nothing and
                    ' its data is dropped.
                    If N4_Tables(N4_CurrentTable) Is Nothing Then

                        Dim tablelength As UInt16 = 0
                        Select Case N4_CurrentTable
                            Case N4_Table.Logger_Memory
                                tablelength = N4_Logger_Memory.End2 + 1
                            Case N4_Table.Logger_XRAM0
                                tablelength = &H8001
                            Case N4_Table.Logger_XRAM1
                                tablelength = 2
                            Case N4_Table.Logger_NVMemory
                                tablelength = N4_Logger_NVMemory.End2 + 1
                            Case N4_Table.EM_Identity
                                If ((RxBuffer(3) * 256 + RxBuffer(4)) = 0) Then
                                    tablelength = RxBuffer(7) * 256 + RxBuffer(8)
                                End If
                            Case N4_Table.EM_Firmware
                                tablelength = N4_Table_EM_Firmware_Length
                        End Select

                        ' A length of 0, for example EM_Identity answered from a non-zero address,
                        ' leaves the table unallocated.
                        If tablelength > 0 Then
                            Dim table(tablelength - 1) As Byte
                            N4_Tables(N4_CurrentTable) = table
                        End If
                    End If

                    Dim currenttablearray() As Byte = N4_Tables(N4_CurrentTable)
                    If currenttablearray IsNot Nothing And Not DiscardReadInFlight Then
                        Dim rxaddress As Integer = CInt(RxBuffer(3)) * 256 + CInt(RxBuffer(4))
                        Dim rxcount As Integer = RxBuffer(5)
                        ' A block that does not fit is skipped whole, not truncated. Address 255
                        ' with count 29 fills a 284-byte array exactly, while a count of 30 would
                        ' be dropped.
                        If rxaddress + rxcount <= currenttablearray.Length Then
                            Buffer.BlockCopy(RxBuffer, N4_RxHeadLength, currenttablearray, rxaddress, rxcount)
                        End If
                    End If

                    If Not IsTableEM(CType(N4_CurrentTable, N4_Table)) Then N4_KeepLoggerAwakeTimer = N4_KeepLoggerAwakeInterval

            End Select

            ' Drives the table scan chain from the select and header-read replies.
            Select Case CurrentPacketReceivedEvent

                ' RxBuffer(6) is the status byte of the select reply, and OK means the table
                ' exists on the device.
                Case EventHandlerTypes.CommsEvent.N4_FirstPacket, EventHandlerTypes.CommsEvent.N4_ScanTables_Select, EventHandlerTypes.CommsEvent.N4_FirstPacketAfterFWUpdate
                    If RxBuffer(6) = N4_Error.OK Then

                        Select Case N4_CurrentTable

                            ' Table 0 answering means the PC is talking to the logger. A baud-rate
                            ' raise is queued, then a read of the first 71 bytes of the MRT whose
                            ' reply re-enters this function as N4_ScanTables_Read.
                            Case N4_Table.Logger_MRT
                                N4_CurrentDevicePort = N4_DevicePort.Logger
                                N4_RaiseCommsRate()
                                N4_CQAddRead(N4_Table.Logger_MRT,
                                            0, N4_Table_MRT_Length, EventHandlerTypes.CommsEvent.N4_ScanTables_Read, 3)

                            ' If the port is still Logger it only becomes EM_LocalPort. For the
                            ' EM_LoggerPort and EM_LocalPort cases the rate raise is queued here,
                            ' because table 0 did not answer and so did not queue one.
                            Case N4_Table.EM_Settings

                                If N4_CurrentDevicePort = N4_DevicePort.Logger Then 'The first time we see the EM/IP go by
                                    N4_CurrentDevicePort = N4_DevicePort.EM_LocalPort
                                Else
                                    N4_RaiseCommsRate()
                                End If
                                ' Settings are read in two parts because a read count is a byte.
                                ' Only the first read carries N4_ScanTables_Read, which allocates
                                ' the array from the header; the second read has no handler and
                                ' only fills the array.
                                N4_CQAddRead(N4_Table.EM_Settings, 0,
                                         N4_DataBlockSize,
                                         EventHandlerTypes.CommsEvent.N4_ScanTables_Read, 3) '$00 to $FE
                                N4_CQAddRead(N4_Table.EM_Settings, N4_DataBlockSize,
                                             29,
                                         EventHandlerTypes.CommsEvent.None, 3) '$FF to $11B

                            ' EM_Log needs its first 8 bytes, up to RecordsLength and Unsent.
                            ' Other tables need 5 bytes, which covers the header and the first
                            ' payload byte that the Scratchpad check reads.
                            Case N4_Table.EM_Log
                                N4_CQAddRead(N4_CurrentTable, 0, 8, EventHandlerTypes.CommsEvent.N4_ScanTables_Read, 3)

                            Case Else
                                N4_CQAddRead(N4_CurrentTable, 0, 5, EventHandlerTypes.CommsEvent.N4_ScanTables_Read, 3)

                        End Select

                    Else

                        ' On failure, N4_CurrentTable was not updated, so the table that was asked
                        ' for is taken from the sent select packet.
                        Select Case TxBuffer(6)

                            ' Table 0 refused: InvalidDataTable gives EM_LoggerPort and
                            ' LoggerNotConnected gives EM_LocalPort. Either way the scan tries EM
                            ' settings (15) next.
                            Case N4_Table.Logger_MRT
                                If RxBuffer(6) = N4_Error.InvalidDataTable Then
                                    N4_CurrentDevicePort = N4_DevicePort.EM_LoggerPort
                                ElseIf RxBuffer(6) = N4_Error.LoggerNotConnected Then
                                    N4_CurrentDevicePort = N4_DevicePort.EM_LocalPort
                                End If
                                N4_CQAddSelectTable(N4_Table.EM_Settings, EventHandlerTypes.CommsEvent.N4_ScanTables_Select, 3)

                            Case N4_Table.EM_Settings
                                N4_ReadChannelAssignments()

                            ' A missing working table moves the scan on. A failed select of 7
                            ' tries 8, while a failed select of 16 ends the scan with the channel
                            ' assignment reads.
                            Case Else
                                If TxBuffer(6) < N4_MaxWorkingTable Then
                                    N4_CQAddSelectTable(TxBuffer(6) + 1, EventHandlerTypes.CommsEvent.N4_ScanTables_Select, 3)
                                Else
                                    N4_ReadChannelAssignments()
                                End If

                        End Select

                    End If

                ' The header bytes are already in the table array, so the strategy byte decides
                ' the follow-up reads.
                Case EventHandlerTypes.CommsEvent.N4_ScanTables_Read

                    If RxBuffer(2) = N4_Cmd.Write Then
                        Dim strategy As Byte = N4_Tables(N4_CurrentTable)(N4_TableHeader.Strategy)
                        ' For data strategies this reads 28 bytes at addresses 4 to 31, the
                        ' configuration before recorded data starts at 32.
                        If IsStrategyData(strategy) Then
                            N4_CQAddRead(N4_CurrentTable, 4, 28, EventHandlerTypes.CommsEvent.None, 3)
                        Else
                            Select Case strategy
                                Case N4_Strategy.MRT
                                    ' Control is what the dump annotates as Logging (non-zero) or
                                    ' Standby (0). In the Standby case the table's own byte 65 is
                                    ' written back, with the reply raising N4_TestDataPresent.
                                    Dim currentlogs As Byte = N4_Tables(0)(N4_MRT.Control)
                                    Queues.CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.N4_MRT, 3)
                                    If currentlogs = 0 Then
                                        N4_CQAddWrite(N4_Table.Logger_MRT, 65, 1, EventHandlerTypes.CommsEvent.N4_TestDataPresent, 3)
                                    End If

                                Case N4_Strategy.DigitalOutputs 'Not interested in most of these (until we read from there to tick off 'CalibrateOutputs')

                                Case N4_Strategy.Scratchpad
                                    Dim scratchpad() As Byte = N4_Tables(N4_CurrentTable)
                                    If scratchpad(N4_TableHeader.Payload) > 0 Then
                                        ' The payload after the 5-byte start is read in blocks of
                                        ' at most 128 bytes. A table length of 300 gives 295
                                        ' bytes, read as 128 at 5, 128 at 133 and 39 at 261.
                                        Dim count As UInt16 = scratchpad(N4_TableHeader.Length) * 256 + scratchpad(N4_TableHeader.Length + 1) - 5  'table length less the header bytes
                                        Dim address As UInt16 = 5
                                        While count > 0
                                            Dim len As Byte = IIf(count > &H80, &H80, count) 'limit block size to alleviate timeouts
                                            N4_CQAddRead(N4_CurrentTable, address, len, EventHandlerTypes.CommsEvent.None, 3)
                                            count -= len
                                            address += len
                                        End While
                                    End If
                                    Queues.CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.N4_Scratchpad, 3)

                                Case N4_Strategy.EM_Settings
                                    Queues.CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.N4_EM, 3)

                            End Select
                        End If

                        ' Moves the scan to the next table number, or finishes after table 16.
                        If N4_CurrentTable < N4_MaxWorkingTable Then
                            N4_CQAddSelectTable(N4_CurrentTable + 1, EventHandlerTypes.CommsEvent.N4_ScanTables_Select, 3)
                        Else
                            N4_ReadChannelAssignments()
                        End If
                    End If


            End Select
            Return False
        End If

    End Function

    ''' <summary>
    ''' Queued only when table 0 is loaded and IsTellano is set: 19 NV memory bytes from address 1,
    ''' covering TableNum_Inlet to TableNum_Display, plus the P11_DIR check for the version range.
    ''' N4_ScanTables_End is always queued last.
    ''' </summary>
    Private Sub N4_ReadChannelAssignments()
        If N4_Tables(N4_Table.Logger_MRT) IsNot Nothing AndAlso CurrentFeatures_N4.IsTellano Then
            N4_CQAddRead(N4_Table.Logger_NVMemory, N4_Logger_NVMemory.TableNum_Inlet, 19, EventHandlerTypes.CommsEvent.None, 3)
            If CurrentFeatures_N4.Logger_MkIII_OrLater And CurrentFeatures_N4.Logger_Version <= PORTERRORLASTVERSION Then
                N4_CQAddRead(N4_Table.Logger_Memory, N4_Logger_Memory.P11_DIR, 1, EventHandlerTypes.CommsEvent.N4_CheckP11, 3)
            End If
        End If

        CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.N4_ScanTables_End, 3)
    End Sub

#End Region
    ''' <summary>
    ''' Tables 15, 16 and 80 to 83 count as EM tables. Replies from them do not reload the logger
    ''' keep-awake timer.
    ''' </summary>
    Friend Function IsTableEM(ByVal table As N4_Table) As Boolean
        Select Case table

            Case N4_Table.EM_Settings, N4_Table.EM_Log, N4_Table.EM_Memory0, N4_Table.EM_Memory1, N4_Table.EM_Identity, N4_Table.EM_Firmware
                IsTableEM = True

            Case Else
                IsTableEM = False
        End Select
    End Function
    ''' <summary>
    ''' The visible form or tab refreshes its own live values first. A poll is then queued at
    ''' priority 1 only when the queue is empty and KeepAwakeTimer has run down: the MRT Control
    ''' byte once table 0 is loaded, otherwise one EM settings byte.
    ''' </summary>
    Friend Sub N4_KeepAwake()
        'Need to keep monitoring socket so check that Comms.Status remains unchanged as monitoring is not possible when tables are being read or written directly 
        If FormInUse Then
            If Calibrate_N4_Obj IsNot Nothing Then
                Calibrate_N4_Obj.ReadLiveValue()
            ElseIf DigitalOutputsValves_N4_Obj IsNot Nothing Then
                DigitalOutputsValves_N4_Obj.UpdateOutputs()
            End If
        Else
            If MyForm1.MainTabControl.SelectedTab Is MyForm1.N4_ChannelsTab Then
                MyForm1.N4_ChannelsTab_KeepAwake()
            ElseIf MyForm1.MainTabControl.SelectedTab Is MyForm1.N4_DigitalAlarmsTab Then
                MyForm1.N4_DigitalAlarmsTab_KeepAwake()
            ElseIf MyForm1.MainTabControl.SelectedTab Is MyForm1.N4_PowerTab Then
                MyForm1.N4_PowerTab_KeepAwake()
            ElseIf MyForm1.MainTabControl.SelectedTab Is MyForm1.N4_PressureControlTab Then
                MyForm1.N4_PressureControlTab_KeepAwake()
            End If
        End If

        If CQRequests.Count = 0 And KeepAwakeTimer <= 0 Then
            If N4_Tables(N4_Table.Logger_MRT) IsNot Nothing Then 'not initializing tables for the first time 
                N4_CQAddRead(N4_Table.Logger_MRT, N4_MRT.Control, 1, EventHandlerTypes.CommsEvent.N4_MRT_Status, 1)
            Else
                N4_CQAddRead(N4_Table.EM_Settings, 0, 1, EventHandlerTypes.CommsEvent.None, 1)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Chooses 19200 for an EM logger port when that option is set, otherwise HighN4CommsRate.
    ''' </summary>
    Friend Sub N4_RaiseCommsRate()


        If Options.CurrentOptions.UseHighRateForEMIP And N4_CurrentDevicePort = N4_DevicePort.EM_LoggerPort Then
            NewBaudRate = 19200
        Else
            NewBaudRate = Options.CurrentOptions.HighN4CommsRate
        End If

        ' Only ever raises the rate, and a rate with no register value (parameter 0) is skipped.
        ' For example, 9600 to 19200 writes 7 to the register chosen by the device port.
        If NewBaudRate > SerialPort1.BaudRate Then 'Logger can be changed

            Dim newbaudrateindex As Byte = N4_GetCommsRateParameter(NewBaudRate)
            If newbaudrateindex > 0 Then

                N4_CommsRateTable = N4_CurrentTable
                Select Case N4_CurrentDevicePort
                    Case N4_DevicePort.Logger
                        N4_CommsRateAddress = N4_MRT.Current_Local_Baudrate
                    Case N4_DevicePort.EM_LoggerPort
                        N4_CommsRateAddress = N4_EM_Settings.Current_Logger_Baudrate
                    Case N4_DevicePort.EM_LocalPort
                        N4_CommsRateAddress = N4_EM_Settings.Current_Local_Baudrate
                End Select

                ' The register lives in the currently selected table (0 or 15 during the scan),
                ' and the new value goes inline as a Write with address high byte 0.
                Dim command() As Byte = {N4_Cmd.Write, N4_CommsRateTable, 0, N4_CommsRateAddress, newbaudrateindex}
                CommsQueue_AddCommand(command, EventHandlerTypes.CommsEvent.N4_BaudRateChanged, 3)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Both commands are queued at priority 1, the restore first and then FinishedComms.
    ''' </summary>
    Friend Sub N4_Disconnect()
        'Places go-back-to-specified-rate command at head of CommsQueue
        'Puts 'disconnect' into end of CommsQueue
        N4_RestoreInitialBaudRate(1)
        CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.FinishedComms, 1)
    End Sub

    ''' <summary>
    ''' Writes the initial rate to the table and address recorded by the last N4_RaiseCommsRate, and
    ''' only when the port is not already at that rate.
    ''' </summary>
    Friend Sub N4_RestoreInitialBaudRate(ByVal priority As Short)

        If SerialPort1.BaudRate <> Options.CurrentOptions.InitialCommsRate Then
            NewBaudRate = Options.CurrentOptions.InitialCommsRate
            Dim command() As Byte = {N4_Cmd.Write, N4_CommsRateTable, 0, N4_CommsRateAddress, N4_GetCommsRateParameter(NewBaudRate)}
            CommsQueue_AddCommand(command, EventHandlerTypes.CommsEvent.N4_BaudRateChanged, priority)
        End If

    End Sub

    ''' <summary>
    ''' Maps a baud rate to the device's rate parameter. Any other rate, for example 38400, gives 0,
    ''' which N4_RaiseCommsRate treats as "not settable".
    ''' </summary>
    Friend Function N4_GetCommsRateParameter(ByVal baudrate As Integer) As Byte
        Select Case baudrate
            Case 1200
                Return 3
            Case 2400
                Return 4
            Case 4800
                Return 5
            Case 9600
                Return 6
            Case 19200
                Return 7
            Case Else
                Return 0 'value not settable
        End Select
    End Function

    ''' <summary>
    ''' OK gives an empty string, and unlisted codes give "Unknown error n". Because of the alias
    ''' values, NoError and LoggerNotInCMO share the texts of OK and LoggerNotConnected.
    ''' </summary>
    Friend Function N4_ErrorToString(ByVal err As N4_Error) As String

        Select Case err

            Case N4_Error.OK
                Dim empty As String = ""
                Return empty

            Case N4_Error.InvalidCommand
                Return "Invalid command"

            Case N4_Error.StartAddressOutOfRange
                Return "Start address out of range"

            Case N4_Error.LengthParameterOutOfRange
                Return "Length parameter out of range"

            Case N4_Error.WriteToReadOnlyRegister
                Return "Attempted write to read-only register"

            Case N4_Error.DataOutOfRange
                Return "Data written is out of range for register"

            Case N4_Error.InvalidDataTable
                Return "Data table number not implemented"

            Case N4_Error.RegisterOptionNotImplemented
                Return "Register option not implemented"

            Case N4_Error.ExistingDataMustBeCleared
                Return "Existing data must be cleared before PES function activated"

            Case N4_Error.IllegalWrite
                Return "Illegal Write"

            Case N4_Error.IllegalRead
                Return "Illegal Read"

            Case N4_Error.TemporaryBufferFull
                Return "Temporary buffer full"

            Case N4_Error.InternalHardwareFault
                Return "Internal hardware fault"

            Case N4_Error.LoggerNotConnected
                Return "Logger not connected"

            Case N4_Error.FirmwareInvalid
                Return "Firmware invalid"

            Case N4_Error.FirmwareUpdating
                Return "Firmware updating"

            Case N4_Error.NoResponse
                Return "No response"

            Case N4_Error.InvalidResponse
                Return "Invalid response"

            Case N4_Error.CRCError
                Return "CRC error"

            Case Else
                Return "Unknown error " & err
        End Select

    End Function

    ''' <summary>
    ''' Tables 64 to 67 and &amp;H50/&amp;H51 (EM memory 0 and 1) are raw memory without a strategy
    ''' header. Every other number, including 82 and 83, returns True.
    ''' </summary>
    Public Function N4_TableHasStrategy(ByVal table As Byte)

        Select Case table
            Case 64 To 67, &H50, &H51
                Return False
        End Select

        Return True

    End Function

    ''' <summary>
    ''' Tables that share a strategy are named through N4_StrategyToString. Raw memory tables have
    ''' fixed names, and unknown numbers give an empty string.
    ''' </summary>
    Public Function N4_TableToString(ByVal table As Byte) As String

        Select Case table

            Case N4_Table.Logger_MRT
                Return N4_StrategyToString(N4_Strategy.MRT)

            Case N4_Table.EM_Settings
                Return N4_StrategyToString(N4_Strategy.EM_Settings)

            Case N4_Table.Logger_Memory
                Return "Logger memory"

            Case N4_Table.Logger_XRAM0
                Return "Logger XRAM 0"

            Case N4_Table.Logger_XRAM1
                Return "Logger XRAM 1"

            Case N4_Table.Logger_NVMemory
                Return "Logger NV memory"

            Case N4_Table.EM_Memory0
                Return "EM memory 0"

            Case N4_Table.EM_Memory1
                Return "EM memory 1"

            Case N4_Table.EM_Identity
                Return N4_StrategyToString(N4_Strategy.EM_Identity)

            Case N4_Table.EM_Firmware
                Return N4_StrategyToString(N4_Strategy.EM_Firmware)

            Case Else
                Return ""
        End Select

    End Function

    ''' <summary>
    ''' Strategies are grouped in ranges of 8. Count (10) falls in the 9 to 16 range, so it reads
    ''' "Digital input recording: 16-bit count, rotating".
    ''' </summary>
    Public Function N4_StrategyToString(ByVal strategy As Byte) As String

        Dim tmp As String = ""

        Select Case strategy

            Case N4_Strategy.MRT
                Return "Master Register Table"

            ' Strategies 7 and 8 land here and get "Undefined" from N4_DataStrategyToString.
            Case N4_Strategy.Analog1_8b To 8
                Return "Analog input recording: " & N4_DataStrategyToString(strategy)

            Case 9 To 16
                Return "Digital input recording: " & N4_DataStrategyToString(strategy)

            Case N4_Strategy.DigitalOutputs To 24
                Dim strtemp As String = "Digital control outputs"
                Select Case strategy
                    Case 17
                        Return strtemp + ", weekly schedule"
                    Case Else
                        Return strtemp + ", undefined"
                End Select

            Case N4_Strategy.DigitalAlarms To 32 'digital input alarms & lux meter
                Dim strtemp As String = "Alarm logging"
                Select Case strategy
                    Case 25
                        Return "Digital input alarms"
                    Case Else
                        Return strtemp + ", undefined"
                End Select

            Case N4_Strategy.Scratchpad To 40
                Dim strtemp As String = "Database"
                Select Case strategy
                    Case N4_Strategy.Scratchpad
                        Return "Scratchpad"
                    Case Else
                        Return strtemp + ", undefined"
                End Select

            Case 41 To 48 'modem control
                Return "Modem control, undefined"

            Case 49 To 56 'SDI12 is 57 
                Return "Data transfer, undefined"

            Case N4_Strategy.PressureControl

                Return "Pressure control"

            Case Else 'EM

                Dim strtemp As String = "Undefined"

                Select Case strategy

                    Case N4_Strategy.Display
                        Return "Display"

                    Case N4_Strategy.ControlOutputs
                        Return "Control outputs"

                    Case N4_Strategy.EM_Settings
                        Return "EM Remote settings"

                    Case N4_Strategy.EM_Log
                        Return "EM Remote log"

                    Case N4_Strategy.EM_Identity
                        Return "EM Identity"

                    Case N4_Strategy.EM_Firmware
                        Return "EM Firmware"

                    Case Else
                        Return strtemp

                End Select
        End Select
        Return tmp
    End Function


    ''' <summary>
    ''' Describes only the six analog strategies and Count. Any other value gives "Undefined".
    ''' </summary>
    Friend Function N4_DataStrategyToString(ByVal strategy As Byte)

        Select Case strategy
            Case N4_Strategy.Analog1_8b
                Return "8-bit, store-until-full"
            Case N4_Strategy.Analog2_8b
                Return "8-bit, rotating"
            Case N4_Strategy.Analog3_8b
                Return "8-bit summary, rotating"
            Case N4_Strategy.Analog4_16b
                Return "16-bit, store-until-full"
            Case N4_Strategy.Analog5_16b
                Return "16-bit, rotating"
            Case N4_Strategy.Analog6_16b
                Return "16-bit summary, rotating"
            Case N4_Strategy.Count
                Return "16-bit count, rotating"

            Case Else
                Return "Undefined"

        End Select

    End Function


    ''' <summary>
    ''' Returns the lowest loaded working table (0 to 16) whose strategy byte matches, or -1 if
    ''' there is none.
    ''' </summary>
    Friend Function N4_FindTableFromStrategy(ByVal strategy As N4_Strategy) As Short

        For index As Integer = 0 To N4_MaxWorkingTable
            If N4_Tables(index) IsNot Nothing AndAlso N4_Tables(index)(N4_TableHeader.Strategy) = strategy Then
                Return index
            End If
        Next
        Return -1

    End Function

    ''' <summary>
    ''' Strategies 1 to 6 and 10, whose tables get the 28-byte configuration read during the scan.
    ''' </summary>
    Friend Function IsStrategyData(ByVal strategy As Byte) As Boolean
        Select Case strategy
            Case N4_Strategy.Analog1_8b To N4_Strategy.Analog6_16b, N4_Strategy.Count
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' The format is a 16-bit mantissa with its top bit as the sign and an implied 0.5, plus an
    ''' exponent byte: &amp;H00-&amp;H7F multiply by 2^n, &amp;H81 and up divide by 2^(n-&amp;H80),
    ''' and &amp;HFF means zero. For example, bytes 40 00 02 give (16384+32768)/65536 = 0.75, and
    ''' 0.75*4 = 3.0.
    ''' </summary>
    Friend Function N4_3ByteFloatToSingle(ByRef dattab() As Byte, ByVal offset As UInt16) As Single
        Dim power As Integer = dattab(offset + 2)
        If power = &HFF Then
            Return 0
        Else
            Dim value As Single = 256 * dattab(offset) + dattab(offset + 1)
            ' The sign bit set gives a negative mantissa. C0 00 is -49152/65536 = -0.75.
            If value >= 32768 Then
                value = -value
            Else
                value += 32768
            End If
            value /= 65536
            ' Both &H80 and 0 leave the mantissa unscaled, in the range 0.5 up to 1.
            If power >= &H80 Then
                While power > &H80
                    value /= 2
                    power -= 1
                End While
            Else
                While power > 0
                    value *= 2
                    power -= 1
                End While
            End If
            Return value
        End If
    End Function

    ''' <summary>
    ''' The inverse of N4_3ByteFloatToSingle. 3.0 halves twice to 0.75 with exponent 2, and
    ''' 0.75*65536-32768 = 16384 gives 40 00 02. 0.25 doubles once to 0.5 with exponent &amp;H81,
    ''' giving 00 00 81.
    ''' </summary>
    Friend Sub N4_SingleTo3ByteFloat(ByVal value As Single, ByRef dattab() As Byte, ByVal offset As UInt16)
        'convert analog value into 24-bit float strings, consisting of 16-bit mantissa and an 8 bit exponent to the base of 2

        Dim exponent As Byte
        Dim Negative As Boolean = False
        Dim fraction As Integer

        If value = 0 Then
            exponent = &HFF
            fraction = 0
        Else

            'divide value by two until it is less than 1 and more than 0.5

            If value < 0 Then
                value = -value
                Negative = True
            End If

            ' Values below 0.5 are doubled and the exponent counts up from &H80. Values of 1 or
            ' more are halved and it counts up from 0.
            If value < 0.5 Then
                exponent = &H80
                While value < 0.5
                    value *= 2
                    exponent += 1
                End While
            Else
                exponent = 0
                While value >= 1
                    value /= 2
                    exponent += 1
                End While
            End If

            ' The mantissa is stored without its implied half. Assigning the Single to an Integer
            ' rounds to the nearest whole number, and the sign is then ORed into bit 15.
            value *= 65536
            fraction = value - 32768

            If Negative Then
                fraction = fraction Or &H8000
            End If

        End If
        dattab(offset) = fraction >> 8
        dattab(offset + 1) = fraction And &HFF
        dattab(offset + 2) = exponent

    End Sub

    ''' <summary>
    ''' Rate is a count of tenths of a second and is shown in the largest whole unit. 36000 gives "1
    ''' hour" and 6000 gives "10 mins".
    ''' </summary>
    Friend Function N4_RateToString(ByRef dattab() As Byte) As String
        Dim freq As UInt16 = dattab(N4_AnalogData.Rate) * 256 + dattab(N4_AnalogData.Rate + 1)
        Dim units As String
        If (freq Mod 36000) = 0 Then
            freq = freq / 36000
            units = "hour"
        ElseIf (freq Mod 600) = 0 Then
            freq = freq / 600
            units = "min"
        ElseIf (freq Mod 10) = 0 Then
            freq = freq / 10
            units = "sec"
        Else 'EM/IP allows logging rates as short as 1 second
            ' Rates that are not whole seconds show one decimal place: 15 gives "1.5 secs".
            Return (freq / 10).ToString("0.0 secs")
        End If
        Return freq & " " & units & CStr(IIf(freq > 1, "s", ""))
    End Function
#Region "Format Table as Text, for writing to file"

    ''' <summary>
    ''' Fills ss from a data table's header: the range from the 3-byte float at 6, decimals from the
    ''' offset-adjusted full scale, and the unit text from byte 9. The input range is fixed at 254
    ''' steps.
    ''' </summary>
    Friend Sub N4_TableToScaling(ByRef dattab() As Byte, ByRef ss As ScalingStruct)

        ss.ChannelType = ChType.Voltage_LoRes
        ss.IsRate = False
        ss.MaxFormatValue = 100000000
        ss.InputRange = 254

        ss.OutputOffset = 0
        ' Count tables store the range for the full count, so dividing by 32766 gives the value
        ' per count.
        ss.TableRange = N4_3ByteFloatToSingle(dattab, 6)
        If dattab(N4_TableHeader.Strategy) = N4_Strategy.Count Then
            ss.TableRange /= 32766
        End If

        ' Rounds to four significant figures. 2.54321 is shifted three times to 2543.21, rounded
        ' to 2543, and shifted back to 2.543.
        If ss.TableRange <> 0 Then
            Dim decimalshift As Short = 0
            Do While Math.Abs(ss.TableRange) < 1000
                ss.TableRange *= 10
                decimalshift += 1
            Loop
            ss.TableRange = Math.Round(ss.TableRange, 0)
            While decimalshift > 0
                ss.TableRange /= 10
                decimalshift -= 1
            End While
        End If

        Dim milliunits As Boolean = False
        Dim tableunit As Byte = dattab(N4_AnalogData.Units)

        ss.OutputRange = ss.TableRange

        ' Bar, volt and amp ranges below 1 switch to milli units. A range of 0.5 bars-G becomes
        ' 500 with unit "mbars-G".
        If N4_IsMilliPossible(tableunit) And Math.Abs(ss.OutputRange) < 1 Then
            ss.OutputRange *= 1000
            milliunits = True
        End If

        'Calculate the 1-offset, if any

        Dim rawoffset As Byte = dattab(N4_AnalogData.Offset)
        ' The offset byte is signed. &HFE gives -2, which is stored negated as InputOffset 2.
        Dim inputoffset As Short = IIf(rawoffset >= &H80, rawoffset - 256, rawoffset) 'Signed 'actual' offset
        ss.InputOffset = -inputoffset 'Unsigned 'subtract-from-raw' offset

        ' Decimals follow the largest value that can be recorded. A range of 10 with offset 0
        ' gives 10.0004, which is below 25.4, so 2 decimals and the format "0.00".
        Dim recordedmax As Single = ss.OutputRange * (254.01 + inputoffset) / 254

        If recordedmax < 0.254 Then 'Allow for the inadequate resolution/scaler slip near the zero end
            ss.Decimals = 4
        ElseIf recordedmax < 2.54 Then
            ss.Decimals = 3
        ElseIf recordedmax < 25.4 Then
            ss.Decimals = 2
        ElseIf recordedmax < 254 Then
            ss.Decimals = 1
        Else
            ss.Decimals = 0
        End If

        ss.Format = "0" & IIf(ss.Decimals > 0, "." & StrDup(ss.Decimals, "0"), "")

        If tableunit >= N4_Units.Length OrElse N4_Units(tableunit) = "" Then
            ss.TableUnit = S_UNIT & tableunit
        Else
            ss.TableUnit = N4_Units(tableunit)
        End If
        ss.Unit = IIf(milliunits, "m", "") & ss.TableUnit

    End Sub
    ''' <summary>
    ''' Names a channel for display. Channels 0 to 3 are named by counting the pressure and
    ''' temperature channels up to and including this one, and every nonzero N4_ChannelDataTables
    ''' entry in that span must already be loaded.
    ''' </summary>
    Friend Function N4_GetMeasurand(ByVal channel As Short) As String
        Select Case channel
            Case N4_OUTLETCHANNEL To N4_MAXOFFSETCHANNELS - 1

                Dim pressurecounter As Short = 0
                Dim tempcounter As Short = 0

                ' For example, with channels 0 and 1 in bar and channel 2 in deg.C: if a
                ' PressureControl table exists they are "Outlet", "Inlet" and "Temp 1"; without
                ' one they are "Pressure 1", "Pressure 2" and "Temp 1".
                For index As Integer = 0 To channel
                    If N4_ChannelDataTables(index) > 0 Then
                        Dim unit As Byte = N4_Tables(N4_ChannelDataTables(index))(N4_AnalogData.Units)
                        If N4_IsPressure(unit) Then
                            pressurecounter += 1
                            If index = channel Then
                                If N4_FindTableFromStrategy(N4_Strategy.PressureControl) <> -1 Then
                                    If channel = N4_OUTLETCHANNEL Then
                                        Return "Outlet"
                                    ElseIf channel = N4_INLETCHANNEL Then
                                        Return "Inlet"
                                    End If
                                End If
                                Return "Pressure " & pressurecounter
                            End If
                        ElseIf N4_IsTemperature(unit) Then
                            tempcounter += 1
                            If index = channel Then
                                Return "Temp " & tempcounter
                            End If
                        End If
                    End If
                Next
                ' Channels with no table, or with a unit that is neither pressure nor temperature,
                ' fall back to "Analog n" numbered from 1.
                Return "Analog " & channel + 1
            Case N4_MAXOFFSETCHANNELS
                Return "Derived Flow"
            Case N4_MAXOFFSETCHANNELS + 1
                Return "Count 1"
            Case N4_MAXOFFSETCHANNELS + 2
                Return "Count 2"
            Case N4_MAXOFFSETCHANNELS + 3
                Return "Inlet Valve"
            Case N4_MAXOFFSETCHANNELS + 4
                Return "Exhaust Valve"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Includes the EM pressure units IWG, psi and kPa along with the two bar units.
    ''' </summary>
    Friend Function N4_IsPressure(ByVal unitcode As Byte)
        Select Case unitcode
            Case N4_Unit.bars_G, N4_Unit.bars_A, N4_Unit.IWG, N4_Unit.psi, N4_Unit.kPa
                Return True

            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Codes 8 to 11, the four temperature scales.
    ''' </summary>
    Friend Function N4_IsTemperature(ByVal unitcode As Byte) As Boolean
        Select Case unitcode
            Case N4_Unit.deg_C To N4_Unit.deg_R
                Return True
            Case Else
                Return False
        End Select
    End Function
    Friend Function N4_IsAngle(ByVal unitcode As Byte) As Boolean
        Select Case unitcode
            Case N4_Unit.degrees
                Return True
            Case Else
                Return False
        End Select
    End Function
    Friend Function N4_IsVolume(ByVal unitcode As Byte) As Boolean
        Select Case unitcode
            Case N4_Unit.cum, N4_Unit.cuft
                Return True
            Case Else
                Return False
        End Select

    End Function

    ''' <summary>
    ''' Only angle and temperature channels use an offset.
    ''' </summary>
    Friend Function N4_IsOffsetUsed(ByVal unitcode As Byte) As Boolean
        Return N4_IsAngle(unitcode) Or N4_IsTemperature(unitcode)
    End Function

    ''' <summary>
    ''' The units for which N4_TableToScaling may switch a range below 1 to milli units.
    ''' </summary>
    Friend Function N4_IsMilliPossible(ByVal unitcode As Byte) As Boolean
        Select Case unitcode
            Case N4_Unit.bars_G, N4_Unit.bars_A, N4_Unit.Volts, N4_Unit.Amps
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' The inverse of the unit text built in N4_TableToScaling. "Unit:15" gives 15, a known name
    ''' gives its index, and any other text gives 0 (bars_G).
    ''' </summary>
    Friend Function N4_GetUnitFromText(ByRef s As String) As Byte
        If s.StartsWith(S_UNIT) Then
            Return Val(Mid(s, S_UNIT.Length + 1))
        Else
            For Index As Integer = 0 To N4_Units.Length - 1
                If N4_Units(Index) = s Then
                    Return Index
                End If
            Next
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Strategies 1 and 2 give 1 byte per point, 3 gives 4, 4, 5 and 10 give 2, and 6 gives 7.
    ''' Anything else gives 1.
    ''' </summary>
    Friend Function N4_BytesPerDataPoint(ByVal strategy As Byte) As UInt16
        Select Case strategy
            Case 1, 2
                Return 1
            Case 3
                Return 4
            Case 4, 5, 10
                Return 2
            Case 6
                Return 7
        End Select
        Return 1
    End Function

    ''' <summary>
    ''' Every block gets the same event at priority 1. Address 8 with length 300 queues 128 at 8,
    ''' 128 at 136 and 44 at 264, and returns 3. A length of 0 queues nothing and returns 0.
    ''' </summary>
    Friend Function N4_ReadTableInBlocks(ByVal table As Byte, ByVal address As UInt16, ByVal length As UInt16, ByVal ev As EventHandlerTypes.CommsEvent) As Short
        'Read specified number of bytes in blocks of '128' each, but read the last block as the balance of count
        Dim blockstart As Integer = address
        Dim blockcount As Short = 0
        Dim endaddress As Integer = address + length
        While blockstart < endaddress
            ' A full 128-byte block is used while more than 128 bytes remain, and the remainder
            ' goes as the last block.
            Dim blocklen As Short = IIf(blockstart < endaddress - &H80, &H80, endaddress - blockstart)
            N4_CQAddRead(table, blockstart, blocklen, ev, 1)
            blockstart += blocklen
            blockcount = blockcount + 1
        End While
        Return blockcount
    End Function

    ''' <summary>
    ''' Most values are taken from the form's controls and labels, so the header shows what the UI
    ''' currently displays rather than fresh table bytes.
    ''' </summary>
    Friend Sub N4_DumpLoggerAndEMHeaders(ByVal tw As System.IO.StreamWriter)

        If N4_Tables(N4_Table.Logger_MRT) IsNot Nothing Then
            tw.WriteLine("---------- LOGGER HEADER ----------")
            tw.WriteLine()

            tw.WriteLine("      Logger: " & _
                         CurrentFeatures_N4.Logger_Name & " " & _
                         FormatNumber(CurrentFeatures_N4.Logger_Version / 100, 2) & " [E5565]")

            tw.WriteLine("     Unit ID: " & Form1a.MyForm1.N4_LoggerUnitID_NUD.Value)
            tw.WriteLine(" Memory size: " & Form1a.MyForm1.N4_MemSizeLabel.Text)
            tw.WriteLine("    PC Clock: " & Form1a.MyForm1.N4_PCClockLabel.Text)
            tw.WriteLine("Logger Clock: " & Form1a.MyForm1.N4_LoggerClockLabel.Text)
            tw.WriteLine()

            Dim mrt() As Byte = N4_Tables(N4_Table.Logger_MRT)
            tw.WriteLine("              Inputs  Outputs")
            tw.WriteLine("    Analogue: " & RSet(mrt(N4_MRT.NumOfAnalogInputs), 3) & RSet(mrt(N4_MRT.NumOfAnalogOutputs), 9))
            tw.WriteLine("     Digital: " & RSet(mrt(N4_MRT.NumOfDigitalInputs), 3) & RSet(mrt(N4_MRT.NumOfDigitalOutputs), 9))
            tw.WriteLine()
        End If

        If N4_Tables(N4_Table.EM_Settings) IsNot Nothing Then

            tw.WriteLine("---------- EM/IP HEADER ----------")
            tw.WriteLine()

            tw.WriteLine("     Version: " & Form1a.MyForm1.N4_EMVersionLabel.Text)
            tw.WriteLine("  Serial No.: " & Form1a.MyForm1.N4_EMSerialNumberTextBox.Text)
            tw.WriteLine("    PC Clock: " & Form1a.MyForm1.N4_PCClockLabel.Text)
            tw.WriteLine(" EM/IP Clock: " & Form1a.MyForm1.N4_EMClockLabel.Text)
            tw.WriteLine()

        End If
    End Sub

    ''' <summary>
    ''' Every loaded working table is dumped, followed by fixed ranges of the memory tables. Those
    ''' memory tables must already be allocated whenever table 0 is loaded and IsTellano is set.
    ''' </summary>
    Friend Sub N4_DumpTables(ByVal tw As System.IO.StreamWriter)

        For index As Byte = 0 To N4_MaxWorkingTable
            If N4_Tables(index) IsNot Nothing Then
                Dim tablearray() As Byte = N4_Tables(index)
                Dim strategy As Byte = tablearray(N4_TableHeader.Strategy)
                tw.WriteLine("---------- TABLE " & index & ", STRATEGY " & strategy & ", " & N4_StrategyToString(strategy) & " ----------")
                tw.WriteLine()
                Dim tlength As UInt16
                ' Data tables dump only their first 32 bytes (header and configuration). EM_Log
                ' dumps up to RecordsLength, and other tables up to their header length.
                Select Case strategy

                    Case 1 To 3, N4_Strategy.Count 'only the first 32 characters
                        tlength = 32

                    Case N4_Strategy.EM_Log
                        tlength = tablearray(EM_Log.RecordsLength) * 256 + tablearray(EM_Log.RecordsLength + 1)

                    Case Else
                        tlength = tablearray(N4_TableHeader.Length) * 256 + tablearray(N4_TableHeader.Length + 1)

                End Select

                N4_TableToHexAndAnnotate(tw, index, 0, tlength - 1)

            End If
        Next

        If N4_Tables(N4_Table.Logger_MRT) IsNot Nothing AndAlso CurrentFeatures_N4.IsTellano Then

            Dim table As Byte = N4_Table.Logger_Memory

            tw.WriteLine("---------- TABLE " & table & " ----------")
            tw.WriteLine()
            ' &H80 to &H90 is the Start1 to End1 configuration region, 17 bytes.
            N4_TableToHexAndAnnotate(tw, table, &H80, &H90)

            table = N4_Table.Logger_NVMemory
            tw.WriteLine("---------- TABLE " & table & " ----------")
            tw.WriteLine()
            N4_TableToHexAndAnnotate(tw, table, 0, &H1FF)
            If CurrentFeatures_N4.Logger_MkIII_OrLater Then 'Extended version table

                N4_TableToHexAndAnnotate(tw, table, &H400, &H487)
            End If
        End If

        If N4_Tables(N4_Table.EM_Settings) IsNot Nothing AndAlso N4_Tables(N4_Table.EM_Identity) IsNot Nothing Then
            tw.WriteLine("---------- TABLE " & N4_Table.EM_Identity & ", STRATEGY " & N4_Table.EM_Identity & ", " & N4_StrategyToString(N4_Strategy.EM_Identity) & " ----------")
            tw.WriteLine()
            N4_TableToHexAndAnnotate(tw, N4_Table.EM_Identity, 0, N4_EM_Identity_Length - 1)
        End If

    End Sub

    ''' <summary>
    ''' Writes 16 bytes per row, with each row that starts on a multiple of 16 prefixed by its
    ''' 4-digit address. 4 + 16*3 = 52 characters, so padding to 52 aligns the annotations of short
    ''' last rows.
    ''' </summary>
    Private Sub N4_TableToHexAndAnnotate(ByRef tw As System.IO.StreamWriter, ByVal table As Byte, ByVal startaddress As UInt16, ByVal endaddress As UInt16)
        Dim hexstring As String = ""
        For loopcount As Integer = startaddress To endaddress
            ' If the start address is not a multiple of 16, the first row has no address prefix.
            If (loopcount And &HF) = 0 Then
                hexstring = loopcount.ToString("X4")
            End If
            hexstring &= " " & N4_Tables(table)(loopcount).ToString("X2")
            If (loopcount And &HF) = &HF OrElse loopcount = endaddress Then
                ' The annotation is chosen by the row's base address, so each field is annotated
                ' on the row where its label was placed.
                tw.WriteLine(LSet(hexstring, 52) & N4_TableAnnotation(table, loopcount And Not &HF))
            End If
        Next
        tw.WriteLine()
    End Sub

    ''' <summary>
    ''' Returns the text for a 16-byte row, with a leading space when there is any. Working tables
    ''' are annotated by strategy, NV memory by its version rows, and Logger_Memory gets nothing.
    ''' </summary>
    Private Function N4_TableAnnotation(ByVal table As Byte, ByVal address As UInt16) As String
        Dim annotationstring As String = ""
        Dim tablearray() As Byte = N4_Tables(table)
        Select Case table

            Case 0 To N4_MaxWorkingTable
                Select Case tablearray(N4_TableHeader.Strategy) 'Strategy
                    Case N4_Strategy.MRT
                        Select Case address
                            Case 16
                                annotationstring &= IIf(tablearray(N4_MRT.Control) > 0, "Logging", "Standby")
                                annotationstring &= ", Dial-out #1: " & ArrayToString(tablearray, N4_MRT.DialOutNo1, N4_MRT.DialOutNo1_Size, False)
                            Case 32
                                annotationstring &= "         Dial-out #2: " & ArrayToString(tablearray, N4_MRT.DialOutNo2, N4_MRT.DialOutNo2_Size, False)
                            Case 48
                                annotationstring &= "         Dial-out #3: " & ArrayToString(tablearray, N4_MRT.DialOutNo3, N4_MRT.DialOutNo3_Size, False)
                        End Select
                    ' Row 0 of a data table shows the rate and scaled range, for example "10 mins,
                    ' 2.5 bars-G".
                    Case 1 To 3, N4_Strategy.Count
                        If address = 0 Then
                            Dim ss As ScalingStruct
                            N4_TableToScaling(tablearray, ss)
                            annotationstring &= N4_RateToString(tablearray) & ", " & ss.OutputRange & " " & ss.Unit
                        End If
                    Case N4_Strategy.EM_Settings
                        Select Case address
                            Case 0
                                annotationstring &= CurrentFeatures_N4.EM_Name
                                annotationstring &= ", Ver " & FormatNumber(CurrentFeatures_N4.EM_Version / 100, 2)
                                ' Serial and user IDs are 4-byte big-endian numbers, so bytes 00
                                ' 01 00 02 give 65538.
                                annotationstring &= ", S/N: " & CStr(16777216 * tablearray(N4_EM_Settings.SerialNo) + 65536 * tablearray(N4_EM_Settings.SerialNo + 1) + 256 * tablearray(N4_EM_Settings.SerialNo + 2) + tablearray(N4_EM_Settings.SerialNo + 3))

                                Select Case tablearray(N4_EM_Settings.ModemType)
                                    Case 40
                                        annotationstring &= ", GE910 (2G)"
                                    Case 58
                                        annotationstring &= ", ME910G1-WW (2G+M1+NB)"
                                    Case 59
                                        annotationstring &= ", ME910G1-W1 (M1+NB)"
                                End Select

                            Case 16
                                annotationstring &= "ID: " & 16777216 * tablearray(N4_EM_Settings.UserID) + 65536 * tablearray(N4_EM_Settings.UserID + 1) + 256 * tablearray(N4_EM_Settings.UserID + 2) + tablearray(N4_EM_Settings.UserID + 3)
                                annotationstring &= ", IMEI: " & ArrayToString(tablearray, N4_EM_Settings.IMEI, N4_EM_Settings.IMEI_Size, False)

                            Case 64
                                annotationstring &= "APN Server: " & ArrayToString(tablearray, N4_EM_Settings.APN_Server, N4_EM_Settings.APN_Server_Size, False)
                            Case 96
                                annotationstring &= "APN Username: " & ArrayToString(tablearray, N4_EM_Settings.APN_UserName, N4_EM_Settings.APN_UserName_Size, False)
                            Case 112
                                annotationstring &= "APN Password: " & ArrayToString(tablearray, N4_EM_Settings.APN_Password, N4_EM_Settings.APN_Password_Size, False)

                            Case 128
                                annotationstring &= "MQTT Broker URL: " & ArrayToString(tablearray, N4_EM_Settings.MQTT_Broker_URL, N4_EM_Settings.MQTT_Broker_URL_Size, False)
                            Case 144
                                annotationstring &= "MQTT Broker Port: " & ArrayToString(tablearray, N4_EM_Settings.MQTT_Broker_Port, N4_EM_Settings.MQTT_Broker_Port_Size, False)
                            Case 160
                                annotationstring &= "MQTT Broker Username: " & ArrayToString(tablearray, N4_EM_Settings.MQTT_Broker_UserName, N4_EM_Settings.MQTT_Broker_UserName_Size, False)
                            Case 176
                                annotationstring &= "MQTT Broker Password: " & ArrayToString(tablearray, N4_EM_Settings.MQTT_Broker_Password, N4_EM_Settings.MQTT_Broker_Password_Size, False)

                            Case 208
                                annotationstring &= "SMS Accept #1: " & ArrayToString(tablearray, N4_EM_Settings.SMS_Accept_Number1, N4_EM_Settings.SMS_Accept_Number1_Size, False)
                            Case 224
                                annotationstring &= "SMS Accept #2: " & ArrayToString(tablearray, N4_EM_Settings.SMS_Accept_Number2, N4_EM_Settings.SMS_Accept_Number2_Size, False)
                            Case 240
                                annotationstring &= "Ping Server URL: " & ArrayToString(tablearray, N4_EM_Settings.Ping_Server_URL, N4_EM_Settings.Ping_Server_URL_Size, False)
                            Case 256
                                annotationstring &= "Ping Server Port: " & ArrayToString(tablearray, N4_EM_Settings.Ping_Server_Port, N4_EM_Settings.Ping_Server_Port_Size, False)

                        End Select
                End Select

            Case N4_Table.Logger_Memory

            Case N4_Table.Logger_NVMemory 'Writable scale/ADC offset, Inlet/Outlet/DI/DO/SP/CP assignment, unit ID and version

                Select Case address
                    ' The three version strings are annotated on rows &H400, &H420 and &H430.
                    Case N4_Logger_NVMemory.Start2 'Version and ID info
                        annotationstring &= ArrayToString(tablearray, N4_Logger_NVMemory.VersionStart1, N4_Logger_NVMemory.VersionLength1, False)
                    Case &H420
                        annotationstring &= ArrayToString(tablearray, N4_Logger_NVMemory.VersionStart2, N4_Logger_NVMemory.VersionLength2, False) & " [Note: may be old/incorrect]"
                    Case &H430
                        annotationstring &= ArrayToString(tablearray, N4_Logger_NVMemory.VersionStart3, N4_Logger_NVMemory.VersionLength3, False)
                End Select
        End Select

        If annotationstring.Length > 0 Then
            annotationstring = " " & annotationstring
        End If
        Return annotationstring
    End Function

    ''' <summary>
    ''' Requires the 8-byte log header to be loaded. For example, RecordsLength 1000 gives 992
    ''' record bytes, read as seven 128-byte blocks and one of 96.
    ''' </summary>
    Friend Sub N4_ReadLog()
        Dim tablearray() As Byte = N4_Tables(N4_Table.EM_Log)
        Dim resplength As UInt16 = tablearray(EM_Log.RecordsLength) * 256 + tablearray(EM_Log.RecordsLength + 1)
        N4_ReadTableInBlocks(N4_Table.EM_Log, EM_Log.Records, resplength - EM_Log.Records, EventHandlerTypes.CommsEvent.None)
    End Sub


    ''' <summary>
    ''' The buffer is sized to the table length field, but only the filled records are copied. With
    ''' length 4096, RecordsLength 1000 and Unsent 900, this gives a 4096-byte buffer, Length 992
    ''' and Unsent 892.
    ''' </summary>
    Friend Function N4_CollectEMLog() As Log
        Dim l As New Log
        Dim resplength As UInt16
        Dim rectablecapacity As UInt16
        Dim unsentbytes As UInt16
        Dim logtable() As Byte = N4_Tables(N4_Table.EM_Log)
        rectablecapacity = logtable(N4_TableHeader.Length) * 256 + logtable(N4_TableHeader.Length + 1)
        resplength = logtable(EM_Log.RecordsLength) * 256 + logtable(EM_Log.RecordsLength + 1)
        unsentbytes = logtable(EM_Log.Unsent) * 256 + logtable(EM_Log.Unsent + 1)

        ReDim l.Buffer(rectablecapacity - 1)
        Buffer.BlockCopy(logtable, EM_Log.Records, l.Buffer, 0, resplength - EM_Log.Records)
        l.Unsent = unsentbytes - EM_Log.Records
        l.Length = resplength - EM_Log.Records
        Return l
    End Function


    ''' <summary>
    ''' Five bytes from offset: minute, hour, then three date fields printed as "aa/bb/cc hh:mm". A
    ''' zero in the first date field means no time is set and gives an empty string.
    ''' </summary>
    Friend Function N4_TimeToText(ByRef tablearray() As Byte, ByVal offset As Short) As String
        If tablearray(offset + 2) = 0 Then
            Return ""
        Else
            Return tablearray(offset + 2).ToString("00") & "/" & _
                    tablearray(offset + 3).ToString("00") & "/" & _
                    tablearray(offset + 4).ToString("00") & " " & _
                    tablearray(offset + 1).ToString("00") & ":" & _
                    tablearray(offset).ToString("00")
        End If

    End Function

#End Region
End Module
