' Drives the form's power tab, which shows and edits two groups of power alarms, one for the
' logger and one for the EM table, all held as bytes in Logger_N4_Protocol.N4_Tables.
' Load_N4_PowerTab runs once to map each alarm row's controls to a bit mask in their Tag. The
' comms-event handlers copy table bytes into the controls. The user-event handlers change the
' cached byte, then queue a write of just that byte. Handlers write back only when the control is
' Enabled, so the refresh code fills controls while they or their group box are disabled and
' enables them afterwards; that order keeps refreshes from echoing writes.
Option Explicit On
Option Infer Off
Imports System.Math
Imports Microsoft.VisualBasic.FileIO.FileSystem
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

    Private Sub N4_ScratchpadTextBox_TextChanged(ByVal sender As System.Windows.Forms.TextBox, ByVal e As System.EventArgs) Handles N4_ScratchpadTextBox.TextChanged
        ' Flags the notepad as changed only when table 0 is loaded, the box is enabled, and the
        ' text differs from the saved copy, so loading the saved text back into the box does not
        ' mark it dirty.
        If Logger_N4_Protocol.N4_Tables(0) IsNot Nothing AndAlso N4_ScratchpadTextBox.Enabled AndAlso N4_ScratchpadTextBox.Text <> Logger_N4_Protocol.N4_SavedScratchpad Then
            IndicateNotepadChanged()
        End If
        N4_UpdateScratchpadCharsUsedLabel()
    End Sub

    Private Sub N4_UpdateScratchpadCharsUsedLabel()
        ' Shows usage against the box limit, e.g. 12 typed characters with MaxLength 200 gives
        ' "12/200 characters".
        N4_ScratchpadCharsUsedLabel.Text = N4_ScratchpadTextBox.TextLength & "/" & N4_ScratchpadTextBox.MaxLength & " characters"
    End Sub

    Private Sub Load_N4_PowerTab()
        ' Index i in each array pairs with bit 1 << i. Logger rows use indices 0–3 and 7 (masks 1,
        ' 2, 4, 8, 128), and the Nothing slots leave bits 4–6 with no controls.
        N4_PowerTab_Logger_AlarmEnableCheckBoxes = {Logger_BatteryLow_AlarmEnableCheckBox, Logger_ExtPwrLow_AlarmEnableCheckBox, Logger_BatteryNALow_AlarmEnableCheckBox, Logger_ExtPwrNALow_AlarmEnableCheckBox, Nothing, Nothing, Nothing,
                                                            Logger_Watchdog_AlarmEnableCheckBox}
        N4_PowerTab_Logger_AlarmStatusPictureBoxes = {Logger_BatteryLow_AlarmStatusPictureBox, Logger_ExtPwrLow_AlarmStatusPictureBox, Logger_BatteryNALow_AlarmStatusPictureBox, Logger_ExtPwrNALow_AlarmStatusPictureBox, Nothing, Nothing, Nothing,
                                                            Logger_Watchdog_AlarmStatusPictureBox}
        N4_PowerTab_Logger_ClearButtons = {Logger_BatteryLow_ClearButton, Logger_ExtPwrLow_ClearButton, Logger_BatteryNALow_ClearButton, Logger_ExtPwrNALow_ClearButton, Nothing, Nothing, Nothing,
                                           Logger_Watchdog_ClearButton}
        N4_PowerTab_Logger_DialOnAlarmCheckBoxes = {Logger_BatteryLow_DialOnALarmCheckBox, Logger_ExtPwrLow_DialOnAlarmCheckBox, Logger_BatteryNALow_DialOnAlarmCheckBox, Logger_ExtPwrNALow_DialOnAlarmCheckBox, Nothing, Nothing, Nothing,
                                                    Logger_Watchdog_DialOnALarmCheckBox}
        ' EM rows use only indices 0–3 (masks 1, 2, 4, 8).
        N4_PowerTab_EM_AlarmEnableCheckBoxes = {EM_ExtPwrLow_AlarmEnableCheckBox, EM_PVBatteryLow_AlarmEnableCheckBox, EM_ExtPwrNALow_AlarmEnableCheckBox, EM_PVBatteryNALow_AlarmEnableCheckBox, Nothing, Nothing, Nothing, Nothing}
        N4_PowerTab_EM_AlarmStatusPictureBoxes = {EM_ExtPwrLow_AlarmStatusPictureBox, EM_PVBatteryLow_AlarmStatusPictureBox, EM_ExtPwrNALow_AlarmStatusPictureBox, EM_PVBatteryNALow_AlarmStatusPictureBox, Nothing, Nothing, Nothing, Nothing}
        N4_PowerTab_EM_ClearButtons = {EM_ExtPwrLow_ClearButton, EM_PVBatteryLow_ClearButton, EM_ExtPwrNALow_ClearButton, EM_PVBatteryNALow_ClearButton, Nothing, Nothing, Nothing, Nothing}
        N4_PowerTab_EM_DialOnAlarmCheckBoxes = {EM_ExtPwrLow_DialOnAlarmCheckBox, EM_PVBatteryLow_DialOnAlarmCheckBox, EM_ExtPwrNALow_DialOnAlarmCheckBox, EM_PVBatteryNALow_DialOnAlarmCheckBox, Nothing, Nothing, Nothing,
                                                Nothing}
        ' The loop checks only the enable checkbox for Nothing, so the clear button and dial
        ' checkbox at the same index must be non-Nothing too.
        For i As Integer = 0 To 7
            Dim bit As Byte = 1 << i
            If N4_PowerTab_Logger_AlarmEnableCheckBoxes(i) IsNot Nothing Then
                N4_PowerTab_Logger_AlarmEnableCheckBoxes(i).Tag = bit
                N4_PowerTab_Logger_ClearButtons(i).Tag = bit
                N4_PowerTab_Logger_DialOnAlarmCheckBoxes(i).Tag = bit
            End If
            If N4_PowerTab_EM_AlarmEnableCheckBoxes(i) IsNot Nothing Then
                N4_PowerTab_EM_AlarmEnableCheckBoxes(i).Tag = bit
                N4_PowerTab_EM_ClearButtons(i).Tag = bit
                N4_PowerTab_EM_DialOnAlarmCheckBoxes(i).Tag = bit
            End If
        Next
    End Sub

    Friend Sub Clear_N4_PowerTab()
        ' The group box is disabled before values are reset, so the child controls report Enabled
        ' = False and their change handlers queue no writes.
        N4_PowerTab_LoggerGroupBox.Enabled = False
        Logger_ExtPwr_LiveLabel.Text = ""
        Logger_ExtPwr_ThresholdNUD.Enabled = False
        Logger_ExtPwr_ThresholdNUD.Value = 0
        Logger_Battery_LiveLabel.Text = ""
        Logger_Battery_ThresholdNUD.Enabled = False
        Logger_Battery_ThresholdNUD.Value = 0
        For i As Integer = 0 To 7
            If N4_PowerTab_Logger_AlarmEnableCheckBoxes(i) IsNot Nothing Then
                N4_PowerTab_Logger_AlarmEnableCheckBoxes(i).Checked = False
                SetIndicator(N4_PowerTab_Logger_AlarmStatusPictureBoxes(i), IndicatorMode.Blank)
                N4_PowerTab_Logger_DialOnAlarmCheckBoxes(i).Checked = False
            End If
        Next
        ' Disabling the EM group first also stops the EM threshold ValueChanged writes that the
        ' zeroing below would otherwise trigger.
        N4_PowerTab_CellModGroupBox.Enabled = False
        EM_HLC_LiveLabel.Text = ""
        EM_ExtPwr_LiveLabel.Text = ""
        EM_ExtPwr_ThresholdNUD.Value = 0
        EM_PVBattery_LiveLabel.Text = ""
        EM_PVBattery_ThresholdNUD.Value = 0
        For i As Integer = 0 To 7
            If N4_PowerTab_EM_AlarmEnableCheckBoxes(i) IsNot Nothing Then
                N4_PowerTab_EM_AlarmEnableCheckBoxes(i).Checked = False
                SetIndicator(N4_PowerTab_EM_AlarmStatusPictureBoxes(i), IndicatorMode.Blank)
                N4_PowerTab_EM_DialOnAlarmCheckBoxes(i).Checked = False
            End If
        Next
        N4_ValvePowerCheckBox.Enabled = False
        N4_ValvePowerCheckBox.Checked = False
    End Sub

    Private Sub ReadParametersFor_N4_PowerTab()
        ' Reads bytes 130 and 131 of table 64 (battery and external-power thresholds) only when
        ' table 0 is loaded.
        If Logger_N4_Protocol.N4_Tables(0) IsNot Nothing Then Logger_N4_Protocol.N4_CQAddRead(64, 130, 2, EventHandlerTypes.CommsEvent.None, 1)
        Dim d() As Byte = Nothing
        ' This data-less command is queued after the read, so its N4_PowerTabAll event comes once
        ' that read has run. If table 0 was missing it still fires, and the handler returns early
        ' when table 64 is Nothing.
        CommsQueue_AddCommand(d, EventHandlerTypes.CommsEvent.N4_PowerTabAll, 1)
    End Sub

    Private Sub N4_PowerTab_N4_PowerTabAll()
        Dim t() As Byte = Logger_N4_Protocol.N4_Tables(64)
        If t Is Nothing Then Exit Sub
        ' Values are set before Enabled = True, so the ValueChanged handlers skip writing the
        ' bytes just read back to the device.
        Logger_ExtPwr_ThresholdNUD.Value = t(131)
        Logger_ExtPwr_ThresholdNUD.Enabled = True
        Logger_Battery_ThresholdNUD.Value = t(130)
        Logger_Battery_ThresholdNUD.Enabled = True
    End Sub

    Friend Sub N4_PowerTab_KeepAwake()
        If Logger_N4_Protocol.N4_Tables(0) IsNot Nothing Then
            ' Polls the live byte 40 of table 64 and the logger alarm status byte 19 of table 0.
            ' Each read raises its own event to refresh the labels or indicators.
            Logger_N4_Protocol.N4_CQAddRead(64, 40, 1, EventHandlerTypes.CommsEvent.N4_LoggerPowerLive, 1)
            Logger_N4_Protocol.N4_CQAddRead(0, 19, 1, EventHandlerTypes.CommsEvent.N4_LoggerPowerStatus, 1)
        End If
        If Logger_N4_Protocol.N4_Tables(15) IsNot Nothing Then
            ' Reads 8 bytes starting at 12 (bytes 12–19) of table 15: the three EM voltages and
            ' the status byte used by N4_PowerTab_N4_EMPowerStatus.
            Logger_N4_Protocol.N4_CQAddRead(15, 12, 8, EventHandlerTypes.CommsEvent.N4_EMPowerStatus, 1)
        End If
    End Sub

    Private Sub N4_PowerTab_N4_MRT()
        ' Assumes table 0 is loaded. Byte 20 holds the alarm enable bits and byte 21 the
        ' dial-on-alarm bits, using the same masks as the control Tags.
        Dim t() As Byte = Logger_N4_Protocol.N4_Tables(0)
        For i As Integer = 0 To 7
            If N4_PowerTab_Logger_AlarmEnableCheckBoxes(i) IsNot Nothing Then
                Dim bit As Byte = CByte(1 << i)
                N4_PowerTab_Logger_AlarmEnableCheckBoxes(i).Checked = CBool(t(20) And bit)
                N4_PowerTab_Logger_DialOnAlarmCheckBoxes(i).Checked = CBool(t(21) And bit)
            End If
        Next
        ' Indicators are refreshed here because their green state depends on the enable byte just
        ' applied.
        N4_PowerTab_N4_LoggerPowerStatus()
        ' Enabled last, so the checkbox updates above happen while the controls report disabled
        ' and queue no writes.
        N4_PowerTab_LoggerGroupBox.Enabled = True
    End Sub

    Private Sub N4_PowerTab_N4_EM()
        Dim t() As Byte = Logger_N4_Protocol.N4_Tables(15)
        For i As Integer = 0 To 7
            If N4_PowerTab_EM_AlarmEnableCheckBoxes(i) IsNot Nothing Then
                Dim bit As Byte = CByte(1 << i)
                N4_PowerTab_EM_AlarmEnableCheckBoxes(i).Checked = CBool(t(20) And bit)
                N4_PowerTab_EM_DialOnAlarmCheckBoxes(i).Checked = CBool(t(21) And bit)
            End If
        Next
        N4_PowerTab_N4_EMPowerStatus()
        ' The EM external-power threshold is stored in 0.02 V steps, e.g. byte 150 gives 3.00.
        EM_ExtPwr_ThresholdNUD.Value = CDec(t(16) * 0.02)
        ' The PV battery threshold is a big-endian 16-bit count of 0.01 V, e.g. bytes 4 and 226
        ' give 4*256+226 = 1250, which is 12.50.
        EM_PVBattery_ThresholdNUD.Value = CDec((CInt(t(17)) * 256 + t(18)) * 0.01)
        ' Valve power is bit 3 (value 8) of byte 66. The checkbox can be changed only when byte 4
        ' is nonzero.
        N4_ValvePowerCheckBox.Checked = CBool(t(66) And 8)
        N4_ValvePowerCheckBox.Enabled = CBool(t(4))
        ' Enabled after all values are filled in, so the EM threshold handlers and alarm handlers
        ' stay quiet during this refresh.
        N4_PowerTab_CellModGroupBox.Enabled = True
    End Sub

    Private Sub N4_PowerTab_N4_LoggerPowerStatus()
        Dim t() As Byte = Logger_N4_Protocol.N4_Tables(0)
        For i As Integer = 0 To 7
            If N4_PowerTab_Logger_AlarmEnableCheckBoxes(i) IsNot Nothing Then
                Dim bit As Byte = CByte(1 << i)
                ' Indicator priority: a set bit in status byte 19 shows Red, otherwise a set
                ' enable bit in byte 20 shows Green, otherwise the indicator is Blank.
                SetIndicator(N4_PowerTab_Logger_AlarmStatusPictureBoxes(i),
                             CType(IIf(CBool(t(19) And bit), IndicatorMode.Red, IIf(CBool(t(20) And bit), IndicatorMode.Green, IndicatorMode.Blank)), IndicatorMode))
            End If
        Next
    End Sub

    Private Sub N4_PowerTab_N4_LoggerPowerLive()
        ' The raw byte is converted to its decimal text, and the same value is shown on both
        ' logger live labels.
        Dim s As String = Logger_N4_Protocol.N4_Tables(64)(40)
        Logger_ExtPwr_LiveLabel.Text = s
        Logger_Battery_LiveLabel.Text = s
    End Sub

    Private Sub N4_PowerTab_N4_EMPowerStatus()
        Dim t() As Byte = Logger_N4_Protocol.N4_Tables(15)
        ' HLC and external power are single bytes in 0.02 V steps, e.g. 200 shows "4.00 V". PV
        ' battery is the big-endian pair at 14–15 in 0.01 V.
        EM_HLC_LiveLabel.Text = FormatNumber(t(12) * 0.02, 2) & " V"
        EM_ExtPwr_LiveLabel.Text = FormatNumber(t(13) * 0.02, 2) & " V"
        EM_PVBattery_LiveLabel.Text = FormatNumber((CInt(t(14)) * 256 + t(15)) * 0.01, 2) & " V"
        For i As Integer = 0 To 7
            ' Byte 20 comes from the cached table, because the keep-awake read only refreshes
            ' bytes 12–19.
            If N4_PowerTab_EM_AlarmStatusPictureBoxes(i) IsNot Nothing Then
                Dim bit As Byte = CByte(1 << i)
                SetIndicator(N4_PowerTab_EM_AlarmStatusPictureBoxes(i),
                             CType(IIf(CBool(t(19) And bit), IndicatorMode.Red, IIf(CBool(t(20) And bit), IndicatorMode.Green, IndicatorMode.Blank)), IndicatorMode))
            End If
        Next
    End Sub

    Private Sub Logger_ExtPwr_ThresholdNUD_ValueChanged(ByVal sender As System.Windows.Forms.NumericUpDown, ByVal e As System.EventArgs) _
    Handles Logger_ExtPwr_ThresholdNUD.ValueChanged
        If Logger_ExtPwr_ThresholdNUD.Enabled Then
            ' The NUD value goes into the cached table first, and then only byte 131 is queued for
            ' writing.
            Logger_N4_Protocol.N4_Tables(64)(131) = CType(Logger_ExtPwr_ThresholdNUD.Value, Byte)
            Logger_N4_Protocol.N4_CQAddWrite(64, 131, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub Logger_Battery_ThresholdNUD_ValueChanged(ByVal sender As System.Windows.Forms.NumericUpDown, ByVal e As System.EventArgs) _
    Handles Logger_Battery_ThresholdNUD.ValueChanged
        If Logger_Battery_ThresholdNUD.Enabled Then
            ' Same pattern as the external-power threshold, but for byte 130.
            Logger_N4_Protocol.N4_Tables(64)(130) = CType(Logger_Battery_ThresholdNUD.Value, Byte)
            Logger_N4_Protocol.N4_CQAddWrite(64, 130, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub N4_PowerTab_Logger_AlarmEnableCheckBox_CheckedChanged(ByVal sender As System.Windows.Forms.CheckBox, ByVal e As System.EventArgs) _
    Handles Logger_BatteryLow_AlarmEnableCheckBox.CheckedChanged, Logger_ExtPwrLow_AlarmEnableCheckBox.CheckedChanged, Logger_BatteryNALow_AlarmEnableCheckBox.CheckedChanged, Logger_ExtPwrNALow_AlarmEnableCheckBox.CheckedChanged, Logger_Watchdog_AlarmEnableCheckBox.CheckedChanged
        If sender.Enabled Then
            ' The Tag set in Load_N4_PowerTab gives this row's single bit mask.
            Dim bit As Byte = sender.Tag
            Dim t() As Byte = Logger_N4_Protocol.N4_Tables(0)
            ' Clears this row's bit and sets it again only if checked, leaving the other rows'
            ' bits in byte 20 unchanged.
            t(20) = (t(20) And Not bit) Or IIf(sender.Checked, bit, 0)
            ' After the write, the N4_LoggerPowerStatus event recolours the indicators, since
            ' Green depends on this enable bit.
            Logger_N4_Protocol.N4_CQAddWrite(0, 20, 1, EventHandlerTypes.CommsEvent.N4_LoggerPowerStatus, 1)
        End If
    End Sub

    Private Sub N4_PowerTab_Logger_ClearButton_Click(ByVal sender As System.Windows.Forms.Button, ByVal e As System.EventArgs) _
    Handles Logger_BatteryLow_ClearButton.Click, Logger_ExtPwrLow_ClearButton.Click, Logger_BatteryNALow_ClearButton.Click, Logger_ExtPwrNALow_ClearButton.Click, Logger_Watchdog_ClearButton.Click
        If sender.Enabled Then
            Dim bit As Byte = sender.Tag
            Dim t() As Byte = Logger_N4_Protocol.N4_Tables(0)
            ' The shared DiscardReadInFlight flag is set before the status bit is cleared and the
            ' write is queued.
            DiscardReadInFlight = True
            ' Clears only this row's latched alarm bit. Bits set in byte 19 turn the indicator
            ' Red, so clearing one lets it fall back to Green or Blank.
            t(19) = t(19) And Not bit
            Logger_N4_Protocol.N4_CQAddWrite(0, 19, 1, EventHandlerTypes.CommsEvent.N4_LoggerPowerStatus, 3)
        End If
    End Sub

    Private Sub N4_PowerTab_Logger_DialOnAlarmCheckBox_CheckedChanged(ByVal sender As System.Windows.Forms.CheckBox, ByVal e As System.EventArgs) _
    Handles Logger_BatteryLow_DialOnALarmCheckBox.CheckedChanged, Logger_ExtPwrLow_DialOnAlarmCheckBox.CheckedChanged, Logger_BatteryNALow_DialOnAlarmCheckBox.CheckedChanged, Logger_ExtPwrNALow_DialOnAlarmCheckBox.CheckedChanged, Logger_Watchdog_DialOnALarmCheckBox.CheckedChanged
        If sender.Enabled Then
            Dim bit As Byte = sender.Tag
            Dim t() As Byte = Logger_N4_Protocol.N4_Tables(0)
            ' Same bit update as the enable byte, applied to the dial-on-alarm byte 21. No refresh
            ' event is needed because no indicator reads this byte.
            t(21) = (t(21) And Not bit) Or IIf(sender.Checked, bit, 0)
            Logger_N4_Protocol.N4_CQAddWrite(0, 21, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub EM_ExtPwr_ThresholdNUD_ValueChanged(sender As Object, e As EventArgs) Handles EM_ExtPwr_ThresholdNUD.ValueChanged
        If EM_ExtPwr_ThresholdNUD.Enabled Then
            ' Converts volts back to 0.02 V steps, e.g. 3.00 * 50 = 150.
            Logger_N4_Protocol.N4_Tables(15)(16) = CByte(EM_ExtPwr_ThresholdNUD.Value * 50)
            Logger_N4_Protocol.N4_CQAddWrite(15, 16, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub EM_PVBattery_ThresholdNUD_ValueChanged(sender As Object, e As EventArgs) Handles EM_PVBattery_ThresholdNUD.ValueChanged
        If EM_PVBattery_ThresholdNUD.Enabled Then
            ' Converts to a 0.01 V count and splits it high byte first, e.g. 12.50 gives 1250,
            ' stored as 4 (1250 >> 8) and 226 (1250 And 255). The 2-byte write covers bytes 17 and
            ' 18.
            Dim i As UShort = CType(EM_PVBattery_ThresholdNUD.Value * 100, UShort)
            Logger_N4_Protocol.N4_Tables(15)(17) = CType(i >> 8, Byte)
            Logger_N4_Protocol.N4_Tables(15)(18) = CByte(i And 255)
            Logger_N4_Protocol.N4_CQAddWrite(15, 17, 2, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub N4_PowerTab_EM_AlarmEnableCheckBox_CheckedChanged(ByVal sender As System.Windows.Forms.CheckBox, ByVal e As System.EventArgs) _
    Handles EM_ExtPwrLow_AlarmEnableCheckBox.CheckedChanged, EM_PVBatteryLow_AlarmEnableCheckBox.CheckedChanged, EM_ExtPwrNALow_AlarmEnableCheckBox.CheckedChanged, EM_PVBatteryNALow_AlarmEnableCheckBox.CheckedChanged
        If sender.Enabled Then
            Dim bit As Byte = sender.Tag
            Dim t() As Byte = Logger_N4_Protocol.N4_Tables(15)
            ' Updates this row's bit in the EM enable byte 20. The N4_EMPowerStatus event then
            ' recolours the EM indicators.
            t(20) = (t(20) And Not bit) Or IIf(sender.Checked, bit, 0)
            Logger_N4_Protocol.N4_CQAddWrite(15, 20, 1, EventHandlerTypes.CommsEvent.N4_EMPowerStatus, 1)
        End If

    End Sub

    Private Sub N4_PowerTab_EM_ClearButton_Click(ByVal sender As System.Windows.Forms.Button, ByVal e As System.EventArgs) _
    Handles EM_ExtPwrLow_ClearButton.Click, EM_PVBatteryLow_ClearButton.Click, EM_ExtPwrNALow_ClearButton.Click, EM_PVBatteryNALow_ClearButton.Click
        If sender.Enabled Then
            Dim bit As Byte = sender.Tag
            Dim t() As Byte = Logger_N4_Protocol.N4_Tables(15)
            ' Same clear sequence as the logger rows, but on status byte 19 of table 15.
            DiscardReadInFlight = True
            t(19) = t(19) And Not bit
            Logger_N4_Protocol.N4_CQAddWrite(15, 19, 1, EventHandlerTypes.CommsEvent.N4_EMPowerStatus, 3)
        End If
    End Sub

    Private Sub N4_PowerTab_EM_DialOnAlarmCheckBox_CheckedChanged(ByVal sender As System.Windows.Forms.CheckBox, ByVal e As System.EventArgs) _
    Handles EM_ExtPwrLow_DialOnAlarmCheckBox.CheckedChanged, EM_PVBatteryLow_DialOnAlarmCheckBox.CheckedChanged, EM_ExtPwrNALow_DialOnAlarmCheckBox.CheckedChanged, EM_PVBatteryNALow_DialOnAlarmCheckBox.CheckedChanged
        If sender.Enabled Then
            Dim bit As Byte = sender.Tag
            Dim t() As Byte = Logger_N4_Protocol.N4_Tables(15)
            ' Sets or clears this row's bit in the EM dial-on-alarm byte 21 and converts the
            ' result back to Byte.
            t(21) = CType((t(21) And Not bit) Or IIf(sender.Checked, bit, 0), Byte)
            Logger_N4_Protocol.N4_CQAddWrite(15, 21, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub N4_ValvePowerCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles N4_ValvePowerCheckBox.CheckedChanged
        If N4_ValvePowerCheckBox.Enabled Then
            Dim t As Byte() = Logger_N4_Protocol.N4_Tables(15)
            ' &HF7 clears only bit 3, and value 8 sets it again when checked, so the other bits of
            ' byte 66 are kept.
            t(66) = CType((t(66) And &HF7) Or IIf(N4_ValvePowerCheckBox.Checked, CByte(8), 0), Byte)
            Logger_N4_Protocol.N4_CQAddWrite(15, 66, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub N4_PowerTab_LoggerGroupBox_Paint(sender As Object, e As PaintEventArgs) Handles N4_PowerTab_LoggerGroupBox.Paint
        ' Static, so these two integer arrays are created once rather than on every paint. With
        ' the origin (53, 19) they are passed to DrawTable to draw the logger table.
        Static cl() As Integer = {104, 60, 71, 76, 56, 56, 56}
        Static cr() As Integer = {34, 50, 50, 26}
        DrawTable(e.Graphics, New Point(53, 19), cl, cr)
    End Sub

    Private Sub N4_PowerTab_CellModGroupBox_Paint(sender As Object, e As PaintEventArgs) Handles N4_PowerTab_CellModGroupBox.Paint
        Static cl() As Integer = {104, 60, 71, 76, 56, 56, 56}
        ' Same seven-entry array as the logger group, but the four-entry array has 26 moved to
        ' second place.
        Static cr() As Integer = {34, 26, 50, 50}
        DrawTable(e.Graphics, New Point(53, 19), cl, cr)
    End Sub

End Class
