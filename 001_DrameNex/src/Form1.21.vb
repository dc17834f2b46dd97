' Keeps a local byte image of the logger's settings, C4_Memory, in step with the control and
' schedule widgets on the form. Each handler turns the widget's value into a byte, stores it at a
' fixed address and queues a write of that address range with C4_CQAddWrite. Handlers skip their
' work while the control is disabled, so code can load values into a control without writing them
' back. Handlers that round the shown value to a step use a Static flag so the nested ValueChanged
' raised by their own assignment does nothing. Mode and profile changes end in
' UpdateScheduledProfileEnables, which may clear the daily switch schedule, and
' ReservoirScalingChanged sets the reservoir scaling before it reconfigures the reservoir
' controls.
Imports System.Drawing
Partial Class Form1
	Inherits Form
	Implements IMessageFilter

#Region "Control Parameters"
	Private Sub C4_FlowThresholdNUD_ValueChanged(sender As Object, e As EventArgs) _
	 Handles C4_FlowThresholdNUD.ValueChanged
		Static enabled As Boolean = True
		With C4_FlowThresholdNUD
			If .Enabled And enabled Then
				Dim resolution As Double = Logger_C4_Protocol.RegulatedFlowResolution
				' CByte rounds to the nearest whole step, so with a resolution of 0.5 an entry of
				' 3.2 gives 6.4, then byte 6, and the control is reset to 3.0.
				Dim v As Byte = CByte(CDbl(.Value) / resolution)
				enabled = False : .Value = CDec(v * resolution) : enabled = True     ' Scale so values are multiples of resolution
				' The byte is compared after rounding, so an entry that rounds to the stored step
				' queues no write.
				If C4_Memory(297) <> v Then
					C4_Memory(297) = v
					C4_CQAddWrite(297, 1, EventHandlerTypes.CommsEvent.None, 1)
				End If
			End If
		End With
	End Sub

	''' <summary>
	''' Plain one-byte setting: the control's whole number is stored as is, with no scaling.
	''' </summary>
	Private Sub LowPointsNUD_ValueChanged(sender As Object, e As EventArgs) Handles LowPointsNUD.ValueChanged
		With LowPointsNUD
			If .Enabled Then
				' The comparison means that filling the control from memory queues no redundant
				' write, because the value already matches the stored byte.
				If CDec(C4_Memory(REMN)) <> .Value Then
					C4_Memory(REMN) = CByte(.Value)
					C4_CQAddWrite(REMN, 1, EventHandlerTypes.CommsEvent.None, 1)
				End If
			End If
		End With
	End Sub

	Private Sub LowPointTimeoutNUD_ValueChanged(sender As Object, e As EventArgs) Handles LowPointsTimeoutNUD.ValueChanged
		With LowPointsTimeoutNUD
			If .Enabled Then
				If CDec(C4_Memory(OBSTMX)) <> .Value Then
					C4_Memory(OBSTMX) = CByte(.Value)
					C4_CQAddWrite(OBSTMX, 1, EventHandlerTypes.CommsEvent.None, 1)
				End If
			End If
		End With
	End Sub

	Private Sub ModuloNumberNUD_ValueChanged(sender As Object, e As EventArgs) Handles ModuloNumberNUD.ValueChanged
		With ModuloNumberNUD
			If .Enabled Then
				If CDec(C4_Memory(452)) <> .Value Then
					C4_Memory(452) = CByte(.Value)
					C4_CQAddWrite(452, 1, EventHandlerTypes.CommsEvent.None, 1)
				End If
			End If
		End With
	End Sub

	''' <summary>
	''' The sampling interval is one of the two bytes, 293 and 294, that the max-flow label and the
	''' target and threshold controls are rebuilt from after a change.
	''' </summary>
	Private Sub FlowRegSamplingIntervalNUD_ValueChanged(sender As Object, e As EventArgs) _
	 Handles FlowRegSamplingIntervalNUD.ValueChanged
		With FlowRegSamplingIntervalNUD
			If .Enabled Then
				If CDec(C4_Memory(293)) <> .Value Then
					C4_Memory(293) = CByte(.Value)
					C4_CQAddWrite(293, 1, EventHandlerTypes.CommsEvent.None, 1)
					' The dependent displays are rebuilt only after the new byte is in C4_Memory,
					' in the same order as in FlowRegScalerNUD_ValueChanged.
					UpdateFlowRegMaxFlow()
					SetFlowTargetValueNUD()
					SetFlowThresholdNUD()
					C4_PTabUpdate(Form1a.LVColumnType.TargetValue, 2, False)
				End If
			End If
		End With
	End Sub

	Private Sub FlowRegScalerNUD_ValueChanged(sender As Object, e As EventArgs) Handles FlowRegScalerNUD.ValueChanged
		With FlowRegScalerNUD
			If .Enabled Then
				If CDec(C4_Memory(294)) <> .Value Then
					C4_Memory(294) = CByte(.Value)
					C4_CQAddWrite(294, 1, EventHandlerTypes.CommsEvent.None, 1)
					UpdateFlowRegMaxFlow()
					SetFlowTargetValueNUD()
					SetFlowThresholdNUD()
					C4_PTabUpdate(Form1a.LVColumnType.TargetValue, 2, False)
				End If
			End If
		End With
	End Sub

	''' <summary>
	''' Scaling is indexed from zero, so Scaling(2) is channel 3. A maximum is shown only when that
	''' channel is a Count channel, and it is taken from the scaled value of byte 253.
	''' </summary>
	Private Sub UpdateFlowRegMaxFlow()
		If Scaling(2).ChannelType = ChType.Count Then
			FlowRegMaxFlowLabel.Text = "(Max Flow = " & ScaledRegulatedFlowValue(253, True) & ")"
		Else
			FlowRegMaxFlowLabel.Text = "(No Flow configured on ch.3)"
		End If
	End Sub

	''' <summary>
	''' Same round trip as the flow threshold, except that the pressure byte and its shown value
	''' come from the channel 1 scaling, Scaling(0).
	''' </summary>
	Private Sub FlowRegFailsafePressureNUD_ValueChanged(sender As Object, e As EventArgs) _
	 Handles FlowRegFailsafePressureNUD.ValueChanged
		Static enabled As Boolean = True
		With FlowRegFailsafePressureNUD
			If .Enabled And enabled Then
				Dim v As Byte = BytePressureValue(Scaling(0), CDbl(.Value))
				enabled = False : .Value = CDec(ScaledPressureValue(Scaling(0), v)) : enabled = True     ' Scale so values are multiples of resolution
				If C4_Memory(295) <> v Then
					C4_Memory(295) = v
					C4_CQAddWrite(295, 1, EventHandlerTypes.CommsEvent.None, 1)
				End If
			End If
		End With
	End Sub

	Private Sub CRIncrementNUD_ValueChanged(sender As Object, e As EventArgs) Handles CRIncrementNUD.ValueChanged
		With CRIncrementNUD
			If .Enabled Then
				If CDec(C4_Memory(INCFCT)) <> .Value Then
					C4_Memory(INCFCT) = CByte(.Value)
					C4_CQAddWrite(INCFCT, 1, EventHandlerTypes.CommsEvent.None, 1)
					' The label is refreshed only when the stored byte changes.
					UpdateCRIncrementLabel()
				End If
			End If
		End With
	End Sub

	Private Sub UpdateCRIncrementLabel()
		' Shows the factor as a fraction of 256, so a value of 64 shows "/ 256 = 0.25".
		CRIncrementLabel.Text = "/ 256 = " & (CRIncrementNUD.Value / 256).ToString("0.00")
	End Sub

	Private Sub CRDecrementNUD_ValueChanged(sender As Object, e As EventArgs) Handles CRDecrementNUD.ValueChanged
		With CRDecrementNUD
			If .Enabled Then
				If CDec(C4_Memory(DECFCT)) <> .Value Then
					C4_Memory(DECFCT) = CByte(.Value)
					C4_CQAddWrite(DECFCT, 1, EventHandlerTypes.CommsEvent.None, 1)
					UpdateCRDecrementLabel()
				End If
			End If
		End With
	End Sub

	Private Sub UpdateCRDecrementLabel()
		CRDecrementLabel.Text = "/ 256 = " & (CRDecrementNUD.Value / 256).ToString("0.00")
	End Sub

	''' <summary>
	''' A mode that conflicts with closed-loop or alarm-decay settings is refused by putting the
	''' combo back to its first entry. The reselection raises this event again, and that second run
	''' then handles the first entry's mode.
	''' </summary>
	Private Sub InletModeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles InletModeComboBox.SelectedIndexChanged
		Dim newMode As ControlMode = FindControlMode(InletModeComboBox)
		If newMode <> C4_InletMode Then
			If CheckClosedLoopAndInletSustain() Then
				InletModeComboBox.SelectedIndex = 0
			ElseIf CheckAlarmDecayAndInletSustain() Then
				InletModeComboBox.SelectedIndex = 0
			Else
				C4_InletMode = newMode       ' Make changes in memory
				C4_SetInletModeUI()
				C4_SetInletModeInLogger()
				' Entering fixed-pressure mode loads the inlet target control from byte 305,
				' scaled by Scaling(1).
				If C4_InletMode = ControlMode.FixedPressure Then
					C4_InletTargetValueNUD.Value = CDec(ScaledPressureValue(Scaling(1), C4_Memory(305)))
				End If
			End If
			' These run whether the new mode was accepted or refused, but only when the selection
			' differed from the current mode.
			CheckProfileAllocations()
			UpdateScheduledProfileEnables()
		End If
	End Sub

	''' <summary>
	''' Stores the inlet profile as profile slot 2 in the logger.
	''' </summary>
	Private Sub InletProfileComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles InletProfileComboBox.SelectedIndexChanged
		Dim p As ProfileType = FindProfile(InletProfileComboBox)
		If p <> C4_InletProfile Then
			C4_InletProfile = p
			SetControlProfileInLogger(2, C4_InletProfile)
			CheckProfileAllocations()
			UpdateScheduledProfileEnables()
		End If
		' The profile label is refreshed on every selection, including when the profile did not
		' change.
		C4_InletProfileXLabel.Text = ProfileTypeText(CInt(C4_InletProfile))
	End Sub

#End Region

#Region "Controls Panel"
	''' <summary>
	''' The step is Resolution(1, Scaling(0)), and DisplayBypassValve is redrawn only when the
	''' rounded byte differs from memory.
	''' </summary>
	Private Sub BypassValveHeadlossNUD_ValueChanged(sender As Object, e As EventArgs) Handles BypassValveHeadlossNUD.ValueChanged
		Static enabled As Boolean = True
		With BypassValveHeadlossNUD
			If .Enabled And enabled Then
				Dim stepSize As Double = Resolution(1, Scaling(0))
				Dim v As Byte = CByte(CDbl(.Value) / stepSize)
				enabled = False : .Value = CDec(v * stepSize) : enabled = True     ' Scale so values are multiples of resolution
				If CDec(C4_Memory(303)) <> v Then
					C4_Memory(303) = v
					C4_CQAddWrite(303, 1, EventHandlerTypes.CommsEvent.None, 1)
					DisplayBypassValve()
				End If
			End If
		End With
	End Sub

	Private Sub OutletProtectionThresholdNUD_ValueChanged(sender As Object, e As EventArgs) Handles OutletProtectionThresholdNUD.ValueChanged
		Static enabled As Boolean = True
		With OutletProtectionThresholdNUD
			If .Enabled And enabled Then
				Dim stepSize As Double = Resolution(1, Scaling(0))
				Dim v As Byte = CByte(CDbl(.Value) / stepSize)
				enabled = False : .Value = CDec(v * stepSize) : enabled = True     ' Scale so values are multiples of resolution
				If C4_Memory(309) <> v Then
					C4_Memory(309) = v
					C4_CQAddWrite(309, 1, EventHandlerTypes.CommsEvent.None, 1)
				End If
			End If
		End With
	End Sub

	Private Sub TankLevelFillOffsetNUD_ValueChanged(sender As Object, e As EventArgs) Handles TankLevelFillOffsetNUD.ValueChanged
		Static enabled As Boolean = True
		With TankLevelFillOffsetNUD
			If .Enabled And enabled Then
				Dim stepSize As Double = Resolution(1, Scaling(0))
				Dim v As Byte = CByte(CDbl(.Value) / stepSize)
				' Unlike the other rounding handlers, the rounding and the write happen only when
				' the new byte differs from memory.
				If C4_Memory(310) <> v Then
					If CheckAlarmDecayAndTankLevel() Then
						' A refused offset resets the control to 0 and leaves C4_Memory(310)
						' unchanged.
						enabled = False : .Value = 0 : enabled = True
					Else
						enabled = False : .Value = CDec(v * stepSize) : enabled = True     ' Scale so values are multiples of resolution
						C4_Memory(310) = v
						C4_CQAddWrite(310, 1, EventHandlerTypes.CommsEvent.None, 1)
						DisplayLowPoint2Label()
						DisplayOutletOffsetPanel()
					End If
				End If
			End If
		End With
	End Sub

	Private Sub TankLevelTimeoutNUD_ValueChanged(sender As Object, e As EventArgs) Handles TankLevelTimeoutNUD.ValueChanged
		With TankLevelTimeoutNUD
			If .Enabled Then
				If CDec(C4_Memory(311)) <> .Value Then
					C4_Memory(311) = CByte(.Value)
					C4_CQAddWrite(311, 1, EventHandlerTypes.CommsEvent.None, 1)
				End If
			End If
		End With
	End Sub

	Private Sub _420FeedbackCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles _420FeedbackCheckBox.CheckedChanged
		With _420FeedbackCheckBox
			' Bit 2 (&H4) of byte 284 mirrors the checkbox, so the write is queued only when the
			' two disagree.
			If ((C4_Memory(284) And &H4) > 0) <> .Checked Then
				' &HFB clears bit 2 and the other bits are kept. A checked box then sets the bit
				' again with 4.
				C4_Memory(284) = CByte(C4_Memory(284) And &HFB) Or CByte(IIf(.Checked, 4, 0))
				C4_CQAddWrite(284, 1, EventHandlerTypes.CommsEvent.None, 1)
				C4_SetOutletTargetValueNUD()
				C4_SetOutletThresholdNUD()
			End If
		End With
	End Sub

#End Region

#Region "Daily Profile Switch"
	Private Sub Daily1to2CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles Daily1to2CheckBox.CheckedChanged
		With Daily1to2CheckBox
			' The flag is inverted: bit 7 of byte 317 is clear when switching is enabled. Byte 317
			' is also the month byte of the date at 316, which is why the date code masks that
			' bit.
			If (((C4_Memory(317) And &H80) = 0) <> .Checked) Then
				C4_Memory(317) = CByte(C4_Memory(317) And &H7F) Or CByte(IIf(.Checked, 0, &H80))
				C4_CQAddWrite(317, 1, EventHandlerTypes.CommsEvent.None, 1)
				If .Checked Then
					' A start date in the past is moved to tomorrow. That assignment raises the
					' picker's ValueChanged, which stores and queues the new date.
					If Daily1to2DateTimePicker.Value < Date.Today Then
						Daily1to2DateTimePicker.Value = Date.Today.AddDays(1)
					End If
				End If
			End If
		End With
	End Sub

	Private Sub Daily1to2DateTimePicker_ValueChanged(sender As Object, e As EventArgs) Handles Daily1to2DateTimePicker.ValueChanged
		With Daily1to2DateTimePicker
			' The minute is the finest field compared, so a change of seconds alone writes
			' nothing.
			If MemoryAndDateTimeDiff(316, .Value) Then
				SetDateTimeToMemory(316, .Value)
				' The five bytes from 316 include the month byte at 317, so the enable bit is sent
				' again with the date.
				C4_CQAddWrite(316, 5, EventHandlerTypes.CommsEvent.None, 1)
			End If
		End With
	End Sub

	''' <summary>
	''' Same scheme as Daily1to2, with the flag in bit 7 of byte 322, the month byte of the date at
	''' 321.
	''' </summary>
	Private Sub Daily2to1CheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles Daily2to1CheckBox.CheckedChanged
		With Daily2to1CheckBox
			If (((C4_Memory(322) And &H80) = 0) <> .Checked) Then
				C4_Memory(322) = CByte(C4_Memory(322) And &H7F) Or CByte(IIf(.Checked, 0, &H80))
				C4_CQAddWrite(322, 1, EventHandlerTypes.CommsEvent.None, 1)
				If .Checked Then
					If Daily2to1DateTimePicker.Value < Date.Today Then
						Daily2to1DateTimePicker.Value = Date.Today.AddDays(1)
					End If
				End If
			End If
		End With
	End Sub

	Private Sub Daily2to1DateTimePicker_ValueChanged(sender As Object, e As EventArgs) _
	 Handles Daily2to1DateTimePicker.ValueChanged
		With Daily2to1DateTimePicker
			If MemoryAndDateTimeDiff(321, .Value) Then
				SetDateTimeToMemory(321, .Value)
				C4_CQAddWrite(321, 5, EventHandlerTypes.CommsEvent.None, 1)
			End If
		End With
	End Sub

	''' <summary>
	''' Five bytes hold a two-digit year (counted from 2000), the month (low 7 bits), the day, the
	''' hour and the minute. Seconds are always 0, and a month byte of &amp;H83 reads as month 3.
	''' </summary>
	Private Function GetDateTimeFromMemory(ad As UShort) As DateTime
		GetDateTimeFromMemory = New DateTime(2000 + C4_Memory(ad), C4_Memory(ad + 1US) And &H7F, C4_Memory(ad + 2US), C4_Memory(ad + 3US), C4_Memory(ad + 4US), 0)
	End Function

	''' <summary>
	''' Returns True if any of the five stored fields differs from dt, and ignores the flag bit in
	''' the month byte.
	''' </summary>
	Private Function MemoryAndDateTimeDiff(ad As UShort, ByRef dt As DateTime) As Boolean
		Return C4_Memory(ad) <> dt.Year Mod 100 OrElse (C4_Memory(ad + 1US) And &H7F) <> dt.Month _
		 OrElse C4_Memory(ad + 2US) <> dt.Day OrElse C4_Memory(ad + 3US) <> dt.Hour _
		 OrElse C4_Memory(ad + 4US) <> dt.Minute
	End Function

	Private Sub SetDateTimeToMemory(ad As UShort, ByRef dt As DateTime)
		C4_Memory(ad) = CByte(dt.Year Mod 100)
		' The old bit 7 is kept and the month is added below it, so writing a date never changes
		' the enable flag.
		C4_Memory(ad + 1US) = CByte((C4_Memory(ad + 1US) And &H80) + dt.Month)
		C4_Memory(ad + 2US) = CByte(dt.Day)
		C4_Memory(ad + 3US) = CByte(dt.Hour)
		C4_Memory(ad + 4US) = CByte(dt.Minute)
	End Sub

	''' <summary>
	''' Does nothing unless the feature is present. The schedule panel stays enabled only while at
	''' least one active outlet, alternate outlet or inlet setting uses a daily or weekly profile.
	''' </summary>
	Private Sub UpdateScheduledProfileEnables()
		If CurrentFeatures_C4.ScheduledSwitchDailyProfile Then
			Dim outletDay As Boolean = False
			Dim outletDayAlt As Boolean = False
			Dim inletDay As Boolean = False
			Dim weekly As Boolean = False
			Select Case C4_OutletMode
				Case ControlMode.TimeFlowProfile, ControlMode.TimePressureProfile, ControlMode.AltTimeFlowProfile, ControlMode.AltTimePressureProfile
					Select Case C4_OutletProfile
						Case ProfileType.Daily, ProfileType.DailyAdjacent
							outletDay = True
						Case ProfileType.Weekly
							weekly = True
					End Select
			End Select
			Select Case C4_OutletMode
				Case ControlMode.AltTimeFlowProfile, ControlMode.AltTimePressureProfile, ControlMode.Overnight, ControlMode.OvernightAdjusting
					Select Case C4_OutletAltProfile
						Case ProfileType.Daily, ProfileType.DailyAdjacent
							outletDayAlt = True
						Case ProfileType.Weekly
							weekly = True
					End Select
			End Select
			' Only the inlet time-pressure mode uses a profile.
			If C4_InletMode = ControlMode.TimePressureProfile Then
				Select Case C4_InletProfile
					Case ProfileType.Daily, ProfileType.DailyAdjacent
						inletDay = True
					Case ProfileType.Weekly
						weekly = True
				End Select
			End If
			If Not (outletDay Or outletDayAlt Or inletDay Or weekly) Then		' Any other profiles using a daily profile?
				If Daily1to2CheckBox.Checked Or Daily2to1CheckBox.Checked Then
					MsgBox("Scheduled switching of Daily profile(s) will be cleared.", MsgBoxStyle.Exclamation)
				End If
				' Unchecking the boxes runs their CheckedChanged handlers, which set bit 7 and
				' queue writes for bytes 317 and 322.
				Daily1to2CheckBox.Checked = False
				Daily2to1CheckBox.Checked = False
				ScheduledSwitchDailyProfilePanel.Enabled = False
			Else
				ScheduledSwitchDailyProfilePanel.Enabled = True
			End If
		End If
	End Sub

#End Region

#Region "Reservoir in Controls Panel"

	''' <summary>
	''' Shows the current reservoir reading from byte PCYL, in italics while the zero offset is only
	''' a default. The text is cleared when no control is active.
	''' </summary>
	Friend Sub UpdateReservoir()

		If C4_Controlling Then
			With CurrentReservoirLabel
				' The font is replaced only when its style must change, not on every update.
				If OffsetKnown And .Font.Italic Then
					.Font = New Font(.Font.Name, .Font.Size, FontStyle.Regular)
				ElseIf Not OffsetKnown And Not .Font.Italic Then
					.Font = New Font(.Font.Name, .Font.Size, FontStyle.Italic)
				End If
				.Text = ScaledReservoirValue(C4_Memory(PCYL)).ToString(ReservoirScaling.Format) & " " & ReservoirScaling.Unit
			End With
		Else
			CurrentReservoirLabel.Text = ""
		End If

		' Zeroing is offered only while controlling, outside raw mode, and while the raw reading
		' is below 32.
		ZeroReservoirButton.Visible = C4_Controlling And Not CurrentOptions.RawDisplayMode And C4_Memory(PCYL) < 32
	End Sub

	''' <summary>
	''' Must run before the reservoir controls are used, because it sets the scaling that
	''' ScaledReservoirValue and both reservoir handlers depend on.
	''' </summary>
	Private Sub ReservoirScalingChanged()
		Dim scale As Double
		With ReservoirScaling
			.OutputOffset = 0
			If CurrentOptions.RawDisplayMode Then
				' Raw mode maps 254 counts to 2.54 volts, that is 0.01 V per count, and needs no
				' offset.
				.InputRange = 254
				.InputOffset = 0
				.OutputRange = 2.54
				.Format = "0.00"
				.Decimals = 2
				.Unit = "volts"
				OffsetKnown = True
			Else
				ParseScale(ReservoirFullScaleComboBox.Text, ReservoirScaling)
				' A zero range is replaced with 1, because the scale below and the reverse
				' conversion in RequiredPressureNUD_ValueChanged divide by OutputRange.
				If .OutputRange = 0 Then .OutputRange = 1
				.InputRange = 200
				.InputOffset = C4_Memory(79)
				' A stored offset of 0 means no zero has been set, so a default is used and the
				' reading is shown in italics.
				If .InputOffset = 0 Then
					.InputOffset = 27		' Initialise to a sensible value
					OffsetKnown = False
				Else
					OffsetKnown = True
				End If
			End If
		End With

		UpdateReservoir()

		scale = ReservoirScaling.OutputRange / ReservoirScaling.InputRange

		With ReservoirThresholdNUD
			' While the control is disabled, setting Minimum, Maximum and Value raises no write
			' through ReservoirThresholdNUD_ValueChanged.
			.Enabled = False
			.DecimalPlaces = ReservoirScaling.Decimals
			.Increment = CDec(scale)
			.Minimum = 0
			' The threshold is a difference in level, so it uses the bare scale with no offset. In
			' raw mode its range is 0 to 2.55.
			.Maximum = CDec(255 * scale)
			.Value = CDec(C4_Memory(PCYLHS) * scale)
			.Enabled = True
		End With
		ReservoirThresholdUnitsLabel.Text = ReservoirScaling.Unit

		With RequiredReservoirNUD
			.Enabled = False
			.DecimalPlaces = ReservoirScaling.Decimals
			.Increment = CDec(scale)
			' The required level is an absolute reading, so its limits pass through the offset.
			' Its minimum can therefore be negative when InputOffset is above 0.
			.Minimum = CDec(ScaledReservoirValue(0))
			.Maximum = CDec(ScaledReservoirValue(255))
			.Value = CDec(ScaledReservoirValue(C4_Memory(PCYLTH)))
			.Enabled = True
		End With
		RequiredReservoirUnitsLabel.Text = ReservoirScaling.Unit
	End Sub

	''' <summary>
	''' Converts a byte as OutputOffset + (value − InputOffset) × OutputRange / InputRange. For
	''' example, with a range of 10, an offset of 27 and a byte of 127, the result is 100 × 10 / 200
	''' = 5.0.
	''' </summary>
	Private Function ScaledReservoirValue(value As Byte) As Double
		With ReservoirScaling
			ScaledReservoirValue = .OutputOffset + CDbl(value - .InputOffset) * .OutputRange / .InputRange
		End With
	End Function

	Private Sub RequiredPressureNUD_ValueChanged(sender As NumericUpDown, e As EventArgs) Handles RequiredReservoirNUD.ValueChanged
		Static enabled As Boolean = True
		If sender.Enabled And enabled Then
			With RequiredReservoirNUD
				' This is the reverse of ScaledReservoirValue, so with the same figures 5.0 gives
				' 27 + 5 × 200 / 10 = 127. The result is stored and queued every time, with no
				' comparison to memory.
				Dim v As Byte = CByte(ReservoirScaling.InputOffset + (CDbl(.Value) - ReservoirScaling.OutputOffset) * ReservoirScaling.InputRange / ReservoirScaling.OutputRange)
				enabled = False : .Value = CDec(ScaledReservoirValue(v)) : enabled = True
				C4_Memory(PCYLTH) = v
				C4_CQAddWrite(PCYLTH, 1, EventHandlerTypes.CommsEvent.None, 1)
			End With
		End If
	End Sub

	Private Sub ReservoirThresholdNUD_ValueChanged(sender As NumericUpDown, e As EventArgs) Handles ReservoirThresholdNUD.ValueChanged
		Static enabled As Boolean = True
		If sender.Enabled And enabled Then
			With ReservoirThresholdNUD
				Dim scale As Double = ReservoirScaling.OutputRange / ReservoirScaling.InputRange
				' With the 0.01 raw scale, an entry of 0.437 gives 43.7, which rounds to byte 44
				' and shows as 0.44.
				Dim v As Byte = CByte(CDbl(.Value) / scale)		' must convert to integer multiple of scaling
				enabled = False : .Value = CDec(v * scale) : enabled = True
				C4_Memory(PCYLHS) = v
				C4_CQAddWrite(PCYLHS, 1, EventHandlerTypes.CommsEvent.None, 1)
			End With
		End If
	End Sub


#End Region

End Class
