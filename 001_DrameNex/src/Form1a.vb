''' <summary>
''' State shared by the main window, the comms engine and the dialogs: the main window, the
''' dialog that is open (Nothing while closed, so comms events can be routed to it), the tab-read
''' states, the C4 live-input state, the scaling of the channels and the PMAC folders.
''' </summary>
Friend Module Form1a
    Friend MyForm1 As Form1

    ''' <summary>A modal job owns the comms: no auto-detect, keep-awake polls the job's sensor.</summary>
    Friend FormInUse As Boolean
    Friend RequestInterpretModemComms As Boolean
    Friend KeepFocusOnQuit As Boolean
    Friend RequestClose As Boolean
    Friend NotepadChanged As Boolean

    Friend Enum TabState As Integer
        NotRead
        Reading
        Available
    End Enum

    ''' <summary>Which tabs ReadParametersForTab reads.</summary>
    Friend Enum RPFT As Integer
        AllTabs
        CurrentTab
        PressureControlTab
    End Enum

    ''' <summary>
    ''' List-view column kinds. On the C4 channels list the value is also the column index
    ''' (ChannelsTabLVUpdateColumn), so the first eight follow the column order there.
    ''' </summary>
    Friend Enum LVColumnType As Integer
        Measurand = 0
        Range = 1
        LastLog = 2
        LiveInput = 3
        Rate = 4
        TotalSS = 5
        MemoryUL = 6
        MemoryUsed = 6
        Threshold = 7
        Index
        SnapshotIndex
        Unit
        Type
        Inputs
        TargetValue
        ThresholdAlarmHighValue
        ThresholdAlarmHighEnabled
        ThresholdAlarmHighWindowed
        ThresholdAlarmLowValue
        ThresholdAlarmLowEnabled
        ThresholdAlarmLowWindowed
        ProfileAlarmsAvailable
        ProfileAlarmNormalToHighEnabled
        ProfileAlarmCurrentlyHighEnabled
        ProfileAlarmHighToNormalEnabled
        ProfileAlarmNormalToLowEnabled
        ProfileAlarmCurrentlyLowEnabled
        ProfileAlarmLowToNormalEnabed
        RepeatDataSendEnabled
        AdvancedAlarmsAvailable
    End Enum

    ''' <summary>Which channels LVCreateChannels lists.</summary>
    Friend Enum LVCCType As Integer
        AllLogged
        AllEnabled
        AllCount
        AllAlarms
    End Enum

    ''' <summary>State of a C4 live input.</summary>
    Friend Enum LIstate As Integer
        Undefined
        Possible
        Waiting
        Reading
        ValueWaiting
        PulseWaiting
        FreshValue
        StaleValue
    End Enum

    Friend GeneralTabRead As TabState
    Friend ChannelsTabRead As TabState
    Friend AlarmsTabRead As TabState
    Friend IndexTabRead As TabState
    Friend RemoteCommsTabRead As TabState
    Friend PressureControlTabRead As TabState
    Friend WiFiNFCTabRead As TabState

    ''' <summary>Control-profile areas already read (Logger_C4_Protocol.C4_ReadCP).</summary>
    Friend CPFlowRead As Boolean
    Friend CPDaily1Read As Boolean
    Friend CPDaily2Read As Boolean
    Friend CPWeeklyRead As Boolean

    Friend CTabLiveInputState(7) As LIstate
    Friend CTabLiveInputValue(7) As Double

    ''' <summary>Channel scaling: 0..7 for C4, 0..8 for N4.</summary>
    Friend Scaling(8) As ScalingStruct

    ''' <summary>Copy of C4 byte 664 (&amp;H298) kept while logging is started.</summary>
    Friend Save0298 As Byte

    Friend Enum PMACTypes As Integer
        None
        PMAC
        PMACLite
    End Enum
    Friend PMACType As PMACTypes = PMACTypes.None
    Friend PMACConfigDir As String = ""
    Friend PMACDataDir As String = ""
    Friend PMACLoggersDir As String = ""
    Friend PMACGraphFile As String = ""

    ''' <summary>SIM identity read by the terminal.</summary>
    Friend TerminalIMSI As String = ""
    Friend TerminalICCID As String = ""

    ' The dialogs the comms engine and Form1 reach while they are open (Nothing while closed).
    Friend ReadData_C4_Obj As ReadDataForm_C4
    Friend ReadData_N4_Obj As ReadDataForm_N4
    Friend ShowCommsObj As ShowCommsForm
    Friend ShowQueueObj As ShowQueueForm
    Friend SimulatorControlObj As SimulatorControlForm
    Friend EditCP_ParentObj As EditCP_Parent
    Friend AlarmSettingsObj As AlarmSettingsForm
    Friend AlarmProfilesObj As AlarmProfilesForm
    Friend ConfigureEditObj As ConfigureEditForm
    Friend Configure_C4_Obj As ConfigureForm_C4
    Friend Configure_N4_Obj As ConfigureForm_N4
    Friend LicenceKeyObj As LicenceKeyForm
    Friend LoadNWLFileObj As LoadNWLFileForm
    Friend NewBatteryObj As NewBatteryForm
    Friend FunctionKeysObj As FunctionKeysForm
    Friend MagSenseObj As MagSenseForm
    Friend OrientationObj As OrientationForm
    Friend WaterSamplingValveObj As WaterSamplingValveForm
    Friend ScanHeadersObj As ScanHeadersForm
    Friend MemoryTestObj As MemoryTestForm
    Friend SaveLoggerInfoObj As SaveLoggerInfoForm
    Friend TempHistObj As TempHistForm
    Friend CheckConfigObj As CheckConfigForm
    Friend HardwareBuildC4Obj As HardwareBuildForm_C4
    Friend Calibrate_N4_Obj As CalibrateForm_N4
    Friend ClearProfiles_N4_Obj As ClearProfilesForm_N4
    Friend ResetLogger_N4_Obj As ResetLoggerForm_N4
    Friend FirmwareUpdate_N4_Obj As FirmwareUpdateForm_N4
    Friend DigitalOutputsValves_N4_Obj As DigitalOutputsValvesForm_N4
    Friend TerminalObj As TerminalForm
End Module
