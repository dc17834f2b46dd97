' Keeps a local byte-array image of the logger's channel tables and digital alarm table
' (N4_Tables) in step with the controls on the channels and digital alarms tabs. Each control's
' Tag carries the channel number, the alarm bit, or both; a handler uses it to find the table
' through N4_ChannelDataTables or DigitalAlarmsTableNumber, patches a fixed byte offset, and
' queues a write of just those bytes with N4_CQAddWrite. When scaling changes, the handler also
' rebuilds the channel's Scaling from the table and refreshes the dependent displays. Reads go the
' other way: a queued read names a CommsEvent, and when the reply arrives the matching method
' copies bytes back into controls. Handlers act only when sender.Enabled is true, so code that
' fills controls while they are disabled sends nothing to the device.
Imports System.IO.Ports
Imports System.Math
Imports System.Web

Imports System.Device
Imports System.Device.Location
Imports System.Management

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter
#Region " N4 Channels tab "
    ''' <summary>
    ''' Writes the channel range as a 3-byte float at table offsets 6 to 8, then rebuilds Scaling
    ''' from the table so the range column, live value, offset and thresholds redraw. When byte 3 is
    ''' 10, the value is first multiplied by &amp;H7FFE: text "2.5" stores 2.5 × 32766 = 81915.
    ''' </summary>
    Private Sub N4_ChannelsTab_RangeTextBoxes_TextChanged(ByVal sender As TextBox, ByVal e As EventArgs) Handles _
        A1_RangeTextBox.TextChanged, A2_RangeTextBox.TextChanged, A3_RangeTextBox.TextChanged, A4_RangeTextBox.TextChanged, _
        C1_RangeTextBox.TextChanged, C2_RangeTextBox.TextChanged, C3_RangeTextBox.TextChanged, C4_RangeTextBox.TextChanged, _
        DF_RangeTextBox.TextChanged
        If sender.Enabled Then
            Dim thischannel As Int16 = sender.Tag

            Dim tabnum As Byte = N4_ChannelDataTables(thischannel)
            Dim table As Byte() = N4_Tables(tabnum)

            Dim temp As Single
            ' Val reads only the leading numeric part, so empty text gives 0 and "1.2.3" gives
            ' 1.2.
            temp = Val(sender.Text)
            If table(3) = 10 Then
                temp *= &H7FFE
            End If
            N4_SingleTo3ByteFloat(temp, table, 6)
            N4_CQAddWrite(tabnum, 6, 3, EventHandlerTypes.CommsEvent.None, CommPriority.WriteDataWithReceipt_UserRequest)

            N4_TableToScaling(table, Scaling(thischannel))
            ScalingChanged(thischannel, True)
        End If
    End Sub

    Private Sub N4_ChannelsTab_RangeTextBoxes_KeyPress(ByVal sender As TextBox, ByVal e As KeyPressEventArgs) Handles _
        A1_RangeTextBox.KeyPress, A2_RangeTextBox.KeyPress, A3_RangeTextBox.KeyPress, A4_RangeTextBox.KeyPress, _
        C1_RangeTextBox.KeyPress, C2_RangeTextBox.KeyPress, C3_RangeTextBox.KeyPress, C4_RangeTextBox.KeyPress, _
        DF_RangeTextBox.KeyPress
        e.Handled = Not (e.KeyChar < " " Or (e.KeyChar >= "0" And e.KeyChar <= "9") Or e.KeyChar = "-" Or e.KeyChar = ".")
    End Sub

    Private Sub N4_ChannelsTab_UnitComboBoxes_SelectedIndexChanged(ByVal sender As ComboBox, ByVal e As EventArgs) Handles _
        A1_UnitComboBox.SelectedIndexChanged, A2_UnitComboBox.SelectedIndexChanged, A3_UnitComboBox.SelectedIndexChanged, _
        A4_UnitComboBox.SelectedIndexChanged, C1_UnitComboBox.SelectedIndexChanged, C2_UnitComboBox.SelectedIndexChanged, _
        C3_UnitComboBox.SelectedIndexChanged, C4_UnitComboBox.SelectedIndexChanged, DF_UnitComboBox.SelectedIndexChanged
        If sender.Enabled Then
            Dim thischannel As Int16 = sender.Tag

            Dim tabnum As Byte = N4_ChannelDataTables(thischannel)
            Dim table As Byte() = N4_Tables(tabnum)

            ' Byte 9 holds the unit code. After rescaling, the loop refreshes all nine channel
            ' names (0 to 8), not only this channel's.
            table(9) = N4_GetUnitFromText(sender.Text)
            N4_CQAddWrite(tabnum, 9, 1, EventHandlerTypes.CommsEvent.None, CommPriority.WriteDataWithReceipt_UserRequest)

            N4_TableToScaling(table, Scaling(thischannel))
            ScalingChanged(thischannel, True)

            For ci As Int16 = 0 To 8
                Update_N4_ChannelsTab_Name(ci)
            Next
        End If
    End Sub

    Private Sub N4_ChannelsTab_RateComboBoxes_SelectedIndexChanged(ByVal sender As ComboBox, ByVal e As EventArgs) Handles _
        A1_RateComboBox.SelectedIndexChanged, A2_RateComboBox.SelectedIndexChanged, A3_RateComboBox.SelectedIndexChanged, A4_RateComboBox.SelectedIndexChanged, _
        C1_RateComboBox.SelectedIndexChanged, C2_RateComboBox.SelectedIndexChanged, C3_RateComboBox.SelectedIndexChanged, C4_RateComboBox.SelectedIndexChanged, _
        DF_RateComboBox.SelectedIndexChanged
        If sender.Enabled Then
            Dim thischannel As Int16 = CShort(sender.Tag)

            Dim tabnum As Byte = N4_ChannelDataTables(thischannel)
            Dim table As Byte() = N4_Tables(tabnum)

            ' The rate is stored big-endian in bytes 4 and 5. For example, 300 = &H012C gives
            ' table(4) = 1 and table(5) = &H2C, and both bytes are sent in one 2-byte write.
            Dim newrate As UInt16 = GetRateFromCB(sender)
            table(4) = newrate >> 8
            table(5) = newrate And &HFF
            N4_CQAddWrite(tabnum, 4, 2, EventHandlerTypes.CommsEvent.None, CommPriority.WriteDataWithReceipt_UserRequest)

            MyForm1.LVUpdateColumn(N4_ChannelsTab_ListView, 3, LVColumnType.Rate, thischannel, True)

            N4_UpdateIoFStartTime()           ' the channel tab rate affects things in the IoF
            N4_UpdateIoFEndTime()
        End If
    End Sub

    ''' <summary>
    ''' Handles only A1 to A4, which matches the thischannel &lt; 4 test in
    ''' ScalingChanged_N4_ChannelsTab that configures these NUDs.
    ''' </summary>
    Private Sub N4_ChannelsTab_OffsetNUD_ValueChanged(ByVal sender As NumericUpDown, ByVal e As EventArgs) Handles _
        A1_OffsetNUD.ValueChanged, A2_OffsetNUD.ValueChanged, A3_OffsetNUD.ValueChanged, A4_OffsetNUD.ValueChanged
        ' Writing sender.Value below raises ValueChanged again. This Static flag makes that nested
        ' call do nothing, so the snapped value is neither re-rounded nor written twice.
        Static AllowUpdate As Boolean = True
        If sender.Enabled And AllowUpdate Then
            Dim thischannel As Int16 = CShort(sender.Tag)

            Dim tabnum As Byte = N4_ChannelDataTables(thischannel)
            Dim table As Byte() = N4_Tables(tabnum)

            Dim offsetres As Double = Abs(Resolution(1, Scaling(thischannel)))
            ' Converts the entered value to a whole number of resolution steps, rounding on
            ' conversion to Int16. With resolution 0.5, an entry of 1.3 gives 2.6, which becomes 3
            ' steps, and the box snaps to 1.5.
            Dim therow As Int16 = Convert.ToDouble(sender.Value) / offsetres

            AllowUpdate = False
            sender.Value = CDec(therow * offsetres)
            AllowUpdate = True
            DiscardReadInFlight = True      ' next response will not have been with this offset value, so ignore it
            ' Stores the signed step count in two's complement: -3 becomes 253. The NUD limits of
            ' -128 to 127 steps keep it within one byte.
            table(18) = IIf(therow < 0, 256 + therow, therow)
            N4_CQAddWrite(tabnum, 18, 1, EventHandlerTypes.CommsEvent.None, CommPriority.WriteDataWithReceipt_KeepSerialOrder)
            ' Scaling keeps the offset negated. The threshold handlers add it back, and
            ' ScalingChanged_N4_ChannelsTab shows -InputOffset.
            Scaling(thischannel).InputOffset = -therow

            ScalingChanged(thischannel, True)
        End If
    End Sub

    Private Sub N4_ChannelsTab_High_ThresholdNUD_ValueChanged(ByVal sender As NumericUpDown, ByVal e As EventArgs) Handles _
        A1_High_ThresholdNUD.ValueChanged, A2_High_ThresholdNUD.ValueChanged, A3_High_ThresholdNUD.ValueChanged, A4_High_ThresholdNUD.ValueChanged, _
        C1_High_ThresholdNUD.ValueChanged, C2_High_ThresholdNUD.ValueChanged, C3_High_ThresholdNUD.ValueChanged, C4_High_ThresholdNUD.ValueChanged, _
        DF_High_ThresholdNUD.ValueChanged
        Static AllowUpdate As Boolean = True
        If sender.Enabled And AllowUpdate Then
            Dim thischannel As Int16 = CShort(sender.Tag)

            Dim tabnum As Byte = N4_ChannelDataTables(thischannel)
            Dim table As Byte() = N4_Tables(tabnum)

            Dim offsetres As Double = Abs(Resolution(1, Scaling(thischannel)))
            ' Thresholds are stored in raw steps with the input offset included. With resolution
            ' 0.5 and InputOffset -3, an entry of 10 gives 20 + (-3) = 17 in byte 13. The box then
            ' shows (17 + 3) × 0.5 = 10. Conversion to Byte rounds, and a result outside 0 to 255
            ' raises OverflowException.
            Dim therow As Byte = Convert.ToDouble(sender.Value) / offsetres + Scaling(thischannel).InputOffset

            AllowUpdate = False
            ' Redisplays the value rebuilt from the stored byte, so the box shows exactly what
            ' will be written. The Static flag stops this assignment from re-entering the handler.
            sender.Value = CDec((therow - Scaling(thischannel).InputOffset) * offsetres)
            AllowUpdate = True
            DiscardReadInFlight = True      ' next response will not have been with this threshold value, so ignore it
            table(13) = therow
            N4_CQAddWrite(tabnum, 13, 1, EventHandlerTypes.CommsEvent.None, CommPriority.WriteDataWithReceipt_KeepSerialOrder)
        End If
    End Sub

    Private Sub N4_ChannelsTab_Low_ThresholdNUD_ValueChanged(ByVal sender As NumericUpDown, ByVal e As EventArgs) Handles _
        A1_Low_ThresholdNUD.ValueChanged, A2_Low_ThresholdNUD.ValueChanged, A3_Low_ThresholdNUD.ValueChanged, A4_Low_ThresholdNUD.ValueChanged, _
        C1_Low_ThresholdNUD.ValueChanged, C2_Low_ThresholdNUD.ValueChanged, C3_Low_ThresholdNUD.ValueChanged, C4_Low_ThresholdNUD.ValueChanged, _
        DF_Low_ThresholdNUD.ValueChanged
        Static AllowUpdate As Boolean = True
        If sender.Enabled And AllowUpdate Then
            Dim thischannel As Int16 = CShort(sender.Tag)

            Dim tabnum As Byte = N4_ChannelDataTables(thischannel)
            Dim table As Byte() = N4_Tables(tabnum)

            Dim offsetres As Double = Abs(Resolution(1, Scaling(thischannel)))
            ' Same conversion as the high threshold handler, but the result goes to byte 12
            ' instead of 13.
            Dim therow As Byte = Convert.ToDouble(sender.Value) / offsetres + Scaling(thischannel).InputOffset

            AllowUpdate = False
            sender.Value = CDec((therow - Scaling(thischannel).InputOffset) * offsetres)
            AllowUpdate = True
            DiscardReadInFlight = True      ' next response will not have been with this threshold value, so ignore it
            table(12) = therow
            N4_CQAddWrite(tabnum, 12, 1, EventHandlerTypes.CommsEvent.None, CommPriority.WriteDataWithReceipt_KeepSerialOrder)
        End If
    End Sub

    Private Sub N4_ChannelsTab_AlarmEnableCheckBox_CheckedChanged(ByVal sender As CheckBox, ByVal e As System.EventArgs) Handles _
            A1_NALow_AlarmEnableCheckBox.CheckedChanged, A1_High_AlarmEnableCheckBox.CheckedChanged, A1_CurLow_AlarmEnableCheckBox.CheckedChanged,
            A1_CurHigh_AlarmEnableCheckBox.CheckedChanged, A1_Low_AlarmEnableCheckBox.CheckedChanged, A1_NAHigh_AlarmEnableCheckBox.CheckedChanged,
            A2_NALow_AlarmEnableCheckBox.CheckedChanged, A2_High_AlarmEnableCheckBox.CheckedChanged, A2_CurLow_AlarmEnableCheckBox.CheckedChanged,
            A2_CurHigh_AlarmEnableCheckBox.CheckedChanged, A2_Low_AlarmEnableCheckBox.CheckedChanged, A2_NAHigh_AlarmEnableCheckBox.CheckedChanged,
            A3_NALow_AlarmEnableCheckBox.CheckedChanged, A3_High_AlarmEnableCheckBox.CheckedChanged, A3_CurLow_AlarmEnableCheckBox.CheckedChanged,
            A3_CurHigh_AlarmEnableCheckBox.CheckedChanged, A3_Low_AlarmEnableCheckBox.CheckedChanged, A3_NAHigh_AlarmEnableCheckBox.CheckedChanged,
            A4_NALow_AlarmEnableCheckBox.CheckedChanged, A4_High_AlarmEnableCheckBox.CheckedChanged, A4_CurLow_AlarmEnableCheckBox.CheckedChanged,
            A4_CurHigh_AlarmEnableCheckBox.CheckedChanged, A4_Low_AlarmEnableCheckBox.CheckedChanged, A4_NAHigh_AlarmEnableCheckBox.CheckedChanged,
            C1_NALow_AlarmEnableCheckBox.CheckedChanged, C1_High_AlarmEnableCheckBox.CheckedChanged, C1_CurLow_AlarmEnableCheckBox.CheckedChanged,
            C1_CurHigh_AlarmEnableCheckBox.CheckedChanged, C1_Low_AlarmEnableCheckBox.CheckedChanged, C1_NAHigh_AlarmEnableCheckBox.CheckedChanged,
            C2_NALow_AlarmEnableCheckBox.CheckedChanged, C2_High_AlarmEnableCheckBox.CheckedChanged, C2_CurLow_AlarmEnableCheckBox.CheckedChanged,
            C2_CurHigh_AlarmEnableCheckBox.CheckedChanged, C2_Low_AlarmEnableCheckBox.CheckedChanged, C2_NAHigh_AlarmEnableCheckBox.CheckedChanged,
            C3_NALow_AlarmEnableCheckBox.CheckedChanged, C3_High_AlarmEnableCheckBox.CheckedChanged, C3_CurLow_AlarmEnableCheckBox.CheckedChanged,
            C3_CurHigh_AlarmEnableCheckBox.CheckedChanged, C3_Low_AlarmEnableCheckBox.CheckedChanged, C3_NAHigh_AlarmEnableCheckBox.CheckedChanged,
            C4_NALow_AlarmEnableCheckBox.CheckedChanged, C4_High_AlarmEnableCheckBox.CheckedChanged, C4_CurLow_AlarmEnableCheckBox.CheckedChanged,
            C4_CurHigh_AlarmEnableCheckBox.CheckedChanged, C4_Low_AlarmEnableCheckBox.CheckedChanged, C4_NAHigh_AlarmEnableCheckBox.CheckedChanged,
            DF_NALow_AlarmEnableCheckBox.CheckedChanged, DF_High_AlarmEnableCheckBox.CheckedChanged, DF_CurLow_AlarmEnableCheckBox.CheckedChanged,
            DF_CurHigh_AlarmEnableCheckBox.CheckedChanged, DF_Low_AlarmEnableCheckBox.CheckedChanged, DF_NAHigh_AlarmEnableCheckBox.CheckedChanged

        If sender.Enabled Then
            ' tagged with: low byte = alarm mask, high byte = channel number
            Dim bitmask As Byte = sender.Tag And &HFF
            Dim thischannel As Int16 = sender.Tag >> 8

            Dim tabnum As Byte = N4_ChannelDataTables(thischannel)
            Dim table As Byte() = N4_Tables(tabnum)

            DiscardReadInFlight = True      ' next response will not have been with this enable flag, so ignore it
            ' Not binds tighter than And, and And binds tighter than Or. So the flag byte keeps
            ' every other bit and only the masked bit follows the checkbox.
            table(20) = table(20) And Not bitmask Or IIf(sender.Checked, bitmask, 0)       ' changing one of the 8 enable flags
            ' The N4_ChannelsTabUpdate completion event is requested so the tab refreshes from the
            ' device once the write is acknowledged.
            N4_CQAddWrite(tabnum, 20, 1, EventHandlerTypes.CommsEvent.N4_ChannelsTabUpdate, CommPriority.WriteDataWithReceipt_KeepSerialOrder)
        End If
    End Sub

    Private Sub N4_ChannelsTab_ClearButton_Click(ByVal sender As Button, ByVal e As EventArgs) Handles _
        A1_NALow_ClearButton.Click, A2_NALow_ClearButton.Click, A3_NALow_ClearButton.Click, A4_NALow_ClearButton.Click, _
        C1_NALow_ClearButton.Click, C2_NALow_ClearButton.Click, C3_NALow_ClearButton.Click, C4_NALow_ClearButton.Click, _
        DF_NALow_ClearButton.Click, _
        A1_CurLow_ClearButton.Click, A2_CurLow_ClearButton.Click, A3_CurLow_ClearButton.Click, A4_CurLow_ClearButton.Click, _
        C1_CurLow_ClearButton.Click, C2_CurLow_ClearButton.Click, C3_CurLow_ClearButton.Click, C4_CurLow_ClearButton.Click, _
        DF_CurLow_ClearButton.Click,
        A1_CurHigh_ClearButton.Click, A2_CurHigh_ClearButton.Click, A3_CurHigh_ClearButton.Click, A4_CurHigh_ClearButton.Click, _
        C1_CurHigh_ClearButton.Click, C2_CurHigh_ClearButton.Click, C3_CurHigh_ClearButton.Click, C4_CurHigh_ClearButton.Click, _
        DF_CurHigh_ClearButton.Click, _
        A1_Low_ClearButton.Click, A2_Low_ClearButton.Click, A3_Low_ClearButton.Click, A4_Low_ClearButton.Click, _
        C1_Low_ClearButton.Click, C2_Low_ClearButton.Click, C3_Low_ClearButton.Click, C4_Low_ClearButton.Click, _
        DF_Low_ClearButton.Click, _
        A1_High_ClearButton.Click, A2_High_ClearButton.Click, A3_High_ClearButton.Click, A4_High_ClearButton.Click, _
        C1_High_ClearButton.Click, C2_High_ClearButton.Click, C3_High_ClearButton.Click, C4_High_ClearButton.Click, _
        DF_High_ClearButton.Click, _
        A1_NAHigh_ClearButton.Click, A2_NAHigh_ClearButton.Click, A3_NAHigh_ClearButton.Click, A4_NAHigh_ClearButton.Click,
        C1_NAHigh_ClearButton.Click, C2_NAHigh_ClearButton.Click, C3_NAHigh_ClearButton.Click, C4_NAHigh_ClearButton.Click,
        DF_NAHigh_ClearButton.Click


        If sender.Enabled Then
            ' tagged with: low byte = alarm mask, high byte = channel number
            Dim bitmask As Byte = sender.Tag And &HFF
            Dim thischannel As Int16 = sender.Tag >> 8

            Dim tabnum As Byte = N4_ChannelDataTables(thischannel)
            Dim table As Byte() = N4_Tables(tabnum)

            DiscardReadInFlight = True      ' next response will not have been with this flag cleared, so ignore it
            ' A clear button can only reset its bit in byte 19; nothing here sets it. The update
            ' event then refreshes the tab.
            table(19) = table(19) And Not bitmask
            N4_CQAddWrite(tabnum, 19, 1, EventHandlerTypes.CommsEvent.N4_ChannelsTabUpdate, CommPriority.WriteDataWithReceipt_KeepSerialOrder)
        End If
    End Sub

    Private Sub N4_ChannelsTab_DialOnAlarmCheckBox_CheckedChanged(ByVal sender As CheckBox, ByVal e As System.EventArgs) Handles _
        A1_NALow_DialOnAlarmCheckBox.CheckedChanged, A1_CurLow_DialOnAlarmCheckBox.CheckedChanged, A1_High_DialOnAlarmCheckBox.CheckedChanged,
        A1_Low_DialOnAlarmCheckBox.CheckedChanged, A1_CurHigh_DialOnAlarmCheckBox.CheckedChanged, A1_NAHigh_DialOnAlarmCheckBox.CheckedChanged,
        A2_NALow_DialOnAlarmCheckBox.CheckedChanged, A2_CurLow_DialOnAlarmCheckBox.CheckedChanged, A2_High_DialOnAlarmCheckBox.CheckedChanged,
        A2_Low_DialOnAlarmCheckBox.CheckedChanged, A2_CurHigh_DialOnAlarmCheckBox.CheckedChanged, A2_NAHigh_DialOnAlarmCheckBox.CheckedChanged,
        A3_NALow_DialOnAlarmCheckBox.CheckedChanged, A3_CurLow_DialOnAlarmCheckBox.CheckedChanged, A3_High_DialOnAlarmCheckBox.CheckedChanged,
        A3_Low_DialOnAlarmCheckBox.CheckedChanged, A3_CurHigh_DialOnAlarmCheckBox.CheckedChanged, A3_NAHigh_DialOnAlarmCheckBox.CheckedChanged,
        A4_NALow_DialOnAlarmCheckBox.CheckedChanged, A4_CurLow_DialOnAlarmCheckBox.CheckedChanged, A4_High_DialOnAlarmCheckBox.CheckedChanged,
        A4_Low_DialOnAlarmCheckBox.CheckedChanged, A4_CurHigh_DialOnAlarmCheckBox.CheckedChanged, A4_NAHigh_DialOnAlarmCheckBox.CheckedChanged,
        C1_NALow_DialOnAlarmCheckBox.CheckedChanged, C1_CurLow_DialOnAlarmCheckBox.CheckedChanged, C1_High_DialOnAlarmCheckBox.CheckedChanged,
        C1_Low_DialOnAlarmCheckBox.CheckedChanged, C1_CurHigh_DialOnAlarmCheckBox.CheckedChanged, C1_NAHigh_DialOnAlarmCheckBox.CheckedChanged,
        C2_NALow_DialOnAlarmCheckBox.CheckedChanged, C2_CurLow_DialOnAlarmCheckBox.CheckedChanged, C2_High_DialOnAlarmCheckBox.CheckedChanged,
        C2_Low_DialOnAlarmCheckBox.CheckedChanged, C2_CurHigh_DialOnAlarmCheckBox.CheckedChanged, C2_NAHigh_DialOnAlarmCheckBox.CheckedChanged,
        C3_NALow_DialOnAlarmCheckBox.CheckedChanged, C3_CurLow_DialOnAlarmCheckBox.CheckedChanged, C3_High_DialOnAlarmCheckBox.CheckedChanged,
        C3_Low_DialOnAlarmCheckBox.CheckedChanged, C3_CurHigh_DialOnAlarmCheckBox.CheckedChanged, C3_NAHigh_DialOnAlarmCheckBox.CheckedChanged,
        C4_NALow_DialOnAlarmCheckBox.CheckedChanged, C4_CurLow_DialOnAlarmCheckBox.CheckedChanged, C4_High_DialOnAlarmCheckBox.CheckedChanged,
        C4_Low_DialOnAlarmCheckBox.CheckedChanged, C4_CurHigh_DialOnAlarmCheckBox.CheckedChanged, C4_NAHigh_DialOnAlarmCheckBox.CheckedChanged,
        DF_NALow_DialOnAlarmCheckBox.CheckedChanged, DF_CurLow_DialOnAlarmCheckBox.CheckedChanged, DF_High_DialOnAlarmCheckBox.CheckedChanged,
        DF_Low_DialOnAlarmCheckBox.CheckedChanged, DF_CurHigh_DialOnAlarmCheckBox.CheckedChanged, DF_NAHigh_DialOnAlarmCheckBox.CheckedChanged

        If sender.Enabled Then
            ' tagged with: low byte = alarm mask, high byte = channel number
            Dim bitmask As Byte = sender.Tag And &HFF
            Dim thischannel As Int16 = sender.Tag >> 8

            Dim tabnum As Byte = N4_ChannelDataTables(thischannel)
            Dim table As Byte() = N4_Tables(tabnum)

            DiscardReadInFlight = True      ' next response will not have been with this flag, so ignore it
            ' Same read-modify-write as the enable flags, on byte 21. No completion event is
            ' requested, so no refresh follows.
            table(21) = table(21) And Not bitmask Or IIf(sender.Checked, bitmask, 0)       ' changing one of the 8 dial-on-alarm flags
            N4_CQAddWrite(tabnum, 21, 1, EventHandlerTypes.CommsEvent.None, CommPriority.WriteDataWithReceipt_KeepSerialOrder)
        End If
    End Sub

    ' Calibrate button
    Private Sub Channels_TabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles N4_Channels_TabControl.SelectedIndexChanged
        UpdateCalibrateButton()
    End Sub

    ''' <summary>
    ''' Starts disabled. It enables only when IsTellano is set and the chosen channel is 0 to 3. On
    ''' the summary tab the channel comes from a list item's Tag, either the only item or exactly
    ''' one selected item; any other selection exits and leaves the button disabled.
    ''' </summary>
    Private Sub UpdateCalibrateButton()
        N4_CalibrateButton.Enabled = False
        If CurrentFeatures_N4.IsTellano Then
            Dim thischan As Int16
            If N4_Channels_TabControl.SelectedTab Is C4_Channels_SummaryTab Then
                Dim thelvindex As Int16
                If N4_ChannelsTab_ListView.Items.Count = 1 Then
                    thelvindex = 0
                ElseIf N4_ChannelsTab_ListView.SelectedIndices.Count = 1 Then
                    thelvindex = N4_ChannelsTab_ListView.SelectedIndices(0)
                Else
                    Exit Sub
                End If
                thischan = N4_ChannelsTab_ListView.Items(thelvindex).Tag
            Else
                thischan = N4_Channels_TabControl.SelectedTab.Tag
            End If

            If thischan <= 3 Then
                N4_CalibrateButton.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works out the channel the same way as UpdateCalibrateButton. SelectedIndices(0) is reached
    ''' only when the list has more than one item, which relies on the button having been enabled
    ''' only with exactly one selection.
    ''' </summary>
    Private Sub N4_CalibrateButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles N4_CalibrateButton.Click
        FormInUse = True

        Calibrate_N4_Obj = New CalibrateForm_N4

        If N4_Channels_TabControl.SelectedTab Is C4_Channels_SummaryTab Then
            Dim thechanlv As Int16
            If N4_ChannelsTab_ListView.Items.Count = 1 Then
                thechanlv = 0
            Else
                thechanlv = N4_ChannelsTab_ListView.SelectedIndices(0)
            End If
            Calibrate_N4_Obj.Channel = N4_ChannelsTab_ListView.Items(thechanlv).Tag
        Else
            Calibrate_N4_Obj.Channel = N4_Channels_TabControl.SelectedTab.Tag
        End If

        ' ShowDialog is modal, so FormInUse stays True for the dialog's whole life. A form shown
        ' with ShowDialog is not disposed on close, hence the explicit Dispose.
        Calibrate_N4_Obj.ShowDialog()
        Calibrate_N4_Obj.Dispose()
        Calibrate_N4_Obj = Nothing

        FormInUse = False
    End Sub

    Private Sub N4_ReadDataButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles N4_ReadDataButton.Click
        ReadData()      ' no selection = all tables
    End Sub

    ''' <summary>
    ''' Refreshes everything that depends on a channel's Scaling: the range column, the live value,
    ''' and, for input channels, the offset NUD and its unit label, then the thresholds.
    ''' </summary>
    Private Sub ScalingChanged_N4_ChannelsTab(ByVal thischannel As Short)
        MyForm1.LVUpdateColumn(N4_ChannelsTab_ListView, 1, LVColumnType.Range, thischannel, True)                          ' range column

        Update_N4_ChannelsTab_LiveValue(thischannel)

        Dim table As Byte() = N4_Tables(N4_ChannelDataTables(thischannel))

        Dim offsetres As Double = Abs(Resolution(1, Scaling(thischannel)))      ' if Scaling.factor is negative then so will Resolution be

        If thischannel < 4 Then     ' only input channels
            With N4_ChannelsTab_OffsetNUDs(thischannel)
                ' Disabling first makes N4_ChannelsTab_OffsetNUD_ValueChanged skip the Value
                ' change below, so no write goes to the device.
                .Enabled = False
                .DecimalPlaces = Scaling(thischannel).Decimals
                .Increment = offsetres
                ' Limits are one signed byte of steps. With resolution 0.5 the range is -64 to
                ' 63.5. They are set before Value because NumericUpDown rejects a value outside
                ' its current limits.
                .Maximum = 127 * offsetres
                .Minimum = -128 * offsetres
                .Value = ScaledValue(Scaling(thischannel), -Scaling(thischannel).InputOffset, 1, False)
                .Enabled = True
            End With

            N4_ChannelsTab_OffsetUnitLabels(thischannel).Text = Scaling(thischannel).Unit
        End If

        Update_N4_ChannelsTab_Thresholds(thischannel)

    End Sub

    Private Sub N4_Channels_xTab_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles N4_Channels_A1Tab.Paint, N4_Channels_A2Tab.Paint, N4_Channels_A3Tab.Paint, N4_Channels_A4Tab.Paint, N4_Channels_C1Tab.Paint, N4_Channels_C2Tab.Paint, N4_Channels_C3Tab.Paint, N4_Channels_C4Tab.Paint, N4_Channels_DFTab.Paint
        ' Static arrays are built once and reused for every repaint of the nine channel tabs. Each
        ' tab gets the same table grid at (55, 94).
        Static ncols As Integer() = {129, 76, 56, 56, 56, 99}
        Static colwidths As Integer() = {34, 74, 74}
        DrawTable(e.Graphics, New Point(55, 94), ncols, colwidths)
    End Sub
#End Region

#Region " N4 clocked outputs tab "
    Private Sub Load_N4_ClockOutputsTab()

    End Sub

    Private Sub Clear_N4_ClockedOutputsTab()

    End Sub

    Private Sub ReadParametersFor_N4_ClockedOutputsTab()
        ' Queues one read of 252 bytes starting at offset 4 of the table whose strategy is
        ' DigitalOutputs. The reply raises N4_ClockedOutputsTabAll.
        N4_CQAddRead(N4_FindTableFromStrategy(N4_Strategy.DigitalOutputs), 4, 252, EventHandlerTypes.CommsEvent.N4_ClockedOutputsTabAll, 1)
    End Sub

    Private Sub N4_ClockedOutputsTab_N4_ClockOutputsTabAll()

    End Sub
#End Region

#Region " N4 digital alarms tab "
    Private Sub Load_N4_DigitalAlarmsTab()
        ' must be in order, lowest to highest
        N4_DigitalAlarmsTab_AlarmEnableCheckBoxes = {Ch1_AlarmEnableCheckBox, Ch2_AlarmEnableCheckBox, Ch3_AlarmEnableCheckBox, Ch4_AlarmEnableCheckBox, Ch5_AlarmEnableCheckBox, Ch6_AlarmEnableCheckBox, Ch7_AlarmEnableCheckBox, Ch8_AlarmEnableCheckBox}
        N4_DigitalAlarmsTab_LivePictureBoxes = {Ch1_LivePictureBox, Ch2_LivePictureBox, Ch3_LivePictureBox, Ch4_LivePictureBox, Ch5_LivePictureBox, Ch6_LivePictureBox, Ch7_LivePictureBox, Ch8_LivePictureBox}
        N4_DigitalAlarmsTab_AlarmStatusPictureBoxes = {Ch1_AlarmStatusPictureBox, Ch2_AlarmStatusPictureBox, Ch3_AlarmStatusPictureBox, Ch4_AlarmStatusPictureBox, Ch5_AlarmStatusPictureBox, Ch6_AlarmStatusPictureBox, Ch7_AlarmStatusPictureBox, Ch8_AlarmStatusPictureBox}
        N4_DigitalAlarmsTab_ClearButtons = {Ch1_ClearButton, Ch2_ClearButton, Ch3_ClearButton, Ch4_ClearButton, Ch5_ClearButton, Ch6_ClearButton, Ch7_ClearButton, Ch8_ClearButton}
        N4_DigitalAlarmsTab_DialOnAlarmCheckBoxes = {Ch1_DialOnAlarmCheckBox, Ch2_DialOnAlarmCheckBox, Ch3_DialOnAlarmCheckBox, Ch4_DialOnAlarmCheckBox, Ch5_DialOnAlarmCheckBox, Ch6_DialOnAlarmCheckBox, Ch7_DialOnAlarmCheckBox, Ch8_DialOnAlarmCheckBox}
        N4_DigitalAlarmsTab_DialOnClearCheckBoxes = {Ch1_DialOnClearCheckBox, Ch2_DialOnClearCheckBox, Ch3_DialOnClearCheckBox, Ch4_DialOnClearCheckBox, Ch5_DialOnClearCheckBox, Ch6_DialOnClearCheckBox, Ch7_DialOnClearCheckBox, Ch8_DialOnClearCheckBox}
        N4_DigitalAlarmsTab_FirstTimeLabels = {Ch1_FirstTimeLabel, Ch2_FirstTimeLabel, Ch3_FirstTimeLabel, Ch4_FirstTimeLabel, Ch5_FirstTimeLabel, Ch6_FirstTimeLabel, Ch7_FirstTimeLabel, Ch8_FirstTimeLabel}
        N4_DigitalAlarmsTab_LastTimeLabels = {Ch1_LastTimeLabel, Ch2_LastTimeLabel, Ch3_LastTimeLabel, Ch4_LastTimeLabel, Ch5_LastTimeLabel, Ch6_LastTimeLabel, Ch7_LastTimeLabel, Ch8_LastTimeLabel}

        ' Array index i is bit i, so the lists above must run Ch1 to Ch8: Ch1 gets mask 1 and Ch8
        ' gets &H80. These Tags hold only the mask, because all eight channels share one table.
        For i As Integer = 0 To 7
            Dim mask As Byte = 1 << i

            N4_DigitalAlarmsTab_AlarmEnableCheckBoxes(i).Tag = mask
            N4_DigitalAlarmsTab_ClearButtons(i).Tag = mask
            N4_DigitalAlarmsTab_DialOnAlarmCheckBoxes(i).Tag = mask
            N4_DigitalAlarmsTab_DialOnClearCheckBoxes(i).Tag = mask
        Next
    End Sub

    Private Sub Clear_N4_DigitalAlarmsTab()
        ' Disabling the panel first makes controls inside it report Enabled = False, so the
        ' Checked resets below trigger no writes in handlers that test sender.Enabled.
        N4_DigitalAlarmsTab_Panel.Enabled = False
        For i As Integer = 0 To 7
            N4_DigitalAlarmsTab_AlarmEnableCheckBoxes(i).Checked = False
            SetIndicator(N4_DigitalAlarmsTab_LivePictureBoxes(i), IndicatorMode.Blank)
            SetIndicator(N4_DigitalAlarmsTab_AlarmStatusPictureBoxes(i), IndicatorMode.Blank)
            N4_DigitalAlarmsTab_DialOnAlarmCheckBoxes(i).Checked = False
            N4_DigitalAlarmsTab_DialOnClearCheckBoxes(i).Checked = False
            N4_DigitalAlarmsTab_FirstTimeLabels(i).Text = ""
            N4_DigitalAlarmsTab_LastTimeLabels(i).Text = ""
        Next

        N4_ScanTimeNUD.Value = 1
        StopTestDigitalAlarmsButton.Enabled = False
        LiveUpdateWarningPanel.Visible = False
    End Sub

    Private Sub ReadParametersFor_N4_DigitalAlarmsTab()
        DigitalAlarmsTableNumber = N4_FindTableFromStrategy(N4_Strategy.DigitalAlarms)
        Dim table As Byte() = N4_Tables(DigitalAlarmsTableNumber)
        ' Reads from byte 17 to the end of the table, using byte 2 of the cached table as the end
        ' bound. For example, table(2) = 103 gives a read of 86 bytes.
        N4_CQAddRead(DigitalAlarmsTableNumber, 17, table(2) - 17, EventHandlerTypes.CommsEvent.N4_DigAlmTabAll, 1)
    End Sub

    Private Sub N4_DigitalAlarmsTab_N4_DigAlmTabAll()
        Dim table As Byte() = N4_Tables(DigitalAlarmsTableNumber)

        ' Bytes 20, 21 and 22 each hold one bit per channel, for the alarm enable, dial-on-alarm
        ' and dial-on-clear checkboxes.
        For i As Integer = 0 To 7
            Dim mask As Byte = 1 << i
            N4_DigitalAlarmsTab_AlarmEnableCheckBoxes(i).Checked = (table(20) And mask) > 0
            N4_DigitalAlarmsTab_DialOnAlarmCheckBoxes(i).Checked = (table(21) And mask) > 0
            N4_DigitalAlarmsTab_DialOnClearCheckBoxes(i).Checked = (table(22) And mask) > 0
        Next
        N4_DigitalAlarmsTab_N4_DigAlmTabUpdate()     ' get first-time, last-time but don't loop-again

        ' Both panels are re-enabled and DigitalAlarmsAllEnables reset to &HFF before the checks
        ' below, so a channel blocked on an earlier read becomes usable again. If table 67 bytes 7
        ' and 8 are both nonzero, the mask ends as &H3F.
        N4_DigitalAlarmsTab_Ch7Panel.Enabled = True     ' enable then determine if it actually is
        N4_DigitalAlarmsTab_Ch8Panel.Enabled = True
        DigitalAlarmsAllEnables = &HFF
        If CurrentFeatures_N4.IsTellano Then
            Dim table67 As Byte() = N4_Tables(67)
            If table67(7) > 0 Then         ' if A4 is in current, the digital alarm channel 7 cannot be used and so render it greyed-out and unavailable
                N4_DigitalAlarmsTab_Ch7Panel.Enabled = False
                DigitalAlarmsAllEnables = DigitalAlarmsAllEnables And Not &H40
            End If
            If table67(8) > 0 Then
                N4_DigitalAlarmsTab_Ch8Panel.Enabled = False
                DigitalAlarmsAllEnables = DigitalAlarmsAllEnables And Not &H80
            End If
        End If

        ' Byte 17 feeds the scan time control. The panel is enabled only after every value is set,
        ' so filling the controls writes nothing back.
        N4_ScanTimeNUD.Value = table(17)
        N4_DigitalAlarmsTab_Panel.Enabled = True
    End Sub

    Friend Sub N4_DigitalAlarmsTab_KeepAwake()
        Dim table As Byte() = N4_Tables(DigitalAlarmsTableNumber)
        ' Starts one byte later than the full read, so the scan time and the enable and dial
        ' checkboxes are left alone. Only the live state, status bits and times are refreshed,
        ' through N4_DigAlmTabUpdate.
        N4_CQAddRead(DigitalAlarmsTableNumber, 18, table(2) - 18, EventHandlerTypes.CommsEvent.N4_DigAlmTabUpdate, 1)
    End Sub

    Private Sub N4_DigitalAlarmsTab_N4_DigAlmTabUpdate()
        Dim table As Byte() = N4_Tables(DigitalAlarmsTableNumber)

        For i As Integer = 0 To 7
            Dim mask As Byte = 1 << i
            ' Each indicator shows red when its byte 18 (live) or byte 19 (status) bit is set.
            ' Otherwise it shows green when the channel is enabled in byte 20, and blank when not.
            SetIndicator(N4_DigitalAlarmsTab_LivePictureBoxes(i), IIf((table(18) And mask) > 0, IndicatorMode.Red, IIf((table(20) And mask) > 0, IndicatorMode.Green, IndicatorMode.Blank)))
            SetIndicator(N4_DigitalAlarmsTab_AlarmStatusPictureBoxes(i), IIf((table(19) And mask) > 0, IndicatorMode.Red, IIf((table(20) And mask) > 0, IndicatorMode.Green, IndicatorMode.Blank)))
            ' Times are 5-byte records: first times start at byte 23 and last times at byte 63.
            ' Channel index 2 reads bytes 33 and 73, and index 7's last time ends at byte 102.
            N4_DigitalAlarmsTab_FirstTimeLabels(i).Text = N4_TimeToText(table, 23 + 5 * i)
            N4_DigitalAlarmsTab_LastTimeLabels(i).Text = N4_TimeToText(table, 63 + 5 * i)
        Next

    End Sub

    ''' <summary>
    ''' Both MRT events only refresh the live-update warning.
    ''' </summary>
    Private Sub N4_DigitalAlarmsTab_N4_MRT()
        N4_DigitalAlarmsTab_N4_LiveUpdateWarningUpdate()
    End Sub

    Private Sub N4_DigitalAlarmsTab_N4_MRT_Status()
        N4_DigitalAlarmsTab_N4_LiveUpdateWarningUpdate()
    End Sub

#Region " Live Update Warning "
    Private Sub N4_DigitalAlarmsTab_N4_LiveUpdateWarningUpdate()
        ' The warning and the test button always flip together. The panel shows and the button
        ' enables only while Logging is False.
        LiveUpdateWarningPanel.Visible = Not Logging
        TestDigitalAlarmsButton.Enabled = Not Logging
    End Sub
#End Region

    Private Sub N4_DigitalAlarms_AlarmEnableCheckBox_CheckedChanged(ByVal sender As CheckBox, ByVal e As EventArgs) Handles _
        Ch1_AlarmEnableCheckBox.CheckedChanged, Ch2_AlarmEnableCheckBox.CheckedChanged, Ch3_AlarmEnableCheckBox.CheckedChanged, Ch4_AlarmEnableCheckBox.CheckedChanged, _
        Ch5_AlarmEnableCheckBox.CheckedChanged, Ch6_AlarmEnableCheckBox.CheckedChanged, Ch7_AlarmEnableCheckBox.CheckedChanged, Ch8_AlarmEnableCheckBox.CheckedChanged

        If sender.Enabled Then
            ' Holds only the bit mask set in Load_N4_DigitalAlarmsTab; the table is always
            ' DigitalAlarmsTableNumber.
            Dim mask As Byte = sender.Tag   ' alarm mask
            Dim table As Byte() = N4_Tables(DigitalAlarmsTableNumber)

            DiscardReadInFlight = True      ' next response will not have been with this enable flag, so ignore it
            table(20) = table(20) And Not mask Or IIf(sender.Checked, mask, 0)       ' changing one of the 8 enable flags
            N4_CQAddWrite(DigitalAlarmsTableNumber, 20, 1, EventHandlerTypes.CommsEvent.N4_DigAlmTabUpdate, CommPriority.WriteDataWithReceipt_KeepSerialOrder)      ' have to read the current alarms so we can see what has changed
        End If
    End Sub

#End Region

End Class
