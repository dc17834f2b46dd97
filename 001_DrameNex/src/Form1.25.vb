' Fills the Remote Comms tab of Form1 from C4_Memory, a byte image of logger memory, as the comms
' thread reports each block read. Each handler decodes fixed addresses and bit masks into check
' boxes, combo boxes, pickers and text boxes, then enables the controls it filled. Where a stored
' value is out of range or clashes with the comms mode, the handler corrects C4_Memory and queues
' a write of those bytes with C4_CQAddWrite. The R02BB handler sets C4_GPRScapable and
' C4_WITScapable, which the R0300 handler, the mode list and C4_RemoteCommsTab_C4_APNsAndWITS then
' read. C4_RemoteCommsTab_C4_APNsAndWITS queues further reads whose completions raise the APN,
' WITS and EnableFillParams handlers, and M02EA is the one handler that writes a control value
' back into memory.
#Region " Imports "

Imports DrameNex.Subroutines
Imports DrameNex.Logger_C4_Protocol
Imports DrameNex.Queues
Imports DrameNex.EventHandlerTypes
Imports DrameNex.Comms

#End Region

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

#Region " Form1: Declarations "

    ''' <summary>
    ''' Channel numbers whose control byte supports LPP; index i matches item i of
    ''' LPPControlChannelsComboBox, so both must keep the same order.
    ''' </summary>
    Dim LPPCapableChannels As New List(Of Int16)
    ''' <summary>
    ''' Looked up with a RemoteCommsMode value, so the array order must follow that enum's order.
    ''' </summary>
    Private RemoteCommsModes() As String = {"CSD", "SMS", "GPRS", "TCP", "Satellite"}   'indexed by RemoteCommsMode
    ''' <summary>
    ''' Passed to ReviewOfficeSMS and ReviewOfficeSMS2 so the office SMS boxes are checked against
    ''' this mode when their blocks arrive.
    ''' </summary>
    Private LastRemoteCommsMode As RemoteCommsMode

    Friend WithEvents C4_SubDailyRxCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C4_SubDailyRxMsgIntervalComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SubDailyRxMsgSyncComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ErrorLogCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents IndexCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents C4_SubDailyDataIntervalComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents PagerSMS2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents PagerSMS5TextBox As System.Windows.Forms.TextBox
    Friend WithEvents PagerSMS3TextBox As System.Windows.Forms.TextBox
    Friend WithEvents PagerSMS4TextBox As System.Windows.Forms.TextBox
    Friend WithEvents DevProfileDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents LPnumberNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents PagerSMS1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents SendDevProfCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CGCLASSModeComboBox As System.Windows.Forms.ComboBox

#End Region

#Region " Form1: Event handlers for Remote Comms Tab "

#Region " Event handlers FOR THIS TAB ONLY as invoked by Comms thread "

    'Event handlers  when ready R0290 block is read from
    Private Function C4_RemoteCommsTab_C4_M0290() As Boolean
        ' Byte 664 packs the send options: bit 32 data, 64 index, 4 clock sync, 8 error log, 2
        ' status, and bits 16 and 128 (mask 144) the comms mode decoded further down.
        DataCheckBox.Checked = (C4_Memory(664) And 32) > 0

        IndexCheckBox.Checked = (C4_Memory(664) And 64) > 0

        ' The clock sync box is set only when the logger's features allow clock adjustment;
        ' otherwise it keeps its current state.
        If CurrentFeatures_C4.ClockAdjustable Then ClockSyncCheckBox.Checked = (C4_Memory(664) And 4) > 0

        ErrorLogCheckBox.Checked = (C4_Memory(664) And 8) > 0

        StatusMsgCheckBox.Checked = (C4_Memory(664) And 2) > 0

        DailyRxMsgCheckBox.Checked = CBool(C4_Memory(523) And 64)
        UpdateDailyRxMsgCB()

        ModemSendOptionsPanel.Enabled = True

        RxMsgCheckBox.Checked = C4_Memory(677) > 0
        RxMsgCheckBox.Enabled = True

        ' Bits 4–6 of byte 527 (mask 112) hold the sub-daily data interval code; zero means
        ' sub-daily data is off.
        Dim Value As Boolean = (C4_Memory(527) And 112) > 0
        C4_SubDailyDataCheckBox.Checked = Value
        C4_SubDailyDataCheckBox.Enabled = True

        If Value = True Then
            C4_SubDailyDataIntervalComboBox.SelectedItem = _
                  C4_GetICB( _
                        CShort((C4_Memory(527) And 112) \ 16), _
                        ((C4_Memory(521) And 2) > 0), _
                        ((C4_Memory(521) And 128) > 0))
            C4_SubDailyDataIntervalComboBox.Enabled = True
        End If
        ' Bit 128 of byte 527 selects the second sync option; the sync combo is set and enabled
        ' even when sub-daily data is off.
        C4_SubDailyDataSyncComboBox.SelectedIndex = IIf((C4_Memory(527) And 128) > 0, 1, 0)
        C4_SubDailyDataSyncComboBox.Enabled = True

        ' Bits 0–2 of byte 527 hold the sub-daily Rx interval code, bit 3 its sync flag.
        Value = (C4_Memory(527) And 7) > 0
        ' Sub-daily Rx is dropped when the mode bits say CSD (664 And 144 = 0) or when WITS is
        ' active; the low nibble is cleared so the logger stops using it.
        If Value And ((C4_Memory(664) And 144) = 0 Or _
                      (C4_WITScapable AndAlso ((C4_Memory(109) And 4) > 0))) Then
            C4_Memory(527) = C4_Memory(527) And &HF0 'clear out-of-fashion data send bits
            C4_CQAddWrite(527, 1, CommsEvent.None, 1)
            ' Forcing Value to False leaves the check box unchecked and skips filling the interval
            ' combo with the value just cleared.
            Value = False 'necessary to prevent initializing comboboxes
        End If
        C4_SubDailyRxCheckBox.Checked = Value
        C4_SubDailyRxCheckBox.Enabled = True
        If Value Then
            ' Same decoding as the data interval, using bits 1 and 64 of byte 521 as the flags.
            C4_SubDailyRxMsgIntervalComboBox.SelectedItem = _
               C4_GetICB( _
                     CShort(C4_Memory(527) And 7), _
                     ((C4_Memory(521) And 1) > 0), _
                     ((C4_Memory(521) And 64) > 0))
            C4_SubDailyRxMsgIntervalComboBox.Enabled = True
        End If
        SubDailyRxMsgSyncComboBox.SelectedIndex = IIf((C4_Memory(527) And 8) > 0, 1, 0)
        SubDailyRxMsgSyncComboBox.Enabled = True

        UpdateRxMsgCB()
        C4_UpdateSubDailyCBsText()

        SecondaryAPNGroupBox.Visible = Logger_C4_Protocol.CurrentFeatures_C4.GPRSAPN2

        ' All LPP controls are left untouched unless at least one channel is LPP-capable.
        If LPPCapableChannels.Count > 0 Then 'LPP is only accessible if at least one of the S/C channels is LPP-capable
            'Find the current LPP-control channel (if any)
            Dim lppcontrolcha As Int16 = FindEnabledLPPControlChannel()
            ' FindEnabledLPPControlChannel returns -1 when no channel has LPP turned on; the first
            ' capable channel is then shown instead.
            If lppcontrolcha = -1 Then lppcontrolcha = LPPCapableChannels(0)  'none found, so use the first LPP-capable control channel
            Dim loggercha As Integer
            ' Finds the combo position of the chosen channel by scanning the parallel
            ' LPPCapableChannels list.
            For loggercha = 0 To LPPControlChannelsComboBox.Items.Count - 1
                If LPPCapableChannels(loggercha) = lppcontrolcha Then
                    LPPControlChannelsComboBox.SelectedIndex = loggercha
                    Exit For
                End If
            Next
            ' Each channel's control byte sits at 656 plus the channel number; bit 8 is LPP enable
            ' and bit 16 is send device profile.
            Dim throwCC As UInt16 = 656 + lppcontrolcha

            ' If the channel was not found, both LPP bits (231 = 255 − 8 − 16) are cleared in
            ' memory and on the logger before the first entry is shown.
            If LPPControlChannelsComboBox.SelectedIndex = -1 Then 'Don't allow invalid data to persist into display.
                'clear the LPP bits of that channel
                C4_Memory(throwCC) = C4_Memory(throwCC) And 231
                C4_CQAddWrite(throwCC, 1, CommsEvent.None, 1)
                'now handle the state that this change presents to the user
                LPPControlChannelsComboBox.SelectedIndex = 0
            End If

            LPPControlChannelsComboBox.Enabled = True
            LPPCheckBox.Checked = CBool(C4_Memory(throwCC) And 8)
            LPPCheckBox.Enabled = True

            SendDevProfCheckBox.Checked = CBool(C4_Memory(throwCC) And 16)

            'cause fix of LPP DP bytes if they are outside day range
            Dim ChangeFlag As Boolean = False
            ' Bytes 667 and 668 are the device profile hour and minute; out-of-range values are
            ' reset to 0 and both bytes are written back together, which also keeps the DateTime
            ' constructor below from throwing.
            If C4_Memory(667) > 23 Then
                C4_Memory(667) = 0
                ChangeFlag = True
            End If
            If C4_Memory(668) > 59 Then
                C4_Memory(668) = 0
                ChangeFlag = True
            End If
            If ChangeFlag = True Then C4_CQAddWrite(667, 2, CommsEvent.None, 1)

            DevProfileDateTimePicker.Value = New DateTime(2000, 1, 1, C4_Memory(667), C4_Memory(668), 0)

            ' Byte 669 is clamped to 1–8 for the numeric box, e.g. 0 becomes 1 and 12 becomes 8,
            ' and memory is rewritten only if clamping changed it.
            Dim tNum As Byte = CByte(C4_Memory(669))  'local copy required to test before establishing logger memory
            tNum = IIf(tNum = 0, 1, IIf(tNum > 8, 8, tNum))
            LPnumberNUD.Value = tNum
            If tNum <> C4_Memory(669) Then
                C4_Memory(669) = tNum
                C4_CQAddWrite(669, 1, CommsEvent.None, 1)
            End If

            ' The LPP detail group is usable only while LPP is ticked.
            LPPGroupBox.Enabled = LPPCheckBox.Checked
        End If

        ' Byte 741 holds the confidence-message setting: a 4-bit interval for the numeric box on
        ' loggers with inactivity messages, otherwise a 3-bit interval code plus a sync flag in
        ' bit 8.
        If CurrentFeatures_C4._5PagerSMSNums Then

            If CurrentFeatures_C4.InactivityConfidMsg Then
                Value = (C4_Memory(741) And 15) > 0
                SendConfigMsgCheckBox.Checked = Value
                SendConfigMsgCheckBox.Enabled = True
                If Value = True Then
                    ConfidMsgIntervalNUD.Value = C4_Memory(741) And 15
                    ConfidMsgIntervalNUD.Enabled = True
                End If
            Else
                ConfidMsgIntervalComboBox.Enabled = True
                ' An interval code of 0 selects the first combo entry; otherwise C4_GetICB maps
                ' the code, with bit 32 of byte 521 as its flag.
                If (C4_Memory(741) And &H7) = 0 Then
                    ConfidMsgIntervalComboBox.SelectedIndex = 0
                Else
                    ConfidMsgIntervalComboBox.SelectedItem = C4_GetICB(CShort(C4_Memory(741) And &H7), ((C4_Memory(521) And 32) > 0), False)
                End If
                ConfidMsgSyncComboBox.SelectedIndex = IIf((C4_Memory(741) And 8) > 0, 1, 0)
                ConfidMsgSyncComboBox.Enabled = True
            End If
        End If

        ' The list is built from the logger's capabilities, so only modes it supports appear; CSD
        ' is not added here.
        With RemoteCommsModeComboBox.Items
            .Add(RemoteCommsModes(RemoteCommsMode.SMS))

            If C4_GPRScapable Then .Add(RemoteCommsModes(RemoteCommsMode.GPRS_IP))

            If C4_GPRScapable AndAlso C4_WITScapable Then .Add(RemoteCommsModes(RemoteCommsMode.WITS))

            If CurrentFeatures_C4.Satellite Then .Add(RemoteCommsModes(RemoteCommsMode.Satellite))
        End With

        ' Only bits 16 and 128 of byte 664 decide the mode: 0 is CSD, 16 is SMS (Satellite if bit
        ' 64 of byte 718 is set on a satellite logger), 128 is GPRS or WITS, and 144 is not
        ' supported.
        Select Case C4_Memory(664) And 144
            Case 0
                RemoteCommsModeComboBox.SelectedItem = RemoteCommsModes(RemoteCommsMode.CSD)
            Case 16
                If CurrentFeatures_C4.Satellite AndAlso (C4_Memory(718) And 64) > 0 Then
                    RemoteCommsModeComboBox.SelectedItem = RemoteCommsModes(RemoteCommsMode.Satellite)
                Else
                    RemoteCommsModeComboBox.SelectedItem = RemoteCommsModes(RemoteCommsMode.SMS)
                End If
            Case 128
                If C4_GPRScapable Then
                    If (C4_WITScapable AndAlso (C4_Memory(109) And 4) > 0) Then
                        RemoteCommsModeComboBox.SelectedItem = RemoteCommsModes(RemoteCommsMode.WITS)
                    Else
                        RemoteCommsModeComboBox.SelectedItem = RemoteCommsModes(RemoteCommsMode.GPRS_IP)
                    End If
                Else
                    ' A GPRS setting on a logger without GPRS is shown as SMS, the comms timer is
                    ' stopped and the user is told; returning True reports this case to the
                    ' caller.
                    RemoteCommsModeComboBox.Enabled = True
                    RemoteCommsModeComboBox.SelectedItem = RemoteCommsModes(RemoteCommsMode.SMS) 'update combobox
                    InCommsTimer = False 'stop the Comms Timer
                    MsgBox("Logger was configured to use GPRS comms but does not support GPRS." & vbCrLf & _
                           "Configuration changed to SMS.", MsgBoxStyle.Exclamation)
                    Return True
                End If
            Case 144
                ' Mode 144 is always replaced, with GPRS when the logger supports it and with SMS
                ' otherwise, and the function returns True as above.
                InCommsTimer = False 'stop the Comms Timer
                RemoteCommsModeComboBox.Enabled = True
                If C4_GPRScapable Then
                    RemoteCommsModeComboBox.SelectedItem = RemoteCommsModes(RemoteCommsMode.GPRS_IP)
                    MsgBox("Logger was configured to use GPRS-EP comms but DrameNex does not support this mode." & vbCrLf & _
                           "Configuration changed to GPRS.", MsgBoxStyle.Exclamation)
                Else
                    RemoteCommsModeComboBox.SelectedItem = RemoteCommsModes(RemoteCommsMode.SMS)
                    MsgBox("Logger was configured to use GPRS comms but does not support GPRS." & vbCrLf & _
                           "Configuration changed to SMS.", MsgBoxStyle.Exclamation)
                End If
                Return True
        End Select
        RemoteCommsModeComboBox.Enabled = True

        ' False means the stored mode was shown unchanged.
        Return False
    End Function

    'Event handlers  when ready R02BB block is read from
    Private Sub C4_RemoteCommsTab_C4_M02BB()
        ' Everything here needs a GSM modem; without one the tab keeps its current values.
        If CurrentFeatures_C4.GSMModem Then
            If C4_SerialNumber > 0 Then
                ' The four message counters are 16-bit values at 706–713, read in the platform's
                ' byte order.
                Dim ResidualMessagesThisMonth As UInt16 = BitConverter.ToUInt16(C4_Memory, 706)
                Dim MsgsLeftBeforeUpdate As UInt16 = BitConverter.ToUInt16(C4_Memory, 708)
                Dim MsgsSentEver As UInt16 = BitConverter.ToUInt16(C4_Memory, 710)
                Dim MsgsSentThisMonth As UInt16 = BitConverter.ToUInt16(C4_Memory, 712)
                ' 65534 marks an unlimited reserve and is shown as text rather than a count.
                If ResidualMessagesThisMonth = 65534 Then  'special case for unlimited reserve
                    MsgReserveLabel.Text = "Unlimited"
                Else
                    ' The count sent this month is subtracted from the reserve, stopping at 0 so
                    ' the unsigned value cannot go below zero.
                    If MsgsSentThisMonth > ResidualMessagesThisMonth Then ResidualMessagesThisMonth = 0 Else ResidualMessagesThisMonth -= MsgsSentThisMonth
                    If ResidualMessagesThisMonth = 0 Then MsgReserveLabel.Text = "0/Undefined" Else MsgReserveLabel.Text = CStr(ResidualMessagesThisMonth)
                End If
                ' Widened to UInt32 so the total cannot overflow 65535.
                MsgsSentLabel.Text = CStr(CUInt(MsgsSentEver) + CUInt(MsgsSentThisMonth))
                If MsgsLeftBeforeUpdate = 65534 Then     'special case for unlimited left before update
                    MsgUpdateLabel.Text = "Unlimited"
                ElseIf MsgsLeftBeforeUpdate = 0 Then
                    MsgUpdateLabel.Text = "Expired/Undefined"
                Else
                    ' The value is split into three two-digit fields: remainder mod 31 plus 1,
                    ' then (mod 372) \ 31 plus 1, then \ 372; e.g. 400 gives 400 Mod 31 = 28 →
                    ' "29", 28 \ 31 = 0 → "01", 400 \ 372 = 1 → "01", shown as "29/01/01".
                    MsgUpdateLabel.Text = CStr((MsgsLeftBeforeUpdate Mod 31) + 1).PadLeft(2, "0") & "/"
                    MsgUpdateLabel.Text &= CStr(((MsgsLeftBeforeUpdate Mod 372) \ 31) + 1).PadLeft(2, "0") & "/"
                    MsgUpdateLabel.Text &= CStr(MsgsLeftBeforeUpdate \ 372).PadLeft(2, "0")
                End If
            Else
                MsgReserveLabel.Text = "n/a (SN undefined)"
            End If

            If CurrentFeatures_C4.GPRS Then
                ' These flags gate the GPRS and WITS handling in the other handlers, so this block
                ' must be read before those handlers run.
                C4_GPRScapable = (C4_Memory(746) And 32) > 0
            End If

            If CurrentFeatures_C4.WITS Then
                C4_WITScapable = (C4_Memory(746) And 128) > 0
            End If

            If CurrentFeatures_C4.ErrorLogCategories Then
                ' The error category is the top nibble of byte 702, giving 0–15.
                ErrorCategoryNUD.Value = (C4_Memory(702) And 240) \ 16
                ErrorCategoryPanel.Enabled = True
            End If

            If C4_ModemAlwaysOnCapable Then
                ModemAlwaysOnCheckBox.Checked = (C4_Memory(747) And 112) > 0
                ModemAlwaysOnCheckBox.Enabled = True

                ' The low nibble of byte 747 is the SMS poll interval in 5-unit steps, e.g. 6
                ' shows 30; when it is 0 the box is set to 30 but stays disabled.
                SMSPollCheckBox.Checked = (C4_Memory(747) And 15) > 0
                SMSPollCheckBox.Enabled = True

                If SMSPollCheckBox.Checked = True Then
                    SMSPollIntervalNUD.Value = (C4_Memory(747) And 15) * 5
                    SMSPollIntervalNUD.Enabled = True
                Else
                    SMSPollIntervalNUD.Value = 30
                End If

                GPRSCSDCheckBox.Checked = (C4_Memory(747) And 128) > 0
                GPRSCSDCheckBox.Enabled = True

                ' 255 in byte 748 means no daily modem reset.
                ResetModemDailyCheckBox.Checked = (C4_Memory(748) < 255)
                ResetModemDailyCheckBox.Enabled = True
                If ResetModemDailyCheckBox.Checked = True Then
                    ' The low 6 bits count half-hours (0–47); 48 or more is replaced with 47 while
                    ' the top two bits are kept, and the byte is written back.
                    If (C4_Memory(748) And &H3F) >= 48 Then 'reset to default time if out of range
                        C4_Memory(748) = (C4_Memory(748) And &HC0) + 47
                        C4_CQAddWrite(748, 1, CommsEvent.None, 1)
                    End If
                    ' Bits 1–5 give the hour and bit 0 adds 30 minutes, e.g. 47 gives (47 And
                    ' &H3E) \ 2 = 23 and 1 × 30 = 30, i.e. 23:30.
                    RegularModemResetTimePicker.Value = New DateTime(2000, 1, 1, (C4_Memory(748) And &H3E) \ 2, (C4_Memory(748) And 1) * 30, 0)
                    RegularModemResetTimePicker.Enabled = True
                Else
                    RegularModemResetTimePicker.Value = New DateTime(2000, 1, 1, 2, 0, 0)
                End If
            End If

            If CurrentFeatures_C4.SolitaryDataMsg Then
                DataModeComboBox.SelectedIndex = IIf((C4_Memory(757) And 1) > 0, 1, 0)
                DataModeComboBox.Enabled = True
            End If
            ' The CGCLASS mode is the low two bits of byte 746; M02EA writes them back in the same
            ' place.
            CGCLASSModeComboBox.SelectedIndex = C4_Memory(746) And 3
            CGCLASSModeComboBox.Enabled = True

        End If
    End Sub

    ' this event handler is invoked when ready to SAVE R02BB block
    Private Sub C4_RemoteCommsTab_C4_M02EA()
        ' Keeps the upper six bits of byte 746 and replaces the low two with the combo index
        ' before queuing the write.
        C4_Memory(746) = (C4_Memory(746) And &HFC) + (CGCLASSModeComboBox.SelectedIndex And 3)
        C4_CQAddWrite(746, 1, CommsEvent.None, 1)
    End Sub

    'Event handler  Ready to process R0300
    Private Sub C4_RemoteCommsTab_C4_M0300()
        ' Three 16-byte data call numbers fill 768–815.
        DataCallNumber1TextBox.Text = MemoryArrayToString(768, 16)
        DataCallNumber2TextBox.Text = MemoryArrayToString(784, 16)
        DataCallNumber3TextBox.Text = MemoryArrayToString(800, 16)
        DataNumbersPanel.Enabled = True


        If CurrentFeatures_C4.GSMModem Then    'this stuff only available for GSM modem equipped loggers
            If C4_GPRScapable Then
                ' On GPRS loggers the same bytes are read as a 32-byte server URL (768–799) and a
                ' 5-character port (800–804).
                ServerURLTextBox.Text = MemoryArrayToString(768, 32)
                ServerPortTextBox.Text = MemoryArrayToString(800, 5)
                ServerGroupBox.Enabled = True
            End If

            If CurrentFeatures_C4.APNandIPmodes Then
                APNmodeComboBox.SelectedIndex = IIf((C4_Memory(814) And 1) > 0, 1, 0)
                APNmodeComboBox.Enabled = True
                IPmodeComboBox.SelectedIndex = IIf((C4_Memory(814) And 2) > 0, 1, 0)
                IPmodeComboBox.Enabled = True
            End If
            PagerSMS1TextBox.Text = MemoryArrayToString(816, 16)
            PagerSMS1TextBox.Enabled = True
            OfficeSMSTextBox.Text = MemoryArrayToString(832, 16)
            OfficeSMSTextBox.Enabled = True
            ' Must follow setting the office SMS text, since ReviewOfficeSMS fills it only when it
            ' is empty.
            ReviewOfficeSMS(LastRemoteCommsMode)
            OwnNumberTextBox.Text = MemoryArrayToString(848, 16)
            OwnNumberTextBox.Enabled = True
            Dim tStr As String = MemoryArrayToString(864, 16)
            IMSITextBox.Text = tStr
            ' The network name is looked up from the IMSI text just read.
            NetworkLabel.Text = FindNetworkFromIMSI(tStr).LongNameAndCountry
        End If
    End Sub

    'Event handlers  when ready to process R0370
    Private Sub C4_RemoteCommsTab_C4_M0370()
        PagerSMS2TextBox.Text = MemoryArrayToString(880, 16)
        PagerSMS3TextBox.Text = MemoryArrayToString(896, 16)
        PagerSMS4TextBox.Text = MemoryArrayToString(912, 16)
        PagerSMS5TextBox.Text = MemoryArrayToString(928, 16)
        ' The extra pager numbers stay disabled while IsLPPGPRS returns True.
        PagerSMSExtraPanel.Enabled = Not (IsLPPGPRS())
    End Sub

    'Event handler  Ready to process R03C0
    Private Sub C4_RemoteCommsTab_C4_M03C0()
        ' Primary APN server, user and password occupy 960–1039, matching the 80-byte read queued
        ' in C4_RemoteCommsTab_C4_APNsAndWITS.
        APNserverTextBox.Text = MemoryArrayToString(960, 32)
        APNuserTextBox.Text = MemoryArrayToString(992, 32)
        APNpasswordTextBox.Text = MemoryArrayToString(1024, 16)
        PrimaryAPNGroupBox.Enabled = True
    End Sub

    Private Sub C4_RemoteCommsTab_C4_M0430()
        ' Secondary APN fields are three 16-byte strings at 1072–1119, matching the 48-byte read.
        APN2serverTextBox.Text = MemoryArrayToString(1072, 16)
        APN2userTextBox.Text = MemoryArrayToString(1088, 16)
        APN2passwordTextBox.Text = MemoryArrayToString(1104, 16)
        SecondaryAPNGroupBox.Enabled = True
    End Sub

    Private Sub C4_RemoteCommsTab_C4_M0460()
        OfficeSMS2TextBox.Text = MemoryArrayToString(1120, 16)
        ReviewOfficeSMS2(LastRemoteCommsMode)
    End Sub
    ''' <summary>
    ''' In Satellite mode an empty office SMS number gets a fixed default; other modes and filled
    ''' boxes are left as they are.
    ''' </summary>
    Private Sub ReviewOfficeSMS(ByVal cm As RemoteCommsMode)
        If cm = RemoteCommsMode.Satellite AndAlso (OfficeSMSTextBox.Text = "") Then
            OfficeSMSTextBox.Text = "81714"
        End If
    End Sub

    ''' <summary>
    ''' Satellite mode does not use the second office number, so it is cleared and disabled; in
    ''' every other mode the box stays enabled with its text.
    ''' </summary>
    Private Sub ReviewOfficeSMS2(ByVal cm As RemoteCommsMode)
        OfficeSMS2TextBox.Enabled = True

        Select Case cm
            Case RemoteCommsMode.Satellite  'textbox not supported in satellite
                If OfficeSMS2TextBox.Text <> "" Then OfficeSMS2TextBox.Text = ""
                OfficeSMS2TextBox.Enabled = False
        End Select
    End Sub

    Private Sub C4_RemoteCommsTab_C4_M0477()
        ' The ICCID is a 20-character string at 1143, and the issuer is looked up from it.
        ICCIDTextBox.Text = MemoryArrayToString(1143, 20)
        IssuerLabel.Text = FindSIMIssuerFromICCID(ICCIDTextBox.Text).LongNameAndCountry
    End Sub


    Private Sub C4_RemoteCommsTab_C4_M0850()
        GPRSCSD1TextBox.Text = MemoryArrayToString(2128, 16)
        GPRSCSD1TextBox.Enabled = True
        GPRSCSD2TextBox.Text = MemoryArrayToString(2144, 16)
        GPRSCSD2TextBox.Enabled = True
    End Sub

    Private Sub C4_RemoteCommsTab_C4_M2010()
        ' Four WITS entries of 53 bytes each start at 8208, each a 48-byte URL followed by a
        ' 5-byte port, which is why the read below asks for 4 × 53 = 212 bytes.
        WITSServerURL1TextBox.Text = MemoryArrayToString(8208, 48)
        WITSServerURL2TextBox.Text = MemoryArrayToString(8261, 48)
        WITSServerURL3TextBox.Text = MemoryArrayToString(8314, 48)
        WITSServerURL4TextBox.Text = MemoryArrayToString(8367, 48)
        WITSPort1TextBox.Text = MemoryArrayToString(8256, 5)
        WITSPort2TextBox.Text = MemoryArrayToString(8309, 5)
        WITSPort3TextBox.Text = MemoryArrayToString(8362, 5)
        WITSPort4TextBox.Text = MemoryArrayToString(8415, 5)
        WITSServerGroupBox.Enabled = True
    End Sub

    Private Sub C4_RemoteCommsTab_C4_APNsAndWITS()
        If C4_GPRScapable Then
            ' Each read raises the matching handler when its data arrives; EnableFillParams is
            ' queued after the APN reads so the fill button is enabled only after they are
            ' processed.
            C4_CQAddRead(960, 80, CommsEvent.C4_M03C0, 1)
            If CurrentFeatures_C4.GPRSAPN2 Then C4_CQAddRead(1072, 48, CommsEvent.C4_M0430, 1)
            CommsQueue_AddCommand(Nothing, CommsEvent.C4_EnableFillParams, 1)
        End If

        If C4_WITScapable Then
            C4_CQAddRead(8208, 212, CommsEvent.C4_M2010, 1)
        End If
    End Sub

    Private Sub C4_RemoteCommsTab_C4_EnableFillParams()
        FillParamsButton.Enabled = True
    End Sub

    Private Sub C4_RemoteCommsTab_C4_HWCFGRead()
        Dim HardwareType As Byte = C4_Memory(20493)
        ' The bypass code is a 24-bit big-endian value built from bytes 20549–20551.
        Dim BypassCode As UInt32 = CUInt(C4_Memory(20549) * 65536 + C4_Memory(20550) * 256 + C4_Memory(20551))
        ' The text is set only for a code that is neither 0 nor all ones (16777215) and for
        ' hardware types 2 to 7; otherwise the label keeps its previous text.
        If BypassCode > 0 And BypassCode < 16777215 And (HardwareType >= 2 And HardwareType <= 7) Then
            ' Shown as six hex digits with every F removed; three or fewer digits left are
            ' labelled country, more are labelled network, e.g. &H123FFF gives "123", a country.
            Dim BypassStr As String = BypassCode.ToString("X6").Replace("F", "")
            MCRBypassLabel.Text = "Message reserve bypass enabled for " + IIf(BypassStr.Length <= 3, "country", "network") + " " + BypassStr
        End If
    End Sub

#End Region


#End Region

End Class 'form1
