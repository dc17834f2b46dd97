Partial Public Class AlarmSettingsForm
    Inherits System.Windows.Forms.Form

    ' Largest block queued in one logger write.
    Private Const WRITEBLOCK As Integer = 64

    '////////////////////////////////////////////////////
    'Changed-value colouring
    '////////////////////////////////////////////////////

    Private Sub UpdateCheckBoxColor(ByVal cb As CheckBox, ByVal existing As Boolean)
        ' The text turns the changed colour when the box no longer matches the logger's existing
        ' value.
        cb.ForeColor = If(cb.Checked = existing, SystemColors.ControlText, CHANGEDFORECOLOR)
    End Sub

    Private Sub UpdateNUDColor(ByVal nud As NumericUpDown, ByVal existing As Decimal)
        ' Both text and background change, so a changed number stands out even when it is not
        ' focused.
        nud.ForeColor = If(nud.Value = existing, SystemColors.WindowText, CHANGEDFORECOLOR)
        nud.BackColor = If(nud.Value = existing, SystemColors.Window, CHANGEDBACKCOLOR)
    End Sub

    Private Sub UpdateLabelColor(ByVal lbl As Label, ByVal isSame As Boolean)
        lbl.ForeColor = If(isSame, SystemColors.ControlText, CHANGEDFORECOLOR)
    End Sub

    Private Sub UpdateTextBoxColor(ByVal tb As TextBox, ByVal isSame As Boolean)
        tb.ForeColor = If(isSame, SystemColors.WindowText, CHANGEDFORECOLOR)
        tb.BackColor = If(isSame, SystemColors.Window, CHANGEDBACKCOLOR)
    End Sub

    '////////////////////////////////////////////////////
    'Flat profile, pressure control and profile shift
    '////////////////////////////////////////////////////

    Private Sub UpdateWriteFlatProfileLabel()
        ' Uses the same comparison as SaveButton_Click, so the label shows exactly when Save will
        ' write the flat profile.
        If NewProfileValue <> ExistingProfileValue Then
            WriteFlatProfileLabel.Text = "A flat profile of " & NewProfileValue.ToString(ChannelScaling.Format) & " " & ChannelScaling.Unit & vbCrLf & _
                                         "will be written when you click Save."
            WriteFlatProfileLabel.Visible = True
        Else
            WriteFlatProfileLabel.Visible = False
        End If
    End Sub

    ' The pressure controller is driven by the four profile transition alarms; the
    ' "currently high/low" alarms are off.
    Private Function PressureControlAlarmsConfigured() As Boolean
        ' True only when all four transition alarms are enabled and both "currently" alarms are
        ' disabled.
        Return ProfileNormal2HighEnableCheckBox.Checked And ProfileHigh2NormalEnableCheckBox.Checked And _
               ProfileNormal2LowEnableCheckBox.Checked And ProfileLow2NormalEnableCheckBox.Checked And _
               Not ProfileCurrentlyHighEnableCheckBox.Checked And Not ProfileCurrentlyLowEnableCheckBox.Checked
    End Function

    Private Sub UpdatePressureControlAlarmsWarning()
        ' Only meaningful while the Pressure Control tab is shown.
        Dim AreWarnings As Boolean = TabControl1.TabPages.IndexOf(ASPressureControlTabPage) >= 0 AndAlso Not PressureControlAlarmsConfigured()
        PressureControlAlarmsWarningPanel.Visible = AreWarnings
        PressureControlConfigureAlarmsButton.Enabled = AreWarnings
    End Sub

    Private Sub PressureControlConfigureAlarmsButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PressureControlConfigureAlarmsButton.Click
        ' Each change raises CheckedChanged, which recolours the box and reruns the warning check.
        ProfileNormal2HighEnableCheckBox.Checked = True
        ProfileCurrentlyHighEnableCheckBox.Checked = False
        ProfileHigh2NormalEnableCheckBox.Checked = True

        ProfileNormal2LowEnableCheckBox.Checked = True
        ProfileCurrentlyLowEnableCheckBox.Checked = False
        ProfileLow2NormalEnableCheckBox.Checked = True
    End Sub

    ' DSTProfileShiftComboBox items are "-1 hour", "No shift", "+1 hour"; byte 703 holds the
    ' signed hour offset (&HFF = -1), so the item index is the offset + 1.
    Private Function ExistingDSTProfileShiftIndex() As Integer
        ' Maps &HFF to 0, 0 to 1 and 1 to 2. For example, a stored -1 hour selects item 0.
        Return CInt(IIf(ExistingDSTProfileShift = &HFF, 0, ExistingDSTProfileShift + 1))
    End Function

    Private Sub UpdateProfileShiftedTime()
        If DSTProfileShiftComboBox.SelectedIndex < 0 Then
            DSTProfileShiftLabel.Text = ""
            Exit Sub
        End If
        ' The time shown is the logger's clock time from GetClock.
        Dim ClockNow As Date = GetClock()
        Dim ProfileTime As Date = ClockNow
        ' The shift applies only while daylight saving time is in force.
        If DSTProfileShiftCheckBox.Checked AndAlso TimeZoneInfo.Local.IsDaylightSavingTime(ClockNow) Then
            ' SelectedIndex - 1 is the hour offset; for example, item 2 ("+1 hour") adds one hour.
            ProfileTime = ClockNow.AddHours(DSTProfileShiftComboBox.SelectedIndex - 1)
        End If
        DSTProfileShiftLabel.Text = "Current profile time = " & ProfileTime.ToString("HH:mm")
        ' Repaints the owner-drawn combo so its changed colouring follows the current selection.
        DSTProfileShiftComboBox.Invalidate()
    End Sub

    ' Called once a second by Form1 while the form is open.
    Friend Sub SecondsTickTimer()
        ' Skipped while the group is disabled, so the label is not refreshed then.
        If DSTProfileShiftGroupBox.Enabled Then UpdateProfileShiftedTime()
    End Sub

    Private Sub DSTProfileShiftComboBox_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles DSTProfileShiftComboBox.DrawItem
        DrawComboItem(DSTProfileShiftComboBox, e, ExistingDSTProfileShiftIndex())
    End Sub

    '////////////////////////////////////////////////////
    'Send options
    '////////////////////////////////////////////////////

    Private Function ExistingSendOptionsIndex() As Integer
        ' Bits 0 to 1 of the send options byte are the option index. Without a GSM modem the
        ' existing index counts as 0.
        Return CInt(IIf(CurrentFeatures_C4.GSMModem, ExistingSendOptions And &H3, 0))
    End Function

    Private Sub SendOptionsComboBox_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles SendOptionsComboBox.DrawItem
        DrawComboItem(SendOptionsComboBox, e, ExistingSendOptionsIndex())
    End Sub

    Private Sub SendOptionsComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SendOptionsComboBox.SelectedIndexChanged
        ' Repeat data send applies to the SMS/IP options only.
        RepeatDataSendCheckBox.Enabled = CurrentFeatures_C4.GSMModem AndAlso SendOptionsComboBox.SelectedIndex > 0
        SendOptionsComboBox.Invalidate()
    End Sub

    Private Sub RepeatDataSendCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepeatDataSendCheckBox.CheckedChanged
        ' Bit 2 of the send options byte is the logger's repeat data send flag.
        UpdateCheckBoxColor(RepeatDataSendCheckBox, (ExistingSendOptions And 4) <> 0)
    End Sub

    ' Owner-drawn combo item; the edit portion shows the changed colour when the selection
    ' differs from the logger's value.
    Private Sub DrawComboItem(ByVal cb As ComboBox, ByVal e As System.Windows.Forms.DrawItemEventArgs, ByVal existingindex As Integer)
        ' e.Index is -1 when there is no item to draw, such as an empty edit portion.
        If e.Index < 0 Then Exit Sub
        e.DrawBackground()
        Dim fore As Color = e.ForeColor
        ' Only the edit portion gets the changed colour; the drop-down list items keep the normal
        ' colour.
        If (e.State And DrawItemState.ComboBoxEdit) <> 0 AndAlso cb.SelectedIndex <> existingindex Then fore = CHANGEDFORECOLOR
        Using foreBrush As New SolidBrush(fore)
            e.Graphics.DrawString(cb.Items(e.Index).ToString(), e.Font, foreBrush, e.Bounds.X, e.Bounds.Y)
        End Using
        e.DrawFocusRectangle()
    End Sub

    '////////////////////////////////////////////////////
    'Save / Cancel
    '////////////////////////////////////////////////////

    Private Sub CancelButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton1.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ' Sets a memory byte and queues its write when it differs from the cached value.
    Private Sub WriteByteIfChanged(ByVal address As Integer, ByVal value As Byte)
        ' Updates the cached byte before queuing the write, so later reads of C4_Memory see the
        ' new value and an unchanged byte costs no comms.
        If C4_Memory(address) <> value Then
            C4_Memory(address) = value
            Logger_C4_Protocol.C4_CQAddWrite(CUShort(address), 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    ' Big-endian two's-complement 16-bit threshold, the inverse of the read in Load.
    Private Sub WriteThresholdIfChanged(ByVal address As Integer, ByVal value As Decimal)
        ' Converts back to the logger's raw units using the channel's logging rate.
        Dim iVal As Integer = CInt(ReverseScaledValue(ChannelScaling, value, ChannelRateInSeconds(Channel), True))
        ' Negative values wrap to 16 bits; for example, -5 becomes &HFFFB, stored as &HFF then
        ' &HFB.
        Dim iRawVal As Integer = CInt(IIf(iVal < 0, iVal + &H10000&, iVal)) And &HFFFF
        If C4_Memory(address) <> CByte(iRawVal >> 8) Or C4_Memory(address + 1) <> CByte(iRawVal And &HFF) Then
            C4_Memory(address) = CByte(iRawVal >> 8)
            C4_Memory(address + 1) = CByte(iRawVal And &HFF)
            Logger_C4_Protocol.C4_CQAddWrite(CUShort(address), 2, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Function ProfileEnableBits(ByVal currentlylow As CheckBox, ByVal currentlyhigh As CheckBox, ByVal normal2low As CheckBox, _
                                       ByVal normal2high As CheckBox, ByVal low2normal As CheckBox, ByVal high2normal As CheckBox) As Byte
        ' Bits 0 to 5 hold the six profile alarm enables; SaveButton_Click keeps bits 6 and 7 of
        ' the stored byte.
        Dim b As Byte = 0
        If currentlylow.Checked Then b = b Or &H1
        If currentlyhigh.Checked Then b = b Or &H2
        If normal2low.Checked Then b = b Or &H4
        If normal2high.Checked Then b = b Or &H8
        If low2normal.Checked Then b = b Or &H10
        If high2normal.Checked Then b = b Or &H20
        Return b
    End Function

    ' Fills the channel's whole profile with one value and queues the writes.
    Private Sub WriteFlatProfile(ByVal value As Decimal)
        Dim EntrySize As Integer
        ' Only the two low-resolution types use one byte per reading; every other type uses two.
        Select Case ChannelScaling.ChannelType
            Case ChType.Summary_LoRes, ChType.Voltage_LoRes
                EntrySize = 1
            Case Else
                EntrySize = 2
        End Select
        Dim Size As Integer = ProfileSizes(Channel)
        ' Does nothing when the channel has no profile memory.
        If ProfileAddress = 0 OrElse Size <= 0 Then Exit Sub
        ' A stored reading is the logger value minus the existing profile offset, so subtracting
        ' the offset here gives the value read back as the one chosen.
        Dim Raw As Integer = CInt(ReverseScaledValue(ChannelScaling, value, 1, True)) - ExistingRawProfileOffset
        If EntrySize = 1 Then
            ' One-byte readings are clamped to 0 to &HFE.
            If Raw < 0 Then Raw = 0
            If Raw > &HFE Then Raw = &HFE
            For a As Integer = 0 To Size - 1
                C4_Memory(ProfileAddress + a) = CByte(Raw)
            Next
        Else
            ' Clamped to the signed 16-bit range, then masked to two's complement and stored
            ' big-endian.
            If Raw < -&H8000 Then Raw = -&H8000
            If Raw > &H7FFF Then Raw = &H7FFF
            Dim u As Integer = Raw And &HFFFF
            ' Step 2 up to Size - 2 fills whole words only; with an odd Size, the final byte is
            ' left unchanged.
            For a As Integer = 0 To Size - 2 Step 2
                C4_Memory(ProfileAddress + a) = CByte(u >> 8)
                C4_Memory(ProfileAddress + a + 1) = CByte(u And &HFF)
            Next
        End If
        ' Splits the profile into writes of at most WRITEBLOCK bytes. For example, Size 100 queues
        ' 64 bytes at offset 0 and 36 at offset 64.
        For a As Integer = 0 To Size - 1 Step WRITEBLOCK
            Logger_C4_Protocol.C4_CQAddWrite(CUShort(ProfileAddress + a), CShort(Math.Min(WRITEBLOCK, Size - a)), EventHandlerTypes.CommsEvent.None, 1)
        Next
    End Sub

    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click

        'THRESHOLD ENABLES: &H1 low, &H2 high, &H4 low window, &H8 high window
        Dim b As Byte = C4_Memory(513 + Channel) And &HF0
        If ThresholdLowEnableCheckBox.Checked Then b = b Or &H1
        If ThresholdHighEnableCheckBox.Checked Then b = b Or &H2
        If ThresholdLowWindowCheckBox.Checked Then b = b Or &H4
        If ThresholdHighWindowCheckBox.Checked Then b = b Or &H8
        WriteByteIfChanged(513 + Channel, b)

        'THRESHOLD VALUES (numeric channels only)
        If ThresholdHighNUD.Visible Then
            WriteThresholdIfChanged(528 + Channel * 4, ThresholdHighNUD.Value)
            WriteThresholdIfChanged(528 + Channel * 4 + 2, ThresholdLowNUD.Value)
        End If

        'PROFILE ENABLES (Profile tab, or the threshold profile alarms when there is no profile)
        If TabControl1.TabPages.IndexOf(ASProfileTabPage) >= 0 Then
            WriteByteIfChanged(608 + Channel, (C4_Memory(608 + Channel) And &HC0) Or _
                ProfileEnableBits(ProfileCurrentlyLowEnableCheckBox, ProfileCurrentlyHighEnableCheckBox, ProfileNormal2LowEnableCheckBox, _
                                  ProfileNormal2HighEnableCheckBox, ProfileLow2NormalEnableCheckBox, ProfileHigh2NormalEnableCheckBox))
        ElseIf ThreshholdProfileAlarmsPanel.Visible Then
            WriteByteIfChanged(608 + Channel, (C4_Memory(608 + Channel) And &HC0) Or _
                ProfileEnableBits(ThresholdCurrentlyLowEnableCheckBox, ThresholdCurrentlyHighEnableCheckBox, ThresholdNormal2LowEnableCheckBox, _
                                  ThresholdNormal2HighEnableCheckBox, ThresholdLow2NormalEnableCheckBox, ThresholdHigh2NormalEnableCheckBox))
        End If

        Dim HasCSO As Boolean = TabControl1.TabPages.IndexOf(ASCSOTabPage) >= 0
        Dim HasPressureControl As Boolean = TabControl1.TabPages.IndexOf(ASPressureControlTabPage) >= 0

        'DEADBAND
        If (HasCSO Or HasPressureControl) AndAlso NewRawDeadband <> ExistingRawDeadband Then
            ' The deadband is one byte, so the new value is clamped to 0 to 255.
            WriteByteIfChanged(616 + Channel, CByte(Math.Max(0, Math.Min(255, NewRawDeadband))))
        End If

        'SEND OPTIONS: bits 0-1 send option, bit 2 repeat data send, bit 6 DST profile shift;
        'the other bits (pressure control, device profile, averaging) are kept.
        Dim so As Byte = C4_Memory(656 + Channel)
        If CurrentFeatures_C4.GSMModem Then
            ' Clears bits 0 to 2, then sets the option index and, if checked, bit 2.
            so = (so And Not CByte(&H7)) Or CByte(SendOptionsComboBox.SelectedIndex And &H3)
            If RepeatDataSendCheckBox.Checked Then so = so Or &H4
        End If
        If HasPressureControl Then
            so = so And Not CByte(&H40)
            If DSTProfileShiftCheckBox.Checked Then so = so Or &H40
            ' Stores SelectedIndex - 1 as one byte, so "-1 hour" (index 0) is written as &HFF, the
            ' inverse of ExistingDSTProfileShiftIndex.
            WriteByteIfChanged(703, CByte((DSTProfileShiftComboBox.SelectedIndex - 1) And &HFF))
        End If
        ' Written once, after every bit change above, so only one write is queued when the byte
        ' changes.
        WriteByteIfChanged(656 + Channel, so)

        'FLAT PROFILE
        If (HasCSO Or HasPressureControl) AndAlso NewProfileValue <> ExistingProfileValue Then
            WriteFlatProfile(NewProfileValue)
        End If

        ' The writes above have only been queued when the form closes with OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
