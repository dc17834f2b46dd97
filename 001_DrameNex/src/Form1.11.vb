' Runs the Channels tab for a C4 logger. Handlers named after logger memory addresses decode bytes
' held in C4_Memory into the per-channel Scaling entries, the timebase controls and the live-input
' readings. They then refresh columns of C4_ChannelsTab_ListView. A live reading moves from
' Undefined to Possible, then to Waiting once a request is queued, then to FreshValue when
' CTabNewLiveInputValue stores it, and the per-second countdown turns it Stale and then Undefined
' again. Button enablement is recomputed by ChannelsTabUpdateUI whenever the selection or the
' live-input column changes. Zero and edit-value actions mark their target channels in the shared
' ChannelsToOffset array and then call OffsetChannels.
Option Explicit On

Imports DrameNex.Logger_C4_Protocol
Imports DrameNex.Form1a

Partial Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    ''' <summary>
    ''' Cleared and refilled by the edit-value and zero handlers just before each OffsetChannels
    ''' call, so it only holds the channels of the current action.
    ''' </summary>
    Dim ChannelsToOffset(7) As Boolean                                          'array of channels to be zeroed/offset
    ''' <summary>
    ''' C4_ChannelsTab_C4_StartTransient copies this into logger byte 2872.
    ''' </summary>
    Dim SaveTransientRate As Byte                                              'used to pass value from StartTransient subroutine to CQ command
    ''' <summary>
    ''' Holds the text passed to CTabNewLiveInputValue for each channel; every caller in this file
    ''' passes an empty string.
    ''' </summary>
    Dim CTabLiveMeter(7) As String

    ''' <summary>
    ''' Header texts for the eight list columns; CTabLVCreateColumns adds them in this order.
    ''' </summary>
    Const LV_MEASURAND As String = "Channel"
    Const LV_RANGE As String = "Range"
    Const LV_LASTLOG As String = "Last Log"
    Const LV_LIVEINPUT As String = "Live Input"
    Const LV_RATE As String = "Rate"
    Const LV_TOTALSS As String = "Total Since Start"
    Const LV_MEMORYUL As String = "Memory Used/Left"
    Const LV_THRESHOLD As String = "Threshold"

#Region "C4 CHANNELS TAB EVENT HANDLING"

    Private Sub C4_ChannelsTab_C4_M0040()

        ' Bit 128 of byte 96 flags a shaft encoder, and bit 32 of the same byte selects the second
        ' entry of TimeResComboBox.
        C4_ShaftEncoder = ((C4_Memory(96) And 128) > 0)
        C4_ShaftEncoderDisabled = False
        TimebaseLabel.Text = IIf(C4_ShaftEncoder And (CurrentFeatures_C4.FullHardwareOptions = False), "Shaft Encoder sampling interval:", "Timebase:")
        TimebaseValueComboBox.Text = CStr(C4_Memory(97))
        ' Byte 98 holds the timebase unit: 0 for seconds, 1 for minutes, 2 for hours. Any larger
        ' value is reset to seconds and queued back to the logger, so the combo box never gets an
        ' unknown unit.
        If C4_Memory(98) > 2 Then
            C4_Memory(98) = 0
            C4_CQAddWrite(98, 1, CommsEvent.None, 1)
        End If
        TimebaseUnitComboBox.Text = IIf(C4_Memory(98) = 0, "seconds", IIf(C4_Memory(98) = 1, "minutes", "hours"))
        TimeResComboBox.SelectedIndex = IIf(C4_Memory(96) And 32, 1, 0)

        Dim EventHiResChannelsEnabled As Boolean = False

        For Channel = 0 To 7
            With Scaling(Channel)
                ' Each channel has a definition byte at 80 plus twice the channel number, so
                ' channel 3 reads byte 86.
                Dim chd = C4_Memory(80 + (Channel * 2))

                ' Mask 143 keeps bit 7 and the low four bits of the definition byte and discards
                ' bits 4 to 6.
                .ChannelType = chd And 143

                Select Case .ChannelType
                    ' These types are both logged and readable live. Channel 0 is forced to
                    ' Shaft_Encoder when the encoder bit is set, but only if its stored type falls
                    ' in this group.
                    Case ChType.Event_LoRes, ChType.State, ChType.Count, ChType.Transient, ChType.Frequency, ChType.Voltage_LoRes, ChType.Shaft_Encoder, ChType.Summary_LoRes, ChType.Event_HiRes, ChType.Voltage_HiRes, ChType.Summary_HiRes
                        If Channel = 0 And C4_ShaftEncoder Then
                            .ChannelType = ChType.Shaft_Encoder
                        End If
                        .IsLogged = True
                        .LiveInput = True

                    Case ChType.State_Alarm, ChType.Index_Only
                        .IsLogged = False
                        .LiveInput = True

                    Case ChType.GSM_Cells, ChType.CSO_Echo, ChType.Debug_Log
                        .IsLogged = True
                        .LiveInput = False

                    Case Else
                        .IsLogged = False
                        .LiveInput = False
                End Select

                ' IsVoltage and IsPulse are derived after the Select, so they reflect any override
                ' made for channel 0.
                .IsVoltage = (.ChannelType = ChType.Voltage_LoRes Or .ChannelType = ChType.Voltage_HiRes Or .ChannelType = ChType.Summary_LoRes Or .ChannelType = ChType.Summary_HiRes)
                .IsPulse = (.ChannelType = ChType.Count Or .ChannelType = ChType.Index_Only Or .ChannelType = ChType.Event_LoRes Or .ChannelType = ChType.Event_HiRes)

                If .ChannelType = ChType.Event_HiRes Then
                    EventHiResChannelsEnabled = True
                End If
            End With
        Next

        ' Window limits are only fetched when a high-resolution event channel exists. The reply is
        ' tagged C4_M00FC, which matches the handler below that reads bytes 252 to 255.
        If EventHiResChannelsEnabled Then
            HiResEventGroupBox.Visible = True
            C4_CQAddRead(252, 4, CommsEvent.C4_M00FC, 1)
        End If

        ' The list is rebuilt only after every Scaling entry has its type and flags set.
        LVCreateChannels(C4_ChannelsTab_ListView, Form1a.LVCCType.AllEnabled, True)
    End Sub

    Private Sub C4_ChannelsTab_C4_M0060()

        ' Timebase settings are locked while logging. The window pickers are touched only once a
        ' valid window has been read.
        TimebaseValueComboBox.Enabled = Not Logging
        TimebaseUnitComboBox.Enabled = Not Logging
        TimeResComboBox.Enabled = Not Logging
        If HiResEventWindowValid Then
            HiResEventWindowStartDateTimePicker.Enabled = Not Logging
            HiResEventWindowEndDateTimePicker.Enabled = Not Logging
        End If
        ' Passing -1 re-evaluates live-input availability for all eight channels, because logging
        ' state changes it.
        PrepareLiveInputs(-1)
    End Sub

    Private Sub C4_ChannelsTab_C4_M0051()                                               'live input, alpha channel
        ' A value of 255 in byte 81 means there is no reading. Bit 0 of AutomaticLiveInput(0)
        ' marks the channel as automatically measured.
        If C4_Memory(81) < 255 Then
            AutomaticLiveInput(0) = AutomaticLiveInput(0) Or &H1
            ' Three 7-bit parts form a 21-bit reading. Values above 2^20 are treated as negative,
            ' so parts 127, 127, 127 give 2097151, which becomes -1.
            Dim totalVoltage As Double = 16384 * CLng(C4_Memory(81)) + 128 * C4_Memory(83) + CLng(C4_Memory(85))
            If totalVoltage > 1024 * 1024 Then
                totalVoltage -= 2097152
            End If

            CTabNewLiveInputValue(0, totalVoltage, "")
        End If
    End Sub

    Private Sub ChannelsTab_C4_M00A2()                                                  'channel type or range
        ' Both columns are refreshed for all channels (-1), because a type or range change alters
        ' the measurand text and the threshold.
        ChannelsTabLVUpdateColumn(LVColumnType.Measurand, -1, True)
        ChannelsTabLVUpdateColumn(LVColumnType.Threshold, -1, True)
    End Sub

    Private Sub C4_ChannelsTab_C4_M00FC()                                               'Hi Res Event Window limits.
        ' Hours are clamped to 23 and minutes to 59 because Date's constructor throws on
        ' out-of-range fields. A fixed calendar day only carries the time of day.
        If C4_Memory(252) > 23 Then C4_Memory(252) = 23
        If C4_Memory(253) > 59 Then C4_Memory(253) = 59
        If C4_Memory(254) > 23 Then C4_Memory(254) = 23
        If C4_Memory(255) > 59 Then C4_Memory(255) = 59
        HiResEventWindowStartDateTimePicker.Value = New Date(2000, 1, 1, C4_Memory(252), C4_Memory(253), 0)
        HiResEventWindowEndDateTimePicker.Value = New Date(2000, 1, 1, C4_Memory(254), C4_Memory(255), 0)
        HiResEventWindowValid = True 'only start recording limits later...can't do change if it's in the half-init stage.
        If Not Logging Then
            HiResEventWindowStartDateTimePicker.Enabled = True
            HiResEventWindowEndDateTimePicker.Enabled = True
        End If
        UpdateHiResEventAlldayLabel()
    End Sub

    Private Sub C4_ChannelsTab_C4_M0180()                                               'channel option
        ' Each of these single-column handlers refreshes every row (-1) for the column tied to its
        ' memory block.
        ChannelsTabLVUpdateColumn(LVColumnType.Rate, -1, True)
    End Sub

    Private Sub C4_ChannelsTab_C4_M0190()                                               'index total
        ChannelsTabLVUpdateColumn(LVColumnType.MemoryUsed, -1, True)
    End Sub

    Private Sub C4_ChannelsTab_C4_M0B38()                                               'channel range enhancement
        ChannelsTabLVUpdateColumn(LVColumnType.LastLog, -1, True)
    End Sub

    Private Sub C4_ChannelsTab_C4_StartTransient()                                      'start a transient capture on this channel
        ' Writes the rate prepared in SaveTransientRate into byte 2872 and queues that byte for
        ' sending.
        C4_Memory(2872) = SaveTransientRate
        C4_CQAddWrite(2872, 1, CommsEvent.None, 1)
        '2872 = transient rate
    End Sub
    Private Sub C4_ChannelsTab_C4_M23B2()                                               'automatic live input voltage, per channel.
        Dim go As Boolean = False

        ' Automatic readings are used only when byte 2872 is non-zero and the logger clock lies
        ' inside the window set by bytes 2889 to 2892.
        If C4_Memory(2872) > 0 Then
            Dim D_start As Date = TimeSerial(C4_Memory(2889), C4_Memory(2890), 0)
            Dim D_end As Date = TimeSerial(C4_Memory(2891), C4_Memory(2892), 0)

            If D_start = D_end Then
                go = True 'ignore when start = end, that means 24 hour live measurements and automatic measurments
            Else
                Dim D_now As Date = TimeSerial(LoggerClock.Hour, LoggerClock.Minute, LoggerClock.Second)

                ' When the end time is later than the start, the window is start up to but not
                ' including end. Otherwise it wraps past midnight: with 22:00 to 06:00, a time of
                ' 23:30 is inside and 12:00 is outside.
                If D_end > D_start Then
                    go = (D_now >= D_start And D_now < D_end)
                Else
                    go = (D_now >= D_start Or D_now < D_end)
                End If
            End If
        End If

        If go Then
            ' Divides a little-endian 16-bit value from bytes 9138/9139 by another from bytes
            ' 20508/20509, giving one shared reading for all channels.
            Dim Voltage As Double = CDbl(C4_Memory(9139) * 256 + C4_Memory(9138)) / CDbl(C4_Memory(20509) * 256 + C4_Memory(20508))
            For n As Integer = 0 To 7
                Dim ChToSamples As Short = C4_Memory(184 + n) 'in theory this is "C4_ChannelToSample(Channel)" but the CPU should also respect this. On the PC it jumps in 100ms intervals, just avoid using more fields than 7...

                ' Byte 184+n selects the channel's hardware source; only sources 0 to 7 index the
                ' trigger table at 196.
                If ChToSamples <= 7 Then
                    If C4_Memory(196 + ChToSamples) = 1 Then 'If analogue input trigger (8+)...
                        ' Adds 8 to the automatic flag so PrepareLiveInputs keeps the channel
                        ' readable while logging.
                        AutomaticLiveInput(n) += 8
                        ' Low-resolution voltage types scale the shared reading by 200 and
                        ' high-resolution or transient types by 12770; other types get no value.
                        Select Case Scaling(n).ChannelType
                            Case ChType.Voltage_LoRes, ChType.Summary_LoRes
                                CTabNewLiveInputValue(n, Int(Voltage * 200), "")
                            Case ChType.Transient, ChType.Frequency, ChType.Voltage_HiRes
                                CTabNewLiveInputValue(n, Int(Voltage * 12770), "")
                            Case Else
                        End Select
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub ChannelsTab_C4_NewPulseInputValue()
        ' Re-posts the value already stored for C4_IcmdChannel, which marks it fresh, restarts its
        ' countdown and refreshes its cell.
        CTabNewLiveInputValue(C4_IcmdChannel, Form1a.CTabLiveInputValue(C4_IcmdChannel), "")
    End Sub

#End Region

#Region "CHANNELS TAB PC HANDLING"

    Private Sub SecondsTickTimer_C4_ChannelsTab()

        ' Counts each channel's persistence timer down by one per call. With 32 ticks left the
        ' value turns stale and the automatic flag is cleared; at 0 the state returns to
        ' Undefined.
        For Channel As Integer = 0 To 7
            If LiveInputPersistTimer(Channel) > 0 Then
                LiveInputPersistTimer(Channel) -= 1
                Select Case LiveInputPersistTimer(Channel)
                    Case 32
                        Form1a.CTabLiveInputState(Channel) = LIstate.StaleValue
                        AutomaticLiveInput(Channel) = Nothing
                        PrepareLiveInputs(Channel)
                    Case 0
                        Form1a.CTabLiveInputState(Channel) = LIstate.Undefined
                        PrepareLiveInputs(Channel)
                End Select
            End If
        Next
    End Sub

    Private Sub CTabLVCreateColumns()
        ' Clearing the items as well as the columns leaves an empty list for LVCreateChannels to
        ' fill.
        C4_ChannelsTab_ListView.Columns.Clear()
        C4_ChannelsTab_ListView.Columns.Add(LV_MEASURAND, 100)
        C4_ChannelsTab_ListView.Columns.Add(LV_RANGE, 100)
        C4_ChannelsTab_ListView.Columns.Add(LV_LASTLOG, 100)
        C4_ChannelsTab_ListView.Columns.Add(LV_LIVEINPUT, 100)
        C4_ChannelsTab_ListView.Columns.Add(LV_RATE, 100)
        C4_ChannelsTab_ListView.Columns.Add(LV_TOTALSS, 100)
        C4_ChannelsTab_ListView.Columns.Add(LV_MEMORYUL, 100)
        C4_ChannelsTab_ListView.Columns.Add(LV_THRESHOLD, 100)
        C4_ChannelsTab_ListView.Items.Clear()
    End Sub

    Friend Sub ChannelsTabLVUpdateColumn(ByVal columntype As Short, ByVal thischannel As Short, ByVal allowcreate As Boolean)
        ' The column type is passed both as column index and as type. A channel of -1 is used by
        ' callers to mean every channel.
        LVUpdateColumn(C4_ChannelsTab_ListView, columntype, columntype, thischannel, allowcreate)

        ' Live-input changes also re-run the button logic, because the edit-value button depends
        ' on the live-input state.
        If columntype = LVColumnType.LiveInput Then
            ChannelsTabUpdateUI()
        End If
    End Sub

    ''' <summary>
    ''' A thischannel of -1 walks channels 0 to 7; any other value handles only that channel, since
    ''' the Loop Until exits after one pass.
    ''' </summary>
    Private Sub PrepareLiveInputs(ByVal thischannel As Short)
        Dim driver As Short
        If thischannel = -1 Then driver = 0 Else driver = thischannel
        Do
            With Scaling(driver)
                If .LiveInput Then
                    ' A live reading is allowed when not logging, for pulse channels, or when
                    ' automatic measurement is flagged. An Undefined state becomes Possible, while
                    ' Fresh, Stale and Waiting states are left alone. Disallowed channels are
                    ' forced back to Undefined.
                    If Not Logging Or .IsPulse Or AutomaticLiveInput(driver) > 0 Then
                        If CTabLiveInputState(driver) = LIstate.Undefined Then
                            CTabLiveInputState(driver) = LIstate.Possible
                            LiveInputPersistTimer(driver) = 0
                        End If
                    Else
                        CTabLiveInputState(driver) = LIstate.Undefined
                        LiveInputPersistTimer(driver) = 0
                    End If
                    ChannelsTabLVUpdateColumn(LVColumnType.LiveInput, driver, True)
                End If
            End With
            driver += 1
        Loop Until thischannel <> -1 Or driver > 7
    End Sub

    Friend Sub CTabNewLiveInputValue(ByVal channel As Short, ByVal value As Double, ByVal s As String)
        ' Stores the value, marks it fresh and restarts the countdown at LIVEINPUTPERSISTTIME, so
        ' SecondsTickTimer_C4_ChannelsTab later ages it.
        CTabLiveInputValue(channel) = value
        CTabLiveMeter(channel) = s
        CTabLiveInputState(channel) = LIstate.FreshValue
        LiveInputPersistTimer(channel) = LIVEINPUTPERSISTTIME
        ChannelsTabLVUpdateColumn(LVColumnType.LiveInput, channel, True)
    End Sub

    Private Sub ChannslsTabListView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles C4_ChannelsTab_ListView.GotFocus
        ' While the list has focus, custom colors are removed so the native selection highlight
        ' shows. On losing focus the selected rows are painted with highlight colors so the
        ' selection stays visible.
        For Each li In C4_ChannelsTab_ListView.Items
            li.BackColor = SystemColors.Window
            li.ForeColor = SystemColors.WindowText
        Next
    End Sub

    Private Sub ChannslTabListView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles C4_ChannelsTab_ListView.LostFocus
        For Each li In C4_ChannelsTab_ListView.SelectedItems
            li.BackColor = SystemColors.Highlight
            li.ForeColor = SystemColors.HighlightText
        Next
    End Sub

    Private Sub ChannelsTabListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles C4_ChannelsTab_ListView.SelectedIndexChanged
        ChannelsTabUpdateUI()
    End Sub

    Private Sub ChannelsTabUpdateUI()
        Dim firstSelectedChannel As Short
        Dim selectedchannel(7) As Boolean
        ' FindSelectedChannels returns the count, the first selected channel and a per-channel
        ' flag array.
        Dim selectedChannels As Short = FindSelectedChannels(C4_ChannelsTab_ListView, firstSelectedChannel, selectedchannel)

        Dim isSingleChannel As Boolean = False
        Dim CTabLiveInputAvailable As Boolean = False
        'showing grey if nothing selected.
        Dim CTabShowEditOffset As Boolean = False

        ' Live input is offered whenever channels exist and WiFi is off, even with nothing
        ' selected, because the click handler then treats every channel as chosen.
        If CTabChannelsAvailable And Not WiFiEnabled Then
            CTabLiveInputAvailable = True

            If selectedChannels = 1 Then
                isSingleChannel = True
                Select Case Form1a.CTabLiveInputState(firstSelectedChannel)
                    Case LIstate.FreshValue, LIstate.StaleValue
                        ' Editing a value needs exactly one selected channel with a fresh or stale
                        ' reading, no logging in progress, and an editable output offset.
                        If Logging = False Then
                            CTabShowEditOffset = Scaling(firstSelectedChannel).OutputOffsetEditable
                        End If
                End Select
            End If
        End If
        CTabEditChannelContextMenuItem.Enabled = isSingleChannel
        CTabEditChannelButton.Enabled = isSingleChannel

        CTabLiveInputContextMenuItem.Enabled = CTabLiveInputAvailable
        CTabLiveInputButton.Enabled = CTabLiveInputAvailable

        CTabEditValueContextMenuItem.Enabled = CTabShowEditOffset
        CTabEditValueButton.Enabled = CTabShowEditOffset

    End Sub

#End Region

#Region "CHANNELS LIVE INPUT"
    Private Sub CTabLiveInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTabLiveInputButton.Click, CTabLiveInputContextMenuItem.Click
        ' Clears any earlier cancel so a new request round starts; CTabCancelInputButton_Click
        ' sets it again.
        C4_CancelInput = False
        Dim firstSelectedChannel As Short
        Dim selectedchannel(7) As Boolean
        Dim selectedChannels As Short = FindSelectedChannels(C4_ChannelsTab_ListView, firstSelectedChannel, selectedchannel)

        Dim contextLiveInputPulseChannel As Short = -1
        For Channel As Integer = 0 To 7
            ' An empty selection counts as all eight channels. Channels already measured
            ' automatically are skipped.
            If selectedchannel(Channel) Or selectedChannels = 0 Then 'hmm little hack - all empty when 0 all selected (at present 0 = invalid/not empty)
                With Scaling(Channel)
                    If .LiveInput Then
                        If AutomaticLiveInput(Channel) = 0 Then
                            If Scaling(Channel).IsPulse Then
                                If contextLiveInputPulseChannel = -1 Then
                                    contextLiveInputPulseChannel = Channel
                                End If
                            Else
                                ' Analogue channels are requested unless already Waiting or
                                ' holding a fresh value. Command 73 carries 49 plus the channel
                                ' number, so channel 2 sends 51.
                                Select Case CTabLiveInputState(Channel)
                                    Case LIstate.Undefined, LIstate.Possible, LIstate.StaleValue
                                        CommsQueue_AddCommand({73, CByte(49 + Channel)}, CommsEvent.None, 1) 'analogue live input (0...7) - send 49 + channel -1 = 48 + channel 'to return value on IDC (48...55)
                                        CTabLiveInputState(Channel) = LIstate.Waiting
                                        LiveInputPersistTimer(Channel) = 0
                                        ChannelsTabLVUpdateColumn(LVColumnType.LiveInput, Channel, True)                     'could do this later still but for now let's have it explicit
                                End Select
                            End If
                        End If
                    End If
                End With
            End If
        Next

        ' Only the first selected pulse channel is requested, and not while it is already Waiting.
        ' With pulse channels 2 and 5 selected, only channel 2 is asked for.
        If contextLiveInputPulseChannel >= 0 Then
            If CTabLiveInputState(contextLiveInputPulseChannel) <> LIstate.Waiting Then
                CommsQueue_AddCommand({73, CByte(49 + contextLiveInputPulseChannel)}, CommsEvent.None, 1) 'analogue live input (0...7) - send 49 + channel -1 = 48 + channel 'to return value on IDC (48...55)
                CTabLiveInputState(contextLiveInputPulseChannel) = LIstate.Waiting
                LiveInputPersistTimer(contextLiveInputPulseChannel) = 0
                ChannelsTabLVUpdateColumn(LVColumnType.LiveInput, contextLiveInputPulseChannel, True)                     'could do this later still but for now let's have it explicit
            End If

        End If

    End Sub

    Private Sub CTabCancelInputButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTabCancelInputButton.Click, CTabCancelInputContextMenuItem.Click
        C4_CancelInput = True
    End Sub
#End Region

#Region "OFFSET/ZERO CHANNEL"

    Private Sub CTabEditValueButton_Click(sender As Object, e As EventArgs) Handles CTabEditValueButton.Click, CTabEditValueContextMenuItem.Click
        Dim singlechannel As Short
        Dim mInputBox As New EditValueForm
        Dim selectedChannels(7) As Boolean


        ' The button is enabled only for a single selection, so the first selected channel is the
        ' one edited.
        FindSelectedChannels(C4_ChannelsTab_ListView, singlechannel, selectedChannels)
        FormInUse = True
        mInputBox.TitleLabel.Text = "Edit " & C4_GetMeasurand(singlechannel) & " value"
        mInputBox.ValueTextBox.Text = ScaledValueToString(Scaling(singlechannel), CTabLiveInputValue(singlechannel), 1, True, False)
        mInputBox.UnitsLabel.Text = Scaling(singlechannel).MeasurementUnit
        Dim answer As DialogResult = mInputBox.ShowDialog
        ' The current culture's decimal separator is swapped for a point, so "1,5" in a comma
        ' culture reaches OffsetChannels as "1.5".
        Dim newValue As String = mInputBox.ValueTextBox.Text.Replace(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, ".")
        FormInUse = False
        If answer = Windows.Forms.DialogResult.OK Then

            Array.Clear(ChannelsToOffset, 0, ChannelsToOffset.Length)
            ChannelsToOffset(singlechannel) = True                                          'Include selected channel in list
            If CurrentFeatures_C4.FullHardwareOptions Then
                Dim j As New List(Of String)                                                 'Search if there's other channels using same hardware
                ' Channels whose source byte matches in the low six bits share hardware with the
                ' edited channel. Channels whose ShadowChannel is not -1 are left out.
                Dim s As Short = C4_Memory(184 + singlechannel) And 63                       'Collect this channel's source
                For n As Integer = 0 To 7
                    If n <> singlechannel AndAlso s = (C4_Memory(184 + n) And 63) Then      'Other channels with same source (this also skips the impicit case of singlechannel using its manual scaling)
                        If C4_LoggerNotepad.ScalingFields(n, 2).ShadowChannel = -1 Then         ' Of those, skip channels using implicit scaling
                            ChannelsToOffset(n) = True                                          'Add other channel using same hardware, with explict channel scaling
                            j.Add(C4_GetMeasurand(n) & BracketedChannel(n))
                        End If
                    End If
                Next
                If j.Count > 0 Then
                    Dim lf As String = ConvertTermListToText(j)
                    ' OkCancel combined with AbortRetryIgnore gives Yes/No/Cancel buttons. Cancel
                    ' abandons the edit, Yes keeps all the shared channels, and No narrows the
                    ' list back to the edited channel.
                    Dim answer2 As MsgBoxResult = MsgBox("The selected " & C4_GetMeasurand(singlechannel) & BracketedChannel(singlechannel) & " channel uses the same hardware as " & lf & "." & vbCr & vbLf & "Yes = apply same edited value to all these channels (recommended)" & vbCr & vbLf & "No = apply edited value to just selected channel",
                                        MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question)                                           ' Ask that question
                    Select Case answer2
                        Case MsgBoxResult.Cancel
                            Exit Sub
                        Case MsgBoxResult.Yes
                        Case MsgBoxResult.No
                            Array.Clear(ChannelsToOffset, 0, ChannelsToOffset.Length)
                            ChannelsToOffset(singlechannel) = True
                    End Select
                End If
            End If                                                                          'End extent of offset when sharing hardware...

            OffsetChannels(newValue)
        End If
    End Sub

    Private Sub ZeroButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZeroButton.Click, ZeroToolStripMenuItem.Click
        If CTabChannelsAvailable Then
            Dim firstSelectedChannel As Short
            Dim selectedChannel(7) As Boolean
            Dim selectedChannels As Short = FindSelectedChannels(C4_ChannelsTab_ListView, firstSelectedChannel, selectedChannel)
            Dim ln As New List(Of String)                                               'List of Channels to be zeroed, can't zero event/state....
            Dim lf As String

            Array.Clear(ChannelsToOffset, 0, ChannelsToOffset.Length)
            For Channel As Integer = 0 To 7
                ' No selection means all channels. Only frequency, voltage, summary low-resolution
                ' and transient types with an editable offset can be zeroed.
                If selectedChannel(Channel) Or selectedChannels = 0 Then                    'Did the user select this channel ?
                    Select Case Scaling(Channel).ChannelType
                        Case ChType.Frequency, ChType.Summary_LoRes, ChType.Voltage_LoRes, ChType.Voltage_HiRes, ChType.Transient
                            If Scaling(Channel).OutputOffsetEditable Then                   'Are we offsetable alltogether (i.e. measurand and not an unresolved channel)?
                                ChannelsToOffset(Channel) = True
                                ln.Add(C4_GetMeasurand(Channel) & BracketedChannel(Channel))
                            End If
                    End Select
                End If
            Next
            If ln.Count = 0 Then
                MsgBox("No channels suitable for zeroing", MsgBoxStyle.Information)
                Exit Sub
            End If
            lf = ConvertTermListToText(ln)

            If CurrentFeatures_C4.FullHardwareOptions Then
                ' cl2 gathers channels that share a source with any channel already marked.
                ' Checking it prevents one channel being listed twice when two marked channels
                ' share a source. These extra channels are added whatever their type.
                Dim cl2(7) As Boolean
                Array.Clear(cl2, 0, ChannelsToOffset.Length)
                Dim l As New List(Of String)
                For c1 As Integer = 0 To 7                                                        ' Loop channels to offset.
                    If ChannelsToOffset(c1) Then
                        Dim s As Short = C4_Memory(184 + c1) And 63                                 '  collect their common sources
                        For c2 As Integer = 0 To 7                                                  '  find channels with same source
                            If Not ChannelsToOffset(c2) And Not cl2(c2) AndAlso s = (C4_Memory(184 + c2) And 63) Then   '  Not already in list, not elsewhere in list added earlier
                                If C4_LoggerNotepad.ScalingFields(c2, 2).ShadowChannel = -1 Then            '   Don't add channels that use implicit scaling rather than their own explicit config
                                    cl2(c2) = True
                                    l.Add(C4_GetMeasurand(c2) & BracketedChannel(c2))
                                End If
                            End If
                        Next
                    End If
                Next
                If l.Count > 0 Then
                    Dim lf2 As String = ConvertTermListToText(l)
                    Select Case MsgBox("The selected " & lf & " channel" & IIf(ln.Count > 1, "s use", " uses") & " the same hardware as " & lf2 & "." & vbCr & vbLf & "Yes = zero all these channels (recommended)" & vbCr & vbLf & "No = zero just the selected channel" & IIf(ln.Count > 1, "s", ""),
                                        MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question)                                           ' Ask that question
                        Case MsgBoxResult.Cancel
                            Exit Sub
                        ' On Yes the shared channels are merged in and the name list is rebuilt in
                        ' channel order for the final prompt.
                        Case MsgBoxResult.Yes                                   'move all channels with shared HW into the list of channels to output...
                            ln.Clear()
                            For c = 0 To 7
                                If cl2(c) Then ChannelsToOffset(c) = True
                                If ChannelsToOffset(c) Then ln.Add(C4_GetMeasurand(c) & BracketedChannel(c))
                            Next
                            lf = ConvertTermListToText(ln)
                        Case MsgBoxResult.No
                    End Select
                End If
            End If
            ' The final confirmation defaults to No; only an explicit Yes applies a zero offset.
            If MsgBox(lf & " to be zeroed." & vbCr & vbLf & "Ensure 'zero' is applied to the inputs, e.g. no pressure." & vbCr & vbLf & "Proceed ?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then OffsetChannels("0")
        End If
    End Sub

    ''' <summary>
    ''' Joins names with commas and a final "and": one name is returned alone, two become "A and B",
    ''' three become "A, B, and C", and an empty list gives "".
    ''' </summary>
    Private Function ConvertTermListToText(ByRef ls As List(Of String)) As String
        Select Case ls.Count
            Case 0
                ConvertTermListToText = ""
            Case 1
                ConvertTermListToText = ls(0)
            Case 2
                ConvertTermListToText = ls(0) & " and " & ls(1)
            Case Else                                                                       'Build List of Selected Channels into string: lf
                Dim l As String = ""
                For n As Integer = 0 To ls.Count - 2
                    l = l & ls(n) & ", "
                Next
                ConvertTermListToText = l & "and " & ls(ls.Count - 1)
        End Select
    End Function

    ''' <summary>
    ''' Converts the 0-based channel to the 1-based label shown to users, so channel 0 becomes
    ''' "[1]".
    ''' </summary>
    Private Function BracketedChannel(ByVal channel As Short) As String
        BracketedChannel = "[" & CStr(channel + 1) & "]"
    End Function

#End Region

End Class
