' Shows and edits an N4 device's pressure control settings by mirroring a cached byte table,
' N4_Tables(PressureControlTableNumber), onto status, settings and alarm sub-tabs.
' Load_N4_PressureControlTab runs once to lay out the diagram lines, fill the combo boxes and
' build the alarm control arrays, and Clear_N4_PressureControlTab blanks and disables everything.
' ReadParametersFor_N4_PressureControlTab queues a table read whose completion event fills all
' three sub-tabs. N4_PressureControlTab_KeepAwake queues the periodic reads that refresh the live
' fields. User edits patch the cached table first and then queue a write. The edit handlers act
' only while their control is Enabled, which WinForms reports as false while a parent tab page is
' disabled.
Option Explicit On
Option Infer Off

Imports System
Imports System.Device
Imports System.Drawing
Imports System.IO.Ports
Imports System.Math
Imports System.Windows.Forms

Partial Friend Class Form1
	Inherits Form
	Implements IMessageFilter


	Private Sub Load_N4_PressureControlTab()
		' The cross sits 37 pixels plus its own width in from the right edge of the PRV picture
		' box, and 6 pixels below its top.
		N4_OutletCrossLocation = New Point(N4_PRVPictureBox.Location.X + N4_PRVPictureBox.Width - 37 - CrossSize, N4_PRVPictureBox.Location.Y + 6)

		' Each diagram line is a two-point array; wherever ArrowSize appears, that end is moved by
		' one arrow length away from the edge it points at.
		N4_PCSLine01 = {New Point(CInt(N4_OutletProfilePictureBox.Location.X + N4_OutletProfilePictureBox.Width / 2), N4_OutletProfilePictureBox.Location.Y + N4_OutletProfilePictureBox.Height), _
						New Point(CInt(N4_OutletProfilePictureBox.Location.X + N4_OutletProfilePictureBox.Width / 2), N4_OutletTargetPanel.Location.Y + 2 - ArrowSize)}
		N4_PCSLine02 = {New Point(N4_OutletCrossLocation.X + CrossSize \ 2, N4_OutletTargetPanel.Location.Y + N4_OutletTargetPanel.Height), _
						New Point(N4_OutletCrossLocation.X + CrossSize \ 2, N4_OutletCrossLocation.Y + 2 - ArrowSize)}
		N4_PCSLine03 = {New Point(N4_OutletCrossLocation.X + CrossSize \ 2, N4_PRVPictureBox.Location.Y + 66 - 2), _
						New Point(N4_OutletCrossLocation.X + CrossSize \ 2, N4_OutletCrossLocation.Y + CrossSize - 2 + ArrowSize)}
		' Horizontal line through the cross's vertical centre, running from the cross's left edge
		' towards a fixed offset inside the PRV picture box.
		N4_PCSLine04 = {New Point(N4_OutletCrossLocation.X, N4_OutletCrossLocation.Y + CrossSize \ 2), _
						New Point(N4_PRVPictureBox.Location.X + 145 - 2 + ArrowSize, N4_OutletCrossLocation.Y + CrossSize \ 2)}

		With N4_OutletModeComboBox.Items
			.Clear()
			.Add(ControlModeText(ControlMode.FixedPressure))
			.Add(ControlModeText(ControlMode.TimePressureProfile))
		End With

		' Item i reads 2^i (1, 2, 4 … 128), so the selected index is itself the exponent that is
		' later written into bits 4–6 of table byte 18.
		With N4_PressureAveragingComboBox.Items
			.Clear()
			For i As Integer = 0 To 7
				.Add(CStr(1 << i))
			Next i
		End With

		With N4_ProfileModeComboBox.Items
			.Clear()
			.Add(ProfileTypeText(ProfileType.Daily1))
			.Add(ProfileTypeText(ProfileType.Weekday))
		End With

		N4_CurrentProfileComboBox.Items.Clear()
		N4_NextProfileComboBox.Items.Clear()
		' Relies on Daily1 through Daily4 being consecutive enum values, so item positions follow
		' enum order; Weekday is offered only by the profile mode combo.
		For value As ProfileType = ProfileType.Daily1 To ProfileType.Daily4
			N4_CurrentProfileComboBox.Items.Add(ProfileTypeText(value))
			N4_NextProfileComboBox.Items.Add(ProfileTypeText(value))
		Next value

		With N4_ExtendedValveOperationComboBox.Items
			.Clear()
			' Index 0 and index 1 correspond to bit 7 of table byte 18 being clear and set
			' respectively.
			.Add("Old")
			.Add("New")
		End With

		'Set the Enable and Status Checkboxes and Reset buttons.
		N4_PressureControlTab_AlarmEnableCheckBoxes = {FTCHigh_AlarmEnableCheckBox, FTCLow_AlarmEnableCheckBox, _
													   NA_FTCHigh_AlarmEnableCheckBox, NA_FTCLow_AlarmEnableCheckBox, _
													   CurrentlyFTCHigh_AlarmEnableCheckBox, CurrentlyFTCLow_AlarmEnableCheckBox, _
													   InferenceOfFlow_AlarmEnableCheckBox, Nothing}
		' All four arrays hold eight slots, one per alarm bit; slot 7 is Nothing, and loops detect
		' that by testing only the enable checkbox array, so the arrays must keep their Nothing
		' entries in matching slots.
		N4_PressureControlTab_AlarmStatusPictureBoxes = {FTCHigh_AlarmStatusPictureBox, FTCLow_AlarmStatusPictureBox, _
														 NA_FTCHigh_AlarmStatusPictureBox, NA_FTCLow_AlarmStatusPictureBox, _
														 CurrentlyFTCHigh_AlarmStatusPictureBox, CurrentlyFTCLow_AlarmStatusPictureBox, _
														 InferenceOfFlow_AlarmStatusPictureBox, Nothing}
		N4_PressureControlTab_ClearButtons = {FTCHigh_ClearButton, FTCLow_ClearButton, _
											  NA_FTCHigh_ClearButton, NA_FTCLow_ClearButton, _
											  CurrentlyFTCHigh_ClearButton, CurrentlyFTCLow_ClearButton, _
											  InferenceOfFlow_ClearButton, Nothing}
		N4_PressureControlTab_DialOnAlarmCheckBoxes = {FTCHigh_DialOnAlarmCheckBox, FTCLow_DialOnAlarmCheckBox, _
													   NA_FTCHigh_DialOnAlarmCheckBox, NA_FTCLow_DialOnAlarmCheckBox, _
													   CurrentlyFTCHigh_DialOnAlarmCheckBox, CurrentlyFTCLow_DialOnAlarmCheckBox, _
													   InferenceOfFlow_DialOnAlarmCheckBox, Nothing}
		' Each control is tagged with its alarm bit mask, e.g. index 2 gets 4, so shared handlers
		' can find the bit from the sender.
		For index As Integer = 0 To 7
			If N4_PressureControlTab_AlarmEnableCheckBoxes(index) IsNot Nothing Then
				Dim Bit As Byte = CByte(1 << index)
				N4_PressureControlTab_AlarmEnableCheckBoxes(index).Tag = Bit
				N4_PressureControlTab_ClearButtons(index).Tag = Bit
				N4_PressureControlTab_DialOnAlarmCheckBoxes(index).Tag = Bit
			End If
		Next index

	End Sub


	Private Sub Clear_N4_PressureControlTab()

		' Each sub-tab is disabled before its controls are reset, so the value-change handlers see
		' Enabled = False and queue no writes for these blank values.
		N4_PresConTabControl.SelectedTab = N4_PresCon_StatusTab
		N4_ControlStatusLabel.Text = ""
		N4_StartStopControlButton.Visible = False
		N4_PresCon_StatusTab.Enabled = False
		N4_OutletProfileXLabel.Text = ""
		N4_OutletTargetValueLabel.Text = ""
		N4_OutletTargetValueNUD.Value = 0
		N4_OutletThresholdNUD.Value = 0
		N4_InletValueLabel.Text = ""
		N4_OutletValueLabel.Text = ""

		N4_PresCon_SettingsTab.Enabled = False
		N4_OutletMode = Subroutines.ControlMode.Unknown
		N4_SetOutletModeUI()
		N4_OutletModeComboBox.SelectedIndex = -1
		N4_PressureAveragingComboBox.SelectedIndex = -1
		N4_PressureAveragingLabel.Text = ""
		N4_ControlTimeoutNUD.Value = 0
		N4_ControlTimeoutLabel.Text = ""
		N4_StepRateLabel.Text = ""
		N4_ProfileModeComboBox.SelectedIndex = -1
		N4_CurrentProfileComboBox.SelectedIndex = -1
		N4_WeekdayLabel.Text = ""
		N4_NextProfileComboBox.SelectedIndex = -1
		N4_ResetAtSwitchCheckBox.Checked = False
		' Only the time of day in these pickers matters; the fixed date 2000-01-01 is the same one
		' used when loading switch and IoF times.
		N4_SwitchTimeDateTimePicker.Value = New System.DateTime(2000, 1, 1, 0, 0, 0)
		N4_ProfilePressureOffsetNUD.Value = 0
		N4_IoFCurrentValueLabel.Text = ""
		N4_IoFThresholdNUD.Value = 0
		N4_IofStartTimeDateTimePicker.Value = New Date(2000, 1, 1, 0, 0, 0)
		N4_IoFEndTimeDateTimePicker.Value = New Date(2000, 1, 1, 0, 0, 0)
		N4_InletValveDeadbandNUD.Value = 0
		' The maximum is exactly 15 increments, the largest count a 4-bit field can hold.
		N4_InletValveDeadbandNUD.Increment = 1.66400003433228D
		N4_InletValveDeadbandNUD.Maximum = 24.9600009918213D
		N4_ExhaustValveDeadbandNUD.Value = 0
		N4_ExhaustValveDeadbandNUD.Increment = 1.66400003433228D
		N4_ExhaustValveDeadbandNUD.Maximum = 24.9600009918213D
		N4_InletValveCoefficientNUD.Value = 0
		' The maximum is exactly 254 increments, matching the 254-step range used for the pressure
		' inputs.
		N4_InletValveCoefficientNUD.Increment = 0.00650000013411045D
		N4_InletValveCoefficientNUD.Maximum = 1.65100002288818D
		N4_ExhaustValveCoefficientNUD.Value = 0
		N4_ExhaustValveCoefficientNUD.Increment = 0.00650000013411045D
		N4_ExhaustValveCoefficientNUD.Maximum = 1.65100002288818D
		N4_SettleTimeNUD.Value = 0
		N4_ExtendedValveOperationComboBox.SelectedIndex = -1
		N4_AdvancedSettingsCheckBox.Checked = False

		N4_PresCon_AlarmsTab.Enabled = False
		For index As Integer = 0 To 7
			If N4_PressureControlTab_AlarmEnableCheckBoxes(index) IsNot Nothing Then
				N4_PressureControlTab_AlarmEnableCheckBoxes(index).Checked = False
				SetIndicator(N4_PressureControlTab_AlarmStatusPictureBoxes(index), IndicatorMode.Blank)
				N4_PressureControlTab_DialOnAlarmCheckBoxes(index).Checked = False
			End If
		Next index
		N4_PressureControlTab_High_AlarmTimeLabel.Text = ""
		N4_PressureControlTab_Low_AlarmTimeLabel.Text = ""
		N4_SetStdb7CheckBox.Checked = False

	End Sub


	Friend Sub ReadParametersFor_N4_PressureControlTab()

		' Reads 34 bytes from offset 4, i.e. offsets 4–37, which covers every table byte the
		' completion handler below uses.
		PressureControlTableNumber = N4_FindTableFromStrategy(N4_Strategy.PressureControl)
		N4_CQAddRead(PressureControlTableNumber, 4, _
					 34, CommsEvent.N4_PressureControlTabAll, 1)

	End Sub


	''' <summary>
	''' Byte 18 is a flag byte: bit 0 controlling, bit 1 profile mode, bit 2 the Stdb7 checkbox, bit
	''' 3 clear means reset at switch, bits 4–6 averaging exponent, bit 7 extended valve operation.
	''' </summary>
	Private Sub N4_PressureControlTab_N4_PressureControlTabAll()

		Dim Table As Byte() = N4_Tables(PressureControlTableNumber)

		N4_Controlling = ((Table(18) And Bit0) > 0)
		N4_UpdateControlStatus()
		N4_StartStopControlButton.Visible = True
		N4_SetOutletTargetValueNUD()
		N4_UpdateTargetValue()
		N4_SetOutletThresholdNUD()
		N4_UpdateInletValue()
		N4_UpdateOutletValue()
		N4_PresCon_StatusTab.Enabled = True

		'''Settings Tab
		N4_OutletMode = CType(IIf((Table(18) And Bit1) > 0, ControlMode.TimePressureProfile, ControlMode.FixedPressure), ControlMode)
		N4_OutletModeComboBox.SelectedItem = ControlModeText(N4_OutletMode)
		N4_SetOutletModeUI()
		N4_PressureAveragingComboBox.SelectedIndex = N4_GetAveragingIndex()
		N4_UpdatePressureAveragingLabel()
		N4_ControlTimeoutNUD.Value = Table(17)
		N4_UpdateControlTimeoutLabel()
		Dim StepInterval As Byte = Table(4)
		' Byte 4 is the profile step interval in minutes, e.g. 1 gives "1 min" and 15 gives "15
		' mins".
		N4_StepRateLabel.Text = CStr(StepInterval) & " min" & IIf(StepInterval = 1, "", "s")
		N4_WeekdayProfileMode = N4_GetProfile(N4_PressureControl.NextProfileOffset) = ProfileType.Weekday
		N4_ProfileModeComboBox.SelectedIndex = CInt(IIf(N4_WeekdayProfileMode, 1, 0))
		N4_UpdateCurrentProfileUI()
		N4_UpdateNextProfileUI()
		N4_ResetAtSwitchCheckBox.Checked = ((Table(18) And Bit3) = 0)
		' Switch time in minutes is step count × step interval; widening to UInteger keeps the
		' product out of Byte arithmetic, e.g. 36 × 15 = 540, shown as 09:00.
		LastSwitchMinute = CUShort(CUInt(Table(5)) * StepInterval)
		N4_SwitchTimeDateTimePicker.Value = New Date(2000, 1, 1, LastSwitchMinute \ 60, LastSwitchMinute Mod 60, 0)
		N4_UpdateProfilePressureOffsetUI()

		' Bytes 34–35 form a big-endian 16-bit threshold, e.g. 1 and 44 give 300.
		N4_IoFThresholdNUD.Value = Table(34) * 256 + Table(35)
		Dim OutletRate As Integer = N4_GetOutletRate()
		' Times are byte × OutletRate / 600 minutes, computed in Double and rounded by CUShort,
		' e.g. byte 120 with a rate of 300 gives 60, shown as 01:00.
		LastIoFStartMinute = CUShort(CLng(Table(36)) * OutletRate / 600)
		N4_IofStartTimeDateTimePicker.Value = New Date(2000, 1, 1, LastIoFStartMinute \ 60, LastIoFStartMinute Mod 60, 0)
		LastIofEndMinute = CUShort(CLng(Table(37)) * OutletRate / 600)
		N4_IoFEndTimeDateTimePicker.Value = New Date(2000, 1, 1, LastIofEndMinute \ 60, LastIofEndMinute Mod 60, 0)

		' Byte 12 is packed: its low nibble is the inlet deadband step count, and its high nibble
		' (see settle time below) is the settle time.
		N4_InletValveDeadbandNUD.Value = CDec(DEADBANDSCALER * (Table(12) And &HF))
		N4_ExhaustValveDeadbandNUD.Value = CDec(DEADBANDSCALER * Table(13))
		N4_InletValveCoefficientNUD.Value = CDec(COEFFICIENTSCALER * Table(14))
		N4_ExhaustValveCoefficientNUD.Value = CDec(COEFFICIENTSCALER * Table(15))
		N4_SettleTimeNUD.Value = CDec(Table(12) >> 4)
		N4_ExtendedValveOperationComboBox.SelectedIndex = CInt(IIf((Table(18) And Bit7) > 0, 1, 0))

		N4_PresCon_SettingsTab.Enabled = True

		'''Alarms Tab
		For index As Integer = 0 To 7
			If N4_PressureControlTab_AlarmEnableCheckBoxes(index) IsNot Nothing Then
				Dim Bit As Byte = CByte(1 << index)
				N4_PressureControlTab_AlarmEnableCheckBoxes(index).Checked = ((Table(20) And Bit) > 0)
				N4_PressureControlTab_DialOnAlarmCheckBoxes(index).Checked = ((Table(21) And Bit) > 0)
			End If
		Next index
		N4_SetStdb7CheckBox.Checked = ((Table(18) And Bit2) > 0)
		N4_PresCon_AlarmsTab.Enabled = True

		' Once all three tabs are filled, the status text is redrawn and the live fields, alarm
		' indicators and alarm times are refreshed at once instead of waiting for the next
		' periodic read.
		N4_UpdateControlStatus()
		N4_PressureControlTab_N4_PresConTabUpdate()

	End Sub


	Friend Sub N4_PressureControlTab_KeepAwake()

		' In raw display mode only raw channel bytes are polled; otherwise one byte at offset 14
		' is read from each channel data table, where a table number of 0 means that channel has
		' none.
		If CurrentOptions.RawDisplayMode Then
			N4_CQAddRead(64, 32, 3, CommsEvent.None, 1)
		Else
			Dim OutletDataTable As Byte = N4_ChannelDataTables(0)
			If OutletDataTable > 0 Then
				N4_CQAddRead(OutletDataTable, 14, 1, CommsEvent.None, 1)
			End If
			Dim InletDataTable As Byte = N4_ChannelDataTables(1)
			If InletDataTable > 0 Then
				N4_CQAddRead(InletDataTable, 14, 1, CommsEvent.None, 1)
			End If
		End If

		' Offsets 6–33 include the alarm status byte 19, the alarm times and the live IoF value;
		' on completion the update handler below refreshes the tab.
		N4_CQAddRead(PressureControlTableNumber, 6, _
					 28, CommsEvent.N4_PresConTabUpdate, 1)

	End Sub


	Private Sub N4_PressureControlTab_N4_PresConTabUpdate()

		Dim Table As Byte() = N4_Tables(PressureControlTableNumber)

		N4_UpdateTargetValue()
		N4_UpdateInletValue()
		N4_UpdateOutletValue()

		' A control the user is currently focused on is not refreshed, so a periodic update cannot
		' overwrite a value being edited.
		If ActiveControl IsNot N4_CurrentProfileComboBox Then
			N4_UpdateCurrentProfileUI()
		End If

		If ActiveControl IsNot N4_NextProfileComboBox Then
			N4_UpdateNextProfileUI()
		End If

		If ActiveControl IsNot N4_ProfilePressureOffsetNUD Then
			N4_UpdateProfilePressureOffsetUI()
		End If

		' Bytes 32–33 are the live IoF value, big-endian, e.g. 0 and 200 show "200".
		N4_IoFCurrentValueLabel.Text = CStr(Table(32) * 256 + Table(33))

		For index As Integer = 0 To 7
			If N4_PressureControlTab_AlarmEnableCheckBoxes(index) IsNot Nothing Then
				Dim Bit As Byte = CByte(1 << index)
				' A set bit in byte 19 shows red, whatever the enable bit says; otherwise a set
				' enable bit in byte 20 shows green; otherwise blank, e.g. mask 2 with byte 19 = 0
				' and byte 20 = 2 gives green.
				SetIndicator(N4_PressureControlTab_AlarmStatusPictureBoxes(index), _
							 CType(IIf((Table(19) And Bit) > 0, IndicatorMode.Red, IIf((Table(20) And Bit) > 0, IndicatorMode.Green, IndicatorMode.Blank)), IndicatorMode))
			End If
		Next index

		' The high and low alarm times are read as two five-byte-spaced fields starting at offsets
		' 22 and 27.
		N4_PressureControlTab_High_AlarmTimeLabel.Text = N4_TimeToText(Table, 22)
		N4_PressureControlTab_Low_AlarmTimeLabel.Text = N4_TimeToText(Table, 27)

	End Sub


	Private Sub N4_UpdateTargetValue()

		Dim Table As Byte() = N4_Tables(PressureControlTableNumber)
		' The table is Nothing until the first read completes, and this routine can be called
		' before then.
		If Table IsNot Nothing Then
			N4_OutletTargetValueLabel.Text = ScaledValueToString(Scaling(0), Table(N4_PressureControl.TargetPressure), 1.0, True, True)
		End If

	End Sub


	Private Sub N4_UpdateOutletValue()

		' Channel 0 is the outlet and channel 1 the inlet; a data table number of 0 means there is
		' nothing to show.
		If N4_ChannelDataTables(0) > 0 Then
			N4_OutletValueLabel.Text = N4_LiveValueToString(0)
		End If

	End Sub


	Private Sub N4_UpdateInletValue()

		If N4_ChannelDataTables(1) > 0 Then
			N4_InletValueLabel.Text = N4_LiveValueToString(1)
		End If

	End Sub


	Private Sub N4_StartStopControlButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles N4_StartStopControlButton.Click

		N4_StartStopControl()

	End Sub


	''' <summary>
	''' Needs the table to be loaded already; unlike the display routines, there is no Nothing check
	''' here.
	''' </summary>
	Friend Sub N4_StartStopControl()

		Dim Table As Byte() = N4_Tables(PressureControlTableNumber)

		N4_Controlling = Not N4_Controlling
		DiscardReadInFlight = True
		' Only bit 0 of the cached byte changes, e.g. &H12 becomes &H13 when control starts; the
		' write's completion event then refreshes the status tab.
		Table(18) = CByte((Table(18) And Not Bit0) Or CType(IIf(N4_Controlling, Bit0, 0), Byte))
		N4_CQAddWrite(PressureControlTableNumber, 18, 1, CommsEvent.N4_PresConTabUpdate, 3)

		N4_UpdateControlStatus()

	End Sub


	Private Sub N4_UpdateControlStatus()

		' In standby the target label is blanked, because no target is being applied.
		N4_ControlStatusLabel.Text = CStr(IIf(N4_Controlling, PC_CONTROLLING, "STANDBY"))
		N4_StartStopControlButton.Text = CStr(IIf(N4_Controlling, "Stop Control", "Start Control"))
		If Not N4_Controlling Then
			N4_OutletTargetValueLabel.Text = ""
		End If
		N4_PresCon_StatusTab.Invalidate()

	End Sub


	Private Sub N4_SetOutletTargetValueNUD()

		With N4_OutletTargetValueNUD

			' Disabling the control while it is reconfigured makes its ValueChanged handler ignore
			' the programmatic changes to range and value.
			.Enabled = False
			.DecimalPlaces = Scaling(0).Decimals
			Dim Resolution As Double = Logger_C4_Protocol.Resolution(1, Scaling(0))
			.Increment = CDec(Resolution)
			.Minimum = 0
			' The range is 254 steps of one byte's resolution, and the displayed value is the
			' table byte × resolution.
			.Maximum = CDec(254 * Resolution)
			Dim Table As Byte() = N4_Tables(PressureControlTableNumber)
			If Table IsNot Nothing Then
				.Value = (CDec(Table(N4_PressureControl.TargetPressure) * Resolution))
			End If
			.Enabled = True

		End With

		N4_OutletTargetUnitsLabel.Text = Scaling(0).Unit

	End Sub


	Private Sub N4_OutletTargetValueNUD_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles N4_OutletTargetValueNUD.ValueChanged

		' Static, so the flag lasts across calls; it is cleared while the handler writes back the
		' snapped value, which keeps the nested ValueChanged from running again.
		Static Reentrant As Boolean = True

		With N4_OutletTargetValueNUD
			If .Enabled And Reentrant Then
				' The typed value is rounded to the nearest byte the device can hold, and the
				' control is then set to exactly that byte's value.
				Dim NewPressureByte As Byte = BytePressureValue(Scaling(0), CDbl(.Value))
				Reentrant = False
				.Value = CDec(ScaledPressureValue(Scaling(0), NewPressureByte))
				Reentrant = True
				Dim Table As Byte() = N4_Tables(PressureControlTableNumber)
				' A write is queued only when the byte actually changes, so snapping or
				' re-entering the same value sends nothing.
				If Table(N4_PressureControl.TargetPressure) <> NewPressureByte Then
					DiscardReadInFlight = True
					Table(N4_PressureControl.TargetPressure) = NewPressureByte
					N4_CQAddWrite(PressureControlTableNumber, N4_PressureControl.TargetPressure, 1, CommsEvent.None, 3)
				End If
			End If
		End With

	End Sub


	Private Sub N4_SetOutletThresholdNUD()

		With N4_OutletThresholdNUD

			.Enabled = False
			.DecimalPlaces = Scaling(0).Decimals
			Dim Resolution As Double = Logger_C4_Protocol.Resolution(1, Scaling(0))
			.Increment = CDec(Resolution)
			.Minimum = 0
			.Maximum = CDec(254 * Resolution)
			Dim Table As Byte() = N4_Tables(PressureControlTableNumber)
			If Table IsNot Nothing Then
				.Value = (CDec(Table(16) * Resolution))
			End If
			.Enabled = True

		End With

		N4_OutletThresholdUnitsLabel.Text = Scaling(0).Unit

	End Sub


	Private Sub N4_OutletThresholdNUD_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles N4_OutletThresholdNUD.ValueChanged

		Static Reentrant As Boolean = True

		With N4_OutletThresholdNUD
			If .Enabled And Reentrant Then
				Dim NewPressureByte As Byte = BytePressureValue(Scaling(0), CDbl(.Value))
				Reentrant = False
				.Value = CDec(ScaledPressureValue(Scaling(0), NewPressureByte))
				Reentrant = True
				Dim Table As Byte() = N4_Tables(PressureControlTableNumber)
				' Same snapping and change-only write as the target value, but stored in table
				' byte 16.
				If Table(16) <> NewPressureByte Then
					DiscardReadInFlight = True
					Table(16) = NewPressureByte
					N4_CQAddWrite(PressureControlTableNumber, 16, 1, CommsEvent.None, 3)
				End If
			End If
		End With

	End Sub


	Private Sub N4_OutletModeComboBox_SelectedIndexChanged(ByVal sender As System.Windows.Forms.ComboBox, ByVal e As System.EventArgs) Handles N4_OutletModeComboBox.SelectedIndexChanged

		With sender
			If .Enabled Then
				Dim NewOutletMode As ControlMode = FindControlMode(N4_OutletModeComboBox)
				' An unchanged mode does nothing, so reselecting the current item queues no write.
				If NewOutletMode <> N4_OutletMode Then
					N4_OutletMode = NewOutletMode
					N4_SetOutletModeUI()
					Dim Table As Byte() = N4_Tables(PressureControlTableNumber)
					DiscardReadInFlight = True
					' Only bit 1 of byte 18 changes: set for the time-pressure profile, clear for
					' fixed pressure.
					Table(18) = CByte((Table(18) And Not Bit1) Or CType(IIf(N4_OutletMode = Subroutines.ControlMode.TimePressureProfile, Bit1, 0), Byte))
					N4_CQAddWrite(PressureControlTableNumber, 18, 1, CommsEvent.None, 3)
					' In fixed pressure mode the target input is rebuilt from the table so it
					' shows the stored target.
					If N4_OutletMode = Subroutines.ControlMode.FixedPressure Then
						N4_SetOutletTargetValueNUD()
					End If
				End If
			End If
		End With

	End Sub


	Private Sub N4_PressureAveragingComboBox_SelectedIndexChanged(ByVal sender As ComboBox, ByVal e As EventArgs) Handles N4_PressureAveragingComboBox.SelectedIndexChanged

		If sender.Enabled Then
			Dim Table As Byte() = N4_Tables(PressureControlTableNumber)
			DiscardReadInFlight = True
			' The selected index lands in bits 4–6 and the other bits are kept, e.g. index 3 (8
			' samples) with byte 18 = &H01 gives &H31.
			Table(18) = CByte((Table(18) And Not Bits4_6) Or (N4_PressureAveragingComboBox.SelectedIndex << 4))
			N4_CQAddWrite(PressureControlTableNumber, 18, 1, CommsEvent.None, 3)
			N4_UpdatePressureAveragingLabel()
			' The control timeout label is refreshed together with the averaging label whenever
			' the averaging changes.
			N4_UpdateControlTimeoutLabel()
		End If

	End Sub


	Private Sub N4_UpdatePressureAveragingLabel()

		' Shows 2^index samples divided by 10 as seconds, e.g. index 3 gives "samples  (0.8
		' secs)".
		N4_PressureAveragingLabel.Text = "samples  (" & ((1 << N4_GetAveragingIndex()) / 10).ToString("0.0") & " secs)"

	End Sub


	Private Sub N4_PressureAveragingComboBox_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles N4_PressureAveragingComboBox.DrawItem

		' An index of -1 means there is no item to draw, so nothing is painted.
		If e.Index >= 0 Then

			e.DrawBackground()

			' Draw the item text with the global forecolor
			Using foreBrush As New SolidBrush(e.ForeColor)

				' Retrieve the value of each item in the ComboBox
				Dim itemValue As String = N4_PressureAveragingComboBox.Items(e.Index).ToString()

				' Calculate the X position of the string
				Dim xPos As Single
				Dim stringLengthInPixels As SizeF = e.Graphics.MeasureString(itemValue, e.Font)
				' Placing the text so that its measured width ends at the item bounds' right edge
				' right-aligns the numbers.
				xPos = e.Bounds.Right - stringLengthInPixels.Width

				' Draw the string with it's current font, after calculating the new Y position
				e.Graphics.DrawString(itemValue, e.Font, foreBrush, xPos, e.Bounds.Top)

			End Using

			' Draw the focus rectangle
			e.DrawFocusRectangle()

		End If

	End Sub


	Private Sub N4_ControlTimeoutNUD_ValueChanged(ByVal sender As System.Windows.Forms.NumericUpDown, ByVal e As System.EventArgs) Handles N4_ControlTimeoutNUD.ValueChanged

		If sender.Enabled Then
			' Sends a raw command that writes the timeout value to offset 17, the byte the full
			' read loads into this control; CByte requires the value to fit in 0–255.
			Dim writeCommand As Byte() = {87, PressureControlTableNumber, 0, 17, CByte(N4_ControlTimeoutNUD.Value)}
			CommsQueue_AddCommand(writeCommand, CommsEvent.None, 1)
			N4_UpdateControlTimeoutLabel()
		End If

	End Sub


End Class
