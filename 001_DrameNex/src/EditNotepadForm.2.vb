' Edits the two notepad lines that belong to one channel: an information line, plus a scaling line
' unless Channel is -1. Each line is built from prompt/value TextBox pairs that are located by tag
' numbers, and the set of controls a tag reaches depends on the channel type. PairForNotepadLine
' encodes one pair as backslash-separated text, using "?" and "!" markers for read-only and hidden
' fields. UpdateStatusLabels measures those encodings against MaxLineLength, caps visible fields
' at 7, and enables OK only when all three checks pass. OKButton_Click writes the encoded lines
' into ENF_Notepad at indices derived from Channel.
Option Explicit On

Imports System.Runtime.InteropServices
Partial Friend Class EditNotepadForm
    Inherits System.Windows.Forms.Form

    Friend Channel As Short
    Friend ChannelType As ChType
    ''' <summary>
    ''' Receives the encoded lines only when OK is clicked; Cancel leaves it unchanged.
    ''' </summary>
    Friend ENF_Notepad As New NotepadClass

    Enum FieldPairType
        Prompt = 0
        Value = 1
    End Enum

    ''' <summary>
    ''' The low byte of a tag selects a field, and tags 2n-1 and 2n both reach field n; for info
    ''' fields that field number maps to array index ((tag And FIELDMASK) - 1) \ 2, so tag &amp;H104
    ''' gives index 1.
    ''' </summary>
    Const FIELDMASK = &HFF  '* Second byte = Display Field
    ''' <summary>
    ''' Setting this bit routes a tag to the info arrays instead of the channel-type layouts.
    ''' </summary>
    Const INFOMASK = &H100  '* First byte = Info line field

    ''' <summary>
    ''' Parallel arrays indexed from 0, where tag INFOMASK + 2 reaches element 0; only the first
    ''' InfoPairCount entries are read here.
    ''' </summary>
    Dim InfoPromptTextBoxes() As TextBox
    Dim InfoValueTextBoxes() As TextBox
    Dim InfoValueResizeBoxes() As PictureBox
    Dim InfoPairCount As Short
    Dim ResizeFTFobj As FloatingTextForm
    ''' <summary>
    ''' One limit shared by the scaling line and the information line.
    ''' </summary>
    Private MaxLineLength As Short
    ''' <summary>
    ''' The three flags persist between calls, so refreshing a single label still combines all three
    ''' results when enabling OK.
    ''' </summary>
    Private ScalingLineOk As Boolean
    Private InfoLineOk As Boolean
    Private DisplayFieldsOk As Boolean
    Const DEFAULTVALUELENGTH = 20
    ''' <summary>
    ''' Width used to pad hidden output-offset values when their combo box is not on its first item.
    ''' </summary>
    Const DEFAULTAUTOEDITLENGTH = 10

    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents InputOffsetPromptTextBox As System.Windows.Forms.TextBox
    Friend WithEvents InputOffsetValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OutputRangeValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OutputRangePromptTextBox As System.Windows.Forms.TextBox
    Friend WithEvents InputRangeValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents InputRangePromptTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OutputOffsetValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OutputOffsetPromptTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MeasurandValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MeasurandPromptTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SEOutputOffsetValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StateLowValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StateLowPromptTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StateHighValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StateHighPromptTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PulseRateNameValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PulseRateNamePromptTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PulseSigValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PulseSigPromptTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TotalNameValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TotalNamePromptTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TimeUnitValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TimeUnitPromptTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ScaleCountComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents OutputOffsetValueComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SEOutputOffsetValueComboBox As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Shows the box's MaxLength in the floating form and centres it horizontally above p, raised
    ''' 20 pixels; with a 100-pixel label and p = (300, 200), the form lands at (250, 180).
    ''' </summary>
    Private Sub UpdateLengthLabel(ByRef sender As TextBox, ByVal p As Point)
        ResizeFTFobj.FloatingTextLabel.Text = "Size = " & CStr(sender.MaxLength) & " characters"
        ResizeFTFobj.Size = ResizeFTFobj.FloatingTextLabel.Size
        p.Offset(-ResizeFTFobj.FloatingTextLabel.Width \ 2, -20)
        ResizeFTFobj.Location = p
    End Sub

    ''' <summary>
    ''' Opens a modal help dialog inset within this form's bounds, and holds Form1a.FormInUse True
    ''' while the dialog is open.
    ''' </summary>
    Private Sub OutputOffsetValueInfoPictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutputOffsetValueInfoPictureBox.Click, SEOutputOffsetValueInfoPictureBox.Click
        Dim HFobj As New HelpForm
        Form1a.FormInUse = True
        HFobj.Top = Top + 53
        HFobj.Height = Height - 80
        HFobj.Left = Left + 10
        HFobj.Width = Width - 20
        HFobj.HelpFile = "OutputOffset.rtf"
        HFobj.ShowDialog()
        Form1a.FormInUse = False
        HFobj.Dispose()
    End Sub

    ''' <summary>
    ''' Returns Nothing for a tag with no field in the current layout, or for a channel type that no
    ''' Case lists; callers rely on that Nothing to find where a layout ends.
    ''' </summary>
    Private Function GetTextBoxFromTagNum(ByVal tagnum As Short, ByVal ft As FieldPairType) As TextBox
        GetTextBoxFromTagNum = Nothing

        If (tagnum And INFOMASK) Then
            '* Special case for the Info line fields
            Dim index As Short = CShort(((tagnum And FIELDMASK) - 1) \ 2)
            If ft = FieldPairType.Prompt Then
                GetTextBoxFromTagNum = InfoPromptTextBoxes(index)
            Else
                GetTextBoxFromTagNum = InfoValueTextBoxes(index)
            End If
            Exit Function
        End If

        ' A Count channel scaled by UseReading is mapped to -100, which is not a ChType member, so
        ' it gets the voltage-style measurand, range and offset fields instead of the pulse
        ' fields.
        Dim effectiveType As ChType = ChannelType
        If ChannelType = ChType.Count AndAlso CType(ScaleCountComboBox.SelectedIndex, CountType) = CountType.UseReading Then
            effectiveType = CType(-100, ChType)
        End If

        ' Layouts hold five fields for the voltage group and for event/count, but only three for
        ' shaft encoder and state channels.
        Select Case effectiveType
            Case ChType.Voltage_HiRes, ChType.Summary_HiRes, _
                 ChType.Frequency, ChType.Transient, _
                 ChType.Voltage_LoRes, ChType.Summary_LoRes, CType(-100, ChType)
                Select Case tagnum And FIELDMASK
                    Case 1, 2
                        If ft = FieldPairType.Prompt Then
                            GetTextBoxFromTagNum = MeasurandPromptTextBox
                        Else
                            GetTextBoxFromTagNum = MeasurandValueTextBox
                        End If
                    Case 3, 4
                        If ft = FieldPairType.Prompt Then
                            GetTextBoxFromTagNum = OutputRangePromptTextBox
                        Else
                            GetTextBoxFromTagNum = OutputRangeValueTextBox
                        End If
                    Case 5, 6
                        If ft = FieldPairType.Prompt Then
                            GetTextBoxFromTagNum = OutputOffsetPromptTextBox
                        Else
                            GetTextBoxFromTagNum = OutputOffsetValueTextBox
                        End If
                    Case 7, 8
                        If ft = FieldPairType.Prompt Then
                            GetTextBoxFromTagNum = InputRangePromptTextBox
                        Else
                            GetTextBoxFromTagNum = InputRangeValueTextBox
                        End If
                    Case 9, 10
                        If ft = FieldPairType.Prompt Then
                            GetTextBoxFromTagNum = InputOffsetPromptTextBox
                        Else
                            GetTextBoxFromTagNum = InputOffsetValueTextBox
                        End If
                End Select

            Case ChType.Shaft_Encoder
                Select Case tagnum And FIELDMASK
                    Case 1, 2
                        If ft = FieldPairType.Prompt Then
                            GetTextBoxFromTagNum = MeasurandPromptTextBox
                        Else
                            GetTextBoxFromTagNum = MeasurandValueTextBox
                        End If
                    Case 3, 4
                        If ft = FieldPairType.Prompt Then
                            GetTextBoxFromTagNum = OutputRangePromptTextBox
                        Else
                            GetTextBoxFromTagNum = OutputRangeValueTextBox
                        End If
                    Case 5, 6
                        If ft = FieldPairType.Prompt Then
                            GetTextBoxFromTagNum = OutputOffsetPromptTextBox
                        Else
                            GetTextBoxFromTagNum = OutputOffsetValueTextBox
                        End If
                End Select

            Case ChType.State, ChType.State_Alarm
                Select Case tagnum And FIELDMASK
                    Case 1, 2
                        If ft = FieldPairType.Prompt Then
                            GetTextBoxFromTagNum = MeasurandPromptTextBox
                        Else
                            GetTextBoxFromTagNum = MeasurandValueTextBox
                        End If
                    Case 3, 4
                        If ft = FieldPairType.Prompt Then
                            GetTextBoxFromTagNum = StateHighPromptTextBox
                        Else
                            GetTextBoxFromTagNum = StateHighValueTextBox
                        End If
                    Case 5, 6
                        If ft = FieldPairType.Prompt Then
                            GetTextBoxFromTagNum = StateLowPromptTextBox
                        Else
                            GetTextBoxFromTagNum = StateLowValueTextBox
                        End If
                End Select

            Case ChType.Event_LoRes, ChType.Event_HiRes, ChType.Count, ChType.Index_Only
                Select Case tagnum And FIELDMASK
                    Case 1, 2
                        If ft = FieldPairType.Prompt Then
                            GetTextBoxFromTagNum = MeasurandPromptTextBox
                        Else
                            GetTextBoxFromTagNum = MeasurandValueTextBox
                        End If
                    Case 3, 4
                        If ft = FieldPairType.Prompt Then
                            GetTextBoxFromTagNum = PulseSigPromptTextBox
                        Else
                            GetTextBoxFromTagNum = PulseSigValueTextBox
                        End If
                    Case 5, 6
                        If ft = FieldPairType.Prompt Then
                            GetTextBoxFromTagNum = PulseRateNamePromptTextBox
                        Else
                            GetTextBoxFromTagNum = PulseRateNameValueTextBox
                        End If
                    Case 7, 8
                        If ft = FieldPairType.Prompt Then
                            GetTextBoxFromTagNum = TimeUnitPromptTextBox
                        Else
                            GetTextBoxFromTagNum = TimeUnitValueTextBox
                        End If
                    Case 9, 10
                        If ft = FieldPairType.Prompt Then
                            GetTextBoxFromTagNum = TotalNamePromptTextBox
                        Else
                            GetTextBoxFromTagNum = TotalNameValueTextBox
                        End If
                End Select

        End Select
    End Function

    ''' <summary>
    ''' Follows the same mapping as GetTextBoxFromTagNum, but the measurand field (tags 1 and 2) has
    ''' no resize box and yields Nothing; every info field has one.
    ''' </summary>
    Private Function GetResizeBoxFromTagNum(ByVal tagnum As Short) As PictureBox
        GetResizeBoxFromTagNum = Nothing
        If (tagnum And INFOMASK) Then
            '* Special case for the Info line fields
            Dim index As Short = CShort(((tagnum And FIELDMASK) - 1) \ 2)
            GetResizeBoxFromTagNum = InfoValueResizeBoxes(index)
            Exit Function
        End If

        Dim effectiveType As ChType = ChannelType
        If ChannelType = ChType.Count AndAlso CType(ScaleCountComboBox.SelectedIndex, CountType) = CountType.UseReading Then
            effectiveType = CType(-100, ChType)
        End If

        Select Case effectiveType
            Case ChType.Voltage_HiRes, ChType.Summary_HiRes, _
                ChType.Frequency, ChType.Transient, _
                ChType.Voltage_LoRes, ChType.Summary_LoRes, CType(-100, ChType)

                Select Case tagnum And FIELDMASK
                    Case 1, 2
                    Case 3, 4
                        GetResizeBoxFromTagNum = OutputRangeValueResizeBox
                    Case 5, 6
                        GetResizeBoxFromTagNum = OutputOffsetValueResizeBox
                    Case 7, 8
                        GetResizeBoxFromTagNum = InputRangeValueResizeBox
                    Case 9, 10
                        GetResizeBoxFromTagNum = InputOffsetValueResizeBox
                End Select

            Case ChType.Shaft_Encoder
                Select Case tagnum And FIELDMASK
                    Case 1, 2
                    Case 3, 4
                        GetResizeBoxFromTagNum = OutputRangeValueResizeBox
                    Case 5, 6
                        GetResizeBoxFromTagNum = OutputOffsetValueResizeBox
                End Select

            Case ChType.State, ChType.State_Alarm
                Select Case tagnum And FIELDMASK
                    Case 1, 2
                    Case 3, 4
                        GetResizeBoxFromTagNum = StateHighValueResizeBox
                    Case 5, 6
                        GetResizeBoxFromTagNum = StateLowValueResizeBox
                End Select

            Case ChType.Event_LoRes, ChType.Event_HiRes, ChType.Count, ChType.Index_Only
                Select Case tagnum And FIELDMASK
                    Case 1, 2
                    Case 3, 4
                        GetResizeBoxFromTagNum = PulseSigValueResizeBox
                    Case 5, 6
                        GetResizeBoxFromTagNum = PulseRateNameValueResizeBox
                    Case 7, 8
                        GetResizeBoxFromTagNum = TimeUnitValueResizeBox
                    Case 9, 10
                        GetResizeBoxFromTagNum = TotalNameValueResizeBox
                End Select

        End Select
    End Function

    ''' <summary>
    ''' Bit flags that can be combined; Status = 7 asks UpdateStatusLabels to refresh all three
    ''' labels.
    ''' </summary>
    Enum StatusLabel As Integer
        Scaling = 1
        Information = 2
        DisplayFields = 4
        Status = 7
    End Enum

    Private Sub UpdateStatusLabels(ByVal sl As StatusLabel)
        ' Scaling is checked only when a channel is being edited; with Channel = -1 the stored
        ' ScalingLineOk is left as it was.
        If (sl And StatusLabel.Scaling) > 0 And Channel <> -1 Then
            Dim lsc, linelength As Short
            lsc = 0
            For index As Integer = 1 To 5
                ' An empty string means the tag has no field, so the loop stops at the end of the
                ' layout instead of reaching later tags.
                linelength = CShort(PairForNotepadLine(index * 2).Length)
                If linelength = 0 Then Exit For
                lsc += linelength
            Next
            ' One is subtracted because OKButton_Click drops the leading backslash; pairs
            ' "\A\1234" (7) and "\B\56" (5) total 12, so 11 is shown, matching the stored
            ' "A\1234\B\56".
            If lsc > 0 Then lsc -= 1

            ScalingToolStripStatusLabel.Text = "Scaling = " & CStr(lsc) _
                & "/" & CStr(MaxLineLength) & " characters."
            ScalingLineOk = lsc <= MaxLineLength
            Highlight(ScalingToolStripStatusLabel, ScalingLineOk)
        End If

        If (sl And StatusLabel.Information) > 0 Then
            Dim linelength As Short = 0
            ' Every info pair is summed; unlike the scaling loop there is no early exit.
            For index As Integer = 1 To InfoPairCount
                linelength += CShort(PairForNotepadLine(INFOMASK + index * 2).Length)
            Next
            ' Removes the same leading backslash that Mid(t, 2) drops when the line is saved.
            If linelength > 0 Then linelength -= 1
            InfoToolStripStatusLabel.Text = "Information = " & CStr(linelength) _
                & "/" & CStr(MaxLineLength) & " characters."
            InfoLineOk = linelength <= MaxLineLength
            Highlight(InfoToolStripStatusLabel, InfoLineOk)
        End If

        If (sl And StatusLabel.DisplayFields) > 0 Then
            Dim displayfieldscount As Short = 0

            '* First do all the channel independent INFOMASK fields we know
            For index As Integer = 1 To InfoPairCount
                ' Counts each info field whose value box is not Hidden; Read_Only fields count
                ' too.
                Dim tbo As TextBox = GetTextBoxFromTagNum(CShort(INFOMASK + index * 2), FieldPairType.Value)
                If GetFieldType(tbo) <> NotepadClass.FieldType.Hidden Then
                    displayfieldscount += 1
                End If
            Next

            '* Then all the channel dependent fields
            If Channel <> -1 Then
                For index As Integer = 1 To 5
                    Dim tbo As TextBox = GetTextBoxFromTagNum(CShort(index * 2), FieldPairType.Value)
                    ' Channel fields are numbered contiguously, so the first missing box ends the
                    ' layout.
                    If tbo Is Nothing Then Exit For
                    If GetFieldType(tbo) <> NotepadClass.FieldType.Hidden Then
                        displayfieldscount += 1
                    End If
                Next
            End If

            DisplayFieldsToolStripStatusLabel.Text = "Display fields = " & CStr(displayfieldscount) _
                & "/" & CStr(7)
            ' At most 7 non-hidden fields may be visible across both lines combined.
            DisplayFieldsOk = displayfieldscount <= 7
            Highlight(DisplayFieldsToolStripStatusLabel, DisplayFieldsOk)
        End If

        ' Uses the stored flags, so a section skipped on this call still contributes its last
        ' result.
        OKButton.Enabled = ScalingLineOk And InfoLineOk And DisplayFieldsOk
    End Sub

    ''' <summary>
    ''' Red background with white text marks a limit that has been exceeded; otherwise system
    ''' colours are restored.
    ''' </summary>
    Private Sub Highlight(ByRef tssl As ToolStripStatusLabel, ByVal ok As Boolean)
        If ok Then
            tssl.ForeColor = SystemColors.ControlText
            tssl.BackColor = SystemColors.Control
        Else
            tssl.ForeColor = Color.White
            tssl.BackColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Produces "\" + prompt part + "\" + value part; an editable prompt adds no text, so with a
    ''' read-only prompt "Range" and an editable five-character value "10" the result is "\?Range\10
    ''' ".
    ''' </summary>
    Private Function PairForNotepadLine(ByVal tagnum) As String
        Dim tb As TextBox = GetTextBoxFromTagNum(CShort(tagnum), FieldPairType.Prompt)
        ' An empty result is the signal callers use to stop iterating over channel fields.
        If tb Is Nothing Then
            PairForNotepadLine = ""
            Exit Function
        End If

        Dim value As String = Trim(tb.Text)
        ' A hidden prompt writes "!" only when it has text; a hidden prompt with no text stays
        ' bare, just like an editable prompt.
        PairForNotepadLine = "\"
        Select Case GetFieldType(tb)
            Case NotepadClass.FieldType.Read_Only
                PairForNotepadLine &= "?" & value
            Case NotepadClass.FieldType.Hidden
                If value <> "" Then PairForNotepadLine &= "!" & value
        End Select

        PairForNotepadLine &= "\"
        tb = GetTextBoxFromTagNum(CShort(tagnum), FieldPairType.Value)
        ' LSet pads the value to MaxLength, or cuts it to MaxLength, so an editable value always
        ' reserves its full width on the line.
        value = LSet(tb.Text, tb.MaxLength)
        Select Case GetFieldType(tb)
            Case NotepadClass.FieldType.Hidden
                ' Hidden channel values are trimmed, so no width is reserved; hidden info values
                ' keep their MaxLength padding.
                If (tagnum And INFOMASK) = 0 Then
                    value = Trim(tb.Text)
                    Dim useAutoEdit As Boolean = False
                    If tb Is OutputOffsetValueTextBox Then
                        ' Auto-edit applies only to the two output-offset boxes, and only when
                        ' their combo box is on an item other than the first.
                        useAutoEdit = OutputOffsetValueComboBox.SelectedIndex <> 0
                    ElseIf tb Is SEOutputOffsetValueTextBox Then
                        useAutoEdit = SEOutputOffsetValueComboBox.SelectedIndex <> 0
                    End If

                    If useAutoEdit Then
                        ' Pads the trimmed value to 10 characters, so "2.5" becomes "2.5" followed
                        ' by seven spaces, and longer text is cut to 10.
                        value = LSet(value, DEFAULTAUTOEDITLENGTH)
                    End If
                End If
                PairForNotepadLine = PairForNotepadLine & "!" & value

            Case NotepadClass.FieldType.Read_Only
                ' Read-only channel values are trimmed, while read-only info values keep their
                ' padding.
                If (tagnum And INFOMASK) = 0 Then
                    value = Trim(value)
                End If
                PairForNotepadLine = PairForNotepadLine & "?" & value

            Case NotepadClass.FieldType.Editable
                PairForNotepadLine = PairForNotepadLine & value
        End Select
    End Function

    ''' <summary>
    ''' Saves the current encodings, which UpdateStatusLabels has already measured; OK stays
    ''' disabled while any limit is exceeded.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' A notepad shorter than the lines set here (an empty one) is lengthened to keep them.
        ENF_Notepad.Lengthen(CShort(IIf(Channel = -1, 2, 4 + Channel * 2)))
        If Channel <> -1 Then 'Not Notes
            Dim s As String = ""
            ' Builds the scaling line from consecutive channel pairs, stopping at the first tag
            ' with no field.
            For i As Integer = 1 To 5
                Dim pb As String = PairForNotepadLine(i * 2)
                If pb = "" Then Exit For
                s = s & pb
            Next
            ' Mid(s, 2) drops the leading backslash of the first pair, so a line starts with its
            ' prompt part.
            ENF_Notepad.Lines(4 + Channel * 2) = Mid(s, 2)
        End If

        Dim t As String = ""
        ' Every info pair is appended, including pairs whose prompt and value are both empty,
        ' which still add two backslashes.
        For i As Integer = 1 To InfoPairCount
            t = t & PairForNotepadLine(INFOMASK + i * 2)
        Next
        ENF_Notepad.Lines(IIf(Channel = -1, 2, 3 + Channel * 2)) = Mid(t, 2)
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    ''' <summary>
    ''' Closes without touching ENF_Notepad.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' Closes the floating size form so it does not outlive this dialog.
    ''' </summary>
    Private Sub EditNotepadForm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ResizeFTFobj.Close()
    End Sub

End Class
