' Handles the main window's keyboard shortcuts and menu commands for data loggers that speak the
' C4 or N4 protocol. Keystrokes on the main tab control become button or menu clicks, display-mode
' toggles, chain ID changes, tab selection and clipboard utilities. Menu handlers raise the shared
' FormInUse flag before each modal dialog, clear it when the dialog closes, and then drop the
' dialog reference. Logger settings are changed by editing the shared C4_Memory image and queuing
' writes and commands. Those writes are then usually followed by a logger detach plus a
' first-packet command, or by ending the comms session, so the logger is read afresh.
' Comms.CurrentProtocol decides which of the C4 or N4 forms and commands are used.
Option Explicit On

Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Math
Imports System.Management
Imports System.IO
Imports System.Net.NetworkInformation

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    Const COGRAPHLEFT = 28
    ''' <summary>
    ''' Text boxes of the notepad's main value fields, indexed 0 to 6 in step with
    ''' C4_LoggerNotepad.DisplayMainFields, so NewBattery can clear the one showing the battery
    ''' serial number.
    ''' </summary>
    Dim NpMainValueTextBoxes() As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Dialog references are held only while their modal dialog is open and are set to Nothing as
    ''' soon as it closes.
    ''' </summary>
    Dim LogsFormObj As LogsForm
    Dim ViewLastNonRegObj As ViewLastNonRegForm
    Dim AlarmsRxObj As AlarmsRxForm

    ''' <summary>
    ''' Clicked by Ctrl+T when no logger is attached.
    ''' </summary>
    Friend WithEvents TerminalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Its selected page decides which N4 channels ReadData preselects: the summary page uses the
    ''' list view selection, and any other page names one channel through its Tag.
    ''' </summary>
    Friend WithEvents N4_Channels_TabControl As System.Windows.Forms.TabControl
    Friend WithEvents C4_Channels_SummaryTab As System.Windows.Forms.TabPage

    ''' <summary>
    ''' Returns how many items are selected and marks each selected item's channel in
    ''' selectedchannels. Item tags must be valid indices into that array. selectedchannel ends as
    ''' the tag of the last selected item in list order, and it is left unchanged when nothing is
    ''' selected.
    ''' </summary>
    Private Function FindSelectedChannels(ByRef listview As ListView, ByRef selectedchannel As Short, _
                                          ByRef selectedchannels() As Boolean) As Short
        Dim count As Short
        Dim item As ListViewItem
        Dim channel As Short

        count = 0

        ' Clears flags left over from an earlier call, so only the current selection is reported.
        Array.Clear(selectedchannels, 0, selectedchannels.Length)

        For Each item In listview.Items
            If item.Selected Then
                channel = CShort(item.Tag)
                selectedchannels(channel) = True
                count += 1
                selectedchannel = channel
            End If
        Next

        FindSelectedChannels = count

    End Function

    Private Sub MainTabControl_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MainTabControl.KeyDown
        ' Any key counts as user activity, whether or not it is handled below.
        Comms.UserActivity()

        ' Unmodified keys, matched by key value: 13 Enter, 32 Space, 112 F1, 121 F10, 27 Escape
        ' and 40 Down arrow.
        If Not e.Alt And Not e.Shift And Not e.Control Then
            Select Case e.KeyValue
                Case 13, 32
                    ' Enter or Space starts communication from the local tab, but not while a
                    ' password prompt is pending, so that keystroke is not taken as a connect
                    ' request.
                    If MainTabControl.SelectedTab Is LocalTab And Not Logger_C4_Protocol.C4_WaitingForPassword Then
                        CommunicateButton.PerformClick()
                    End If
                Case 112
                    If MainTabControl.SelectedTab Is C4_ChannelsTab And CTabEditValueButton.Enabled Then
                        CTabEditValueButton.PerformClick()
                        e.Handled = True
                    End If
                Case 121
                    ' F10 swaps between raw and application scaling; it is ignored while index
                    ' values are being edited. e.Handled is set in both cases.
                    If Not EditingIndexValues Then
                        Options.CurrentOptions.RawDisplayMode = Not Options.CurrentOptions.RawDisplayMode
                        If Comms.LoggerAttached Then
                            Select Case Comms.CurrentProtocol
                                Case Comms.LoggerProtocol.C4
                                    ' For C4, -1 rescales every channel, and reservoir scaling is
                                    ' redone too. N4 instead asks for an immediate refresh so the
                                    ' new mode is shown.
                                    ScalingChanged(-1, True)
                                    ReservoirScalingChanged()
                                Case Comms.LoggerProtocol.N4
                                    Comms.ImmediateRefresh = True
                            End Select
                        End If
                    End If
                    e.Handled = True
                Case 27
                    If MainTabControl.SelectedTab Is C4_ChannelsTab Then
                        CTabCancelInputButton.PerformClick()
                        e.Handled = True
                    End If
                Case 40
                    ' Down arrow selects and focuses the first item of the current tab's list when
                    ' that list has items and none is selected, so arrow keys then move within the
                    ' list.
                    If MainTabControl.SelectedTab Is C4_ChannelsTab Then
                        If C4_ChannelsTab_ListView.Items.Count > 0 Then
                            If C4_ChannelsTab_ListView.SelectedIndices.Count = 0 Then
                                C4_ChannelsTab_ListView.Items(0).Selected = True
                                C4_ChannelsTab_ListView.Focus()
                            End If
                        End If
                    ElseIf MainTabControl.SelectedTab Is C4_IndexTab Then
                        If IndexTabListView.Items.Count > 0 Then
                            If IndexTabListView.SelectedIndices.Count = 0 Then
                                IndexTabListView.Items(0).Selected = True
                                IndexTabListView.Focus()
                            End If
                        End If
                    ElseIf MainTabControl.SelectedTab Is C4_AlarmsTab Then
                        If AlarmsTabListView.Items.Count > 0 Then
                            If AlarmsTabListView.SelectedIndices.Count = 0 Then
                                AlarmsTabListView.Items(0).Selected = True
                                AlarmsTabListView.Focus()
                            End If
                        End If
                    ElseIf MainTabControl.SelectedTab Is N4_ChannelsTab Then
                        If N4_ChannelsTab_ListView.Items.Count > 0 Then
                            If N4_ChannelsTab_ListView.SelectedIndices.Count = 0 Then
                                N4_ChannelsTab_ListView.Items(0).Selected = True
                                N4_ChannelsTab_ListView.Focus()
                            End If
                        End If
                    End If

            End Select
        ElseIf Not e.Alt And Not e.Shift And e.Control Then
            Select Case e.KeyCode
                Case Keys.A
                    If MainTabControl.SelectedTab Is C4_ChannelsTab Then
                        CTabSelectAllContextMenuItem.PerformClick()
                        e.Handled = True
                    End If
                Case Keys.C
                    If MainTabControl.SelectedTab Is C4_ChannelsTab Then
                        CTabCopyAllContextMenuItem.PerformClick()
                        e.Handled = True
                    End If
                Case Keys.G
                    ' Ctrl+G opens the file chooser only when CheckGraphProgram reports a graphing
                    ' program is available.
                    If CheckGraphProgram() Then
                        ChooseFileAndGraph()
                    End If
                Case Keys.T
                    If Comms.LoggerAttached Then
                        ShowTablesToolStripMenuItem.PerformClick()
                    Else
                        TerminalToolStripMenuItem.PerformClick()
                    End If
                Case Keys.Y
                    Dim InfoString As String
                    ' Ctrl+Y copies diagnostic text to the clipboard: the licence key, a bracketed
                    ' option pair, then one line per qualifying network adapter.
                    InfoString = Options.CurrentOptions.LicenceKey & vbCrLf

                    InfoString = InfoString & "[" & CStr(Options.CurrentTypeOptions) & ","
                    If Options.CurrentOptions.AllUsers Then
                        ' The second value keeps only bits 4 and 8 when the AllUsers option is
                        ' set; for example, type options 14 give "[14,12]". Without AllUsers the
                        ' text "2" is used.
                        InfoString = InfoString & CStr(Options.CurrentTypeOptions And 12)
                    Else
                        InfoString = InfoString & "2"
                    End If

                    InfoString = InfoString & "]" & vbCrLf

                    Dim netInterface As NetworkInterface
                    For Each netInterface In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
                        ' Loopback and tunnel adapters are skipped, as are those whose description
                        ' contains the excluded text.
                        If netInterface.NetworkInterfaceType <> NetworkInterfaceType.Loopback And netInterface.NetworkInterfaceType <> NetworkInterfaceType.Tunnel And Not netInterface.Description.Contains("Microsoft") Then
                            Dim netInterfaceAddressBytes() As Byte = netInterface.GetPhysicalAddress().GetAddressBytes()
                            Dim i As Integer
                            For i = 0 To netInterfaceAddressBytes.Length - 1
                                InfoString = InfoString & CStr(netInterfaceAddressBytes(i).ToString("X2")) & ":"
                            Next
                            ' Drops the trailing colon; for example, bytes 00 1A give "00:1A:" and
                            ' then "00:1A", followed by the adapter description.
                            InfoString = Strings.Left(InfoString, InfoString.Length - 1) & " " & netInterface.Description & vbCrLf
                        End If
                    Next

                    Clipboard.SetText(InfoString)
                    MsgBox("Information copied to Clipboard")

                ' Ctrl+0 to Ctrl+9 set the C4 chain ID to the digit pressed; for example, Ctrl+3
                ' gives 3 (Keys.D3 minus Keys.D0).
                Case Keys.D0 To Keys.D9
                        'Set the chain ID
                        Select Case Comms.CurrentProtocol
                            Case Comms.LoggerProtocol.C4
                                If Not Comms.LoggerAttached Then
                                    ' With no logger attached, only the initial chain ID is
                                    ' changed, for use when the next connection starts.
                                    Logger_C4_Protocol.C4_InitialChainID = CByte(e.KeyCode - Keys.D0)
                                Else
                                    If Comms.WiFiEnabled Or Simulator_C4.Simu_Running Then 'ignore
                                    Else
                                        'Cause a logger detach and restart with a new ChainID
                                        LoggerDetached()
                                        ' The sequence detaches, stops serial receive, stores the
                                        ' new ID and refreshes its display, then restarts from the
                                        ' first wakeup state. Over WiFi or with the simulator
                                        ' running, the keystroke is ignored.
                                        Comms.DisableSerialPortReceive()
                                        Logger_C4_Protocol.C4_ChainID = CByte(e.KeyCode - Keys.D0)
                                        UpdateChainID()
                                        Comms.CurrentCommsState = Comms.CommsState.Wakeup0
                                        Exit Sub
                                    End If
                                End If

                        End Select
            End Select
        ElseIf e.Alt And Not e.Shift And Not e.Control Then
            'Select Tab
            Select Case e.KeyCode
                Case Keys.D1 To Keys.D9
                    'Select Tab
                    If e.KeyCode - Keys.D1 < MainTabControl.TabPages.Count Then
                        MainTabControl.SelectTab(e.KeyCode - Keys.D1)
                        MainTabControl.Focus()
                    End If
                Case Keys.F2
                    If Clipboard.ContainsText Then
                        Dim ClipboardString As String = Clipboard.GetText
                        Dim DisplayString As String = ""
                        ' Alt+F2 decodes clipboard text with ParseTechnicalStuff. The decoded
                        ' result replaces the clipboard and is shown only when it is not empty.
                        ClipboardString = ParseTechnicalStuff(ClipboardString, DisplayString)
                        If ClipboardString.Length > 0 Then
                            Clipboard.SetText(ClipboardString)
                            MsgBox(ClipboardString, , "Decode text on Clipboard")
                        End If
                    End If
            End Select
        End If
    End Sub

    Private Sub PasswordTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PasswordTextBox.KeyDown
        If Not e.Alt And Not e.Shift And Not e.Control Then
            Select Case e.KeyValue
                Case 13
                    ' Enter with a blank, trimmed password disconnects instead of sending
                    ' anything.
                    C4_Password = Trim(PasswordTextBox.Text)
                    If C4_Password = "" Then
                        TryDisconnect()
                    Else
                        PasswordPanel.Visible = False
                        C4_WaitingForPassword = False
                        Dim CommandString As Byte() = {&H7A}
                        ' The command is one leading byte followed by the password as ASCII bytes.
                        ' The ASCII encoder turns any non-ASCII character into a question mark.
                        CommandString = CommandString.Concat(System.Text.Encoding.ASCII.GetBytes(C4_Password)).ToArray
                        ' The reply is handled by the C4_CheckPassword comms event. The panel is
                        ' hidden and the waiting flag cleared before the reply arrives.
                        CommsQueue_AddCommand(CommandString, EventHandlerTypes.CommsEvent.C4_CheckPassword, 3)
                    End If
                    e.Handled = True
                ' Escape abandons the password prompt by disconnecting.
                Case 27
                    TryDisconnect()
                    e.Handled = True
            End Select
        End If
    End Sub

    Private Sub ReadData_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadDataToolStripMenuItem.Click
        ReadData()
    End Sub

    Private Sub ReadData()
        ' Keeps asking until a data directory is set. Declining, or cancelling the options dialog,
        ' leaves without reading; closing the dialog without setting a directory asks again.
        While CurrentOptions.DataFileDir = ""
            If MsgBox("No directory specified for data files." & vbCr & _
                       "Set up directory now?", vbQuestion + vbYesNo) _
                                                = vbYes Then
                If (OptionsDialogue(OptionsForm.FocusType.DataDir) = MsgBoxResult.Cancel) Then Exit Sub

            Else
                Exit Sub
            End If
        End While

        Select Case CurrentProtocol
            Case Comms.LoggerProtocol.C4
                If CurrentOptions.RawDisplayMode Then
                    Dim answer As MsgBoxResult
                    ' OkCancel (1) Or YesNoCancel (3) gives 3, so the box offers Yes, No and
                    ' Cancel. Yes switches to application scaling first, No reads in raw mode, and
                    ' Cancel aborts.
                    answer = MsgBox("Raw scaling mode is currently selected. This will cause data files to be saved without the application's measurand names, scaling, or units." & vbCrLf & "Change to Application scaling mode before reading data?", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.YesNoCancel)
                    If answer = MsgBoxResult.Cancel Then
                        Exit Sub
                    ElseIf answer = MsgBoxResult.Yes Then
                        CurrentOptions.RawDisplayMode = False
                        ScalingChanged(-1, True)
                    End If
                End If

                ReadData_C4_Obj = New ReadDataForm_C4
                FormInUse = True
                ' All eight C4 channels start selected. That default is replaced only when the
                ' channels tab is showing and at least one of its items is selected.
                For i As Integer = 0 To 7
                    ReadData_C4_Obj.SelectedChannels(i) = True
                Next
                Dim selectedchannel As Short
                If MainTabControl.SelectedTab Is C4_ChannelsTab Then
                    Dim selectedchannels(7) As Boolean
                    If FindSelectedChannels(C4_ChannelsTab_ListView, selectedchannel, selectedchannels) > 0 Then Array.Copy(selectedchannels, ReadData_C4_Obj.SelectedChannels, 8)
                End If
                ReadData_C4_Obj.ShowDialog()
                ReadData_C4_Obj = Nothing
                FormInUse = False
            Case Comms.LoggerProtocol.N4
                ReadData_N4_Obj = New ReadDataForm_N4
                FormInUse = True
                ' N4 has nine channels, 0 to 8, and all start selected.
                For i As Integer = 0 To 8
                    ReadData_N4_Obj.SelectedChannels(i) = True
                Next
                If MainTabControl.SelectedTab Is N4_ChannelsTab Then
                    If N4_Channels_TabControl.SelectedTab Is C4_Channels_SummaryTab Then
                        ' On the summary page, a list selection replaces the default with just the
                        ' selected items' tag channels; with nothing selected, all nine stay
                        ' selected.
                        If N4_ChannelsTab_ListView.SelectedIndices.Count > 0 Then
                            Array.Clear(ReadData_N4_Obj.SelectedChannels, 0, 9)
                            For Each index In N4_ChannelsTab_ListView.SelectedIndices
                                ReadData_N4_Obj.SelectedChannels(N4_ChannelsTab_ListView.Items.Item(index).Tag) = True
                            Next
                        End If
                    Else
                        Array.Clear(ReadData_N4_Obj.SelectedChannels, 0, 9)
                        ' On a per-channel page, only that page's Tag channel is selected.
                        ReadData_N4_Obj.SelectedChannels(CInt(N4_Channels_TabControl.SelectedTab.Tag)) = True
                    End If
                End If
                ReadData_N4_Obj.ShowDialog()
                ReadData_N4_Obj = Nothing
                FormInUse = False
        End Select

    End Sub

    Private Sub ViewLogsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewLogsToolStripMenuItem.Click
        LogsFormObj = New LogsForm()
        FormInUse = True
        LogsFormObj.ShowDialog()
        LogsFormObj = Nothing
        FormInUse = False
    End Sub

    Private Sub NewBatteryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewBatteryToolStripMenuItem.Click
        NewBattery()
    End Sub

    Private Sub NewBattery()
        NewBatteryObj = New NewBatteryForm
        FormInUse = True
        NewBatteryObj.ShowDialog()
        ' Only when the notepad has a valid battery serial field and the dialog reports an
        ' external battery reset does the notepad's main field at the same start offset get
        ' cleared and focused.
        If C4_LoggerNotepad.BatterySNField.Valid And NewBatteryObj.ExtBattReset Then
            'we need to reset the S/N field on the notepad form.
            For i As Integer = 0 To 6
                If C4_LoggerNotepad.DisplayMainFields(i).ValueFieldStart = C4_LoggerNotepad.BatterySNField.ValueFieldStart Then
                    NpMainValueTextBoxes(i).Text = ""
                    NpMainValueTextBoxes(i).Focus()
                    Exit For
                End If
            Next
            MsgBox("External battery reset, so Battery S/N field cleared ready to enter new serial number.", MsgBoxStyle.Information)
        End If
        NewBatteryObj = Nothing
        FormInUse = False
    End Sub

    Private Sub ViewLastNonRegToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewLastNonRegToolStripMenuItem.Click
        ViewLastNonRegObj = New ViewLastNonRegForm()
        FormInUse = True
        ViewLastNonRegObj.ShowDialog()
        ViewLastNonRegObj = Nothing
        FormInUse = False
    End Sub

    Private Sub SendLatestDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendLatestDataToolStripMenuItem.Click
        ' The write is queued before the session is ended so it reaches the logger first.
        ' RequestInterpretModemComms and the waiting text then cover the modem traffic that
        ' follows.
        C4_Memory(691) = &HFF 'blank the 1st phone number

        C4_CQAddWrite(691, 1, EventHandlerTypes.CommsEvent.None, 1)

        C4_QuitCommsSession(EventHandlerTypes.CommsEvent.FinishedComms, 1)
        RequestInterpretModemComms = True
        WhatWeAreWaitingFor = "Waiting for modem to start sending latest data..." & vbCrLf

    End Sub

    ''' <summary>
    ''' Text describing what the modem is expected to do next. It is set by the send-latest-data and
    ''' listen-for-messages commands.
    ''' </summary>
    Dim WhatWeAreWaitingFor As String

    Private Sub SendBurstOfDataUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendBurstOfDataUpdatesToolStripMenuItem.Click
        Dim dlg As New SendBurstOfDataUpdatesForm
        FormInUse = True
        With dlg
            ' SMS is assumed unless the logger is GPRS capable and bit 128 of memory byte 664 is
            ' set.
            .SMS = Not (C4_GPRScapable And (C4_Memory(664) And 128) > 0)
            .TotalChannels = 0
            For i As Integer = 0 To 7
                If Scaling(i).IsLogged Then .TotalChannels += 1
            Next
            ' Update interval in whole minutes, rounded up and capped at 60; for example, 90
            ' seconds gives (90 + 59) \ 60 = 2. It is also used as the minimum and step, so only
            ' multiples of it can be chosen.
            .TimeBaseMins = CShort((RateInSeconds(1) + 59) \ 60) 'new update interval
            If .TimeBaseMins > 60 Then .TimeBaseMins = 60
            .UpdateIntervalNUD.Minimum = .TimeBaseMins
            .UpdateIntervalNUD.Value = .TimeBaseMins
            .UpdateIntervalNUD.Increment = .TimeBaseMins
            .NoOfUpdatesNUD.Value = 1
            .FirstIntervalNUD.Value = 2
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' The interval goes to byte 666 on its own. Bytes 692 to 694 are then sent as one
                ' three-byte write, with 694 set to &HFF.
                C4_Memory(666) = Convert.ToByte(.UpdateIntervalNUD.Value)
                C4_CQAddWrite(666, 1, EventHandlerTypes.CommsEvent.None, 1)

                C4_Memory(692) = Convert.ToByte(.NoOfUpdatesNUD.Value)
                C4_Memory(693) = Convert.ToByte(.FirstIntervalNUD.Value)
                C4_Memory(694) = &HFF
                C4_CQAddWrite(692, 3, EventHandlerTypes.CommsEvent.None, 1)

                MsgBox("Logger has been programmed to send a burst of data updates." & vbCrLf & "Data will only be sent when the logger is not connected in DrameNex.", MsgBoxStyle.Information)
            End If
        End With
        FormInUse = False
    End Sub

    Private Sub ListenForMessagesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListenForMessagesToolStripMenuItem.Click

        ' Sets byte 690 to &H80, writes it, and ends the session, the same pattern as sending
        ' latest data.
        C4_Memory(690) = &H80

        C4_CQAddWrite(690, 1, EventHandlerTypes.CommsEvent.None, 1)

        C4_QuitCommsSession(EventHandlerTypes.CommsEvent.FinishedComms, 1)
        RequestInterpretModemComms = True
        WhatWeAreWaitingFor = "Waiting for modem to start listening for messages..." & vbCrLf

    End Sub

    Private Sub ViewAlarmsRx_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewAlarmsRxToolStripMenuItem.Click
        ViewAlarmsRx()
    End Sub

    Private Sub ViewAlarmsRx()
        AlarmsRxObj = New AlarmsRxForm
        FormInUse = True
        AlarmsRxObj.ShowDialog()
        AlarmsRxObj = Nothing
        FormInUse = False
    End Sub

    Private Sub ChangePasswordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangePasswordToolStripMenuItem.Click
        Dim dlg As New ChangePasswordForm
        FormInUse = True
        ' The dialog starts with the current password only when passwords are enabled, otherwise
        ' blank.
        dlg.Password = CStr(IIf(C4_PasswordEnabled, C4_Password, ""))
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            C4_Password = dlg.Password
            ' An empty new password turns password protection off. The new value is sent as one
            ' command byte followed by its ASCII bytes.
            C4_PasswordEnabled = (C4_Password <> "")
            Dim CommandString As Byte() = {&H5A}
            CommandString = CommandString.Concat(System.Text.Encoding.ASCII.GetBytes(C4_Password)).ToArray
            CommsQueue_AddCommand(CommandString, EventHandlerTypes.CommsEvent.None, 1)
        End If
        dlg = Nothing
        FormInUse = False
    End Sub

    Private Sub LicenceKeyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LicenceKeyToolStripMenuItem.Click
        LicenceKeyObj = New LicenceKeyForm
        FormInUse = True
        If LicenceKeyObj.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' After a new licence key is accepted, the logger is detached and a first-packet
            ' command is queued so the logger is read again.
            LoggerDetached()
            CommsQueue_AddCommand(New Byte() {&H56}, EventHandlerTypes.CommsEvent.C4_FirstPacket, 1)
        End If
        LicenceKeyObj = Nothing
        FormInUse = False
    End Sub

    Private Sub FeaturesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeaturesToolStripMenuItem.Click
        Dim Dialog As New FeaturesForm
        FormInUse = True
        Dialog.ShowDialog()
        FormInUse = False
    End Sub

    Private Sub FirmwareUpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirmwareUpdateToolStripMenuItem.Click
        FirmwareUpdate_N4_Obj = New FirmwareUpdateForm_N4
        FormInUse = True
        FirmwareUpdate_N4_Obj.ShowDialog()
        FirmwareUpdate_N4_Obj = Nothing
        FormInUse = False
    End Sub

    Private Sub HardwareBuildToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HardwareBuildToolStripMenuItem.Click
        FormInUse = True
        ' Opens the C4 or N4 hardware build dialog, depending on the current protocol; FormInUse
        ' stays raised for either.
        Select Case CurrentProtocol
            Case LoggerProtocol.C4
                HardwareBuildC4Obj = New HardwareBuildForm_C4
                HardwareBuildC4Obj.ShowDialog()
                HardwareBuildC4Obj = Nothing
            Case LoggerProtocol.N4
                HardwareBuildN4Obj = New HardwareBuildForm_N4
                HardwareBuildN4Obj.ShowDialog()
                HardwareBuildN4Obj = Nothing
        End Select
        FormInUse = False
    End Sub

    ''' <summary>
    ''' A unit with a Regulo expansion board runs as a Cello or as a Regulo, chosen by bit 0 of
    ''' HWCFG byte 90 (the Regulo mode of the hardware build: 0 Cello, 1 Regulo). The byte is
    ''' written with C4_HWCFGWR, so the HWCFG CRC is rewritten after it, then the session ends so
    ''' the logger comes back under its new name.
    ''' </summary>
    Private Sub CelloReguloToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CelloReguloToolStripMenuItem.Click
        ' Bit 0 of the HWCFG byte shows the current mode, and the prompt offers the other name.
        Dim isregulo As Boolean = (C4_Memory(HWCFG + 90) And 1) > 0
        Dim newname As String = CStr(IIf(isregulo, S_CELLO, S_REGULO))

        FormInUse = True
        ' Refused while logging; otherwise the change happens only if the user confirms with OK.
        If Logging Then
            MsgBox("Cannot change the hardware build while logging.", MsgBoxStyle.Information)
        ElseIf MsgBox("Change this logger to a " & newname & "?" & vbCr &
                      "The logger will be disconnected; reconnect to use it as a " & newname & ".",
                      MsgBoxStyle.Question Or MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            ' Xor flips only bit 0, leaving other bits intact; for example, &H06 becomes &H07 and
            ' &H07 becomes &H06.
            C4_Memory(HWCFG + 90) = C4_Memory(HWCFG + 90) Xor CByte(1)
            C4_CQAddWrite(HWCFG + 90, 1, EventHandlerTypes.CommsEvent.C4_HWCFGWR, 1)
            C4_QuitCommsSession(EventHandlerTypes.CommsEvent.FinishedComms, 1)
        End If
        FormInUse = False
    End Sub

    Private Sub DisconnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisconnectToolStripMenuItem.Click
        TryDisconnect()
    End Sub

    Private Sub ConfigureEditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigureEditToolStripMenuItem.Click
        ' The editor is available only when bit 2048 of OptionsList2 is set; otherwise the click
        ' does nothing.
        If (CurrentOptions.OptionsList2 And 2048) = 0 Then Exit Sub

        ConfigureEditObj = New ConfigureEditForm
        FormInUse = True
        If ConfigureEditObj.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' After an accepted edit, the logger is detached and a first-packet command is queued
            ' so the edited configuration is read back.
            LoggerDetached()
            CommsQueue_AddCommand(New Byte() {&H56}, EventHandlerTypes.CommsEvent.C4_FirstPacket, 1)
        End If
        ConfigureEditObj = Nothing
        FormInUse = False
    End Sub

    Private Sub LoadConfigFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadConfigFileToolStripMenuItem.Click

        While CurrentOptions.ConfigFileDir = ""
            ' OrElse shows the options dialog only after a Yes. A No, or a Cancel in that dialog,
            ' exits; a directory left empty asks again.
            If MsgBox("No directory specified for configuration files." & vbCr & _
                       "Set up directory now?", vbQuestion + vbYesNo) _
                                                = vbNo OrElse OptionsDialogue(OptionsForm.FocusType.ConfigDir) = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End While

        ' SessionConfigFileDir is what gets passed to Configure as the path.
        Configure(SessionConfigFileDir)

    End Sub

    Private Sub Configure(ByVal pathandfilename As String)

        'If we are logging, then we need to stop this to load a new configuration
        'because we could alter the logging structure.

        If Comms.Logging Then
            FormInUse = True
            Dim answer As MsgBoxResult
            answer = MsgBox("Logger cannot be configured while it is logging." & vbCr & _
                                    "Do you wish to stop it logging before viewing files?", _
                         vbQuestion + vbYesNoCancel)

            FormInUse = False

            If answer = vbCancel Then
                Exit Sub
            ElseIf answer = vbYes Then
                ' Yes stops logging with the protocol's own stop routine, then pumps messages
                ' until logging ends or the logger detaches. No goes on to the configuration
                ' dialog with logging still running.
                If CurrentProtocol = LoggerProtocol.N4 Then N4_StopLogging() Else StopLogging()
                While Comms.Logging And Comms.LoggerAttached
                    Application.DoEvents()
                End While
            End If

        End If

        Select Case CurrentProtocol
            Case Comms.LoggerProtocol.C4
                Configure_C4_Obj = New ConfigureForm_C4
                FormInUse = True
                Configure_C4_Obj.PathAndFileName = pathandfilename
                If Configure_C4_Obj.ShowDialog = DialogResult.OK Then

                    ' An accepted C4 configuration is followed by a detach and a first-packet
                    ' command so the logger is read again.
                    LoggerDetached()
                    CommsQueue_AddCommand(New Byte() {&H56}, EventHandlerTypes.CommsEvent.C4_FirstPacket, 1)
                End If
                Configure_C4_Obj = Nothing
            Case Comms.LoggerProtocol.N4
                Configure_N4_Obj = New ConfigureForm_N4
                FormInUse = True
                Configure_N4_Obj.PathAndFileName = pathandfilename
                If Configure_N4_Obj.ShowDialog = DialogResult.OK Then
                    ' An accepted N4 configuration resets the logger with its logging profiles
                    ' cleared.
                    ResetLogger(True, "Reset logger to load new configuration.") 'so that the channels are visible.
                End If
                Configure_N4_Obj = Nothing
        End Select

        FormInUse = False
    End Sub

    Private Sub LoadNWLFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadNWLFileToolStripMenuItem.Click
        LoadNWLFileObj = New LoadNWLFileForm
        FormInUse = True
        LoadNWLFileObj.ShowDialog()
        LoadNWLFileObj = Nothing
        FormInUse = False
    End Sub

    Private Sub SaveCFGFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveCFGFileToolStripMenuItem.Click
    End Sub

    Private Sub ResetLoggerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetToolStripMenuItem.Click
        ResetLogger(False, "Reset logger to reload stored configuration.")
    End Sub

    ''' <summary>
    ''' Queues the N4 reset sequence only if the dialog returns OK. The optional ID command goes
    ''' first, then the initial baud rate restore, then the reset command, whose completion raises
    ''' N4_FinishedReset.
    ''' </summary>
    Private Sub ResetLogger(ByVal resetprofiles As Boolean, ByRef prompt As String)
        ResetLogger_N4_Obj = New ResetLoggerForm_N4
        ResetLogger_N4_Obj.Prompt = prompt
        ResetLogger_N4_Obj.ClearProfiles = resetprofiles 'clear the logging profiles on first reset (for edit cfg)
        If ResetLogger_N4_Obj.ShowDialog = DialogResult.OK Then
            'Restore initial prompt and baud rate
            Dim CommandString As Byte()
            If ResetLogger_N4_Obj.UseCurrentID Then
                Dim address As Byte() = N4_Tables(0)
                ' N4_Tables(0) must hold at least six bytes, since bytes 4 and 5 are copied into
                ' this command.
                CommandString = {&H57, &H43, &H0, 28, address(4), address(5)}
                CommsQueue_AddCommand(CommandString, EventHandlerTypes.CommsEvent.None, 1)
            End If
            ' These flags are copied from the dialog into shared state so the stages after the
            ' reset know whether to set the clock and clear profiles.
            N4_SetClockAfterReset = ResetLogger_N4_Obj.SetClock
            N4_ClearProfilesAfterReset = ResetLogger_N4_Obj.ClearProfiles

            N4_RestoreInitialBaudRate(1)

            CommandString = {&HC, &H40}
            CommsQueue_AddCommand(CommandString, EventHandlerTypes.CommsEvent.N4_FinishedReset, 1)
        End If
        ResetLogger_N4_Obj = Nothing
    End Sub

End Class
