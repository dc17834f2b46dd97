' Keeps the remote comms settings tab in step with an in-memory byte image, C4_Memory. When its
' control is enabled, each handler masks in the bits that control owns and queues the byte with
' C4_CQAddWrite, either every time or only when the byte changed. Several bytes are shared between
' controls, notably 664, 521, 527 and 523, so each write clears only its own bits with an AND mask
' and keeps the rest. Handlers also drive each other by setting other controls, and they rely on
' those controls still being enabled at that moment so that their own handlers store the change.
' Because of the Enabled and Visible guards, changes made while a control is disabled or hidden
' update the UI only and queue nothing.
Option Strict Off
Option Explicit On
Imports System.Drawing.Drawing2D
Imports System.IO.Ports
Imports System.Windows.Forms
Imports System.Net.Mail
Imports Microsoft.Win32

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter


    ''' <summary>
    ''' Checks a change of remote comms mode and undoes it by restoring LastRemoteCommsMode if it is
    ''' refused. It then sets panels and menus for the new mode and, only while the combo box is
    ''' enabled, rewrites the mode bits in bytes 656-663, 664, 109 and 718. Undoing the change by
    ''' setting SelectedItem raises this handler again with the old mode.
    ''' </summary>
    Private Sub RemoteCommsModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoteCommsModeComboBox.SelectedIndexChanged
        Dim Temp_RemoteCommsMode As RemoteCommsMode
        Temp_RemoteCommsMode = GetRemoteCommsModeFromCB()

        ' While logging, refuses any change that would make WITS mode differ from bit 4 of byte
        ' 109. For example, with bit 4 clear and WITS chosen, False Xor True gives True, so the
        ' change is undone.
        If CurrentFeatures_C4.WITS AndAlso (Logging And (((C4_Memory(109) And 4) > 0) Xor (Temp_RemoteCommsMode = RemoteCommsMode.WITS))) Then
            MsgBox("Can't enable or disable WITS mode when logging.", MsgBoxStyle.Information)
            RemoteCommsModeComboBox.SelectedItem = RemoteCommsModes(LastRemoteCommsMode)
            Exit Sub
        End If

        ' When the previous mode value is above zero and CSD is chosen, bit 2 in any of bytes
        ' 656-663 marks a data-send-on-alarm setting. The CSD branch below clears that bit, so the
        ' user is asked first.
        If CurrentFeatures_C4.GSMModem And LastRemoteCommsMode > 0 And Temp_RemoteCommsMode = RemoteCommsMode.CSD Then
            Dim SOAFound As Boolean = False
            For i As Integer = 656 To 663
                If (C4_Memory(i) And 2) > 0 Then SOAFound = True
            Next
            If SOAFound AndAlso MsgBox("Changing to CSD call mode will lose data-send-on-alarm" & vbNewLine & _
                       "settings on one or more channels. Proceed anyway ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                RemoteCommsModeComboBox.SelectedItem = RemoteCommsModes(LastRemoteCommsMode)
                Exit Sub
            End If
        End If

        ' Satellite and modem always on exclude each other. Confirming unticks the modem always on
        ' box, and cancelling restores the old mode.
        If Temp_RemoteCommsMode = RemoteCommsMode.Satellite AndAlso C4_ModemAlwaysOnCapable AndAlso ModemAlwaysOnCheckBox.Checked Then
            If MsgBox("Selecting Satellite comms will disable Modem Always On." & vbNewLine & vbNewLine & "Proceed ?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                RemoteCommsModeComboBox.SelectedItem = RemoteCommsModes(LastRemoteCommsMode)
                Exit Sub
            Else
                ModemAlwaysOnCheckBox.Checked = False 'set to false, callback handles all
            End If
        End If

        ' Each panel shows only for the modes that use it. SMS and Satellite share the office SMS
        ' panel; GPRS_IP and WITS share the GPRS panel, but only GPRS_IP shows the server box.
        DataNumbersPanel.Visible = (Temp_RemoteCommsMode = RemoteCommsMode.CSD)
        OfficeSMSPanel.Visible = (Temp_RemoteCommsMode = RemoteCommsMode.SMS Or Temp_RemoteCommsMode = RemoteCommsMode.Satellite)
        GPRSPanel.Visible = (Temp_RemoteCommsMode = RemoteCommsMode.GPRS_IP Or Temp_RemoteCommsMode = RemoteCommsMode.WITS)
        ServerGroupBox.Visible = (Temp_RemoteCommsMode = RemoteCommsMode.GPRS_IP)
        WITSServerGroupBox.Visible = Temp_RemoteCommsMode = RemoteCommsMode.WITS
        ModemSendOptionsPanel.Visible = Temp_RemoteCommsMode = RemoteCommsMode.SMS Or Temp_RemoteCommsMode = RemoteCommsMode.GPRS_IP Or Temp_RemoteCommsMode = RemoteCommsMode.Satellite
        RxMsgCheckBox.Visible = Temp_RemoteCommsMode <> RemoteCommsMode.CSD
        StatusMsgCheckBox.Text = "Send status" + IIf(Temp_RemoteCommsMode = RemoteCommsMode.SMS Or Temp_RemoteCommsMode = RemoteCommsMode.Satellite, " every 100 msgs/30 days", "")
        ' GPRS_IP forces status messages on and locks the box. Other modes unlock it and leave its
        ' ticked state as it was.
        If Temp_RemoteCommsMode = RemoteCommsMode.GPRS_IP Then StatusMsgCheckBox.Checked = True
        StatusMsgCheckBox.Enabled = Temp_RemoteCommsMode <> RemoteCommsMode.GPRS_IP

        ' C4_UpdateSubDailyCBsText reads the mode from the combo box, which already holds the new
        ' value here.
        C4_UpdateSubDailyCBsText()
        ' The first sub-daily panel needs a mode value above zero and the HoursCommsInterval
        ' feature; WITS hides the second and third panels.
        SubDailyPanel.Visible = Temp_RemoteCommsMode > 0 And CurrentFeatures_C4.HoursCommsInterval
        SubDaily2Panel.Visible = Not (Temp_RemoteCommsMode = RemoteCommsMode.WITS)
        SubDaily3Panel.Visible = Not (Temp_RemoteCommsMode = RemoteCommsMode.WITS)

        If Temp_RemoteCommsMode = RemoteCommsMode.WITS Then
            'wins not designed for multi numbers, and only pagersms1 used, so zero them all out:
            SetLPPCommsMode("", PagerSMS1TextBox)
            If CurrentFeatures_C4._5PagerSMSNums Then
                SetLPPCommsMode("", PagerSMS2TextBox)
                SetLPPCommsMode("", PagerSMS3TextBox)
                SetLPPCommsMode("", PagerSMS4TextBox)
                SetLPPCommsMode("", PagerSMS5TextBox)
            End If
        End If

        ' In WITS mode the send and listen menu items are disabled and only the WITS master item
        ' is enabled.
        SendLatestDataToolStripMenuItem.Enabled = Temp_RemoteCommsMode <> RemoteCommsMode.WITS
        SendBurstOfDataUpdatesToolStripMenuItem.Enabled = Temp_RemoteCommsMode <> RemoteCommsMode.WITS
        ListenForMessagesToolStripMenuItem.Enabled = Temp_RemoteCommsMode <> RemoteCommsMode.WITS
        ContactWITSMasterToolStripMenuItem.Enabled = Temp_RemoteCommsMode = RemoteCommsMode.WITS

        ' With the combo box disabled, only the UI above is refreshed; no memory byte changes and
        ' nothing is queued.
        If RemoteCommsModeComboBox.Enabled = True Then
            Dim NewRemoteCommsMode As Byte

            If LastRemoteCommsMode = RemoteCommsMode.CSD And Temp_RemoteCommsMode <> RemoteCommsMode.CSD Then
                'changing from csd to another mode
                For i As Integer = 656 To 663
                    ' Leaving CSD clears bit 2 and sets bit 1 in each of the eight bytes, so 6
                    ' (0000 0110) becomes 5 (0000 0101). All eight bytes from 656 are then queued
                    ' in one write.
                    C4_Memory(i) = (C4_Memory(i) And 253) Or 1
                Next
                C4_CQAddWrite(656, 8, CommsEvent.None, 1)
            ElseIf LastRemoteCommsMode <> RemoteCommsMode.CSD And Temp_RemoteCommsMode = RemoteCommsMode.CSD Then
                'changing from another mode to csd
                For i As Integer = 656 To 663
                    ' Entering CSD clears both low bits, so 7 becomes 4; this is the loss the
                    ' earlier prompt warns about.
                    C4_Memory(i) = (C4_Memory(i) And 252)
                Next
                C4_CQAddWrite(656, 8, CommsEvent.None, 1)
            End If

            ' Moving from SMS, GPRS_IP or Satellite to CSD or WITS clears sub-daily receive and
            ' index send. Sub-daily data is cleared only for CSD, since WITS still offers
            ' sub-daily send/receive.
            If (LastRemoteCommsMode = RemoteCommsMode.SMS Or LastRemoteCommsMode = RemoteCommsMode.GPRS_IP Or LastRemoteCommsMode = RemoteCommsMode.Satellite) And (Temp_RemoteCommsMode = RemoteCommsMode.CSD Or Temp_RemoteCommsMode = RemoteCommsMode.WITS) Then
                'disable subdaily
                If Temp_RemoteCommsMode = RemoteCommsMode.CSD Then C4_SubDailyDataCheckBox.Checked = False
                C4_SubDailyRxCheckBox.Checked = False
                IndexDataSendCheckBox.Checked = False
            End If

            RxMsgCheckBox.Enabled = True
            ' Maps the mode to its bits for byte 664: 0 for CSD, 16 for SMS and Satellite, 128 for
            ' GPRS_IP and WITS. The receive-messages box is ticked only when entering the
            ' SMS/Satellite family from outside it, so moving between SMS and Satellite keeps the
            ' user's choice. GPRS_IP and WITS tick it on any change, including a change between
            ' the two of them.
            Select Case Temp_RemoteCommsMode
                Case RemoteCommsMode.CSD
                    NewRemoteCommsMode = 0
                    RxMsgCheckBox.Checked = False
                Case RemoteCommsMode.SMS, RemoteCommsMode.Satellite
                    NewRemoteCommsMode = 16
                    If LastRemoteCommsMode <> RemoteCommsMode.SMS AndAlso LastRemoteCommsMode <> RemoteCommsMode.Satellite Then RxMsgCheckBox.Checked = True
                Case RemoteCommsMode.GPRS_IP, RemoteCommsMode.WITS
                    NewRemoteCommsMode = 128
                    If LastRemoteCommsMode <> Temp_RemoteCommsMode Then RxMsgCheckBox.Checked = True
                Case Else
                    NewRemoteCommsMode = 0 'shouldn't happen
            End Select

            'Note that uses both remote comms and data mode bits...
            NewRemoteCommsMode = (C4_Memory(664) And 111) Or NewRemoteCommsMode
            If NewRemoteCommsMode <> C4_Memory(664) Then
                C4_Memory(664) = NewRemoteCommsMode
                C4_CQAddWrite(664, 1, CommsEvent.None, 1)
            End If

            ' Bit 4 of byte 109 records WITS mode and is the bit the logging check above compares
            ' against.
            NewRemoteCommsMode = (C4_Memory(109) And 251) + IIf(Temp_RemoteCommsMode = RemoteCommsMode.WITS, CByte(4), 0)
            If NewRemoteCommsMode <> C4_Memory(109) Then
                C4_Memory(109) = NewRemoteCommsMode
                C4_CQAddWrite(109, 1, CommsEvent.None, 1)
            End If

            If CurrentFeatures_C4.Satellite Then
                ' Bit 64 of byte 718 records Satellite and is kept only on units with the
                ' Satellite feature.
                NewRemoteCommsMode = (C4_Memory(718) And 191) + IIf(Temp_RemoteCommsMode = RemoteCommsMode.Satellite, CByte(64), 0)
                If NewRemoteCommsMode <> C4_Memory(718) Then
                    C4_Memory(718) = NewRemoteCommsMode
                    C4_CQAddWrite(718, 1, CommsEvent.None, 1)
                End If
            End If

            ReviewOfficeSMS(Temp_RemoteCommsMode)
            ReviewOfficeSMS2(Temp_RemoteCommsMode)

        End If

        UpdateRxMsgCB()

        ' Updated last, after every comparison with the old mode. The early exits leave it
        ' unchanged, so a revert restores the right item.
        LastRemoteCommsMode = Temp_RemoteCommsMode
        C4_RemoteCommsTab.Invalidate()
    End Sub

    ''' <summary>
    ''' Bit 2 of byte 512 follows the box and is queued on every change. HoldBackRemoteDisablePrompt
    ''' works once: when set, it is cleared and the prompt below is skipped that one time.
    ''' </summary>
    Private Sub C4_RegularCheckBox_CheckedChanged(sender As Object, e As System.EventArgs) Handles C4_RegularCheckBox.CheckedChanged

        If C4_RegularCheckBox.Enabled Then
            C4_Memory(512) = (C4_Memory(512) And 253) + IIf(C4_RegularCheckBox.Checked, CByte(2), 0)
            C4_CQAddWrite(512, 1, CommsEvent.None, 1)
            If HoldBackRemoteDisablePrompt Then
                HoldBackRemoteDisablePrompt = False
                Exit Sub
            End If

            If C4_RegularCheckBox.Checked = False Then
                Dim tempStr As String = ""
                ' Builds a list of the dependent features still on, such as "sub-daily & modem
                ' always on", so the user can switch them off together.
                If CurrentFeatures_C4.HoursCommsInterval AndAlso (C4_SubDailyDataCheckBox.Checked Or C4_SubDailyRxCheckBox.Checked) Then tempStr = "sub-daily"
                If CurrentFeatures_C4.ModemAlwaysOn AndAlso ModemAlwaysOnCheckBox.Checked Then
                    If tempStr <> "" Then tempStr = tempStr & " & "
                    tempStr = tempStr & "modem always on"
                End If
                ' Answering Yes only unticks the boxes; their own handlers store the cleared
                ' settings.
                If tempStr <> "" AndAlso MsgBox("Disable " & tempStr & " too?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    If CurrentFeatures_C4.HoursCommsInterval Then
                        C4_SubDailyDataCheckBox.Checked = False
                        C4_SubDailyRxCheckBox.Checked = False
                    End If
                    If CurrentFeatures_C4.ModemAlwaysOn Then ModemAlwaysOnCheckBox.Checked = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Byte 523 holds a day in its low five bits and flags in its top three. Index 0 clears the day
    ''' and bit 128 and keeps bits 32 and 64. Index 1 sets bit 128 and lists weekdays 0-6. Any other
    ''' index clears bit 128 and lists month days 1-31.
    ''' </summary>
    Private Sub C4_RegularIntervalComboBox_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles C4_RegularIntervalComboBox.SelectedIndexChanged
        If C4_RegularIntervalComboBox.Enabled Then
            Dim day As Byte
            day = C4_Memory(523)

            If C4_RegularIntervalComboBox.SelectedIndex = 0 Then
                C4_RegularDayLabel.Visible = False
                C4_RegularDayComboBox.Visible = False
                day = day And 96
            Else
                If C4_RegularIntervalComboBox.SelectedIndex = 1 Then
                    day = day Or 128
                    'check valid day
                    If (day And 31) > 6 Then day = day And 224 'invalid day
                    With C4_RegularDayComboBox.Items
                        .Clear()
                        For i As Integer = 0 To 6
                            .Add(DayOfWeekToString(i))
                        Next
                    End With
                    ' Setting the index may raise the day combo box's handler, which writes only
                    ' if that box is already visible.
                    C4_RegularDayComboBox.SelectedIndex = day And 31
                Else
                    day = day And 127
                    'check valid day
                    If (day And 31) = 0 Then day = day Or 1 'invalid day, set to first day

                    With C4_RegularDayComboBox.Items
                        .Clear()
                        For i As Integer = 1 To 31
                            .Add(DayOfMonthToString(i))
                        Next
                    End With
                    C4_RegularDayComboBox.SelectedIndex = (day And 31) - 1
                End If
                C4_RegularDayLabel.Visible = True
                C4_RegularDayComboBox.Visible = True
            End If

            ' Byte 523 is queued only when the interval change altered it, and the daily receive
            ' text is refreshed after the write.
            If day <> C4_Memory(523) Then
                C4_Memory(523) = day
                C4_CQAddWrite(523, 1, CommsEvent.None, 1)
                UpdateDailyRxMsgCB()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The hour and minute go to bytes 524 and 525, each written only when it changed.
    ''' </summary>
    Private Sub C4_RegularWakeupTimePicker_ValueChanged(sender As Object, e As System.EventArgs) Handles C4_RegularWakeupTimePicker.ValueChanged
        With C4_RegularWakeupTimePicker
            If .Enabled Then
                If .Value.Hour <> C4_Memory(524) Then
                    C4_Memory(524) = .Value.Hour
                    C4_CQAddWrite(524, 1, CommsEvent.None, 1)
                End If

                If .Value.Minute <> C4_Memory(525) Then
                    C4_Memory(525) = .Value.Minute
                    C4_CQAddWrite(525, 1, CommsEvent.None, 1)
                End If
                C4_UpdateDailyRxMsgAndSyncTime()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Shows the wakeup time as two-digit hours and minutes, so 7:05 reads "07:05". It appears in
    ''' the daily receive text and as item 1 of both sync combo boxes, the item that sets bit 128 of
    ''' byte 527 in C4_SubDailyDataSyncComboBox_SelectedIndexChanged.
    ''' </summary>
    Private Sub C4_UpdateDailyRxMsgAndSyncTime()
        Dim TimeStr = C4_RegularWakeupTimePicker.Value.Hour.ToString("00") & ":" & C4_RegularWakeupTimePicker.Value.Minute.ToString("00")
        DailyRxMsgCheckBox.Text = "Receive msgs daily at " & TimeStr
        C4_SubDailyDataSyncComboBox.Items(1) = TimeStr
        SubDailyRxMsgSyncComboBox.Items(1) = TimeStr
    End Sub

    ''' <summary>
    ''' Keeps the top three bits of byte 523 and puts the selection in the low five bits. A weekday
    ''' index 0-6 is stored as is; a month day is stored as index plus 1, so index 14 gives day 15.
    ''' </summary>
    Private Sub C4_RegularDayComboBox_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles C4_RegularDayComboBox.SelectedIndexChanged
        If C4_RegularDayComboBox.Visible Then
            Dim DayAlarmDayTime As Byte
            DayAlarmDayTime = C4_Memory(523) And 224
            If C4_RegularIntervalComboBox.SelectedIndex = 1 Then
                DayAlarmDayTime = DayAlarmDayTime + C4_RegularDayComboBox.SelectedIndex
            Else
                DayAlarmDayTime = DayAlarmDayTime + (C4_RegularDayComboBox.SelectedIndex + 1)
            End If

            If DayAlarmDayTime <> C4_Memory(523) Then
                C4_Memory(523) = DayAlarmDayTime
                C4_CQAddWrite(523, 1, CommsEvent.None, 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the tick state and the interval field (bits 16, 32 and 64 of byte 527)
    ''' disagree. Ticking selects the last interval. Unticking sets index -1 while the interval
    ''' combo is still enabled, so its handler clears the field and flags before the combo is
    ''' disabled.
    ''' </summary>
    Private Sub C4_SubDailyDataCheckBox_CheckedChanged(sender As Object, e As System.EventArgs) Handles C4_SubDailyDataCheckBox.CheckedChanged
        If C4_SubDailyDataCheckBox.Enabled Then
            If C4_SubDailyDataCheckBox.Checked Xor ((C4_Memory(527) And 112) > 0) Then
                If C4_SubDailyDataCheckBox.Checked Then
                    C4_SubDailyDataIntervalComboBox.Enabled = True
                    C4_SubDailyDataIntervalComboBox.SelectedIndex = C4_SubDailyDataIntervalComboBox.Items.Count - 1 'use to select last item
                Else
                    C4_SubDailyDataIntervalComboBox.SelectedIndex = -1
                    C4_SubDailyDataIntervalComboBox.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Label text depends on the mode: CSD leaves both prefixes empty, and WITS leaves the receive
    ''' prefix empty.
    ''' </summary>
    Private Sub C4_UpdateSubDailyCBsText()
        Dim Tx As String = ""
        Dim Rx As String = ""

        Select Case GetRemoteCommsModeFromCB()
            Case RemoteCommsMode.SMS, RemoteCommsMode.Satellite
                Tx = "Send data"
                Rx = "Receive"
            Case RemoteCommsMode.GPRS_IP
                ' With SolitaryDataMsg and data mode index 1, the sub-daily send carries data
                ' only.
                If CurrentFeatures_C4.SolitaryDataMsg AndAlso DataModeComboBox.SelectedIndex = 1 Then
                    Tx = "Send data"
                Else
                    Tx = "Send/receive"
                End If
                Rx = "Receive"
            Case RemoteCommsMode.WITS
                Tx = "Send/receive"
            Case RemoteCommsMode.CSD
        End Select

        C4_SubDailyDataCheckBox.Text = Tx & " sub-daily every..."
        C4_SubDailyRxCheckBox.Text = Rx & " sub-daily every..."
    End Sub

    ''' <summary>
    ''' Encodes the chosen interval as a 3-bit count in bits 4-6 of byte 527, plus a unit flag in
    ''' byte 521. Bit 128 marks the 1, 2, 3, 4, 6 and 12 minute steps, bit 2 marks 5, 10, 15, 20 and
    ''' 30 minutes, and hours use neither. So "15 mins" gives field 0x30 with flag 2, "12 mins"
    ''' gives 0x70 with flag 128, and "12 hours" gives 0x70 with no flag.
    ''' </summary>
    Private Sub C4_SubDailyDataIntervalComboBox_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles C4_SubDailyDataIntervalComboBox.SelectedIndexChanged
        If C4_SubDailyDataIntervalComboBox.Enabled Then
            ' Mask 125 clears bits 128 and 2 and keeps bit 16 from IndexDataSendCheckBox. Mask 143
            ' clears the field and keeps bit 128 from the sync combo box.
            Dim IntervalCommData As Byte = C4_Memory(521) And 125
            Dim SubDaily As Byte = C4_Memory(527) And 143
            ' An index of -1 or an unlisted text leaves the field and both flags cleared; this is
            ' how unticking sub-daily data switches it off.
            If C4_SubDailyDataIntervalComboBox.SelectedIndex >= 0 Then
                Select Case C4_SubDailyDataIntervalComboBox.SelectedItem.ToString
                    Case "1 min"
                        SubDaily = SubDaily + &H10
                        IntervalCommData = IntervalCommData + 128
                    Case "2 mins"
                        SubDaily = SubDaily + &H20
                        IntervalCommData = IntervalCommData + 128
                    Case "3 mins"
                        SubDaily = SubDaily + &H30
                        IntervalCommData = IntervalCommData + 128
                    Case "4 mins"
                        SubDaily = SubDaily + &H40
                        IntervalCommData = IntervalCommData + 128
                    Case "5 mins"
                        SubDaily = SubDaily + &H10
                        IntervalCommData = IntervalCommData + 2
                    Case "6 mins"
                        SubDaily = SubDaily + &H50
                        IntervalCommData = IntervalCommData + 128
                    Case "10 mins"
                        SubDaily = SubDaily + &H20
                        IntervalCommData = IntervalCommData + 2
                    Case "12 mins"
                        SubDaily = SubDaily + &H70
                        IntervalCommData = IntervalCommData + 128
                    Case "15 mins"
                        SubDaily = SubDaily + &H30
                        IntervalCommData = IntervalCommData + 2
                    Case "20 mins"
                        SubDaily = SubDaily + &H40
                        IntervalCommData = IntervalCommData + 2
                    Case "30 mins"
                        SubDaily = SubDaily + &H50
                        IntervalCommData = IntervalCommData + 2
                    Case "Hour"
                        SubDaily = SubDaily + &H10
                    Case "2 hours"
                        SubDaily = SubDaily + &H20
                    Case "3 hours"
                        SubDaily = SubDaily + &H30
                    Case "4 hours"
                        SubDaily = SubDaily + &H40
                    Case "6 hours"
                        SubDaily = SubDaily + &H50
                    Case "8 hours"
                        SubDaily = SubDaily + &H60
                    Case "12 hours"
                        SubDaily = SubDaily + &H70
                End Select
            End If

            ' The flags in byte 521 are written only on units with the 30-minute interval feature;
            ' otherwise only the field in byte 527 is stored.
            If CurrentFeatures_C4._30MinsCommsInterval And Not (IntervalCommData = C4_Memory(521)) Then
                C4_Memory(521) = IntervalCommData
                C4_CQAddWrite(521, 1, CommsEvent.None, 1)
            End If

            If SubDaily <> C4_Memory(527) Then
                C4_Memory(527) = SubDaily
                C4_CQAddWrite(527, 1, CommsEvent.None, 1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Index 1, the wakeup time item, sets bit 128 of byte 527, and the byte is queued on every
    ''' change.
    ''' </summary>
    Private Sub C4_SubDailyDataSyncComboBox_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles C4_SubDailyDataSyncComboBox.SelectedIndexChanged
        If C4_SubDailyDataSyncComboBox.Enabled Then
            C4_Memory(527) = (C4_Memory(527) And 127) + IIf(C4_SubDailyDataSyncComboBox.SelectedIndex = 1, CByte(128), 0)
            C4_CQAddWrite(527, 1, CommsEvent.None, 1)
        End If
    End Sub

    ''' <summary>
    ''' Bit 1 of byte 757 is set for any data mode other than index 0. The data mode decides whether
    ''' index data send is allowed and what the sub-daily send box says, so both are refreshed.
    ''' </summary>
    Private Sub DataModeComboBox_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles DataModeComboBox.SelectedIndexChanged
        If DataModeComboBox.Enabled Then
            C4_Memory(757) = (C4_Memory(757) And 254) + IIf(DataModeComboBox.SelectedIndex = 0, 0, CByte(1))
            C4_CQAddWrite(757, 1, CommsEvent.None, 1)

            If CurrentFeatures_C4.SubDailyIndexMsgSend Then UpdateIndexDataSendCB()
            C4_UpdateSubDailyCBsText()
        End If
    End Sub

    ''' <summary>
    ''' Bits 32, 64 and 8 of byte 664 belong to the data, index and error log boxes. Each handler
    ''' keeps the other two bits and the mode bits 16 and 128.
    ''' </summary>
    Private Sub DataCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataCheckBox.CheckedChanged
        If DataCheckBox.Enabled Then
            'sends data message
            C4_Memory(664) = (C4_Memory(664) And 223) + IIf(DataCheckBox.Checked, CByte(32), 0)
            C4_CQAddWrite(664, 1, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub IndexCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndexCheckBox.CheckedChanged
        If IndexCheckBox.Enabled = True Then
            'sends index message
            C4_Memory(664) = (C4_Memory(664) And 191) + IIf(IndexCheckBox.Checked, CByte(64), 0)
            C4_CQAddWrite(664, 1, CommsEvent.None, 1)
        End If
    End Sub

    ''' <summary>
    ''' Clears the tick before disabling, while the box is still enabled, so its handler clears bit
    ''' 16 of byte 521. Disabling first would leave the stored bit set.
    ''' </summary>
    Private Sub UpdateIndexDataSendCB()
        If CurrentFeatures_C4.SolitaryDataMsg AndAlso DataModeComboBox.SelectedIndex = 1 Then
            IndexDataSendCheckBox.Checked = False
            IndexDataSendCheckBox.Enabled = False
        Else
            IndexDataSendCheckBox.Enabled = True
        End If
    End Sub

    Private Sub IndexDataSendCheckBox_CheckedChanged(sender As Object, e As System.EventArgs) Handles IndexDataSendCheckBox.CheckedChanged
        If IndexDataSendCheckBox.Enabled Then
            ' Bit 16 of byte 521 shares the byte with the interval unit flags 128 and 2, which the
            ' interval handler's mask keeps.
            C4_Memory(521) = (C4_Memory(521) And 239) + IIf(IndexDataSendCheckBox.Checked, CByte(16), 0)
            C4_CQAddWrite(521, 1, CommsEvent.None, 1)
        End If
    End Sub

    Private Sub ErrorLogCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErrorLogCheckBox.CheckedChanged
        If ErrorLogCheckBox.Enabled = True Then
            C4_Memory(664) = (C4_Memory(664) And 247) + IIf(ErrorLogCheckBox.Checked, CByte(8), 0)
            C4_CQAddWrite(664, 1, CommsEvent.None, 1)
        End If
    End Sub

    Private Sub ErrorCategoryNUD_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ErrorCategoryNUD.ValueChanged
        If ErrorCategoryNUD.Enabled = True Then
            ' The category goes in the upper four bits, e.g. 3 gives 48 (0x30), so values must
            ' stay within 0-15 to fit the byte. The lower four bits are kept.
            C4_Memory(702) = (C4_Memory(702) And 15) + (ErrorCategoryNUD.Value * 16D)
            C4_CQAddWrite(702, 1, CommsEvent.None, 1)
        End If
    End Sub

End Class
