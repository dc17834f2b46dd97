' Drives the N4 digital alarms, display and general tabs by editing local byte copies of device
' tables in N4_Tables and queueing writes or reads of only the changed ranges through
' N4_CQAddWrite, N4_CQAddRead and CommsQueue_AddCommand, some tagged with a CommsEvent. Table 0
' supplies the logger's unit ID, user count, logging flag at &H16 and a seven-byte clock at 59–65.
' Table 15 supplies the EM serial number, user ID and clock at 48–54. Clock reads are kept as
' offsets from GetClock, so a once-a-second tick can advance the shown clocks without re-reading.
' Handlers write only while their control is Enabled, so code that disables a container before
' setting values avoids echo writes.
Imports System.Text
Imports System.Media
Imports System.Management
Imports DrameNex.GoogleMaps

Partial Friend Class Form1 : Inherits System.Windows.Forms.Form : Implements IMessageFilter

#Region " N4 Digital Alarms Tab "

    ''' <summary>
    ''' Each channel's button carries its bit in Tag, and the click clears only that bit of byte 19.
    ''' For example, with Tag 4 and byte 19 at &amp;H0F, the byte becomes &amp;H0B and only that one
    ''' byte is queued.
    ''' </summary>
    Private Sub N4_DigitalAlarms_ClearButton_Click(ByVal sender As Button, ByVal e As System.EventArgs) Handles Ch1_ClearButton.Click, Ch2_ClearButton.Click, Ch3_ClearButton.Click, Ch4_ClearButton.Click, Ch5_ClearButton.Click, Ch6_ClearButton.Click, Ch7_ClearButton.Click, Ch8_ClearButton.Click
        If sender.Enabled Then
            ' Tag must convert to a Byte, so each wired control needs a single-bit value from 1 to
            ' 128 in its Tag.
            Dim mask As Byte = CType(sender.Tag, Byte)
            Dim Table As Byte() = N4_Tables(DigitalAlarmsTableNumber)
            ' Every table edit in this region raises DiscardReadInFlight before changing the local
            ' bytes.
            DiscardReadInFlight = True
            Table(19) = Table(19) And Not mask
            N4_CQAddWrite(DigitalAlarmsTableNumber, 19, 1, CommsEvent.N4_DigAlmTabUpdate, 3)
        End If
    End Sub
    Private Sub N4_DigitalAlarms_DialOnAlarmCheckBox_CheckedChanged(ByVal sender As CheckBox, ByVal e As System.EventArgs) Handles Ch1_DialOnAlarmCheckBox.CheckedChanged, Ch2_DialOnAlarmCheckBox.CheckedChanged, Ch3_DialOnAlarmCheckBox.CheckedChanged, Ch4_DialOnAlarmCheckBox.CheckedChanged, Ch5_DialOnAlarmCheckBox.CheckedChanged, Ch6_DialOnAlarmCheckBox.CheckedChanged, Ch7_DialOnAlarmCheckBox.CheckedChanged, Ch8_DialOnAlarmCheckBox.CheckedChanged
        If sender.Enabled Then
            Dim mask As Byte = CType(sender.Tag, Byte)
            Dim Table As Byte() = N4_Tables(DigitalAlarmsTableNumber)
            DiscardReadInFlight = True
            ' This is a read-modify-write of one bit. With byte 21 at &H05, checking mask &H02
            ' gives &H07, and unchecking mask &H04 gives &H01.
            Table(21) = (Table(21) And Not mask) Or IIf(sender.Checked, mask, 0)
            N4_CQAddWrite(DigitalAlarmsTableNumber, 21, 1, CommsEvent.None, 3)
        End If
    End Sub
    Private Sub N4_Digital_Alarms_DialOnClearCheckBox_CheckedChanged(ByVal sender As CheckBox, ByVal e As System.EventArgs) Handles Ch1_DialOnClearCheckBox.CheckedChanged, Ch2_DialOnClearCheckBox.CheckedChanged, Ch3_DialOnClearCheckBox.CheckedChanged, Ch4_DialOnClearCheckBox.CheckedChanged, Ch5_DialOnClearCheckBox.CheckedChanged, Ch6_DialOnClearCheckBox.CheckedChanged, Ch7_DialOnClearCheckBox.CheckedChanged, Ch8_DialOnClearCheckBox.CheckedChanged
        If sender.Enabled Then
            Dim mask As Byte = CType(sender.Tag, Byte)
            Dim Table As Byte() = N4_Tables(DigitalAlarmsTableNumber)
            DiscardReadInFlight = True
            Table(22) = (Table(22) And Not mask) Or IIf(sender.Checked, mask, 0)
            N4_CQAddWrite(DigitalAlarmsTableNumber, 22, 1, CommsEvent.None, 3)
        End If
    End Sub
    Private Sub ScanTimeNUD_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles N4_ScanTimeNUD.ValueChanged
        If N4_ScanTimeNUD.Enabled Then
            ' CByte overflows above 255, so the control's range must stay within a byte.
            N4_Tables(DigitalAlarmsTableNumber)(17) = CByte(N4_ScanTimeNUD.Value)
            N4_CQAddWrite(DigitalAlarmsTableNumber, 17, 1, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub TestDigitalAlarmsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestDigitalAlarmsButton.Click
        Dim table As Byte() = N4_Tables(DigitalAlarmsTableNumber)
        Dim message As String = "Prepare to test Digital Alarms:" & vbCrLf & vbCrLf
        ' Any enables byte below DigitalAlarmsAllEnables counts as not fully enabled.
        If table(20) < DigitalAlarmsAllEnables Then
            message &= "  ● Enable all channels" & vbCrLf
        End If
        ' The saved values are taken even if the user answers No, but not while a test is already
        ' running. Stop only uses them after a confirmed start has enabled its button.
        If Not StopTestDigitalAlarmsButton.Enabled Then DigitalAlarmsSaveEnables = table(20)
        If N4_ScanTimeNUD.Value > 1 Then
            message &= "  ● Set Scan Time to 1 sec" & vbCrLf
        End If
        If Not StopTestDigitalAlarmsButton.Enabled Then DigitalAlarmsSaveScanTime = CType(N4_ScanTimeNUD.Value, Byte)
        If N4_DataPresent Then
            message &= "  ● Clear data" & vbCrLf
        End If
        message &= "  ● Start logging"
        ' vbDefaultButton2 makes No the default, so pressing Enter does not start a test.
        If MsgBox(message, vbExclamation Or vbYesNo Or vbDefaultButton2) = vbYes Then
            If table(20) < DigitalAlarmsAllEnables Then
                ' Disabling the panel makes its child checkboxes report Enabled = False, so
                ' handlers that test Enabled skip their writes. The enables byte is then written
                ' once, below.
                N4_DigitalAlarmsTab_Panel.Enabled = False
                For channel As Integer = 0 To 7
                    Me.N4_DigitalAlarmsTab_AlarmEnableCheckBoxes(channel).Checked = (DigitalAlarmsAllEnables And (1 << channel)) > 0
                Next
                N4_DigitalAlarmsTab_Panel.Enabled = True
                DiscardReadInFlight = True
                table(20) = DigitalAlarmsAllEnables
                N4_CQAddWrite(DigitalAlarmsTableNumber, 20, 1, CommsEvent.N4_DigAlmTabUpdate, 3)
            End If
            ' Setting the control raises ScanTimeNUD_ValueChanged, which queues the byte-17 write,
            ' but only if the value actually changes.
            N4_ScanTimeNUD.Value = 1
            If N4_DataPresent Then N4_Cleardata()
            N4_StartLogging()
            ' Once this button is enabled, further Test clicks keep the saved enables and scan
            ' time instead of overwriting them with the test settings.
            StopTestDigitalAlarmsButton.Enabled = True
        End If
    End Sub
    Private Sub StopTestDigitalAlarmsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopTestDigitalAlarmsButton.Click
        Dim table As Byte() = N4_Tables(DigitalAlarmsTableNumber)
        Dim message As String = "Stop testing Digital Alarms:" & vbCrLf & vbCrLf
        If DigitalAlarmsSaveEnables < DigitalAlarmsAllEnables Then
            message &= "  ● Restore enables" & vbCrLf
        End If
        ' This compares the saved Byte with the control's Decimal value, so the restore line
        ' appears only when they differ.
        If DigitalAlarmsSaveScanTime <> N4_ScanTimeNUD.Value Then
            message &= "  ● Restore Scan Time to " & DigitalAlarmsSaveScanTime & " secs" & vbCrLf
        End If
        message &= "  ● Stop logging" & vbCrLf
        message &= "  ● Clear data" & vbCrLf
        If MsgBox(message, vbExclamation Or vbYesNo) = vbYes Then
            ' The button is disabled first, so the next Test click captures fresh values to
            ' restore.
            StopTestDigitalAlarmsButton.Enabled = False
            If DigitalAlarmsSaveEnables < DigitalAlarmsAllEnables Then
                N4_DigitalAlarmsTab_Panel.Enabled = False
                For channel As Integer = 0 To 7
                    Me.N4_DigitalAlarmsTab_AlarmEnableCheckBoxes(channel).Checked = (DigitalAlarmsSaveEnables And (1 << channel)) > 0
                Next
                N4_DigitalAlarmsTab_Panel.Enabled = True
                DiscardReadInFlight = True
                table(20) = DigitalAlarmsSaveEnables
                N4_CQAddWrite(DigitalAlarmsTableNumber, 20, 1, CommsEvent.N4_DigAlmTabUpdate, 3)
            End If
            ' The scan time reaches the device through the ValueChanged handler, as in the test
            ' start.
            N4_ScanTimeNUD.Value = DigitalAlarmsSaveScanTime
            ' Stop is queued before clear, and clear runs on every confirmed stop, so data logged
            ' during the test is discarded.
            N4_StopLogging()
            N4_Cleardata()
        End If
    End Sub
    Private Sub N4_DigitalAlarmsTabPanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles N4_DigitalAlarmsTab_Panel.Paint
        ' Static locals are built once per form instance, not on every paint. The nine widths add
        ' up to 568 and the nine heights to 242.
        Static ColWidths As Integer() = New Integer() {34, 56, 56, 56, 56, 56, 56, 99, 99}
        Static RowHeights As Integer() = New Integer() {34, 26, 26, 26, 26, 26, 26, 26, 26}
        DrawTable(e.Graphics, New Point(0, 0), ColWidths, RowHeights)
    End Sub

#End Region

#Region " N4 Display Tab "

    Private Sub Clear_N4_DisplayTab()

    End Sub
    Private Sub ReadParametersFor_N4_DisplayTab()
        ' The display table's length is stored big-endian in bytes 1 and 2, and its payload starts
        ' at offset 4.
        Dim TableNumber As Byte = CByte(N4_FindTableFromStrategy(N4_Strategy.Display))
        Dim Table As Byte() = N4_Tables(TableNumber)
        Dim len As UInt16 = CType(Table(1) * &H100 + Table(2), UInt16)
        ' A length below 4 makes len - 4 negative, and the UInt16 conversion then throws. For
        ' example, a length of &H0120 (288) reads 284 bytes from offset 4.
        N4_ReadTableInBlocks(TableNumber, 4, CType(len - 4, UInt16), CommsEvent.None)
        ' This empty command carries N4_DisplayTabAll and is queued behind the block reads.
        CommsQueue_AddCommand(Nothing, CommsEvent.N4_DisplayTabAll, 1)
    End Sub
    Private Sub N4_DisplayTab_N4_DisplayTabAll()

    End Sub

#End Region

#Region " N4 General Tab "

    ''' <summary>
    ''' Blanks and hides every general-tab field, leaving the group boxes disabled until table data
    ''' fills them.
    ''' </summary>
    Private Sub Clear_N4_GeneralTab()
        N4_GeneralTab_LoggerGroupBox.Enabled = False
        N4_LoggerVersionLabel.Text = ""
        N4_LoggerVersionPictureBox.Visible = False
        N4_LoggerUnitID_NUD.Visible = False
        N4_MemSizeLabel.Text = ""
        N4_LoggerUserCountNUD.Visible = False
        N4_GeneralTab_CellModGroupBox.Enabled = False
        N4_EMVersionLabel.Text = ""
        N4_EMSerialNumberTextBox.Text = ""
        N4_EMUserIDNUD.Visible = False
        N4_EMUserIDWarningPictureBox.Visible = False
        N4_StartStopButton.Visible = False
        N4_ClearDataButton.Visible = False
        N4_StatusLabel.Text = ""
        N4_PCClockLabel.Text = ""
        N4_LoggerClockLabel.Text = ""
        N4_EMClockLabel.Text = ""
        N4_SetCellularModuleClockPictureBox.Visible = False
        N4_SetLoggerClockPictureBox.Visible = False
        N4_GeneralTab_ScratchpadGroupBox.Enabled = False
        N4_ScratchpadTextBox.Visible = False
        N4_ScratchpadTextBox.Text = ""
        N4_ScratchpadCharsUsedLabel.Text = ""
    End Sub

    Private Sub N4_GeneralTab_N4_MRT()
        Const LoggerUserID_Column As Integer = 66
        With CType(N4_Tables(0), IList(Of Byte))
            ' The version is stored in hundredths, so 215 shows as "2.15".
            N4_LoggerVersionLabel.Text = CurrentFeatures_N4.Logger_Name & " " & FormatNumber(CurrentFeatures_N4.Logger_Version / 100, 2)
            N4_LoggerVersionPictureBox.Visible = CurrentFeatures_N4.Logger_MkIII_OrLater
            ' The unit ID is big-endian in bytes 4 and 5 and is clamped to the control's range
            ' before display.
            Dim UnitID As UInt16 = (.Item(4) * &H100US) + .Item(5)
            Dim adjustedUnitID As UInt16 = UnitID
            If adjustedUnitID > N4_LoggerUnitID_NUD.Maximum Then
                adjustedUnitID = CType(N4_LoggerUnitID_NUD.Maximum, UInt16)
            ElseIf adjustedUnitID < N4_LoggerUnitID_NUD.Minimum Then
                adjustedUnitID = CType(N4_LoggerUnitID_NUD.Minimum, UInt16)
            End If
            N4_LoggerUnitID_NUD.Value = adjustedUnitID
            N4_LoggerUnitID_NUD.Visible = True
            ' A clamped ID is written back to the device. For example, 65535 with a maximum of
            ' 9999 stores &H27 and &H0F (39 × 256 + 15).
            If adjustedUnitID <> UnitID Then
                .Item(4) = CByte(adjustedUnitID \ &H100)
                .Item(5) = CByte(adjustedUnitID Mod &H100)
                N4_CQAddWrite(0, 4, 2, CommsEvent.None, 1)
            End If
            N4_MemSizeLabel.Text = CurrentFeatures_N4.MemorySize & " Kbytes"
            N4_LoggerUserCountNUD.Value = .Item(LoggerUserID_Column) * &H100 + .Item(LoggerUserID_Column + 1)
            N4_LoggerUserCountNUD.Visible = True
            ' The group box is enabled only after both controls are loaded, and their ValueChanged
            ' handlers write only when Enabled.
            N4_GeneralTab_LoggerGroupBox.Enabled = True
            N4_UpdateStatus()
            N4_StartStopButton.Visible = True
            N4_ClearDataButton.Visible = True

            ' &H47 is the packet length passed for the full-table read, which sizes the
            ' transfer-delay correction.
            N4_ParseLoggerClock(&H47US)
            N4_UpdateSetClockButtonAndArrows()
            ' This one-shot flag is cleared before the clock is set, so a later table refresh does
            ' not set the clock again.
            If N4_SetClockAfterReset Then
                N4_SetClockAfterReset = False
                N4_SetClockButton.Enabled = False
                N4_SetLoggerClock(GetClock)
                CommsQueue_AddCommand(Nothing, CommsEvent.N4_MRT_Status, 1)
            End If
        End With
    End Sub
    Private Sub N4_GeneralTab_N4_MRT_Status()
        N4_UpdateStatus()
        N4_UpdateSetClockButtonAndArrows()
    End Sub
    Private Sub N4_GeneralTab_N4_MRT_Clock()
        N4_ParseLoggerClock(7)
    End Sub
    Private Sub N4_ParseLoggerClock(ByVal packetlength As Short)
        With CType(N4_Tables(0), IList(Of Byte))
            ' FromBinary(0) is 1 January 0001, so adding 1999 years gives 1 January 2000 as the
            ' base for the year byte.
            Dim readClock As Date = Date.FromBinary(0).AddYears(1999)
            readClock = readClock.AddSeconds(.Item(59))
            readClock = readClock.AddMinutes(.Item(60))
            readClock = readClock.AddHours(.Item(61))
            ' Days are added before months, so AddMonths clamps an impossible day. For example,
            ' day 31 with month 4 gives 31 January plus three months, which is 30 April.
            readClock = readClock.AddDays(.Item(62) - 1)
            readClock = readClock.AddMonths(.Item(63) - 1)
            readClock = readClock.AddYears(.Item(64))
            ' This adds transfer delay in milliseconds. With packet length 71 at 9600 baud, 790000
            ' \ 9600 = 82, so 182 ms is added.
            readClock = readClock.AddMilliseconds(100 + ((packetlength + &H8S) * 10000) \ SerialPort1.BaudRate)
            ' Only the difference from the PC clock is kept, and the seconds tick rebuilds
            ' LoggerClock from it.
            LoggerClockOffset = readClock - GetClock()
            LoggerClock = readClock
            N4_LoggerClockRead = True
        End With
    End Sub
    Private Sub N4_GeneralTab_N4_Scratchpad()
        Dim Table As Byte() = N4_Tables(N4_FindTableFromStrategy(N4_Strategy.Scratchpad))
        ' The stored length includes the 4-byte header, so &H0104 leaves 256 bytes of text.
        Dim Len As UInt16 = CType((Table(1) * &H100US) + Table(2) - 4S, UInt16)
        N4_SavedScratchpad = Encoding.Default.GetString(Table, 4, Len)
        N4_ScratchpadTextBox.Text = N4_SavedScratchpad
        ' MaxLength is set to the stored byte count, which keeps typed text within the table
        ' space.
        N4_ScratchpadTextBox.MaxLength = Len
        N4_ScratchpadTextBox.Visible = True
        N4_UpdateScratchpadCharsUsedLabel()
        N4_GeneralTab_ScratchpadGroupBox.Enabled = True
    End Sub
    Private Sub N4_GeneralTab_N4_EM()
        With CType(N4_Tables(15), IList(Of Byte))
            N4_EMVersionLabel.Text = CurrentFeatures_N4.EM_Name & " " & FormatNumber(CurrentFeatures_N4.EM_Version / 100, 2)
            ' Bytes 7 to 10 form a big-endian serial number, shown zero-padded to nine digits.
            N4_EMSerialNumberTextBox.Text = (.Item(7) * &H1000000I + .Item(8) * &H10000 + .Item(9) * &H100 + .Item(10)).ToString("D9")
            Dim userID As UInt32 = (.Item(22) * &H1000000UI + .Item(23) * &H10000 + .Item(24) * &H100 + .Item(25))
            ' The user ID is clamped only at the top, and a clamped value is written straight
            ' back.
            If userID > N4_EMUserIDNUD.Maximum Then
                userID = CType(N4_EMUserIDNUD.Maximum, UInt32)
                Write_EM_Settings_UserID(userID)
            End If
            N4_EMUserIDNUD.Value = userID
            N4_EMUserIDNUD.Visible = True
            ' The mismatch warning needs the logger's unit ID, so it is skipped until table 0 has
            ' been read.
            If N4_Tables(0) IsNot Nothing Then
                N4_UpdateEMUserIDWarning()
            End If
            N4_GeneralTab_CellModGroupBox.Enabled = True
            N4_ParseEMClock(&H11CS)
            N4_UpdateSetClockButtonAndArrows()
        End With
    End Sub
    Private Sub Write_EM_Settings_UserID(ByVal userid As UInt32)
        ' The ID is split big-endian into bytes 22 to 25. For example, 123456789 (&H075BCD15)
        ' stores 07 5B CD 15.
        N4_Tables(15)(22) = CByte(userid \ &H1000000)
        N4_Tables(15)(23) = CByte((userid And &HFF0000) >> 16)
        N4_Tables(15)(24) = CByte((userid And &HFF00) >> 8)
        N4_Tables(15)(25) = CByte(userid And &HFF)
        N4_CQAddWrite(15, 22, 4, CommsEvent.None, 1)
    End Sub
    Private Sub N4_GeneralTab_N4_EM_Clock()
        ' Clock-only reads pass packet length 7, the size of the clock block.
        N4_ParseEMClock(7)
    End Sub
    Private Sub N4_ParseEMClock(ByVal packetlength As Short)
        With CType(N4_Tables(15), IList(Of Byte))
            Dim EM_Clock As Date = Date.FromBinary(0).AddYears(1999)
            EM_Clock = EM_Clock.AddSeconds(.Item(48))
            EM_Clock = EM_Clock.AddMinutes(.Item(49))
            EM_Clock = EM_Clock.AddHours(.Item(50))
            EM_Clock = EM_Clock.AddDays(.Item(51) - 1)
            EM_Clock = EM_Clock.AddMonths(.Item(52) - 1)
            EM_Clock = EM_Clock.AddYears(.Item(53))
            EM_Clock = EM_Clock.AddMilliseconds(100 + ((packetlength + &H8S) * 10000) \ SerialPort1.BaudRate)
            N4_EMClockOffset = EM_Clock - GetClock()
            N4_EMClock = EM_Clock
            N4_EMClockRead = True
        End With
    End Sub
    Private Sub N4_GeneralTab_N4_StartLogging()
        If N4_StartLoggingResult <> 0 Then
            MsgBox("Unable to start logger recording." & vbCrLf & vbCrLf & N4_ErrorToString(N4_StartLoggingResult), vbExclamation)
        End If
    End Sub
    Private Sub SecondsTickTimer_N4_GeneralTab()
        N4_PCClockLabel.Text = GetClock.ToString("ddd dd MMM yyyy  HH:mm:ss")
        ' 29 March 2009 was a Sunday, so adding (day-of-week byte - 1) days names the weekday. A
        ' stored 1 means Sunday, matching the DayOfWeek + 1 that the clock setters write.
        Dim StartDate As New Date(2009, 3, 29, 0, 0, 0)
        If N4_LoggerClockRead Then
            ' While a paused simulation is running, the shown clocks freeze instead of following
            ' the PC.
            If (Not Simu_Running) OrElse Simu_ClockTimer.Enabled Then
                LoggerClock = GetClock() + LoggerClockOffset
            End If
            LoggerDayOfWeek = CType(N4_Tables(0)(65) - 1, Short)
            ' The weekday comes from the stored byte rather than LoggerClock, so it changes only
            ' when table 0 is re-read.
            N4_LoggerClockLabel.Text = StartDate.AddDays(LoggerDayOfWeek).ToString("ddd ") & LoggerClock.ToString("dd MMM yyyy  HH:mm:ss")
        End If
        If N4_EMClockRead Then
            If (Not Simu_Running) OrElse Simu_ClockTimer.Enabled Then
                N4_EMClock = GetClock() + N4_EMClockOffset
            End If
            Dim EMDayOfWeek As Short = CType(N4_Tables(15)(54) - 1, Short)
            N4_EMClockLabel.Text = StartDate.AddDays(EMDayOfWeek).ToString("ddd ") & N4_EMClock.ToString("dd MMM yyyy  HH:mm:ss")
        End If
    End Sub

    Friend Sub N4_GeneralTab_N4_VersionInfo()
        Dim report As String
        Dim Table As Byte() = N4_Tables(67)
        ' These three text fields sit back to back at 1024, 1059 and 1071, ending at 1126, inside
        ' the 136 bytes read from 1024.
        report = ArrayToString(Table, 1024, 35, False) & vbCrLf
        report = report & ArrayToString(Table, 1059, 12, False) & vbCrLf
        report = report & ArrayToString(Table, 1071, 55, False) & vbCrLf
        If MsgBox(report & vbCrLf & "Copy to Clipboard?", vbInformation Or vbYesNo Or vbDefaultButton2, "Logger version details") = vbYes Then
            Clipboard.SetText(report)
        End If
    End Sub
    Private Sub N4_LoggerVersionPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles N4_LoggerVersionPictureBox.Click
        ' A nonzero byte at 1024 shows the version text was already fetched. Otherwise a read is
        ' queued with N4_VersionInfo.
        If (N4_Tables(67) IsNot Nothing) AndAlso (N4_Tables(67)(1024) > 0) Then
            N4_GeneralTab_N4_VersionInfo()
        Else
            N4_CQAddRead(67, 1024, 136, CommsEvent.N4_VersionInfo, 3)
        End If
    End Sub
    Private Sub N4_LoggerUnitID_NUD_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles N4_LoggerUnitID_NUD.ValueChanged
        With N4_LoggerUnitID_NUD
            If (N4_Tables(0) IsNot Nothing) AndAlso .Enabled Then
                ' The Decimal is split into a high and a low byte. For example, 300 stores 1 and
                ' 44.
                N4_Tables(0)(4) = CByte(Convert.ToInt64(.Value) >> 8)
                N4_Tables(0)(5) = CByte(Convert.ToInt64(.Value) And &HFFL)
                N4_CQAddWrite(0, 4, 2, CommsEvent.None, 1)
                If N4_Tables(15) IsNot Nothing Then
                    N4_UpdateEMUserIDWarning()
                End If
            End If
        End With
    End Sub
    Private Sub N4_LoggerUserCountNUD_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles N4_LoggerUserCountNUD.ValueChanged
        Const UserID_Column As Integer = 66
        With N4_LoggerUserCountNUD
            If (N4_Tables(0) IsNot Nothing) AndAlso .Enabled Then
                N4_Tables(0)(UserID_Column) = CByte(Convert.ToInt64(.Value) >> 8)
                N4_Tables(0)(UserID_Column + 1) = CByte(Convert.ToInt64(.Value) And &HFFL)
                N4_CQAddWrite(0, UserID_Column, 2, CommsEvent.None, 1)
            End If
        End With
    End Sub
    Private Sub N4_EMUserIDNUD_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles N4_EMUserIDNUD.ValueChanged
        With N4_EMUserIDNUD
            If (N4_Tables(15) IsNot Nothing) AndAlso .Enabled Then
                ' The shared writer keeps the byte order identical to the clamp write-back in
                ' N4_GeneralTab_N4_EM.
                Write_EM_Settings_UserID(Convert.ToUInt32(.Value))
                If N4_Tables(0) IsNot Nothing Then
                    N4_UpdateEMUserIDWarning()
                End If
            End If
        End With
    End Sub
    Private Sub N4_UpdateEMUserIDWarning()
        N4_EMUserIDWarningPictureBox.Visible = (N4_EMUserIDNUD.Value <> N4_LoggerUnitID_NUD.Value)
    End Sub
    Private Sub N4_EMUserIDWarningPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles N4_EMUserIDWarningPictureBox.Click
        MsgBox("User ID is different from logger Unit ID." & vbCrLf & vbCrLf & "Trigger pairing with logger using magnet or button.", vbExclamation)
    End Sub
    Private Sub N4_StartStopButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles N4_StartStopButton.Click
        ' One button toggles between stop and start, depending on the Logging flag from the last
        ' status read.
        If Logging Then N4_StopLogging() Else N4_StartLogging()
    End Sub
    Private Sub N4_ClearDataButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles N4_ClearDataButton.Click
        N4_Cleardata()
    End Sub
    Friend Sub N4_Cleardata()
        ' The raw command is queued with N4_MRT_Status, while the local N4_DataPresent flag is
        ' cleared immediately.
        CommsQueue_AddCommand(New Byte() {&H57, 0, 0, &H16, &HFE}, CommsEvent.N4_MRT_Status, 1)
        N4_DataPresent = False
        N4_ChannelsTab_N4_Protection()
    End Sub
    Friend Sub N4_StartLogging()
        ' The button stays disabled until N4_UpdateStatus sets it again from the read-back of byte
        ' &H16.
        N4_StartStopButton.Enabled = False
        CommsQueue_AddCommand(New Byte() {&H57, 0, 0, &H16, &H1}, CommsEvent.N4_StartLogging, 1)
        N4_CQAddRead(0, &H16, 1, CommsEvent.N4_MRT_Status, 1)
    End Sub
    Friend Sub N4_StopLogging()
        N4_StartStopButton.Enabled = False
        ' Stopping just zeroes the byte that N4_UpdateStatus treats as the logging flag, then
        ' writes it.
        N4_Tables(0)(&H16) = 0
        N4_CQAddWrite(0, &H16, 1, CommsEvent.N4_MRT_Status, 1)
    End Sub

    Private Sub N4_SetClockButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles N4_SetClockButton.Click
        N4_SetClockButton.Enabled = False
        ' One PC reading is used for both devices, so their clocks are set to the same instant.
        Dim pcClock As Date = GetClock()
        ' The logger clock is changed only when the logger is idle and holds no data, the same
        ' rule that shows its arrow.
        If (N4_Tables(0) IsNot Nothing) AndAlso (Not Logging) AndAlso (Not N4_DataPresent) Then
            N4_SetLoggerClock(pcClock)
        End If
        If N4_Tables(15) IsNot Nothing Then
            N4_SetEMClock(pcClock)
        End If
        CommsQueue_AddCommand(Nothing, CommsEvent.N4_MRT_Status, 1)
    End Sub
    Private Sub N4_SetLoggerClock(ByVal pcclock As Date)
        With CType(N4_Tables(0), IList(Of Byte))
            .Item(59) = CType(pcClock.Second, Byte)                 ' SECOND, 1 byte
            .Item(60) = CType(pcClock.Minute, Byte)                 ' MINUTE, 1 byte
            .Item(61) = CType(pcClock.Hour, Byte)                   ' HOUR, 1 byte
            .Item(62) = CType(pcClock.Day, Byte)                    ' DAY, 1 byte
            .Item(63) = CType(pcClock.Month, Byte)                  ' MONTH, 1 byte
            ' Only two year digits are stored, and parsing adds them to 2000, so 2024 round-trips
            ' as 24.
            .Item(64) = CType(pcClock.Year Mod 100, Byte)           ' YEAR, 1 byte
            .Item(65) = CType(pcClock.DayOfWeek + 1, Byte)          ' DAY OF WEEK, 1 byte
            N4_CQAddWrite(0, 59, 7, CommsEvent.None, 1)
            ' A zero offset makes the display follow the PC clock until the next clock read.
            LoggerClockOffset = New TimeSpan(0)
        End With
    End Sub
    Private Sub N4_SetEMClock(ByVal pcclock As Date)
        With CType(N4_Tables(15), IList(Of Byte))
            .Item(48) = CType(pcClock.Second, Byte)                 ' SECOND, 1 byte
            .Item(49) = CType(pcClock.Minute, Byte)                 ' MINUTE, 1 byte
            .Item(50) = CType(pcClock.Hour, Byte)                   ' HOUR, 1 byte
            .Item(51) = CType(pcClock.Day, Byte)                    ' DAY, 1 byte
            .Item(52) = CType(pcClock.Month, Byte)                  ' MONTH, 1 byte
            .Item(53) = CType(pcClock.Year Mod 100, Byte)           ' YEAR, 1 byte
            .Item(54) = CType(pcClock.DayOfWeek + 1, Byte)          ' DAY OF WEEK, 1 byte
            N4_CQAddWrite(15, 48, 7, CommsEvent.None, 1)
            N4_EMClockOffset = New TimeSpan(0)
        End With
    End Sub
    Private Sub N4_UpdateStatus()
        If N4_Tables(0) IsNot Nothing Then
            ' Any nonzero value at &H16 counts as logging.
            Logging = N4_Tables(0)(&H16) > 0
            N4_StatusLabel.Text = CStr(IIf(Logging, _LOGGING, "STANDBY"))
            N4_StartStopButton.Text = CStr(IIf(Logging, "Stop logging", "Start logging"))
            ' Starting is refused while data is present, so data must be cleared before a new run.
            ' Clearing is allowed only when stopped with data.
            N4_StartStopButton.Enabled = (Logging Or (Not N4_DataPresent))
            N4_ClearDataButton.Enabled = ((Not Logging) And N4_DataPresent)
            If Logging Then
                ' A logger seen logging is taken to hold data, which keeps Clear available after
                ' it stops.
                N4_DataPresent = True
                N4_ChannelsTab_N4_Protection()
            End If
        End If
    End Sub
    Private Sub N4_UpdateSetClockButtonAndArrows()
        ' The button is enabled if either clock can be set, and the two arrows show which ones
        ' will change.
        N4_SetClockButton.Enabled = CBool(((N4_Tables(0) IsNot Nothing) AndAlso (Not Logging) AndAlso (Not N4_DataPresent)) Or
                                          ((N4_Tables(15) IsNot Nothing)))
        N4_SetLoggerClockPictureBox.Visible = CBool((N4_Tables(0) IsNot Nothing) AndAlso (Not Logging) AndAlso (Not N4_DataPresent))
        N4_SetCellularModuleClockPictureBox.Visible = (N4_Tables(15) IsNot Nothing)
    End Sub

#End Region

End Class
