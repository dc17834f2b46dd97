' Dispatches queued comms events to handler functions that update the main form, route logger data
' to whichever tool object is open, and queue further reads. FormProcessPacketReceivedEvents
' removes events from Queues.EQEvents one at a time and invokes the handler that
' CommsEventHandlers maps to each event. It stops early when a handler returns True, which signals
' that comms are breaking or restarting. Handlers that reach no Return statement return False by
' Visual Basic's default. Handlers share C4_Memory, CurrentFeatures_C4, Logging, InCommsTimer,
' CurrentCommsState, the per-tab read states and the CriticalComms bit mask. The C4 initial
' interrogation handler decides which reads and follow-up events are queued for the attached
' logger.
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    Friend Function FormProcessPacketReceivedEvents() As Boolean
        'returns true if a break in comms occured
        Dim CE As EventHandlerTypes.CommsEvent
        ' Count is read again on every pass, so the loop runs until the queue is empty or a
        ' handler asks to break. When a handler breaks, the events after it stay in EQEvents.
        Do While Queues.EQEvents.Count > 0
            Queues.EventQueue_Pluck(CE)
            ' Each queued event selects its handler delegate from CommsEventHandlers. A True
            ' result ends processing at once, so the caller learns about the break before any
            ' later event is handled.
            If CommsEventHandlers(CE).Invoke() Then 'breaking comms
                Return True
            End If
        Loop
        Return False
    End Function

    'update form in response to comms event:
    '   events processed during packet received
    '   return true if starting a new com connection, or terminating the current one.

    Private Function CommsEventHandler_None() As Boolean
    End Function
    ''' <summary>
    ''' Runs on the first C4 packet. It marks the logger as attached, shows its version in the
    ''' title, then either waits for a password or goes straight to interrogation.
    ''' </summary>
    Private Function CommsEventHandler_C4_FirstPacket() As Boolean
        Comms.LoggerAttached = True

        GeneralTab_C4_InitialVersion()

        Text = My.Application.Info.ProductName & " - " & C4_LoggerVersionLabel.Text

        ' With a password, interrogation is deferred: the panel collects the password, and the
        ' C4_CheckPassword event later decides whether to continue.
        If C4_PasswordEnabled Then
            C4_WaitingForPassword = True
            PasswordTextBox.Text = ""
            PasswordPanel.Visible = True
            PasswordTextBox.Focus()
        Else
            EventQueue_Add(EventHandlerTypes.CommsEvent.C4_InitialInterrogation)
        End If
    End Function

    ''' <summary>
    ''' Queues the initial interrogation only when the password matched. Otherwise it ends comms and
    ''' returns True so the dispatch loop stops.
    ''' </summary>
    Private Function CommsEventHandler_C4_CheckPassword() As Boolean

        If C4_PasswordCorrect Then
            EventQueue_Add(EventHandlerTypes.CommsEvent.C4_InitialInterrogation)
        Else
            ' The finish state and the stopped timer are set before the modal message box, for the
            ' same reason the corrupt-notepad handler gives.
            CurrentCommsState = CommsState.FinishComms
            InCommsTimer = False
            MsgBox("Incorrect password", MsgBoxStyle.Exclamation)
            Return True
        End If
    End Function

    ''' <summary>
    ''' Builds the sequence of logger reads and follow-up events for a C4 logger, each gated by a
    ''' feature flag. When CurrentFeatures_C4 is not valid, only the GeneralTabAll event at the end
    ''' is queued.
    ''' </summary>
    Private Function CommsEventHandler_C4_InitialInterrogation() As Boolean
        C4_AddLoggerTabs()

        UpdateMenus()

        If CurrentFeatures_C4.IsValid Then
            ' The comms rate is raised only on a non-WiFi link.
            If WiFiEnabled = False Then C4_RaiseCommsRate()

            ' This read starts at &H40 and is &H78 bytes long, or &H8C with full hardware options.
            ' It therefore covers &H40 to &HB7 or &HCB, which includes byte &H60, the source of
            ' the Logging bit read by the M0040 and M0060 handlers.
            C4_CQAddRead(&H40, IIf(CurrentFeatures_C4.FullHardwareOptions, &H8C, &H78), EventHandlerTypes.CommsEvent.C4_M0040, 1)

            ' C4_M0060 is queued with no command bytes, directly after the read whose data its
            ' handler uses.
            CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.C4_M0060, 1)

            ' The &H102 block is read only for Cello or pressure-control units. Its event is None,
            ' so no handler work follows the read.
            If CurrentFeatures_C4.IsCello Or CurrentFeatures_C4.PressureControl Then
                C4_CQAddRead(&H102, &H44, EventHandlerTypes.CommsEvent.None, 1)
            End If

            If CurrentFeatures_C4.IsModulo Then
                C4_CQAddRead(CNTFLG, 1, EventHandlerTypes.CommsEvent.None, 1)
            End If
            ' C4_MCNTFLG is queued on every valid interrogation, even though the CNTFLG byte
            ' itself is read only for Modulo units.
            CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.C4_MCNTFLG, 1)

            If (CurrentFeatures_C4.GSMModem Or CurrentFeatures_C4.ClockAdjustable Or CurrentFeatures_C4.ClockedOutput1 Or CurrentFeatures_C4.FullHardwareOptions) Then
                C4_CQAddRead(&H2BB, &H43, EventHandlerTypes.CommsEvent.C4_M02BB, 1)
            End If

            C4_CQAddRead(&H4000, &H8, EventHandlerTypes.CommsEvent.C4_M4000, 1)

            ' The command bytes &H50, 0 request notepad line zero. The notepad-line handler then
            ' appends saved lines as they arrive.
            CommsQueue_AddCommand(New Byte() {&H50, 0}, EventHandlerTypes.CommsEvent.C4_NotepadLineRead, 1) 'first line of notepad

            ' When a pressure-control edit window is open, its tab parameters are requested, and
            ' CPInfoAvailable is queued after them so the window is notified.
            If Not Form1a.EditCP_ParentObj Is Nothing Then
                ReadParametersForTab(Form1a.RPFT.PressureControlTab)
                CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.CPInfoAvailable, 1)
            End If

            ' With AntennaControl or RelativeTransientThresholds, the &H180 read is &H79 bytes
            ' long (&H180 to &H1F8); otherwise it is &H59 bytes (&H180 to &H1D8). Both ranges
            ' include byte &H1D1, which the M0180 handler uses for the memory size.
            Dim InitialLength As Byte = CType(IIf(CurrentFeatures_C4.AntennaControl Or CurrentFeatures_C4.RelativeTransientThresholds, &H79, &H59), Byte)

            C4_CQAddRead(&H180, InitialLength, EventHandlerTypes.CommsEvent.C4_M0180, 1)
            CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.C4_M0190, 1)
            If CurrentFeatures_C4.BasicAlarms Then
                C4_CQAddRead(&H200, &H50, EventHandlerTypes.CommsEvent.C4_M0200, 1)
            End If

            ' A GSM modem takes priority: its 32-byte read at &H290 comes with an M0290 event.
            ' Units that only average get an 8-byte read with no event.
            If CurrentFeatures_C4.GSMModem Then
                C4_CQAddRead(&H290, &H20, EventHandlerTypes.CommsEvent.C4_M0290, 1) '32 - to last pond level alarm texts
            ElseIf CurrentFeatures_C4.Averaging_Ch0 Or CurrentFeatures_C4.Averaging_AllChans Then
                C4_CQAddRead(&H290, 8, EventHandlerTypes.CommsEvent.None, 1) '8 - to averaging data
            End If

            CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.C4_CommsSetupRead, 1)

            If CurrentFeatures_C4.BasicHardwareOptions Then
                C4_CQAddRead(&H5000, &H80, EventHandlerTypes.CommsEvent.C4_HWCFGRead, 1)
            End If

            CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.C4_FeaturesKnown, 1)
            If CurrentFeatures_C4.ClockedOutput1 Then
                CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.C4_ClockedOutputs, 1)
            End If

            ' Without full hardware options, no temperature byte is read and the label shows n/a.
            If CurrentFeatures_C4.FullHardwareOptions Then
                C4_CQAddRead(&HFB, 1, EventHandlerTypes.CommsEvent.C4_M00FB, 1)
            Else
                TemperatureLabel.Text = "n/a"
            End If

            If CurrentFeatures_C4.FullHardwareOptions Then
                ReadParametersFor_C4_PowerTab()
            End If
        End If

        ' Queued last, outside the IsValid test, so the general tab is always marked available at
        ' the end of the interrogation.
        CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.C4_GeneralTabAll, 1)
    End Function

    Private Function CommsEventHandler_C4_NotepadLineRead() As Boolean
        Do While C4_LastReadNotepadLine > C4_LoggerNotepad.Count
            ' C4_SavedNotepadLines is indexed from 1 here, so the next line number is Count + 1.
            C4_LoggerNotepad.Add(C4_SavedNotepadLines(C4_LoggerNotepad.Count + 1))
            DisplayNotepadLine(C4_LoggerNotepad.Count)
        Loop
    End Function

    Private Function CommsEventHandler_C4_LastNotepadLineRead() As Boolean
        'display scale, units, format values
        UpdateNotepadScaling_Format_Units(-1)

        'can now access menu items
        ReadDataToolStripMenuItem.Enabled = True
        ' These menu items stay disabled until the whole notepad has been read, because the
        ' scaling and units shown depend on it.
        ConfigureEditToolStripMenuItem.Enabled = True
        SaveCFGFileToolStripMenuItem.Enabled = True
        SaveLoggerInfoToolStripMenuItem.Enabled = True
        NotepadToolStripMenuItem.Enabled = True

        'channels tab enabled after smac lengths read, because this depends on gp/ph type of each channel
        C4_ChannelsTab_C4_LastNotepadLineRead()
        'remote comms tab values as allowed - enapb etc, BUT not patch period if PP can be changed on remote
        C4_RemoteCommsTab_C4_LastNotepadLineRead()

        'display all enabled text entries
        C4_IndexTab_C4_LastNotepadLineRead()
        'alarm texts are displayed if the notepad is sent (and hence the form displayed) BY the form, but not if the notepad is read as part of the comms process
        C4_AlarmsTab_C4_LastNotepadLineRead()
        'pressure control tab not enabled until the rest of the notepad is read
        C4_PressureControlTab_C4_LastNotepadLineRead()


    End Function
    ''' <summary>
    ''' Returns True so that a corrupt notepad ends the current comms session.
    ''' </summary>
    Private Function CommsEventHandler_C4_CorruptNotepad() As Boolean
        InCommsTimer = False 'want an infinite wait on the following msgbox
        MsgBox("Logger notepad is corrupt. Logger must be re-configured.", MsgBoxStyle.Critical)
        Return True
    End Function
    Private Function CommsEventHandler_C4_StartLogging() As Boolean
        C4_GeneralTab_C4_StartLogging()
    End Function

    ''' <summary>
    ''' Returns True to break comms after the general tab reports the failed start.
    ''' </summary>
    Private Function CommsEventHandler_C4_StartLoggingFailed() As Boolean
        InCommsTimer = False
        C4_GeneralTab_C4_StartLoggingFailed()
        Return True
    End Function

    Private Function CommsEventHandler_C4_BaudRateChanged() As Boolean
        UpdateRateToolStripStatusLabel()
    End Function
    ''' <summary>
    ''' A C4 read-data object takes precedence over an N4 one. When neither is open, the data block
    ''' is ignored.
    ''' </summary>
    Private Function CommsEventHandler_ReceivedDataBlock() As Boolean
        If Not Form1a.ReadData_C4_Obj Is Nothing Then
            Form1a.ReadData_C4_Obj.ReceivedDataBlock()
        ElseIf Not Form1a.ReadData_N4_Obj Is Nothing Then
            Form1a.ReadData_N4_Obj.ReceivedDataBlock()
        End If
    End Function


    ''' <summary>
    ''' Delivering a finished channel stops the comms timer and breaks comms, but only when a
    ''' read-data object exists. Without one, the handler returns False and comms continue.
    ''' </summary>
    Private Function CommsEventHandler_ReceivedChannel() As Boolean
        If Not Form1a.ReadData_C4_Obj Is Nothing Then
            InCommsTimer = False
            Form1a.ReadData_C4_Obj.ReceivedChannel()
            Return True
        ElseIf Not Form1a.ReadData_N4_Obj Is Nothing Then
            InCommsTimer = False
            Form1a.ReadData_N4_Obj.ReceivedChannel()
            Return True
        End If
        Return False
    End Function

    Private Function CommsEventHandler_C4_WrittenConfigBlock() As Boolean
        If Not Form1a.Configure_C4_Obj Is Nothing Then
            Form1a.Configure_C4_Obj.WrittenConfigBlock()
        End If
    End Function

    Private Function CommsEventHandler_C4_FinishedConfig() As Boolean
        If Not Form1a.Configure_C4_Obj Is Nothing Then
            Form1a.Configure_C4_Obj.FinishedConfig()
        End If
    End Function

    Private Function CommsEventHandler_C4_AlarmsRxAll() As Boolean
        If Not AlarmsRxObj Is Nothing Then
            AlarmsRxObj.AlarmsRxReceived()
        End If
    End Function

    Private Function CommsEventHandler_C4_HeaderReadEnd() As Boolean
        If Not Form1a.ScanHeadersObj Is Nothing Then
            Form1a.ScanHeadersObj.PresentHeaders()
        End If
    End Function

    Private Function CommsEventHandler_MemTestSaveData() As Boolean
        If Not MemoryTestObj Is Nothing Then
            MemoryTestObj.SaveData()
        End If
    End Function

    Private Function CommsEventHandler_MemTestWriteLoc() As Boolean
        If Not MemoryTestObj Is Nothing Then
            MemoryTestObj.WriteLoc()
        End If
    End Function

    Private Function CommsEventHandler_MemTestReadLoc() As Boolean
        If Not MemoryTestObj Is Nothing Then
            MemoryTestObj.ReadLoc()
        End If
    End Function

    Private Function CommsEventHandler_MemTestRestored() As Boolean
        If Not MemoryTestObj Is Nothing Then
            MemoryTestObj.Restored()
        End If
    End Function


    Private Function CommsEventHandler_ReadMemoryNext() As Boolean
        If Not SaveLoggerInfoObj Is Nothing Then
            SaveLoggerInfoObj.ReadMemoryNext()
        End If
    End Function

    Private Function CommsEventHandler_C4_FWSize() As Boolean
        If Not SaveLoggerInfoObj Is Nothing Then
            SaveLoggerInfoObj.ReadFWSize()
        End If
    End Function

    Private Function CommsEventHandler_C4_ReadInfoDone() As Boolean
        If Not SaveLoggerInfoObj Is Nothing Then
            SaveLoggerInfoObj.ReadInfoDone()
        End If
    End Function


    Private Function CommsEventHandler_GotLogPointers() As Boolean

        If Not LogsFormObj Is Nothing Then
            LogsFormObj.GotLogPointers()
        End If
    End Function

    Private Function CommsEventHandler_GotLogs() As Boolean

        If Not LogsFormObj Is Nothing Then
            LogsFormObj.GotLogs()
        End If
    End Function

    Private Function CommsEventHandler_C4_ReadNewBattery() As Boolean

        If Not Form1a.NewBatteryObj Is Nothing Then
            Form1a.NewBatteryObj.ReadNewBattery()
        End If
    End Function

    Private Function CommsEventHandler_C4_NewPulseInputValue() As Boolean
        ChannelsTab_C4_NewPulseInputValue()
    End Function

    ''' <summary>
    ''' Each tab-complete handler marks its tab available and refreshes the hourglass before filling
    ''' the tab, so the hourglass reflects the new state first.
    ''' </summary>
    Private Function CommsEventHandler_C4_AlarmsTabAll() As Boolean
        AlarmsTabRead = TabState.Available
        UpdateHourglass()
        C4_AlarmsTab_C4_ATabAll()
    End Function

    Private Function CommsEventHandler_C4_ChannelsTabAll() As Boolean
        ChannelsTabRead = TabState.Available
        UpdateHourglass()
        C4_ChannelsTab_C4_CTabAll()
    End Function

    Private Function CommsEventHandler_C4_GeneralTabAll() As Boolean
        GeneralTabRead = TabState.Available
        UpdateHourglass()
    End Function

    Private Function CommsEventHandler_C4_IndexTabAll() As Boolean
        IndexTabRead = TabState.Available
        UpdateHourglass()
        C4_IndexTab_C4_ITabAll()
    End Function

    Private Function CommsEventHandler_C4_IndexTabUpdate() As Boolean
        C4_IndexTab_C4_ITabUpdate()
    End Function

    ''' <summary>
    ''' Breaks comms only when the pressure-control tab fill returns True.
    ''' </summary>
    Private Function CommsEventHandler_C4_PressureTabAll() As Boolean
        PressureControlTabRead = TabState.Available
        UpdateHourglass()
        If C4_PressureControlTab_C4_PTabAll() Then
            Return True
        End If
    End Function

    Private Function CommsEventHandler_C4_StartStopControl() As Boolean
        C4_PressureControlTab_C4_StartStopControl()
    End Function

    Private Function CommsEventHandler_C4_RemoteCommsTabAll() As Boolean
        RemoteCommsTabRead = TabState.Available
        UpdateHourglass()

    End Function

    ''' <summary>
    ''' Hands the LGR parameters to the open C4 or N4 read-data object, stopping the timer and
    ''' breaking comms. If neither object exists, the handler falls through and returns False.
    ''' </summary>
    Private Function CommsEventHandler_LGRparams() As Boolean
        'following states piggy back on the arbitrary comms which enables the 'LGR' part of CP reading
        If Not Form1a.ReadData_C4_Obj Is Nothing Then
            InCommsTimer = False
            Form1a.ReadData_C4_Obj.LGRparams()
            Return True

        ElseIf Not Form1a.ReadData_N4_Obj Is Nothing Then
            InCommsTimer = False
            Form1a.ReadData_N4_Obj.LGRparams()
            Return True

        End If
    End Function

    Private Function CommsEventHandler_CPInfoAvailable() As Boolean
        If Not Form1a.EditCP_ParentObj Is Nothing Then
            Form1a.EditCP_ParentObj.InfoAvailable()
        End If
    End Function
    Private Function CommsEventHandler_C4_CPBlockTransferred() As Boolean
        If Not Form1a.EditCP_ParentObj Is Nothing Then
            Form1a.EditCP_ParentObj.BlockTransferred()
        End If
    End Function
    ''' <summary>
    ''' Breaks comms only when the pressure-control edit window is open to receive the completed
    ''' transfer.
    ''' </summary>
    Private Function CommsEventHandler_C4_CPTransferredAll() As Boolean
        If Not Form1a.EditCP_ParentObj Is Nothing Then
            InCommsTimer = False
            Form1a.EditCP_ParentObj.TransferredAll()
            Return True
        End If
    End Function

    Private Function CommsEventHandler_C4_RequestAllCP() As Boolean
        ' On a Regulo unit with bit &H80 of byte &H103 set, a different set of ReadCP flags is
        ' used from the standard protocol.
        If CurrentFeatures_C4.IsRegulo AndAlso (C4_Memory(&H103) And &H80) > 0 Then 'MS Prtcl
            ReadCP(True, False, False, True)
        Else 'standard protocol
            ReadCP(True, True, True, False)
        End If
        ' LGRparams is queued after whatever ReadCP adds, so the read-data object is notified once
        ' the CP requests have been placed.
        CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.LGRparams, 0)
    End Function
    Private Function CommsEventHandler_C4_APBlockTransferred() As Boolean
        If Not Form1a.AlarmProfilesObj Is Nothing Then
            Form1a.AlarmProfilesObj.BlockTransferred()
        End If
    End Function

    ''' <summary>
    ''' As with the CP transfer, comms break only when the alarm-profiles object is present.
    ''' </summary>
    Private Function CommsEventHandler_C4_APTransferredAll() As Boolean
        If Not Form1a.AlarmProfilesObj Is Nothing Then
            InCommsTimer = False
            Form1a.AlarmProfilesObj.TransferredAll()
            Return True
        End If
    End Function

    Private Function CommsEventHandler_C4_FeaturesKnown() As Boolean
        FeaturesToolStripMenuItem.Enabled = True 'feature complete
    End Function

    Private Function CommsEventHandler_C4_EnableFillParams() As Boolean
        ' commandrowcolindex read complete - enable fill parameters
        C4_RemoteCommsTab_C4_EnableFillParams()
    End Function

    ''' <summary>
    ''' The SignalStrength variable is reused as a scratch byte for several unrelated
    ''' hardware-configuration bytes. Every menu enabled here depends on full hardware options,
    ''' except the hardware-build item, which is enabled in every case.
    ''' </summary>
    Private Function CommsEventHandler_C4_HWCFGRead() As Boolean
        Dim SignalStrength As Byte
        If CurrentFeatures_C4.FullHardwareOptions Then
            ' view last nonregistered tools - gsm register index must be valid (0-31 or 64-or higher
            ' and last non-reg records must be enabled
            SignalStrength = C4_Memory(HWCFG + 13)
            ' The byte at offset 13 passes when it is below &H20 or above &H3F: for example, 5 and
            ' 64 pass, while 40 fails.
            ViewLastNonRegToolStripMenuItem.Enabled = CurrentFeatures_C4.LastGSMNonRegister And (SignalStrength < &H20 Or SignalStrength > &H3F)

            If (C4_Memory(HWCFG + 24) And &H20) > 0 Then 'Batterylevel units = volts
                NewBatteryToolStripMenuItem.Enabled = True
                NewBatteryButton.Enabled = True
            End If

            SignalStrength = C4_Memory(HWCFG + 25) 'enable temperature histogram
            ' The temperature histogram is enabled for byte values 1 to 254. Values 0 and 255
            ' leave it disabled.
            If SignalStrength > 0 And SignalStrength < 255 Then TempHistToolStripMenuItem.Enabled = True

            SignalStrength = C4_Memory(HWCFG + 22) 'enable orientation for all accelerometer options
            If SignalStrength = 32 Or SignalStrength = 33 Then
                OrientationToolStripMenuItem.Enabled = True
            End If

            SignalStrength = C4_Memory(HWCFG + 89)
            ' At offset 89, values 4 and 5 enable the Cello/Regulo menu and 13 enables the
            ' water-sampling valve menu. Any other value enables neither.
            Select Case SignalStrength
                Case 4, 5
                    CelloReguloToolStripMenuItem.Enabled = True
                Case 13
                    WaterSamplingValveToolStripMenuItem.Enabled = True
            End Select

            C4_RemoteCommsTab_C4_HWCFGRead()

        End If
        HardwareBuildToolStripMenuItem.Enabled = True
    End Function

    Private Function CommsEventHandler_C4_HWMAPRead() As Boolean
        C4_HWMAPRead = True
    End Function

    Private Function CommsEventHandler_C4_CommsSetupRead() As Boolean
        C4_GeneralTab_C4_CommsSetupRead()
    End Function
    Private Function CommsEventHandler_C4_ReadAPNsAndWITS() As Boolean
        C4_RemoteCommsTab_C4_APNsAndWITS()
    End Function
    Private Function CommsEventHandler_C4_ProfileAlarmValues() As Boolean
        If Not Form1a.AlarmSettingsObj Is Nothing Then
            Form1a.AlarmSettingsObj.ProfileAlarmValues()
        End If
    End Function

    Private Function CommsEventHandler_C4_MFTRMemoryRead() As Boolean
        If Not ViewLastNonRegObj Is Nothing Then
            ViewLastNonRegObj.SignalInfoReceived()
        End If
    End Function

    Private Function CommsEventHandler_FinishedComms() As Boolean
        CurrentCommsState = CommsState.FinishComms
    End Function

    ''' <summary>
    ''' The edit is read first. If the logger is logging, the user is told, and comms break without
    ''' saving.
    ''' </summary>
    Private Function CommsEventHandler_C4_HWEdit() As Boolean
        If Not HardwareBuildC4Obj Is Nothing Then
            HardwareBuildC4Obj.ReadHWEdit()
            If Logging Then
                InCommsTimer = False
                MsgBox("Cannot save changes to hardware build while logging.", MsgBoxStyle.Information)
                Return True
            End If
        End If
    End Function

    Private Function CommsEventHandler_C4_TempHistRead() As Boolean
        If Not TempHistObj Is Nothing Then
            TempHistObj.TempHistRead()
        End If
    End Function

    Private Function CommsEventHandler_C4_AccelRead() As Boolean
        If Not Form1a.OrientationObj Is Nothing Then
            Form1a.OrientationObj.AccelRead()
        End If
    End Function

    Private Function CommsEventHandler_C4_MagnetRead() As Boolean
        ' AndAlso ensures Process is called only when the object exists. Comms break only if
        ' Process returns True.
        If Not Form1a.MagSenseObj Is Nothing AndAlso Form1a.MagSenseObj.Process() Then Return True
    End Function

    Private Function CommsEventHandler_C4_CheckConfigRead() As Boolean
        If Not CheckConfigObj Is Nothing Then
            CheckConfigObj.Process()
        End If
    End Function

    Private Function CommsEventHandler_C4_StartTransient() As Boolean
        C4_ChannelsTab_C4_StartTransient()
    End Function

    Private Function CommsEventHandler_C4_Update02EA() As Boolean
        C4_RemoteCommsTab_C4_M02EA()
    End Function

    Private Function CommsEventHandler_C4_ClockedOutputs() As Boolean
        C4_ClockedOutputTab_C4_ClockedOutputs()
    End Function

    Private Function CommsEventHandler_C4_LicenceKey() As Boolean
        If Not Form1a.LicenceKeyObj Is Nothing Then
            Form1a.LicenceKeyObj.ShowResult()
        End If
    End Function

    Private Function CommsEventHandler_C4_WrittenLGRFileBlock() As Boolean
        If Not Form1a.LoadNWLFileObj Is Nothing Then
            Form1a.LoadNWLFileObj.WrittenLGRFileBlock()
        End If
    End Function

    Private Function CommsEventHandler_C4_FinishedLGRFile() As Boolean
        If Not Form1a.LoadNWLFileObj Is Nothing Then
            Form1a.LoadNWLFileObj.FinishedLGRFile()
        End If
    End Function

    Private Function CommsEventHandler_C4_MCNTFLG() As Boolean
        C4_PressureControlTab_C4_MCNTFLG()
    End Function

    Private Function CommsEventHandler_C4_MPREQ() As Boolean
        C4_PressureControlTab_C4_MPREQ()
    End Function

    Private Function CommsEventHandler_C4_MPCIND() As Boolean
        C4_PressureControlTab_C4_MPCIND()
    End Function


    ''' <summary>
    ''' Logging comes from bit 0 of byte &amp;H60 and is set before the tab handlers run, so they
    ''' see the current state.
    ''' </summary>
    Private Function CommsEventHandler_C4_M0040() As Boolean
        Logging = (C4_Memory(&H60) And 1) <> 0
        C4_GeneralTab_C4_M0040()
        C4_ChannelsTab_C4_M0040()
        C4_IndexTab_C4_M0040()
        C4_RemoteCommsTab_C4_M0040()
        C4_AlarmsTab_C4_M0040()
    End Function

    Private Function CommsEventHandler_C4_M0051() As Boolean
        C4_ChannelsTab_C4_M0051()
    End Function

    Private Function CommsEventHandler_C4_M0060() As Boolean
        Logging = (C4_Memory(&H60) And 1) <> 0
        C4_GeneralTab_C4_M0060()
        C4_ChannelsTab_C4_M0060()

        ' The magnetic-sensor menu requires the logger to be idle and the unit to be a Cello, a
        ' Regulo, or a Metrolog with a version from 211 up to 299. For example, a Metrolog at
        ' version 300 is excluded.
        MagneticSensorToolStripMenuItem.Enabled = Not Logging And
            (CurrentFeatures_C4.IsCello Or
            CurrentFeatures_C4.IsRegulo Or
            (CurrentFeatures_C4.IsMetrolog And CurrentFeatures_C4.Version >= 211 And
            CurrentFeatures_C4.Version < 300))

        CheckConfigurationToolStripMenuItem.Enabled = True 'requires unit type
    End Function

    Private Function CommsEventHandler_C4_M00A2() As Boolean
        ChannelsTab_C4_M00A2()
        C4_PressureControlTab_C4_M00A2()
    End Function

    Private Function CommsEventHandler_C4_M00FB() As Boolean
        C4_GeneralTab_C4_M00FB()
    End Function
    Private Function CommsEventHandler_C4_M00FC() As Boolean
        C4_ChannelsTab_C4_M00FC()
    End Function

    Private Function CommsEventHandler_C4_M0103() As Boolean
        If Not Form1a.WaterSamplingValveObj Is Nothing Then
            Form1a.WaterSamplingValveObj.Process()
        End If
    End Function

    Private Function CommsEventHandler_C4_M0180() As Boolean
        C4_ChannelsTab_C4_M0180()
        ' Without extended memory, byte &H1D1 is forced to zero before the size is computed and
        ' before the general tab reads it.
        If CurrentFeatures_C4.ExtendedMemory = False Then 'and have read only 32Kbytes of memory config
            'only want to read 32Kbytes now

            C4_Memory(&H1D1) = 0 ' ensure only 32k
        End If

        ' A zero byte gives 32; any other value is multiplied by 64. For example, 4 gives 256, and
        ' the maximum 255 gives 16320, which fits in a Short.
        CurrentFeatures_C4.MemorySize = CType(IIf(C4_Memory(&H1D1) = 0, 32, C4_Memory(&H1D1) * 64), Short)

        C4_GeneralTab_C4_M0180()
        MemoryTestToolStripMenuItem.Enabled = True ' max memory defined
    End Function

    Private Function CommsEventHandler_C4_M0190() As Boolean
        C4_ChannelsTab_C4_M0190()
        ' Header scanning is offered only when the unit supports partial data reads.
        ScanHeadersToolStripMenuItem.Enabled = CurrentFeatures_C4.PartialDataRead
    End Function

    Private Function CommsEventHandler_C4_M0200() As Boolean
        C4_RemoteCommsTab_C4_M0200()
        C4_AlarmsTab_C4_M0200()
    End Function

    Private Function CommsEventHandler_C4_M0230() As Boolean
        C4_IndexTab_C4_M0230()
    End Function
    Private Function CommsEventHandler_C4_M0250() As Boolean
        C4_AlarmsTab_C4_M0250()
    End Function

    ''' <summary>
    ''' When the remote-comms part returns True, comms break and the alarm texts are not processed.
    ''' </summary>
    Private Function CommsEventHandler_C4_M0290() As Boolean
        'piggy back last pond level data on to alarm texts
        If C4_RemoteCommsTab_C4_M0290() Then Return True
        C4_AlarmsTab_C4_M0290()
    End Function

    ''' <summary>
    ''' The &amp;H2BB block feeds four tabs in turn: general, alarms, remote comms and WiFi/NFC.
    ''' </summary>
    Private Function CommsEventHandler_C4_M02BB() As Boolean
        C4_GeneralTab_C4_M02BB()
        C4_AlarmsTab_C4_M02BB()
        C4_RemoteCommsTab_C4_M02BB()
        C4_WiFiNFCTab_C4_M02BB()
    End Function
    Private Function CommsEventHandler_C4_M0300() As Boolean
        C4_RemoteCommsTab_C4_M0300()
    End Function

    Private Function CommsEventHandler_C4_M0370() As Boolean
        C4_RemoteCommsTab_C4_M0370()
    End Function

    Private Function CommsEventHandler_C4_M03C0() As Boolean
        C4_RemoteCommsTab_C4_M03C0()
    End Function

    Private Function CommsEventHandler_C4_M0430() As Boolean
        C4_RemoteCommsTab_C4_M0430()
    End Function
    Private Function CommsEventHandler_C4_M0460() As Boolean
        C4_RemoteCommsTab_C4_M0460()
    End Function

    Private Function CommsEventHandler_C4_M0477() As Boolean
        C4_RemoteCommsTab_C4_M0477()
    End Function

    Private Function CommsEventHandler_C4_M0850() As Boolean
        C4_RemoteCommsTab_C4_M0850()
    End Function

    Private Function CommsEventHandler_C4_M0980() As Boolean
        C4_AlarmsTab_C4_M0980()
    End Function

    ''' <summary>
    ''' The WiFi/NFC tab is marked available when the &amp;H0AD2 data arrives, before it is filled.
    ''' </summary>
    Private Function CommsEventHandler_C4_M0AD2() As Boolean
        WiFiNFCTabRead = TabState.Available
        UpdateHourglass()
        C4_WiFiNFCTab_C4_M0AD2()
    End Function

    Private Function CommsEventHandler_C4_M0B13() As Boolean
        C4_IndexTab_C4_M0B13()
    End Function

    Private Function CommsEventHandler_C4_M0B38() As Boolean
        C4_ChannelsTab_C4_M0B38()
    End Function
    Private Function CommsEventHandler_C4_M0AE5() As Boolean
        C4_PowerTab_C4_M0AE5()
    End Function

    Private Function CommsEventHandler_C4_M2010() As Boolean

        C4_RemoteCommsTab_C4_M2010()
    End Function

    Private Function CommsEventHandler_C4_M23B2() As Boolean
        C4_ChannelsTab_C4_M23B2()
    End Function

    Private Function CommsEventHandler_C4_M4000() As Boolean
        C4_GeneralTab_C4_M4000()
    End Function

    ''' <summary>
    ''' The display tab is marked available and the hourglass refreshed before the &amp;HFD00 data
    ''' is shown.
    ''' </summary>
    Private Function CommsEventHandler_C4_MFD00() As Boolean
        DisplayTabRead = TabState.Available
        UpdateHourglass()
        C4_DisplayTab_C4_MFD00()

    End Function
    Private Function CommsEventHandler_C4_MFDD0() As Boolean
        C4_IndexTab_C4_MFDD0()
    End Function

    ''' <summary>
    ''' Each CriticalBegin handler sets one bit of CriticalComms, from &amp;H1 for section 1 to
    ''' &amp;H400 for section 11. Sections are therefore tracked independently, and a repeated begin
    ''' leaves the mask unchanged.
    ''' </summary>
    Private Function CommsEventHandler_CriticalBegin1() As Boolean
        CriticalComms = CriticalComms Or &H1
    End Function

    Private Function CommsEventHandler_CriticalBegin2() As Boolean
        CriticalComms = CriticalComms Or &H2
    End Function

    Private Function CommsEventHandler_CriticalBegin3() As Boolean
        CriticalComms = CriticalComms Or &H4
    End Function

    Private Function CommsEventHandler_CriticalBegin4() As Boolean
        CriticalComms = CriticalComms Or &H8
    End Function

    Private Function CommsEventHandler_CriticalBegin5() As Boolean
        CriticalComms = CriticalComms Or &H10
    End Function

    Private Function CommsEventHandler_CriticalBegin6() As Boolean
        CriticalComms = CriticalComms Or &H20
    End Function

    Private Function CommsEventHandler_CriticalBegin7() As Boolean
        CriticalComms = CriticalComms Or &H40
    End Function

    Private Function CommsEventHandler_CriticalBegin8() As Boolean
        CriticalComms = CriticalComms Or &H80
    End Function

    Private Function CommsEventHandler_CriticalBegin9() As Boolean
        CriticalComms = CriticalComms Or &H100
    End Function

    Private Function CommsEventHandler_CriticalBegin10() As Boolean
        CriticalComms = CriticalComms Or &H200
    End Function

    Private Function CommsEventHandler_CriticalBegin11() As Boolean
        CriticalComms = CriticalComms Or &H400
    End Function

    ''' <summary>
    ''' Each CriticalEnd mask clears only its own bit within the low 16 bits. For example, End3 uses
    ''' And &amp;HFFFB, which removes &amp;H4 and leaves the other sections set.
    ''' </summary>
    Private Function CommsEventHandler_CriticalEnd1() As Boolean
        CriticalComms = CriticalComms And &HFFFE
    End Function

    Private Function CommsEventHandler_CriticalEnd2() As Boolean
        CriticalComms = CriticalComms And &HFFFD
    End Function

    Private Function CommsEventHandler_CriticalEnd3() As Boolean
        CriticalComms = CriticalComms And &HFFFB
    End Function

    Private Function CommsEventHandler_CriticalEnd4() As Boolean
        CriticalComms = CriticalComms And &HFFF7
    End Function

    Private Function CommsEventHandler_CriticalEnd5() As Boolean
        CriticalComms = CriticalComms And &HFFEF
    End Function

    Private Function CommsEventHandler_CriticalEnd6() As Boolean
        CriticalComms = CriticalComms And &HFFDF
    End Function

    Private Function CommsEventHandler_CriticalEnd7() As Boolean
        CriticalComms = CriticalComms And &HFFBF
    End Function

    Private Function CommsEventHandler_CriticalEnd8() As Boolean
        CriticalComms = CriticalComms And &HFF7F
    End Function

    Private Function CommsEventHandler_CriticalEnd9() As Boolean
        CriticalComms = CriticalComms And &HFEFF
    End Function

    Private Function CommsEventHandler_CriticalEnd10() As Boolean
        CriticalComms = CriticalComms And &HFDFF
    End Function

    Private Function CommsEventHandler_CriticalEnd11() As Boolean
        CriticalComms = CriticalComms And &HFBFF
    End Function

    ''' <summary>
    ''' For an N4 logger, the first packet marks the logger attached, updates the menus and sets the
    ''' table scan to Reading. The tabs are added later, when the scan tables have been read.
    ''' </summary>
    Private Function CommsEventHandler_N4_FirstPacket() As Boolean
        Comms.LoggerAttached = True
        UpdateMenus()

        TableScanRead = TabState.Reading : UpdateHourglass()

    End Function

    Private Function CommsEventHandler_N4_BaudRateChanged() As Boolean
        UpdateRateToolStripStatusLabel()
    End Function

    ''' <summary>
    ''' N4 logger tabs are created only after the scan tables have been read.
    ''' </summary>
    Private Function CommsEventHandler_N4_ScanTables_Read() As Boolean
        N4_AddLoggerTabs()
    End Function

End Class
