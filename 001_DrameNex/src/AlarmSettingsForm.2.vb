' Edits the alarm settings of one logger channel, working on the shared byte image C4_Memory and
' queuing writes or reads of changed ranges through Logger_C4_Protocol. The load handler reads
' enable bits, signed big-endian 16-bit thresholds and send options from fixed per-channel
' addresses, clamps out-of-range thresholds and writes them back, then builds only the tabs that
' the channel type and CurrentFeatures_C4 allow. When profile alarms exist, it queues a read
' tagged C4_ProfileAlarmValues, and ProfileAlarmValues later fills the profile, CSO and
' pressure-control tabs from the profile address found at load. ProfileAlarmValues relies on
' ChannelScaling, ProfileAddress and ExistingSendOptions set by the load handler, so it must run
' after the form has loaded.
Partial Public Class AlarmSettingsForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ThresholdHigh2NormalPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ThresholdCurrentlyHighEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ThresholdCurrentlyHighPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ThresholdCurrentlyLowEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ThresholdNormal2HighPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ThresholdNormal2LowEnableCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' Sets the form-level state (ChannelScaling, ProfileAddress and the Existing* values) that
    ''' later handlers and ProfileAlarmValues compare against to detect user changes.
    ''' </summary>
    Private Sub AlarmSettingsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DecimalPlaces As Short
        Dim LowLimit As Integer
        Dim HighLimit As Integer
        Text = My.Application.Info.ProductName & " - Edit " & Logger_C4_Protocol.C4_GetMeasurand(Channel) & " alarms"

        ChannelScaling = Scaling(Channel)
        ' The profile pointer at 624 + Channel * 2 is big-endian; for example, bytes 0x01 and 0x40
        ' give address 320. A result of 0 means no profile, and later code uses that to choose
        ' between the profile tab and the threshold profile panel.
        If CurrentFeatures_C4.ProfileAlarms Then
            ExistingProfileEnables = C4_Memory(608 + Channel)
            Dim PointerAddress As UShort = CUShort(624 + Channel * 2)
            ProfileAddress = CUShort(C4_Memory(PointerAddress) * 256 + C4_Memory(PointerAddress + 1))
        Else
            ProfileAddress = 0
        End If
        ' The tabs are rebuilt from scratch on each load so that only the pages this channel
        ' supports are shown, starting with the threshold page.
        TabControl1.TabPages.Clear()
        TabControl1.TabPages.Add(ASThresholdTagPage)
        ' Bit &H2 is the high enable, &H8 the high window, &H1 the low enable and &H4 the low
        ' window.
        ExistingThresholdEnables = C4_Memory(513 + Channel)
        ThresholdHighEnableCheckBox.Checked = ((ExistingThresholdEnables And &H2) > 0)
        ThresholdHighWindowCheckBox.Checked = ((ExistingThresholdEnables And &H8) > 0)
        ThresholdLowEnableCheckBox.Checked = ((ExistingThresholdEnables And &H1) > 0)
        ThresholdLowWindowCheckBox.Checked = ((ExistingThresholdEnables And &H4) > 0)
        ' State channels have no numeric thresholds, so their numeric inputs are hidden and each
        ' units label is moved into the input's place to show the state name. Channel types not
        ' listed in either Case get neither kind of setup.
        Select Case ChannelScaling.ChannelType
            Case ChType.State, ChType.State_Alarm
                ThresholdHighLabel.Visible = False
                ThresholdHighNUD.Visible = False
                ThresholdHighUnitsLabel.Location = New System.Drawing.Point(ThresholdHighNUD.Location.X, ThresholdHighUnitsLabel.Location.Y)
                ThresholdHighUnitsLabel.Text = ChannelScaling.StateHigh
                ThresholdLowLabel.Visible = False
                ThresholdLowNUD.Visible = False
                ThresholdLowUnitsLabel.Location = New System.Drawing.Point(ThresholdLowNUD.Location.X, ThresholdLowUnitsLabel.Location.Y)
                ThresholdLowUnitsLabel.Text = ChannelScaling.StateLow
                ThreshholdProfileAlarmsPanel.Visible = False
            Case ChType.Count, ChType.Frequency, ChType.Shaft_Encoder, _
                    ChType.Voltage_HiRes, ChType.Voltage_LoRes, _
                    ChType.Summary_LoRes, ChType.Summary_HiRes
                ' The increment is the scaled resolution at this reading interval, but never finer
                ' than the display precision; for example, with 2 decimals a resolution of 0.004
                ' is raised to 0.01.
                Dim ReadingIntervalSeconds As Double = ChannelRateInSeconds(Channel)
                Dim iRes As Single = CSng(Math.Abs(Resolution(ReadingIntervalSeconds, ChannelScaling)))
                With ChannelScaling
                    DecimalPlaces = CShort(IIf(.IsRate, .RateDecimals, .Decimals))
                End With
                If iRes < Math.Pow(10.0#, -DecimalPlaces) Then iRes = CSng(Math.Pow(10.0#, -DecimalPlaces))
                ' These are the raw limits for each type: 0..16254 for unsigned 16-bit types,
                ' ±16254 for signed counters, and 0..&HFE for single-byte low-resolution types.
                Select Case ChannelScaling.ChannelType
                    Case ChType.Frequency, ChType.Voltage_HiRes
                        LowLimit = 0
                        HighLimit = 16254
                    Case ChType.Count, ChType.Shaft_Encoder
                        LowLimit = -16254
                        HighLimit = 16254
                    Case ChType.Voltage_LoRes, ChType.Summary_LoRes
                        LowLimit = 0
                        HighLimit = &HFE
                    Case Else 'hi-res summaries etc
                        LowLimit = 0
                        HighLimit = 16254
                End Select
                ' These scaled ends of the raw range become the Minimum and Maximum of both
                ' threshold inputs.
                Dim LowThreshold As Decimal = CDec(Math.Round(ScaledValue(ChannelScaling, LowLimit, ReadingIntervalSeconds, True), DecimalPlaces))
                Dim HighThreshold As Decimal = CDec(Math.Round(ScaledValue(ChannelScaling, HighLimit, ReadingIntervalSeconds, True), DecimalPlaces))
                ' Each channel has a 4-byte threshold block: the high value at 528 + Channel * 4
                ' and the low value 2 bytes later.
                Dim ThresholdHighAddress As UShort = CUShort(528 + Channel * 4)
                Dim PopUpMessage As String = ""
                ' The value is read big-endian and sign-extended from 16 bits; for example, 0xFFFE
                ' is 65534, which becomes -2.
                Dim iRawVal As Integer = C4_Memory(ThresholdHighAddress) * &H100 + C4_Memory(ThresholdHighAddress + 1)
                Dim iVal As Integer = CInt(IIf(iRawVal >= &H8000&, iRawVal - &H10000&, iRawVal))

                Dim ThresholdChanged As Boolean = False
                ' Clamping keeps the raw value inside the same limits that produce the input's
                ' Minimum and Maximum, so Value is taken from that range rather than from whatever
                ' the logger holds.
                If iVal > HighLimit Then
                    iVal = HighLimit
                    ThresholdChanged = True
                    PopUpMessage = "Threshold High value was above the maximum so it has been changed to the maximum."
                ElseIf iVal < LowLimit Then
                    iVal = LowLimit
                    ThresholdChanged = True
                    PopUpMessage = "Threshold High value was below the minimum so it has been changed to the minimum."
                End If
                ' A clamped value is re-encoded as two's complement (for example -16254 + 65536 =
                ' 49282 = 0xC082), stored high byte first, and queued as a 2-byte write so that
                ' the logger matches the displayed value.
                If ThresholdChanged Then
                    iRawVal = CInt(IIf(iVal < 0, iVal + &H10000&, iVal))
                    C4_Memory(ThresholdHighAddress) = CByte(iRawVal >> 8)
                    C4_Memory(ThresholdHighAddress + 1) = CByte(iRawVal And &HFF)
                    Logger_C4_Protocol.C4_CQAddWrite(ThresholdHighAddress, 2, EventHandlerTypes.CommsEvent.None, 1)
                End If
                ' The stored threshold, after any clamping, is kept as the baseline for detecting
                ' user edits.
                ExistingThresholdHighValue = CDec(Math.Round(ScaledValue(ChannelScaling, iVal, ReadingIntervalSeconds, True), DecimalPlaces))
                ' Minimum and Maximum are set before Value, because NumericUpDown rejects a Value
                ' outside its current range.
                With ThresholdHighNUD
                    .Enabled = False
                    .DecimalPlaces = DecimalPlaces
                    .Increment = CDec(iRes)
                    .Minimum = LowThreshold
                    .Maximum = HighThreshold
                    .Value = ExistingThresholdHighValue
                    .Enabled = True
                End With
                ThresholdHighUnitsLabel.Text = ChannelScaling.MeasurementUnit

                ' The low threshold repeats the high threshold's read, clamp and write-back steps
                ' at the next word; its messages are appended to any message already collected.
                Dim ThresholdLowAddress As UShort = CUShort(ThresholdHighAddress + 2)
                iRawVal = C4_Memory(ThresholdLowAddress) * &H100 + C4_Memory(ThresholdLowAddress + 1)
                iVal = CInt(IIf(iRawVal >= &H8000&, iRawVal - &H10000&, iRawVal))
                ThresholdChanged = False
                If iVal > HighLimit Then
                    iVal = HighLimit
                    ThresholdChanged = True
                    If PopUpMessage <> "" Then PopUpMessage &= vbCrLf & vbCrLf
                    PopUpMessage &= "Threshold Low value was above the maximum so it has been changed to the maximum."
                ElseIf iVal < LowLimit Then
                    iVal = LowLimit
                    ThresholdChanged = True
                    If PopUpMessage <> "" Then PopUpMessage &= vbCrLf & vbCrLf
                    PopUpMessage &= "Threshold Low value was below the minimum so it has been changed to the minimum."
                End If
                If ThresholdChanged Then
                    iRawVal = CInt(IIf(iVal < 0, iVal + &H10000&, iVal))
                    C4_Memory(ThresholdLowAddress) = CByte(iRawVal >> 8)
                    C4_Memory(ThresholdLowAddress + 1) = CByte(iRawVal And &HFF)
                    Logger_C4_Protocol.C4_CQAddWrite(ThresholdLowAddress, 2, EventHandlerTypes.CommsEvent.None, 1)
                End If
                ExistingThresholdLowValue = CDec(Math.Round(ScaledValue(ChannelScaling, iVal, ReadingIntervalSeconds, True), DecimalPlaces))
                With ThresholdLowNUD
                    .Enabled = False
                    .DecimalPlaces = DecimalPlaces
                    .Increment = CDec(iRes)
                    .Minimum = LowThreshold
                    .Maximum = HighThreshold
                    .Value = ExistingThresholdLowValue
                    .Enabled = True
                End With
                ThresholdLowUnitsLabel.Text = ChannelScaling.MeasurementUnit

                ' A single box reports every threshold that was clamped, after both inputs are set
                ' up.
                If PopUpMessage <> "" Then MsgBox(PopUpMessage, MsgBoxStyle.Exclamation)

                ' The per-transition enable checkboxes appear on the threshold tab only when no
                ' profile exists; otherwise the profile tab shows them. These use the byte read
                ' from 608 + Channel, with bits &H8/&H2/&H20 for high and &H4/&H1/&H10 for low.
                If CurrentFeatures_C4.ThresholdProfileAlarms AndAlso ProfileAddress = 0 Then
                    ThreshholdProfileAlarmsPanel.Visible = True
                    ThresholdNormal2HighEnableCheckBox.Checked = ((ExistingProfileEnables And &H8) > 0)
                    ThresholdCurrentlyHighEnableCheckBox.Checked = ((ExistingProfileEnables And &H2) > 0)
                    ThresholdHigh2NormalEnableCheckBox.Checked = ((ExistingProfileEnables And &H20) > 0)
                    ThresholdNormal2LowEnableCheckBox.Checked = ((ExistingProfileEnables And &H4) > 0)
                    ThresholdCurrentlyLowEnableCheckBox.Checked = ((ExistingProfileEnables And &H1) > 0)
                    ThresholdLow2NormalEnableCheckBox.Checked = ((ExistingProfileEnables And &H10) > 0)
                Else
                    ThreshholdProfileAlarmsPanel.Visible = False
                End If
        End Select

        'SEND OPTIONS
        ExistingSendOptions = C4_Memory(656 + Channel)
        ' The DST shift group and the flat-profile label stay off unless ProfileAlarmValues later
        ' finds pressure-control alarms.
        DSTProfileShiftGroupBox.Enabled = False
        DSTProfileShiftLabel.Text = ""
        WriteFlatProfileLabel.Visible = False
        ' The profile tab uses the same six enable bits as the threshold profile panel. The 2-byte
        ' read at ProfileAddress loads the values that ProfileAlarmValues then takes from
        ' C4_Memory.
        If CurrentFeatures_C4.ProfileAlarms AndAlso ProfileAddress > 0 Then
            TabControl1.TabPages.Add(ASProfileTabPage)
            ExistingProfileEnables = C4_Memory(608 + Channel)
            ProfileNormal2HighEnableCheckBox.Checked = ((ExistingProfileEnables And &H8) > 0)
            ProfileCurrentlyHighEnableCheckBox.Checked = ((ExistingProfileEnables And &H2) > 0)
            ProfileHigh2NormalEnableCheckBox.Checked = ((ExistingProfileEnables And &H20) > 0)
            ProfileNormal2LowEnableCheckBox.Checked = ((ExistingProfileEnables And &H4) > 0)
            ProfileCurrentlyLowEnableCheckBox.Checked = ((ExistingProfileEnables And &H1) > 0)
            ProfileLow2NormalEnableCheckBox.Checked = ((ExistingProfileEnables And &H10) > 0)
            Logger_C4_Protocol.C4_CQAddRead(ProfileAddress, 2, EventHandlerTypes.CommsEvent.C4_ProfileAlarmValues, 1)
        End If

        ' A nonzero first byte of the channel's 16-byte advanced block at 2432 + Channel * 16
        ' decides whether the advanced tab is shown.
        If CurrentFeatures_C4.AdvancedAlarms AndAlso C4_Memory(2432 + Channel * 16) > 0 Then
            TabControl1.TabPages.Add(ASAdvancedTabPage)
        End If

        ' Without a GSM modem only the dial-out entry exists, so the selected index below is
        ' forced to 0 to stay within the list.
        With SendOptionsComboBox.Items
            .Clear()
            .Add("CSD: Dial out")
            If CurrentFeatures_C4.GSMModem Then
                .Add("SMS/IP: Alarm only")
                .Add("SMS/IP: Alarm & latest data on channel")
                .Add("SMS/IP: Alarm & latest data on all channels")
            End If
        End With
        ' With a modem, the low two bits of the send options byte select one of the four entries,
        ' 0 to 3.
        SendOptionsComboBox.SelectedIndex = CInt(IIf(CurrentFeatures_C4.GSMModem, ExistingSendOptions And &H3, 0))
        RepeatDataSendCheckBox.Checked = CurrentFeatures_C4.GSMModem And ((ExistingSendOptions And &H4) > 0)

        SendOptionsUpdateUI()

    End Sub

    ''' <summary>
    ''' Reads the profile offset and deadband, reports profile capacity, and then adds the CSO and
    ''' pressure-control tabs when the channel and the logger's settings qualify.
    ''' </summary>
    Friend Sub ProfileAlarmValues()
        Dim ChanType As ChType = ChannelScaling.ChannelType
        ' The profile offset at 592 + Channel * 2 is a signed big-endian word; it is added to raw
        ' profile values before scaling and is also the raw minimum of the pressure profile
        ' centre.
        Dim PointerAddress As UShort = CUShort(592 + Channel * 2)
        ExistingRawProfileOffset = C4_Memory(PointerAddress) * &H100 + C4_Memory(PointerAddress + 1)
        If ExistingRawProfileOffset >= &H8000& Then ExistingRawProfileOffset -= &H10000&
        ' The deadband is one byte per channel. NewRawDeadband starts equal to it so that the
        ' labels show it as unchanged.
        ExistingRawDeadband = C4_Memory(616 + Channel)
        NewRawDeadband = ExistingRawDeadband

        GetProfileMemoryAlloc(ProfileAddresses, ProfileSizes, ProfileMemorySizes)

        'HIGH AND LOW LIMIT PROFILES
        Dim iMultiple As Short
        ' A multiple of 2 marks types whose readings take two bytes, so the profile's byte size is
        ' halved to get the number of readings.
        Select Case ChanType
            Case ChType.Summary_HiRes, ChType.Count, ChType.Shaft_Encoder, _
                    ChType.Frequency, ChType.Voltage_HiRes
                iMultiple = 2
            Case ChType.Summary_LoRes, ChType.Voltage_LoRes
                iMultiple = 1
            Case Else
                iMultiple = 1
        End Select
        ' For example, 288 bytes on a Frequency channel gives 144 readings per day, and 86400 /
        ' 144 = 600 seconds is passed to SimplestRate as the shortest interval.
        Dim ProfileSize As Integer = CInt(ProfileSizes(Channel) / iMultiple)
        ProfileSizeLabel.Text = "Profile has a maximum size of " & ProfileSize & " readings/day." & vbCrLf & _
              "This accommodates logging intervals down to " & SimplestRate(CInt(86400 / ProfileSize)) & "."

        ' CSO alarms need option bit 128 on a Cello logger, and they apply only to Frequency or
        ' Voltage_HiRes channels.
        If (Options.CurrentOptions.OptionsList1 And 128) > 0 AndAlso CurrentFeatures_C4.IsCello = True Then
            'CSO ALARMS ENABLED
            If ChanType = ChType.Frequency Or ChanType = ChType.Voltage_HiRes Then
                Dim Spill1Channel As Short = -1
                Dim Spill2Channel As Short = -1

                ' With full hardware options, a channel counts as a spill channel only when bit 8
                ' of its setup byte at 184 + Channel is clear. Its low three bits then index the
                ' function table at 196, where 4 marks spill 1 and 5 marks spill 2. Basic options
                ' fix the spill channels at 1 and 2.
                If CurrentFeatures_C4.FullHardwareOptions = True Then
                    If (C4_Memory(184 + Channel) And 8) = 0 Then
                        Select Case C4_Memory(196 + (C4_Memory(184 + Channel) And 7))
                            Case 4 'FLOW S1
                                Spill1Channel = Channel
                            Case 5 'FLOW S2
                                Spill2Channel = Channel
                        End Select
                    End If
                Else 'basic hw options
                    Spill1Channel = 1
                    Spill2Channel = 2
                End If

                ' Bit 1 of byte 258 enables spill 1 and bit 4 enables spill 2; the tab appears
                ' only if this channel is the enabled spill channel.
                If ((C4_Memory(258) And 1) > 0 And Channel = Spill1Channel) Or _
                        ((C4_Memory(258) And 4) > 0 And Channel = Spill2Channel) Then
                    'ENABLE CSO ALARMS
                    TabControl1.TabPages.Add(ASCSOTabPage)

                    Dim fld As NotepadClass.Field = C4_LoggerNotepad.DisplayChannelFields(Channel, 0)
                    If fld.LineNo = 3 + CInt(Channel) * 2 Then
                        'Get CSO threshold from notepad field
                        CSOSpill2Invert = CSng(Val(C4_LoggerNotepad.GetValueText(fld)) * ChannelScaling.OutputRange _
                                        / ChannelScaling.InputRange)
                    End If

                    UpdateCSOThresholdHighLabel()
                    UpdateCSOThresholdLowLabel()
                    ' The profile value is a signed big-endian word. It is scaled after the
                    ' profile offset is added, and NewProfileValue starts from it so that edits
                    ' can be compared against it.
                    Dim CurrentProfileValues As Integer = C4_Memory(ProfileAddress) * &H100 + C4_Memory(ProfileAddress + 1)
                    If CurrentProfileValues >= &H8000& Then CurrentProfileValues -= &H10000&
                    ExistingProfileValue = CDec(Math.Round(ScaledPressureValue(ChannelScaling, _
                                    CUShort(CurrentProfileValues + ExistingRawProfileOffset)), ChannelScaling.Decimals))
                    NewProfileValue = ExistingProfileValue
                    UpdateCSODeadbandLabel()
                    UpdateCSOProfileLabels()

                    ' Saved CSO threshold groups from the options are listed so that they can be
                    ' applied to or removed from the channel.
                    Dim Thresholds As List(Of String) = ParseFields(Options.CurrentOptions.CSOAlarmThresholds)
                    With ProgramCSOThresholdsListView.Items
                        .Clear()
                        For Each ThresholdString As String In Thresholds
                            .Add(FormatThresholdGroup(ThresholdString))
                        Next
                    End With
                    UpdateCSOApplyAndRemoveButtons()
                    UpdateCSOAddButtonAndWarning()
                    UpdateCSOAlarmsWarning()
                End If
            End If
        End If

        'PRESSURE CONTROL ALARMS
        If (C4_Memory(656 + Channel) And 8) > 0 AndAlso (ChanType = ChType.Voltage_LoRes _
                Or ChanType = ChType.Summary_LoRes) Then
            TabControl1.TabPages.Add(ASPressureControlTabPage)
            ' The increment uses the resolution at a 1-second interval and is raised to at least
            ' one unit of the last displayed decimal.
            Dim iRes As Single = CSng(Resolution(1, ChannelScaling))
            If iRes < Math.Pow(10.0#, -ChannelScaling.Decimals) Then iRes = CSng(Math.Pow(10.0#, -ChannelScaling.Decimals))
            ' The pressure profile centre is a single byte plus the signed offset, scaled. The
            ' input's range runs from the offset alone up to raw &HFE.
            Dim iVal As Integer = C4_Memory(ProfileAddress)
            ExistingProfileValue = CDec(Math.Round(ScaledPressureValue(ChannelScaling, _
                            CUShort(iVal + ExistingRawProfileOffset)), ChannelScaling.Decimals))
            With PressureControlProfileCentreNUD
                .Enabled = False
                .DecimalPlaces = ChannelScaling.Decimals
                .Increment = CDec(iRes)
                .Minimum = CDec(ScaledPressureValue(ChannelScaling, CUShort(ExistingRawProfileOffset)))
                .Maximum = CDec(ScaledPressureValue(ChannelScaling, &HFE))
                ' The stored value is clamped into Minimum..Maximum before assignment, because
                ' NumericUpDown rejects out-of-range values.
                .Value = CDec(IIf(ExistingProfileValue > .Maximum, .Maximum, IIf(ExistingProfileValue < .Minimum, .Minimum, ExistingProfileValue)))
                .Enabled = True
            End With
            ProfileCentreUnitsLabel.Text = ChannelScaling.Unit

            ' The vertical scrollbar is inverted so that larger deadbands sit higher; for example,
            ' with Maximum 255 a deadband of 10 gives Value 245.
            PressureControlDeadBandVScrollBar.Value = PressureControlDeadBandVScrollBar.Maximum - ExistingRawDeadband
            DeadbandUnitsLabel.Text = ChannelScaling.Unit
            UpdatePressureControlDeadBandTextBox()

            ' This uses ExistingSendOptions from the load handler: bit &H40 enables the DST
            ' profile shift.
            DSTProfileShiftCheckBox.Checked = ((ExistingSendOptions And &H40) > 0)
            ExistingDSTProfileShift = C4_Memory(703)
            ' Byte 703 holds the shift, with &HFF meaning none (index 0); any other value n
            ' selects index n + 1.
            DSTProfileShiftComboBox.SelectedIndex = CInt(IIf(ExistingDSTProfileShift = &HFF, 0, ExistingDSTProfileShift + 1))
            DSTProfileShiftGroupBox.Enabled = True
            UpdatePressureControlAlarmsWarning()
        End If
    End Sub

    ''' <summary>
    ''' Shows the pending deadband scaled as a value with units, and passes UpdateLabelColor whether
    ''' it still equals the logger's current deadband.
    ''' </summary>
    Private Sub UpdateCSODeadbandLabel()
        CSOProfileDeadbandLabel.Text = ScaledValueToString(ChannelScaling, NewRawDeadband, 1, False, True)
        UpdateLabelColor(CSOProfileDeadbandLabel, NewRawDeadband = ExistingRawDeadband)
    End Sub

End Class
