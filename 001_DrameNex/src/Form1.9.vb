' Shows two logger configuration byte tables on the N4 remote-comms tab and writes the user's
' edits back into them: table 0 holds the dial-out numbers and table 15 holds the comms schedule
' and modem settings. Clear_N4_RemoteCommsTab resets and disables the controls.
' N4_RemoteCommsTab_N4_MRT and N4_RemoteCommsTab_N4_EM then fill them from the tables and enable
' them. Each change handler patches bits or bytes in place in the shared
' Logger_N4_Protocol.N4_Tables arrays and passes the changed table, offset and byte count to
' N4_CQAddWrite. Most handlers exit while their control is disabled (the day picker while hidden),
' so values loaded before a control is enabled do not queue writes; the load order depends on
' this.
Option Explicit On

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

#Region "Tab Routines"


#Region "Logger - "

#Region "Remote Comms Tab - N4"

    ''' <summary>
    ''' Disabling the group boxes and controls before resetting their values makes the change
    ''' handlers below exit early, so a clear never patches the tables or queues writes.
    ''' </summary>
    Friend Sub Clear_N4_RemoteCommsTab()
        N4_RemoteCommsLoggerGroupBox.Enabled = False
        N4_Dialout1TextBox.Text = ""
        N4_Dialout1WarningPictureBox.Visible = False
        N4_Dialout1WarningLabel.Text = ""
        N4_Dialout2TextBox.Text = ""
        N4_Dialout2WarningPictureBox.Visible = False
        N4_Dialout2WarningLabel.Text = ""
        N4_Dialout3TextBox.Text = ""
        N4_Dialout3WarningPictureBox.Visible = False
        N4_Dialout3WarningLabel.Text = ""
        DialOutNumber3Label.Text = ""

        N4_RemoteCommsCMGroupBox.Enabled = False

        N4_RCTabControl.Enabled = False

        N4_RegularCheckBox.Enabled = False
        N4_RegularCheckBox.Checked = False
        N4_RegularIntervalComboBox.Enabled = False
        N4_RegularIntervalComboBox.SelectedIndex = -1
        N4_RegularTimeLabel.Enabled = False
        N4_RegularWakeupTimePicker.Enabled = False
        ' Only the hour and minute of this date are ever read back, so the fixed date just gives
        ' midnight.
        N4_RegularWakeupTimePicker.Value = New Date(2000, 1, 1, 0, 0, 0)
        N4_RegularDayLabel.Visible = False
        N4_RegularDayComboBox.Visible = False

        N4_SubDailyDataCheckBox.Enabled = False
        N4_SubDailyDataCheckBox.Checked = False
        ' These strings must match the Case labels in
        ' N4_SubDailyDataIntervalComboBox_SelectedIndexChanged exactly, because that handler maps
        ' the selected text, not the index, to the stored code.
        With N4_SubDailyDataIntervalComboBox
            .Enabled = False
            .Items.Clear()
            .Items.Add("1 min")
            .Items.Add("2 mins")
            .Items.Add("3 mins")
            .Items.Add("4 mins")
            .Items.Add("5 mins")
            .Items.Add("6 mins")
            .Items.Add("10 mins")
            .Items.Add("12 mins")
            .Items.Add("15 mins")
            .Items.Add("20 mins")
            .Items.Add("30 mins")
            .Items.Add("Hour")
            .Items.Add("2 hours")
            .Items.Add("3 hours")
            .Items.Add("4 hours")
            .Items.Add("6 hours")
            .Items.Add("8 hours")
            .Items.Add("12 hours")

            .SelectedIndex = -1
        End With
        N4_SubDailyDataSyncComboBox.Enabled = False
        N4_SubDailyDataSyncComboBox.SelectedIndex = -1


        N4_DataOnAlarmCheckBox.Enabled = False

        N4_NumberOfRepeatsNUD.Enabled = False
        N4_NumberOfRepeatsNUD.Value = 0
        N4_RepeatIntervalNUD.Enabled = False
        N4_RepeatIntervalNUD.Value = 1
        ' Removing and re-adding leaves the modem tab present once, as the last page.
        With N4_RCTabControl.TabPages
            .Remove(N4_RCModemTab)
            .Add(N4_RCModemTab)
        End With

        'Clear the Modem tab
        N4_APNServerTextBox.Text = ""
        N4_APNUserNameTextBox.Text = ""
        N4_APNPasswordTextBox.Text = ""
        N4_MQTTBrokerURLTextBox.Text = ""
        N4_MQTTBrokerPortTextBox.Text = ""
        N4_MQTTBrokerUserNameTextBox.Text = ""
        N4_MQTTBrokerPasswordTextBox.Text = ""
        ' Both the password box and its edit button are re-enabled here because
        ' N4_RemoteCommsTab_N4_EM disables one or the other depending on whether a password was
        ' loaded.
        N4_MQTTBrokerPasswordTextBox.Enabled = True
        N4_EditMQTTPasswordButton.Enabled = True
        N4_MAOCheckBox.Checked = False
        N4_DailyModemResetCheckBox.Checked = False
        N4_SMSWakeupEnableCheckBox.Checked = False
        N4_SMSAcceptNo1TextBox.Text = ""
        N4_SMSAcceptNo2TextBox.Text = ""
        N4_IPWakeupEnableCheckBox.Checked = False
        N4_IPWakeupURLTextBox.Text = ""
        N4_IPWakeupPortTextBox.Text = ""
        N4_IMEITextBox.Text = ""
    End Sub

    ''' <summary>
    ''' The dial-out text boxes sit inside N4_RemoteCommsLoggerGroupBox, which is still disabled
    ''' while they are filled, so their TextChanged handlers see Enabled as False and do not write
    ''' the loaded text back.
    ''' </summary>
    Private Sub N4_RemoteCommsTab_N4_MRT()
        ' Table 0 holds the three dial-out fields at offsets 23, 35 and 47, each
        ' 12 bytes long.
        Dim local_mr As Byte() = Logger_N4_Protocol.N4_Tables(0)

        N4_Dialout1TextBox.MaxLength = 12
        N4_Dialout1TextBox.Text = ArrayToString(local_mr, 23, 12, False)
        N4_UpdateDialout1Warning()
        N4_Dialout2TextBox.MaxLength = 12
        N4_Dialout2TextBox.Text = ArrayToString(local_mr, 35, 12, False)
        N4_UpdateDialout2Warning()
        N4_Dialout3TextBox.MaxLength = 12
        N4_Dialout3TextBox.Text = ArrayToString(local_mr, 47, 12, False)
        N4_UpdateDialout3Warning()
        ' Must run after the three warning updates because it can overwrite the warning labels of
        ' #1 and #2 with the combined prefix number.
        N4_UpdateDialOutNumber3Usage()

        N4_RemoteCommsLoggerGroupBox.Enabled = True

        'Set default value when no value is set,
        'this prevents annoying error message later, when loggers protocol is updated with the logger settings based on GUI widgets,
        'Because at least 2 digits are required for dial out numbers
        If N4_Dialout1TextBox.Text = "" Then
            ' The group box is enabled by now, so this assignment fires the TextChanged handler,
            ' which stores "01" in table 0 and queues it for writing.
            N4_Dialout1TextBox.Text = "01"
        End If

    End Sub
    ''' <summary>
    ''' Controls are mostly given their values before being enabled, so loading queues no writes.
    ''' The exceptions are the interval combo, which is enabled first so its handler fills the day
    ''' picker, and the two defaults patched in place below.
    ''' </summary>
    Private Sub N4_RemoteCommsTab_N4_EM()
        Dim local_em As Byte() = Logger_N4_Protocol.N4_Tables(15)

        N4_RemoteCommsCMGroupBox.Enabled = True

        N4_RegularCheckBox.Checked = (local_em(REGULAR_COMMS_65) And b00000001)
        N4_RegularCheckBox.Enabled = True
        N4_RegularIntervalComboBox.Enabled = True
        ' Index 1 (weekly) if bit 7 is set, otherwise index 2 (monthly) if the low five day bits
        ' are non-zero, otherwise index 0 (daily); the combo is already enabled, so its handler
        ' runs and may normalise the day bits and queue a write.
        N4_RegularIntervalComboBox.SelectedIndex = IIf(local_em(SYNCMODE_55) And b10000000, 1, IIf(local_em(SYNCMODE_55) And b00011111, 2, 0))
        N4_RegularTimeLabel.Enabled = True
        ' A stored hour above 23 or minute above 59 makes the Date constructor throw.
        N4_RegularWakeupTimePicker.Value = New Date(2000, 1, 1, local_em(DATASENDHOUR_56), local_em(DATASENDMINUTE_57), 0)
        ' Called directly because the picker is still disabled, so its ValueChanged handler exits
        ' before refreshing the sync label.
        N4_UpdateDailySyncTime()
        N4_RegularWakeupTimePicker.Enabled = True

        N4_SubDailyDataCheckBox.Checked = (local_em(REGULAR_COMMS_65) And b00000010)
        N4_SubDailyDataCheckBox.Enabled = True
        ' Low six bits of zero means no sub-daily interval; b10000001 turns it into hourly (bit 7
        ' plus a count of 1) while the Or keeps bit 6, the sync choice, unchanged.
        If (local_em(DATASENDMODE_58) And b00111111) = 0 Then    'Sub-daily interval was off (not set)
            local_em(DATASENDMODE_58) = local_em(DATASENDMODE_58) Or b10000001     'Hourly after daily sync
            N4_CQAddWrite(15, DATASENDMODE_58, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
        ' The low six bits and a flag for bit 7 being clear (minutes rather than hours) are handed
        ' to N4_GetICB, and its result is used as the selected list item.
        N4_SubDailyDataIntervalComboBox.SelectedItem = N4_GetICB(local_em(DATASENDMODE_58) And b00111111, (local_em(DATASENDMODE_58) And b10000000) = 0)
        N4_SubDailyDataIntervalComboBox.Enabled = True
        ' Bit 6 selects the second sync entry, the daily sync time that N4_UpdateDailySyncTime
        ' keeps current.
        N4_SubDailyDataSyncComboBox.SelectedIndex = IIf(local_em(DATASENDMODE_58) And b01000000, 1, 0)
        N4_SubDailyDataSyncComboBox.Enabled = True


        N4_DataOnAlarmCheckBox.Checked = (local_em(REGULAR_COMMS_65) And b00000100)
        N4_DataOnAlarmCheckBox.Enabled = True

        ' A stored value outside the control's Minimum to Maximum range would throw
        ' ArgumentOutOfRangeException.
        N4_NumberOfRepeatsNUD.Value = local_em(RETRYTIMES_61)
        N4_NumberOfRepeatsNUD.Enabled = True
        ' A zero repeat interval is replaced with 5 and queued, so the control never shows zero.
        If local_em(RADIOONTIME_62) = 0 Then
            local_em(RADIOONTIME_62) = 5
            N4_CQAddWrite(15, RADIOONTIME_62, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
        N4_RepeatIntervalNUD.Value = local_em(RADIOONTIME_62)
        N4_RepeatIntervalNUD.Enabled = True

        ' Each MaxLength equals the width of its fixed field in table 15, and the fields follow
        ' each other: for example the APN server takes bytes 69 to 100 and the user name starts at
        ' 101.
        N4_APNServerTextBox.MaxLength = 32
        N4_APNServerTextBox.Text = ArrayToString(local_em, 69, 32, False)
        N4_APNUserNameTextBox.MaxLength = 16
        N4_APNUserNameTextBox.Text = ArrayToString(local_em, 101, 16, False)
        N4_APNPasswordTextBox.MaxLength = 16
        N4_APNPasswordTextBox.Text = ArrayToString(local_em, 117, 16, False)
        N4_MQTTBrokerURLTextBox.MaxLength = 40
        N4_MQTTBrokerURLTextBox.Text = ArrayToString(local_em, 133, 40, False)
        N4_MQTTBrokerPortTextBox.MaxLength = 5
        N4_MQTTBrokerPortTextBox.Text = ArrayToString(local_em, 173, 5, False)
        N4_MQTTBrokerUserNameTextBox.MaxLength = 16
        N4_MQTTBrokerUserNameTextBox.Text = ArrayToString(local_em, 178, 16, False)
        N4_MQTTBrokerPasswordTextBox.MaxLength = 16
        N4_MQTTBrokerPasswordTextBox.Text = ArrayToString(local_em, 194, 16, False)
        If N4_MQTTBrokerPasswordTextBox.Text = "" Then
            'We don't want to end up in a situation where we accidentally default the passwords and loose the customers credentials.
            N4_EditMQTTPasswordButton.Enabled = False
        Else
            'In a similar vein, we don't want to accidentally change a password.
            N4_MQTTBrokerPasswordTextBox.Enabled = False
        End If
        N4_MAOCheckBox.Checked = (local_em(REGULAR_COMMS_65) And b00001000)
        N4_DailyModemResetCheckBox.Checked = (local_em(DAILYMODEMRESET_66) And b00000100)   'Bit 2

        N4_SMSWakeupEnableCheckBox.Checked = (local_em(REGULAR_COMMS_65) And b00010000)
        N4_SMSAcceptNo1TextBox.MaxLength = 16
        N4_SMSAcceptNo1TextBox.Text = ArrayToString(local_em, 215, 16, False)
        N4_SMSAcceptNo2TextBox.MaxLength = 16
        N4_SMSAcceptNo2TextBox.Text = ArrayToString(local_em, 231, 16, False)

        'Bit mapped registers
        N4_IPWakeupEnableCheckBox.Checked = (local_em(REGULAR_COMMS_65) And b00100000)
        N4_IPWakeupURLTextBox.MaxLength = 32
        N4_IPWakeupURLTextBox.Text = ArrayToString(local_em, 247, 32, False)
        N4_IPWakeupPortTextBox.MaxLength = 5
        N4_IPWakeupPortTextBox.Text = ArrayToString(local_em, 279, 5, False)
        ' The IMEI field is read from bytes 26 to 41, and no MaxLength or change handler is set
        ' for it here.
        N4_IMEITextBox.Text = ArrayToString(local_em, 26, 16, False)

        N4_RCTabControl.Enabled = True

    End Sub
    ''' <summary>
    ''' Runs on every keystroke, so the table and the write queue follow the text box as it is
    ''' typed.
    ''' </summary>
    Private Sub N4_DialoutNumber1TextBox_TextChanged(sender As Object, e As System.EventArgs) Handles N4_Dialout1TextBox.TextChanged
        If Logger_N4_Protocol.N4_Tables(0) Is Nothing Then Exit Sub
        If Not N4_Dialout1TextBox.Enabled Then Exit Sub

        ' Padding with null characters to the full 12 bytes overwrites any tail left by a longer
        ' previous number.
        StringToArray(N4_Dialout1TextBox.Text.PadRight(12, vbNullChar), Logger_N4_Protocol.N4_Tables(0), 23)
        N4_CQAddWrite(0, 23, 12, EventHandlerTypes.CommsEvent.None, 1)
        N4_UpdateDialout1Warning()
        N4_UpdateDialOutNumber3Usage()
    End Sub
    Private Sub N4_UpdateDialout1Warning()
        ' Trimmed length decides the state: empty gives a gold warning because #1 is needed for
        ' alarms, one character gives a red warning, and two or more clear it.
        Select Case Trim(N4_Dialout1TextBox.Text).Length
            Case 0
                N4_Dialout1WarningPictureBox.Image = My.Resources.WarningTriangle_Gold_Transparent
                N4_Dialout1WarningPictureBox.Visible = True
                N4_Dialout1WarningLabel.Text = "Dial-out number required for the logger to signal alarms."
                'Prevent the use of one digit numbers
            Case 1
                N4_Dialout1WarningPictureBox.Image = My.Resources.WarningTriangle_Red_Transparent
                N4_Dialout1WarningPictureBox.Visible = True
                N4_Dialout1WarningLabel.Text = "Need at least 2 digits."
            Case Else
                N4_Dialout1WarningPictureBox.Visible = False
                N4_Dialout1WarningLabel.Text = ""
        End Select
    End Sub
    Private Sub N4_DialoutNumber2TextBox_TextChanged(sender As Object, e As System.EventArgs) Handles N4_Dialout2TextBox.TextChanged
        If Logger_N4_Protocol.N4_Tables(0) Is Nothing Then Exit Sub
        If Not N4_Dialout3TextBox.Enabled Then Exit Sub

        StringToArray(N4_Dialout2TextBox.Text.PadRight(12, vbNullChar), Logger_N4_Protocol.N4_Tables(0), 35)
        N4_CQAddWrite(0, 35, 12, EventHandlerTypes.CommsEvent.None, 1)
        N4_UpdateDialout2Warning()
        N4_UpdateDialOutNumber3Usage()
    End Sub
    ''' <summary>
    ''' Numbers #2 and #3 are optional, so only a single-character entry is flagged.
    ''' </summary>
    Private Sub N4_UpdateDialout2Warning()
        Dim show As Boolean = (Trim(N4_Dialout2TextBox.Text).Length = 1)
        N4_Dialout2WarningPictureBox.Visible = show
        N4_Dialout2WarningLabel.Text = IIf(show, "Need at least 2 digits.", "")
    End Sub
    Private Sub N4_DialoutNumber3TextBox_TextChanged(sender As Object, e As System.EventArgs) Handles N4_Dialout3TextBox.TextChanged
        If Logger_N4_Protocol.N4_Tables(0) Is Nothing Then Exit Sub
        If Not N4_Dialout3TextBox.Enabled Then Exit Sub

        StringToArray(N4_Dialout3TextBox.Text.PadRight(12, vbNullChar), Logger_N4_Protocol.N4_Tables(0), 47)
        N4_CQAddWrite(0, 47, 12, EventHandlerTypes.CommsEvent.None, 1)
        N4_UpdateDialout3Warning()
        N4_UpdateDialOutNumber3Usage()
    End Sub
    Private Sub N4_UpdateDialout3Warning()
        Dim show As Boolean = (Trim(N4_Dialout3TextBox.Text).Length = 1)
        N4_Dialout3WarningPictureBox.Visible = show
        N4_Dialout3WarningLabel.Text = IIf(show, "Need at least 2 digits.", "")
    End Sub
    ''' <summary>
    ''' A number starting with "~" and at least two characters long is treated as using number 3 as
    ''' a dial prefix. For example, #1 "~123" with #3 "9" shows "Dial prefix + #1 = 9123", because
    ''' Mid drops the tilde.
    ''' </summary>
    Private Sub N4_UpdateDialOutNumber3Usage()
        Dim used_1 As Boolean = (N4_Dialout1TextBox.Text.StartsWith("~") And N4_Dialout1TextBox.Text.Length >= 2)
        Dim used_2 As Boolean = (N4_Dialout2TextBox.Text.StartsWith("~") And N4_Dialout2TextBox.Text.Length >= 2)
        If used_1 Or used_2 Then
            ' The doubled ampersand shows as a single "&" in a Label that treats "&" as a mnemonic
            ' marker.
            DialOutNumber3Label.Text = "Prefix for " & IIf(used_1, "#1", "") & IIf(used_1 And used_2, " && ", "") & IIf(used_2, "#2", "") & ":"
        Else
            DialOutNumber3Label.Text = "Dial-out number 3:"
        End If

        If used_1 Then N4_Dialout1WarningLabel.Text = "Dial prefix + #1 = " & N4_Dialout3TextBox.Text & Mid(N4_Dialout1TextBox.Text, 2)
        If used_2 Then N4_Dialout2WarningLabel.Text = "Dial prefix + #2 = " & N4_Dialout3TextBox.Text & Mid(N4_Dialout2TextBox.Text, 2)
    End Sub
    Private Sub N4_RegularCheckBox_CheckedChanged(sender As Object, e As System.EventArgs) Handles N4_RegularCheckBox.CheckedChanged
        If Not N4_RegularCheckBox.Enabled Then Exit Sub

        Dim local_em As Byte() = Logger_N4_Protocol.N4_Tables(15)
        ' Bit 0 of REGULAR_COMMS_65 is the regular-comms flag; the mask keeps the other bits,
        ' which belong to sub-daily data, data on alarm, MAO, SMS and IP wakeup.
        local_em(REGULAR_COMMS_65) = (local_em(REGULAR_COMMS_65) And b11111110) Or IIf(N4_RegularCheckBox.Checked, &H1, &H0)
        N4_CQAddWrite(15, REGULAR_COMMS_65, 1, EventHandlerTypes.CommsEvent.None, 1)
    End Sub
    ''' <summary>
    ''' SYNCMODE_55 keeps a weekly flag in bit 7 and a day in bits 0-4, and bits 5-6 are carried
    ''' through unchanged. The byte is queued only if the new value differs from the old one.
    ''' </summary>
    Private Sub N4_RegularIntervalComboBox_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles N4_RegularIntervalComboBox.SelectedIndexChanged
        If Not N4_RegularIntervalComboBox.Enabled Then Exit Sub

        Dim local_em As Byte() = Logger_N4_Protocol.N4_Tables(15)
        Dim old_synmode_55 As Byte = local_em(SYNCMODE_55)

        Dim new_syncmode_55 As Byte = old_synmode_55
        ' The day picker is hidden before it is refilled, so its SelectedIndexChanged handler
        ' exits while the index is set below.
        N4_RegularDayLabel.Visible = False
        N4_RegularDayComboBox.Visible = False
        Select Case N4_RegularIntervalComboBox.SelectedIndex
            Case 0    'Daily
                ' Daily clears both the weekly flag and the day, keeping only bits 5-6.
                new_syncmode_55 = new_syncmode_55 And b01100000
            Case 1    'Weekly
                new_syncmode_55 = new_syncmode_55 Or b10000000
                ' Weekly days run 0 to 6, so a larger day left over from monthly mode resets to 0;
                ' 0x85 (weekly, day 5) stays as it is.
                If (new_syncmode_55 And b00011111) > 6 Then new_syncmode_55 = new_syncmode_55 And b11100000

                With N4_RegularDayComboBox.Items
                    .Clear()
                    For i As Integer = 0 To 6
                        .Add(DayOfWeekToString(i))
                    Next
                End With
                N4_RegularDayComboBox.SelectedIndex = (new_syncmode_55 And b00011111)
            Case Else  'Monthly
                new_syncmode_55 = new_syncmode_55 And b01111111
                ' Monthly days run 1 to 31, which fits in the five day bits, so day 0 is raised to
                ' 1; for example 0x85 switched to monthly becomes 0x05 and the picker shows index
                ' 4.
                If (new_syncmode_55 And b00011111) = 0 Then new_syncmode_55 = new_syncmode_55 Or b00000001

                With N4_RegularDayComboBox.Items
                    .Clear()
                    For i As Integer = 1 To 31
                        .Add(DayOfMonthToString(i))
                    Next
                End With
                N4_RegularDayComboBox.SelectedIndex = (new_syncmode_55 And b00011111) - 1
        End Select
        If N4_RegularIntervalComboBox.SelectedIndex <> 0 Then
            N4_RegularDayLabel.Visible = True
            N4_RegularDayComboBox.Visible = True
        End If

        If new_syncmode_55 <> old_synmode_55 Then
            local_em(SYNCMODE_55) = new_syncmode_55
            N4_CQAddWrite(15, SYNCMODE_55, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub
    Private Sub N4_RegularWakeupTimePicker_ValueChanged(sender As Object, e As EventArgs) Handles N4_RegularWakeupTimePicker.ValueChanged
        With N4_RegularWakeupTimePicker
            If Not .Enabled Then Exit Sub

            Dim local_em As Byte() = Logger_N4_Protocol.N4_Tables(15)
            If .Value.Hour <> local_em(DATASENDHOUR_56) Then
                local_em(DATASENDHOUR_56) = .Value.Hour
                N4_CQAddWrite(15, DATASENDHOUR_56, 1, EventHandlerTypes.CommsEvent.None, 1)
            End If
            If .Value.Minute <> local_em(DATASENDMINUTE_57) Then
                local_em(DATASENDMINUTE_57) = .Value.Minute
                N4_CQAddWrite(15, DATASENDMINUTE_57, 1, EventHandlerTypes.CommsEvent.None, 1)
            End If
            N4_UpdateDailySyncTime()
        End With
    End Sub
    ''' <summary>
    ''' Formats the picker time as two-digit hour and minute, for example 7:05 as "07:05", and puts
    ''' it in item 1 of the sync combo, which must already hold at least two items.
    ''' </summary>
    Private Sub N4_UpdateDailySyncTime()
        Dim newSyncTime As String = (N4_RegularWakeupTimePicker.Value.Hour.ToString("00") & ":" & N4_RegularWakeupTimePicker.Value.Minute.ToString("00"))
        N4_SubDailyDataSyncComboBox.Items(1) = newSyncTime
    End Sub
    ''' <summary>
    ''' Visible is the guard here, not Enabled, so that the interval handler can refill and select
    ''' without triggering a write.
    ''' </summary>
    Private Sub N4_RegularDayComboBox_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles N4_RegularDayComboBox.SelectedIndexChanged
        If Not N4_RegularDayComboBox.Visible Then Exit Sub

        Dim local_em As Byte() = Logger_N4_Protocol.N4_Tables(15)
        Dim old_syncmode_55 As Byte = local_em(SYNCMODE_55)
        ' Keeps bits 5-7 and replaces the day: a weekly index is stored as it is, and a monthly
        ' index is stored plus one, so picking index 14 in monthly mode stores 15.
        Dim new_syncmode_55 As Byte = old_syncmode_55 And b11100000
        If N4_RegularIntervalComboBox.SelectedIndex = 1 Then   'Weekly
            new_syncmode_55 = new_syncmode_55 + N4_RegularDayComboBox.SelectedIndex
        Else     'Monthly
            new_syncmode_55 = new_syncmode_55 + (N4_RegularDayComboBox.SelectedIndex + 1)
        End If
        If new_syncmode_55 <> old_syncmode_55 Then
            local_em(SYNCMODE_55) = new_syncmode_55
            N4_CQAddWrite(15, SYNCMODE_55, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub
    Private Sub N4_SubDailyDataCheckBox_CheckedChanged(sender As Object, e As System.EventArgs) Handles N4_SubDailyDataCheckBox.CheckedChanged
        If Not N4_SubDailyDataCheckBox.Enabled Then Exit Sub

        Dim local_em As Byte() = Logger_N4_Protocol.N4_Tables(15)
        local_em(REGULAR_COMMS_65) = (local_em(REGULAR_COMMS_65) And b11111101) Or IIf(N4_SubDailyDataCheckBox.Checked, &H2, &H0)
        N4_CQAddWrite(15, REGULAR_COMMS_65, 1, EventHandlerTypes.CommsEvent.None, 1)
    End Sub
    ''' <summary>
    ''' DATASENDMODE_58 keeps bit 6 for the sync choice; the low six bits hold the count, and bit 7
    ''' marks hours rather than minutes.
    ''' </summary>
    Private Sub N4_SubDailyDataIntervalComboBox_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles N4_SubDailyDataIntervalComboBox.SelectedIndexChanged
        If Not N4_SubDailyDataIntervalComboBox.Enabled Then Exit Sub

        Dim local_em As Byte() = Logger_N4_Protocol.N4_Tables(15)
        ' Only bit 6 is kept, so any old interval code is fully replaced.
        Dim new_datasendmode_58 As Byte = local_em(DATASENDMODE_58) And &H40
        If N4_SubDailyDataIntervalComboBox.SelectedIndex >= 0 Then
            Select Case N4_SubDailyDataIntervalComboBox.SelectedItem.ToString()
                Case "1 min" : new_datasendmode_58 += 1
                Case "2 mins" : new_datasendmode_58 += 2
                Case "3 mins" : new_datasendmode_58 += 3
                Case "4 mins" : new_datasendmode_58 += 4
                Case "5 mins" : new_datasendmode_58 += 5
                Case "6 mins" : new_datasendmode_58 += 6
                Case "10 mins" : new_datasendmode_58 += 10
                Case "12 mins" : new_datasendmode_58 += 12
                Case "15 mins" : new_datasendmode_58 += 15
                Case "20 mins" : new_datasendmode_58 += 20
                Case "30 mins" : new_datasendmode_58 += 30
                ' The hour entries add 128 for bit 7 to the hour count, so "6 hours" is 134, or
                ' 198 when bit 6 is set.
                Case "Hour" : new_datasendmode_58 += (129)
                Case "2 hours" : new_datasendmode_58 += (130)
                Case "3 hours" : new_datasendmode_58 += (131)
                Case "4 hours" : new_datasendmode_58 += (132)
                Case "6 hours" : new_datasendmode_58 += (134)
                Case "8 hours" : new_datasendmode_58 += (136)
                Case "12 hours" : new_datasendmode_58 += (140)
            End Select
        End If
        ' With no selection only bit 6 remains, which N4_RemoteCommsTab_N4_EM treats as unset and
        ' replaces with hourly on the next load.
        If new_datasendmode_58 <> local_em(DATASENDMODE_58) Then
            local_em(DATASENDMODE_58) = new_datasendmode_58
            N4_CQAddWrite(15, DATASENDMODE_58, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub
    Private Sub N4_SubDailyDataSyncComboBox_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles N4_SubDailyDataSyncComboBox.SelectedIndexChanged
        If Not N4_SubDailyDataSyncComboBox.Enabled Then Exit Sub

        Dim local_em As Byte() = Logger_N4_Protocol.N4_Tables(15)
        ' Index 1 is the daily sync time entry; it sets bit 6 and any other index clears it, and
        ' the byte is queued even when unchanged.
        local_em(DATASENDMODE_58) = (local_em(DATASENDMODE_58) And b10111111) Or IIf(N4_SubDailyDataSyncComboBox.SelectedIndex = 1, &H40, &H0)    'Daily sync
        N4_CQAddWrite(15, DATASENDMODE_58, 1, EventHandlerTypes.CommsEvent.None, 1)
    End Sub


#End Region

#End Region
#End Region

End Class
