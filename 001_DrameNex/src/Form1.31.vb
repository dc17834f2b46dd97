' Provides the main form's menu handlers and the helpers that fill channel list views. Menu items
' open modal dialogs, open the data folder on the desktop, or start the graph program with an
' argument chosen by the current options. LVCreateChannels fills a ListView with one row per
' channel that passes a filter and stores the channel number in each row's Tag. LVUpdateColumn
' then walks those rows and fills one column with text from the protocol-specific formatter,
' LVUpdateColumn_C4 or LVUpdateColumn_N4. LVCreateChannels must therefore run first, and both
' methods branch on CurrentProtocol.
Imports Microsoft.Win32

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter

    Friend WithEvents GraphAndValuesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Holds one label per N4 channel, and LVUpdateColumn_N4 reads the stored-points count back
    ''' from the label text rather than recomputing it.
    ''' </summary>
    Private N4_ChannelsTab_StoredPointsLabels() As Label

    ''' <summary>
    ''' Holds the snapshot index for each of the eight C4 channels (elements 0 to 7), read by the
    ''' SnapshotIndex column.
    ''' </summary>
    Private ITabSnapshot(7) As UInteger

    Friend Sub UpdateRateToolStripStatusLabel()
        RateToolStripStatusLabel.Text = SerialPort1.BaudRate & " bps"
    End Sub

    Friend Sub UpdateChainID()
        ChainIDToolStripStatusLabel.Text = "CID=" & C4_ChainID
    End Sub

    ''' <summary>
    ''' Enables the graph menu item only while CheckGraphProgram reports success, checked each time
    ''' the View menu opens.
    ''' </summary>
    Private Sub ViewToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles ViewToolStripMenuItem.DropDownOpening
        GraphAndValuesToolStripMenuItem.Enabled = CheckGraphProgram()
    End Sub

    Private Sub GraphAndValuesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GraphAndValuesToolStripMenuItem.Click
        ChooseFileAndGraph()
    End Sub


    Private Sub OpenDataFilesDirectoryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenDataFilesDirectoryToolStripMenuItem.Click
        OpenOnDesktop(CurrentOptions.DataFileDir)
    End Sub

    ''' <summary>
    ''' Picks the graph program's argument from CurrentOptions.GraphFileChoice: no argument, the
    ''' data folder, a registry hand-off of the folder, or a file the user picks. VB Select Case
    ''' does not fall through, so in the Internal case with an empty PmComDefaultDirKey nothing is
    ''' launched.
    ''' </summary>
    Private Sub ChooseFileAndGraph()
        Select Case CurrentOptions.GraphFileChoice
            Case Options.GraphFileChoiceType.NoParam
                RunGraphProgram("")
                Exit Sub
            Case Options.GraphFileChoiceType.DataFilesFolder
                RunGraphProgram(CurrentOptions.DataFileDir)
                Exit Sub
            Case Options.GraphFileChoiceType.Internal
                If PmComDefaultDirKey <> "" Then
                    ' Writes the data folder into the registry under DefaultDir before starting
                    ' the program with an empty argument, so the folder is passed that way
                    ' instead.
                    Registry.SetValue(PmComDefaultDirKey, "DefaultDir", CurrentOptions.DataFileDir)
                    RunGraphProgram("")
                    Exit Sub
                End If
            Case Options.GraphFileChoiceType.DrameNex
                Dim OpenDataDialog As New OpenFileDialog
                OpenDataDialog.Title = My.Application.Info.ProductName & " - Open Data file"
                OpenDataDialog.Filter = "Data files (*.dat;*.nwl;*.pmg)|*.dat;*.nwl;*.pmg|All files (*.*)|*.*"
                OpenDataDialog.InitialDirectory = CurrentOptions.DataFileDir
                OpenDataDialog.FileName = ""
                ' A cancelled dialog launches nothing.
                If OpenDataDialog.ShowDialog() = DialogResult.OK Then RunGraphProgram(OpenDataDialog.FileName)
                OpenDataDialog = Nothing
                Exit Sub
        End Select
    End Sub

    Private Sub SnapshotToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SnapshotToolStripMenuItem.Click
        ' FormInUse stays True for as long as the modal report dialog is open and is cleared when
        ' it closes.
        FormInUse = True
        Dim ReportForm As New ReportForm
        ReportForm.ReportMode = ReportForm.ReportType.Snapshot
        ' Gives the report form the output of DumpState as its base file, so the snapshot reflects
        ' the state at the moment the menu item was clicked.
        ReportForm.Basefile = DumpState(Nothing)
        ReportForm.ShowDialog()
        FormInUse = False
    End Sub

    Private Sub ReportIssueToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReportIssueToolStripMenuItem.Click
        FormInUse = True
        Dim ReportForm As New ReportForm
        ReportForm.ReportMode = ReportForm.ReportType.ReportIssue
        ReportForm.ShowDialog()
        FormInUse = False
    End Sub

    Private Sub LicenceToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles LicenceToolStripMenuItem1.Click
        Dim LicenceForm As New LicenceForm
        FormInUse = True
        LicenceForm.ShowDialog()
        ' Menus are rebuilt only when the licence dialog reports that the options changed.
        If LicenceForm.OptionsUpdated Then UpdateMenusOnOptions()
        FormInUse = False
    End Sub

    Private Sub ShortcutKeysToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShortcutKeysToolStripMenuItem.Click
        ShortcutKeysForm.ShowDialog()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox.ShowDialog()
    End Sub

    ''' <summary>
    ''' Clears the list and adds one row per channel that passes the filter: channels 0 to 7 for C4,
    ''' or 0 to 8 for N4. For C4 the filter lvcc is tested against the channel's Scaling entry. For
    ''' N4 a channel is added when it has a data table number above zero, whatever lvcc is.
    ''' </summary>
    Friend Sub LVCreateChannels(ByRef listview As ListView, lvcc As LVCCType, initwithspaces As Boolean)
        listview.Items.Clear()
        For channel As Short = 0 To IIf(CurrentProtocol = Comms.LoggerProtocol.C4, 7, 8)
            Dim adddetails As Boolean = False
            Select Case CurrentProtocol
                Case Comms.LoggerProtocol.C4
                    Select Case lvcc
                        Case LVCCType.AllLogged
                            adddetails = Scaling(channel).IsLogged
                        Case LVCCType.AllEnabled
                            adddetails = Scaling(channel).ChannelType <> ChType.Unused
                        Case LVCCType.AllCount
                            Select Case Scaling(channel).ChannelType
                                Case ChType.Index_Only, ChType.Count
                                    adddetails = True
                            End Select
                        Case LVCCType.AllAlarms
                            Select Case Scaling(channel).ChannelType
                                Case ChType.State_Alarm, ChType.State, ChType.Count, ChType.Frequency, ChType.Voltage_LoRes, ChType.Shaft_Encoder, ChType.Summary_LoRes, ChType.Voltage_HiRes, ChType.Summary_HiRes
                                    adddetails = True
                            End Select
                    End Select
                Case Comms.LoggerProtocol.N4
                    If N4_ChannelDataTables(channel) > 0 Then adddetails = True
            End Select
            If adddetails Then
                ' Row text starts empty and Tag holds the channel, which LVUpdateColumn reads back
                ' to find the channel for each row.
                Dim LVI As ListViewItem = listview.Items.Add("")
                LVI.Tag = channel
                ' Adds Columns.Count - 1 subitems, so with 4 columns each row gets 3. Space-filled
                ' cells still count as blank to LVUpdateColumn, because it LTrims them before
                ' testing.
                If listview.Columns.Count > 1 Then
                    For Index As Integer = 2 To listview.Columns.Count
                        LVI.SubItems.Add(IIf(initwithspaces, Space(20), ""))
                    Next
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills one column for the row whose Tag equals thischannel, or for every row when thischannel
    ''' is -1. Column 0 writes the item text and any other column writes that SubItem. Unless
    ''' allowcreate is True, a cell is overwritten only if it already holds non-blank text, so blank
    ''' cells stay blank.
    ''' </summary>
    Friend Sub LVUpdateColumn(ByRef listview As ListView, column As Short, columntype As LVColumnType, thischannel As Short, allowcreate As Boolean)
        For Each LVI As ListViewItem In listview.Items
            Dim channel As Short = LVI.Tag
            If thischannel = channel Or thischannel = -1 Then
                Dim fieldToInsert As String = ""
                Select Case CurrentProtocol
                    Case Comms.LoggerProtocol.C4
                        fieldToInsert = LVUpdateColumn_C4(channel, columntype)
                        If columntype = LVColumnType.Measurand Then
                            ' For a C4 Measurand column, the tooltip lists the measurand and then
                            ' up to 7 notepad prompt/value pairs, one per line, stopping at the
                            ' first invalid field.
                            LVI.ToolTipText = C4_GetMeasurand(channel)
                            For Field As Short = 0 To 6
                                Dim NPField As NotepadClass.Field = C4_LoggerNotepad.DisplayChannelFields(channel, Field)
                                If Not NPField.Valid Then Exit For
                                LVI.ToolTipText &= vbCr & NPField.PromptField & " " & LTrim(C4_LoggerNotepad.GetValueText(NPField))
                            Next
                        End If
                    Case Comms.LoggerProtocol.N4
                        fieldToInsert = LVUpdateColumn_N4(channel, columntype)
                End Select
                If column = 0 Then
                    If allowcreate Or Not LTrim(LVI.Text) = "" Then LVI.Text = fieldToInsert
                ElseIf allowcreate Or Not LTrim(LVI.SubItems(column).Text) = "" Then
                    LVI.SubItems(column).Text = fieldToInsert
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the display text for one C4 channel and column. Values are decoded from the
    ''' C4_Memory byte image at offsets based on the channel, mostly the base offset plus STX2
    ''' (channel * 2). Any case that returns nothing falls through to the empty string at the end.
    ''' </summary>
    Friend Function LVUpdateColumn_C4(channel As Short, columntype As LVColumnType) As String
        Dim STX2 As Byte = channel * 2
        Dim SType As ChType = Scaling(channel).ChannelType
        Select Case columntype
            Case LVColumnType.Measurand
                Return C4_GetMeasurand(channel)
            Case LVColumnType.Range
                With Scaling(channel)
                    Select Case SType
                        Case ChType.State_Alarm, ChType.State
                            Return .StateHigh & " | " & .StateLow
                        Case ChType.Event_LoRes, ChType.Index_Only, ChType.Count, ChType.Transient, ChType.Frequency, ChType.Voltage_LoRes, ChType.Shaft_Encoder, ChType.Summary_LoRes, ChType.Event_HiRes, ChType.Voltage_HiRes
                            Return .OutputRange.ToString(.Format) & " " & .Unit
                    End Select
                End With
            Case LVColumnType.LastLog
                Select Case SType
                    Case ChType.Index_Only
                        Return "Index only"
                    Case ChType.State_Alarm
                        Return "Alarm only"
                    Case ChType.State, ChType.Count, ChType.Transient, ChType.Frequency, ChType.Voltage_LoRes, ChType.Summary_LoRes, ChType.Voltage_HiRes
                        Dim MSB, LSB As Byte
                        Dim Value As Double
                        ' Last-logged values are shown only while Logging; otherwise the cell
                        ' stays empty.
                        If Logging Then
                            MSB = C4_Memory(162 + STX2)
                            LSB = C4_Memory(163 + STX2)
                            ' Both bytes at 0xFF mean no value yet.
                            If MSB = &HFF And LSB = &HFF Then
                                Return "Waiting..."
                            Else
                                ' The top bit of MSB is the sign and the rest is combined with a
                                ' factor of 128. For example, MSB=0x01 and LSB=0x10 give 144,
                                ' while MSB=0x81 and LSB=0x10 give -144.
                                If MSB < &H80 Then
                                    Value = MSB * 128 + LSB 'make +ve
                                Else
                                    Value = -((MSB - 128) * 128 + LSB) '-ve
                                End If
                                Return ScaledValueToString(Scaling(channel), Value, ChannelRateInSeconds(channel), True, True)
                            End If
                        End If
                End Select
            Case LVColumnType.LiveInput
                ' Text depends on the live-input state. Fresh and stale values share formatting,
                ' but a stale value is wrapped in angle brackets.
                Select Case CTabLiveInputState(channel) 'displays last live meter value
                    Case LIstate.Undefined
                        Return ""
                    Case LIstate.Possible
                        Return "   ?                 "
                    Case LIstate.FreshValue, LIstate.StaleValue
                        Dim thislivemeter As String = CTabLiveMeter(channel)
                        ' When no preformatted meter text exists, the value is formatted from
                        ' CTabLiveInputValue. Rate channels pass 1 as the value and the reciprocal
                        ' of the live value as the period.
                        If thislivemeter = "" Then
                            If Scaling(channel).IsRate Then
                                thislivemeter = ScaledValueToString(Scaling(channel), 1, 1 / CTabLiveInputValue(channel), True, True)
                            Else
                                thislivemeter = ScaledValueToString(Scaling(channel), CTabLiveInputValue(channel), 1, True, True)
                            End If
                        End If
                        If CTabLiveInputState(channel) = LIstate.StaleValue Then thislivemeter = "< " & thislivemeter & " >"
                        Return thislivemeter
                    Case LIstate.Waiting
                        Return "Waiting..."
                    Case LIstate.ValueWaiting
                        ' Shows the wait time as (C4_InputTimer - 8) \ 5, clamped at 0. For
                        ' example, a timer of 23 gives "Wait 3 secs".
                        Return "Wait " & IIf(C4_InputTimer > 8, (C4_InputTimer - 8) \ 5, 0) & " secs"
                    Case LIstate.PulseWaiting
                        Return "Reading..."
                End Select
            Case LVColumnType.Rate
                Select Case SType
                    Case ChType.Unused, ChType.Index_Only, ChType.CSO_Echo, ChType.GSM_Cells, 12
                        'nothing
                    Case ChType.State_Alarm
                        Return "1 min"
                    Case ChType.Transient
                        ' A byte of 255 leaves the cell empty and 0 shows Disabled; any other
                        ' value N is shown as 1/N sec, so 4 gives "0.25 sec".
                        Select Case C4_Memory(2872)
                            Case 255
                                'nothing
                            Case 0
                                Return "Disabled"
                            Case Else
                                Return 1 / C4_Memory(2872) & " sec"
                        End Select
                    Case ChType.State, ChType.Count, ChType.Frequency, ChType.Voltage_LoRes, ChType.Shaft_Encoder, ChType.Summary_LoRes, ChType.Voltage_HiRes, ChType.Summary_HiRes
                        ' A rate byte of zero means Disabled. Otherwise RateInSeconds converts the
                        ' byte to seconds and SimplestRate formats it.
                        Dim rate As Byte = C4_Memory(64 + STX2)
                        If rate = 0 Then
                            Return "Disabled"
                        Else
                            Dim Rsec As Double = RateInSeconds(rate)
                            Return SimplestRate(Rsec)
                        End If
                End Select
            Case LVColumnType.TotalSS
                ' Totals exist only for Count channels 0 and 1 while logging. They are read as
                ' three bytes, high byte first, so 0x01 0x02 0x03 gives 66051 before ScaledTotal
                ' scales it.
                If SType = ChType.Count And channel <= 1 And Logging Then
                    Dim ramvalue As ULong = C4_Memory(178 + channel * 3) * &H10000 +
                                            C4_Memory(179 + channel * 3) * &H100 +
                                            C4_Memory(180 + channel * 3)
                    Return ScaledTotal(channel, ramvalue)
                End If
            Case LVColumnType.MemoryUL
                ' Shows "uploaded / remaining" from three big-endian 16-bit pointers. StartPtr is
                ' taken from the trigger pointer, either directly or minus a length, depending on
                ' extended memory and the bytes tested below.
                If Scaling(channel).IsLogged Then
                    Dim LogPtr As Integer = C4_Memory(400 + STX2) * 256 + C4_Memory(401 + STX2)
                    Dim TxPtr As Integer = C4_Memory(416 + STX2) * 256 + C4_Memory(417 + STX2)
                    Dim TrgPtr As Integer = C4_Memory(432 + STX2) * 256 + C4_Memory(433 + STX2)
                    Dim StartPtr As Integer
                    If channel = 0 Then
                        If CurrentFeatures_C4.ExtendedMemory AndAlso C4_Memory(448) <> &H80 Then
                            StartPtr = TrgPtr
                        Else
                            StartPtr = TrgPtr - 32768
                        End If
                    Else
                        If CurrentFeatures_C4.ExtendedMemory And Not (C4_Memory(448 + STX2) = C4_Memory(446 + STX2)) Then
                            StartPtr = TrgPtr
                        Else
                            StartPtr = TrgPtr - (C4_Memory(430 + STX2) * 256 + C4_Memory(431 + STX2))
                        End If
                    End If
                    ' When the transmit pointer is behind the log pointer, StartPtr is added to
                    ' undo the wraparound. For example, TxPtr=100, LogPtr=300 and StartPtr=1000
                    ' give 800, shown as "800 / 200".
                    Dim Uploaded As Integer = TxPtr - LogPtr
                    If Uploaded < 0 Then Uploaded += StartPtr
                    Return Uploaded & " / " & (StartPtr - Uploaded)
                End If
            Case LVColumnType.Threshold
                Select Case SType
                    Case ChType.Count, ChType.Frequency, ChType.Voltage_LoRes, ChType.Shaft_Encoder, ChType.Voltage_HiRes
                        Dim threshold As Byte = C4_Memory(384 + STX2)
                        If threshold = 0 Then
                            Return "Disabled"
                        Else
                            ' The threshold byte counts steps of the channel's resolution, so a
                            ' byte of 5 at resolution 0.2 gives 1. Rate channels use the rate
                            ' format and unit instead of the plain ones.
                            Dim Value As Single = threshold * Math.Abs(Resolution(ChannelRateInSeconds(channel), Scaling(channel)))
                            With Scaling(channel)
                                If .IsRate Then
                                    Return (Value).ToString(.RateFormat) & " " & .RateUnit
                                Else
                                    Return (Value).ToString(.Format) & " " & .Unit
                                End If
                            End With
                        End If
                End Select
            Case LVColumnType.Index
                With Scaling(channel)
                    ' Raw mode shows (offset + index) mod 10^9 as nine zero-padded digits.
                    ' Otherwise the number is multiplied, padded on the right with BlankDigits "Ø"
                    ' characters, cut to the rightmost IndexDigits characters, and given a decimal
                    ' point.
                    If CurrentOptions.RawDisplayMode Then
                        Dim ctfv As Long = (CLng((ITabOffset(channel) + ITabIndex(channel))) Mod 1000000000)
                        Return ctfv.ToString("D9")
                    Else
                        Dim ciMulti As Long = (CLng((ITabOffset(channel) + ITabIndex(channel))) Mod 1000000000) * .SingleDigitIndexMultiplier
                        Dim tempstring As String = ciMulti.ToString("D9")
                        ' For example, 12345 with multiplier 1, BlankDigits 0, IndexDigits 6 and
                        ' Decimals 1 gives "000012345", then "012345", then "01234.5".
                        tempstring = Strings.Right(tempstring & StrDup(.BlankDigits, "Ø"), .IndexDigits)
                        If .Decimals > 0 Then tempstring = Strings.Left(tempstring, .IndexDigits - .Decimals) & "." & Strings.Right(tempstring, .Decimals)
                        Return tempstring
                    End If
                End With
            Case LVColumnType.SnapshotIndex
                ' The snapshot index is shown only when the low four bits of byte 2836 are not all
                ' zero.
                If (C4_Memory(2836) And 15) > 0 Then
                    With Scaling(channel)
                        If CurrentOptions.RawDisplayMode Then
                            Dim sti As Long = (CLng(ITabSnapshot(channel)) Mod 1000000000)
                            Return sti.ToString("D9")
                        Else
                            Dim siMulti As Long = (CLng(ITabSnapshot(channel)) Mod 1000000000) * .SingleDigitIndexMultiplier
                            Dim tempstring As String = siMulti.ToString("D9")
                            tempstring = Strings.Right(tempstring & StrDup(.BlankDigits, "Ø"), .IndexDigits)
                            If .Decimals > 0 Then tempstring = Strings.Left(tempstring, .IndexDigits - .Decimals) & "." & Strings.Right(tempstring, .Decimals)
                            Return tempstring
                        End If
                    End With
                End If
            Case LVColumnType.Unit
                Return Scaling(channel).Unit
            Case LVColumnType.ThresholdAlarmHighValue
                Select Case SType
                    Case ChType.Unused, ChType.Index_Only, ChType.Transient, ChType.CSO_Echo, ChType.GSM_Cells, 12
                        'nothing
                    Case ChType.State_Alarm, ChType.State
                        Return Scaling(channel).StateHigh
                    Case ChType.Count, ChType.Frequency, ChType.Voltage_LoRes, ChType.Shaft_Encoder, ChType.Summary_LoRes, ChType.Voltage_HiRes, ChType.Summary_HiRes
                        ' Reads the high threshold as a signed 16-bit big-endian value from a
                        ' four-byte record per channel. For example, 0xFF 0xFE becomes 65534 and
                        ' then -2.
                        Dim vbytes As Integer = C4_Memory(528 + channel * 4) * 256 + C4_Memory(529 + channel * 4)
                        If vbytes >= 32768 Then vbytes -= 65536
                        Return ScaledValueToString(Scaling(channel), vbytes, ChannelRateInSeconds(channel), True, True)
                End Select
            Case LVColumnType.ThresholdAlarmHighEnabled
                ' Each threshold alarm flag is one bit of the byte at 513 + channel: 0x2 high
                ' enabled, 0x8 high windowed, 0x1 low enabled and 0x4 low windowed. A set bit
                ' shows a dot.
                If (C4_Memory(513 + channel) And &H2) > 0 Then Return "●"
            Case LVColumnType.ThresholdAlarmHighWindowed
                If (C4_Memory(513 + channel) And &H8) > 0 Then Return "●"
            Case LVColumnType.ThresholdAlarmLowValue
                Select Case SType
                    Case ChType.Unused, ChType.Index_Only, ChType.Transient, ChType.CSO_Echo, ChType.GSM_Cells, 12
                        'nothing
                    Case ChType.State_Alarm, ChType.State
                        Return Scaling(channel).StateLow
                    Case ChType.Count, ChType.Frequency, ChType.Voltage_LoRes, ChType.Shaft_Encoder, ChType.Summary_LoRes, ChType.Voltage_HiRes, ChType.Summary_HiRes
                        ' The low threshold is the second 16-bit word of the same four-byte
                        ' record, decoded the same way as the high one.
                        Dim vbytes As Integer = C4_Memory(530 + channel * 4) * 256 + C4_Memory(531 + channel * 4)
                        If vbytes >= 32768 Then vbytes -= 65536
                        Return ScaledValueToString(Scaling(channel), vbytes, ChannelRateInSeconds(channel), True, True)
                End Select
            Case LVColumnType.ThresholdAlarmLowEnabled
                If (C4_Memory(513 + channel) And &H1) > 0 Then Return "●"
            Case LVColumnType.ThresholdAlarmLowWindowed
                If (C4_Memory(513 + channel) And &H4) > 0 Then Return "●"
            Case LVColumnType.ProfileAlarmsAvailable
                ' Profile alarm support is read from the byte at 624 + channel * 2, while each
                ' individual profile alarm flag is a bit of the byte at 608 + channel.
                If C4_Memory(624 + channel * 2) > 0 Then Return "●"
            Case LVColumnType.ProfileAlarmNormalToHighEnabled
                If (C4_Memory(608 + channel) And &H8) > 0 Then Return "●"
            Case LVColumnType.ProfileAlarmCurrentlyHighEnabled
                If (C4_Memory(608 + channel) And &H2) > 0 Then Return "●"
            Case LVColumnType.ProfileAlarmHighToNormalEnabled
                If (C4_Memory(608 + channel) And &H20) > 0 Then Return "●"
            Case LVColumnType.ProfileAlarmNormalToLowEnabled
                If (C4_Memory(608 + channel) And &H4) > 0 Then Return "●"
            Case LVColumnType.ProfileAlarmCurrentlyLowEnabled
                If (C4_Memory(608 + channel) And &H1) > 0 Then Return "●"
            Case LVColumnType.ProfileAlarmLowToNormalEnabed
                If (C4_Memory(608 + channel) And &H10) > 0 Then Return "●"
            Case LVColumnType.RepeatDataSendEnabled
                If (C4_Memory(656 + channel) And &H4) > 0 Then Return "●"
            Case LVColumnType.AdvancedAlarmsAvailable
                If C4_Memory(2432 + channel * 16) > 0 Then Return "●"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Returns the display text for one N4 channel and column. The channel's data table is fetched
    ''' before the column is checked, so N4_ChannelDataTables(channel) must point to a valid entry
    ''' in N4_Tables. Unhandled columns return an empty string.
    ''' </summary>
    Friend Function LVUpdateColumn_N4(channel As Short, columntype As LVColumnType) As String
        Dim datatable() As Byte = N4_Tables(N4_ChannelDataTables(channel))
        Select Case columntype
            Case LVColumnType.Measurand
                Return N4_GetMeasurand(channel)
            Case LVColumnType.Range
                Return Scaling(channel).OutputRange & " " & Scaling(channel).Unit
            Case LVColumnType.LiveInput
                Return N4_LiveValueToString(channel)
            Case LVColumnType.Rate
                Return N4_RateToString(datatable)
            Case LVColumnType.MemoryUL
                ' Copies the stored-points label text up to and including its first space, so
                ' "1234 points" gives "1234 ". A label with no space gives an empty string,
                ' because InStr returns 0.
                Dim totalpoints As String = N4_ChannelsTab_StoredPointsLabels(channel).Text
                Return Strings.Left(totalpoints, InStr(totalpoints, " "))
            Case LVColumnType.Type
                ' The data strategy is taken from byte 3 of the channel's data table.
                Return N4_DataStrategyToString(datatable(3))
        End Select
        Return ""
    End Function

End Class
