' Keeps the alarm-settings tabs in step with the values being edited: CSO thresholds and profile
' alarms, the list of saved threshold groups, the pressure-control centre and deadband, and the
' profile-shift options. Each handler compares a control with its Existing* value or bit mask and
' recolours it, then refreshes the labels and warning panel that depend on it. Applying a saved
' "a/b/c/d" group works through the shared NewProfileValue and NewRawDeadband fields. Those
' fields, together with ChannelScaling and CSOSpill2Invert, feed UpdateCSOProfileLabels, so they
' must be set before the labels are rebuilt.
Option Strict Off
Option Explicit On

Partial Public Class AlarmSettingsForm
    Inherits System.Windows.Forms.Form

    'Update the Profile Alarms labels after scaling changed or threshold/profile value changed
    Private Sub UpdateCSOProfileLabels()

        ' The centre label is coloured against ExistingProfileValue only, because it does not
        ' depend on the deadband.
        CSOProfileValueLabel.Text = NewProfileValue.ToString(ChannelScaling.Format) & " " & ChannelScaling.Unit
        UpdateLabelColor(CSOProfileValueLabel, NewProfileValue = ExistingProfileValue)

        ' The high and low edges depend on both the centre and the deadband, so they count as
        ' unchanged only when both match their existing values.
        Dim DeadbandIsSame As Boolean = NewProfileValue = ExistingProfileValue And NewRawDeadband = ExistingRawDeadband

        ' The raw deadband is converted to channel units so that half of it can be added to and
        ' taken from the centre.
        Dim Deadband As Single = ScaledValue(ChannelScaling, NewRawDeadband, 1, False)
        Dim LevelValue As Single

        With ChannelScaling

            ' The edges lie half a deadband either side of the centre. For example, centre 50 and
            ' deadband 10 give a high edge of 55 and a low edge of 45.
            LevelValue = NewProfileValue + Deadband / 2
            CSOProfileHighValueLabel.Text = LevelValue.ToString(.Format) & " " & .MeasurementUnit
            ' For non-percent units, the level is also shown as a share of CSOSpill2Invert, for
            ' example 55 of 200 shows "(27.5%)". The positive check also prevents a division by
            ' zero when no value is known.
            If .Unit <> "%" AndAlso CSOSpill2Invert > 0 Then CSOProfileHighValueLabel.Text &= "  (" & (100 * LevelValue / CSOSpill2Invert).ToString("0.0") & "%)"
            UpdateLabelColor(CSOProfileHighValueLabel, DeadbandIsSame)

            LevelValue = NewProfileValue - Deadband / 2
            CSOProfileLowValueLabel.Text = LevelValue.ToString(.Format) & " " & .MeasurementUnit
            If .Unit <> "%" AndAlso CSOSpill2Invert > 0 Then CSOProfileLowValueLabel.Text &= "  (" & (100 * LevelValue / CSOSpill2Invert).ToString("0.0") & "%)"
            UpdateLabelColor(CSOProfileLowValueLabel, DeadbandIsSame)

        End With

    End Sub

    'Update the Threshold High label after scaling changed or value changed
    Private Sub UpdateCSOThresholdHighLabel()
        With ChannelScaling
            CSOThresholdHighValueLabel.Text = ThresholdHighNUD.Value.ToString(.Format) & " " & .MeasurementUnit
            ' The Decimal product is converted to Single before the division, so the percentage
            ' matches the form used in the profile labels.
            If .Unit <> "%" AndAlso CSOSpill2Invert > 0 Then CSOThresholdHighValueLabel.Text &= "  (" & (CSng(100 * ThresholdHighNUD.Value) / CSOSpill2Invert).ToString("0.0") & "%)"
            UpdateLabelColor(CSOThresholdHighValueLabel, ThresholdHighNUD.Value = ExistingThresholdHighValue)
        End With
    End Sub

    'Update the Threshold Low label after scaling changed or value changed
    Private Sub UpdateCSOThresholdLowLabel()
        With ChannelScaling
            CSOThresholdLowValueLabel.Text = ThresholdLowNUD.Value.ToString(.Format) & " " & .MeasurementUnit
            If .Unit <> "%" AndAlso CSOSpill2Invert > 0 Then CSOThresholdLowValueLabel.Text &= "  (" & (CSng(100 * ThresholdLowNUD.Value) / CSOSpill2Invert).ToString("0.0") & "%)"
            UpdateLabelColor(CSOThresholdLowValueLabel, ThresholdLowNUD.Value = ExistingThresholdLowValue)
        End With
    End Sub


    Private Sub TabControl1_Selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Selected

        ' Changing tabs can change which send-option controls apply, so visibility is re-evaluated
        ' on every selection.
        SendOptionsUpdateUI()

    End Sub


    Private Sub SendOptionsUpdateUI()

        'Hide and show selected controls on the Manual Profile and Pressure Control tabs
        Dim IsASProfileOrPressureControlTabPage As Boolean = TabControl1.TabPages.IndexOf(ASPressureControlTabPage) >= 0 AndAlso (TabControl1.SelectedTab Is ASProfileTabPage Or TabControl1.SelectedTab Is ASPressureControlTabPage)
        ' The flag is true only when the pressure-control page is present and the profile or
        ' pressure-control page is selected. In that case the send options are hidden and the
        ' routing note is shown instead.
        SendOptionsComboBox.Visible = Not IsASProfileOrPressureControlTabPage
        RepeatDataSendCheckBox.Visible = Not IsASProfileOrPressureControlTabPage
        RepeatSendingDataPictureBox.Visible = Not IsASProfileOrPressureControlTabPage
        ProfileAlarmRoutingLabel.Visible = IsASProfileOrPressureControlTabPage

    End Sub

    '////////////////////////////////////////////////////
    'Thresholds / Alarms tab
    '////////////////////////////////////////////////////

    'CSO Thresholds

    Private Sub ThresholdHighEnableCheckBox_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ThresholdHighEnableCheckBox.CheckedChanged
        Dim sender As CheckBox = eventSender
        ' Bit 2 of ExistingThresholdEnables holds the stored high-threshold enable. The low enable
        ' is bit 1, the low window is bit 4 and the high window is bit 8.
        UpdateCheckBoxColor(sender, (ExistingThresholdEnables And 2) <> 0)
        eventSender = sender
        ' Disabling a threshold departs from the recommended setup, so the warning panel is
        ' re-evaluated.
        UpdateCSOAlarmsWarning()
    End Sub

    Private Sub ThresholdHighNUD_ValueChanged(ByVal sender As NumericUpDown, ByVal e As System.EventArgs) Handles ThresholdHighNUD.ValueChanged

        'Check for enabled; this is here because event doesn't seem to get blocked by "If WindowIsLoaded Then" in this case
        With ThresholdHighNUD

            ' The Enabled guard keeps the snapping below from running while the form fills a
            ' disabled control.
            If .Enabled Then

                'Get the corresponding raw value, then the corresponding scaled value, to get a scaled value
                'that is consistent with the resolution
                Dim RawValue As Integer = ReverseScaledValue(ChannelScaling, .Value, ChannelRateInSeconds(Channel), True)
                ' Converting to raw and back lands the value on a step the logger can store.
                ' Assigning it raises ValueChanged again, but NumericUpDown raises the event only
                ' when the value actually differs, so the second pass ends after one round trip.
                .Value = Math.Round(ScaledValue(ChannelScaling, RawValue, ChannelRateInSeconds(Channel), True), .DecimalPlaces)

                ' Colour first, then the label, so the label shows the snapped value rather than
                ' the typed one.
                UpdateNUDColor(sender, ExistingThresholdHighValue)
                UpdateCSOThresholdHighLabel()

            End If

        End With

    End Sub

    Private Sub ThresholdHighWindowCheckBox_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ThresholdHighWindowCheckBox.CheckedChanged
        Dim sender As CheckBox = eventSender
        ' Window checkboxes only recolour. They do not affect the warning panel.
        UpdateCheckBoxColor(sender, (ExistingThresholdEnables And 8) <> 0)
        eventSender = sender
    End Sub

    Private Sub ThresholdLowEnableCheckBox_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ThresholdLowEnableCheckBox.CheckedChanged
        Dim sender As CheckBox = eventSender
        ' Bit 1 of ExistingThresholdEnables is the stored low-threshold enable.
        UpdateCheckBoxColor(sender, (ExistingThresholdEnables And 1) <> 0)
        eventSender = sender
        UpdateCSOAlarmsWarning()
    End Sub

    Private Sub ThresholdLowNUD_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThresholdLowNUD.ValueChanged

        'Check for enabled; this is here because event doesn't seem to get blocked by "If WindowIsLoaded Then" in this case
        With ThresholdLowNUD

            If .Enabled Then
                'Get the corresponding raw value, then the corresponding scaled value, to get a scaled value
                'that is consistent with the resolution
                Dim RawValue As Integer = ReverseScaledValue(ChannelScaling, .Value, ChannelRateInSeconds(Channel), True)
                ' Same round trip as for the high threshold, so both thresholds keep the same
                ' resolution.
                .Value = Math.Round(ScaledValue(ChannelScaling, RawValue, ChannelRateInSeconds(Channel), True), .DecimalPlaces)

                UpdateNUDColor(sender, ExistingThresholdLowValue)
                UpdateCSOThresholdLowLabel()
            End If

        End With

    End Sub

    Private Sub ThresholdLowWindowCheckBox_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ThresholdLowWindowCheckBox.CheckedChanged
        Dim sender As CheckBox = eventSender
        UpdateCheckBoxColor(sender, (ExistingThresholdEnables And 4) <> 0)
        eventSender = sender
    End Sub

    'Paint the table outlines
    Private Sub ASThresholdTagPage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ASThresholdTagPage.Paint
        ' Static keeps these size arrays from being rebuilt on every repaint. The same arrays are
        ' reused for the lifetime of the form.
        Static RowHeights() As Integer = {69, 50, 166, 102}
        Static ColumnWidths() As Integer = {24, 24, 24}
        DrawTable(e.Graphics, New Point(21, 11), RowHeights, ColumnWidths)
    End Sub


    'CSO Profile

    Private Sub ThresholdNormal2HighCheckBox_CheckedChanged(ByVal sender As CheckBox, ByVal e As System.EventArgs) Handles ThresholdNormal2HighEnableCheckBox.CheckedChanged
        ' These checkboxes on the threshold panel share the ExistingProfileEnables bits with the
        ' Profile* checkboxes: 1 currently low, 2 currently high, 4 normal to low, 8 normal to
        ' high, 16 low to normal, 32 high to normal. Unlike those, they do not refresh any
        ' warning.
        UpdateCheckBoxColor(sender, (ExistingProfileEnables And 8) <> 0)
    End Sub

    Private Sub ThresholdCurrentlyHighCheckBox_CheckedChanged(ByVal sender As CheckBox, ByVal e As System.EventArgs) Handles ThresholdCurrentlyHighEnableCheckBox.CheckedChanged
        UpdateCheckBoxColor(sender, (ExistingProfileEnables And 2) <> 0)
    End Sub

    Private Sub ThresholdHigh2NormalCheckBox_CheckedChanged(ByVal sender As CheckBox, ByVal e As System.EventArgs) Handles ThresholdHigh2NormalEnableCheckBox.CheckedChanged
        UpdateCheckBoxColor(sender, (ExistingProfileEnables And 32) <> 0)
    End Sub

    Private Sub ThresholdNormal2LowCheckBox_CheckedChanged(ByVal sender As CheckBox, ByVal e As System.EventArgs) Handles ThresholdNormal2LowEnableCheckBox.CheckedChanged
        UpdateCheckBoxColor(sender, (ExistingProfileEnables And 4) <> 0)
    End Sub

    Private Sub ThresholdCurrentlyLowCheckBox_CheckedChanged(ByVal sender As CheckBox, ByVal e As System.EventArgs) Handles ThresholdCurrentlyLowEnableCheckBox.CheckedChanged
        UpdateCheckBoxColor(sender, (ExistingProfileEnables And 1) <> 0)
    End Sub

    Private Sub ThresholdLow2NormalCheckBox_CheckedChanged(ByVal sender As CheckBox, ByVal e As System.EventArgs) Handles ThresholdLow2NormalEnableCheckBox.CheckedChanged
        UpdateCheckBoxColor(sender, (ExistingProfileEnables And 16) <> 0)
    End Sub

    'Paint the table outlines
    Private Sub ThreshholdProfileAlarmsPanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ThreshholdProfileAlarmsPanel.Paint
        Static RowHeights() As Integer = {115, 50}
        Static ColumnWidths() As Integer = {24, 24, 24, 24, 24, 24, 24}
        ' This panel draws at its own origin (0,0), whereas the profile tab page is offset by
        ' (21,11).
        DrawTable(e.Graphics, New Point(0, 0), RowHeights, ColumnWidths)
    End Sub


    Private Sub ProfileNormal2HighEnableCheckBox_CheckedChanged(ByVal sender As CheckBox, ByVal e As System.EventArgs) Handles ProfileNormal2HighEnableCheckBox.CheckedChanged
        ' Profile enables count towards both the pressure-control and the CSO warnings, so both
        ' are refreshed after recolouring.
        UpdateCheckBoxColor(sender, (ExistingProfileEnables And 8) <> 0)
        UpdatePressureControlAlarmsWarning()
        UpdateCSOAlarmsWarning()
    End Sub

    Private Sub ProfileCurrentlyHighEnableCheckBox_CheckedChanged(ByVal sender As CheckBox, ByVal e As System.EventArgs) Handles ProfileCurrentlyHighEnableCheckBox.CheckedChanged
        UpdateCheckBoxColor(sender, (ExistingProfileEnables And 2) <> 0)
        UpdatePressureControlAlarmsWarning()
        UpdateCSOAlarmsWarning()
    End Sub

    Private Sub ProfileHigh2NormalEnableCheckBox_CheckedChanged(ByVal sender As CheckBox, ByVal e As System.EventArgs) Handles ProfileHigh2NormalEnableCheckBox.CheckedChanged
        UpdateCheckBoxColor(sender, (ExistingProfileEnables And 32) <> 0)
        UpdatePressureControlAlarmsWarning()
        UpdateCSOAlarmsWarning()
    End Sub

    Private Sub ProfileNormal2LowEnableCheckBox_CheckedChanged(ByVal sender As CheckBox, ByVal e As System.EventArgs) Handles ProfileNormal2LowEnableCheckBox.CheckedChanged
        UpdateCheckBoxColor(sender, (ExistingProfileEnables And 4) <> 0)
        UpdatePressureControlAlarmsWarning()
        UpdateCSOAlarmsWarning()
    End Sub

    Private Sub ProfileCurrentlyLowEnableCheckBox_CheckedChanged(ByVal sender As CheckBox, ByVal e As System.EventArgs) Handles ProfileCurrentlyLowEnableCheckBox.CheckedChanged
        UpdateCheckBoxColor(sender, (ExistingProfileEnables And 1) <> 0)
        UpdatePressureControlAlarmsWarning()
        UpdateCSOAlarmsWarning()
    End Sub

    Private Sub ProfileLow2NormalEnableCheckBox_CheckedChanged(ByVal sender As CheckBox, ByVal e As System.EventArgs) Handles ProfileLow2NormalEnableCheckBox.CheckedChanged
        UpdateCheckBoxColor(sender, (ExistingProfileEnables And 16) <> 0)
        UpdatePressureControlAlarmsWarning()
        UpdateCSOAlarmsWarning()
    End Sub

    'Paint the table outlines
    Private Sub ASProfileTabPage_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ASProfileTabPage.Paint
        Static RowHeights() As Integer = {115, 50}
        Static ColumnWidths() As Integer = {24, 24, 24, 24, 24, 24, 24}
        DrawTable(e.Graphics, New Point(21, 11), RowHeights, ColumnWidths)
    End Sub

    Private Sub ProgramThresholdsListView_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ProgramCSOThresholdsListView.SelectedIndexChanged
        ' Apply and Remove act on the selected entry, so their enable state follows the selection.
        UpdateCSOApplyAndRemoveButtons()
    End Sub

    Private Sub ProgramCSOThresholdsListView_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ProgramCSOThresholdsListView.GotFocus
        For Each lvi In ProgramCSOThresholdsListView.Items
            ' Resetting to window colours lets the focused list draw its normal selection
            ' highlight again.
            lvi.BackColor = System.Drawing.SystemColors.Window
            lvi.ForeColor = System.Drawing.SystemColors.WindowText
        Next lvi
    End Sub

    Private Sub ProgramCSOThresholdsListView_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ProgramCSOThresholdsListView.LostFocus
        For Each lvi In ProgramCSOThresholdsListView.SelectedItems
            ' Painting the selected items in highlight colours keeps the selection visible after
            ' the list loses focus. The next GotFocus undoes this.
            lvi.BackColor = Drawing.SystemColors.Highlight
            lvi.ForeColor = Drawing.SystemColors.HighlightText
        Next lvi
    End Sub

    Private Sub UpdateCSOApplyAndRemoveButtons()
        ' Both buttons need at least one selected entry. Only the first selected entry is used.
        ApplyButton.Enabled = ProgramCSOThresholdsListView.SelectedIndices.Count > 0
        RemoveButton.Enabled = ProgramCSOThresholdsListView.SelectedIndices.Count > 0
    End Sub

    Private Sub ApplyButton_Click(ByVal sender As System.Windows.Forms.Button, ByVal e As System.EventArgs) Handles ApplyButton.Click
        ' The list shows "10 / 20 / 30 / 40%", so the text is deformatted back to "10/20/30/40"
        ' before it is parsed.
        ProgramCSOThresholds(DeformatThresholdGroup(ProgramCSOThresholdsListView.SelectedItems(0).Text))
    End Sub

    Private Sub ProgramCSOThresholdsListView_DoubleClick(ByVal sender As ListView, ByVal e As System.EventArgs) Handles ProgramCSOThresholdsListView.DoubleClick
        ProgramCSOThresholds(DeformatThresholdGroup(ProgramCSOThresholdsListView.SelectedItems(0).Text))
    End Sub

    Private Sub RemoveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveButton.Click
        ' The options are saved straight after the removal, so the stored list never lags behind
        ' the visible one.
        ProgramCSOThresholdsListView.Items.RemoveAt(ProgramCSOThresholdsListView.SelectedIndices(0))
        SaveCSOAlarmThresholdsToOptions()
    End Sub

    Private Sub AddCSOThresholdsWarningPictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddCSOThresholdsWarningPictureBox.Click
        ' The text states the same ordering rule that UpdateCSOAddButtonAndWarning enforces.
        MsgBox("Invalid thresholds." & Chr(13) & Chr(10) & "Must be in the format ""a/b/c/d"", where 0 < a ≤ b ≤ c ≤ d", MsgBoxStyle.Exclamation)
    End Sub

    Private Sub AddCSOThresholdsTextBox_TextChanged(ByVal sender As TextBox, ByVal e As System.EventArgs) Handles AddCSOThresholdsTextBox.TextChanged
        UpdateCSOAddButtonAndWarning()
    End Sub

    Private Sub AddCSOThresholdsTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles AddCSOThresholdsTextBox.KeyPress
        'Allow only numbers, spaces, slashes
        e.Handled = Not (CStr(e.KeyChar) < " " Or (CStr(e.KeyChar) >= "0" And CStr(e.KeyChar) <= "9") Or CStr(e.KeyChar) = "/" Or CStr(e.KeyChar) = " ")
    End Sub

    Private Sub AddButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddButton.Click
        ' The typed text is stored in display form, for example "10/20/ 30/40" becomes "10 / 20 /
        ' 30 / 40%". Clearing the box afterwards raises TextChanged, which disables Add again.
        ProgramCSOThresholdsListView.Items.Add(FormatThresholdGroup(AddCSOThresholdsTextBox.Text))
        SaveCSOAlarmThresholdsToOptions()
        AddCSOThresholdsTextBox.Text = ""
    End Sub

    Private Sub AddAndRemoveButtons_MouseEnter(ByVal sender As Button, ByVal e As System.EventArgs) Handles RemoveButton.MouseEnter, AddButton.MouseEnter
        ' The tooltip names the scope the save will use, taken from CurrentOptions.AllUsers.
        ToolTip1.SetToolTip(sender, "...and save thresholds for " + IIf(CurrentOptions.AllUsers, "all users", "current user (" & Environment.UserName & ")"))
    End Sub

    Private Sub UpdateCSOAddButtonAndWarning()
        Dim ThresholdsAreOK As Boolean
        Dim s As List(Of String)

        'Check for valid thresholds
        Dim NewThresholds As String = AddCSOThresholdsTextBox.Text
        ' Blank or whitespace-only text is treated as "nothing entered", not as an error, so no
        ' warning is shown.
        If Trim(NewThresholds) = "" Then
            'Don't show warning if no text
            AddCSOThresholdsWarningPictureBox.Visible = False
            AddButton.Enabled = False
            Exit Sub
        End If

        s = ParseFields(NewThresholds.Replace("/", ";"))

        ' Exactly four fields are required. Val returns 0 for an empty field, so a missing number
        ' fails the 0 < a test.
        If s.Count = 4 Then
            'four values, check ordering
            ThresholdsAreOK = 0 < Val(s(0)) And Val(s(0)) <= Val(s(1)) And Val(s(1)) <= Val(s(2)) And Val(s(2)) <= Val(s(3))
        Else
            ThresholdsAreOK = False
        End If

        AddCSOThresholdsWarningPictureBox.Visible = Not ThresholdsAreOK

        'Update the Add button enable
        AddButton.Enabled = ThresholdsAreOK

    End Sub

    Private Sub SaveCSOAlarmThresholdsToOptions()

        'Write options
        Dim NewCSOAlarmThresholds As String = ""
        ' The groups are joined with commas in list order, for example "10/20/30/40,5/10/15/20".
        ' An empty list stores an empty string.
        For Each lvi In ProgramCSOThresholdsListView.Items
            If NewCSOAlarmThresholds <> "" Then NewCSOAlarmThresholds &= ","
            NewCSOAlarmThresholds &= DeformatThresholdGroup(lvi.text)
        Next lvi
        CurrentOptions.CSOAlarmThresholds = NewCSOAlarmThresholds
        ' The mask limits the save to the CSO thresholds setting.
        SaveOptions(SaveOptionsMasks.CSOAlarmThresholds)

    End Sub

    Private Function FormatThresholdGroup(ByVal s As String) As String
        ' Spaces are removed first so that repeated formatting cannot pile up spaces around the
        ' slashes.
        FormatThresholdGroup = s.Replace(" ", "").Replace("/", " / ") & "%"
    End Function

    Private Function DeformatThresholdGroup(ByVal s As String) As String
        ' This undoes FormatThresholdGroup, returning the compact "a/b/c/d" form used for parsing
        ' and storage.
        DeformatThresholdGroup = s.Replace(" ", "").Replace("%", "")
    End Function

    Private Sub ProgramCSOThresholds(ByVal s As String)

        'Get old/new band percentages
        Dim Fields As List(Of String) = ParseFields(s.Replace("/", ";"))
        Dim ThresholdAlarmLow As Single = Val(Fields(0))
        Dim ThresholdAlarmHigh As Single = Val(Fields(1))
        Dim BandPercentage As Single = Val(Fields(2))
        Dim LastBandTopPercent As Double = Val(Fields(3))
        ' The group is low alarm / high alarm / band bottom / band top, all in percent. The
        ' profile sits at the middle of the top band, and the deadband is its width. For example,
        ' 10/20/30/40 gives a centre of 35 and a deadband of 10.
        Dim ProfileValuePercent As Single = (LastBandTopPercent + BandPercentage) / 2
        Dim DeadbandPercent As Single = LastBandTopPercent - BandPercentage
        ' The deadband is kept in percent here before any unit conversion, because the warning
        ' message quotes it as a percentage.
        Dim LastBandMessage As Single = DeadbandPercent

        With ChannelScaling

            'Handle non-percent units
            If .Unit <> "%" Then
                If CSOSpill2Invert = 0 Then
                    MsgBox("Cannot create alarm thresholds because there is no 'Spill2Invert' value in the notepad, which is required when the units are not '%'.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                ThresholdAlarmLow = CSOSpill2Invert * (ThresholdAlarmLow / 100)
                ThresholdAlarmHigh = CSOSpill2Invert * (ThresholdAlarmHigh / 100)
                ProfileValuePercent = CSOSpill2Invert * (ProfileValuePercent / 100)
                DeadbandPercent = CSOSpill2Invert * (DeadbandPercent / 100)
            End If

            'Get the new deadband
            Dim NewDeadband As Integer = DeadbandPercent * .InputRange / .OutputRange
            Dim AdditionalInversionOffset As Single = 0

            ' The raw deadband cannot exceed 254. Cancelling the prompt leaves every control
            ' untouched, because nothing has been written yet.
            If NewDeadband > 254 Then

                'Warn if the last band will be too large
                If MsgBox("The top band of " & LastBandMessage.ToString("0") & "% is too large for Invert-to-Spill > " & (25400 / LastBandMessage + 4).ToString("0") & "mm." & Chr(13) & "The top band will be set to " & (254 * .OutputRange / .InputRange).ToString(.Format) & ChannelScaling.Unit & " by raising the Profile Low value.",
                           MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then Exit Sub

                ' Half of the excess is added to the centre, so the top edge (centre + deadband/2)
                ' stays where the group put it while the low edge rises. For example, a raw
                ' deadband of 300 becomes 254, and the centre moves up by 23 counts in scaled
                ' units.
                AdditionalInversionOffset = (NewDeadband - 254) / 2 * .OutputRange / .InputRange
                NewDeadband = 254
            End If

            ' Setting these values fires their ValueChanged handlers, which snap the values and
            ' refresh the labels. NumericUpDown throws if a value falls outside the control's
            ' Minimum to Maximum range.
            ThresholdLowNUD.Value = Math.Round(ThresholdAlarmLow, ChannelScaling.Decimals)
            ThresholdHighNUD.Value = Math.Round(ThresholdAlarmHigh, ChannelScaling.Decimals)

            ' NewRawDeadband must be set before UpdateCSOProfileLabels runs, because that method
            ' reads it for the edge labels.
            NewRawDeadband = NewDeadband
            UpdateCSODeadbandLabel()

            ' The flat-profile label is rewritten only when the centre actually moves. The profile
            ' labels are refreshed regardless, because the deadband alone may have changed.
            If NewProfileValue <> ProfileValuePercent + AdditionalInversionOffset Then
                NewProfileValue = ProfileValuePercent + AdditionalInversionOffset
                UpdateWriteFlatProfileLabel()
            End If

            UpdateCSOProfileLabels()

        End With

    End Sub

    Private Sub UpdateCSOAlarmsWarning()

        Dim AreWarnings As Boolean

        ' The recommended pattern is: both thresholds enabled, normal-to-high and normal-to-low
        ' enabled, and the currently and back-to-normal alarms disabled. Any difference from it
        ' shows the warning.
        AreWarnings = Not ThresholdHighEnableCheckBox.Checked Or
                      Not ThresholdLowEnableCheckBox.Checked Or
                      Not ProfileNormal2HighEnableCheckBox.Checked Or
                      ProfileCurrentlyHighEnableCheckBox.Checked Or
                      ProfileHigh2NormalEnableCheckBox.Checked Or
                      Not ProfileNormal2LowEnableCheckBox.Checked Or
                      ProfileCurrentlyLowEnableCheckBox.Checked Or
                      ProfileLow2NormalEnableCheckBox.Checked
        CSOAlarmsWarningPanel.Visible = AreWarnings
        ' The configure button is only useful while the setup differs from the recommendation, so
        ' it tracks the warning.
        CSOConfigureAlarmsButton.Enabled = AreWarnings

    End Sub

    Private Sub CSOConfigureAlarmsButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CSOConfigureAlarmsButton.Click

        ' Each assignment fires its CheckedChanged handler, which recolours the box and re-runs
        ' the warning check. After the last one, the panel is hidden and this button is disabled.
        ThresholdHighEnableCheckBox.Checked = True
        ThresholdLowEnableCheckBox.Checked = True

        ProfileNormal2HighEnableCheckBox.Checked = True
        ProfileCurrentlyHighEnableCheckBox.Checked = False
        ProfileHigh2NormalEnableCheckBox.Checked = False

        ProfileNormal2LowEnableCheckBox.Checked = True
        ProfileCurrentlyLowEnableCheckBox.Checked = False
        ProfileLow2NormalEnableCheckBox.Checked = False

    End Sub

    '////////////////////////////////////////////////////
    'Pressure Control tab
    '////////////////////////////////////////////////////

    Private Sub PressureControlProfileCentreNUD_ValueChanged(ByVal sender As NumericUpDown, ByVal e As System.EventArgs) Handles PressureControlProfileCentreNUD.ValueChanged

        'Check for enabled, because the "If WindowIsLoaded Then" is not blocking this event if "Enabled = false"
        With PressureControlProfileCentreNUD
            If .Enabled Then

                'Make sure the control contains a resolution-consistent value
                Dim RawValue As Integer = CInt(ReverseScaledValue(ChannelScaling, .Value, 1, True))
                .Value = Math.Round(ScaledPressureValue(ChannelScaling, RawValue), .DecimalPlaces)
                ' The colour compares against ExistingProfileValue because this centre becomes the
                ' profile value once it is created.
                UpdateNUDColor(sender, ExistingProfileValue)

            End If
        End With

    End Sub

    Private Sub CreatePressureControlProfileButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CreatePressureControlProfileButton.Click
        With ChannelScaling
            ' Only NewProfileValue changes here. The deadband is taken from the scroll bar through
            ' NewRawDeadband.
            NewProfileValue = PressureControlProfileCentreNUD.Value
            UpdateWriteFlatProfileLabel()
        End With
    End Sub

    Private Sub PressureControlDeadbandVScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PressureControlDeadBandVScrollBar.ValueChanged
        UpdatePressureControlDeadBandTextBox()
    End Sub

    Private Sub UpdatePressureControlDeadBandTextBox()
        Dim Resolution As Double = Logger_C4_Protocol.Resolution(1, ChannelScaling)
        ' The scroll bar is inverted: raw deadband = Maximum − Value, so the top position gives
        ' the widest band.
        NewRawDeadband = PressureControlDeadBandVScrollBar.Maximum - PressureControlDeadBandVScrollBar.Value
        With ChannelScaling
            ' Any odd count goes to the plus side. For example, raw 5 at a resolution of 0.1 shows
            ' +0.3 and –0.2, and raw 0 shows +0 and –0.
            PressureControlDeadBandTextBox.Text = "+" & (Int((NewRawDeadband + 1) / 2) * Resolution).ToString(.Format) & vbCrLf & "–" & (Int(NewRawDeadband / 2) * Resolution).ToString(.Format)
            ' The colour compares with ExistingRawDeadband, the value that was read when the form
            ' was loaded.
            UpdateTextBoxColor(PressureControlDeadBandTextBox, NewRawDeadband = ExistingRawDeadband)
        End With
    End Sub


    '////////////////////////////////////////////////////
    'Profile Shift
    '////////////////////////////////////////////////////

    Private Sub DSTProfileShiftCheckBox_CheckedChanged(ByVal sender As CheckBox, ByVal e As System.EventArgs) Handles DSTProfileShiftCheckBox.CheckedChanged
        ' Bit 64 of ExistingSendOptions holds the stored profile-shift enable. Both this checkbox
        ' and the combo box refresh the shifted time shown.
        UpdateCheckBoxColor(sender, (ExistingSendOptions And 64) <> 0)
        UpdateProfileShiftedTime()
    End Sub

    Private Sub DSTProfileShiftComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DSTProfileShiftComboBox.SelectedIndexChanged
        UpdateProfileShiftedTime()
    End Sub


End Class
