' Drives the Index and Power tabs of the form from a byte image of logger memory held in
' C4_Memory, with device traffic queued through C4_CQAddRead and C4_CQAddWrite. On the Index tab,
' the edit button lays one textbox per channel over the list rows. Save turns each changed entry
' into a wrapped offset from ITabIndex, packs the offsets into a 32-byte block at 64976 and queues
' that block for writing. Edit Format rewrites the channel's scaling field in the notepad. The
' snapshot combo boxes pack into byte 2834. The Power tab decodes the block read from 2789 into
' labels, re-reading it once a minute, and draws a seconds pie.
Option Strict Off
Option Explicit On

Imports System.Math

Imports System.Management
Imports System.Net.NetworkInformation
Imports System.Runtime.InteropServices

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter			     'Implement custom message handling

#Region " Index tab handling "

    ''' <summary>
    ''' Significant-digit value of each channel's textbox when editing began; TextChanged and Save
    ''' compare against it to find changed entries. Slots 0 to 7 give eight channels.
    ''' </summary>
    Private ITabSavedValue(7) As UInt32
    ''' <summary>
    ''' Textboxes indexed by channel number; each one's Tag also holds its channel, which
    ''' TextChanged reads back.
    ''' </summary>
    Private ITabIndexTextBox() As TextBox
    Private LastEnteredIndexTextBox As TextBox

    ''' <summary>
    ''' Current index per channel, subtracted from the entered value to form the offset.
    ''' </summary>
    Private ITabIndex(7) As UInt32				'Current value values
    Private ITabOffset(7) As UInt32				'Offsets (wrapping kept in mind)
    ''' <summary>
    ''' Each entry is multiplied by 128 into bit 7 of the offset's fourth byte, so only 0 or 1 fits.
    ''' </summary>
    Private ITabOffsetb31(7) As Byte				'Sign of offset (1=negative)

    '_____________________________________________________________________________
    '
    Private EditingIndexValues As Boolean
    ''' <summary>
    ''' Editing works by keeping one character selected, so the blinking caret is hidden once a
    ''' textbox is entered.
    ''' </summary>
    Private Declare Function HideCaret Lib "USER32.DLL" (ByVal hWnd As IntPtr) As Integer

    ''' <summary>
    ''' Passing -1 refreshes the columns for every channel; ScalingChanged_C4_IndexTab passes a
    ''' single channel instead. The snapshot column exists only when the feature is present.
    ''' </summary>
    Private Sub C4_IndexTab_C4_ITabUpdate()
        IndexTabLVUpdateColumn(1, LVColumnType.Index, -1, True)
        If CurrentFeatures_C4.SnapshotIndex Then
            IndexTabLVUpdateColumn(3, LVColumnType.SnapshotIndex, -1, True)
        End If
    End Sub

    Friend Sub IndexTabLVUpdateColumn(column As Short, columntype As LVColumnType, thischannel As Short, allowcreate As Boolean)
        LVUpdateColumn(IndexTabListView, column, columntype, thischannel, allowcreate)
    End Sub

    ''' <summary>
    ''' Enters edit mode. The edit button is disabled before the row is deselected, so the selection
    ''' handler sees edit mode and leaves Edit Format disabled.
    ''' </summary>
    Private Sub ITabEditValuesButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ITabEditValuesButton.Click
        Dim Channel As Short
        Dim Item As ListViewItem
        Dim First As Boolean
        Dim ChannelItemTextbox As TextBox

        EditingIndexValues = True
        ITabEditValuesButton.Enabled = False
        ITabEditFormatButton.Enabled = False
        If IndexTabListView.SelectedItems.Count > 0 Then
            IndexTabListView.Items(IndexTabListView.SelectedIndices(0)).Selected = False				   'Unselect
        End If
        ITabSaveButton.Enabled = True
        ITabCancelButton.Enabled = True

        First = True
        For Each Item In IndexTabListView.Items
            Channel = CType(Item.Tag, Short)
            ChannelItemTextbox = ITabIndexTextBox(Channel)
            ' Places the textbox just right of column 0 at the row's height, so it covers that
            ' row's index cell.
            ChannelItemTextbox.Location = New System.Drawing.Point(IndexTabListView.Columns(0).Width + 3, Item.Position.Y + 2)   'Get list positions
            ChannelItemTextbox.Text = Item.SubItems(1).Text
            ' Selecting one character gives overtype entry: KeyPress replaces the selected digit
            ' and moves on.
            ChannelItemTextbox.Select(0, 1)
            ' Setting Text above raised TextChanged against the previous saved value, which may
            ' have coloured the box red, so the normal colours are restored here.
            ChannelItemTextbox.BackColor = SystemColors.Window
            ChannelItemTextbox.ForeColor = SystemColors.ControlText

            ChannelItemTextbox.Visible = True
            If First Then
                First = False
                ChannelItemTextbox.Focus()
            End If
            ' Recorded after the text is set, so later typing is compared against what the list
            ' showed.
            ITabSavedValue(Channel) = OnlySignificantDigits(ITabIndexTextBox(Channel).Text)
            ChannelItemTextbox = Nothing
        Next Item
    End Sub

    ''' <summary>
    ''' Outside edit mode, Edit Format is enabled only for a channel whose scaling field has text,
    ''' is not a shadow channel, and only when not in raw display mode. Every other path falls
    ''' through to disable it.
    ''' </summary>
    Private Sub ITabListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles IndexTabListView.SelectedIndexChanged
        Dim Channel As Short
        If IndexTabListView.SelectedItems.Count > 0 Then				   'Item selected
            If Not ITabEditValuesButton.Enabled Then
                ' In edit mode the edit button is disabled, so any new selection is cleared
                ' straight away.
                IndexTabListView.Items(IndexTabListView.SelectedIndices(0)).Selected = False				   'C4: Ignore selected index
            Else
                Channel = CType(IndexTabListView.Items(IndexTabListView.SelectedIndices(0)).Tag, Short)
                If C4_LoggerNotepad.GetValueText(C4_LoggerNotepad.ScalingFields(Channel, 1)) <> "" Then
                    If C4_LoggerNotepad.ScalingFields(Channel, 1).ShadowChannel = -1 Then
                        ITabEditFormatButton.Enabled = Not CurrentOptions.RawDisplayMode
                        Exit Sub
                    End If
                End If
            End If
        End If
        ITabEditFormatButton.Enabled = False
    End Sub

    ''' <summary>
    ''' Opens the format dialog on the selected channel's Scaling. On OK it rebuilds the index text
    ''' and writes it into that channel's notepad scaling field.
    ''' </summary>
    Private Sub ITabEditFormatButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ITabEditFormatButton.Click
        Dim FormatIndexForm As New FormatIndexForm
        Dim Channel As Short
        Dim NewScaleStringSplit As ScalingStruct
        Dim NewScaleString As String
        Dim ExtraDecimals, ExtraIndexDigits As Short
        Dim Field As NotepadClass.Field
        Dim Temp As String

        FormInUse = True
        Channel = CType(IndexTabListView.Items(IndexTabListView.SelectedIndices(0)).Tag, Short)
        FormatIndexForm.ScaleInfo = Scaling(Channel)
        If FormatIndexForm.ShowDialog = Windows.Forms.DialogResult.OK Then 	     'This result check seems essential

            NewScaleString = ""
            With FormatIndexForm.ScaleInfo
                NewScaleString = CStr(.OutputRange)
                NewScaleStringSplit = Nothing
                ParseScale(NewScaleString, NewScaleStringSplit)			    'Correct format of possibly altered index measurand (returned alway with trailing spaces)
                ' Example: OutputRange 12, MinimumDecimals 0, Decimals 2 gives "12", then "12.",
                ' then "12.00", and adds 2 to the parsed decimal count.
                ExtraDecimals = (.Decimals - .MinimumDecimals)
                If ExtraDecimals > 0 Then
                    If .MinimumDecimals = 0 Then NewScaleString = NewScaleString & "."
                    NewScaleString = NewScaleString & StrDup(CInt(ExtraDecimals), "0")			    'Add minimum decimals permitted by index (some indexes do not permit decimals)
                    NewScaleStringSplit.Decimals = NewScaleStringSplit.Decimals + ExtraDecimals
                End If
                ' Add in leading zeroes to keep the display constant with changing decimals and to show a greater range of values
                ExtraIndexDigits = (.IndexDigits - (Len(NewScaleString) - IIf(NewScaleStringSplit.Decimals > 0, 1, 0)))				   'Shouldn't be greater than 1
                If ExtraIndexDigits > 0 Then
                    NewScaleString = StrDup(ExtraIndexDigits, "0") & NewScaleString
                End If

                NewScaleString = NewScaleString & " " & .Unit
                With C4_LoggerNotepad
                    Field = .ScalingFields(Channel, 1)
                    ' A longer string cannot go through SetValueText, so the line is spliced by
                    ' hand. Left keeps the characters before the 1-based field start, and Mid
                    ' keeps everything after the old field span.
                    If Len(NewScaleString) > Field.ValueFieldLength Then			  'Can't fit new string
                        Temp = .Lines(Field.LineNo)
                        Temp = Microsoft.VisualBasic.Left(Temp, Field.ValueFieldStart - 1) & NewScaleString & Microsoft.VisualBasic.Mid(Temp, Field.ValueFieldStart + Field.ValueFieldLength)
                        .Lines(Field.LineNo) = Temp
                    Else
                        .SetValueText(Field, NewScaleString)
                    End If
                    C4_LoggerNotepad.Refresh(Field.LineNo)
                End With
            End With

            ' Propagates the change to all channels, then marks the notepad as modified.
            ScalingChanged(-1, True)
            IndicateNotepadChanged()
        End If
        ' Reached on both OK and cancel, so the dialog is always disposed and FormInUse is
        ' cleared.
        FormatIndexForm.Dispose()
        FormatIndexForm = Nothing
        FormInUse = False
    End Sub

    ''' <summary>
    ''' Leaves edit mode. Only channels whose entry differs from the saved value get a new offset;
    ''' every textbox is hidden.
    ''' </summary>
    Private Sub ITabSaveButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ITabSaveButton.Click
        Dim Channel As Short
        Dim Item As ListViewItem
        Dim Entered, Offset As UInt32
        Dim Addr As UInt16
        EditingIndexValues = False
        ITabEditValuesButton.Enabled = True
        ITabSaveButton.Enabled = False
        ITabCancelButton.Enabled = False
        For Each Item In IndexTabListView.Items
            Channel = CType(Item.Tag, Short)
            Entered = OnlySignificantDigits(ITabIndexTextBox(Channel).Text)
            If ITabSavedValue(Channel) <> Entered Then
                If Not CurrentOptions.RawDisplayMode Then
                    ' Displayed values are scaled, so they are divided back to raw counts. The
                    ' Double quotient is converted back to UInt32, which rounds it to a whole
                    ' count.
                    Entered = Entered / Scaling(Channel).SingleDigitIndexMultiplier
                End If
                ' Indexes wrap at one billion. Example: index 999,999,990 and entered 5 give
                ' (1,000,000,000 + 5 − 999,999,990) Mod 1,000,000,000 = 15; index 40 and entered
                ' 100 give 60.
                Offset = (1000000000 + Entered - ITabIndex(Channel)) Mod 1000000000    'Correct for wrapping
                ITabOffset(Channel) = Offset
                ' Four bytes per channel, so channels 0 to 7 cover 64976 to 65007, the 32 bytes
                ' queued below.
                Addr = 64976 + Channel * 4
                ' Little-endian packing: bits 0 to 30 come from the offset, and bit 31 is taken
                ' from ITabOffsetb31. Offset 15 on channel 2 gives bytes 15, 0, 0, 0 at 64984.
                C4_Memory(Addr) = Offset And &HFF
                C4_Memory(Addr + 1) = (Offset And &HFF00) \ &H100
                C4_Memory(Addr + 2) = (Offset And &HFF0000) \ &H10000
                C4_Memory(Addr + 3) = ((Offset And &H7F000000) \ &H1000000) + (ITabOffsetb31(Channel) * 128)
            End If
            ITabIndexTextBox(Channel).Visible = False
        Next Item
        ' The whole block is queued even if only one channel changed; unchanged channels are sent
        ' with whatever C4_Memory already holds.
        C4_CQAddWrite(64976, 32, EventHandlerTypes.CommsEvent.None, 1)
        ' Refreshes the index column of existing rows, including shadow channels affected by the
        ' new offsets.
        IndexTabLVUpdateColumn(1, LVColumnType.Index, -1, False)					 'Refresh shadow offset changed shadow channels
    End Sub

    ''' <summary>
    ''' Discards edits: C4_Memory and the list are untouched, and the textboxes are only hidden.
    ''' </summary>
    Private Sub ITabCancelButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ITabCancelButton.Click
        EditingIndexValues = False
        ITabEditValuesButton.Enabled = True
        ITabSaveButton.Enabled = False
        ITabCancelButton.Enabled = False
        For Each TextBox As TextBox In ITabIndexTextBox
            TextBox.Visible = False
        Next TextBox
    End Sub

    ''' <summary>
    ''' Paints the box red on white while its significant digits differ from the value saved when
    ''' editing began.
    ''' </summary>
    Private Sub Index1TextBox_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Index1TextBox.TextChanged, Index2TextBox.TextChanged, Index3TextBox.TextChanged, Index4TextBox.TextChanged, Index5TextBox.TextChanged, Index6TextBox.TextChanged, Index7TextBox.TextChanged, Index8TextBox.TextChanged
        With eventSender
            If ITabSavedValue(CShort(.Tag)) = OnlySignificantDigits(.Text) Then
                .BackColor = SystemColors.Window
                .ForeColor = SystemColors.ControlText
            Else
                .BackColor = Color.Red
                .ForeColor = Color.White
            End If
        End With
    End Sub

    ''' <summary>
    ''' WinForms raises Enter before the control has focus and its caret. Hiding the caret is
    ''' therefore deferred to the timer tick.
    ''' </summary>
    Private Sub Index1TextBox_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Index1TextBox.Enter, Index2TextBox.Enter, Index3TextBox.Enter, Index4TextBox.Enter, Index5TextBox.Enter, Index6TextBox.Enter, Index7TextBox.Enter, Index8TextBox.Enter
        LastEnteredIndexTextBox = eventSender
        IndexEnterTimer.Enabled = True
    End Sub

    Private Sub IndexEnterTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles IndexEnterTimer.Tick
        IndexEnterTimer.Enabled = False
        ' HideCaret is skipped when running under Mono.
        If Type.GetType("Mono.Runtime") Is Nothing Then HideCaret(LastEnteredIndexTextBox.Handle) ' user32 is Windows-only
    End Sub

    ''' <summary>
    ''' Digits overwrite the selected character and move right. Every other character, backspace
    ''' included, is swallowed by setting Handled.
    ''' </summary>
    Private Sub Index1TextBox_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Index1TextBox.KeyPress, Index2TextBox.KeyPress, Index3TextBox.KeyPress, Index4TextBox.KeyPress, Index5TextBox.KeyPress, Index6TextBox.KeyPress, Index7TextBox.KeyPress, Index8TextBox.KeyPress
        If CType(eventArgs.KeyChar, String) >= "0" And CType(eventArgs.KeyChar, String) <= "9" Then
            eventSender.SelectedText = eventArgs.KeyChar
            Index_KeyOrMouseProcess(eventSender, 1)
        End If
        eventArgs.Handled = True
    End Sub

    Private Sub Index1TextBox_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Index1TextBox.KeyDown, Index2TextBox.KeyDown, Index3TextBox.KeyDown, Index4TextBox.KeyDown, Index5TextBox.KeyDown, Index6TextBox.KeyDown, Index7TextBox.KeyDown, Index8TextBox.KeyDown
        With eventArgs
            Select Case .KeyCode
                ' Up behaves like Left and Down like Right. Moving left stops at the first
                ' character.
                Case Keys.Left, Keys.Up
                    If eventSender.SelectionStart > 0 Then
                        eventSender.SelectionStart = eventSender.SelectionStart - 1
                        Index_KeyOrMouseProcess(eventSender, -1)
                    End If
                    .Handled = True
                Case Keys.Right, Keys.Down
                    eventSender.SelectionStart = eventSender.SelectionStart + 1
                    Index_KeyOrMouseProcess(eventSender, 1)
                    .Handled = True
                Case Keys.Home
                    eventSender.selectionStart = 0
                    Index_KeyOrMouseProcess(eventSender, 1)
                    .Handled = True
                Case Keys.End
                    ' End selects the last character and searches backwards, so a trailing
                    ' separator is stepped over toward the digits.
                    eventSender.selectionStart = eventSender.Text.Length - 1
                    Index_KeyOrMouseProcess(eventSender, -1)
                    .Handled = True
            End Select
        End With
    End Sub

    Private Sub Index1TextBox_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Index1TextBox.MouseUp, Index2TextBox.MouseUp, Index3TextBox.MouseUp, Index4TextBox.MouseUp, Index5TextBox.MouseUp, Index6TextBox.MouseUp, Index7TextBox.MouseUp, Index8TextBox.MouseUp
        Index_KeyOrMouseProcess(eventSender, 1)
    End Sub

    ''' <summary>
    ''' Keeps exactly one character selected after any key or click. An empty selection means the
    ''' selection sat past the end, so it steps back one.
    ''' </summary>
    Private Sub Index_KeyOrMouseProcess(ByRef sender As System.Object, ByVal direction As Short)
        With sender
            .SelectionLength = 1
            If .selectedText = "" Then 'Fix to stop users getting beyond end of numbers-entry (when pressing ctrl-a, etc)
                .SelectionStart = .SelectionStart - 1
                .SelectionLength = 1
            End If
            ' Steps over "." and "Ø" in the given direction, so they can never be overwritten.
            ' Meeting "Ø" forces backward movement. Example: in "012.34", moving right onto "."
            ' lands on "3".
            Do While (.selectedtext = "." Or .selectedtext = "Ø")
                If .selectedtext = "Ø" Then direction = -1
                .SelectionStart = .SelectionStart + direction
                .SelectionLength = 1
            Loop
        End With
    End Sub

    ''' <summary>
    ''' The Enabled check keeps changes made by the program from writing to the logger. Index 0
    ''' stores 255 and index 25 stores 31, and both disable the interval box. Any other index goes
    ''' into the low 5 bits of 2834, keeping the interval in the top 3 bits.
    ''' </summary>
    Private Sub ITabSnapshotTimeComboBox_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ITabSnapshotTimeComboBox.SelectedIndexChanged
        If ITabSnapshotTimeComboBox.Enabled Then			   'Not being changed by program
            If ITabSnapshotTimeComboBox.SelectedIndex = 0 Then
                ITabSnapshotIntervalComboBox.Enabled = False
                ITabSnapshotIntervalLabel.Enabled = False
                ITabSnapshotIntervalComboBox.SelectedIndex = -1
                C4_Memory(2834) = 255
            ElseIf ITabSnapshotTimeComboBox.SelectedIndex = 25 Then 'Off (31 x 1)
                ITabSnapshotIntervalComboBox.Enabled = False
                ITabSnapshotIntervalLabel.Enabled = False
                ITabSnapshotIntervalComboBox.SelectedIndex = 0
                C4_Memory(2834) = 31
            Else                                    'Enabled.  May need to remember old interval values... 
                ' A previous 255 is reset to 0. The interval box is set to 0 while still disabled,
                ' so its handler does not queue a separate write.
                If C4_Memory(2834) = 255 Then C4_Memory(2834) = 0 : ITabSnapshotIntervalComboBox.SelectedIndex = 0
                ' Example: index 5 with byte &H40 stores &H40 Or 4 = &H44.
                C4_Memory(2834) = (C4_Memory(2834) And &HE0) Or (ITabSnapshotTimeComboBox.SelectedIndex - 1)
                ITabSnapshotIntervalComboBox.Enabled = True
                ITabSnapshotIntervalLabel.Enabled = True
            End If
            C4_CQAddWrite(2834, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub ITabSnapshotIntervalComboBox_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ITabSnapshotIntervalComboBox.SelectedIndexChanged
        If ITabSnapshotIntervalComboBox.Enabled Then	 'Not being changed by program
            ' The interval index fills the top 3 bits: index 2 stores 64 (&H40) there, keeping the
            ' time bits.
            C4_Memory(2834) = (C4_Memory(2834) And &H1F) Or (ITabSnapshotIntervalComboBox.SelectedIndex * 32)
            C4_CQAddWrite(2834, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    ''' <summary>
    ''' Refreshes one channel's row after its scaling changes. Edit Format stays enabled only for a
    ''' selected, non-shadow channel outside raw display mode.
    ''' </summary>
    Private Sub ScalingChanged_C4_IndexTab(ByVal thischannel As Short)
        IndexTabLVUpdateColumn(0, LVColumnType.Measurand, thischannel, False)
        IndexTabLVUpdateColumn(1, LVColumnType.Index, thischannel, False)
        IndexTabLVUpdateColumn(2, LVColumnType.Unit, thischannel, False)
        If CurrentFeatures_C4.SnapshotIndex Then
            IndexTabLVUpdateColumn(3, LVColumnType.SnapshotIndex, thischannel, False)
        End If
        Dim Channel As Short
        Channel = -1
        If IndexTabListView.SelectedItems.Count > 0 Then				 'Item selected (this won't occur though in C4)
            Channel = CType(IndexTabListView.Items(IndexTabListView.SelectedIndices(0)).Tag, Short)
            If C4_LoggerNotepad.ScalingFields(Channel, 1).ShadowChannel > -1 Then Channel = -1
        End If
        ITabEditFormatButton.Enabled = Not CurrentOptions.RawDisplayMode And Channel > -1
    End Sub
#End Region

#Region " Power Tab Handling "
    Private Sub Clear_C4_PowerTab()
        PowerModeLabel.Text = ""
        IntBattLabel.Text = ""
        ExtBattLabel.Text = ""
        ExtBattSenseLabel.Text = ""
        HLCLabel.Text = ""
        ConverterValueLabel.Text = ""
    End Sub

    Private Sub ReadParametersFor_C4_PowerTab()
        ' Reads the 11 bytes 2789 to 2799 that C4_PowerTab_C4_M0AE5 decodes, tagged with that same
        ' comms event.
        C4_CQAddRead(2789, 11, EventHandlerTypes.CommsEvent.C4_M0AE5, 1)			 'Get everything regardless
    End Sub

    Friend Sub C4_PowerTab_KeepAwake()				 'Read power parameters
        C4_CQAddRead(2789, 11, EventHandlerTypes.CommsEvent.C4_M0AE5, 1)			 'Get everything regardless
    End Sub

    '_____________________________________________________________________________
    '
    Private Sub C4_PowerTab_C4_M0AE5()
        ' Decodes the power bytes into labels. Voltages are raw bytes times 0.02, so 150 shows as
        ' "3.00V".
        Dim threshold As Short
        Dim tempst As String = ""

        ' Bits 2 and 3 of 2789 give the power source, bit 4 adds hibernation, bits 0 and 1 give
        ' the internal cell type, and bits 5 and 6 give its status.
        Select Case C4_Memory(2789) And &HC
            Case 0
                tempst = "No power"
            Case 4
                If (C4_Memory(2789) And &H3) = 3 Then
                    tempst = "PCB backup cell"
                Else
                    tempst = "Internal battery"
                End If
            Case 8
                tempst = "External battery"
            Case 12
                tempst = "External power supply"
        End Select
        PowerModeLabel.Text = tempst & IIf((C4_Memory(2789) And &H10) > 0, " + Hibernation", "")

        tempst = ""
        Select Case C4_Memory(2789) And 3
            Case 0 'Alkaline
                tempst = "2 x Alkaline cells"
                threshold = C4_Memory(2796)
            Case 1
                tempst = "1 x Lithium cell"
                threshold = C4_Memory(2795)
            Case 2  'Lithium
                tempst = "2 x Lithium cells"
                threshold = C4_Memory(2795)
            Case 3 'Backup
                tempst = "PCB backup cell"
                threshold = C4_Memory(2795)
        End Select

        tempst = tempst & ", Status: "
        Select Case C4_Memory(2789) And &H60
            Case 0
                tempst = tempst & "OK"
            Case &H20
                tempst = tempst & "Low"
            Case &H40
                tempst = tempst & "Discharged"
            Case &H60
                ' Replaces the whole description, and threshold −1 suppresses the voltage and
                ' threshold parts.
                tempst = "Not connected"
                threshold = -1
        End Select
        If threshold >= 0 Then
            tempst = tempst & ", " & (C4_Memory(2791) * 0.02).ToString("0.00") & "V"
            tempst = tempst & ", Threshold=" & (threshold * 0.02).ToString("0.00") & "V"
        End If
        IntBattLabel.Text = tempst

        tempst = ""
        ' Low 5 bits all set means no external battery. Otherwise bit 4 chooses the chemistry and
        ' the low nibble the count, doubled for alkaline: &H03 gives 3 lithium cells and &H12
        ' gives 4 alkaline cells.
        If (C4_Memory(2790) And 31) = 31 Then
            tempst = "Not connected"
            threshold = -1
        Else
            If (C4_Memory(2790) And &H10) = 0 Then
                tempst = (C4_Memory(2790) And &HF) & " x Lithium cells"
                threshold = C4_Memory(2797)
            Else
                tempst = ((C4_Memory(2790) And &HF) * 2) & " x Alkaline cells"
                threshold = C4_Memory(2798)
            End If
        End If
        If threshold >= 0 Then
            tempst = tempst & ", Status: "
            Select Case C4_Memory(2790) And &H60
                Case 0
                    tempst = tempst & "OK"
                Case &H20
                    tempst = tempst & "Low"
                Case &H40
                    tempst = tempst & "Discharged"
                ' Status &H60 adds no wording here; the voltage parts still follow.
                Case &H60
            End Select
            tempst = tempst & ", " & (C4_Memory(2792) * 0.02).ToString("0.00") & "V"
            tempst = tempst & ", Threshold=" & (threshold * 0.02).ToString("0.00") & "V"
        End If
        ExtBattLabel.Text = tempst

        ExtBattSenseLabel.Text = C4_Memory(2793)
        HLCLabel.Text = (C4_Memory(2794) * 0.02).ToString("0.00") & "V"
        ' The converter value at 2799 is shown only when bit 5 of 20504 is set.
        ConverterValueLabel.Text = IIf((C4_Memory(20504) And 32) > 0, CStr(C4_Memory(2799)), "None")		 '8, 9 or 10
    End Sub

    ''' <summary>
    ''' Repaints the seconds pie each tick. Once the logger clock has been read, the power block is
    ''' re-read at second 0, so once a minute, unless a simulation runs with its clock stopped.
    ''' </summary>
    Friend Sub SecondsTickTimer_C4_PowerTab()
        If CurrentFeatures_C4.FullHardwareOptions Then
            C4_PowerTab.Invalidate()
            If C4_LoggerClockRead Then
                If Not Simu_Running OrElse
                        Simu_ClockTimer.Enabled Then
                    If LoggerClock.Second = 0 Then ReadParametersFor_C4_PowerTab()
                End If
            End If
        End If
    End Sub

    Private Sub NewBatteryButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NewBatteryButton.Click
        NewBattery()
    End Sub

    Private Sub C4_PowerTab_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles C4_PowerTab.Paint
        Dim r As New Rectangle(276, 188, 20, 20)
        ' Starts at 12 o'clock and sweeps −(60 − seconds) × 6 degrees anticlockwise, showing the
        ' time left until the next read. At second 15 the sweep is −270°, and at second 0 it is a
        ' full circle.
        eventArgs.Graphics.FillPie(Brushes.Blue, r, -90, (0 - (60 - LoggerClock.Second)) * 6)	  'Clock needs to be last read from logger and running here
        eventArgs.Graphics.DrawEllipse(Pens.Black, r)

    End Sub
#End Region

End Class
