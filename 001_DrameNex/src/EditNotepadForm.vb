' A dialog that edits the structure of a notepad: either its information line alone (Channel = -1)
' or one channel's scaling fields together with that channel's information line. Load reads fields
' from ENF_Notepad into prompt/value text box pairs, each known by a numeric Tag: info pairs use
' INFOMASK plus an odd prompt number and an even value number, and scaling pairs use small odd
' numbers without INFOMASK. A field's type (editable, read-only, hidden) is held only in its value
' box's background colour, and GetFieldType reads it back. Context menus change types, set shadows
' and insert, delete or move info pairs, while resize boxes change a value's MaxLength by
' dragging. State is shared through InfoPairCount, the three info arrays, the Resize* fields and
' ValuesEditable, which gates the TextChanged handlers.
Partial Friend Class EditNotepadForm
    Inherits System.Windows.Forms.Form

#Region "Form Designer Code"

    Private Sub EditNotepadForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '**********************************************************************
        '  set current editing state colours
        '**********************************************************************

        KeyEditableLabel.ForeColor = FORECOLOR_EDITABLE
        ' The three key labels are coloured with the same constants SetPairType puts on fields, so
        ' they act as a legend for the editing colours.
        KeyEditableLabel.BackColor = BACKCOLOR_EDITABLE

        ' Read-only colours are also used for every visible prompt that is not hidden, as
        ' SetPairType shows.
        KeyReadOnlyLabel.ForeColor = FORECOLOR_READONLY
        KeyReadOnlyLabel.BackColor = BACKCOLOR_READONLY

        ' Hidden is the third type; GetFieldType tells the types apart only by these back colours,
        ' so the three BACKCOLOR constants must differ.
        KeyHiddenLabel.ForeColor = FORECOLOR_HIDDEN
        KeyHiddenLabel.BackColor = BACKCOLOR_HIDDEN

        '**********************************************************************
        '  set up arrays of textboxes and resizeboxes for convenient access
        '  (used (at the moment) only in the info panel, for back-gen, so
        '   tags, visibility and maxlengths can be (initial) set here)
        '  (if notepad fields are added or deleted in the designer, alter the
        '   assignments and subroutines to match)
        '**********************************************************************

        InfoPromptTextBoxes = {InfoPromptTextBox1, InfoPromptTextBox2, InfoPromptTextBox3, InfoPromptTextBox4, InfoPromptTextBox5, _
                                        InfoPromptTextBox6, InfoPromptTextBox7}
        ' Index n of each array belongs to info slot n; the move and insert code depends on the
        ' three arrays staying in the same order.
        InfoValueTextBoxes = {InfoValueTextBox1, InfoValueTextBox2, InfoValueTextBox3, InfoValueTextBox4, InfoValueTextBox5, _
                                        InfoValueTextBox6, InfoValueTextBox7}
        ' Resize boxes take their value box's tag, so a handler can use sender.Tag with
        ' GetTextBoxFromTagNum to find the value box being resized.
        InfoValueResizeBoxes = {InfoValueResizeBox1, InfoValueResizeBox2, InfoValueResizeBox3, InfoValueResizeBox4, InfoValueResizeBox5, _
                                        InfoValueResizeBox6, InfoValueResizeBox7}

        ' Slot tags follow INFOMASK + index * 2 + 1 for the prompt and + 2 for the value. For slot
        ' 3 these are INFOMASK + 7 and INFOMASK + 8, and (7 - 1) \ 2 = 3 and (8 - 1) \ 2 = 3, so
        ' both boxes map back to the same index.
        For index As Integer = 0 To 6

            With InfoPromptTextBoxes(index)
                ' A limit of 16 characters matches the prompt limit set on the measurand and
                ' scaling prompts further down.
                .MaxLength = 16
                ' Every slot starts hidden; SetPairFromNPF or InsertInfoPair shows only the slots
                ' in use, and slots at or past InfoPairCount stay hidden.
                .Tag = INFOMASK + index * 2 + 1
                .Visible = False
            End With

            ' Value tags are even, one above their prompt's tag.
            With InfoValueTextBoxes(index)
                .Tag = INFOMASK + index * 2 + 2
                .Visible = False
            End With

            ' Same even tag as the value box, so a drag on the resize box acts on that value box.
            With InfoValueResizeBoxes(index)
                .Tag = INFOMASK + index * 2 + 2
                .Visible = False
            End With
        Next index

        '**********************************************************************
        '  load information pairs segment of notepad into info panel
        '**********************************************************************

        Dim charindex As Short = 1
        Dim linenumber As Short = IIf(Channel = -1, 2, 3 + Channel * 2)

        ' Counting starts from zero because each loaded pair is placed in the next free slot.
        InfoPairCount = 0

        ' One Field is reused for each pair that GetFieldPair fills from the line.
        Dim nfinfo As NotepadClass.Field = Nothing

        ' The loop stops once charindex passes the end of the line or seven pairs are loaded. It
        ' therefore relies on GetFieldPair moving charindex forward; pairs past the seventh are
        ' never shown.
        While charindex <= Len(ENF_Notepad.Lines(linenumber)) And InfoPairCount < 7

            ' Fills nfinfo from the line at charindex, which is passed along on each pass.
            ENF_Notepad.GetFieldPair(linenumber, charindex, nfinfo)

            nfinfo.Valid = True

            ' Slot InfoPairCount gets its prompt tag, so pairs keep the order they have on the
            ' line; SetPairFromNPF shows the pair, and SetPairType shows its resize box.
            SetPairFromNPF(INFOMASK + InfoPairCount * 2 + 1, nfinfo)
            InfoPairCount += 1
        End While

        '**********************************************************************
        '  set the controls for editing information/scaling
        '**********************************************************************

        If Channel = -1 Then

            ' With no channel, only the information panel is needed, so every scaling control is
            ' hidden.
            Me.Text = My.Application.Info.ProductName & " - Edit Notepad Structure"
            MeasurandPanel.Visible = False
            ScaleCountPanel.Visible = False
            ScalingGroupBox.Visible = False
            ScalingToolStripStatusLabel.Visible = False
            ScalingLineOk = True ' no scaling line to check, so it cannot hold OK back
            ' The form loses the space above the info group box less 8 pixels; a group box at Y =
            ' 200 takes 192 pixels off the height.
            Me.Height += 8 - InfoGroupBox.Location.Y

        Else

            ' Channel is zero-based inside the code but shown one-based, so Channel 0 appears as
            ' "Channel 1".
            Me.Text = My.Application.Info.ProductName & " - Edit Scaling and Notepad Structure - Channel " & CStr(Channel + 1)

            '**********************************************************************
            '  load the measurand fields from the notepad
            '**********************************************************************

            SetPairFromNPF(1, ENF_Notepad.ScalingFields(Channel, 0))
            ' The measurand prompt and value get fixed limits of 16 and 14 characters, whatever
            ' length the field had in the notepad.
            MeasurandPromptTextBox.MaxLength = 16
            MeasurandValueTextBox.MaxLength = 14

            '**********************************************************************
            '  set the menu controls (according to the channel type)
            '**********************************************************************

            ScaleCountPanel.Visible = False
            ' All channel-type panels start hidden, and the Select below shows only the one that
            ' fits ChannelType; types not listed get no extra panel.
            InputOutputRangePanel.Visible = False
            ShaftEncoderRangePanel.Visible = False
            EventCountPanel.Visible = False
            StatePanel.Visible = False
            NonRateCountLabel.Visible = False
            ' Entry 1 is the default for both offset combos. Each channel type below may move it
            ' to entry 0 when the stored offset field is hidden and shorter than 6 characters.
            OutputOffsetValueComboBox.SelectedIndex = 1
            SEOutputOffsetValueComboBox.SelectedIndex = 1

            ' SetPairType later shows these combos only when the offset value field is hidden.
            Select Case ChannelType

                Case Logger_C4_Protocol.ChType.Frequency, _
                     Logger_C4_Protocol.ChType.Transient, _
                     Logger_C4_Protocol.ChType.Voltage_HiRes, _
                     Logger_C4_Protocol.ChType.Voltage_LoRes, _
                     Logger_C4_Protocol.ChType.Summary_LoRes, _
                     Logger_C4_Protocol.ChType.Summary_HiRes

                    ' Input/output range scaling uses the general range panel.
                    InputOutputRangePanel.Visible = True

                    With ENF_Notepad.ScalingFields(Channel, 2)
                        ' A stored offset field 4 characters long and hidden selects entry 0,
                        ' while one 6 or more characters long keeps entry 1.
                        If (.ValueFieldType = NotepadClass.FieldType.Hidden) AndAlso (.ValueFieldLength < 6) Then
                            OutputOffsetValueComboBox.SelectedIndex = 0
                        End If
                    End With

                ' Shaft encoders have their own range panel and offset combo with the same rule.
                Case Logger_C4_Protocol.ChType.Shaft_Encoder

                    ' Uses the SE panel and combo so the general range controls stay hidden.
                    ShaftEncoderRangePanel.Visible = True

                    ' Same offset rule as above, applied to the SE combo.
                    With ENF_Notepad.ScalingFields(Channel, 2)
                        If (.ValueFieldType = NotepadClass.FieldType.Hidden) AndAlso (.ValueFieldLength < 6) Then
                            SEOutputOffsetValueComboBox.SelectedIndex = 0
                        End If
                    End With

                ' Count channels can be scaled by event count or by range, depending on what
                ' scaling field 3 already holds.
                Case Logger_C4_Protocol.ChType.Count

                    ScaleCountPanel.Visible = True
                    ' Field 3's text is trimmed before the test, so a value of only spaces counts
                    ' as empty.
                    Dim TR As String = Trim(ENF_Notepad.GetValueText(ENF_Notepad.ScalingFields(Channel, 3)))
                    ' Empty or "/"-prefixed text picks entry 0 (event count), anything else picks
                    ' entry 1 (range). A change of index raises
                    ' ScaleCountComboBox_SelectedIndexChanged, which swaps the matching panels.
                    ScaleCountComboBox.SelectedIndex = IIf((TR = "") Or TR.StartsWith("/"), 0, 1)
                    ' This label is shown only for count channels.
                    NonRateCountLabel.Visible = True

                    With ENF_Notepad.ScalingFields(Channel, 2)
                        ' The offset combo matters only for range scaling, so entry 0 is picked
                        ' only when entry 1 (range) was chosen above and the offset field is
                        ' hidden and shorter than 6.
                        If (ScaleCountComboBox.SelectedIndex = 1) AndAlso (.ValueFieldType = NotepadClass.FieldType.Hidden) AndAlso (.ValueFieldLength < 6) Then
                            OutputOffsetValueComboBox.SelectedIndex = 0
                        End If
                    End With

                ' Event and index channels use the event count panel only.
                Case Logger_C4_Protocol.ChType.Event_HiRes, _
                     Logger_C4_Protocol.ChType.Event_LoRes, _
                     Logger_C4_Protocol.ChType.Index_Only

                    ' The scaling pairs loaded below are still filled in for every channel type,
                    ' whatever panel is showing.
                    EventCountPanel.Visible = True

                ' State channels get the high/low state panel.
                Case Logger_C4_Protocol.ChType.State, _
                     Logger_C4_Protocol.ChType.State_Alarm

                    ' Types with no case here keep every channel-type panel hidden.
                    StatePanel.Visible = True

            End Select

            ' Scaling pairs use odd prompt tags 1, 3, 5, 7 and 9 without INFOMASK, one for each
            ' ScalingFields column 0 to 4 of this channel.
            SetPairFromNPF(3, ENF_Notepad.ScalingFields(Channel, 1))

            ' Tag 5 is column 2, the offset field checked against the offset combos above.
            SetPairFromNPF(5, ENF_Notepad.ScalingFields(Channel, 2))

            ' Tag 7 is column 3, the field whose text chose the count scaling mode.
            SetPairFromNPF(7, ENF_Notepad.ScalingFields(Channel, 3))

            ' Tag 9 is column 4, the last scaling pair for the channel.
            SetPairFromNPF(9, ENF_Notepad.ScalingFields(Channel, 4))

            '**********************************************************************
            '  set max lengths of prompds which haven't got values (to 
            '  avoid overflow when filling in text)
            '**********************************************************************

            OutputRangePromptTextBox.MaxLength = 16
            ' MaxLength limits only what the user types, so text already loaded by SetPairFromNPF
            ' keeps its length; only later edits are held to 16 characters.
            OutputOffsetPromptTextBox.MaxLength = 16
            ' Fixed 16-character limits are set on each scaling prompt, as on the info prompts.
            InputRangePromptTextBox.MaxLength = 16
            InputOffsetPromptTextBox.MaxLength = 16
            ' The shaft encoder prompts get the same limit even when their panel is hidden.
            SEOutputRangePromptTextBox.MaxLength = 16
            SEOutputOffsetPromptTextBox.MaxLength = 16
            ' The state and pulse prompts also get the same limit.
            StateHighPromptTextBox.MaxLength = 16
            StateLowPromptTextBox.MaxLength = 16
            PulseSigPromptTextBox.MaxLength = 16
            PulseRateNamePromptTextBox.MaxLength = 16
            ' Last of the fixed prompt limits for the channel panels.
            TimeUnitPromptTextBox.MaxLength = 16
            TotalNamePromptTextBox.MaxLength = 16

        End If

        '**********************************************************************
        '  set the line length limit and maxlengths
        '**********************************************************************

        UpdatePlusButton()

        ' The line limit is 250 only when the WITS feature is on and bit value 4 of
        ' C4_Memory(&H6D) is set, otherwise 132; a byte of &H06 gives 6 And 4 = 4, so 250.
        MaxLineLength = IIf(Logger_C4_Protocol.CurrentFeatures_C4.WITS AndAlso (Logger_C4_Protocol.C4_Memory(&H6D) And 4) > 0, 250, 132)

        ' Status labels are refreshed now that both the fields and the line limit are loaded.
        UpdateStatusLabels(StatusLabel.Status)

        '**********************************************************************
        '  set fields' types and flags for resizing
        '**********************************************************************

        ValuesEditable = True

        '**********************************************************************
        '  create the info text form (not shown here) 
        '**********************************************************************

        ResizeFTFobj = New FloatingTextForm
        ' Showing the floating form once and then hiding it creates it up front, so the resize
        ' handlers only have to switch Visible.
        ResizeFTFobj.Show()
        ' It stays hidden until a resize drag starts in ValueResizeBox_MouseDown.
        ResizeFTFobj.Visible = False

    End Sub

    ''' <summary>
    ''' Index 0 (event count) and index 1 (range) each show one of the two panels and hide the
    ''' other, so the matching fields are what the user sees.
    ''' </summary>
    Private Sub ScaleCountComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScaleCountComboBox.SelectedIndexChanged

        ' Indexes other than 0 and 1 change neither panel.
        Select Case ScaleCountComboBox.SelectedIndex
            Case 0
                InputOutputRangePanel.Visible = False
                EventCountPanel.Visible = True

            Case 1
                EventCountPanel.Visible = False
                InputOutputRangePanel.Visible = True

        End Select

        ' The status labels are refreshed only when ValuesEditable is set, so panel swaps made
        ' while loading don't trigger an update.
        If ValuesEditable Then
            UpdateStatusLabels(CType(5, StatusLabel))
        End If

    End Sub

    ''' <summary>
    ''' One handler serves both the general and the shaft encoder offset combos.
    ''' </summary>
    Private Sub OutputOffsetValueComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OutputOffsetValueComboBox.SelectedIndexChanged, SEOutputOffsetValueComboBox.SelectedIndexChanged

        ' Combo changes made in Load before ValuesEditable is set skip the update.
        If ValuesEditable Then
            UpdateStatusLabels(StatusLabel.Scaling)
        End If

    End Sub

    ''' <summary>
    ''' A leading "!" is removed, and setting Text raises TextChanged again while ValuesEditable is
    ''' still set, so "!!x" becomes "!x" and then "x". Every leading "!" goes, and each pass updates
    ''' the status.
    ''' </summary>
    Private Sub ScalingPromptTextBoxes_TextChanged(ByVal sender As System.Windows.Forms.TextBox, ByVal e As System.EventArgs) Handles MeasurandPromptTextBox.TextChanged, OutputRangePromptTextBox.TextChanged, OutputOffsetPromptTextBox.TextChanged, InputRangePromptTextBox.TextChanged, InputOffsetPromptTextBox.TextChanged, SEOutputRangePromptTextBox.TextChanged, SEOutputOffsetPromptTextBox.TextChanged, StateHighPromptTextBox.TextChanged, StateLowPromptTextBox.TextChanged, PulseSigPromptTextBox.TextChanged, PulseRateNamePromptTextBox.TextChanged, TimeUnitPromptTextBox.TextChanged, TotalNamePromptTextBox.TextChanged

        ' Text loaded while ValuesEditable is False, as during InsertInfoPair, keeps any "!" and
        ' doesn't update status.
        If ValuesEditable Then

            If sender.Text.StartsWith("!") Then
                sender.Text = Mid(sender.Text, 2)
            End If

            UpdateStatusLabels(StatusLabel.Scaling)

        End If

    End Sub

    ''' <summary>
    ''' Leading "!" characters are stripped just as in the prompt handler, but the scaling status is
    ''' updated only for value boxes that GetFieldType reports as hidden.
    ''' </summary>
    Private Sub ScalingValueTextBoxes_TextChanged(ByVal sender As System.Windows.Forms.TextBox, ByVal e As System.EventArgs) Handles MeasurandValueTextBox.TextChanged, OutputRangeValueTextBox.TextChanged, OutputOffsetValueTextBox.TextChanged, InputRangeValueTextBox.TextChanged, InputOffsetValueTextBox.TextChanged, SEOutputRangeValueTextBox.TextChanged, SEOutputOffsetValueTextBox.TextChanged, StateHighValueTextBox.TextChanged, StateLowValueTextBox.TextChanged, PulseSigValueTextBox.TextChanged, PulseRateNameValueTextBox.TextChanged, TimeUnitValueTextBox.TextChanged, TotalNameValueTextBox.TextChanged

        If ValuesEditable Then

            If sender.Text.StartsWith("!") Then
                sender.Text = Mid(sender.Text, 2)
            End If

            ' The field type comes from the box's back colour, so this test follows SetPairType's
            ' most recent colouring.
            If GetFieldType(sender) = NotepadClass.FieldType.Hidden Then
                UpdateStatusLabels(StatusLabel.Scaling)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Info prompts strip a leading "!" and refresh the Information status on each change.
    ''' </summary>
    Private Sub InfoPromptTextBoxes_TextChanged(ByVal sender As System.Windows.Forms.TextBox, ByVal e As System.EventArgs) Handles InfoPromptTextBox1.TextChanged, InfoPromptTextBox2.TextChanged, InfoPromptTextBox3.TextChanged, InfoPromptTextBox4.TextChanged, InfoPromptTextBox5.TextChanged, InfoPromptTextBox6.TextChanged, InfoPromptTextBox7.TextChanged

        If ValuesEditable Then

            If sender.Text.StartsWith("!") Then
                sender.Text = Mid(sender.Text, 2)
            End If

            UpdateStatusLabels(StatusLabel.Information)
        End If

    End Sub

    ''' <summary>
    ''' Info values have "!" stripped too, but their edits don't update any status label.
    ''' </summary>
    Private Sub InfoValueTextBoxes_TextChanged(ByVal sender As System.Windows.Forms.TextBox, ByVal e As System.EventArgs) Handles InfoValueTextBox1.TextChanged, InfoValueTextBox2.TextChanged, InfoValueTextBox3.TextChanged, InfoValueTextBox4.TextChanged, InfoValueTextBox5.TextChanged, InfoValueTextBox6.TextChanged, InfoValueTextBox7.TextChanged

        If ValuesEditable Then
            If sender.Text.StartsWith("!") Then
                sender.Text = Mid(sender.Text, 2)
            End If

        End If

    End Sub

    ''' <summary>
    ''' The field type, shadow and info-pair items are set from the control the menu was opened on,
    ''' using its Tag.
    ''' </summary>
    Private Sub TextBoxContextMenuStrip_Opening(ByVal sender As System.Windows.Forms.ContextMenuStrip, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBoxContextMenuStrip.Opening

        ' A prompt box or a value box may be the source; both map to the same pair.
        Dim tagnum As Short = CShort(sender.SourceControl.Tag)

        '******************************************************************************
        '  set the field types
        '******************************************************************************

        EditableToolStripMenuItem.Checked = False
        ' All three type items are cleared first, so exactly one ends up checked when the value
        ' box has a known colour.
        ReadOnlyToolStripMenuItem.Checked = False
        HiddenToolStripMenuItem.Checked = False

        ' The shadow items start hidden and are shown only for hidden fields.
        TBToolStripSeparator1.Visible = False
        ShadowToolStripMenuItem.Visible = False
        ' The type is read from the pair's value box even when the menu was opened on the prompt.
        Select Case GetFieldType(GetTextBoxFromTagNum(tagnum, FieldPairType.Value))
            Case NotepadClass.FieldType.Editable
                EditableToolStripMenuItem.Checked = True

            Case NotepadClass.FieldType.Read_Only
                ReadOnlyToolStripMenuItem.Checked = True

            Case NotepadClass.FieldType.Hidden
                HiddenToolStripMenuItem.Checked = True
                TBToolStripSeparator1.Visible = True
                ShadowToolStripMenuItem.Visible = True

                ' Checked first as a default, then UpdateShadowChecks sets the real state from the
                ' value text.
                ShadowNoneToolStripMenuItem.Checked = True
                ' For info pairs UpdateShadowChecks hides the shadow item again, so shadows are
                ' offered only on scaling fields.
                UpdateShadowChecks(tagnum)

        End Select
        '******************************************************************************
        '  set insert/delete/move up/move down 
        '******************************************************************************

        Dim inf As Boolean = ((tagnum And INFOMASK) <> 0)
        ' Prompt and value tags of one pair give the same index: field numbers 7 and 8 both give
        ' 3.
        Dim index As Short = ((tagnum And FIELDMASK) - 1) \ 2

        ' The insert, delete and move items apply only to info pairs and stay hidden for scaling
        ' fields.
        TBToolStripSeparator2.Visible = inf
        InsertToolStripMenuItem.Visible = inf
        ' Insert is disabled once all seven slots are in use.
        InsertToolStripMenuItem.Enabled = InfoPairCount < 7
        DeleteToolStripMenuItem.Visible = inf
        MoveUpToolStripMenuItem.Visible = inf
        ' Move up is disabled on the first pair and move down on the last, so the handlers' index
        ' - 1 and index + 1 stay within the shown pairs.
        MoveUpToolStripMenuItem.Enabled = index > 0
        MoveDownToolStripMenuItem.Visible = inf
        MoveDownToolStripMenuItem.Enabled = index < InfoPairCount - 1

    End Sub

    ''' <summary>
    ''' Passing initialise = True makes SetPairType recompute the value box's MaxLength for the new
    ''' type.
    ''' </summary>
    Private Sub EditableToolStripMenuItem_Click(ByVal sender As System.Windows.Forms.ToolStripMenuItem, ByVal e As System.EventArgs) Handles EditableToolStripMenuItem.Click

        ' The field is found from the menu's source control, since the menu item itself has no
        ' tag.
        Dim tagnum As Short = CShort(CType(sender.Owner, System.Windows.Forms.ContextMenuStrip).SourceControl.Tag)
        SetPairType(tagnum, NotepadClass.FieldType.Editable, True)
        UpdateStatusLabels(StatusLabel.Status)

    End Sub

    ''' <summary>
    ''' Read-only on a scaling field gives a maximum length of 78 through SetPairType.
    ''' </summary>
    Private Sub ReadOnlyToolStripMenuItem_Click(ByVal sender As System.Windows.Forms.ToolStripMenuItem, ByVal e As System.EventArgs) Handles ReadOnlyToolStripMenuItem.Click

        Dim tagnum As Short = CShort(CType(sender.Owner, System.Windows.Forms.ContextMenuStrip).SourceControl.Tag)
        SetPairType(tagnum, NotepadClass.FieldType.Read_Only, True)
        UpdateStatusLabels(StatusLabel.Status)

    End Sub

    ''' <summary>
    ''' Hidden on a scaling field also allows 78 characters and shows the offset combo for the
    ''' offset fields.
    ''' </summary>
    Private Sub HiddenToolStripMenuItem_Click(ByVal sender As System.Windows.Forms.ToolStripMenuItem, ByVal e As System.EventArgs) Handles HiddenToolStripMenuItem.Click

        Dim tagnum As Short = CShort(CType(sender.Owner, System.Windows.Forms.ContextMenuStrip).SourceControl.Tag)
        SetPairType(tagnum, NotepadClass.FieldType.Hidden, True)
        UpdateStatusLabels(StatusLabel.Status)

    End Sub

    Private Sub ShadowToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShadowToolStripMenuItem.Click
        ' A click on the parent item opens its submenu, so clicking does the same as hovering.
        ShadowToolStripMenuItem.ShowDropDown()
    End Sub

    Private Sub ShadowNoneToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShadowNoneToolStripMenuItem.Click
        ' Shadow 0 empties the value text, which removes the shadow.
        SetShadow(0)
    End Sub

    Private Sub ShadowChannelsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShadowChannel1ToolStripMenuItem.Click, _
        ShadowChannel2ToolStripMenuItem.Click, ShadowChannel3ToolStripMenuItem.Click, ShadowChannel4ToolStripMenuItem.Click, ShadowChannel5ToolStripMenuItem.Click, ShadowChannel6ToolStripMenuItem.Click, _
        ShadowChannel7ToolStripMenuItem.Click, ShadowChannel8ToolStripMenuItem.Click
        ' The menu item's position in ShadowChannelMenuItems plus one gives the channel:
        ' ShadowChannel3ToolStripMenuItem is at position 2, so channel 3.
        SetShadow(Array.IndexOf(ShadowChannelMenuItems(), sender) + 1)
    End Sub

    ''' <summary>
    ''' A new array is built on each call; its order is what maps items to channels 1-8, here and in
    ''' UpdateShadowChecks.
    ''' </summary>
    Private Function ShadowChannelMenuItems() As ToolStripMenuItem()
        Return New ToolStripMenuItem() {ShadowChannel1ToolStripMenuItem, ShadowChannel2ToolStripMenuItem, ShadowChannel3ToolStripMenuItem, ShadowChannel4ToolStripMenuItem, _
                                        ShadowChannel5ToolStripMenuItem, ShadowChannel6ToolStripMenuItem, ShadowChannel7ToolStripMenuItem, ShadowChannel8ToolStripMenuItem}
    End Function

    ' A hidden scaling value "@n" takes that column's scaling from channel n (Notepad.vb ScanLine).
    Private Sub UpdateShadowChecks(ByVal tagnum As Short)
        ' Shadow state is read from the pair's value text.
        Dim vatb As TextBox = GetTextBoxFromTagNum(tagnum, FieldPairType.Value)
        ' Info fields and values that don't start with "@" keep 0, meaning no shadow.
        Dim sch As Integer = 0
        ' Val reads the digits after "@", so "@3" gives 3 and "@x" gives 0.
        If (tagnum And INFOMASK) = 0 AndAlso vatb.Text.Trim.StartsWith("@") Then sch = CInt(Val(Mid(vatb.Text.Trim, 2)))
        ' Info pairs never get the shadow item.
        ShadowToolStripMenuItem.Visible = (tagnum And INFOMASK) = 0
        ' Numbers outside 1-8, such as "@12", check None and leave every channel item unchecked.
        ShadowNoneToolStripMenuItem.Checked = (sch < 1 Or sch > 8)
        Dim items() As ToolStripMenuItem = ShadowChannelMenuItems()
        ' Channel is zero-based and n matches it, so for Channel 2 the third item (channel 3) is
        ' disabled and a field can't shadow its own channel.
        For n As Integer = 0 To 7
            items(n).Checked = (sch = n + 1)
            items(n).Enabled = (n <> Channel)
        Next
    End Sub

    ' Shadows the field the menu was opened on from channel 'sch' (1-8), or removes the shadow (0).
    Private Sub SetShadow(ByVal sch As Integer)
        ' The field comes from the text box context menu's source control, because the submenu
        ' items have no owner strip with that source.
        Dim tagnum As Short = CShort(TextBoxContextMenuStrip.SourceControl.Tag)
        Dim vatb As TextBox = GetTextBoxFromTagNum(tagnum, FieldPairType.Value)
        ' Writing the text raises ScalingValueTextBoxes_TextChanged, which updates the scaling
        ' status when the field is hidden.
        vatb.Text = If(sch = 0, "", "@" & sch)
        ' The checks are refreshed straight from the new text so the menu matches it.
        UpdateShadowChecks(tagnum)
        UpdateStatusLabels(StatusLabel.Status)
    End Sub

    Private Sub InsertToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InsertToolStripMenuItem.Click

        ' The new pair goes in at the clicked pair's index, pushing that pair and the ones after
        ' it down one slot.
        Dim index As Short = ((CShort(CType(sender.Owner, System.Windows.Forms.ContextMenuStrip).SourceControl.Tag) And FIELDMASK) - 1) \ 2
        InsertInfoPair(index)

    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click

        ' The clicked pair is removed and later pairs move up.
        Dim index As Short = ((CShort(CType(sender.Owner, System.Windows.Forms.ContextMenuStrip).SourceControl.Tag) And FIELDMASK) - 1) \ 2
        DeleteInfoPair(index)

    End Sub

    Private Sub MoveUpToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MoveUpToolStripMenuItem.Click

        ' A throwaway text box holds one pair's contents during the swap; it is never shown.
        Dim tmptb As New TextBox
        ' The menu enables this only when index > 0, so index - 1 is valid.
        Dim index As Short = ((CShort(CType(sender.Owner, System.Windows.Forms.ContextMenuStrip).SourceControl.Tag) And FIELDMASK) - 1) \ 2
        ' The three copies swap colour (and so type), MaxLength and text, while Tags stay with
        ' their slots.
        CopyTextBox(InfoPromptTextBoxes(index - 1), tmptb)
        CopyTextBox(InfoPromptTextBoxes(index), InfoPromptTextBoxes(index - 1))
        CopyTextBox(tmptb, InfoPromptTextBoxes(index))

        ' The value boxes are swapped the same way so each prompt stays with its value.
        CopyTextBox(InfoValueTextBoxes(index - 1), tmptb)
        CopyTextBox(InfoValueTextBoxes(index), InfoValueTextBoxes(index - 1))
        CopyTextBox(tmptb, InfoValueTextBoxes(index))

        ' The temporary box is disposed once both swaps are done.
        tmptb.Dispose()

    End Sub

    Private Sub MoveDownToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MoveDownToolStripMenuItem.Click

        ' Same swap as MoveUp with the following slot; it is enabled only when index <
        ' InfoPairCount - 1.
        Dim tmptb As New TextBox
        Dim index As Short = ((CShort(CType(sender.Owner, System.Windows.Forms.ContextMenuStrip).SourceControl.Tag) And FIELDMASK) - 1) \ 2

        ' The prompt boxes are swapped first.
        CopyTextBox(InfoPromptTextBoxes(index + 1), tmptb)
        CopyTextBox(InfoPromptTextBoxes(index), InfoPromptTextBoxes(index + 1))
        CopyTextBox(tmptb, InfoPromptTextBoxes(index))

        ' Then the value boxes.
        CopyTextBox(InfoValueTextBoxes(index + 1), tmptb)
        CopyTextBox(InfoValueTextBoxes(index), InfoValueTextBoxes(index + 1))
        CopyTextBox(tmptb, InfoValueTextBoxes(index))

        ' The temporary box is disposed once both swaps are done.
        tmptb.Dispose()

    End Sub
    ''' <summary>
    ''' The group box menu has only Add, which is possible while fewer than seven pairs exist.
    ''' </summary>
    Private Sub GroupBoxContextMenuStrip_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GroupBoxContextMenuStrip.Opening

        ' At seven pairs Add is disabled, just as UpdatePlusButton hides the plus button.
        AddToolStripMenuItem.Enabled = InfoPairCount < 7

    End Sub

    Private Sub AddInfoPair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddToolStripMenuItem.Click, PlusButton.Click

        ' Index InfoPairCount appends a pair after the last one in use.
        InsertInfoPair(InfoPairCount)

    End Sub

    ''' <summary>
    ''' Inserts an empty editable pair at index, moving the later pairs down one slot.
    ''' </summary>
    Private Sub InsertInfoPair(ByVal index As Short)

        ' Index may be from 0 to InfoPairCount inclusive (InfoPairCount appends), and nothing
        ' happens once all seven slots are used.
        If index >= 0 And index <= InfoPairCount And InfoPairCount < 7 Then

            ' ValuesEditable is cleared so the text copies below don't strip "!" or update status
            ' for each shifted box.
            ValuesEditable = False

            ' if the index is < InfoPairCount then move everything down first
            If index < InfoPairCount Then
                ' The shift runs from the last pair backward so nothing is overwritten before it
                ' is copied. With 3 pairs and index 1, it copies 2 to 3 and then 1 to 2.
                For i As Integer = InfoPairCount - 1 To index Step -1
                    CopyInfoPair(i, i + 1)
                Next i
            End If
            ' After the shift the first free slot holds data and must be shown.
            InfoPromptTextBoxes(InfoPairCount).Visible = True
            InfoValueTextBoxes(InfoPairCount).Visible = True
            InfoValueResizeBoxes(InfoPairCount).Visible = True
            InfoPairCount += 1

            ' The slot at index now duplicates the next one, so it is emptied to become the new
            ' pair.
            InfoPromptTextBoxes(index).Text = ""
            With InfoValueTextBoxes(index)
                .Text = ""
                ' DEFAULTVALUELENGTH is the starting width, and SetPairType below leaves it as is
                ' because the text is empty.
                .MaxLength = DEFAULTVALUELENGTH
            End With

            ' The new pair's prompt tag; SetPairType colours it as editable and shows its resize
            ' box.
            SetPairType(INFOMASK + index * 2 + 1, NotepadClass.FieldType.Editable, True)

            ' Editing is re-enabled before the status update so later user edits are tracked
            ' again.
            ValuesEditable = True

            ' The plus button moves to the next free slot, or is hidden once all seven are used.
            UpdatePlusButton()

            UpdateStatusLabels(StatusLabel.Status)
        End If

    End Sub

    ''' <summary>
    ''' Removes the pair at index, moving later pairs up one slot and hiding the last slot.
    ''' </summary>
    Private Sub DeleteInfoPair(ByVal index As Short)

        ' Only indexes of pairs in use are accepted.
        If index >= 0 And index < InfoPairCount Then

            ' Copies run upward from index + 1, so with 4 pairs and index 1 it copies 2 to 1 and 3
            ' to 2.
            If index < InfoPairCount - 1 Then
                For i As Integer = index + 1 To InfoPairCount - 1
                    CopyInfoPair(i, i - 1)
                Next i
            End If
            ' After the shift the last slot holds a stale copy, which is hidden below.
            InfoPairCount -= 1

            ' The hidden slot keeps its old text and colour until InsertInfoPair clears it for
            ' reuse.
            InfoPromptTextBoxes(InfoPairCount).Visible = False
            InfoValueTextBoxes(InfoPairCount).Visible = False
            InfoValueResizeBoxes(InfoPairCount).Visible = False

            ' The plus button moves back onto the slot that was just freed.
            UpdatePlusButton()

            UpdateStatusLabels(StatusLabel.Status)
        End If

    End Sub

    ''' <summary>
    ''' Only the two text boxes are copied; resize box visibility is left alone because every used
    ''' slot already shows one.
    ''' </summary>
    Private Sub CopyInfoPair(ByVal sourceindex As Short, ByVal destindex As Short)

        CopyTextBox(InfoPromptTextBoxes(sourceindex), InfoPromptTextBoxes(destindex))
        CopyTextBox(InfoValueTextBoxes(sourceindex), InfoValueTextBoxes(destindex))

    End Sub

    ''' <summary>
    ''' Only colour (and so field type), MaxLength and text are copied; Tag stays behind, so each
    ''' box keeps its position tag.
    ''' </summary>
    Private Sub CopyTextBox(ByRef sourcetb As TextBox, ByRef desttb As TextBox)

        With desttb
            .ForeColor = sourcetb.ForeColor
            .BackColor = sourcetb.BackColor
            .MaxLength = sourcetb.MaxLength
            ' Setting Text raises that box's TextChanged handler when it is one of the form's
            ' handled boxes.
            .Text = sourcetb.Text
        End With

    End Sub

    ''' <summary>
    ''' The plus button sits where the next unused prompt box would be, so an added pair appears
    ''' right at it.
    ''' </summary>
    Private Sub UpdatePlusButton()

        ' All seven slots are full, so no plus button is offered.
        If InfoPairCount = 7 Then

            PlusButton.Visible = False

        Else

            ' InfoPairCount is below 7 here, so it indexes a valid slot.
            PlusButton.Location = InfoPromptTextBoxes(InfoPairCount).Location
            PlusButton.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Shows one notepad field as a prompt/value pair: prompt text, trimmed value text, MaxLength,
    ''' visibility, then colours from the field type.
    ''' </summary>
    Private Sub SetPairFromNPF(ByVal tagnum As Short, ByRef npf As NotepadClass.Field)

        ' Tags that GetTextBoxFromTagNum can't map give Nothing, and that pair is skipped.
        Dim pttb As TextBox = GetTextBoxFromTagNum(tagnum, FieldPairType.Prompt)

        If pttb IsNot Nothing Then

            ' The prompt is shown as stored, without trimming.
            pttb.Text = npf.PromptField
            pttb.Visible = True

            Dim vatb As TextBox = GetTextBoxFromTagNum(tagnum, FieldPairType.Value)
            ' Trailing spaces are trimmed from the value, but MaxLength below keeps the field's
            ' full width.
            vatb.Text = RTrim(ENF_Notepad.GetValueText(npf))

            ' Read-only and hidden scaling values get 78 characters, while info and editable
            ' values keep their stored field length.
            If ((tagnum And INFOMASK) = 0 AndAlso (npf.ValueFieldType = NotepadClass.FieldType.Read_Only Or npf.ValueFieldType = NotepadClass.FieldType.Hidden)) Then
                vatb.MaxLength = 78
            Else
                vatb.MaxLength = npf.ValueFieldLength
            End If

            vatb.Visible = True

            ' initialise is False, so the MaxLength set above is kept.
            SetPairType(tagnum, npf.ValueFieldType, False)

        End If

    End Sub

    ''' <summary>
    ''' A field's type is recovered from the back colour SetPairType gave it; colours that match
    ''' none of the three constants count as editable.
    ''' </summary>
    Private Function GetFieldType(ByRef tb As TextBox) As NotepadClass.FieldType

        ' The constants are tested in order, so if two of them were equal the earlier one would
        ' win.
        Select Case tb.BackColor
            Case BACKCOLOR_EDITABLE
                GetFieldType = NotepadClass.FieldType.Editable

            Case BACKCOLOR_READONLY
                GetFieldType = NotepadClass.FieldType.Read_Only

            Case BACKCOLOR_HIDDEN
                GetFieldType = NotepadClass.FieldType.Hidden

            Case Else
                GetFieldType = NotepadClass.FieldType.Editable

        End Select

    End Function

    ''' <summary>
    ''' Colours a pair for its type, sets resize box and offset combo visibility, and when
    ''' initialise is set recomputes the value's MaxLength.
    ''' </summary>
    Private Sub SetPairType(ByVal tagnum As Short, ByVal fpt As NotepadClass.FieldType, ByVal initialise As Boolean)
        '**********************************************************************
        '  gets the controls, sets the field type colour and visibility, then
        '  fudge the cb stuff for value fields
        '**********************************************************************

        Dim pttb As TextBox = GetTextBoxFromTagNum(tagnum, FieldPairType.Prompt)
        ' The value box is used without a Nothing check, so the tag must map to a pair.
        Dim vatb As TextBox = GetTextBoxFromTagNum(tagnum, FieldPairType.Value)
        ' The resize box may be Nothing for pairs that have none, so each use below checks for it.
        Dim rszb As PictureBox = GetResizeBoxFromTagNum(tagnum)

        '**********************************************************************
        '  make the resize box visible for info pairs
        '**********************************************************************

        If (tagnum And INFOMASK) > 0 Then
            ' A scaling field's resize box is shown only when the field is editable, as the cases
            ' below set it.
            If rszb IsNot Nothing Then
                rszb.Visible = True
            End If
        End If

        '**********************************************************************
        '  set the colours and visibility for the selected field type
        '**********************************************************************

        Select Case fpt

            ' Editable values get the editable colours, while the prompt keeps read-only colours,
            ' as prompts do for every type but hidden.
            Case NotepadClass.FieldType.Editable
                pttb.ForeColor = FORECOLOR_READONLY
                pttb.BackColor = BACKCOLOR_READONLY
                vatb.ForeColor = FORECOLOR_EDITABLE
                vatb.BackColor = BACKCOLOR_EDITABLE

                If (tagnum And INFOMASK) = 0 Then
                    If rszb IsNot Nothing Then
                        rszb.Visible = True
                    End If
                End If

                ' The offset combos and info pictures are shown only for a hidden offset field, so
                ' editable hides them.
                If vatb Is OutputOffsetValueTextBox Then
                    OutputOffsetValueComboBox.Visible = False
                    OutputOffsetValueInfoPictureBox.Visible = False
                ElseIf vatb Is SEOutputOffsetValueTextBox Then
                    SEOutputOffsetValueComboBox.Visible = False
                    SEOutputOffsetValueInfoPictureBox.Visible = False
                End If

            ' Read-only colours both boxes the same.
            Case NotepadClass.FieldType.Read_Only
                pttb.ForeColor = FORECOLOR_READONLY
                pttb.BackColor = BACKCOLOR_READONLY
                vatb.ForeColor = FORECOLOR_READONLY
                vatb.BackColor = BACKCOLOR_READONLY

                ' A read-only scaling field can't be resized by dragging.
                If (tagnum And INFOMASK) = 0 Then
                    If rszb IsNot Nothing Then
                        rszb.Visible = False
                    End If
                End If

                ' Read-only hides the offset combos as well.
                If vatb Is OutputOffsetValueTextBox Then
                    OutputOffsetValueComboBox.Visible = False
                    OutputOffsetValueInfoPictureBox.Visible = False
                ElseIf vatb Is SEOutputOffsetValueTextBox Then
                    SEOutputOffsetValueComboBox.Visible = False
                    SEOutputOffsetValueInfoPictureBox.Visible = False
                End If

            ' Hidden colours both boxes, so GetFieldType reads the type back from either one.
            Case NotepadClass.FieldType.Hidden
                pttb.ForeColor = FORECOLOR_HIDDEN
                pttb.BackColor = BACKCOLOR_HIDDEN
                vatb.ForeColor = FORECOLOR_HIDDEN
                vatb.BackColor = BACKCOLOR_HIDDEN

                ' A hidden scaling field can't be resized either.
                If (tagnum And INFOMASK) = 0 Then
                    If rszb IsNot Nothing Then
                        rszb.Visible = False
                    End If
                End If

                ' Only the offset fields, when hidden, show their combo and info picture.
                If vatb Is OutputOffsetValueTextBox Then
                    OutputOffsetValueComboBox.Visible = True
                    OutputOffsetValueInfoPictureBox.Visible = True
                ElseIf vatb Is SEOutputOffsetValueTextBox Then
                    SEOutputOffsetValueComboBox.Visible = True
                    SEOutputOffsetValueInfoPictureBox.Visible = True
                End If

        End Select

        '*********************************************************************
        '  set the maxlength for the notepad field prior to load
        '*********************************************************************

        If initialise Then

            ' 78 is the most a read-only or hidden scaling value may take, as UpdateResizedText's
            ' drag limit also keeps it.
            If (tagnum And INFOMASK) = 0 AndAlso (fpt = NotepadClass.FieldType.Read_Only Or fpt = NotepadClass.FieldType.Hidden) Then
                vatb.MaxLength = 78
            Else
                ' Other fields keep room for their current trimmed text: 14 characters keeps 14
                ' when DEFAULTVALUELENGTH is smaller, otherwise the default applies.
                Dim txtlen As Short = RTrim(vatb.Text).Length
                vatb.MaxLength = IIf(txtlen > DEFAULTVALUELENGTH, txtlen, DEFAULTVALUELENGTH)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs on every MouseMove of any resize box, as well as the handler below, assigning the same
    ''' two-line tooltip each time.
    ''' </summary>
    Private Sub ValueResizeBox_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles InfoValueResizeBox1.MouseMove, InfoValueResizeBox2.MouseMove, InfoValueResizeBox3.MouseMove, InfoValueResizeBox4.MouseMove, InfoValueResizeBox5.MouseMove, _
                                                    InfoValueResizeBox6.MouseMove, InfoValueResizeBox7.MouseMove, OutputOffsetValueResizeBox.MouseMove, InputRangeValueResizeBox.MouseMove, _
                                                    OutputRangeValueResizeBox.MouseMove, InputOffsetValueResizeBox.MouseMove, SEOutputOffsetValueResizeBox.MouseMove, SEOutputRangeValueResizeBox.MouseMove, _
                                                    StateLowValueResizeBox.MouseMove, StateHighValueResizeBox.MouseMove, TotalNameValueResizeBox.MouseMove, TimeUnitValueResizeBox.MouseMove, _
                                                    PulseRateNameValueResizeBox.MouseMove, PulseSigValueResizeBox.MouseMove

        ToolTip1.SetToolTip(sender, "Drag to resize notepad field." & vbCrLf & "Double-click to autosize to text.")

    End Sub

    ''' <summary>
    ''' While a drag is active, each move updates the value's width and text, the floating length
    ''' label and the status.
    ''' </summary>
    Private Sub ValueResizeBox_MouseMove(ByVal sender As System.Windows.Forms.PictureBox, ByVal e As System.Windows.Forms.MouseEventArgs) Handles InfoValueResizeBox1.MouseMove, InfoValueResizeBox2.MouseMove, InfoValueResizeBox3.MouseMove, InfoValueResizeBox4.MouseMove, InfoValueResizeBox5.MouseMove, _
                                                     InfoValueResizeBox6.MouseMove, InfoValueResizeBox7.MouseMove, OutputOffsetValueResizeBox.MouseMove, InputRangeValueResizeBox.MouseMove, _
                                                     OutputRangeValueResizeBox.MouseMove, InputOffsetValueResizeBox.MouseMove, SEOutputOffsetValueResizeBox.MouseMove, SEOutputRangeValueResizeBox.MouseMove, _
                                                     StateLowValueResizeBox.MouseMove, StateHighValueResizeBox.MouseMove, TotalNameValueResizeBox.MouseMove, TimeUnitValueResizeBox.MouseMove, _
                                                     PulseRateNameValueResizeBox.MouseMove, PulseSigValueResizeBox.MouseMove

        ' Resizing is set only by a left-button MouseDown, so moves without a drag do nothing
        ' here.
        If Resizing Then

            ' Resize boxes share their value box's tag, so the same lookup finds the value box
            ' being resized.
            Dim sdrtb As TextBox = GetTextBoxFromTagNum(CShort(sender.Tag), FieldPairType.Value)
            ' e.X is measured from the resize box, as ResizeInitialX was.
            UpdateResizedText(sdrtb, e.X)
            UpdateLengthLabel(sdrtb, sender.PointToScreen(e.Location))

            ' The status label to update depends on INFOMASK in the value box's tag.
            UpdateStatusLabels(IIf((sdrtb.Tag And INFOMASK) > 0, StatusLabel.Information, StatusLabel.Scaling))

        End If

    End Sub

    ''' <summary>
    ''' A left-button press starts a drag by noting the starting X, the current MaxLength and the
    ''' trimmed text.
    ''' </summary>
    Private Sub ValueResizeBox_MouseDown(ByVal sender As System.Windows.Forms.PictureBox, ByVal e As System.Windows.Forms.MouseEventArgs) Handles InfoValueResizeBox1.MouseDown, InfoValueResizeBox2.MouseDown, InfoValueResizeBox3.MouseDown, InfoValueResizeBox4.MouseDown, InfoValueResizeBox5.MouseDown, _
                                                    InfoValueResizeBox6.MouseDown, InfoValueResizeBox7.MouseDown, OutputOffsetValueResizeBox.MouseDown, InputRangeValueResizeBox.MouseDown, _
                                                    OutputRangeValueResizeBox.MouseDown, InputOffsetValueResizeBox.MouseDown, SEOutputOffsetValueResizeBox.MouseDown, SEOutputRangeValueResizeBox.MouseDown, _
                                                    StateLowValueResizeBox.MouseDown, StateHighValueResizeBox.MouseDown, TotalNameValueResizeBox.MouseDown, TimeUnitValueResizeBox.MouseDown, _
                                                    PulseRateNameValueResizeBox.MouseDown, PulseSigValueResizeBox.MouseDown

        ' Only left-button presses start a resize.
        If e.Button = MouseButtons.Left Then

            Dim sdrtb As TextBox = GetTextBoxFromTagNum(CShort(sender.Tag), FieldPairType.Value)

            ' Set before UpdateResizedText so MouseMove keeps updating until MouseUp.
            Resizing = True
            ResizeInitialX = e.X
            ' The drag width is measured from this length, not from the box's on-screen width.
            ResizeInitialLength = CShort(sdrtb.MaxLength)
            '** show the old value being replaced by the drag width, so we can see what it looks like when the box is released
            ResizeInitialText = RTrim(sdrtb.Text)
            ' Called with the starting X, so the length is unchanged and the text is just padded
            ' to it.
            UpdateResizedText(sdrtb, ResizeInitialX)
            UpdateLengthLabel(sdrtb, sender.PointToScreen(e.Location))

            ' The floating length form is visible only for the length of the drag.
            ResizeFTFobj.Visible = True
            ' Focus goes to the value box so its full selection shows while dragging.
            sdrtb.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Releasing the left button ends the drag and trims the padding from the text.
    ''' </summary>
    Private Sub ValueResizeBox_MouseUp(ByVal sender As System.Windows.Forms.PictureBox, ByVal e As System.Windows.Forms.MouseEventArgs) Handles InfoValueResizeBox1.MouseUp, InfoValueResizeBox2.MouseUp, InfoValueResizeBox3.MouseUp, InfoValueResizeBox4.MouseUp, InfoValueResizeBox5.MouseUp, _
                                                   InfoValueResizeBox6.MouseUp, InfoValueResizeBox7.MouseUp, OutputOffsetValueResizeBox.MouseUp, InputRangeValueResizeBox.MouseUp, _
                                                   OutputRangeValueResizeBox.MouseUp, InputOffsetValueResizeBox.MouseUp, SEOutputOffsetValueResizeBox.MouseUp, SEOutputRangeValueResizeBox.MouseUp, _
                                                   StateLowValueResizeBox.MouseUp, StateHighValueResizeBox.MouseUp, TotalNameValueResizeBox.MouseUp, TimeUnitValueResizeBox.MouseUp, _
                                                   PulseRateNameValueResizeBox.MouseUp, PulseSigValueResizeBox.MouseUp

        ' Other buttons, or a release with no active drag, are ignored.
        If e.Button = MouseButtons.Left And Resizing Then

            Dim sdrtb As TextBox = GetTextBoxFromTagNum(CShort(sender.Tag), FieldPairType.Value)

            ' Cleared first so no further moves resize the field.
            Resizing = False

            ' The trailing spaces LSet added are removed, while MaxLength keeps the dragged width.
            sdrtb.Text = RTrim(sdrtb.Text)
            ' A value that exactly fills the new width is left fully selected.
            If sdrtb.Text.Length = sdrtb.MaxLength Then
                sdrtb.SelectionLength = sdrtb.MaxLength
            End If

            ' The floating form is hidden when the drag ends.
            ResizeFTFobj.Visible = False

            sdrtb = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Sets MaxLength to the trimmed text length, so empty text gives 0. The clicks before it have
    ''' already run MouseDown and MouseUp.
    ''' </summary>
    Private Sub ValueResizeBox_MouseDoubleClick(ByVal sender As System.Windows.Forms.PictureBox, ByVal e As System.Windows.Forms.MouseEventArgs) Handles InfoValueResizeBox1.MouseDoubleClick, InfoValueResizeBox2.MouseDoubleClick, InfoValueResizeBox3.MouseDoubleClick, InfoValueResizeBox4.MouseDoubleClick, InfoValueResizeBox5.MouseDoubleClick, _
                                                         InfoValueResizeBox6.MouseDoubleClick, InfoValueResizeBox7.MouseDoubleClick, OutputOffsetValueResizeBox.MouseDoubleClick, InputRangeValueResizeBox.MouseDoubleClick, _
                                                         OutputRangeValueResizeBox.MouseDoubleClick, InputOffsetValueResizeBox.MouseDoubleClick, SEOutputOffsetValueResizeBox.MouseDoubleClick, SEOutputRangeValueResizeBox.MouseDoubleClick, _
                                                         StateLowValueResizeBox.MouseDoubleClick, StateHighValueResizeBox.MouseDoubleClick, TotalNameValueResizeBox.MouseDoubleClick, TimeUnitValueResizeBox.MouseDoubleClick, _
                                                         PulseRateNameValueResizeBox.MouseDoubleClick, PulseSigValueResizeBox.MouseDoubleClick

        ' The text itself is unchanged; only the allowed length shrinks or grows to fit it.
        Dim sdrtb As TextBox = GetTextBoxFromTagNum(CShort(sender.Tag), FieldPairType.Value)
        sdrtb.MaxLength = RTrim(sdrtb.Text).Length

        ' The status label chosen depends on INFOMASK in the resize box's tag, which matches its
        ' value box's tag.
        UpdateStatusLabels(IIf((sender.Tag And INFOMASK) > 0, StatusLabel.Information, StatusLabel.Scaling))

    End Sub

    ''' <summary>
    ''' Leaving a resize box hides the floating form, except during a drag.
    ''' </summary>
    Private Sub ValueResizeBox_MouseLeave(ByVal sender As System.Windows.Forms.PictureBox, ByVal e As System.EventArgs) Handles InfoValueResizeBox1.MouseLeave, InfoValueResizeBox2.MouseLeave, InfoValueResizeBox3.MouseLeave, InfoValueResizeBox4.MouseLeave, InfoValueResizeBox5.MouseLeave, _
                                                         InfoValueResizeBox6.MouseLeave, InfoValueResizeBox7.MouseLeave, OutputOffsetValueResizeBox.MouseLeave, InputRangeValueResizeBox.MouseLeave, _
                                                         OutputRangeValueResizeBox.MouseLeave, InputOffsetValueResizeBox.MouseLeave, SEOutputOffsetValueResizeBox.MouseLeave, SEOutputRangeValueResizeBox.MouseLeave, _
                                                         StateLowValueResizeBox.MouseLeave, StateHighValueResizeBox.MouseLeave, TotalNameValueResizeBox.MouseLeave, TimeUnitValueResizeBox.MouseLeave, _
                                                         PulseRateNameValueResizeBox.MouseLeave, PulseSigValueResizeBox.MouseLeave

        ' During a drag the pointer may leave the small box, and the form must stay up until
        ' MouseUp.
        If Not Resizing Then
            ResizeFTFobj.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Sets a value box's MaxLength and text from the drag offset, at 5 pixels per character,
    ''' clamped to 0-78.
    ''' </summary>
    Private Sub UpdateResizedText(ByRef sender As TextBox, ByVal mousex As Integer)

        Dim newlength As Short

        ' Starting at length 10, a drag of 23 pixels gives 10 + 4.6 = 14.6, which CShort rounds to
        ' 15; halves round to even, so 12.5 becomes 12.
        newlength = CShort(ResizeInitialLength + (mousex - ResizeInitialX) / 5)
        ' Leftward drags stop at 0 and rightward ones at 78, the largest value length used on this
        ' form.
        If newlength < 0 Then
            newlength = 0
        ElseIf newlength > 78 Then
            newlength = 78
        End If

        With sender
            .MaxLength = newlength
            ' LSet pads with spaces or cuts to the new length: "Flow" at 8 is "Flow" plus four
            ' spaces, and at 2 it is "Fl".
            .Text = LSet(ResizeInitialText, newlength)
            ' All the text is selected so the new width shows as a highlighted block; setting Text
            ' has already raised the box's TextChanged handler.
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With

    End Sub
#End Region

End Class
