' Edits the setup of the logger's eight channels: type, source, rate, name and range controls are
' checked, turned into bytes in ConfigMemory and text in ConfigNotepad, and then queued to the
' logger. CheckRates derives one shared TimeBase from the rates of the regular channels and shows
' warning icons. UpdateSaveButton turns Save and Show Changes off while any type or rate icon is
' visible. CommitUItoConfigMemory stores each rate as a multiple of TimeBase, so it relies on
' TimeBase having been set first, by CheckRates or by the shaft encoder interval box. Each
' channel's settings icon records ChannelToEdit, and every context-menu handler acts on that
' channel.
Partial Public Class ConfigureEditForm
    Inherits System.Windows.Forms.Form

#Region "Variables"
    ''' <summary>
    ''' Channel types as the type combo boxes offer them. GetTypeFromCB returns the loop index whose
    ''' TypeText entry matches, so TypeText must list its texts in this same numeric order.
    ''' </summary>
    Enum TTI As Integer
        Disabled = 0                    ' Channel disabled
        State_Alarm = 1
        Index_Only = 2                  ' Only time, no data
        CSO_Echo = 3
        GSM_Cells = 4
        Debug_Log = 5
        ''' <summary>
        ''' Count is a channel type, not a count of the members.
        ''' </summary>
        Count = 6
        Event_LoRes = 7
        Event_HiRes = 8                 ' Event channel, High Resolution
        Analog_LoRes_Spot = 9           ' Voltage, Low Resolution, spot samples
        Analog_LoRes_Avrg = 10          ' Voltage, Low Resolution, averaged samples
        Analog_LoRes_Sum = 11           ' Voltage, Low Resolution, summary info
        Analog_HiRes_Spot = 12          ' Voltage, High Resolution, spot samples
        Analog_HiRes_Avrg = 13          ' Voltage, High Resolution, averaged samples
        Analog_HiRes_Sum = 14           ' Voltage, High Resolution, summary info
        Frequency = 15
        State = 16                      ' State Channel
        Shaft_Encoder = 17
        Transient = 18
    End Enum

#End Region
#Region "Private/Protected Subs and Functions"
    ''' <summary>
    ''' With full hardware options the name comes from the source byte selected for the channel;
    ''' otherwise it comes from the channel number and FlowNamingBase. An empty string is returned
    ''' for any combination not listed.
    ''' </summary>
    Private Function GetDefaultName(ByVal channel As Int16) As String
        Dim mem As Byte             ' Memory contents
        Dim flow As Byte            ' Used to count the number of flow channels
        Dim index As Int32          ' index counter
        Dim counter_temp As Byte    ' A counter used temporarily to calculate default names for

        If CurrentFeatures_C4.FullHardwareOptions = True Then
            mem = SourceArray(channel, SourceComboBoxes(channel).SelectedIndex)
            ' A low nibble below 8 marks an input, and bits 0–2 give a counter index. For example,
            ' mem = &H12 gives counter_temp = 2, and the byte at 198 then chooses the naming
            ' family.
            If (mem And &HF) < 8 Then
                ' Handle channels assigned to ADC inputs
                ' 1. Get memory contents - gives us counter index than contains the tag for the current channel.
                counter_temp = mem And &H7
                flow = C4_Memory(196 + counter_temp)
                Select Case flow
                    Case 0 ' Flow
                        If FlowNamingBase = -1 Then
                            Return "Input " & counter_temp + 1
                        Else
                            'Find out how many flow channels there are.
                            flow = 0
                            ' Counts the zero selector bytes up to and including this index, so
                            ' the number is the input's position among flow inputs. For example,
                            ' bytes 0, 3, 0 at offsets 196 to 198 with counter_temp 2 give "Flow
                            ' 2".
                            For index = 0 To counter_temp
                                If C4_Memory(196 + index) = 0 Then
                                    flow += 1
                                End If
                            Next
                            Return "Flow " & flow
                        End If
                    Case 1, 2, 3 ' Pressure
                        ' Here flow still holds the selector (1 to 3), and that selector becomes
                        ' the number in the name. Bits 4–5 of mem choose between pressure and
                        ' water temperature, and any other value gives "".
                        Select Case (mem And &H30) >> 4
                            Case 0 ' Pressure
                                Return "Pressure " & flow
                            Case 1 ' Water Temperature
                                Return "Water temp " & flow
                            Case Else
                                Return ""
                        End Select
                    Case 4, 5 ' Encoder
                        Select Case (mem And &H30) >> 4
                            Case 0 ' Encoder
                                ' Subtracting 3 turns selectors 4 and 5 into numbers 1 and 2.
                                Return "Encoder " & flow - 3
                            Case 1 ' Water Temperature
                                Return "Water temp " & flow - 3
                            Case Else
                                Return ""
                        End Select
                    Case Else
                        Return ""
                End Select
            Else ' Internal battery
                ' The whole byte is matched here, so the upper bits count. &H8 and &H18 differ
                ' only in bit 4, yet they give different names.
                Select Case mem
                    Case &H8
                        Return "Int batt"
                    Case &H18
                        Return "Ext batt"
                    Case &H28
                        Return "Ext batt sense"
                    Case &H38
                        Return "HLC"
                    Case &H9
                        Return "Ext supply"
                    Case &H19
                        Return "Charge factor"
                    Case &HA
                        Return "Signal"
                    Case &H1A
                        Return "Modem voltage"
                    Case &HB
                        Return "Int temp"
                    Case &H1B
                        Return "Pump"
                    Case &H2B
                        Return "Exhaust valve"
                    Case &H3B
                        Return "Inlet valve"
                    Case Else
                        Return ""
                End Select
            End If
        Else
            If FlowNamingBase = -1 Then
                Return "Input " & channel + 1
            Else
                ' For example, FlowNamingBase 2 and channel 3 give "Flow 2". Channels below the
                ' base would give zero or negative numbers.
                Return "Flow " & (channel - FlowNamingBase) + 1
            End If
        End If
    End Function

    ''' <summary>
    ''' A channel is enabled unless its source text contains "Unassigned", or channel 0 is a shaft
    ''' encoder in shaft-encoder-only mode and this is another channel. A disabled channel has its
    ''' logging box unchecked and greyed out.
    ''' </summary>
    Private Function CheckChannelEnabled(ByVal channel As Int16) As Boolean
        Dim channelEnabled As Boolean

        channelEnabled = Not CStr(SourceComboBoxes(channel).SelectedItem).Contains("Unassigned") And _
                         Not (CurrentTTI(0) = ConfigureEditForm.TTI.Shaft_Encoder And ShaftEncoderOnly And channel > 0)
        If channelEnabled = False Then ' Disabled
            EnableLoggingCheckBoxes(channel).Checked = False
        End If
        EnableLoggingCheckBoxes(channel).Enabled = channelEnabled
        Return channelEnabled
    End Function ' CheckChannelEnabled()

    ''' <summary>
    ''' Finds the TTI whose TypeText entry equals the type box's selected text. The result is -1
    ''' when no entry matches.
    ''' </summary>
    Private Function GetTypeFromCB(ByVal channel As Int16) As TTI
        Dim str As String ' Temporary string used for comparisons
        Dim i As TTI      ' Loop counter

        str = TypeComboBoxes(channel).SelectedItem
        For i = TTI.Disabled To TypeText.Length - 1
            If str = TypeText(i) Then
                Return i
            End If
        Next
        Return -1
    End Function ' GetTypeFromCB()

    ''' <summary>
    ''' defaultrate is on the TimeBase scale and is multiplied by 10 for display, the inverse of the
    ''' \ 10 applied in CheckRates. A zero rate leaves a regular channel with no selection, which
    ''' CheckRates then reports as invalid.
    ''' </summary>
    Private Sub SetRateInCB(ByVal channel As Int16, _
                            ByVal defaultrate As UInt32)
        Dim rateCB As System.Windows.Forms.ComboBox ' Reference to the Rate combobox for the current channel

        rateCB = RateComboBoxes(channel) ' Lookup combo box based on index
        If IsRegular(channel) Then ' Regular
            rateCB.Enabled = True
            If defaultrate > 0 Then
                rateCB.Text = RateToString(defaultrate * 10)
            Else
                rateCB.SelectedIndex = -1
            End If
        Else
            ' State/alarm channels are fixed at "1 min" and locked. All other non-regular types
            ' get a blank, locked rate box.
            If CurrentTTI(channel) = TTI.State_Alarm Then
                rateCB.Enabled = False
                rateCB.SelectedItem = "1 min"
            Else
                rateCB.Enabled = False
                rateCB.SelectedIndex = -1
            End If
        End If
        rateCB = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds TimeBase and each channel's rate warning from the rate boxes. Rates are divided by
    ''' 10 to match the TimeBase scale. TimeBase starts as the smallest rate of the regular
    ''' non-state/alarm channels and is then changed until it divides every such rate.
    ''' </summary>
    Private Sub CheckRates(ByRef preservetimebase As Boolean)
        Dim timebaseError As Boolean ' True if an error is detected with the timebase selected.
        Dim rates As UInt32() ' Holds the rates for each channel.
        Dim i As Int16        ' Loop counter
        Dim j As Int16        ' Index used while searching through available rates.
        Dim timebaseChanged As Boolean ' Will be set to True if the timebase was changed due to errors with the combination of selected channels.
        Dim rateCB As ComboBox ' Reference to the current Rate combobox.

        ' Clear warning flags
        timebaseError = False

        ' Force required rate plans.
        For Each pb As PictureBox In RateWarningPictureBoxes
            pb.Visible = False
        Next
        ' In shaft-encoder-only mode the timebase comes from the sampling-interval box, starting
        ' at 1 unless preserved. The jump skips every per-channel check, so the rate icons cleared
        ' above stay hidden.
        If CurrentTTI(0) = TTI.Shaft_Encoder Then
            ShaftEncoderSamplingIntervalPanel.Enabled = True
            If ShaftEncoderOnly Then
                ShaftEncoderSamplingIntervalComboBox.Enabled = True
                If preservetimebase = False Then
                    TimeBase = 1
                End If
                PopulateSESamplingIntervalComboBoxList()
                timebaseError = True
                GoTo ShowTimebase
            Else
                ShaftEncoderSamplingIntervalComboBox.Enabled = False
                PopulateSESamplingIntervalComboBoxList()
            End If
        Else
            ShaftEncoderSamplingIntervalPanel.Enabled = False
            ShaftEncoderSamplingIntervalComboBox.SelectedIndex = -1
        End If
        ' 100000 is only the starting point for the minimum search. If no channel lowers it,
        ' timebaseError stays False and the timebase label is blank.
        If preservetimebase = False Then
            TimeBase = 100000
        End If

        'Fill array with rates, excluding 1 second rate.
        ReDim rates(7)
        For i = 0 To 7
            rates(i) = 0
            RateWarnings(i) = ""
            rateCB = RateComboBoxes(i)
            If IsRegular(i) Then
                If rateCB.SelectedIndex = -1 Then
                    RateWarnings(i) = "Invalid rate. Choose a valid one"
                Else
                    ' timebaseError becomes True once any rate takes part. Despite its name, it
                    ' only decides whether TimebaseLabel shows the value.
                    If CurrentTTI(i) <> TTI.State_Alarm Then ' Do not include in timebase calculation if not a state/alarm
                        rates(i) = GetRateFromCB(RateComboBoxes(i)) \ 10
                        timebaseError = True
                        If rates(i) < TimeBase Then
                            TimeBase = rates(i)
                        End If
                    End If
                End If
            End If
            rateCB = Nothing
        Next

        ' Find AvailableRate index the same as the memory value
        For j = 0 To AvailableRates.Length - 1
            If TimeBase = AvailableRates(j) \ 10 Then
                Exit For
            End If
        Next

        ' Ensure fastest timebase is matching rate factor
        timebaseChanged = False
        ' When a rate is not a multiple of TimeBase, TimeBase moves to the next AvailableRates
        ' entry, and i = -1 makes Next restart the scan at channel 0. For example, rates 20 and 30
        ' with 10 as the entry after 20 give TimeBase 10.
        For i = 0 To 7
            If (rates(i) > 0) Then
                If (rates(i) Mod TimeBase) > 0 Then
                    j += 1
                    TimeBase = AvailableRates(j) \ 10
                    timebaseChanged = True
                    i = -1
                End If
            End If
        Next

        ' Warn if state channel does not have same timebase.
        For i = 0 To 7
            ' A state channel without a valid rate has rates(i) = 0, which differs from any
            ' nonzero TimeBase, so it gets this warning too.
            If CurrentTTI(i) = TTI.State And rates(i) <> TimeBase Then
                RateWarnings(i) = "State channels must all use the same rate," & vbCrLf & "the fastest common factor of all channels"
            End If
        Next

        ' Warn if channel rate is less than the maximum rate factor (254) of the fastest of the other channels.
        For i = 0 To 7
            If rates(i) > 0 Then
                ' The stored per-channel value is the rate divided by TimeBase, limited here to
                ' 254. For example, TimeBase 1 with a rate of 300 gives a multiple of 300, so a
                ' warning is set.
                If rates(i) > 254 * TimeBase Then
                    Dim timebasedesc As String
                    timebasedesc = CStr(IIf(timebaseChanged, "fastest common factor", "fastest rate"))
                    RateWarnings(i) = "Rate cannot be slower than 254 x " & timebasedesc & " (" & RateToString(TimeBase * 10) & ")"
                End If
            End If
        Next

        ' If any channels have rate warnings then show the exclamation marks.
        For i = 0 To 7
            If RateWarnings(i) <> "" Then
                RateWarningPictureBoxes(i).Visible = True
            End If
        Next

ShowTimebase:
        ' The label shows TimeBase multiplied back by 10 to the combo-box scale. Any visible icon
        ' then disables Save in UpdateSaveButton.
        TimebaseLabel.Text = CStr(IIf(timebaseError, RateToString(TimeBase * 10), ""))
        UpdateSaveButton()
    End Sub ' CheckRates()

    ''' <summary>
    ''' Regular types are the ones that take a rate from the rate box. Only these types feed
    ''' TimeBase, get rate warnings and have a rate multiple written to memory.
    ''' </summary>
    Private Function IsRegular(ByVal channel As Int16) As Boolean
        Select Case CurrentTTI(channel)
            Case TTI.Count, _
                 TTI.Analog_LoRes_Spot, _
                 TTI.Analog_LoRes_Avrg, _
                 TTI.Analog_LoRes_Sum, _
                 TTI.Analog_HiRes_Spot, _
                 TTI.Analog_HiRes_Avrg, _
                 TTI.Analog_HiRes_Sum, _
                 TTI.Frequency, _
                 TTI.State, _
                 TTI.Shaft_Encoder
                Return True
            Case Else
                Return False
        End Select
    End Function ' IsRegular()

    ''' <summary>
    ''' Decides whether the scaling and notepad menu item is offered. Disabled, CSO_Echo, GSM_Cells
    ''' and Debug_Log are the only types excluded.
    ''' </summary>
    Private Function IsScaled(ByVal channel As Int16)
        Select Case CurrentTTI(channel)
            Case TTI.State_Alarm, TTI.Index_Only, TTI.Count, _
                    TTI.Event_LoRes, TTI.Event_HiRes, TTI.Analog_LoRes_Spot, TTI.Analog_LoRes_Avrg, _
                    TTI.Analog_LoRes_Sum, TTI.Analog_HiRes_Spot, TTI.Analog_HiRes_Avrg, _
                    TTI.Analog_HiRes_Sum, TTI.Frequency, TTI.State, TTI.Shaft_Encoder, TTI.Transient
                Return True
            Case Else
                Return False
        End Select
    End Function ' IsScaled()

    ''' <summary>
    ''' The general notepad is edited on a copy, with channel -1 marking it as general. Changes are
    ''' copied back only on OK, so Cancel leaves ConfigNotepad as it was.
    ''' </summary>
    Private Sub SettingsPictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GeneralSettingsPictureBox.Click
        Dim notepadform As New EditNotepadForm
        notepadform.Channel = -1
        ConfigNotepad.CopyTo(notepadform.ENF_Notepad)
        If notepadform.ShowDialog = Windows.Forms.DialogResult.OK Then
            notepadform.ENF_Notepad.CopyTo(ConfigNotepad)
        End If
        notepadform = Nothing
    End Sub ' GeneralSettingsPictureBox.Click()

    Private Sub ChannelSettingsPictureBox_Click(ByVal sender As System.Windows.Forms.PictureBox, ByVal e As System.EventArgs) Handles Ch1_SettingsPictureBox.Click, Ch2_SettingsPictureBox.Click, Ch3_SettingsPictureBox.Click, Ch4_SettingsPictureBox.Click, Ch5_SettingsPictureBox.Click, Ch6_SettingsPictureBox.Click, Ch7_SettingsPictureBox.Click, Ch8_SettingsPictureBox.Click
        ' The icon's Tag holds the channel index 0–7 that every menu handler below uses to index
        ' the per-channel arrays.
        ChannelToEdit = sender.Tag
        SettingsContextMenuStrip.Show(sender, 0, 0)
    End Sub ' ChX_SettingsPictureBox.Click()

    ''' <summary>
    ''' Joins the typed channel names and ranges to the measurand and range fields of ConfigNotepad. A
    ''' channel with a typed name and no scaling line gets one, laid out as EditNotepadForm writes it.
    ''' </summary>
    Private Sub JoinNamesAndRanges()
        For i As Short = 0 To 7
            Dim line As Short = 4 + i * 2
            Dim text As String = NameTextBoxes(i).Text
            ' A name equal to the stored measurand counts as untyped. Its measurand field is then
            ' not rewritten, but its range still is.
            Dim typed As Boolean = text <> C4_GetMeasurand(i)
            ' A new scaling line is made only when the slot is empty, or when it is the "!" end
            ' line at the current end of the notepad.
            If typed AndAlso text <> "" AndAlso Not ConfigNotepad.ScalingFields(i, 0).Valid AndAlso
               (ConfigNotepad.Lines(line) & "" = "" OrElse (line = ConfigNotepad.Count AndAlso ConfigNotepad.Lines(line) = "!")) Then
                ConfigNotepad.Lengthen(line)
                ' The measurand field is filled with MAXMEASURANDLENGTH spaces and the current
                ' range text follows. The line is then refreshed before values are set into its
                ' fields.
                ConfigNotepad.Lines(line) = "\" & Space(NotepadClass.MAXMEASURANDLENGTH) & "\\" & RangeComboBoxes(i).Text
                ConfigNotepad.Refresh(line)
            End If
            If typed Then ConfigNotepad.SetValueText(ConfigNotepad.ScalingFields(i, 0), text)
            text = RangeComboBoxes(i).Text
            ConfigNotepad.SetValueText(ConfigNotepad.ScalingFields(i, 1), text)
        Next
    End Sub

    Private Sub SettingsContextMenuStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SettingsContextMenuStrip.Opening
        ' Each item's state is worked out for ChannelToEdit when the menu opens. Scaling needs a
        ' scaled type, control outputs need HasControlOutputs, and RS485/MODBUS needs that
        ' expansion.
        ScalingAndNotepadStructureToolStripMenuItem.Enabled = IsScaled(ChannelToEdit)
        ControlOutputsToolStripMenuItem.Enabled = HasControlOutputs
        RS485MODBUSToolStripMenuItem.Enabled = Expansion = C4S_EXP.RS485_MODBUS
    End Sub ' SettingsContextMenuStrip.Opening()

    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click
        Dim channelform As New EditChannelForm

        ' The result of the dialog is not checked, so nothing is copied back in this handler.
        channelform.Channel = ChannelToEdit
        channelform.ShowDialog()
    End Sub ' SettingsToolStripMenuItem.Click()

    Private Sub ScalingAndNotepadStructureToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScalingAndNotepadStructureToolStripMenuItem.Click
        Dim notepadform As New EditNotepadForm()
        notepadform.Channel = ChannelToEdit
        notepadform.ChannelType = ConvertTTItoChType(CurrentTTI(ChannelToEdit))
        ' Names and ranges are joined first so the dialog opens with the current box values in the
        ' notepad copy.
        JoinNamesAndRanges()
        ConfigNotepad.CopyTo(notepadform.ENF_Notepad)
        If notepadform.ShowDialog = Windows.Forms.DialogResult.OK Then
            notepadform.ENF_Notepad.CopyTo(ConfigNotepad)
            ' The boxes show what the window set, so that Save joins it back unchanged.
            NameTextBoxes(ChannelToEdit).Text = Trim(ConfigNotepad.GetValueText(ConfigNotepad.ScalingFields(ChannelToEdit, 0)))
            RangeComboBoxes(ChannelToEdit).Text = Trim(ConfigNotepad.GetValueText(ConfigNotepad.ScalingFields(ChannelToEdit, 1)))
        End If
        notepadform = Nothing
    End Sub ' ScalingAndNotepadStructureToolStripMenuItem.Click

    Private Sub ControlOutputsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ControlOutputsToolStripMenuItem.Click
        Dim cof As ControlOutputsForm
        Dim i As Int32

        cof = New ControlOutputsForm()
        ' The dialog gets the same ConfigMemory reference, the current types of all eight
        ' channels, and names only for channels whose logging box is checked.
        cof.ConfigMemory = ConfigMemory
        cof.Expansion = Expansion
        For i = 0 To 7
            cof.ChannelTypes(i) = ConvertTTItoChType(CurrentTTI(i))
            cof.ChannelNames(i) = CStr(IIf(EnableLoggingCheckBoxes(i).Checked, NameTextBoxes(i).Text, ""))
        Next
        cof.OKButtonAsSave = False
        cof.ShowDialog()
        cof = Nothing
    End Sub ' ControlOutputsToolStripMenuItem_Click()

    Private Sub MemoryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MemoryToolStripMenuItem.Click
        ShowChannelMemory(ChannelToEdit)
    End Sub ' MemoryToolStripMenuItem_Click()

    Private Sub RS485MODBUSToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RS485MODBUSToolStripMenuItem.Click
        Dim rs485_modbusform As RS485_MODBUS_Form

        ' Commits the UI first so the dialog sees the current channel setup in ConfigMemory.
        CommitUItoConfigMemory()
        rs485_modbusform = New RS485_MODBUS_Form()
        rs485_modbusform.ConfigMemory = ConfigMemory
        rs485_modbusform.ShowDialog()
    End Sub

    Private Sub HighResCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HighResCheckBox.CheckedChanged
        Dim typeCB As ComboBox    ' Reference to the Type combobox
        Dim selectedItem As String ' used to record the selected item before inserting the shaft encoder items.
        Dim i As Integer ' Loop counter

        ' Rebuilds each type list when high resolution is toggled, restoring the earlier choice
        ' when it is still offered. EnableUIEditing is cleared while the list and selection
        ' change, and it also keeps this handler from running twice at once.
        If EnableUIEditing Then
            For i = 0 To 7
                ' Don't handle a shaft encoder channel as the HighRes checkbox can't be checked if there is a shaft encoder.
                typeCB = TypeComboBoxes(i)
                EnableUIEditing = False
                selectedItem = typeCB.SelectedItem
                PopulateTypeComboBoxList(i)
                typeCB.SelectedItem = selectedItem
                EnableUIEditing = True
                ' If the earlier item is no longer listed, the first entry is chosen, with
                ' EnableUIEditing already True again.
                If typeCB.SelectedIndex = -1 Then
                    typeCB.SelectedIndex = 0
                End If
                typeCB = Nothing
            Next
        End If
    End Sub ' HighResCheckBox_CheckedChanged()

    ''' <summary>
    ''' Clears every type warning and icon and then refreshes the Save state. Nothing here sets a
    ''' type warning.
    ''' </summary>
    Private Sub CheckTypes()
        Dim i As Int16 ' loop counter

        ' Clear warning flags
        For Each pb As PictureBox In TypeWarningPictureBoxes
            pb.Visible = False
        Next
        For i = 0 To 7
            TypeWarnings(i) = ""
        Next
        UpdateSaveButton()
    End Sub

    ''' <summary>
    ''' Maps a stored protocol type to a TTI. The averaging bit, bit 7 of byte 656 + channel, is
    ''' read only when averaging is available for this channel, and it chooses between the Avrg and
    ''' Spot types.
    ''' </summary>
    Private Function ConvertChTypetoTTI(ByVal cht As Logger_C4_Protocol.ChType, ByVal channel As Int16) As TTI
        Dim averaging As Boolean    ' used to recognise the averaging option so that we can apply it to  Analog channels.

        If (CurrentFeatures_C4.Averaging_AllChans Or (channel = 0 And CurrentFeatures_C4.Averaging_Ch0)) _
                AndAlso (C4_Memory(656 + channel) And &H80) > 0 Then
            averaging = True
        Else
            averaging = False
        End If
        Select Case cht
            Case ChType.Count
                Return TTI.Count
            Case ChType.Event_LoRes
                Return TTI.Event_LoRes
            Case ChType.Event_HiRes
                Return TTI.Event_HiRes
            Case ChType.Voltage_LoRes ' 5 Analog
                If averaging Then
                    Return TTI.Analog_LoRes_Avrg
                Else
                    Return TTI.Analog_LoRes_Spot
                End If
            Case ChType.Summary_LoRes ' 5 Analog, Summary
                Return TTI.Analog_LoRes_Sum
            Case ChType.Summary_HiRes ' 9 Analog, Summary
                Return TTI.Analog_HiRes_Sum
            Case ChType.Voltage_HiRes
                If averaging Then
                    Return TTI.Analog_HiRes_Avrg
                Else
                    Return TTI.Analog_HiRes_Spot
                End If
            Case ChType.Frequency ' Freq / WPS
                Dim source As Byte
                Dim selector As Byte

                ' Check if the channel is set to pressure or water temperature
                ' If C4-1215 has full hardware options
                If CurrentFeatures_C4.FullHardwareOptions Then
                    source = SourceArray(channel, SourceComboBoxes(channel).SelectedIndex)
                    ' With full hardware options, a source below 8 whose selector byte is 1 to 6
                    ' turns a frequency channel into Analog_HiRes_Spot.
                    If source < 8 Then
                        selector = C4_Memory(196 + source)
                        If selector >= 1 And selector <= 6 Then
                            Return TTI.Analog_HiRes_Spot
                        End If
                    End If
                End If
                Return TTI.Frequency

            Case ChType.Shaft_Encoder ' Shaft Encoder
                Return TTI.Shaft_Encoder
            Case ChType.Transient ' Transient
                Return TTI.Transient
            Case ChType.State ' State
                Return TTI.State
            Case ChType.Unused
                Return TTI.Disabled
            Case ChType.State_Alarm
                Return TTI.State_Alarm
            Case ChType.Index_Only
                Return TTI.Index_Only
            Case ChType.CSO_Echo
                Return TTI.CSO_Echo
            Case ChType.Debug_Log
                Return TTI.Debug_Log
            Case ChType.GSM_Cells
                Return TTI.GSM_Cells
            Case Else
                Return TTI.Disabled
        End Select
    End Function

    ''' <summary>
    ''' Spot and Avrg map to the same ChType. CommitUItoConfigMemory keeps averaging in a separate
    ''' bit, which ConvertChTypetoTTI reads back.
    ''' </summary>
    Private Function ConvertTTItoChType(ByVal t As TTI) As Logger_C4_Protocol.ChType
        Select Case t
            Case TTI.Disabled
                Return ChType.Unused
            Case TTI.State_Alarm
                Return ChType.State_Alarm
            Case TTI.Index_Only
                Return ChType.Index_Only
            Case TTI.CSO_Echo
                Return ChType.CSO_Echo
            Case TTI.GSM_Cells
                Return ChType.GSM_Cells
            Case TTI.Debug_Log
                Return ChType.Debug_Log
            Case TTI.Count
                Return ChType.Count
            Case TTI.Event_LoRes
                Return ChType.Event_LoRes
            Case TTI.Event_HiRes
                Return ChType.Event_HiRes
            Case TTI.Analog_LoRes_Spot, TTI.Analog_LoRes_Avrg
                Return ChType.Voltage_LoRes
            Case TTI.Analog_LoRes_Sum
                Return ChType.Summary_LoRes
            Case TTI.Analog_HiRes_Spot, TTI.Analog_HiRes_Avrg
                Return ChType.Voltage_HiRes
            Case TTI.Analog_HiRes_Sum
                Return ChType.Summary_HiRes
            Case TTI.Frequency
                Return ChType.Frequency
            Case TTI.State
                Return ChType.State
            Case TTI.Shaft_Encoder
                Return ChType.Shaft_Encoder
            Case TTI.Transient
                Return ChType.Transient
            Case Else
                Return ChType.Unused
        End Select
    End Function

    ''' <summary>
    ''' Reads icon visibility, not the warning strings, so callers must set the icons before calling
    ''' this.
    ''' </summary>
    Private Sub UpdateSaveButton()
        Dim ok As Boolean
        Dim pb As PictureBox

        ' Disable the save button if there are any warning messages for any channels.
        ok = True
        For Each pb In TypeWarningPictureBoxes
            If pb.Visible Then
                ok = False
            End If
        Next
        For Each pb In RateWarningPictureBoxes
            If pb.Visible Then
                ok = False
            End If
        Next
        SaveButton.Enabled = ok
        ShowChangesButton.Enabled = ok
    End Sub

    Private Sub ChannelsPanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ChannelsPanel.Paint
        Static colwidths As Int32() = {34, 154, MAXENTRIES, 112, 101, 175, 73}
        Static rowheights As Int32() = {34, 26, 26, 26, 26, 26, 26, 26, 26}
        Dim grafx As Global.System.Drawing.Graphics
        grafx = e.Graphics
        ' The column widths and row heights are static arrays built once and reused on every
        ' repaint.
        Subroutines.DrawTable(grafx, New Point(0, 0), colwidths, rowheights)
    End Sub

    Private Sub CommitUItoConfigMemory()
        Dim chan As Int16            ' Loop counter
        Dim TType As TTI                ' The type for a channel
        Dim ChAddr As UInt16               ' Temporary variable
        Dim cht As ChType
        Dim averages As Boolean

        ' Clear averaging in the logging style byte
        ConfigMemory(96) = ConfigMemory(96) And &H7F

        ' Process Channel selection.
        For chan = 0 To 7
            TType = CurrentTTI(chan)
            If CurrentFeatures_C4.FullHardwareOptions = True Then
                ConfigMemory(184 + chan) = SourceArray(chan, SourceComboBoxes(chan).SelectedIndex)
            End If
            ' Each channel's type byte sits at &H50 + 2 × chan; for example, channel 2 uses &H54.
            ChAddr = CUShort(&H50 + chan * 2)
            cht = ConvertTTItoChType(TType)
            If cht = ChType.Shaft_Encoder Then
                ' A shaft encoder is stored as a Frequency type plus bit 7 of byte 96.
                cht = ChType.Frequency
                ConfigMemory(96) = ConfigMemory(96) Or &H80
            End If
            ' Bits 4–6 of the old byte are kept and the ChType is ORed into the rest.
            ConfigMemory(ChAddr) = (ConfigMemory(ChAddr) And &H70) Or cht
            If CurrentFeatures_C4.Averaging_AllChans Or (chan = 0 And CurrentFeatures_C4.Averaging_Ch0) Then
                ChAddr = 656 + chan
                averages = (TType = TTI.Analog_LoRes_Avrg) Or (TType = TTI.Analog_HiRes_Avrg)
                ' And binds tighter than Or, so bit 7 is cleared first and then set for the
                ' averaging types only.
                ConfigMemory(ChAddr) = ConfigMemory(ChAddr) And &H7F Or IIf(averages, &H80, 0)
            End If
            If IsRegular(chan) Then
                ' Stores the rate as a multiple of TimeBase; for example, a box rate that becomes
                ' 60 after \ 10, with TimeBase 10, stores 6.
                ConfigMemory(CONFIGMEMORYSTART + chan * 2) = GetRateFromCB(RateComboBoxes(chan)) \ 10 \ TimeBase
            End If
        Next

        ' TIMEBASE
        Select Case TimeBase
            Case 1 To 59
                ConfigMemory(&H61) = TimeBase
                ConfigMemory(&H62) = 0
            Case 60 To 3599
                ConfigMemory(&H61) = TimeBase \ 60
                ConfigMemory(&H62) = 1
            Case 3600
                ConfigMemory(&H61) = TimeBase \ 3600
                ConfigMemory(&H62) = 2
        End Select
    End Sub

    Private Sub ShaftEncoderSamplingIntervalComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShaftEncoderSamplingIntervalComboBox.SelectedIndexChanged
        ' Acts only while the box is enabled, so the reset to -1 that CheckRates makes while the
        ' panel is disabled leaves TimeBase alone.
        If ShaftEncoderSamplingIntervalComboBox.Enabled Then
            TimeBase = GetRateFromCB(ShaftEncoderSamplingIntervalComboBox) \ 10
            TimebaseLabel.Text = RateToString(TimeBase * 10)
        End If
    End Sub

    Private Sub ShowChangesButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowChangesButton.Click
        Dim form As TextForm
        Dim addr As Int32

        ' Commits first, then lists every address in the config range whose byte differs from
        ' C4_Memory, as the hex address, old value and new value.
        CommitUItoConfigMemory()
        form = New TextForm
        form.FormTitle("Memory Changes")
        form.AppendLine("Addr  From  To")
        For addr = CONFIGMEMORYSTART To CONFIGMEMORYEND
            If ConfigMemory(addr) <> C4_Memory(addr) Then
                form.AppendLine(addr.ToString("X4") & "   " & C4_Memory(addr).ToString("X2") & "   " & ConfigMemory(addr).ToString("X2"))
            End If
        Next
        form.ShowDialog()
        form = Nothing
    End Sub

    Private Sub ResetButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetButton.Click
        Dim channel As Int16  ' Loop Counter
        Dim i As Int16        ' Loop Counter
        Dim scb As ComboBox   ' Reference to the current Source combobox

        ' Unchecks logging on every channel and reselects the source whose SourceArray value
        ' equals the byte at 21004 + channel. If nothing matches, that channel's source and name
        ' are left as they were.
        For channel = 0 To 7
            EnableLoggingCheckBoxes(channel).Checked = False

            scb = SourceComboBoxes(channel)
            For i = 0 To scb.Items.Count - 1
                If SourceArray(channel, i) = C4_Memory(21004 + channel) Then
                    ' A match is found, set the combo box.
                    Dim name As String
                    scb.SelectedIndex = i
                    name = SourceComboBoxes(channel).SelectedItem
                    If Not name.Contains("Unassigned") Then
                        name = GetDefaultName(channel)
                    Else
                        name = ""
                    End If
                    NameTextBoxes(channel).Text = name
                    Exit For
                End If
            Next
            scb = Nothing
        Next
    End Sub

    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        ' Memory is committed and names joined before the title is set, so the notepad copied to
        ' C4_LoggerNotepad below holds all three.
        CommitUItoConfigMemory()
        JoinNamesAndRanges()
        ConfigNotepad.Lengthen(1) ' the "!" end line of an empty notepad stays after the title
        ConfigNotepad.Lines(1) = TitleTextBox.Text

        ' The commands queued up to CriticalEnd1 are sent between this begin marker and the end
        ' marker.
        CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.CriticalBegin1, 1)
        If CurrentFeatures_C4.FullHardwareOptions Then
            WriteMemoryDiffs(ConfigMemory, CONFIGMEMORYSTART, CONFIGMEMORYEND)
        Else
            ' Without full hardware options, the shaft encoder bit is cleared in both copies so
            ' the memory diff skips it. When it was set, a separate two-byte command follows the
            ' diff instead.
            C4_DisableShaftEncoder()
            Dim shaftencodermode As Boolean = (ConfigMemory(96) And &H80) > 0
            ConfigMemory(96) = ConfigMemory(96) And &H7F
            C4_Memory(96) = C4_Memory(96) And &H7F
            WriteMemoryDiffs(ConfigMemory, CONFIGMEMORYSTART, CONFIGMEMORYEND)
            If shaftencodermode Then
                CommsQueue_AddCommand(New Byte() {&H7, &H80}, EventHandlerTypes.CommsEvent.None, 1)
            End If
        End If

        ConfigNotepad.CopyTo(C4_LoggerNotepad)

        ' Program the logger notepad.
        Dim cmd As Byte() = New Byte() {&H57, &H0}
        ' The title is sent after a two-byte header, in the system default encoding and ended by a
        ' carriage return.
        cmd = cmd.Concat(System.Text.Encoding.Default.GetBytes(C4_LoggerNotepad.Lines(1) & Chr(13))).ToArray
        CommsQueue_AddCommand(cmd, EventHandlerTypes.CommsEvent.None, 1)
        CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.CriticalEnd1, 1)
        ' Pumps window messages until the queue is empty. If the logger detaches during the wait,
        ' the form closes with Cancel instead of OK.
        While CQRequests.Count > 0
            Application.DoEvents()
            If LoggerAttached = False Then
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
                Return
            End If
        End While
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CancelButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton1.Click
        ' Closes without queuing anything to the logger.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

End Class
