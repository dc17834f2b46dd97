''' <summary>
''' Settings of one channel: logging period (rate multiplier of the timebase, byte 64+2ch),
''' threshold (byte 384+2ch), pull-up and debounce of the channel's input (bits of bytes 194
''' and 195) and the channel's editable notepad fields (lines 3+2ch and 4+2ch).
''' From the Channels tab the caller passes and reads back Period, Threshold, PullUp and
''' Debounce and writes them; the notepad fields are edited in C4_LoggerNotepad. From
''' Configure > Edit (only Channel given) the form edits that dialog's ConfigMemory and
''' ConfigNotepad, which are written by its Save.
''' </summary>
Public Class EditChannelForm

    ''' <summary>
    ''' Zero-based channel number. Load reads it, so it must be set before the form is shown. It
    ''' selects the bytes at 64+2ch and 384+2ch, the source byte at 184+ch, and the channel's
    ''' scaling and notepad fields.
    ''' </summary>
    Friend Channel As Short

    ''' <summary>
    ''' Working copies of the four settings. Load fills them from Mem unless the caller set them
    ''' first, and OK updates them for the caller to read back.
    ''' </summary>
    Private _Period, _Threshold, _PullUp, _Debounce As Byte
    ''' <summary>
    ''' Set by any of the four property setters. When it is True, Load keeps the caller's values,
    ''' and the form never enters Configure mode even if a Configure &gt; Edit dialog exists.
    ''' </summary>
    Private ValuesGiven As Boolean
    Private ConfigureMode As Boolean
    Private Mem() As Byte
    Private NP As NotepadClass
    ''' <summary>
    ''' One-bit mask for the channel's input in bytes 194 and 195, or 0 when the source slot is 8 or
    ''' more. With 0 the two check boxes are disabled and OK leaves _PullUp and _Debounce as they
    ''' are.
    ''' </summary>
    Private InputBit As Byte
    ''' <summary>
    ''' Stays False while Load sets the NUD values, so the ValueChanged events raised then do not
    ''' compute the labels early.
    ''' </summary>
    Private Loaded As Boolean
    ''' <summary>
    ''' FieldList and FieldBoxes run in parallel: entry i of each is the same editable notepad field
    ''' and its text box.
    ''' </summary>
    Private FieldList As New List(Of NotepadClass.Field)
    Private FieldBoxes As New List(Of TextBox)

    Friend Property Period As Byte
        Get
            Return _Period
        End Get
        Set(ByVal value As Byte)
            _Period = value
            ValuesGiven = True
        End Set
    End Property

    Friend Property Threshold As Byte
        Get
            Return _Threshold
        End Get
        Set(ByVal value As Byte)
            _Threshold = value
            ValuesGiven = True
        End Set
    End Property

    Friend Property PullUp As Byte
        Get
            Return _PullUp
        End Get
        Set(ByVal value As Byte)
            _PullUp = value
            ValuesGiven = True
        End Set
    End Property

    Friend Property Debounce As Byte
        Get
            Return _Debounce
        End Get
        Set(ByVal value As Byte)
            _Debounce = value
            ValuesGiven = True
        End Set
    End Property

    Private Sub EditChannelForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Offset of this channel's pair in the per-channel tables. For example, channel 3 gives 6,
        ' so the period is byte 70 and the threshold is byte 390.
        Dim index2 As Integer = Channel * 2

        ' Configure mode needs both no caller values and an open Configure > Edit dialog. It
        ' switches Mem and NP from the logger's memory and notepad to that dialog's copies.
        ConfigureMode = Not ValuesGiven AndAlso Form1a.ConfigureEditObj IsNot Nothing
        If ConfigureMode Then
            Mem = Form1a.ConfigureEditObj.ConfigMemory
            NP = Form1a.ConfigureEditObj.ConfigNotepad
        Else
            Mem = C4_Memory
            NP = C4_LoggerNotepad
        End If
        ' Bytes 194 and 195 are loaded whole, covering every input, because OK changes only this
        ' channel's bit and must keep the others.
        If Not ValuesGiven Then
            _Period = Mem(64 + index2)
            _Threshold = Mem(384 + index2)
            _PullUp = Mem(194)
            _Debounce = Mem(195)
        End If

        ChannelLabel.Text = C4_GetMeasurand(Channel) & " (channel " & CStr(Channel + 1) & ")"

        ' In Configure > Edit the rate is chosen in that dialog's rate list.
        PeriodNUD.Value = _Period
        PeriodNUD.Enabled = Not ConfigureMode

        ' Threshold is editable only for these channel types. For the others the box is disabled
        ' and UpdateValueLabels leaves its value label blank.
        Select Case Scaling(Channel).ChannelType
            Case ChType.Count, ChType.Frequency, ChType.Voltage_LoRes, ChType.Shaft_Encoder, ChType.Voltage_HiRes
                ThresholdNUD.Enabled = True
            Case Else
                ThresholdNUD.Enabled = False
        End Select
        ThresholdNUD.Value = _Threshold

        ' Low 4 bits of the source byte = input slot; pull-up and debounce have one bit per input 0-7.
        Dim slot As Integer = Mem(184 + Channel) And &HF
        ' For example, slot 3 gives InputBit 8 (binary 1000), while slots 8 to 15 give 0.
        If slot < 8 Then InputBit = CByte(1 << slot) Else InputBit = 0
        PullUpCheckBox.Enabled = InputBit <> 0
        DebounceCheckBox.Enabled = InputBit <> 0
        PullUpCheckBox.Checked = (_PullUp And InputBit) <> 0
        DebounceCheckBox.Checked = (_Debounce And InputBit) <> 0

        LoadNotepadFields()
        Loaded = True
        UpdateValueLabels()
    End Sub

    ''' <summary>
    ''' Adds a label and text box only for valid editable fields with a positive length, stacked 26
    ''' pixels apart from y = 4. Read-only, hidden or invalid fields get no control.
    ''' </summary>
    Private Sub LoadNotepadFields()
        Dim y As Integer = 4
        For j As Integer = 0 To NotepadClass.MAXDISPLAYFIELDS - 1
            Dim f As NotepadClass.Field = NP.DisplayChannelFields(Channel, j)
            If f.Valid AndAlso f.ValueFieldType = NotepadClass.FieldType.Editable AndAlso f.ValueFieldLength > 0 Then
                Dim lbl As New Label
                lbl.AutoSize = False
                lbl.Location = New Point(4, y + 3)
                lbl.Size = New Size(150, 16)
                lbl.Text = f.PromptField
                Dim tb As New TextBox
                tb.Location = New Point(158, y)
                ' The width is 8 pixels per character plus 10, capped at 190. For example, length
                ' 12 gives 106 and length 30 gives 190.
                tb.Size = New Size(Math.Min(190, 8 * f.ValueFieldLength + 10), 20)
                tb.MaxLength = f.ValueFieldLength
                ' The shown text is trimmed, and OK compares against the same trimmed value, so a
                ' field the user did not touch is not written back.
                tb.Text = Trim(NP.GetValueText(f))
                FieldsPanel.Controls.Add(lbl)
                FieldsPanel.Controls.Add(tb)
                FieldList.Add(f)
                FieldBoxes.Add(tb)
                y += 26
            End If
        Next
        FieldsGroupBox.Visible = FieldList.Count > 0
    End Sub

    Private Sub UpdateValueLabels()
        If Not Loaded Then Exit Sub
        Dim multiplier As Short = CShort(PeriodNUD.Value)
        If ConfigureMode Then
            ' In Configure mode the rate is chosen in the other dialog, so no rate text is shown
            ' for the multiplier here.
            PeriodValueLabel.Text = ""
        Else
            PeriodValueLabel.Text = FindSimpleRate(multiplier)
        End If

        If Not ThresholdNUD.Enabled Then
            ThresholdValueLabel.Text = ""
        ElseIf ThresholdNUD.Value = 0 Then
            ThresholdValueLabel.Text = "Disabled"
        Else
            ' One threshold step is the channel's resolution at its rate (as the Channels tab shows it).
            Dim value As Double = CDbl(ThresholdNUD.Value) * Math.Abs(Resolution(RateInSeconds(multiplier), Scaling(Channel)))
            With Scaling(Channel)
                ' Rate-type scalings use their rate format and rate unit; all others use the plain
                ' format and unit.
                If .IsRate Then
                    ThresholdValueLabel.Text = value.ToString(.RateFormat) & " " & .RateUnit
                Else
                    ThresholdValueLabel.Text = value.ToString(.Format) & " " & .Unit
                End If
            End With
        End If
    End Sub

    Private Sub NUD_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PeriodNUD.ValueChanged, ThresholdNUD.ValueChanged
        UpdateValueLabels()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim index2 As Integer = Channel * 2

        _Period = CByte(PeriodNUD.Value)
        _Threshold = CByte(ThresholdNUD.Value)
        If InputBit <> 0 Then
            ' Clears this input's bit, then sets it again if the box is checked, so other inputs'
            ' bits are kept. For example, _PullUp &H0F with InputBit 4 unchecked gives &H0B.
            _PullUp = CByte((_PullUp And Not InputBit) Or IIf(PullUpCheckBox.Checked, InputBit, 0))
            _Debounce = CByte((_Debounce And Not InputBit) Or IIf(DebounceCheckBox.Checked, InputBit, 0))
        End If

        Dim changed As Boolean = False
        For i As Integer = 0 To FieldList.Count - 1
            If FieldBoxes(i).Text <> Trim(NP.GetValueText(FieldList(i))) Then
                NP.SetValueText(FieldList(i), FieldBoxes(i).Text)
                changed = True
            End If
        Next
        If changed Then NP.Refresh(CShort(3 + index2))

        ' In Configure mode the threshold, pull-up and debounce go straight into that dialog's
        ' memory. The period is not written, since its NUD was disabled. Otherwise Mem is
        ' untouched and the caller reads the properties.
        If ConfigureMode Then
            Mem(384 + index2) = _Threshold
            Mem(194) = _PullUp
            Mem(195) = _Debounce
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel writes nothing to Mem or the notepad.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
