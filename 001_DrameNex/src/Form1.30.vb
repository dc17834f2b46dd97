' Applies option changes, drives the status-strip labels and tool menus, and builds or tears down
' the main window's tab pages for a logger using either the C4 or the N4 protocol. The options
' dialog pushes new settings into the clock labels, menu visibility, scaling and comms restart. On
' connect, C4_AddLoggerTabs or N4_AddLoggerTabs swap LocalTab for protocol tabs, and
' LoggerDetached reverses this through InitTabsForLocalComms. Tab contents are read lazily: each
' tab has a read state that ReadParametersForTab moves from NotRead to Reading, and
' UpdateHourglass shows the hourglass while any state is Reading. Tool dialogs run modally with
' FormInUse set, and the diagnostic windows toggle open and closed through their form fields.
Option Explicit On
Option Infer On
Partial Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter
    ''' <summary>
    ''' While the simulator runs, the port label stands for the simulator, so a click opens the
    ''' simulator settings through the menu item's own click handler; otherwise it opens the options
    ''' dialog focused on the comm port.
    ''' </summary>
    Private Sub PortToolStripStatusLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PortToolStripStatusLabel.Click
        If Simulator_C4.Simu_Running Then
            SimulatorSettingsToolStripMenuItem.PerformClick()
        Else
            OptionsDialogue(OptionsForm.FocusType.CommPort)
        End If
    End Sub
    ''' <summary>
    ''' Opens the options dialog with the chain ID control focused; any new chain ID is applied
    ''' inside OptionsDialogue.
    ''' </summary>
    Private Sub ChainIDToolStripStatusLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChainIDToolStripStatusLabel.Click
        OptionsDialogue(OptionsForm.FocusType.ChainID)
    End Sub
    ''' <summary>
    ''' Shows OptionsForm and, only on OK, applies its saved settings in turn: chain ID, display
    ''' scaling, reservoir full scale, clock labels, menus, edit colours, a comms restart and the
    ''' session folders. The DialogResult is cast to MsgBoxResult, which carries the numeric value
    ''' across, so OK (1) comes back as Ok (1) and Cancel (2) as Cancel.
    ''' </summary>
    Private Function OptionsDialogue(ByVal selectcontrol As OptionsForm.FocusType) As MsgBoxResult
        ' Captured before the dialog opens so a change of raw display mode can be detected after
        ' it closes.
        Dim old_rawdisplaymode As Boolean = Options.CurrentOptions.RawDisplayMode
        Dim result As DialogResult = New OptionsForm With {.SelectControl = selectcontrol}.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            ' With no logger attached the chain ID returns to the configured initial ID; while
            ' attached, the ID the session is using is left alone.
            If Not LoggerAttached Then
                C4_ChainID = C4_InitialChainID
                UpdateChainID()
            End If
            ' Scaling is redrawn for every channel (-1) only when the raw display mode actually
            ' changed and a logger is attached, since only then are live values on screen.
            If Options.CurrentOptions.RawDisplayMode <> old_rawdisplaymode And LoggerAttached Then ScalingChanged(-1, True)
            ' Keeps the reservoir full-scale combo box in step with the option, writing it only
            ' when the text differs.
            If Options.CurrentOptions.ReservoirFullScale <> ReservoirFullScaleComboBox.Text Then
                ReservoirFullScaleComboBox.Text = Options.CurrentOptions.ReservoirFullScale
            End If
            ClockSettingChanged()
            UpdateMenusOnOptions()
            If EditCP_ParentObj IsNot Nothing Then EditCP_ParentObj.UpdateColours()
            ' Comms are restarted with the new settings in place, for example after a change of
            ' port.
            Comms.StartComms(False)
            ' The session folders take the folders just saved in the options, so the next file
            ' dialogs open there.
            Options.SessionDataFileDir = Options.CurrentOptions.DataFileDir
            Options.SessionLoggerFileDir = Options.CurrentOptions.LoggerFileDir
            Options.SessionConfigFileDir = Options.CurrentOptions.ConfigFileDir
            Options.SessionFirmwareFileDir = Options.CurrentOptions.FirmwareFileDir
        End If
        Return CType(result, MsgBoxResult)
    End Function
    ''' <summary>
    ''' Rebuilds the clock caption from ClockSetting and, when a logger is attached, queues clock
    ''' reads so the display picks up the new setting. Examples: -100 gives "Local time:", -5 gives
    ''' "GMT–5:", 3 gives "GMT+3:" and 0 gives "GMT+0:".
    ''' </summary>
    Private Sub ClockSettingChanged()
        Dim clockstring As String
        If Options.CurrentOptions.ClockSetting = -100 Then 'Use Local
            clockstring = "Local time:"
        Else
            ' The sign is chosen here and the absolute value appended, so the number itself never
            ' carries a minus sign; the negative sign is an en dash rather than a hyphen.
            clockstring = "GMT" & If(Options.CurrentOptions.ClockSetting < 0, "–", "+") & CStr(Math.Abs(Options.CurrentOptions.ClockSetting)) & ":"
        End If
        ' Both the C4 and the N4 clock labels get the same caption, whichever protocol is in use.
        ClockLabel.Text = clockstring
        N4_ClockLabel.Text = clockstring
        If LoggerAttached Then
            Select Case CurrentProtocol
                Case LoggerProtocol.C4
                    C4_CQAddRead(&H4000, 8, EventHandlerTypes.CommsEvent.C4_M4000, 1)
                Case LoggerProtocol.N4
                    ' An N4 read is queued only once its table has been received; LoggerDetached
                    ' resets N4_Tables to all Nothing, so after a detach no clock read is queued
                    ' until the tables arrive again.
                    If N4_Tables(0) IsNot Nothing Then
                        N4_CQAddRead(0, 59, 7, EventHandlerTypes.CommsEvent.N4_MRT_Clock, 1)
                    End If
                    If N4_Tables(15) IsNot Nothing Then
                        N4_CQAddRead(15, 48, 7, EventHandlerTypes.CommsEvent.N4_EM_Clock, 1)
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides menu items from bits of the two option words. For example, OptionsList1 = 6
    ''' sets bits 4 and 2, so Develop and Diagnostics both show; OptionsList2 = 129 sets bits 128
    ''' and 1, showing the valves, tables, separator and hardware build items.
    ''' </summary>
    Private Sub UpdateMenusOnOptions()
        DevelopToolStripMenuItem.Visible = (Options.CurrentOptions.OptionsList1 And 4) > 0
        DiagnosticsToolStripMenuItem.Visible = (Options.CurrentOptions.OptionsList1 And 2) > 0
        ' The same bit 128 controls both the digital outputs/valves item and the show tables item,
        ' and bit 1 controls both the tools separator and the hardware build item.
        DigitalOutputsValvesToolStripMenuItem.Visible = (Options.CurrentOptions.OptionsList2 And 128) > 0
        ShowTablesToolStripMenuItem.Visible = (Options.CurrentOptions.OptionsList2 And 128) > 0
        ScanHeadersToolStripMenuItem.Visible = (Options.CurrentOptions.OptionsList2 And 4) > 0
        ShowQueueToolStripMenuItem.Visible = (Options.CurrentOptions.OptionsList2 And 8) > 0
        ToolsToolStripSeparator.Visible = (Options.CurrentOptions.OptionsList2 And 1) > 0
        HardwareBuildToolStripMenuItem.Visible = (Options.CurrentOptions.OptionsList2 And 1) > 0
    End Sub

    ''' <summary>
    ''' Refreshes the ticks just before the Develop menu drops down, so they match whether the
    ''' simulator runs and whether the control window exists.
    ''' </summary>
    Private Sub DevelopToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles DevelopToolStripMenuItem.DropDownOpening
        SimulatorRunToolStripMenuItem.Checked = Simulator_C4.Simu_Running
        SimulatorControlToolStripMenuItem.Checked = SimulatorControlObj IsNot Nothing
    End Sub

    ''' <summary>
    ''' Simu_Initialise runs on every toggle, both when the simulator is switched on and when it is
    ''' switched off. The port label is then updated and comms restarted so they run against the new
    ''' source.
    ''' </summary>
    Private Sub SimulatorRunToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimulatorRunToolStripMenuItem.Click
        Simulator_C4.Simu_Initialise()
        Simulator_C4.Simu_Running = Not Simulator_C4.Simu_Running
        UpdatePortName()
        Comms.StartComms(False)
    End Sub

    Private Sub SimulatorSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimulatorSettingsToolStripMenuItem.Click
        ' The settings form lives only for the dialog; Using disposes it once ShowDialog returns.
        Using fmsim As SimulatorSettingsForm = New SimulatorSettingsForm()
            fmsim.ShowDialog()
        End Using
    End Sub
    ''' <summary>
    ''' Works as a toggle: a non-Nothing SimulatorControlObj is what marks the window as open, and
    ''' the Develop menu's tick reads the same field.
    ''' </summary>
    Private Sub SimulatorControlToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimulatorControlToolStripMenuItem.Click
        If SimulatorControlObj Is Nothing Then
            SimulatorControlObj = New SimulatorControlForm
            SimulatorControlObj.Show()
        Else
            SimulatorControlObj.Close()
        End If
    End Sub
    ''' <summary>
    ''' Lets the user pick a logger info file, starting in the configured logger info folder, and
    ''' loads it only when the dialog returns OK.
    ''' </summary>
    Private Sub LoadLoggerInfoFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadLoggerInfoFileToolStripMenuItem.Click
        Dim openFileDlg As New OpenFileDialog()
        openFileDlg.Title = My.Application.Info.ProductName & " - Open Logger Info file"
        openFileDlg.Filter = "Logger Info files (*.txt)|*.txt|All files (*.*)|*.*"
        openFileDlg.InitialDirectory = Options.CurrentOptions.LoggerInfoFileDir
        openFileDlg.FileName = ""
        If openFileDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            LoadLoggerInfoFile(openFileDlg.FileName, True)
        End If
        openFileDlg = Nothing
    End Sub
    ''' <summary>
    ''' Shows an indicator as white on red when on, and as greyed system colours when off.
    ''' </summary>
    Friend Sub SetIndicatorLabel(ByVal lb As Label, ByVal turnedon As Boolean)
        If turnedon Then
            lb.ForeColor = Color.White
            lb.BackColor = Color.Red
        Else
            lb.ForeColor = SystemColors.ControlDark
            lb.BackColor = SystemColors.Control
        End If
        ' The hand cursor appears only while the simulator runs; otherwise the label shows the
        ' default pointer.
        lb.Cursor = CType(IIf(Simu_Running, Cursors.Hand, Cursors.Default), Cursor)
    End Sub

    ''' <summary>
    ''' Starts comms with True and hides the button, so it cannot be pressed again while comms are
    ''' running.
    ''' </summary>
    Private Sub CommunicateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommunicateButton.Click
        StartComms(True)
        CommunicateButton.Visible = False
    End Sub
    ''' <summary>
    ''' Queues a raw command whose last byte is the value held in C4_Memory at &amp;H200 with bit
    ''' &amp;H40 set (for example &amp;H05 becomes &amp;H45), and then queues the end of the comms
    ''' session. The request flag and waiting text set afterwards are used by OpenTerminalForm,
    ''' which appends this text to the terminal when the session ends.
    ''' </summary>
    Private Sub ContactWITSMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContactWITSMasterToolStripMenuItem.Click
        Dim cmd() As Byte = {&H4D, &H2, &H0, C4_Memory(&H200) Or &H40} 'Wait for incoming data
        CommsQueue_AddCommand(cmd, EventHandlerTypes.CommsEvent.None, 1)
        C4_QuitCommsSession(EventHandlerTypes.CommsEvent.FinishedComms, 1)
        RequestInterpretModemComms = True
        WhatWeAreWaitingFor = "Waiting to contact WITS Master..." & vbCrLf
    End Sub


    ''' <summary>
    ''' Passes a scaling change for one channel, or for all channels with -1, to each tab that needs
    ''' it. For C4 the notepad units are refreshed first, and each tab is updated only if it is
    ''' currently in MainTabControl's pages; for N4 a -1 call updates no tab.
    ''' </summary>
    Friend Sub ScalingChanged(ByVal thischannel As Short, ByVal updatepressuresettings As Boolean)
        Select Case CurrentProtocol
            Case LoggerProtocol.C4
                UpdateNotepadScaling_Format_Units(thischannel)
                If MainTabControl.TabPages.IndexOf(C4_ChannelsTab) >= 0 Then ScalingChanged_C4_ChannelsTab(thischannel)
                If MainTabControl.TabPages.IndexOf(C4_RemoteCommsTab) >= 0 Then ScalingChanged_C4_RemoteCommsTab(thischannel)
                If MainTabControl.TabPages.IndexOf(C4_AlarmsTab) >= 0 Then ScalingChanged_C4_AlarmsTab(thischannel)
                If MainTabControl.TabPages.IndexOf(C4_PressureControlTab) >= 0 Then ScalingChanged_C4_PresConTab(thischannel, updatepressuresettings)
                If MainTabControl.TabPages.IndexOf(C4_IndexTab) >= 0 Then ScalingChanged_C4_IndexTab(thischannel)
            Case LoggerProtocol.N4
                If thischannel <> -1 Then  'if -1 must be restarting live data comms in which case don't need to remove
                    If MainTabControl.TabPages.IndexOf(N4_ChannelsTab) >= 0 Then ScalingChanged_N4_ChannelsTab(thischannel)
                    If MainTabControl.TabPages.IndexOf(N4_PressureControlTab) >= 0 Then ScalingChanged_N4_PresConTab(thischannel, updatepressuresettings)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Returns the window to its unconnected state. LoggerAttached is cleared first because
    ''' UpdateStatusStrip, UpdateMenus and InitTabsForLocalComms all depend on it. The comms and
    ''' event queues are then emptied and the per-session C4 and N4 flags, notepad and password
    ''' state are reset, so the next connection starts fresh.
    ''' </summary>
    Friend Sub LoggerDetached()
        LoggerAttached = False
        NewConnectedMode = ConnectedMode.Ready
        UpdateStatusStrip()
        UpdateMenus()
        InitTabsForLocalComms()
        Text = My.Application.Info.ProductName
        CommsQueue_Clear()
        EventQueue_Clear()
        C4_LoggerNotepad.Clear()
        C4_LastReadNotepadLine = 0
        C4_MemoryBank = 128     'initially, don't know what bank is, so if say M5025 read will read bank 1, then have to keep reading bank 1 until bank switch (MM258) is read
        ' Setting this back to zero lets TryDisconnect act again, since it does nothing while
        ' CriticalComms is nonzero.
        CriticalComms = 0
        C4_PasswordEnabled = False
        PasswordPanel.Visible = False
        C4_WaitingForPassword = False
        EditingIndexValues = False
        C4_HWMAPRead = False
        C4_LoggerClockRead = False
        ' Makes an array of 84 table slots (indexes 0 to 83), each Nothing, so every "table
        ' received" check fails until the tables are read again.
        N4_Tables = New Byte(83)() {}
        N4_LoggerClockRead = False
        N4_EMClockRead = False
        SensorToolkitToolStripMenuItem.Visible = False
        SensorToolkitButton.Visible = False
    End Sub
    ''' <summary>
    ''' Sets menu state from the protocol, the feature flags and LoggerAttached. iscfg and isn4c
    ''' cannot both be True, since they test the same CurrentProtocol value.
    ''' </summary>
    Private Sub UpdateMenus()
        Dim iscfg As Boolean = (CurrentProtocol = LoggerProtocol.C4)
        Dim isn4c As Boolean = (CurrentProtocol = LoggerProtocol.N4)
        ConfigureToolStripMenuItem.Enabled = LoggerAttached
        ConfigureEditToolStripMenuItem.Visible = iscfg AndAlso (Options.CurrentOptions.OptionsList2 And 2048) > 0
        LoadNWLFileToolStripMenuItem.Visible = False
        SaveCFGFileToolStripMenuItem.Visible = False
        LoadConfigFileToolStripMenuItem.Enabled = iscfg
        ' The caption names the file type for the protocol, but the item is enabled only for C4,
        ' so an N4 session shows "Load N4C File" disabled.
        LoadConfigFileToolStripMenuItem.Text = "Load " & CStr(IIf(iscfg, "CFG", "N4C")) & " File"
        ResetToolStripMenuItem.Visible = isn4c
        ConfigureToolStripSeparator.Visible = iscfg
        CelloReguloToolStripMenuItem.Visible = iscfg
        ' Each of these needs an attached C4 logger with the matching feature; with an N4 logger
        ' or none they stay disabled.
        ModemToolStripMenuItem.Enabled = LoggerAttached And (iscfg AndAlso (CurrentFeatures_C4.GSMModem))
        ViewLogsToolStripMenuItem.Enabled = LoggerAttached And (iscfg AndAlso (CurrentFeatures_C4.GSMModem Or CurrentFeatures_C4.SystemLog))
        ChangePasswordToolStripMenuItem.Enabled = LoggerAttached And (iscfg AndAlso (CurrentFeatures_C4.Password))
        LicenceKeyToolStripMenuItem.Enabled = LoggerAttached And (iscfg AndAlso (CurrentFeatures_C4.LicenceKey))
        DisconnectToolStripMenuItem.Enabled = LoggerAttached

        ' This one also requires that the logger lacks FullHardwareOptions.
        ViewLastNonRegToolStripMenuItem.Enabled = LoggerAttached And (iscfg AndAlso (CurrentFeatures_C4.LastGSMNonRegister And Not CurrentFeatures_C4.FullHardwareOptions))
        SimulatorRunToolStripMenuItem.Enabled = Not LoggerAttached
        SimulatorSettingsToolStripMenuItem.Enabled = Not LoggerAttached
        LoadLoggerInfoFileToolStripMenuItem.Enabled = Not LoggerAttached
        ' Only the disconnected case is handled here; while attached, the status text and these
        ' items are left as they are.
        If LoggerAttached Then
        Else 'Not logger attached
            ConnectedToolStripStatusLabel.Text = "Disconnected"
            ReadDataToolStripMenuItem.Enabled = False 'Specify .Enabled = True when using this Menu Item
            ConfigureEditToolStripMenuItem.Enabled = False
            ResetToolStripMenuItem.Enabled = False
            SaveCFGFileToolStripMenuItem.Enabled = False
            FeaturesToolStripMenuItem.Enabled = False
            NotepadToolStripMenuItem.Enabled = False
            CheckConfigurationToolStripMenuItem.Enabled = False
            ScanHeadersToolStripMenuItem.Enabled = False
            MemoryTestToolStripMenuItem.Enabled = False
            MagneticSensorToolStripMenuItem.Enabled = False
            SaveLoggerInfoToolStripMenuItem.Enabled = False       'Enabled in ProcessLoggerResponse() UpdateView()
            ViewAlarmsRxToolStripMenuItem.Enabled = False
            SendLatestDataToolStripMenuItem.Enabled = False
            SendBurstOfDataUpdatesToolStripMenuItem.Enabled = False
            ListenForMessagesToolStripMenuItem.Enabled = False
            ContactWITSMasterToolStripMenuItem.Enabled = False
            NewBatteryToolStripMenuItem.Enabled = False
            NewBatteryButton.Enabled = False
            CelloReguloToolStripMenuItem.Enabled = False
            HardwareBuildToolStripMenuItem.Enabled = False
            TempHistToolStripMenuItem.Enabled = False
            OrientationToolStripMenuItem.Enabled = False
            WaterSamplingValveToolStripMenuItem.Enabled = False
            DigitalOutputsValvesToolStripMenuItem.Enabled = False
            ShowTablesToolStripMenuItem.Enabled = False 'Enabled in C4_Tables_HR() or C4_Tables_MUX code
            FirmwareUpdateToolStripMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Puts the tab control back to the unconnected layout. All twelve tab read states are reset to
    ''' NotRead so that ReadParametersForTab reads again on the next connection, and every C4 and N4
    ''' tab is removed. The control is hidden while its pages change.
    ''' </summary>
    Private Sub InitTabsForLocalComms()
        MainTabControl.Visible = False
        GeneralTabRead = TabState.NotRead
        ChannelsTabRead = TabState.NotRead
        AlarmsTabRead = TabState.NotRead
        DigitalAlarmsTabRead = TabState.NotRead
        RemoteCommsTabRead = TabState.NotRead
        IndexTabRead = TabState.NotRead
        PowerTabRead = TabState.NotRead
        ClockedOutputsTabRead = TabState.NotRead
        PressureControlTabRead = TabState.NotRead
        WiFiNFCTabRead = TabState.NotRead
        DisplayTabRead = TabState.NotRead
        TableScanRead = TabState.NotRead

        ' Called after the resets, so the hourglass goes away because no state is left Reading.
        UpdateHourglass()

        With MainTabControl.TabPages
            .Remove(C4_GeneralTab)
            .Remove(C4_ChannelsTab)
            .Remove(C4_AlarmsTab)
            .Remove(C4_IndexTab)
            .Remove(C4_RemoteCommsTab)
            .Remove(C4_PowerTab)
            .Remove(C4_ClockedsOutputTab)
            .Remove(C4_PressureControlTab)
            .Remove(C4_WiFiNFCTab)
            .Remove(C4_DisplayTab)
            .Remove(N4_GeneralTab)
            .Remove(N4_ChannelsTab)
            .Remove(N4_DigitalAlarmsTab)
            .Remove(N4_RemoteCommsTab)
            .Remove(N4_PowerTab)
            .Remove(N4_ClockedOutputsTab)
            .Remove(N4_PressureControlTab)
            .Remove(N4_DisplayTab)

            ' LocalTab is added only if it is missing, so repeated detaches never add it twice.
            If .IndexOf(LocalTab) < 0 Then .Add(LocalTab)
        End With
        MainTabControl.Visible = True
        ' The tab control takes focus only when KeepFocusOnQuit is set.
        If KeepFocusOnQuit Then MainTabControl.Focus()
        IndicateNotepadUnchanged()
    End Sub

    ''' <summary>
    ''' Builds the C4 tab set. The general tab goes in first and is marked Reading, which shows the
    ''' hourglass. The other tabs are added only when the feature data is valid, each gated by its
    ''' feature flag, and each is cleared before it is shown so no values remain from an earlier
    ''' logger.
    ''' </summary>
    Private Sub C4_AddLoggerTabs()
        With MainTabControl.TabPages
            MainTabControl.Visible = False
            ' Only the general tab is marked Reading here; the other tabs stay NotRead until
            ' ReadParametersForTab reaches them.
            GeneralTabRead = TabState.Reading
            UpdateHourglass()
            Clear_C4_GeneralTab()
            .Add(C4_GeneralTab)
            MainTabControl.SelectedTab = C4_GeneralTab ' Mono does not show a page that replaces a removed selected one
            .Remove(LocalTab)
            MainTabControl.Visible = True
            MainTabControl.Focus()
            ' If the features are not valid, the C4 session shows the general tab alone.
            If CurrentFeatures_C4.IsValid Then
                Clear_C4_ChannelsTab()
                .Add(C4_ChannelsTab)
                If CurrentFeatures_C4.BasicAlarms Then
                    Clear_C4_AlarmsTab()
                    .Add(C4_AlarmsTab)
                End If
                If CurrentFeatures_C4.IndexRegisters Then
                    Clear_C4_IndexTab()
                    .Add(C4_IndexTab)
                End If
                ' The remote comms tab depends on the same BasicAlarms flag as the alarms tab, so
                ' the two always appear together.
                If CurrentFeatures_C4.BasicAlarms Then
                    Clear_C4_RemoteCommsTab()
                    .Add(C4_RemoteCommsTab)
                End If
                If CurrentFeatures_C4.FullHardwareOptions Then
                    Clear_C4_PowerTab()
                    .Add(C4_PowerTab)
                End If
                If CurrentFeatures_C4.ClockedOutput1 Then
                    Clear_C4_ClockedOutputTab()
                    .Add(C4_ClockedsOutputTab)
                End If
                If CurrentFeatures_C4.PressureControl Then
                    Clear_C4_PressureControlTab()
                    .Add(C4_PressureControlTab)
                End If
                If CurrentFeatures_C4.FullHardwareOptions Then
                    Clear_C4_WiFiNFCTab()
                    .Add(C4_WiFiNFCTab)
                End If
                If CurrentFeatures_C4.Display Then
                    Clear_C4_DisplayTab()
                End If
            End If
        End With
    End Sub


    ''' <summary>
    ''' Builds the N4 tab set and can be called again as more tables arrive. The first call, when
    ''' the general tab is not yet present, clears every N4 tab and adds general, remote comms and
    ''' power. Every call then adds tabs for the tables received so far.
    ''' </summary>
    Private Sub N4_AddLoggerTabs()
        With MainTabControl.TabPages
            If .IndexOf(N4_GeneralTab) < 0 Then
                MainTabControl.Visible = False
                Clear_N4_GeneralTab()
                Clear_N4_ChannelsTab()
                Clear_N4_DigitalAlarmsTab()
                Clear_N4_RemoteCommsTab()
                Clear_N4_PowerTab()
                Clear_N4_ClockedOutputsTab()
                Clear_N4_PressureControlTab()
                Clear_N4_DisplayTab()
                .Add(N4_GeneralTab)
                MainTabControl.SelectedTab = N4_GeneralTab ' Mono does not show a page that replaces a removed selected one
                .Remove(LocalTab)

                .Add(N4_RemoteCommsTab)
                .Add(N4_PowerTab)

                MainTabControl.Visible = True
                MainTabControl.Focus()
            End If
            ' Only table slots 0 to 16 are inspected, and byte 3 of each table chooses which tab
            ' it brings in.
            For i As Int32 = 0 To 16
                If N4_Tables(i) IsNot Nothing Then
                    Select Case N4_Tables(i)(3)   'Add more tabs as more tables received.
                        ' Tables whose byte 3 is 17 or 66 bring in no tab.
                        Case 17, 66
                            Continue For
                        Case 1, 2, 3, 10
                            ' Inserting at the remote comms position keeps channels ahead of it.
                            ' For example, with General at 0 and RemoteComms at 1, the channels
                            ' tab goes to 1 and RemoteComms moves to 2. The IndexOf check stops
                            ' types 1, 2, 3 and 10 from adding the tab more than once.
                            If .IndexOf(N4_ChannelsTab) < 0 Then .Insert(.IndexOf(N4_RemoteCommsTab), N4_ChannelsTab)
                        Case 25
                            ' Also inserted ahead of remote comms; for example, with General,
                            ' Channels and RemoteComms at 0 to 2, the digital alarms tab takes
                            ' index 2.
                            If .IndexOf(N4_DigitalAlarmsTab) < 0 Then .Insert(.IndexOf(N4_RemoteCommsTab), N4_DigitalAlarmsTab)
                        Case 65
                            ' Unlike the two above, the pressure control tab is appended at the
                            ' end of the pages.
                            If .IndexOf(N4_PressureControlTab) < 0 Then .Add(N4_PressureControlTab) 'Bring pressure control tab here when the table is received
                    End Select
                End If
            Next
        End With
    End Sub


    ''' <summary>
    ''' Toggles the comms monitor window. The window is titled with the current port text, which
    ''' UpdatePortName keeps in step, and Activate returns focus to the main window after Show.
    ''' </summary>
    Private Sub ShowCommsStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowCommsToolStripMenuItem.Click
        If ShowCommsObj Is Nothing Then
            ShowCommsObj = New ShowCommsForm
            ShowCommsObj.SetTitle(PortToolStripStatusLabel.Text)
            ShowCommsObj.Show()
            Activate()
        Else
            ShowCommsObj.Close()
        End If
    End Sub

    ''' <summary>
    ''' Toggles the queue window the same way; while ShowQueueObj is not Nothing the window counts
    ''' as open.
    ''' </summary>
    Private Sub ShowQueuesStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowQueueToolStripMenuItem.Click
        If ShowQueueObj Is Nothing Then
            ShowQueueObj = New ShowQueueForm()
            ShowQueueObj.Show()
            Activate()
        Else
            ShowQueueObj.Close()
        End If
    End Sub

    Private Sub DiagnosticsToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles DiagnosticsToolStripMenuItem.DropDownOpening
        ' Show Comms and Show Queue are toggles; their ticks follow whether the window is open.
        ShowCommsToolStripMenuItem.Checked = ShowCommsObj IsNot Nothing
        ShowQueueToolStripMenuItem.Checked = ShowQueueObj IsNot Nothing
    End Sub

    ''' <summary>
    ''' Modal tool dialog pattern, repeated below: the form field is set so other code can reach the
    ''' open dialog, FormInUse is True for as long as ShowDialog blocks, and both are cleared
    ''' afterwards.
    ''' </summary>
    Private Sub SaveLoggerInfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveLoggerInfoToolStripMenuItem.Click
        SaveLoggerInfoObj = New SaveLoggerInfoForm
        FormInUse = True
        SaveLoggerInfoObj.ShowDialog()
        SaveLoggerInfoObj = Nothing
        FormInUse = False
    End Sub

    Private Sub MemoryTestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MemoryTestToolStripMenuItem.Click
        MemoryTestObj = New MemoryTestForm
        FormInUse = True
        MemoryTestObj.ShowDialog()
        MemoryTestObj = Nothing
        FormInUse = False
    End Sub

    Private Sub MagneticSensorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MagneticSensorToolStripMenuItem.Click
        ' While FormInUse is set the keep-awake polls the sensor through MagSenseObj.
        MagSenseObj = New MagSenseForm
        FormInUse = True
        MagSenseObj.ShowDialog()
        MagSenseObj = Nothing
        FormInUse = False
    End Sub

    Private Sub OrientationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrientationToolStripMenuItem.Click
        OrientationObj = New OrientationForm
        FormInUse = True
        OrientationObj.ShowDialog()
        OrientationObj = Nothing
        FormInUse = False
    End Sub

    Private Sub TempHistToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TempHistToolStripMenuItem.Click
        TempHistObj = New TempHistForm
        FormInUse = True
        TempHistObj.ShowDialog()
        TempHistObj = Nothing
        FormInUse = False
    End Sub

    Private Sub WaterSamplingValveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WaterSamplingValveToolStripMenuItem.Click
        WaterSamplingValveObj = New WaterSamplingValveForm
        FormInUse = True
        WaterSamplingValveObj.ShowDialog()
        WaterSamplingValveObj = Nothing
        FormInUse = False
    End Sub

    Private Sub DigitalOutputsValvesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DigitalOutputsValvesToolStripMenuItem.Click
        DigitalOutputsValves_N4_Obj = New DigitalOutputsValvesForm_N4
        FormInUse = True
        DigitalOutputsValves_N4_Obj.ShowDialog()
        DigitalOutputsValves_N4_Obj = Nothing
        FormInUse = False
    End Sub

    Private Sub ShowTablesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowTablesToolStripMenuItem.Click
        ' Shows the N4 tables read by the table scan.
        Dim dlg As New ShowTablesForm_N4
        FormInUse = True
        dlg.ShowDialog()
        dlg = Nothing
        FormInUse = False
    End Sub

    ''' <summary>
    ''' Channel -1 tells the form it is editing the whole notepad rather than one channel.
    ''' </summary>
    Private Sub NotepadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotepadToolStripMenuItem.Click
        ' Edits a copy of the logger notepad. Accepted changes go to the displayed notepad and are
        ' written to the logger with Save changes, like any other notepad edit.
        Dim notepadform As New EditNotepadForm
        notepadform.Channel = -1
        C4_LoggerNotepad.CopyTo(notepadform.ENF_Notepad)
        FormInUse = True
        If notepadform.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Two notepad lines are shown again and scaling is redrawn for all channels, since the
            ' C4 path of ScalingChanged refreshes the notepad scaling, format and units.
            notepadform.ENF_Notepad.CopyTo(C4_LoggerNotepad)
            DisplayNotepadLine(1)
            DisplayNotepadLine(2)
            ScalingChanged(-1S, True)
            ' Compares lines from 1 up to the larger of the current and saved counts, so a line
            ' present in only one of them is compared too. The changed mark is set at the first
            ' difference found.
            For i As Integer = 1 To Math.Max(C4_LoggerNotepad.Count, C4_SavedNotepadCount)
                If C4_LoggerNotepad.Lines(i) <> C4_SavedNotepadLines(i) Then
                    IndicateNotepadChanged()
                    Exit For
                End If
            Next
        End If
        notepadform = Nothing
        FormInUse = False
    End Sub

    Private Sub CheckConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckConfigurationToolStripMenuItem.Click
        CheckConfiguration()
    End Sub

    ''' <summary>
    ''' A separate method from the menu handler so the check can be started from other places in the
    ''' form.
    ''' </summary>
    Private Sub CheckConfiguration()
        CheckConfigObj = New CheckConfigForm
        FormInUse = True
        CheckConfigObj.ShowDialog()
        CheckConfigObj = Nothing
        FormInUse = False
    End Sub

    Private Sub ScanHeadersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScanHeadersToolStripMenuItem.Click
        ScanHeadersObj = New ScanHeadersForm
        FormInUse = True
        ScanHeadersObj.ShowDialog()
        ScanHeadersObj = Nothing
        FormInUse = False
    End Sub

    ''' <summary>
    ''' Clears the request flag and the waiting text so a terminal opened from the menu shows no
    ''' leftover modem-session text.
    ''' </summary>
    Private Sub TerminalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TerminalToolStripMenuItem.Click
        RequestInterpretModemComms = False
        WhatWeAreWaitingFor = ""
        OpenTerminalForm()
    End Sub

    ''' <summary>
    ''' Opens the terminal on the comms port, either from Tools > Terminal or when a session that
    ''' asked for the modem comms to be interpreted has ended (Comms Detect). Comms stop while it
    ''' is open; its FormClosing restarts them and shows this window again.
    ''' </summary>
    Friend Sub OpenTerminalForm()
        ' Comms polling stops before the port is used directly. If the port is closed and cannot
        ' be opened, polling restarts and no terminal appears.
        CommsTimer.Enabled = False
        If Not SerialPort1.IsOpen AndAlso Not OpenSerialPort(True) Then
            RequestInterpretModemComms = False
            StartComms(False)
            Exit Sub
        End If
        TerminalObj = New TerminalForm
        TerminalObj.StandAlone = False
        If RequestInterpretModemComms Then TerminalObj.CharTextBox.AppendText(WhatWeAreWaitingFor)
        WhatWeAreWaitingFor = ""
        TerminalObj.Show()
        Hide()
    End Sub
    ''' <summary>
    ''' On any tab change, pending C4 input is cancelled. Moving to a tab other than the general tab
    ''' while attached also calls LiveOutletChanged on any open edit form, queues the reads for that
    ''' tab, and asks for an immediate refresh.
    ''' </summary>
    Private Sub MainTabControl_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles MainTabControl.Selected
        If MainTabControl.SelectedTab IsNot Nothing Then
            C4_CancelInput = True
            If MainTabControl.SelectedTab IsNot C4_GeneralTab AndAlso LoggerAttached Then
                If EditCP_ParentObj IsNot Nothing Then EditCP_ParentObj.LiveOutletChanged(0, 0, 0, False)
                ReadParametersForTab(RPFT.CurrentTab)
                ImmediateRefresh = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Queues parameter reads for the selected tab, or for every present tab when mode is AllTabs.
    ''' A tab is read only while its state is NotRead, and it is set to Reading before the read
    ''' starts, so selecting the tab again does not queue the same reads twice. UpdateHourglass at
    ''' the end shows whatever reads are now running.
    ''' </summary>
    Friend Sub ReadParametersForTab(ByVal mode As RPFT)        'mode = All Tabs or icrease pressure tab only
        Select Case CurrentProtocol
            Case LoggerProtocol.C4
                'If mode = All Tabs then read all tab variables, else only read current tab - which is what makes refreshing the tabs faster than reading all tables
                If MainTabControl.SelectedTab Is C4_ChannelsTab Or (mode = RPFT.AllTabs And MainTabControl.TabPages.IndexOf(C4_ChannelsTab) >= 0) Then
                    If ChannelsTabRead = TabState.NotRead Then
                        ChannelsTabRead = TabState.Reading
                        ReadParametersFor_C4_ChannelsTab()
                    End If
                End If
                If MainTabControl.SelectedTab Is C4_RemoteCommsTab Or (mode = RPFT.AllTabs And MainTabControl.TabPages.IndexOf(C4_RemoteCommsTab) >= 0) Then
                    If RemoteCommsTabRead = TabState.NotRead Then
                        RemoteCommsTabRead = TabState.Reading
                        ReadParametersFor_C4_RemoteCommsTab()
                    End If
                End If
                If MainTabControl.SelectedTab Is C4_AlarmsTab Or (mode = RPFT.AllTabs And MainTabControl.TabPages.IndexOf(C4_AlarmsTab) >= 0) Then
                    If AlarmsTabRead = TabState.NotRead Then
                        AlarmsTabRead = TabState.Reading
                        ReadParametersFor_C4_AlarmsTab()
                    End If
                End If
                If MainTabControl.SelectedTab Is C4_IndexTab Or (mode = RPFT.AllTabs And MainTabControl.TabPages.IndexOf(C4_IndexTab) >= 0) Then
                    If IndexTabRead = TabState.NotRead Then
                        IndexTabRead = TabState.Reading
                        ReadParametersFor_C4_IndexTab()
                    End If
                End If
                ' A PressureControlTab mode reads pressure control even when that tab is neither
                ' selected nor present, but only if the logger has the PressureControl feature.
                If MainTabControl.SelectedTab Is C4_PressureControlTab Or (mode = RPFT.AllTabs And MainTabControl.TabPages.IndexOf(C4_PressureControlTab) >= 0) Or mode = RPFT.PressureControlTab Then
                    If PressureControlTabRead = TabState.NotRead And CurrentFeatures_C4.PressureControl Then
                        PressureControlTabRead = TabState.Reading
                        ReadParametersFor_C4_PressureControlTab()
                    End If
                End If
                If MainTabControl.SelectedTab Is C4_WiFiNFCTab Or (mode = RPFT.AllTabs And MainTabControl.TabPages.IndexOf(C4_WiFiNFCTab) >= 0) Then
                    If WiFiNFCTabRead = TabState.NotRead Then
                        WiFiNFCTabRead = TabState.Reading
                        ReadParametersFor_C4_WiFiNFCTab()
                    End If
                End If
                If MainTabControl.SelectedTab Is C4_DisplayTab Or (mode = RPFT.AllTabs And MainTabControl.TabPages.IndexOf(C4_DisplayTab) >= 0) Then
                    If DisplayTabRead = TabState.NotRead Then
                        DisplayTabRead = TabState.Reading
                        ReadParametersFor_C4_DisplayTab()
                    End If
                End If
                ' In CurrentTab mode these two block reads are queued on every tab change,
                ' whatever the read states, when the logger has the matching features.
                If mode = RPFT.CurrentTab Then
                    If CurrentFeatures_C4.SnapshotIndex Or CurrentFeatures_C4.FullHardwareOptions Then
                        C4_CQAddRead(2768, 128, EventHandlerTypes.CommsEvent.C4_MFD00, 1)
                    End If
                    If CurrentFeatures_C4.FullHardwareOptions Then
                        C4_CQAddRead(20992, 32, EventHandlerTypes.CommsEvent.None, 1)
                    End If
                End If
            ' For N4, only these five tabs are read here; the general, channels and remote comms
            ' tabs are not handled in this method.
            Case LoggerProtocol.N4
                If MainTabControl.SelectedTab Is N4_DigitalAlarmsTab Or (mode = RPFT.AllTabs And MainTabControl.TabPages.IndexOf(N4_DigitalAlarmsTab) >= 0) Then
                    If DigitalAlarmsTabRead = TabState.NotRead Then
                        DigitalAlarmsTabRead = TabState.Reading
                        ReadParametersFor_N4_DigitalAlarmsTab()
                    End If
                End If
                If MainTabControl.SelectedTab Is N4_ClockedOutputsTab Or (mode = RPFT.AllTabs And MainTabControl.TabPages.IndexOf(N4_ClockedOutputsTab) >= 0) Then
                    If ClockedOutputsTabRead = TabState.NotRead Then
                        ClockedOutputsTabRead = TabState.Reading
                        ReadParametersFor_N4_ClockedOutputsTab()
                    End If
                End If
                If MainTabControl.SelectedTab Is N4_PowerTab Or (mode = RPFT.AllTabs And MainTabControl.TabPages.IndexOf(N4_PowerTab) >= 0) Then
                    If PowerTabRead = TabState.NotRead Then
                        PowerTabRead = TabState.Reading
                        ReadParametersFor_N4_PowerTab()
                    End If
                End If
                If MainTabControl.SelectedTab Is N4_PressureControlTab Or (mode = RPFT.AllTabs And MainTabControl.TabPages.IndexOf(N4_PressureControlTab) >= 0) Then
                    If PressureControlTabRead = TabState.NotRead Then
                        PressureControlTabRead = TabState.Reading
                        ReadParametersFor_N4_PressureControlTab()
                    End If
                End If
                If MainTabControl.SelectedTab Is N4_DisplayTab Or (mode = RPFT.AllTabs And MainTabControl.TabPages.IndexOf(N4_DisplayTab) >= 0) Then
                    If DisplayTabRead = TabState.NotRead Then
                        DisplayTabRead = TabState.Reading
                        ReadParametersFor_N4_DisplayTab()
                    End If
                End If
        End Select
        UpdateHourglass()
    End Sub
    ''' <summary>
    ''' The hourglass shows while any of the twelve read states is Reading; these are the same
    ''' twelve that InitTabsForLocalComms resets.
    ''' </summary>
    Private Sub UpdateHourglass()
        HourglassPictureBox.Visible = GeneralTabRead = TabState.Reading Or ChannelsTabRead = TabState.Reading Or AlarmsTabRead = TabState.Reading Or _
                                            DigitalAlarmsTabRead = TabState.Reading Or IndexTabRead = TabState.Reading Or _
                                            RemoteCommsTabRead = TabState.Reading Or PowerTabRead = TabState.Reading Or _
                                            ClockedOutputsTabRead = TabState.Reading Or PressureControlTabRead = TabState.Reading Or _
                                            WiFiNFCTabRead = TabState.Reading Or DisplayTabRead = TabState.Reading Or _
                                            TableScanRead = TabState.Reading
    End Sub
    ''' <summary>
    ''' Handles both the connection and the activity labels. When the state is Ready the click opens
    ''' the comm-port options; in any other state it tries to disconnect.
    ''' </summary>
    Private Sub ActivityToolStripStatusLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectedToolStripStatusLabel.Click, ActivityToolStripStatusLabel.Click
        If CurrentConnectedMode = ConnectedMode.Ready Then
            OptionsDialogue(OptionsForm.FocusType.CommPort)
        Else
            TryDisconnect()
        End If
    End Sub
    ' The status labels act as buttons, so the pointer shows a hand over them.
    Private Sub StatusLabel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActivityToolStripStatusLabel.MouseEnter, ConnectedToolStripStatusLabel.MouseEnter, PortToolStripStatusLabel.MouseEnter, ChainIDToolStripStatusLabel.MouseEnter
        StatusStrip1.Cursor = Cursors.Hand
    End Sub
    Private Sub StatusLabel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActivityToolStripStatusLabel.MouseLeave, ConnectedToolStripStatusLabel.MouseLeave, PortToolStripStatusLabel.MouseLeave, ChainIDToolStripStatusLabel.MouseLeave
        StatusStrip1.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Disconnects only when a logger is attached and no critical comms are running. Focus is first
    ''' moved to the next control, so the control being edited loses focus and runs its leave
    ''' handling before the protocol-specific disconnect.
    ''' </summary>
    Private Sub TryDisconnect()
        If LoggerAttached And CriticalComms = 0 Then
            SelectNextControl(ActiveControl, True, True, True, True)
            Select Case CurrentProtocol
                Case LoggerProtocol.C4
                    C4_Disconnect()
                Case LoggerProtocol.N4
                    N4_Disconnect()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Sets the status strip for one of three sources, checked in this order: simulator, WiFi,
    ''' serial port. The simulator wins even when WiFi is enabled, and with WiFi the port, rate and
    ''' chain ID labels are hidden in favour of the WiFi label.
    ''' </summary>
    Friend Sub UpdatePortName()
        If Simu_Running Then
            PortToolStripStatusLabel.Text = "SIMULATOR"
            PortToolStripStatusLabel.ForeColor = Color.White
            PortToolStripStatusLabel.BackColor = Color.Purple
            PortToolStripStatusLabel.Visible = True
            RateToolStripStatusLabel.Visible = True
            ChainIDToolStripStatusLabel.Visible = True
            WiFiConnectionToolStripStatusLabel.Visible = False
        Else
            If WiFiEnabled Then
                PortToolStripStatusLabel.Visible = False
                RateToolStripStatusLabel.Visible = False
                ChainIDToolStripStatusLabel.Visible = False
                WiFiConnectionToolStripStatusLabel.Visible = True
            Else
                PortToolStripStatusLabel.Text = Options.CurrentOptions.PortName
                PortToolStripStatusLabel.ForeColor = SystemColors.ControlText
                PortToolStripStatusLabel.BackColor = SystemColors.Control
                PortToolStripStatusLabel.Visible = True
                RateToolStripStatusLabel.Visible = True
                ChainIDToolStripStatusLabel.Visible = True
                WiFiConnectionToolStripStatusLabel.Visible = False
            End If
        End If
        ' The comms monitor's title follows the port label, so an open monitor is retitled
        ' whenever the source changes.
        If ShowCommsObj IsNot Nothing Then ShowCommsObj.SetTitle(PortToolStripStatusLabel.Text)
    End Sub
End Class
