' These handlers copy edits on the modem, APN, server, SMS and low-point settings controls into
' the shared byte image C4_Memory at fixed offsets, then queue each changed range with
' C4_CQAddWrite. Most handlers act only while their control is Enabled, so code that fills
' controls from memory can disable them first and avoid writing the values back. Text fields are
' NUL-padded with PadRight to the field width before StringToMemoryArray stores them. Several
' controls share one byte, so each handler masks off only its own bits: &H32E holds the APN and IP
' mode flags, &H2EB holds the SMS poll interval and modem flags, and 741 (&H2E5) holds the
' confidence message period.
Imports System.Math
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Device.Location
Imports Microsoft.Win32


Imports clr = System.Runtime.InteropServices.Marshal
Imports DrameNex.Form1a
Imports DrameNex.EventHandlerTypes
Imports DrameNex.Subroutines
Imports DrameNex.Logger_C4_Protocol
Imports DrameNex.FormActions

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The APN user name goes into a 32-byte field at &amp;H3E0, the start of a run of APN fields.
    ''' </summary>
    Private Sub APNuserTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles APNuserTextBox.TextChanged
        If APNuserTextBox.Enabled Then
            ' PadRight fills short text with NULs to the field width. For example "abc" becomes
            ' "abc" followed by 29 NULs, so old characters in the field are overwritten with
            ' zeros.
            StringToMemoryArray(APNuserTextBox.Text.PadRight(32, Chr(0)), &H3E0)
            ' Queues the same 32 bytes that were just stored, starting at &H3E0.
            C4_CQAddWrite(&H3E0, 32, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub APNpasswordTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles APNpasswordTextBox.TextChanged
        If APNpasswordTextBox.Enabled Then
            ' The APN password field is 16 bytes at &H400.
            StringToMemoryArray(APNpasswordTextBox.Text.PadRight(16, Chr(0)), &H400)
            C4_CQAddWrite(&H400, 16, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub APN2serverTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles APN2serverTextBox.TextChanged
        If APN2serverTextBox.Enabled Then
            ' The second APN server, user and password fields are three consecutive 16-byte slots
            ' at &H430, &H440 and &H450.
            StringToMemoryArray(APN2serverTextBox.Text.PadRight(16, Chr(0)), &H430)
            C4_CQAddWrite(&H430, 16, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub APN2userTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles APN2userTextBox.TextChanged
        If APN2userTextBox.Enabled Then
            StringToMemoryArray(APN2userTextBox.Text.PadRight(16, Chr(0)), &H440)
            C4_CQAddWrite(&H440, 16, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub APN2passwordTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles APN2passwordTextBox.TextChanged
        If APN2passwordTextBox.Enabled Then
            StringToMemoryArray(APN2passwordTextBox.Text.PadRight(16, Chr(0)), &H450)
            C4_CQAddWrite(&H450, 16, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub APNmodeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles APNmodeComboBox.SelectedIndexChanged
        If APNmodeComboBox.Enabled Then
            ' In VB, And binds tighter than Or, so this is (byte And &HFE) Or flag, which replaces
            ' only bit 0. For example &H02 with index 1 gives &H03, and the IP mode bit set by
            ' IPmodeComboBox is kept.
            C4_Memory(&H32E) = C4_Memory(&H32E) And &HFE Or IIf(APNmodeComboBox.SelectedIndex = 1, 1, 0)
            C4_CQAddWrite(&H32E, 1, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub ServerURLTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServerURLTextBox.TextChanged
        ' And evaluates both sides, and the handler writes only while the GPRS panel is shown.
        If ServerURLTextBox.Enabled And GPRSPanel.Visible Then
            StringToMemoryArray(ServerURLTextBox.Text.PadRight(32, Chr(0)), &H300)
            C4_CQAddWrite(&H300, 32, CommsEvent.None, 1)
            ' The first 16 characters of the URL are mirrored into DataCallNumber1TextBox. Setting
            ' Text there raises that box's TextChanged event.
            DataCallNumber1TextBox.Text = Microsoft.VisualBasic.Left(ServerURLTextBox.Text, 16)
            ' For a 20-character URL, Mid from position 17 gives characters 17 to 20. A URL
            ' shorter than 16 characters leaves DataCallNumber2TextBox unchanged, and an exact
            ' 16-character URL sets it to an empty string.
            If ServerURLTextBox.TextLength >= 16 Then
                DataCallNumber2TextBox.Text = Mid(ServerURLTextBox.Text, 17, 16)
            End If
        End If
    End Sub
    Private Sub PortTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ServerPortTextBox.TextChanged
        If ServerPortTextBox.Enabled And GPRSPanel.Visible Then
            ' The port is stored as up to five text characters at &H320, not as a number, and is
            ' mirrored into DataCallNumber3TextBox.
            StringToMemoryArray(ServerPortTextBox.Text.PadRight(5, Chr(0)), &H320)
            C4_CQAddWrite(&H320, 5, CommsEvent.None, 1)
            DataCallNumber3TextBox.Text = ServerPortTextBox.Text
        End If
    End Sub
    Private Sub WITSServerURL1TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WITSServerURL1TextBox.TextChanged
        If WITSServerURL1TextBox.Enabled Then
            ' Each WITS server takes a 53-byte slot: a 48-byte URL followed by a 5-byte port. For
            ' example &H2010 plus 48 is &H2040, this server's port, and &H2040 plus 5 is &H2045,
            ' the next URL.
            StringToMemoryArray(WITSServerURL1TextBox.Text.PadRight(48, Chr(0)), &H2010)
            C4_CQAddWrite(&H2010, 48, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub WITSServerURL2TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WITSServerURL2TextBox.TextChanged
        If WITSServerURL2TextBox.Enabled Then
            ' The second slot's URL is at &H2045, which is &H2010 plus 53.
            StringToMemoryArray(WITSServerURL2TextBox.Text.PadRight(48, Chr(0)), &H2045)
            C4_CQAddWrite(&H2045, 48, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub WITSServerURL3TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WITSServerURL3TextBox.TextChanged
        If WITSServerURL3TextBox.Enabled Then
            ' The third slot's URL is at &H207A, which is &H2045 plus 53.
            StringToMemoryArray(WITSServerURL3TextBox.Text.PadRight(48, Chr(0)), &H207A)
            C4_CQAddWrite(&H207A, 48, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub WITSServerURL4TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WITSServerURL4TextBox.TextChanged
        If WITSServerURL4TextBox.Enabled Then
            ' The fourth slot's URL is at &H20AF, which is &H207A plus 53.
            StringToMemoryArray(WITSServerURL4TextBox.Text.PadRight(48, Chr(0)), &H20AF)
            C4_CQAddWrite(&H20AF, 48, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub WITSPort1TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WITSPort1TextBox.TextChanged
        If WITSPort1TextBox.Enabled Then
            ' Each port sits 48 bytes after its slot's URL, in the same 53-byte layout.
            StringToMemoryArray(WITSPort1TextBox.Text.PadRight(5, Chr(0)), &H2040)
            C4_CQAddWrite(&H2040, 5, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub WITSPort2TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WITSPort2TextBox.TextChanged
        If WITSPort2TextBox.Enabled Then
            StringToMemoryArray(WITSPort2TextBox.Text.PadRight(5, Chr(0)), &H2075)
            C4_CQAddWrite(&H2075, 5, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub WITSPort3TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WITSPort3TextBox.TextChanged
        If WITSPort3TextBox.Enabled Then
            StringToMemoryArray(WITSPort3TextBox.Text.PadRight(5, Chr(0)), &H20AA)
            C4_CQAddWrite(&H20AA, 5, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub WITSPort4TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WITSPort4TextBox.TextChanged
        If WITSPort4TextBox.Enabled Then
            StringToMemoryArray(WITSPort4TextBox.Text.PadRight(5, Chr(0)), &H20DF)
            C4_CQAddWrite(&H20DF, 5, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub IPmodeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IPmodeComboBox.SelectedIndexChanged
        If IPmodeComboBox.Enabled Then
            ' This clears and sets only bit 1 of &H32E, because bit 0 belongs to APNmodeComboBox.
            ' For example &H01 with index 1 gives &H03.
            C4_Memory(&H32E) = C4_Memory(&H32E) And &HFD Or IIf(IPmodeComboBox.SelectedIndex = 1, 2, 0)
            C4_CQAddWrite(&H32E, 1, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub OwnNumberTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OwnNumberTextBox.TextChanged
        If OwnNumberTextBox.Enabled Then
            ' The number fills 16 bytes at &H350, and a zero is written at &H360, the byte right
            ' after the field. The 17-byte write therefore always carries a terminator, even when
            ' all 16 characters are used.
            StringToMemoryArray(OwnNumberTextBox.Text.PadRight(16, Chr(0)), &H350)
            C4_Memory(&H360) = &H0
            C4_CQAddWrite(&H350, 17, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub OwnNumberTextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles OwnNumberTextBox.KeyPress

        ' Because And groups the digit range first, the key is allowed when it is a control
        ' character (such as backspace, below space), a digit, '+' or a space. Any other key sets
        ' Handled to True and is dropped; for example 'a' makes the bracketed test False.
        e.Handled = (e.KeyChar < " " Or e.KeyChar >= "0" And e.KeyChar <= "9" Or e.KeyChar = "+" Or e.KeyChar = " ") = False

    End Sub
    Private Sub ModemAlwaysOnCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModemAlwaysOnCheckBox.CheckedChanged
        If ModemAlwaysOnCheckBox.Enabled Then
            ' Result starts as Yes, so a change needing no confirmation is applied below.
            Dim Result As MsgBoxResult = MsgBoxResult.Yes
            If ModemAlwaysOnCheckBox.Checked = True Then
                ' Turning always-on on is refused outright for satellite comms, and the checkbox
                ' is reverted below.
                If LastRemoteCommsMode = RemoteCommsMode.Satellite Then
                    MsgBox("Cannot enable Modem Always On mode with Satellite comms.", MsgBoxStyle.Exclamation)
                    Result = MsgBoxResult.No
                Else
                    Result = MsgBox("Modem always on consumes significant battery power." & vbCrLf & "Are you sure you want to enable always on operation ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)

                End If
            Else
                ' Turning it off asks for confirmation only while a Regulo unit is controlling,
                ' and only in modes that depend on receiving low-point alarms.
                If (CurrentFeatures_C4.IsRegulo And C4_Controlling = True) Then
                    Dim OtherText As String = ""
                    If C4_OutletMode = ControlMode.ClosedLoop Then
                        OtherText = "in Closed Loop mode"
                    ElseIf C4_OutletMode = ControlMode.TimePressureProfile Or C4_OutletMode = ControlMode.FlowPressureProfile Then
                        If CurrentFeatures_C4.AdvancedControl Then
                            ' Alarm decay is checked before tank level control, so when both are
                            ' set the message names alarm decay.
                            If AlarmDecayNUD.Value > 0 Then
                                OtherText = "with Alarm Decay enabled"
                            ElseIf Me.TankLevelFillOffsetNUD.Value > 0 Then
                                OtherText = "with Tank Level Control enabled"
                            End If
                        End If
                    End If
                    If OtherText <> "" Then
                        Result = MsgBox("Regulo is controlling pressure " & OtherText & " and relies on" & vbCrLf & "the modem being always-on to receive pressure alarms from low points." & vbCrLf & "Are you sure you want to disable always-on operation ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                    End If

                    ' Bits 4 to 6 of &H2EB hold the always-on mode, and &H40 is the mode this
                    ' checkbox writes. For example &H56 And &H70 gives &H50, which is not &H40, so
                    ' this second warning appears. It is reached only inside the Regulo branch.
                    If Result = MsgBoxResult.Yes And (C4_Memory(&H2EB) And &H70) <> &H40 Then
                        Result = MsgBox("Modem always-on is currently in a non-standard mode which will" & vbCrLf & "be forgotten when disabled. It is recommended that the mode is" & vbCrLf & "reviewed and changed with the Advanced button." & vbCrLf & "Do you want to disable it now anyway ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
                    End If
                End If

            End If
            If Result = MsgBoxResult.Yes Then
                ' Mask &H8F clears bits 4 to 6 and keeps the SMS poll nibble and the GPRS CSD bit
                ' 7. For example &H56 unchecked becomes &H06.
                C4_Memory(&H2EB) = C4_Memory(&H2EB) And &H8F Or IIf(ModemAlwaysOnCheckBox.Checked = True, &H40, 0)
                C4_CQAddWrite(&H2EB, 1, CommsEvent.None, 1)
            Else
                ' Disabling the checkbox before flipping it back makes the CheckedChanged event
                ' raised by the flip return without writing or asking again. It is then
                ' re-enabled.
                ModemAlwaysOnCheckBox.Enabled = False
                ModemAlwaysOnCheckBox.Checked = Not ModemAlwaysOnCheckBox.Checked
                ModemAlwaysOnCheckBox.Enabled = True
            End If
        End If
    End Sub
    Private Sub AdvancedMAOButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MAOAdvancedButton.Click
        Dim confirmDialog As ModemAlwaysOnModesForm
        confirmDialog = New ModemAlwaysOnModesForm
        ' FormInUse is raised only for as long as the modal dialog is open.
        FormInUse = True
        confirmDialog.ShowDialog()
        FormInUse = False
    End Sub
    Private Sub SMSPollCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SMSPollCheckBox.CheckedChanged
        If SMSPollCheckBox.Enabled Then
            ' The low nibble of &H2EB is the SMS poll interval in 5-minute units, and 0 means off.
            ' Adding 6 to a zero nibble gives 30 minutes, which matches the value then put in the
            ' NUD.
            If SMSPollCheckBox.Checked And (C4_Memory(&H2EB) And &HF) = 0 Then
                C4_Memory(&H2EB) += 6
                C4_CQAddWrite(&H2EB, 1, CommsEvent.None, 1)
                ' The value is set while the NUD is still disabled, so its ValueChanged handler
                ' does not write again.
                SMSPollIntervalNUD.Value = 30
                SMSPollIntervalNUD.Enabled = True
            ElseIf SMSPollCheckBox.Checked = False And (C4_Memory(&H2EB) And &HF) > 0 Then
                ' When disabling, the NUD is disabled before it is reset to 30, so the reset
                ' cannot write a nonzero interval over the cleared nibble.
                C4_Memory(&H2EB) = C4_Memory(&H2EB) And &HF0
                C4_CQAddWrite(&H2EB, 1, CommsEvent.None, 1)
                SMSPollIntervalNUD.Enabled = False
                SMSPollIntervalNUD.Value = 30
            End If
        End If
    End Sub
    Private Sub SMSPollIntervalNUD_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SMSPollIntervalNUD.ValueChanged
        If SMSPollIntervalNUD.Enabled Then
            ' Integer division turns minutes into 5-minute units. For example 45 gives 9, and 47
            ' also gives 9. Only the low nibble is replaced.
            C4_Memory(&H2EB) = C4_Memory(&H2EB) And &HF0 Or Convert.ToInt64(SMSPollIntervalNUD.Value) \ 5
            C4_CQAddWrite(&H2EB, 1, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub GPRSCSDCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GPRSCSDCheckBox.CheckedChanged
        If GPRSCSDCheckBox.Enabled Then
            ' Bit 7 of &H2EB holds the GPRS CSD flag, and the mask keeps the other seven bits.
            C4_Memory(&H2EB) = C4_Memory(&H2EB) And &H7F Or IIf(GPRSCSDCheckBox.Checked = True, &H80, 0)
            C4_CQAddWrite(&H2EB, 1, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub GPRSCSD1TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GPRSCSD1TextBox.TextChanged
        If GPRSCSD1TextBox.Enabled Then
            ' The two CSD numbers are 16-byte fields at &H850 and &H860.
            StringToMemoryArray(GPRSCSD1TextBox.Text.PadRight(16, Chr(0)), &H850)
            C4_CQAddWrite(&H850, 16, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub GPRSCSD2TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GPRSCSD2TextBox.TextChanged
        If GPRSCSD2TextBox.Enabled Then
            StringToMemoryArray(GPRSCSD2TextBox.Text.PadRight(16, Chr(0)), &H860)
            C4_CQAddWrite(&H860, 16, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub ResetModemDailyCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetModemDailyCheckBox.CheckedChanged
        If ResetModemDailyCheckBox.Enabled Then
            ' &H2EC holds &HFF for off; otherwise it holds a half-hour slot number (hours * 2 +
            ' mins \ 30). Enabling from off writes 4, which is 02:00 and matches the picker value
            ' set next.
            If (ResetModemDailyCheckBox.Checked) = True And C4_Memory(&H2EC) = &HFF Then
                C4_Memory(&H2EC) = &H4
                C4_CQAddWrite(&H2EC, 1, CommsEvent.None, 1)
                ' The value is set while the picker is still disabled, so its handler does not
                ' write. Only the time of day matters; the date is fixed.
                RegularModemResetTimePicker.Value = New System.DateTime(2000, 1, 1, 2, 0, 0)
                RegularModemResetTimePicker.Enabled = True
            ElseIf (ResetModemDailyCheckBox.Checked) = False And C4_Memory(&H2EC) < &HFF Then
                C4_Memory(&H2EC) = &HFF
                C4_CQAddWrite(&H2EC, 1, CommsEvent.None, 1)
                ' Disabling comes before the reset, so resetting the picker cannot overwrite the
                ' &HFF off value.
                RegularModemResetTimePicker.Enabled = False
                RegularModemResetTimePicker.Value = New System.DateTime(2000, 1, 1, 2, 0, 0)
            End If
        End If
    End Sub
    Private Sub RegularModemResetTimePicker_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegularModemResetTimePicker.ValueChanged
        If RegularModemResetTimePicker.Enabled Then
            Dim hours As Byte = CByte(RegularModemResetTimePicker.Value.Hour)
            Dim mins As Byte = CByte(RegularModemResetTimePicker.Value.Minute)
            ' Minutes are snapped to :00 or :30 so that spinning the picker steps by half-hours.
            ' For example 02:00 stepped up to 02:01 becomes 02:30, and 02:30 stepped down to 02:29
            ' becomes 02:00.
            Select Case mins
                Case 1 To 15
                    mins = 30
                Case 16 To 29
                    mins = 0
                ' Stepping up past :30 moves to the next whole hour, wrapping 23:31 to 00:00.
                Case 31 To 45
                    mins = 0
                    hours = CByte((hours + 1) Mod 24)
                ' Stepping 02:00 down gives 02:59, which this case turns into 01:30. Adding 23
                ' with Mod 24 goes back one hour without going negative, so 00:59 becomes 23:30.
                Case 46 To 59
                    mins = 30
                    hours = CByte((hours + 23) Mod 24)
            End Select
            ' Setting Value re-enters this handler with an already snapped time, and that inner
            ' call does the write. The comparison below then keeps the outer call from queuing the
            ' same write again.
            RegularModemResetTimePicker.Value = New System.DateTime(2000, 1, 1, hours, mins, 0)
            ' For example 13:30 gives 27 and 23:30 gives 47, so valid slots are 0 to 47 and never
            ' collide with &HFF.
            Dim RTCTime As Byte = CByte(hours * 2 + mins \ 30)
            If RTCTime <> C4_Memory(&H2EC) Then
                C4_Memory(&H2EC) = CByte(hours * 2 + mins \ 30)
                C4_CQAddWrite(&H2EC, 1, CommsEvent.None, 1)
            End If
        End If
    End Sub
    Private Sub LPPCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LPPCheckBox.CheckedChanged
        If LPPCheckBox.Enabled Then

            LPPGroupBox.Enabled = LPPCheckBox.Checked
            ' The combo index maps to a channel index through LPPCapableChannels. That channel's
            ' control byte is at 656 plus the index. Bit 3 (8) enables LPP and bit 4 (&H10) sends
            ' the deviation profile.
            Dim UDCIdx As Short = LPPCapableChannels(LPPControlChannelsComboBox.SelectedIndex)

            Dim UDC As UInt16 = 656 + UDCIdx

            If LPPCheckBox.Checked Then
                C4_Memory(UDC) = C4_Memory(UDC) Or 8
            Else
                ' Mask &HE7 clears both bit 3 and bit 4, so disabling LPP also drops the deviation
                ' profile flag.
                SendDevProfCheckBox.Checked = False
                C4_Memory(UDC) = C4_Memory(UDC) And &HE7
                ' 741 and &H2E5 are the same byte. Resetting the interval combo to its first item
                ' raises its own handler, and the low 3 period bits are also cleared here
                ' directly.
                If CurrentFeatures_C4._5PagerSMSNums Then
                    ConfidMsgIntervalComboBox.SelectedIndex = 0
                    ConfidMsgSyncComboBox.Visible = False
                    ConfidMsgSyncLabel.Visible = False
                    C4_Memory(&H2E5) = C4_Memory(&H2E5) And &HF8
                    C4_CQAddWrite(&H2E5, 1, CommsEvent.None, 1)
                End If
            End If
            ' The channel byte is queued whether LPP was turned on or off.
            C4_CQAddWrite(UDC, 1, CommsEvent.None, 1)
            LPPCheckBox_CheckedChanged_C4_AlarmsTab()
        End If
    End Sub
    Private Sub LPPControlChannelsComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LPPControlChannelsComboBox.SelectedIndexChanged
        If LPPControlChannelsComboBox.Enabled Then
            ' The LPP bits (&H18) move from the channel that currently has LPP enabled to the
            ' newly selected channel. A negative result means no channel has LPP enabled, and then
            ' nothing changes.
            Dim UDCPrevIdx As Short = FindEnabledLPPControlChannel()
            If UDCPrevIdx >= 0 Then
                Dim UDCPrev As UInt16 = 656 + UDCPrevIdx
                Dim UDCIdx As Short = LPPCapableChannels(LPPControlChannelsComboBox.SelectedIndex)
                Dim UDC As UInt16 = 656 + UDCIdx
                C4_Memory(UDC) = (C4_Memory(UDC) And &HE7) Or (C4_Memory(UDCPrev) And &H18)
                C4_Memory(UDCPrev) = C4_Memory(UDCPrev) And &HE7
                ' One 8-byte write from 656 covers channel control bytes 656 to 663 at once,
                ' instead of two single-byte writes.
                C4_CQAddWrite(656, 8, CommsEvent.None, 1)
            End If
        End If
    End Sub
    Private Sub LPnumberNUD_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LPnumberNUD.ValueChanged
        If LPnumberNUD.Enabled Then
            C4_Memory(&H29D) = Convert.ToByte(LPnumberNUD.Value)
            C4_CQAddWrite(&H29D, 1, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub SendDevProfCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendDevProfCheckBox.CheckedChanged
        If SendDevProfCheckBox.Enabled Then
            Dim UDCIdx As Int16 = FindEnabledLPPControlChannel()
            Dim UDC As Integer = 656 + UDCIdx
            ' Only bit 4 of the channel's control byte changes, and the LPP enable bit 3 is kept.
            C4_Memory(UDC) = C4_Memory(UDC) And &HEF Or (IIf(SendDevProfCheckBox.Checked = True, &H10, 0))
            C4_CQAddWrite(UDC, 1, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub DevProfileDateTimePicker_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DevProfileDateTimePicker.ValueChanged
        With DevProfileDateTimePicker
            If .Enabled Then
                ' &H29B is 667, so the hour is compared and written at the same byte; the minute
                ' is at 668. Only the part that changed is queued.
                If .Value.Hour <> C4_Memory(&H29B) Then
                    C4_Memory(667) = CByte(.Value.Hour)
                    C4_CQAddWrite(667, 1, CommsEvent.None, 1)
                End If
                If .Value.Minute <> C4_Memory(668) Then
                    C4_Memory(668) = CByte(.Value.Minute)
                    C4_CQAddWrite(668, 1, CommsEvent.None, 1)
                End If
            End If
        End With
    End Sub
    Private Sub ConfidMsgIntervalComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfidMsgIntervalComboBox.SelectedIndexChanged
        If ConfidMsgIntervalComboBox.Enabled Then
            ' Bit 5 of &H209 selects minute periods, and the low 3 bits of 741 hold the period
            ' code. For example "15 mins" gives code 3 with bit 5 set, while "3 hours" gives code
            ' 3 with bit 5 clear.
            Dim NewCSMPreset As Byte = C4_Memory(&H209) And &HDF
            Dim NewSMSPeriodTb As Byte = C4_Memory(741) And &HF8
            Dim ValidSyncTime As Boolean = False
            ' With no selection, or "Deviation Profile", the code stays 0, bit 5 is cleared and
            ' the sync option is hidden.
            If ConfidMsgIntervalComboBox.SelectedIndex >= 0 Then
                ValidSyncTime = True
                Select Case ConfidMsgIntervalComboBox.SelectedItem.ToString
                    Case "Deviation Profile"
                        ValidSyncTime = False
                    Case "5 mins"
                        NewSMSPeriodTb += 1
                        NewCSMPreset = NewCSMPreset Or (1 << 5)
                    Case "10 mins"
                        NewSMSPeriodTb += 2
                        NewCSMPreset = NewCSMPreset Or (1 << 5)
                    Case "15 mins"
                        NewSMSPeriodTb += 3
                        NewCSMPreset = NewCSMPreset Or (1 << 5)
                    Case "20 mins"
                        NewSMSPeriodTb += 4
                        NewCSMPreset = NewCSMPreset Or (1 << 5)
                    Case "30 mins"
                        NewSMSPeriodTb += 5
                        NewCSMPreset = NewCSMPreset Or (1 << 5)
                    Case "Hour"
                        NewSMSPeriodTb += 1
                    Case "2 hours"
                        NewSMSPeriodTb += 2
                    Case "3 hours"
                        NewSMSPeriodTb += 3
                    Case "4 hours"
                        NewSMSPeriodTb += 4
                    Case "6 hours"
                        NewSMSPeriodTb += 5
                    Case "8 hours"
                        NewSMSPeriodTb += 6
                    Case "12 hours"
                        NewSMSPeriodTb += 7
                End Select
            End If

            ' &H209 is written only when the unit has the 30-minute interval feature. The period
            ' code in 741 is written regardless.
            If CurrentFeatures_C4._30MinsCommsInterval And NewCSMPreset <> C4_Memory(&H209) Then
                C4_Memory(&H209) = NewCSMPreset
                C4_CQAddWrite(&H209, 1, 0, 1)
            End If

            If NewSMSPeriodTb <> C4_Memory(741) Then
                C4_Memory(741) = NewSMSPeriodTb
                C4_CQAddWrite(741, 1, 0, 1)
            End If
            ConfidMsgSyncLabel.Visible = ValidSyncTime
            ConfidMsgSyncComboBox.Visible = ValidSyncTime
        End If
    End Sub
    Private Sub ConfidMsgSyncComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfidMsgSyncComboBox.SelectedIndexChanged
        If ConfidMsgSyncComboBox.Enabled Then
            ' Bit 3 of 741 holds the sync choice. It is cleared first, so adding 8 acts as setting
            ' it. For example &H05 with index 1 gives &H0D.
            Dim NewSMSPeriodTb As Byte = (C4_Memory(741) And &HF7) + IIf(ConfidMsgSyncComboBox.SelectedIndex = 1, 8, 0)
            If NewSMSPeriodTb <> C4_Memory(741) Then
                C4_Memory(741) = NewSMSPeriodTb
                C4_CQAddWrite(741, 1, 0, 1)
            End If

        End If
    End Sub
    Private Sub SendConfigMsgCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendConfigMsgCheckBox.CheckedChanged
        If SendConfigMsgCheckBox.Enabled Then

            ' Xor is True only when the checkbox and the low nibble of 741 disagree, so reloading
            ' a matching state writes nothing.
            If SendConfigMsgCheckBox.Checked Xor (C4_Memory(741) And &HF) > 0 Then
                If SendConfigMsgCheckBox.Checked Then
                    ConfidMsgIntervalNUD.Enabled = True
                    ' The whole byte is replaced, so any sync bit and other bits become 0 along
                    ' with the new period of 1.
                    C4_Memory(741) = 1
                Else
                    ConfidMsgIntervalNUD.Enabled = False
                    ' The NUD is disabled before it is reset to 1, as with the other interval
                    ' controls here.
                    ConfidMsgIntervalNUD.Value = 1
                    C4_Memory(741) = 0
                End If
                C4_CQAddWrite(741, 1, 0, 1)
            End If
        End If
    End Sub
End Class
