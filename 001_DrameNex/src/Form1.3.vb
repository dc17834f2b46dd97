' Drives the N4 channels tab. Every per-channel control is gathered into arrays indexed 0 to 8 in
' the order A1, A2, A3, A4, DF, C1, C2, C3, C4, and each control's Tag is set so its handlers can
' find its channel. The order of calls is Load_N4_ChannelsTab once, then Clear_N4_ChannelsTab
' before a logger's tables are scanned, then N4_ChannelsTab_N4_ScanTables_End to rebuild the tabs.
' After that, N4_ChannelsTab_KeepAwake queues reads followed by an N4_ChannelsTabUpdate event, and
' the update routine redraws from the read bytes. All of them read the shared
' N4_ChannelDataTables, N4_Tables and Scaling state, where a data table number of 0 means the
' channel is absent.
Imports DrameNex.EventHandlerTypes
Imports DrameNex.Logger_C4_Protocol
Imports DrameNex.Logger_N4_Protocol

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter


#Region "N4 Channels tab"


    ''' <summary>
    ''' Builds the parallel control arrays and tags them; call it once, before any other routine
    ''' here, because they all index these arrays by channel. The 1-D arrays have nine entries,
    ''' except the offset arrays, which have four (A1 to A4 only). That is why later code guards
    ''' them with c &lt; 4.
    ''' </summary>
    Private Sub Load_N4_ChannelsTab()
        N4_ChannelsTab_TabPages = New TabPage() _
          {Me.N4_Channels_A1Tab, Me.N4_Channels_A2Tab, Me.N4_Channels_A3Tab, Me.N4_Channels_A4Tab, Me.N4_Channels_DFTab, Me.N4_Channels_C1Tab, Me.N4_Channels_C2Tab, Me.N4_Channels_C3Tab, Me.N4_Channels_C4Tab}

        N4_ChannelsTab_RangeTextBoxes = New TextBox() _
          {A1_RangeTextBox, A2_RangeTextBox, A3_RangeTextBox, A4_RangeTextBox, DF_RangeTextBox, C1_RangeTextBox, C2_RangeTextBox, C3_RangeTextBox, C4_RangeTextBox}

        N4_ChannelsTab_UnitComboBoxes = New ComboBox() _
          {A1_UnitComboBox, A2_UnitComboBox, A3_UnitComboBox, A4_UnitComboBox, DF_UnitComboBox, C1_UnitComboBox, C2_UnitComboBox, C3_UnitComboBox, C4_UnitComboBox}

        N4_ChannelsTab_LiveLabels = New Label() _
          {A1_LiveLabel, A2_LiveLabel, A3_LiveLabel, A4_LiveLabel, DF_LiveLabel, C1_LiveLabel, C2_LiveLabel, C3_LiveLabel, C4_LiveLabel}

        N4_ChannelsTab_RateComboBoxes = New ComboBox() _
          {A1_RateComboBox, A2_RateComboBox, A3_RateComboBox, A4_RateComboBox, DF_RateComboBox, C1_RateComboBox, C2_RateComboBox, C3_RateComboBox, C4_RateComboBox}

        N4_ChannelsTab_OffsetNUDs = New NumericUpDown() _
          {A1_OffsetNUD, A2_OffsetNUD, A3_OffsetNUD, A4_OffsetNUD}

        N4_ChannelsTab_OffsetUnitLabels = New Label() _
          {A1_OffsetUnitLabel, A2_OffsetUnitLabel, A3_OffsetUnitLabel, A4_OffsetUnitLabel}

        N4_ChannelsTab_StoredPointsLabels = New Label() _
          {A1_StoredPointsLabel, A2_StoredPointsLabel, A3_StoredPointsLabel, A4_StoredPointsLabel, DF_StoredPointsLabel, C1_StoredPointsLabel, C2_StoredPointsLabel, C3_StoredPointsLabel, C4_StoredPointsLabel}


        N4_ChannelsTab_High_ThresholdNUDs = New NumericUpDown() _
          {A1_High_ThresholdNUD, A2_High_ThresholdNUD, A3_High_ThresholdNUD, A4_High_ThresholdNUD, DF_High_ThresholdNUD, C1_High_ThresholdNUD, C2_High_ThresholdNUD, C3_High_ThresholdNUD, C4_High_ThresholdNUD}

        N4_ChannelsTab_High_ThresholdUnitLabels = New Label() _
          {A1_High_ThresholdUnitLabel, A2_High_ThresholdUnitLabel, A3_High_ThresholdUnitLabel, A4_High_ThresholdUnitLabel, DF_High_ThresholdUnitLabel, C1_High_ThresholdUnitLabel, C2_High_ThresholdUnitLabel, C3_High_ThresholdUnitLabel, C4_High_ThresholdUnitLabel}

        N4_ChannelsTab_Low_ThresholdNUDs = New NumericUpDown() _
          {A1_Low_ThresholdNUD, A2_Low_ThresholdNUD, A3_Low_ThresholdNUD, A4_Low_ThresholdNUD, DF_Low_ThresholdNUD, C1_Low_ThresholdNUD, C2_Low_ThresholdNUD, C3_Low_ThresholdNUD, C4_Low_ThresholdNUD}

        N4_ChannelsTab_Low_ThresholdUnitLabels = New Label() _
          {A1_Low_ThresholdUnitLabel, A2_Low_ThresholdUnitLabel, A3_Low_ThresholdUnitLabel, A4_Low_ThresholdUnitLabel, DF_Low_ThresholdUnitLabel, C1_Low_ThresholdUnitLabel, C2_Low_ThresholdUnitLabel, C3_Low_ThresholdUnitLabel, C4_Low_ThresholdUnitLabel}


        ' The alarm arrays are 9 by 8: the column index sub_c is the bit position in the logger's
        ' alarm bytes. Columns 6 and 7 are Nothing, so bits 64 and 128 have no controls, and every
        ' loop over sub_c skips Nothing entries.
        N4_ChannelsTab_AlarmEnableCheckBoxes = New CheckBox(,) _
          {{A1_High_AlarmEnableCheckBox, A1_Low_AlarmEnableCheckBox, A1_NAHigh_AlarmEnableCheckBox, A1_NALow_AlarmEnableCheckBox, A1_CurHigh_AlarmEnableCheckBox, A1_CurLow_AlarmEnableCheckBox, Nothing, Nothing},
           {A2_High_AlarmEnableCheckBox, A2_Low_AlarmEnableCheckBox, A2_NAHigh_AlarmEnableCheckBox, A2_NALow_AlarmEnableCheckBox, A2_CurHigh_AlarmEnableCheckBox, A2_CurLow_AlarmEnableCheckBox, Nothing, Nothing},
           {A3_High_AlarmEnableCheckBox, A3_Low_AlarmEnableCheckBox, A3_NAHigh_AlarmEnableCheckBox, A3_NALow_AlarmEnableCheckBox, A3_CurHigh_AlarmEnableCheckBox, A3_CurLow_AlarmEnableCheckBox, Nothing, Nothing},
           {A4_High_AlarmEnableCheckBox, A4_Low_AlarmEnableCheckBox, A4_NAHigh_AlarmEnableCheckBox, A4_NALow_AlarmEnableCheckBox, A4_CurHigh_AlarmEnableCheckBox, A4_CurLow_AlarmEnableCheckBox, Nothing, Nothing},
           {DF_High_AlarmEnableCheckBox, DF_Low_AlarmEnableCheckBox, DF_NAHigh_AlarmEnableCheckBox, DF_NALow_AlarmEnableCheckBox, DF_CurHigh_AlarmEnableCheckBox, DF_CurLow_AlarmEnableCheckBox, Nothing, Nothing},
           {C1_High_AlarmEnableCheckBox, C1_Low_AlarmEnableCheckBox, C1_NAHigh_AlarmEnableCheckBox, C1_NALow_AlarmEnableCheckBox, C1_CurHigh_AlarmEnableCheckBox, C1_CurLow_AlarmEnableCheckBox, Nothing, Nothing},
           {C2_High_AlarmEnableCheckBox, C2_Low_AlarmEnableCheckBox, C2_NAHigh_AlarmEnableCheckBox, C2_NALow_AlarmEnableCheckBox, C2_CurHigh_AlarmEnableCheckBox, C2_CurLow_AlarmEnableCheckBox, Nothing, Nothing},
           {C3_High_AlarmEnableCheckBox, C3_Low_AlarmEnableCheckBox, C3_NAHigh_AlarmEnableCheckBox, C3_NALow_AlarmEnableCheckBox, C3_CurHigh_AlarmEnableCheckBox, C3_CurLow_AlarmEnableCheckBox, Nothing, Nothing},
           {C4_High_AlarmEnableCheckBox, C4_Low_AlarmEnableCheckBox, C4_NAHigh_AlarmEnableCheckBox, C4_NALow_AlarmEnableCheckBox, C4_CurHigh_AlarmEnableCheckBox, C4_CurLow_AlarmEnableCheckBox, Nothing, Nothing}}

        N4_ChannelsTab_AlarmStatusPictureBoxes = New PictureBox(,) _
          {{A1_High_AlarmStatusPictureBox, A1_Low_AlarmStatusPictureBox, A1_NAHigh_AlarmStatusPictureBox, A1_NALow_AlarmStatusPictureBox, A1_CurHigh_AlarmStatusPictureBox, A1_CurLow_AlarmStatusPictureBox, Nothing, Nothing},
           {A2_High_AlarmStatusPictureBox, A2_Low_AlarmStatusPictureBox, A2_NAHigh_AlarmStatusPictureBox, A2_NALow_AlarmStatusPictureBox, A2_CurHigh_AlarmStatusPictureBox, A2_CurLow_AlarmStatusPictureBox, Nothing, Nothing},
           {A3_High_AlarmStatusPictureBox, A3_Low_AlarmStatusPictureBox, A3_NAHigh_AlarmStatusPictureBox, A3_NALow_AlarmStatusPictureBox, A3_CurHigh_AlarmStatusPictureBox, A3_CurLow_AlarmStatusPictureBox, Nothing, Nothing},
           {A4_High_AlarmStatusPictureBox, A4_Low_AlarmStatusPictureBox, A4_NAHigh_AlarmStatusPictureBox, A4_NALow_AlarmStatusPictureBox, A4_CurHigh_AlarmStatusPictureBox, A4_CurLow_AlarmStatusPictureBox, Nothing, Nothing},
           {DF_High_AlarmStatusPictureBox, DF_Low_AlarmStatusPictureBox, DF_NAHigh_AlarmStatusPictureBox, DF_NALow_AlarmStatusPictureBox, DF_CurHigh_AlarmStatusPictureBox, DF_CurLow_AlarmStatusPictureBox, Nothing, Nothing},
           {C1_High_AlarmStatusPictureBox, C1_Low_AlarmStatusPictureBox, C1_NAHigh_AlarmStatusPictureBox, C1_NALow_AlarmStatusPictureBox, C1_CurHigh_AlarmStatusPictureBox, C1_CurLow_AlarmStatusPictureBox, Nothing, Nothing},
           {C2_High_AlarmStatusPictureBox, C2_Low_AlarmStatusPictureBox, C2_NAHigh_AlarmStatusPictureBox, C2_NALow_AlarmStatusPictureBox, C2_CurHigh_AlarmStatusPictureBox, C2_CurLow_AlarmStatusPictureBox, Nothing, Nothing},
           {C3_High_AlarmStatusPictureBox, C3_Low_AlarmStatusPictureBox, C3_NAHigh_AlarmStatusPictureBox, C3_NALow_AlarmStatusPictureBox, C3_CurHigh_AlarmStatusPictureBox, C3_CurLow_AlarmStatusPictureBox, Nothing, Nothing},
           {C4_High_AlarmStatusPictureBox, C4_Low_AlarmStatusPictureBox, C4_NAHigh_AlarmStatusPictureBox, C4_NALow_AlarmStatusPictureBox, C4_CurHigh_AlarmStatusPictureBox, C4_CurLow_AlarmStatusPictureBox, Nothing, Nothing}}

        N4_ChannelsTab_ClearButtons = New Button(,) _
          {{A1_High_ClearButton, A1_Low_ClearButton, A1_NAHigh_ClearButton, A1_NALow_ClearButton, A1_CurHigh_ClearButton, A1_CurLow_ClearButton, Nothing, Nothing},
           {A2_High_ClearButton, A2_Low_ClearButton, A2_NAHigh_ClearButton, A2_NALow_ClearButton, A2_CurHigh_ClearButton, A2_CurLow_ClearButton, Nothing, Nothing},
           {A3_High_ClearButton, A3_Low_ClearButton, A3_NAHigh_ClearButton, A3_NALow_ClearButton, A3_CurHigh_ClearButton, A3_CurLow_ClearButton, Nothing, Nothing},
           {A4_High_ClearButton, A4_Low_ClearButton, A4_NAHigh_ClearButton, A4_NALow_ClearButton, A4_CurHigh_ClearButton, A4_CurLow_ClearButton, Nothing, Nothing},
           {DF_High_ClearButton, DF_Low_ClearButton, DF_NAHigh_ClearButton, DF_NALow_ClearButton, DF_CurHigh_ClearButton, DF_CurLow_ClearButton, Nothing, Nothing},
           {C1_High_ClearButton, C1_Low_ClearButton, C1_NAHigh_ClearButton, C1_NALow_ClearButton, C1_CurHigh_ClearButton, C1_CurLow_ClearButton, Nothing, Nothing},
           {C2_High_ClearButton, C2_Low_ClearButton, C2_NAHigh_ClearButton, C2_NALow_ClearButton, C2_CurHigh_ClearButton, C2_CurLow_ClearButton, Nothing, Nothing},
           {C3_High_ClearButton, C3_Low_ClearButton, C3_NAHigh_ClearButton, C3_NALow_ClearButton, C3_CurHigh_ClearButton, C3_CurLow_ClearButton, Nothing, Nothing},
           {C4_High_ClearButton, C4_Low_ClearButton, C4_NAHigh_ClearButton, C4_NALow_ClearButton, C4_CurHigh_ClearButton, C4_CurLow_ClearButton, Nothing, Nothing}}

        N4_ChannelsTab_DialOnAlarmCheckBoxes = New CheckBox(,) _
          {{A1_High_DialOnAlarmCheckBox, A1_Low_DialOnAlarmCheckBox, A1_NAHigh_DialOnAlarmCheckBox, A1_NALow_DialOnAlarmCheckBox, A1_CurHigh_DialOnAlarmCheckBox, A1_CurLow_DialOnAlarmCheckBox, Nothing, Nothing},
           {A2_High_DialOnAlarmCheckBox, A2_Low_DialOnAlarmCheckBox, A2_NAHigh_DialOnAlarmCheckBox, A2_NALow_DialOnAlarmCheckBox, A2_CurHigh_DialOnAlarmCheckBox, A2_CurLow_DialOnAlarmCheckBox, Nothing, Nothing},
           {A3_High_DialOnAlarmCheckBox, A3_Low_DialOnAlarmCheckBox, A3_NAHigh_DialOnAlarmCheckBox, A3_NALow_DialOnAlarmCheckBox, A3_CurHigh_DialOnAlarmCheckBox, A3_CurLow_DialOnAlarmCheckBox, Nothing, Nothing},
           {A4_High_DialOnAlarmCheckBox, A4_Low_DialOnAlarmCheckBox, A4_NAHigh_DialOnAlarmCheckBox, A4_NALow_DialOnAlarmCheckBox, A4_CurHigh_DialOnAlarmCheckBox, A4_CurLow_DialOnAlarmCheckBox, Nothing, Nothing},
           {DF_High_DialOnAlarmCheckBox, DF_Low_DialOnAlarmCheckBox, DF_NAHigh_DialOnAlarmCheckBox, DF_NALow_DialOnAlarmCheckBox, DF_CurHigh_DialOnAlarmCheckBox, DF_CurLow_DialOnAlarmCheckBox, Nothing, Nothing},
           {C1_High_DialOnAlarmCheckBox, C1_Low_DialOnAlarmCheckBox, C1_NAHigh_DialOnAlarmCheckBox, C1_NALow_DialOnAlarmCheckBox, C1_CurHigh_DialOnAlarmCheckBox, C1_CurLow_DialOnAlarmCheckBox, Nothing, Nothing},
           {C2_High_DialOnAlarmCheckBox, C2_Low_DialOnAlarmCheckBox, C2_NAHigh_DialOnAlarmCheckBox, C2_NALow_DialOnAlarmCheckBox, C2_CurHigh_DialOnAlarmCheckBox, C2_CurLow_DialOnAlarmCheckBox, Nothing, Nothing},
           {C3_High_DialOnAlarmCheckBox, C3_Low_DialOnAlarmCheckBox, C3_NAHigh_DialOnAlarmCheckBox, C3_NALow_DialOnAlarmCheckBox, C3_CurHigh_DialOnAlarmCheckBox, C3_CurLow_DialOnAlarmCheckBox, Nothing, Nothing},
           {C4_High_DialOnAlarmCheckBox, C4_Low_DialOnAlarmCheckBox, C4_NAHigh_DialOnAlarmCheckBox, C4_NALow_DialOnAlarmCheckBox, C4_CurHigh_DialOnAlarmCheckBox, C4_CurLow_DialOnAlarmCheckBox, Nothing, Nothing}}

        N4_ChannelsTab_High_AlarmTimeLabels = New Label() _
          {A1_High_AlarmTimeLabel, A2_High_AlarmTimeLabel, A3_High_AlarmTimeLabel, A4_High_AlarmTimeLabel, DF_High_AlarmTimeLabel, C1_High_AlarmTimeLabel, C2_High_AlarmTimeLabel, C3_High_AlarmTimeLabel, C4_High_AlarmTimeLabel}

        N4_ChannelsTab_Low_AlarmTimeLabels = New Label() _
          {A1_Low_AlarmTimeLabel, A2_Low_AlarmTimeLabel, A3_Low_AlarmTimeLabel, A4_Low_AlarmTimeLabel, DF_Low_AlarmTimeLabel, C1_Low_AlarmTimeLabel, C2_Low_AlarmTimeLabel, C3_Low_AlarmTimeLabel, C4_Low_AlarmTimeLabel}


        ' The tab pages and per-channel controls get the bare channel index as their Tag, which is
        ' the value KeepAwake and the update routine read back from the selected tab.
        Dim c As Integer
        For c = 0 To 8
            N4_ChannelsTab_TabPages(c).Tag = c
            N4_ChannelsTab_RangeTextBoxes(c).Tag = c

            ' Empty entries of N4_Units are skipped, so a combo box index need not equal the index
            ' of the same unit in N4_Units.
            For Each unit In N4_Units
                If unit <> "" Then N4_ChannelsTab_UnitComboBoxes(c).Items.Add(unit)
            Next
            N4_ChannelsTab_UnitComboBoxes(c).Tag = c

            ' The rate list holds AvailableRates then AdditionalRates_N4, both formatted by
            ' RateToString. ScanTables_End selects a rate by that same text, so the formatting
            ' must stay identical.
            For Each rate As Integer In AvailableRates
                N4_ChannelsTab_RateComboBoxes(c).Items.Add(RateToString(CUInt(rate)))
            Next
            For Each rate As Integer In AdditionalRates_N4
                N4_ChannelsTab_RateComboBoxes(c).Items.Add(RateToString(CUInt(rate)))
            Next
            N4_ChannelsTab_RateComboBoxes(c).Tag = c

            If c < 4 Then N4_ChannelsTab_OffsetNUDs(c).Tag = c

            N4_ChannelsTab_High_ThresholdNUDs(c).Tag = c
            N4_ChannelsTab_Low_ThresholdNUDs(c).Tag = c

            For sub_c As Integer = 0 To 7
                If N4_ChannelsTab_AlarmEnableCheckBoxes(c, sub_c) IsNot Nothing Then
                    ' Alarm controls get the tag channel * 256 + alarm bit. For example, C1 (c =
                    ' 5) with sub_c = 2 gives bit 4 and tag 1284, from which tag \ 256 = 5 and tag
                    ' And 255 = 4 recover the channel and bit. The same tag goes on the matching
                    ' enable box, clear button and dial box.
                    Dim alarmenablebyte As Byte = CByte(1 << sub_c)
                    N4_ChannelsTab_AlarmEnableCheckBoxes(c, sub_c).Tag = CInt(c * 256S + alarmenablebyte)
                    N4_ChannelsTab_ClearButtons(c, sub_c).Tag = CInt(c * 256S + alarmenablebyte)
                    N4_ChannelsTab_DialOnAlarmCheckBoxes(c, sub_c).Tag = CInt(c * 256S + alarmenablebyte)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Runs after a table scan. It rebuilds the list view, then adds back a tab for each channel
    ''' whose data table number is above zero, in channel order, and fills its controls from that
    ''' cached table.
    ''' </summary>
    Private Sub N4_ChannelsTab_N4_ScanTables_End()
        'Setup ListView only
        Form1a.MyForm1.LVCreateChannels(N4_ChannelsTab_ListView, Form1a.LVCCType.AllLogged, True)
        ' These column updates pass -1 as the channel, whereas Update_N4_ChannelsTab_Name passes
        ' one channel.
        Form1a.MyForm1.LVUpdateColumn(N4_ChannelsTab_ListView, 0, Form1a.LVColumnType.Measurand, -1, True)
        Form1a.MyForm1.LVUpdateColumn(N4_ChannelsTab_ListView, 3, Form1a.LVColumnType.Rate, -1, True)
        Form1a.MyForm1.LVUpdateColumn(N4_ChannelsTab_ListView, 4, Form1a.LVColumnType.Type, -1, True)

        'Everything else
        For c As Integer = 0 To 8
            ' A channel with data table 0 gets no tab page, so its controls keep the values
            ' Clear_N4_ChannelsTab left.
            If N4_ChannelDataTables(c) > 0 Then

                N4_Channels_TabControl.TabPages.Add(N4_ChannelsTab_TabPages(c))

                Update_N4_ChannelsTab_Name(CShort(c))

                ' The cached bytes of this channel's data table; the rate and alarm bits below are
                ' read straight from it.
                Dim table() As Byte = N4_Tables(N4_ChannelDataTables(c))

                'Set the range and units values
                N4_ChannelsTab_RangeTextBoxes(c).Text = CStr((Scaling(c).TableRange))

                ' A unit text beginning "Unit:" is not among the preset units, so it is added to
                ' the combo box's items before being shown.
                Dim unitstr As String = Scaling(c).TableUnit
                If unitstr.StartsWith("Unit:") Then N4_ChannelsTab_UnitComboBoxes(c).Items.Add(unitstr)
                N4_ChannelsTab_UnitComboBoxes(c).Text = unitstr

                'Set the rate value 
                N4_ChannelsTab_RateComboBoxes(c).Text = RateToString(CUInt(table(4) * 256 + table(5)))

                ' Called only after the range and unit boxes are filled.
                ScalingChanged(CShort(c), True)

                For sub_c As Integer = 0 To 7
                    If N4_ChannelsTab_AlarmEnableCheckBoxes(c, sub_c) IsNot Nothing Then
                        Dim alarmenablebyte As Byte = CByte(1 << sub_c)
                        ' The same bit selects a given alarm in both bytes: alarm enables come
                        ' from table(20) and dial-on-alarm from table(21).
                        N4_ChannelsTab_AlarmEnableCheckBoxes(c, sub_c).Checked = (table(20) And alarmenablebyte) > 0
                        N4_ChannelsTab_DialOnAlarmCheckBoxes(c, sub_c).Checked = (table(21) And alarmenablebyte) > 0
                    End If
                Next

                ' Draws the live value, stored points and alarm indicators once, so the tab is
                ' complete before the first keep-awake cycle.
                Update_N4_ChannelsTab_Status(CShort(c))

                ' The page is enabled only after every value above is set, so the filling happens
                ' while it is still disabled.
                N4_ChannelsTab_TabPages(c).Enabled = True
            End If
        Next
        ' Protection runs after the pages are enabled so that N4_DataPresent can lock the setup
        ' controls again.
        N4_ChannelsTab_N4_Protection()
        UpdateCalibrateButton()
        N4_ReadDataButton.Enabled = True
    End Sub

    ''' <summary>
    ''' Queues the reads that keep the logger awake and supply fresh values, then queues the
    ''' N4_ChannelsTabUpdate event so the redraw runs after those reads. On the summary tab it
    ''' covers every channel with a data table; on a channel tab it covers only that tab's channel.
    ''' </summary>
    Friend Sub N4_ChannelsTab_KeepAwake()
        'N4's dont have a TIMETICK value to query
        Dim tables As Short = 0S
        ' Set when raw display mode covers a channel that should be refreshed. Such channels (A1
        ' to A4 only) get no per-table read; one read of table 64 serves them all instead.
        Dim rawmode As Boolean = False
        If N4_Channels_TabControl.SelectedTab Is C4_Channels_SummaryTab Then
            For c As Integer = 0 To 8
                Dim tble As Byte = N4_ChannelDataTables(c)
                If tble > 0 Then
                    ' Both operands are Booleans, so And gives the logical result; c <= 3 limits
                    ' raw mode to the four analog inputs.
                    If (Options.CurrentOptions.RawDisplayMode And (c <= 3S)) Then
                        rawmode = True
                    Else
                        'this timetick every tab
                        N4_CQAddRead(tble, 10, 22, CommsEvent.None, 1)
                        tables += 1S
                    End If
                End If
            Next
        Else
            ' The Tag set in Load_N4_ChannelsTab gives the selected page's channel index.
            Dim c As Short = CShort(N4_Channels_TabControl.SelectedTab.Tag)

            If (Options.CurrentOptions.RawDisplayMode And (c <= 3S)) Then
                rawmode = True
            Else
                'this timeticks the table
                N4_CQAddRead(N4_ChannelDataTables(c), 10, 22, CommsEvent.None, 1)

                tables = 1S
            End If
        End If

        'don't timetick, but check that we're connected
        If tables = 0 And Not (rawmode) Then
            N4_CQAddSelectTable(0S, CommsEvent.None, 1)
        End If

        ' Table 64 is where N4_LiveValueToString looks for raw values.
        If rawmode Then N4_CQAddRead(64, 32, 7, CommsEvent.None, 1)

        ' Queued last, so the redraw it triggers sees the results of the reads queued before it.
        CommsQueue_AddCommand(Nothing, CommsEvent.N4_ChannelsTabUpdate, 1)
    End Sub

    ''' <summary>
    ''' Redraws only what the current tab shows: every channel with a data table on the summary tab,
    ''' otherwise the single channel in the selected page's Tag.
    ''' </summary>
    Private Sub N4_ChannelsTab_N4_ChannelsTabUpdate()
        If N4_Channels_TabControl.SelectedTab Is C4_Channels_SummaryTab Then
            For c As Integer = 0 To 8

                If N4_ChannelDataTables(c) > 0 Then Update_N4_ChannelsTab_Status(CShort(c))

            Next
        Else
            Dim channel As Short = CShort(N4_Channels_TabControl.SelectedTab.Tag)

            Update_N4_ChannelsTab_Status(channel)
        End If
    End Sub

    ''' <summary>
    ''' Refreshes what the logger reports for a channel (live value, stored points, alarm states
    ''' and times) from its data table: bytes 19/20 hold the active and enabled alarm bits, 22
    ''' and 27 the high and low alarm times.
    ''' </summary>
    Private Sub Update_N4_ChannelsTab_Status(ByVal channel As Short)
        ' All values come from the cached table bytes; nothing is read from the logger here.
        Dim table() As Byte = N4_Tables(N4_ChannelDataTables(channel))

        Update_N4_ChannelsTab_LiveValue(channel)
        Update_N4_ChannelsTab_StoredPoints(channel)

        ' Each indicator is red if its bit is set in the status byte, else green if its bit is set
        ' in the enable byte, else blank. For example, status 2 with enable 3 gives green for bit
        ' 1, red for bit 2 and blank for bit 4.
        For sub_c As Integer = 0 To 7
            If N4_ChannelsTab_AlarmStatusPictureBoxes(channel, sub_c) IsNot Nothing Then
                Dim bit As Byte = CByte(1 << sub_c)
                SetIndicator(N4_ChannelsTab_AlarmStatusPictureBoxes(channel, sub_c),
                             CType(IIf((table(N4_AnalogData.AlarmStatus) And bit) > 0, IndicatorMode.Red, IIf((table(N4_AnalogData.AlarmEnable) And bit) > 0, IndicatorMode.Green, IndicatorMode.Blank)), IndicatorMode))
            End If
        Next

        N4_ChannelsTab_High_AlarmTimeLabels(channel).Text = N4_TimeToText(table, N4_AnalogData.AlarmHighTime)
        N4_ChannelsTab_Low_AlarmTimeLabels(channel).Text = N4_TimeToText(table, N4_AnalogData.AlarmLowTime)
    End Sub

    ''' <summary>
    ''' Empties the channels tab before a logger's tables are scanned: channel tabs are taken off
    ''' (N4_ChannelsTab_N4_ScanTables_End adds back those with a data table) and every value
    ''' cleared. Each tab page is disabled first, so the change handlers queue no writes.
    ''' </summary>
    Private Sub Clear_N4_ChannelsTab()
        ' The list view is rebuilt by LVCreateChannels in ScanTables_End.
        N4_ChannelsTab_ListView.Items.Clear()
        ' Selecting the summary tab first means KeepAwake and the update routine take their
        ' all-channels path, which checks N4_ChannelDataTables, instead of reading the Tag of a
        ' removed page.
        N4_Channels_TabControl.SelectedTab = C4_Channels_SummaryTab
        For c As Integer = 0 To 8
            N4_ChannelsTab_TabPages(c).Enabled = False
            N4_Channels_TabControl.TabPages.Remove(N4_ChannelsTab_TabPages(c))
            N4_ChannelsTab_RangeTextBoxes(c).Text = ""
            ' SelectedIndex = -1 clears the selection, but the items, including any added "Unit:"
            ' entries, remain.
            N4_ChannelsTab_UnitComboBoxes(c).SelectedIndex = -1
            N4_ChannelsTab_RateComboBoxes(c).SelectedIndex = -1
            N4_ChannelsTab_LiveLabels(c).Text = ""
            N4_ChannelsTab_StoredPointsLabels(c).Text = ""
            If c < 4 Then N4_ChannelsTab_OffsetUnitLabels(c).Text = ""
            N4_ChannelsTab_High_ThresholdUnitLabels(c).Text = ""
            N4_ChannelsTab_Low_ThresholdUnitLabels(c).Text = ""
            N4_ChannelsTab_High_AlarmTimeLabels(c).Text = ""
            N4_ChannelsTab_Low_AlarmTimeLabels(c).Text = ""
            ' Only the six real alarm columns are touched; the enable and dial boxes are unchecked
            ' and their indicators blanked.
            For sub_c As Integer = 0 To 7
                If N4_ChannelsTab_AlarmEnableCheckBoxes(c, sub_c) IsNot Nothing Then
                    N4_ChannelsTab_AlarmEnableCheckBoxes(c, sub_c).Checked = False
                    N4_ChannelsTab_DialOnAlarmCheckBoxes(c, sub_c).Checked = False
                    SetIndicator(N4_ChannelsTab_AlarmStatusPictureBoxes(c, sub_c), IndicatorMode.Blank)
                End If
            Next
        Next
        ' Both buttons stay off until ScanTables_End sets up the tab again: it re-enables the read
        ' button and re-evaluates the calibrate button.
        N4_CalibrateButton.Enabled = False
        N4_ReadDataButton.Enabled = False
    End Sub

    ''' <summary>
    ''' Keeps the list view's measurand column and the tab caption in step for one channel, both
    ''' taken from N4_GetMeasurand.
    ''' </summary>
    Private Sub Update_N4_ChannelsTab_Name(ByVal channel As Short)
        Form1a.MyForm1.LVUpdateColumn(N4_ChannelsTab_ListView, 0, Form1a.LVColumnType.Measurand, channel, True)
        N4_ChannelsTab_TabPages(channel).Text = N4_GetMeasurand(channel)
    End Sub

    ''' <summary>
    ''' Maps the raw threshold bytes (byte 13 high, byte 12 low) onto scaled NumericUpDown values.
    ''' The allowed raw range 0 to 254 is shifted by the input offset and multiplied by the
    ''' resolution.
    ''' </summary>
    Private Sub Update_N4_ChannelsTab_Thresholds(ByVal channel As Short)
        Dim ctable() As Byte = N4_Tables(N4_ChannelDataTables(channel))

        ' The absolute value is taken because a NumericUpDown rejects a negative Increment, and a
        ' scaling can have a negative resolution.
        Dim res As Double = Math.Abs(Resolution(1, Scaling(channel)))

        ' The control is disabled while its limits and value change and enabled again afterwards,
        ' following the same rule as the tab pages in Clear_N4_ChannelsTab.
        With N4_ChannelsTab_High_ThresholdNUDs(channel)
            .Enabled = False
            'Change the maximum and increment to the resolution
            .DecimalPlaces = CInt(Scaling(channel).Decimals)
            .Increment = CDec(res)
            ' With InputOffset 100 and resolution 0.5, Maximum = (254 - 100) * 0.5 = 77 and
            ' Minimum = -100 * 0.5 = -50. Value is set only after these limits, since a
            ' NumericUpDown throws if Value lies outside Minimum to Maximum.
            .Maximum = CDec((254 - Scaling(channel).InputOffset) * res)
            .Minimum = CDec(-Scaling(channel).InputOffset * res)

            .Value = CDec(ScaledValue(Scaling(channel), ctable(13), 1, True))

            .Enabled = True
        End With
        N4_ChannelsTab_High_ThresholdUnitLabels(channel).Text = Scaling(channel).Unit

        ' The low threshold uses the same limits, step and decimals as the high one; only the
        ' source byte differs.
        With N4_ChannelsTab_Low_ThresholdNUDs(channel)
            .Enabled = False

            .DecimalPlaces = CInt(Scaling(channel).Decimals)
            .Increment = CDec(res)
            .Maximum = CDec((254 - Scaling(channel).InputOffset) * res)
            .Minimum = CDec(-Scaling(channel).InputOffset * res)

            .Value = CDec(ScaledValue(Scaling(channel), ctable(12), 1, True))

            .Enabled = True
        End With
        N4_ChannelsTab_Low_ThresholdUnitLabels(channel).Text = Scaling(channel).Unit
    End Sub

    ''' <summary>
    ''' Takes channel As Object and converts it, so callers can pass a boxed channel. It updates
    ''' list view column 2 and the tab's live label with the same text source.
    ''' </summary>
    Private Sub Update_N4_ChannelsTab_LiveValue(ByVal channel As Object)
        Form1a.MyForm1.LVUpdateColumn(N4_ChannelsTab_ListView, 2, Form1a.LVColumnType.LiveInput, CShort(channel), True)
        N4_ChannelsTab_LiveLabels(CInt(channel)).Text = CStr(N4_LiveValueToString(CShort(channel)))
    End Sub

    ''' <summary>
    ''' Works out the stored-points label as uploaded/available data points.
    ''' </summary>
    Private Sub Update_N4_ChannelsTab_StoredPoints(ByVal channel As Object)
        Dim ctable() As Byte = N4_Tables(N4_ChannelDataTables(CInt(channel)))

        ' Bytes 10 and 11 and bytes 1 and 2 each form a big-endian 16-bit count. The code
        ' subtracts 38, clamps at zero, and then integer-divides by the bytes per point for config
        ' byte 3. For example, 256 gives 218, which is 109 at 2 bytes per point.
        Dim alarmlevel_upload As UShort = CUShort(ctable(10) * 256 + ctable(11))
        alarmlevel_upload = CUShort(IIf(alarmlevel_upload >= 38, alarmlevel_upload - 38, 0))
        Dim alarmlevel_available As UShort = CUShort(ctable(1) * 256 + ctable(2))
        alarmlevel_available = CUShort(IIf(alarmlevel_available >= 38, alarmlevel_available - 38, 0))

        Dim config As Byte = ctable(3)

        N4_ChannelsTab_StoredPointsLabels(CInt(channel)).Text = CStr(CUShort(alarmlevel_upload \ N4_BytesPerDataPoint(config))) & "/" & CStr(CUShort(alarmlevel_available \ N4_BytesPerDataPoint(config))) & " "

        Form1a.MyForm1.LVUpdateColumn(N4_ChannelsTab_ListView, 5, Form1a.LVColumnType.MemoryUL, CShort(channel), True)
    End Sub

    ''' <summary>
    ''' While N4_DataPresent is true, range, unit, offset (A1 to A4 only) and rate are locked for
    ''' every channel with a data table. Thresholds and alarm boxes are not touched here.
    ''' </summary>
    Friend Sub N4_ChannelsTab_N4_Protection()
        For c As Integer = 0 To 8
            If N4_ChannelDataTables(c) > 0 Then
                N4_ChannelsTab_RangeTextBoxes(c).Enabled = Not (N4_DataPresent)
                N4_ChannelsTab_UnitComboBoxes(c).Enabled = Not (N4_DataPresent)
                If c < 4 Then N4_ChannelsTab_OffsetNUDs(c).Enabled = Not (N4_DataPresent)
                N4_ChannelsTab_RateComboBoxes(c).Enabled = Not (N4_DataPresent)
            End If
        Next
    End Sub

    ''' <summary>
    ''' In raw display mode, channels 0 to 3 return the byte at 32 + channel * 2 of table 64
    ''' followed by " (raw)"; channel 2, for example, reads byte 36. It returns an empty string
    ''' until table 64 has been read.
    ''' </summary>
    Friend Function N4_LiveValueToString(ByVal channel As Short)
        If (Options.CurrentOptions.RawDisplayMode And (channel <= 3S)) Then
            Dim ltable() As Byte = N4_Tables(64)
            If ltable Is Nothing Then
                Return ""
            Else
                Return (ltable(32 + channel * 2) & " (raw)")
            End If
        End If

        ' Otherwise the live value is byte 14 of the channel's data table, converted through its
        ' Scaling.
        Dim ctable() As Byte = N4_Tables(N4_ChannelDataTables(channel))

        Return ScaledValueToString(Scaling(channel), ctable(14), 1, True, True)
    End Function

    ''' <summary>
    ''' The calibrate button depends on the list view selection, so it is re-evaluated on every
    ''' selection change.
    ''' </summary>
    Private Sub N4_ChannelsTab_ListView_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles N4_ChannelsTab_ListView.ItemSelectionChanged
        UpdateCalibrateButton()
    End Sub

    ''' <summary>
    ''' The selected item's Tag is read as a channel index, which switches to that channel's tab
    ''' page.
    ''' </summary>
    Private Sub N4_ChannelsTab_ListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles N4_ChannelsTab_ListView.DoubleClick
        Dim index As Short = CShort(N4_ChannelsTab_ListView.SelectedIndices(0))
        Dim channel As Short = CShort(N4_ChannelsTab_ListView.Items(index).Tag)
        N4_Channels_TabControl.SelectTab(N4_ChannelsTab_TabPages(channel))
    End Sub

#End Region

End Class
