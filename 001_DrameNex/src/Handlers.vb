''' <summary>
''' Declares two callback signatures that receive a path-and-file name, the second also taking a
''' Boolean, plus an enumeration of communication event codes. All are Friend, so only code in this
''' assembly can use them. No enum member has an explicit value, so each is numbered upward from
''' zero in declaration order. The delegates and the enum share no state.
''' </summary>
Friend Delegate Sub DropDelegateConfigure(ByVal pathandfilename As String)
Friend Delegate Sub DropDelegateLoadLoggerInfoFile(ByVal pathandfilename As String, ByVal editfile As Boolean)

Friend Module EventHandlerTypes
  ''' <summary>
  ''' The enum is stored as a 16-bit integer. Because numbering is implicit, inserting or reordering
  ''' a member changes the value of every member after it, so any numbers kept outside this enum
  ''' would stop matching.
  ''' </summary>
  Friend Enum CommsEvent As Int16
    ''' <summary>
    ''' This is zero, and therefore the value of any CommsEvent variable that has not been assigned.
    ''' </summary>
    None
    C4_FirstPacket
    C4_CheckPassword
    C4_InitialInterrogation
    C4_NotepadLineRead
    C4_LastNotepadLineRead
    C4_CorruptNotepad
    C4_KeepAwake
    C4_StartLogging
    C4_StartLoggingFailed
    C4_BaudRateChanged
    ReceivedDataBlock
    ReceivedChannel
    C4_WrittenConfigBlock
    C4_FinishedConfig
    C4_AlarmsRxAll
    C4_HeaderRead1
    C4_HeaderRead2
    C4_HeaderReadEnd
    MemTestSaveData
    MemTestWriteLoc
    MemTestReadLoc
    MemTestRestored
    ReadMemoryNext
    C4_FWSize
    C4_ReadInfoDone
    GotLogPointers
    GotLogs
    C4_ReadNewBattery
    C4_NewPulseInputValue
    C4_AlarmsTabAll
    C4_ChannelsTabAll
    C4_GeneralTabAll
    C4_IndexTabAll
    C4_IndexTabUpdate
    C4_PressureTabAll
    C4_StartStopControl
    C4_RemoteCommsTabAll
    LGRparams
    CPInfoAvailable
    C4_CPBlockTransferred
    C4_CPTransferredAll
    C4_RequestAllCP
    C4_APBlockTransferred
    C4_APTransferredAll
    C4_FeaturesKnown
    C4_EnableFillParams
    C4_HWCFGRead
    C4_HWMAPRead
    C4_CommsSetupRead
    C4_ReadAPNsAndWITS
    C4_ProfileAlarmValues
    C4_MFTRMemoryRead
    FinishedComms
    C4_HWEdit
    C4_HWCFGWR
    C4_HWMAPWR
    C4_TempHistRead
    C4_AccelRead
    C4_MagnetRead
    C4_CheckConfigRead
    C4_StartTransient
    C4_Update02EA
    C4_ClockedOutputs
    C4_LicenceKey
    C4_WrittenLGRFileBlock
    C4_FinishedLGRFile
    C4_MCNTFLG
    C4_MPREQ
    C4_MPCIND
    C4_M0040
    C4_M0051
    C4_M0060
    C4_M00A2
    C4_M00FB
    C4_M00FC
    C4_M0103
    C4_M0180
    C4_M0190
    C4_M0200
    C4_M0230
    C4_M0250
    C4_M0290
    C4_M02BB
    C4_M0300
    C4_M0370
    C4_M03C0
    C4_M0430
    C4_M0460
    C4_M0477
    C4_M0850
    C4_M0980
    C4_M0AD2
    C4_M0B13
    C4_M0B38
    C4_M0AE5
    C4_M2010
    C4_M23B2
    C4_M4000
    C4_MFD00
    C4_MFDD0
    ''' <summary>
    ''' Eleven begin codes are followed by eleven end codes. With None at 0, CriticalBegin1 is 101
    ''' and CriticalEnd11 is 122, so begin n and end n are always 11 apart.
    ''' </summary>
    CriticalBegin1
    CriticalBegin2
    CriticalBegin3
    CriticalBegin4
    CriticalBegin5
    CriticalBegin6
    CriticalBegin7
    CriticalBegin8
    CriticalBegin9
    CriticalBegin10
    CriticalBegin11
    CriticalEnd1
    CriticalEnd2
    CriticalEnd3
    CriticalEnd4
    CriticalEnd5
    CriticalEnd6
    CriticalEnd7
    CriticalEnd8
    CriticalEnd9
    CriticalEnd10
    CriticalEnd11

    ''' <summary>
    ''' The blank line does not restart numbering. N4_FirstPacket follows CriticalEnd11 as 123, and
    ''' the last member, N4_ClearProfilesBlock, is 166, well inside the Int16 range.
    ''' </summary>
    N4_FirstPacket
    N4_BaudRateChanged
    N4_ScanTables_Select
    N4_ScanTables_Read
    N4_ScanTables_End
    N4_MRT
    N4_MRT_Status
    N4_MRT_Clock
    N4_StartLogging
    N4_Scratchpad
    N4_EM
    N4_EM_Clock
    N4_EM_HWEdit
    N4_EM_Firmware
    N4_WrittenFWBlock
    N4_FinishedFWWrite
    N4_FWUpdating
    N4_FirstPacketAfterFWUpdate
    N4_WrittenConfigBlock
    N4_FinishedConfig
    N4_ReadNVUnitID
    N4_FinishedReset
    N4_DigAlmTabAll
    N4_DigAlmTabUpdate
    N4_PowerTabAll
    N4_LoggerPowerLive
    N4_LoggerPowerStatus
    N4_EMPowerStatus
    N4_ChannelsTabUpdate
    N4_ClockedOutputsTabAll
    N4_PressureControlTabAll
    N4_PresConTabUpdate
    N4_DisplayTabAll
    N4_TestDataPresent
    N4_CalibrateRead
    N4_CalibrateUpdate
    N4_VersionInfo
    N4_GotNumberOfRecords
    N4_GotStartHeader
    N4_DigOutTestInfoDone
    N4_OutputsUpdated
    N4_CheckP11
    N4_ClearProfiles
    N4_ClearProfilesBlock
  End Enum
End Module
