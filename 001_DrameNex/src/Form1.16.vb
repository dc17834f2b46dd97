' Drives the alarms and index tabs of the form by mirroring device settings held in the byte array
' C4_Memory. The Load_ routines fill fixed control lists once, and the Clear_ routines reset the
' controls and disable the editable groups. ReadParametersFor_ and KeepAwake queue memory reads,
' then a tab event; the handlers named after comms events then fill the listview columns and
' controls from C4_Memory. User edits update C4_Memory and queue a one-byte write back. The change
' handlers test Enabled, and the groups are disabled while the code sets values, so filling
' controls from memory queues no writes.
Option Explicit On

Imports System.IO.Ports
Imports System.Management
Imports System.Web.Script.Serialization

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

#Region " C4TAB_Alarms- ALARMS TAB HANDLING"

    ''' <summary>
    ''' Both combos get 24 items, "00:00" to "23:00", so an item's index equals its hour; the hour
    ''' bytes at 99 and 100 can then be used directly as SelectedIndex.
    ''' </summary>
    Private Sub Load_C4_AlarmsTab()
        Dim hour As Integer
        ThresholdAlarmTimeWindowStartComboBox.Items.Clear()
        ThresholdAlarmTimeWindowEndComboBox.Items.Clear()
        For hour = 0 To 23
            ThresholdAlarmTimeWindowStartComboBox.Items.Add(hour.ToString("00") & ":00")
            ThresholdAlarmTimeWindowEndComboBox.Items.Add(hour.ToString("00") & ":00")
        Next
    End Sub

    Private Sub Clear_C4_AlarmsTab()
        AlarmsTabListView.Items.Clear()
        AlarmsTabUpdateUI()
        ThresholdAlarmsTimeWindowGroupBox.Enabled = False ' Disable the time window until C4_M0040 known
        ' The time window group was disabled just above, so the combos report Enabled = False and
        ' their SelectedIndexChanged handlers queue no write for this reset.
        ThresholdAlarmTimeWindowStartComboBox.SelectedIndex = 0
        ThresholdAlarmTimeWindowEndComboBox.SelectedIndex = 0
        RepeatDataSendOnAlarmGroupBox.Enabled = False
        ' The repeat group is disabled first for the same reason: these resets must not be written
        ' to memory 665/666.
        C4_NumberOfRepeatsNUD.Value = 0
        C4_RepeatIntervalNUD.Value = 1
    End Sub

    Private Sub ReadParametersFor_C4_AlarmsTab()
        ' The alarms tab needs
        ' - Profile alarm enables (if profile alarms are available)
        ' - Advanced alarms available (if advanced alarms are available)
        If CurrentFeatures_C4.ProfileAlarms Then C4_CQAddRead(592, 56, CommsEvent.C4_M0250, 1)
        If CurrentFeatures_C4.AdvancedAlarms Then C4_CQAddRead(2432, 128, CommsEvent.C4_M0980, 1)
        ' Added after the reads so that, in queue order, the tab-complete handler comes after the
        ' data it depends on.
        Queues.CommsQueue_AddCommand(Nothing, CommsEvent.C4_AlarmsTabAll, 1)
    End Sub

    Private Sub C4_AlarmsTab_C4_ATabAll()
        AlarmsTabUpdateUI()
    End Sub

    Private Sub C4_AlarmsTab_C4_LastNotepadLineRead()
        ' After channels are created, update the alarms tab
        AlarmsTabLVUpdateColumn(0, LVColumnType.Measurand, -1, AllowCreate:=True)
    End Sub

    Private Sub C4_AlarmsTab_C4_M0040()
        ' Now set up the alarms listview
        LVCreateChannels(AlarmsTabListView, LVCCType.AllAlarms, False)
        ' Finally, set up the time window, resetting any hour that has been read out of range
        If C4_Memory(99) > 23 Then
            C4_Memory(99) = 0
            C4_CQAddWrite(99, 1, CommsEvent.None, 1)
        End If
        ' The group is still disabled and the index now equals the memory byte, so the change
        ' handler writes nothing here.
        ThresholdAlarmTimeWindowStartComboBox.SelectedIndex = C4_Memory(99)
        If C4_Memory(100) > 23 Then
            C4_Memory(100) = 0
            C4_CQAddWrite(100, 1, CommsEvent.None, 1)
        End If
        ThresholdAlarmTimeWindowEndComboBox.SelectedIndex = C4_Memory(100)
        ' Enabled only after both indexes are set, so later changes come from the user and are
        ' written back.
        ThresholdAlarmsTimeWindowGroupBox.Enabled = True
    End Sub

    ''' <summary>
    ''' High threshold columns are 1 to 3 and low threshold columns are 7 to 9; this layout matches
    ''' the widths that ColumnWidthChanging allows and the icon positions.
    ''' </summary>
    Private Sub C4_AlarmsTab_C4_M0200()
        ' For the alarms ltb: Update threshold and enabled boxes ltb
        AlarmsTabLVUpdateColumn(1, LVColumnType.ThresholdAlarmHighValue, -1, AllowCreate:=True)
        AlarmsTabLVUpdateColumn(2, LVColumnType.ThresholdAlarmHighEnabled, -1, AllowCreate:=True)
        AlarmsTabLVUpdateColumn(3, LVColumnType.ThresholdAlarmHighWindowed, -1, AllowCreate:=True)
        AlarmsTabLVUpdateColumn(7, LVColumnType.ThresholdAlarmLowValue, -1, AllowCreate:=True)
        AlarmsTabLVUpdateColumn(8, LVColumnType.ThresholdAlarmLowEnabled, -1, AllowCreate:=True)
        AlarmsTabLVUpdateColumn(9, LVColumnType.ThresholdAlarmLowWindowed, -1, AllowCreate:=True)
    End Sub

    Private Sub C4_AlarmsTab_C4_M0250()
        ' For the alarms ltb: Update profile alarm enables
        AlarmsTabLVUpdateColumn(4, LVColumnType.ProfileAlarmNormalToHighEnabled, -1, AllowCreate:=True)
        AlarmsTabLVUpdateColumn(5, LVColumnType.ProfileAlarmCurrentlyHighEnabled, -1, AllowCreate:=True)
        AlarmsTabLVUpdateColumn(6, LVColumnType.ProfileAlarmHighToNormalEnabled, -1, AllowCreate:=True)
        AlarmsTabLVUpdateColumn(ALARMLV_COLUMN_PROFILE_NORMALTOLOW_ENABLED, LVColumnType.ProfileAlarmNormalToLowEnabled, -1, AllowCreate:=True)
        AlarmsTabLVUpdateColumn(ALARMLV_COLUMN_PROFILE_CURRENTLYLOW_ENABLED, LVColumnType.ProfileAlarmCurrentlyLowEnabled, -1, AllowCreate:=True)
        AlarmsTabLVUpdateColumn(ALARMLV_COLUMN_PROFILE_LOWTONORMAL_ENABLED, LVColumnType.ProfileAlarmLowToNormalEnabed, -1, AllowCreate:=True)
        AlarmsTabLVUpdateColumn(ALARMLV_COLUMN_PROFILE_AVAILABLE, LVColumnType.ProfileAlarmsAvailable, -1, AllowCreate:=True)
    End Sub

    ''' <summary>
    ''' Byte 665 is the repeat count and 666 the repeat interval; the group stays disabled until
    ''' both are loaded.
    ''' </summary>
    Private Sub C4_AlarmsTab_C4_M0290()
        ' Set up C4_NumberOfRepeatsNUD, the column and label
        AlarmsTabLVUpdateColumn(ALARMLV_COLUMN_REPEATDATASEND_ENABLED, LVColumnType.RepeatDataSendEnabled, -1, AllowCreate:=True)
        C4_NumberOfRepeatsNUD.Value = C4_Memory(665)
        ' Called explicitly because ValueChanged does not fire when the value is unchanged, for
        ' example when both the memory byte and the cleared value are 0.
        UpdateNumberOfRepeatsNoteLabel()
        ' Set up C4_RepeatIntervalNUD. If Interval will get set to 0, set it to 1 instead
        If C4_Memory(666) = 0 Then
            C4_Memory(666) = 1
            C4_CQAddWrite(666, 1, CommsEvent.None, 1)
        End If
        C4_RepeatIntervalNUD.Value = C4_Memory(666)
        ' Enable the Repeat Data Send box
        RepeatDataSendOnAlarmGroupBox.Enabled = True
    End Sub

    ''' <summary>
    ''' Byte 703 must be 0, 1 or 255; any other value, such as 2, is reset to 0 and written back.
    ''' </summary>
    Private Sub C4_AlarmsTab_C4_M02BB()
        ' Check that the rate is valid (0, 1 or 255)
        Select Case C4_Memory(703)
            Case 0, 1, 255
                ' Do nothing
            Case Else
                C4_Memory(703) = 0
                C4_CQAddWrite(703, 1, CommsEvent.None, 1)
        End Select
    End Sub

    Private Sub C4_AlarmsTab_C4_M0980()
        AlarmsTabLVUpdateColumn(16, LVColumnType.AdvancedAlarmsAvailable, -1, AllowCreate:=True)
    End Sub

    ''' <summary>
    ''' Updates a subitem in AlarmsTabListView. Allows creating in this tab only, since new 
    ''' channels can only be created here
    ''' </summary>
    Friend Sub AlarmsTabLVUpdateColumn(ByVal column As Int16, ByVal columntype As LVColumnType, ByVal thischannel As Int16, ByVal allowcreate As Boolean)
        ' Update the info in the list view
        LVUpdateColumn(AlarmsTabListView, column, columntype, thischannel, allowcreate)
    End Sub

    Private Sub AlarmsTabListView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AlarmsTabListView.GotFocus
        ' When a listview gains the focus, show the active selection to the user

        For Each item In AlarmsTabListView.Items
            item.BackColor = SystemColors.Window
            item.ForeColor = SystemColors.WindowText
        Next
    End Sub

    Private Sub AlarmsTabListView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AlarmsTabListView.LostFocus
        ' When a listview loses the focus, hide the active selection to avoid confusion

        For Each item In AlarmsTabListView.SelectedItems
            item.BackColor = SystemColors.Highlight
            item.ForeColor = SystemColors.HighlightText
        Next
    End Sub

    Private Sub AlarmsTabListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AlarmsTabListView.SelectedIndexChanged
        AlarmsTabUpdateUI()
    End Sub

    ''' <summary>
    ''' The edit button and menu item are enabled only when exactly one channel is selected and the
    ''' tab's data has been read. Because And is used, FindSelectedChannels always runs.
    ''' </summary>
    Private Sub AlarmsTabUpdateUI()
        Dim activechan As Int16
        Dim activechans(7) As Boolean
        ' Set up UI for this if a channel is selected and if the tab is loaded
        Dim NewEnabledState As Boolean = ((FindSelectedChannels(AlarmsTabListView, activechan, activechans) = 1) And (AlarmsTabRead = TabState.Available))
        ' Update the edit channel options
        ATabEditChannelContextMenuItem.Enabled = NewEnabledState
        ATabEditChannelButton.Enabled = NewEnabledState
    End Sub

    Private Sub AlarmsTabListView_ColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles AlarmsTabListView.ColumnWidthChanging
        ' Only allow changes to width of name or value columns
        UpdateAlarmIconImageLocations()
        ' Only the name column and the two threshold value columns can be resized. For any other
        ' column, the width is held and the change is cancelled.
        Select Case e.ColumnIndex
            Case 0, 1, 7
            Case Else
                e.NewWidth = AlarmsTabListView.Columns(e.ColumnIndex).Width
                e.Cancel = True
        End Select
    End Sub

    Private Sub AlarmsTabListView_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangedEventArgs) Handles AlarmsTabListView.ColumnWidthChanged
        UpdateAlarmIconImageLocations()
    End Sub

    ''' <summary>
    ''' Places each icon strip 2 px to the right of the left edge of its column (2, 8, 14, 16).
    ''' columnpos is the running sum of the widths of the earlier columns. Example: if columns 0 and
    ''' 1 are 150 and 80 wide, the high strip goes at ListView X + 232.
    ''' </summary>
    Private Sub UpdateAlarmIconImageLocations()
        Dim columnpos As Integer = 0

        For columncounter = 0 To AlarmsTabListView.Columns.Count - 1
            Select Case columncounter
                Case 2
                    AlarmIconsHighPictureBox.Location = New Point(AlarmsTabListView.Location.X + columnpos + 2, AlarmIconsHighPictureBox.Location.Y)
                Case 8
                    AlarmIconsLowPictureBox.Location = New Point(AlarmsTabListView.Location.X + columnpos + 2, AlarmIconsLowPictureBox.Location.Y)
                Case 14
                    AlarmIconsExtraPictureBox.Location = New Point(AlarmsTabListView.Location.X + columnpos + 2, AlarmIconsExtraPictureBox.Location.Y)
                Case 16
                    AlarmIconsAdvancedPictureBox.Location = New Point(AlarmsTabListView.Location.X + columnpos + 2, AlarmIconsAdvancedPictureBox.Location.Y)
            End Select

            columnpos += AlarmsTabListView.Columns(columncounter).Width
        Next
    End Sub

    Private Sub AlarmIconsHighPictureBox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AlarmIconsHighPictureBox.MouseMove
        ' Treats the strip as a row of icons, each as wide as column 2, and shows the header of
        ' the column under the pointer. Example: a width of 20 and X = 45 give index 2, which
        ' shows column 4's header.
        Dim NewIndex As Int16 = CType(e.Location.X \ AlarmsTabListView.Columns(2).Width, Int16)
        ' The tooltip is set only when the pointer moves onto a different icon, not on every mouse
        ' move.
        If NewIndex <> IconsHighToolTipIndex Then
            IconsHighToolTipIndex = NewIndex
            ' Set the appropriate tooltip.
            ToolTip1.SetToolTip(AlarmIconsHighPictureBox, AlarmsTabListView.Columns.Item(2 + NewIndex).Text)
        End If
    End Sub
    Private Sub AlarmIconsHighPictureBox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles AlarmIconsHighPictureBox.MouseLeave
        ' Resetting to -1 makes the next MouseMove set the tooltip again, even over the same icon.
        IconsHighToolTipIndex = -1
    End Sub

    Private Sub AlarmIconsLowPictureBox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AlarmIconsLowPictureBox.MouseMove
        Dim NewIndex As Int16 = CType(e.Location.X \ AlarmsTabListView.Columns(8).Width, Int16)
        If NewIndex <> IconsLowToolTipIndex Then
            IconsLowToolTipIndex = NewIndex
            ToolTip1.SetToolTip(AlarmIconsLowPictureBox, AlarmsTabListView.Columns.Item(8 + NewIndex).Text)
        End If
    End Sub
    Private Sub AlarmIconsLowPictureBox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles AlarmIconsLowPictureBox.MouseLeave
        IconsLowToolTipIndex = -1
    End Sub

    Private Sub AlarmIconsExtraPictureBox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AlarmIconsExtraPictureBox.MouseMove
        Dim NewIndex As Int16 = CType(e.Location.X \ AlarmsTabListView.Columns(ALARMLV_COLUMN_PROFILE_AVAILABLE).Width, Int16)
        If NewIndex <> IconsExtraToolTipIndex Then
            IconsExtraToolTipIndex = NewIndex
            ToolTip1.SetToolTip(AlarmIconsExtraPictureBox, AlarmsTabListView.Columns.Item(ALARMLV_COLUMN_PROFILE_AVAILABLE + NewIndex).Text)
        End If
    End Sub
    Private Sub AlarmIconsExtraPictureBox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles AlarmIconsExtraPictureBox.MouseLeave
        IconsExtraToolTipIndex = -1
    End Sub

    Private Sub AlarmIconsAdvancedPictureBox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AlarmIconsAdvancedPictureBox.MouseMove
        Dim NewIndex As Int16 = CType(e.Location.X \ AlarmsTabListView.Columns(16).Width, Int16)
        If NewIndex <> IconsAdvancedToolTipIndex Then
            IconsAdvancedToolTipIndex = NewIndex
            ToolTip1.SetToolTip(AlarmIconsAdvancedPictureBox, AlarmsTabListView.Columns.Item(16 + NewIndex).Text)
        End If
    End Sub
    Private Sub AlarmIconsAdvancedPictureBox_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles AlarmIconsAdvancedPictureBox.MouseLeave
        IconsAdvancedToolTipIndex = -1
    End Sub

    Private Sub ATabEditChannelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ATabEditChannelButton.Click, ATabEditChannelContextMenuItem.Click
        ' FormInUse stays True while the modal dialog is open and is cleared at the end of this
        ' handler.
        AlarmSettingsObj = New AlarmSettingsForm
        FormInUse = True
        Dim activechan As Int16
        Dim activechans(7) As Boolean
        ' The selected channel is read again here; the button is only enabled when exactly one
        ' channel is selected, as set by AlarmsTabUpdateUI.
        FindSelectedChannels(AlarmsTabListView, activechan, activechans)
        ' Now find the selected channel, launch the form for editing alarms (both thresholds and enables).  Then update everything as required.
        AlarmSettingsObj.Channel = activechan
        ' Enable and window columns are refreshed only when the dialog returns OK. Repeat and
        ' profile columns are refreshed only when the device has those features.
        If AlarmSettingsObj.ShowDialog = Windows.Forms.DialogResult.OK Then
            AlarmsTabLVUpdateColumn(2, LVColumnType.ThresholdAlarmHighEnabled, activechan, True)
            AlarmsTabLVUpdateColumn(3, LVColumnType.ThresholdAlarmHighWindowed, activechan, True)
            AlarmsTabLVUpdateColumn(8, LVColumnType.ThresholdAlarmLowEnabled, activechan, True)
            AlarmsTabLVUpdateColumn(9, LVColumnType.ThresholdAlarmLowWindowed, activechan, True)
            If CurrentFeatures_C4.GSMModem Then
                AlarmsTabLVUpdateColumn(ALARMLV_COLUMN_REPEATDATASEND_ENABLED, LVColumnType.RepeatDataSendEnabled, activechan, True)
            End If
            If CurrentFeatures_C4.ProfileAlarms Then
                AlarmsTabLVUpdateColumn(4, LVColumnType.ProfileAlarmNormalToHighEnabled, activechan, True)
                AlarmsTabLVUpdateColumn(5, LVColumnType.ProfileAlarmCurrentlyHighEnabled, activechan, True)
                AlarmsTabLVUpdateColumn(6, LVColumnType.ProfileAlarmHighToNormalEnabled, activechan, True)
                AlarmsTabLVUpdateColumn(ALARMLV_COLUMN_PROFILE_NORMALTOLOW_ENABLED, LVColumnType.ProfileAlarmNormalToLowEnabled, activechan, True)
                AlarmsTabLVUpdateColumn(ALARMLV_COLUMN_PROFILE_CURRENTLYLOW_ENABLED, LVColumnType.ProfileAlarmCurrentlyLowEnabled, activechan, True)
                AlarmsTabLVUpdateColumn(ALARMLV_COLUMN_PROFILE_LOWTONORMAL_ENABLED, LVColumnType.ProfileAlarmLowToNormalEnabed, activechan, True)
            End If
        End If
        ' Update displayed values anyway - need to handle change of scaling
        AlarmsTabLVUpdateColumn(1, LVColumnType.ThresholdAlarmHighValue, activechan, True)
        AlarmsTabLVUpdateColumn(7, LVColumnType.ThresholdAlarmLowValue, activechan, True)
        ' Exit
        AlarmSettingsObj = Nothing
        FormInUse = False

    End Sub

    Private Sub ATabCopyAllContextMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ATabCopyAllContextMenuItem.Click
        CopyLVtoClipboard(AlarmsTabListView)
    End Sub

    Private Sub ThresholdAlarmWindowStartComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThresholdAlarmTimeWindowStartComboBox.SelectedIndexChanged
        ' Writes only for user changes: programmatic sets happen while the group is disabled or
        ' already match byte 99.
        If (ThresholdAlarmTimeWindowStartComboBox.Enabled) AndAlso (ThresholdAlarmTimeWindowStartComboBox.SelectedIndex <> C4_Memory(99)) Then
            C4_Memory(99) = CByte(ThresholdAlarmTimeWindowStartComboBox.SelectedIndex)
            C4_CQAddWrite(99, 1, CommsEvent.None, 1)
        End If
    End Sub
    Private Sub ThresholdAlarmWindowEndComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ThresholdAlarmTimeWindowEndComboBox.SelectedIndexChanged
        If (ThresholdAlarmTimeWindowEndComboBox.Enabled) AndAlso (ThresholdAlarmTimeWindowEndComboBox.SelectedIndex <> C4_Memory(100)) Then
            C4_Memory(100) = CByte(ThresholdAlarmTimeWindowEndComboBox.SelectedIndex)
            C4_CQAddWrite(100, 1, CommsEvent.None, 1)
        End If
    End Sub

    ''' <summary>
    ''' Writes byte 665 only when the control is enabled and differs from memory. The note label is
    ''' refreshed on every change, including programmatic ones.
    ''' </summary>
    Private Sub NumberOfRepeatsNUD_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles C4_NumberOfRepeatsNUD.ValueChanged
        With C4_NumberOfRepeatsNUD
            If .Enabled AndAlso C4_Memory(665) <> .Value Then
                C4_Memory(665) = CType(.Value, Byte)
                C4_CQAddWrite(665, 1, CommsEvent.None, 1)
            End If
        End With
        UpdateNumberOfRepeatsNoteLabel()
    End Sub

    Private Sub UpdateNumberOfRepeatsNoteLabel()
        ' 0 and 255 are special repeat counts shown as "(disabled)" and "(continuous)"; any other
        ' count shows no note.
        Select Case C4_NumberOfRepeatsNUD.Value
            Case 0
                NumberOfRepeatsNoteLabel.Text = "(disabled)"
            Case 255
                NumberOfRepeatsNoteLabel.Text = "(continuous)"
            Case Else
                NumberOfRepeatsNoteLabel.Text = ""
        End Select
    End Sub

    Private Sub RepeatIntervalNUD_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles C4_RepeatIntervalNUD.ValueChanged
        With C4_RepeatIntervalNUD
            If .Enabled AndAlso C4_Memory(666) <> .Value Then
                C4_Memory(666) = CType(.Value, Byte)
                C4_CQAddWrite(666, 1, CommsEvent.None, 1)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Used after a channel's scaling changes. AllowCreate is False, so only rows that already
    ''' exist are updated.
    ''' </summary>
    Private Sub ScalingChanged_C4_AlarmsTab(ByVal thischannel As Int16)
        ' Now update everything for thischannel
        ' 1) Measurand
        AlarmsTabLVUpdateColumn(0, LVColumnType.Measurand, thischannel, False)
        ' 2) Normal/Curr High Thresh
        AlarmsTabLVUpdateColumn(1, LVColumnType.ThresholdAlarmHighValue, thischannel, False)
        ' 3) Normal/Curr Low Thresh
        AlarmsTabLVUpdateColumn(7, LVColumnType.ThresholdAlarmLowValue, thischannel, False)
    End Sub

    Private Sub LPPCheckBox_CheckedChanged_C4_AlarmsTab()
        ' If LPP is being disabled and a profile alarm is set on its control channel, disable it
        Dim lppchannel As Int16 = FindEnabledLPPControlChannel()
        ' A negative channel means no LPP control channel was found, so nothing happens unless one
        ' exists and the box has been unchecked.
        If lppchannel >= 0 AndAlso LPPCheckBox.Checked = False Then
            ' Each channel's profile alarm enables are in byte 608 + channel; for example, channel
            ' 2 uses byte 610.
            Dim lppmemory As UInt16 = CType(608 + lppchannel, UInt16)
            If C4_Memory(lppmemory) > 0 Then
                C4_Memory(lppmemory) = 0
                C4_CQAddWrite(lppmemory, 1, CommsEvent.None, 1)
                ' Refresh display
                AlarmsTabLVUpdateColumn(4, LVColumnType.ProfileAlarmNormalToHighEnabled, lppchannel, True)
                AlarmsTabLVUpdateColumn(5, LVColumnType.ProfileAlarmCurrentlyHighEnabled, lppchannel, True)
                AlarmsTabLVUpdateColumn(6, LVColumnType.ProfileAlarmHighToNormalEnabled, lppchannel, True)
                AlarmsTabLVUpdateColumn(ALARMLV_COLUMN_PROFILE_NORMALTOLOW_ENABLED, LVColumnType.ProfileAlarmNormalToLowEnabled, lppchannel, True)
                AlarmsTabLVUpdateColumn(ALARMLV_COLUMN_PROFILE_CURRENTLYLOW_ENABLED, LVColumnType.ProfileAlarmCurrentlyLowEnabled, lppchannel, True)
                AlarmsTabLVUpdateColumn(ALARMLV_COLUMN_PROFILE_LOWTONORMAL_ENABLED, LVColumnType.ProfileAlarmLowToNormalEnabed, lppchannel, True)
                MsgBox("Control profile alarms disabled", MsgBoxStyle.Information)
            End If
        End If
    End Sub

#End Region

#Region " C4TAB_INDEX - INDEX TAB HANDLING"

    Private Sub Load_C4_IndexTab()
        ' Holds the eight index text boxes in channel order, so that Clear_C4_IndexTab can hide
        ' them all in one loop.
        ITabIndexTextBox = New TextBox() {Index1TextBox, Index2TextBox, Index3TextBox, Index4TextBox, Index5TextBox, Index6TextBox, Index7TextBox, Index8TextBox}
    End Sub

    Private Sub Clear_C4_IndexTab()
        Dim i As Integer
        IndexTabListView.Items.Clear()

        For Each TB_ In ITabIndexTextBox
            TB_.Visible = False
        Next

        IndexTabListView.Columns.Clear()
        ' The three fixed columns total 319 px in a 323 px listview; the optional snapshot column
        ' adds 139 px, giving 462.
        IndexTabListView.Columns.Add(LV_MEASURAND, 149)
        IndexTabListView.Columns.Add(LV_INDEX, 88)
        IndexTabListView.Columns.Add("Units", 82)
        IndexTabListView.Width = 323
        If CurrentFeatures_C4.SnapshotIndex Then
            IndexTabListView.Columns.Add("", 139)
            IndexTabListView.Width = 462
        End If

        ' Centre the listview in the tab
        With IndexTabListView
            ' Centres horizontally: with a tab 600 px wide and a listview 462 px wide, X is (600 -
            ' 462) / 2 = 69.
            .Location = New Point(CInt((C4_IndexTab.Width - IndexTabListView.Width) / 2), IndexTabListView.Location.Y)
        End With

        ITabEditValuesButton.Enabled = False
        EditingIndexValues = False
        ITabEditFormatButton.Enabled = False
        ITabSaveButton.Enabled = False
        ITabCancelButton.Enabled = False

        ITabSnapshotGroupBox.Visible = CurrentFeatures_C4.SnapshotIndex
        ITabSnapshotGroupBox.Enabled = False
        ' Item 0 is "Comms time", items 1 to 24 are hours 0 to 23, and item 25 is the live index
        ' option; C4_IndexTab_C4_ITabAll depends on this order.
        With ITabSnapshotTimeComboBox.Items
            .Clear()
            .Add("Comms time")
            For i = 0 To 23
                .Add(i.ToString("00") & ":00")
            Next
            .Add("(Msg=live index)")
        End With
    End Sub

    Private Sub ReadParametersFor_C4_IndexTab()
        ' 32 bytes from 64976 cover eight 4-byte index offsets, which C4_IndexTab_C4_MFDD0 reads.
        ' The 38 bytes from 2834 are the setting byte, five timestamp bytes and eight 4-byte
        ' snapshot values.
        C4_CQAddRead(64976, 32, CommsEvent.C4_MFDD0, 1)
        If CurrentFeatures_C4.SnapshotIndex Then C4_CQAddRead(2834, 38, CommsEvent.C4_M0B13, 1)
        Queues.CommsQueue_AddCommand(Nothing, CommsEvent.C4_IndexTabAll, 1)
    End Sub

    ''' <summary>
    ''' The periodic refresh reads the live counters from 560 and the offsets again. The snapshot
    ''' read starts at 2835, so the setting byte at 2834 is not read again.
    ''' </summary>
    Friend Sub C4_IndexTab_KeepAwake()
        ' Updates the index values
        C4_CQAddRead(560, 24, CommsEvent.C4_M0230, 1)
        'Update format (MFDD0) so that the meanings of the bytes can be decided
        C4_CQAddRead(64976, 32, CommsEvent.C4_MFDD0, 1)
        If CurrentFeatures_C4.SnapshotIndex Then C4_CQAddRead(2835, 37, CommsEvent.C4_M0B13, 1)
        Queues.CommsQueue_AddCommand(Nothing, CommsEvent.C4_IndexTabUpdate, 1)
    End Sub

    Private Sub C4_IndexTab_C4_M0040()
        ' Set up the index listview
        LVCreateChannels(IndexTabListView, LVCCType.AllCount, True)
    End Sub

    ''' <summary>
    ''' Builds a 24-bit count per channel from two low bytes and one high byte. Channels 0 to 3 use
    ''' 560 + 2i, 561 + 2i and 568 + i; channels 4 to 7 use 572 + 2i, 573 + 2i and 580 + i. Example:
    ''' bytes 16, 39, 1 give 1*65536 + 39*256 + 16 = 75536.
    ''' </summary>
    Private Sub C4_IndexTab_C4_M0230()
        ' Ensure that the latest value read for each index is updated
        Dim i As Integer
        For i = 0 To 3
            ITabIndex(i) = CType(C4_Memory(568 + i) * 65536 + C4_Memory(561 + (i * 2)) * 256 + C4_Memory(560 + (i * 2)), UInt32)
            ITabIndex(4 + i) = CType(C4_Memory(580 + i) * 65536 + C4_Memory(573 + (i * 2)) * 256 + C4_Memory(572 + (i * 2)), UInt32)
        Next
    End Sub

    Private Sub C4_IndexTab_C4_M0B13()
        ' Show the snapshot values
        If (C4_Memory(2836) And 15) > 0 Then
            ' Date
            Dim Tstamp As Date
            ' FromBinary(0) is 1 January 0001, so adding 1999 years gives 1 January 2000. Example:
            ' bytes 24, 3, 15, 8, 30 give "Index at 15/03/24 08:30".
            Tstamp = Date.FromBinary(0).AddYears(1999)
            Tstamp = Tstamp.AddYears(C4_Memory(2835))
            Tstamp = Tstamp.AddMonths((C4_Memory(2836) And 15) - 1)
            Tstamp = Tstamp.AddDays(C4_Memory(2837) - 1)
            Tstamp = Tstamp.AddHours(C4_Memory(2838))
            Tstamp = Tstamp.AddMinutes(C4_Memory(2839))
            ' Display in list view (can't use LVUpdateColumn because of the date)
            IndexTabListView.Columns(3).Text = "Index at " & Tstamp.ToString("dd/MM/yy HH:mm")

            ' Now put the index values where they can be seen by the routine that refreshes the screen
            ' A max of 8 different channels, each 4 bytes long
            Dim channum As Integer
            For channum = 0 To 7
                Dim thisaddress As UInt16 = CType(2840 + channum * 4, UInt16)
                ' Each snapshot is 4 bytes starting at 2840 + 4 * channel, read in the platform's
                ' byte order (little-endian on usual Windows hardware).
                ITabSnapshot(channum) = BitConverter.ToUInt32(C4_Memory, thisaddress)
            Next channum
        Else
            ' Invalid snapshot - display as such
            IndexTabListView.Columns(3).Text = "Snapshot invalid"
        End If
    End Sub

    ''' <summary>
    ''' Each channel has a 4-byte offset at 64976 + 4 * channel. Bits 0 to 30 hold the value and bit
    ''' 31 holds bit 23 of the live count as it was last seen.
    ''' </summary>
    Private Sub C4_IndexTab_C4_MFDD0()
        Dim ChannelCounter As Integer
        For ChannelCounter = 0 To 7
            Dim Instr As UInt16 = CType(64976 + ChannelCounter * 4, UInt16)

            ' Index values are stored in 31 bits and take values between 0 and 999999999

            ' Stage 1: Remove (but save) high bit
            Dim Instrval As UInt32 = CType(BitConverter.ToUInt32(C4_Memory, Instr) And 2147483647UL, UInt32)
            ITabOffsetb31(ChannelCounter) = CType(C4_Memory(Instr + 3) \ 128, Byte)

            ' Stage 2: Detect rollover of the index since the last read
            Dim Currentb31 As Byte = CType(ITabIndex(ChannelCounter) \ 8388608, Byte)
            ' Bit 23 of the live count fell from 1 to 0, so the 24-bit counter wrapped and 2^24 is
            ' added. Example: an offset of 5000 with flag 1 and a live count of 100 gives
            ' 16782216, and the flag becomes 0.
            If Currentb31 = 0 And ITabOffsetb31(ChannelCounter) = 1 Then Instrval += 16777216
            ITabOffsetb31(ChannelCounter) = Currentb31

            ' Stage 3: Store displayable value in ITabOffset
            Instrval = Instrval Mod 1000000000
            ITabOffset(ChannelCounter) = Instrval

            ' Stage 4: Write the value back to memory
            C4_Memory(Instr) = CType(255 And Instrval, Byte)
            C4_Memory(Instr + 1) = CType(((65280 And Instrval) \ 256), Byte)
            C4_Memory(Instr + 2) = CType((16711680 And Instrval) \ 65536, Byte)
            C4_Memory(Instr + 3) = CType((2130706432 And Instrval) \ 16777216 + ITabOffsetb31(ChannelCounter) * 128, Byte)
        Next
    End Sub

    Private Sub C4_IndexTab_C4_LastNotepadLineRead()
        ' After channels are created, update the index tab
        IndexTabLVUpdateColumn(0, LVColumnType.Measurand, -1, AllowCreate:=True)
        IndexTabLVUpdateColumn(2, LVColumnType.Unit, -1, AllowCreate:=True)
    End Sub

    Private Sub C4_IndexTab_C4_ITabAll()
        ' Have read the index indexes
        ' Update the listview
        IndexTabLVUpdateColumn(1, LVColumnType.Index, -1, AllowCreate:=True)

        ' Index values can only be edited once the listview has at least one channel row.
        If IndexTabListView.Items.Count > 0 Then ITabEditValuesButton.Enabled = True

        ' Now update the snapshot index controls, if it's on
        If CurrentFeatures_C4.SnapshotIndex Then
            ' Byte 2834: 255 selects comms time (item 0) and 31 selects the live index (item 25).
            ' Any other value stores the hour in bits 0 to 4 and the interval in bits 5 to 7.
            ' Example: 71 gives hour 7 (item 8) and interval 2.
            If C4_Memory(2834) = 255 Then
                ITabSnapshotTimeComboBox.SelectedIndex = 0
                ITabSnapshotIntervalComboBox.SelectedIndex = -1

                ITabSnapshotIntervalLabel.Enabled = False
                ITabSnapshotIntervalComboBox.Enabled = False
            ElseIf C4_Memory(2834) = 31 Then
                ITabSnapshotTimeComboBox.SelectedIndex = 25
                ITabSnapshotIntervalComboBox.SelectedIndex = 0

                ITabSnapshotIntervalLabel.Enabled = False
                ITabSnapshotIntervalComboBox.Enabled = False
            Else
                ITabSnapshotTimeComboBox.SelectedIndex = (C4_Memory(2834) And 31) + 1
                ITabSnapshotIntervalComboBox.SelectedIndex = (C4_Memory(2834) And 224) \ 32

                ITabSnapshotIntervalLabel.Enabled = True
                ITabSnapshotIntervalComboBox.Enabled = True
            End If

            ITabSnapshotGroupBox.Enabled = True
            IndexTabLVUpdateColumn(3, LVColumnType.SnapshotIndex, -1, AllowCreate:=True)
        Else
            ' Without the snapshot feature, the offsets adjusted by C4_IndexTab_C4_MFDD0 are
            ' written back to the device here as one 32-byte block.
            C4_CQAddWrite(64976, 32, CommsEvent.None, 1)
        End If
    End Sub

#End Region

End Class
