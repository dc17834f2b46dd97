Partial Public Class ControlOutputsForm
    Inherits System.Windows.Forms.Form

    ' Configuration bytes (indexes into ConfigMemory):
    '  80+2ch bits &H40/&H20/&H10: control output 1/2/3 powers the channel's sensor while it is read
    '  81+2ch bits 0/1, 2/3, 4/5: control output 1/2/3 switches on the channel's low/high alarm
    '  108, 107: sensor warm-up time of output 1, 2 (0.1 s); 105, 106: encoder 1, 2 warm-up (0.1 s)
    '  472 bits 0-1: divert alarms and clocked outputs (class Divert)
    Private Const MODE_DISABLED As Integer = 0
    ''' <summary>
    ''' Mode values equal the combo item indexes: items are added in this order, and MODE_ENCODER is
    ''' added only on output 2.
    ''' </summary>
    Private Const MODE_SAMPLE As Integer = 1
    Private Const MODE_ALARMS As Integer = 2
    Private Const MODE_ENCODER As Integer = 3
    ''' <summary>
    ''' Indexed by output number minus one, as are the warm-up address arrays.
    ''' </summary>
    Private ReadOnly SensorPowerBits() As Byte = {&H40, &H20, &H10}
    Private ReadOnly SampleWarmUpAddresses() As Integer = {108, 107}
    Private ReadOnly EncoderWarmUpAddresses() As Integer = {105, 106}

    Private ModeComboBoxes() As ComboBox
    Private SamplePanels() As Panel
    Private AlarmsPanels() As Panel
    Private WarningPictureBoxes() As PictureBox
    ''' <summary>
    ''' False until Load finishes, so change events raised while the controls are being filled don't
    ''' run UpdatePanels on half-set controls.
    ''' </summary>
    Private Loaded As Boolean

    Private Sub ControlOutputsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = My.Application.Info.ProductName & " - Control Outputs"
        ' When a caller has already set ConfigMemory, edits go into that array. Otherwise the copy
        ' made here is edited, and written from when OKButtonAsSave is set.
        If ConfigMemory Is Nothing Then
            ' Opened on its own: edit a copy of the logger memory.
            ReDim ConfigMemory(C4_Memory.Length - 1)
            Array.Copy(C4_Memory, ConfigMemory, C4_Memory.Length)
        End If
        If OKButtonAsSave Then OKButton.Text = "Save"

        ' Each array holds one control per channel, index 0 for channel 1. SensorPowerCheckBoxes
        ' and its siblings pick the array for an output.
        NameLabels = New Label() {Ch1_NameLabel, Ch2_NameLabel, Ch3_NameLabel, Ch4_NameLabel, Ch5_NameLabel, Ch6_NameLabel, Ch7_NameLabel, Ch8_NameLabel}
        Op1_SensorPowerCheckBoxes = New CheckBox() {Ch1_Op1_SensorPowerCheckBox, Ch2_Op1_SensorPowerCheckBox, Ch3_Op1_SensorPowerCheckBox, Ch4_Op1_SensorPowerCheckBox, Ch5_Op1_SensorPowerCheckBox, Ch6_Op1_SensorPowerCheckBox, Ch7_Op1_SensorPowerCheckBox, Ch8_Op1_SensorPowerCheckBox}
        Op2_SensorPowerCheckBoxes = New CheckBox() {Ch1_Op2_SensorPowerCheckBox, Ch2_Op2_SensorPowerCheckBox, Ch3_Op2_SensorPowerCheckBox, Ch4_Op2_SensorPowerCheckBox, Ch5_Op2_SensorPowerCheckBox, Ch6_Op2_SensorPowerCheckBox, Ch7_Op2_SensorPowerCheckBox, Ch8_Op2_SensorPowerCheckBox}
        Op3_SensorPowerCheckBoxes = New CheckBox() {Ch1_Op3_SensorPowerCheckBox, Ch2_Op3_SensorPowerCheckBox, Ch3_Op3_SensorPowerCheckBox, Ch4_Op3_SensorPowerCheckBox, Ch5_Op3_SensorPowerCheckBox, Ch6_Op3_SensorPowerCheckBox, Ch7_Op3_SensorPowerCheckBox, Ch8_Op3_SensorPowerCheckBox}
        Op1_LowAlarmCheckBoxes = New CheckBox() {Ch1_Op1_LowAlmCheckBox, Ch2_Op1_LowAlmCheckBox, Ch3_Op1_LowAlmCheckBox, Ch4_Op1_LowAlmCheckBox, Ch5_Op1_LowAlmCheckBox, Ch6_Op1_LowAlmCheckBox, Ch7_Op1_LowAlmCheckBox, Ch8_Op1_LowAlmCheckBox}
        Op2_LowAlarmCheckBoxes = New CheckBox() {Ch1_Op2_LowAlmCheckBox, Ch2_Op2_LowAlmCheckBox, Ch3_Op2_LowAlmCheckBox, Ch4_Op2_LowAlmCheckBox, Ch5_Op2_LowAlmCheckBox, Ch6_Op2_LowAlmCheckBox, Ch7_Op2_LowAlmCheckBox, Ch8_Op2_LowAlmCheckBox}
        Op3_LowAlarmCheckBoxes = New CheckBox() {Ch1_Op3_LowAlmCheckBox, Ch2_Op3_LowAlmCheckBox, Ch3_Op3_LowAlmCheckBox, Ch4_Op3_LowAlmCheckBox, Ch5_Op3_LowAlmCheckBox, Ch6_Op3_LowAlmCheckBox, Ch7_Op3_LowAlmCheckBox, Ch8_Op3_LowAlmCheckBox}
        Op1_HighAlarmCheckBoxes = New CheckBox() {Ch1_Op1_HighAlmCheckBox, Ch2_Op1_HighAlmCheckBox, Ch3_Op1_HighAlmCheckBox, Ch4_Op1_HighAlmCheckBox, Ch5_Op1_HighAlmCheckBox, Ch6_Op1_HighAlmCheckBox, Ch7_Op1_HighAlmCheckBox, Ch8_Op1_HighAlmCheckBox}
        Op2_HighAlarmCheckBoxes = New CheckBox() {Ch1_Op2_HighAlmCheckBox, Ch2_Op2_HighAlmCheckBox, Ch3_Op2_HighAlmCheckBox, Ch4_Op2_HighAlmCheckBox, Ch5_Op2_HighAlmCheckBox, Ch6_Op2_HighAlmCheckBox, Ch7_Op2_HighAlmCheckBox, Ch8_Op2_HighAlmCheckBox}
        Op3_HighAlarmCheckBoxes = New CheckBox() {Ch1_Op3_HighAlmCheckBox, Ch2_Op3_HighAlmCheckBox, Ch3_Op3_HighAlmCheckBox, Ch4_Op3_HighAlmCheckBox, Ch5_Op3_HighAlmCheckBox, Ch6_Op3_HighAlmCheckBox, Ch7_Op3_HighAlmCheckBox, Ch8_Op3_HighAlmCheckBox}
        ModeComboBoxes = New ComboBox() {Mode1ComboBox, Mode2ComboBox, Mode3ComboBox}
        SamplePanels = New Panel() {Sample1Panel, Sample2Panel, Sample3Panel}
        AlarmsPanels = New Panel() {Alarms1Panel, Alarms2Panel, Alarms3Panel}
        WarningPictureBoxes = New PictureBox() {Output1WarningPictureBox, Output2WarningPictureBox, Output3WarningPictureBox}

        ' The encoder interface is offered on output 2 when a shaft encoder is logged or the
        ' expansion carries encoders.
        EncoderInterfacePossible = Array.IndexOf(ChannelTypes, ChType.Shaft_Encoder) >= 0 Or _
            Expansion = C4S_EXP.DUALENC Or Expansion = C4S_EXP.GS4_DUALENC Or Expansion = C4S_EXP.CELLOIS_DUALENC

        ' Indexed by the MODE_ constants, so OutputModes(MODE_ALARMS) is "Alarms".
        OutputModes = New String() {"Disabled", "Sample (sensor power)", "Alarms", "Encoder interface"}

        For ch As Integer = 0 To 7
            ' A channel without a name counts as not logged: its boxes still show the stored bits
            ' but can't be changed.
            Dim logged As Boolean = ChannelNames(ch) <> ""
            NameLabels(ch).Text = ChannelNames(ch)
            Dim pw As Byte = ConfigMemory(80 + ch * 2)
            Dim al As Byte = ConfigMemory(81 + ch * 2)
            For op As Integer = 0 To 2
                With SensorPowerCheckBoxes(op)(ch)
                    ' Output op's sensor power bit comes from SensorPowerBits, so output 2 (op 1)
                    ' reads &H20 of byte 80 + 2ch.
                    .Checked = (pw And SensorPowerBits(op)) <> 0
                    .Enabled = logged
                End With
                With LowAlarmCheckBoxes(op)(ch)
                    ' Output op uses bit op*2 for low and op*2+1 for high. For output 3 (op 2)
                    ' that is 1 << 4 = &H10 and 2 << 4 = &H20.
                    .Checked = (al And (1 << (op * 2))) <> 0
                    .Enabled = logged
                End With
                With HighAlarmCheckBoxes(op)(ch)
                    .Checked = (al And (2 << (op * 2))) <> 0
                    .Enabled = logged
                End With
            Next
        Next

        ' Each raw byte is shown in seconds through SetWarmUp; OKButton_Click turns them back with
        ' GetWarmUp.
        SetWarmUp(SampleWarmUp1NUD, ConfigMemory(SampleWarmUpAddresses(0)))
        SetWarmUp(SampleWarmUp2NUD, ConfigMemory(SampleWarmUpAddresses(1)))
        SetWarmUp(EncoderWarmUp1NUD, ConfigMemory(EncoderWarmUpAddresses(0)))
        SetWarmUp(EncoderWarmUp2NUD, ConfigMemory(EncoderWarmUpAddresses(1)))

        For op As Integer = 0 To 2
            With ModeComboBoxes(op)
                .Items.Clear()
                ' Added in MODE_ order, so SelectedIndex and the MODE_ constants match for every
                ' output.
                .Items.AddRange(New String() {OutputModes(MODE_DISABLED), OutputModes(MODE_SAMPLE), OutputModes(MODE_ALARMS)})
                If op = 1 And EncoderInterfacePossible Then .Items.Add(OutputModes(MODE_ENCODER))
                ' The mode is what the channel settings use the output for.
                If AnyChecked(SensorPowerCheckBoxes(op)) Then
                    .SelectedIndex = MODE_SAMPLE
                ElseIf AnyChecked(LowAlarmCheckBoxes(op)) Or AnyChecked(HighAlarmCheckBoxes(op)) Then
                    .SelectedIndex = MODE_ALARMS
                ElseIf op = 1 And EncoderInterfacePossible AndAlso (EncoderWarmUp1NUD.Value > 0 Or EncoderWarmUp2NUD.Value > 0) Then
                    .SelectedIndex = MODE_ENCODER
                Else
                    .SelectedIndex = MODE_DISABLED
                End If
            End With
        Next

        Diverts = Divert.Names
        ' The divert setting is read from ConfigMemory. When the logger lacks the feature the
        ' combo is disabled, and OK leaves the stored setting alone.
        CurrentDivert = New Divert(ConfigMemory)
        DivertComboBox.Items.Clear()
        DivertComboBox.Items.AddRange(Diverts)
        DivertComboBox.SelectedIndex = CurrentDivert.Index
        DivertComboBox.Enabled = CurrentFeatures_C4.DivertAlarmsAndClockedOutputs

        Loaded = True
        ' One pass now that every control holds its stored value.
        UpdatePanels()
    End Sub

    ''' <summary>
    ''' Any op other than 0 or 1 gives output 3's boxes, as with the two functions below.
    ''' </summary>
    Private Function SensorPowerCheckBoxes(ByVal op As Integer) As CheckBox()
        Select Case op
            Case 0 : Return Op1_SensorPowerCheckBoxes
            Case 1 : Return Op2_SensorPowerCheckBoxes
            Case Else : Return Op3_SensorPowerCheckBoxes
        End Select
    End Function

    Private Function LowAlarmCheckBoxes(ByVal op As Integer) As CheckBox()
        Select Case op
            Case 0 : Return Op1_LowAlarmCheckBoxes
            Case 1 : Return Op2_LowAlarmCheckBoxes
            Case Else : Return Op3_LowAlarmCheckBoxes
        End Select
    End Function

    Private Function HighAlarmCheckBoxes(ByVal op As Integer) As CheckBox()
        Select Case op
            Case 0 : Return Op1_HighAlarmCheckBoxes
            Case 1 : Return Op2_HighAlarmCheckBoxes
            Case Else : Return Op3_HighAlarmCheckBoxes
        End Select
    End Function

    ''' <summary>
    ''' False for an empty array. Used both to infer modes on load and to raise the warnings.
    ''' </summary>
    Private Function AnyChecked(ByVal boxes() As CheckBox) As Boolean
        For Each cb As CheckBox In boxes
            If cb.Checked Then Return True
        Next
        Return False
    End Function

    ' Warm-up bytes hold tenths of a second (254 = 25.4 s).
    Private Sub SetWarmUp(ByVal nud As NumericUpDown, ByVal raw As Byte)
        ' Maximum is set before Value and the raw value is clamped, so raw 255 (25.5 s) is shown
        ' as 25.4 s rather than rejected.
        nud.DecimalPlaces = 1
        nud.Increment = 0.1D
        nud.Maximum = 25.4D
        nud.Value = Math.Min(CDec(raw) / 10D, nud.Maximum)
    End Sub

    Private Function GetWarmUp(ByVal nud As NumericUpDown) As Byte
        ' Inverse of SetWarmUp: 2.5 s becomes 25. At most 25.4 * 10 = 254, which fits a byte.
        Return CByte(Math.Round(nud.Value * 10D))
    End Function

    ' Shows each output's panel for its mode and sets its warning.
    Private Sub UpdatePanels()
        ' Skipped until Load has filled every control.
        If Not Loaded Then Exit Sub
        Dim messages(2) As String
        For op As Integer = 0 To 2
            ' SelectedIndex is -1 when nothing is selected, which hides both panels and raises no
            ' warning.
            Dim mode As Integer = ModeComboBoxes(op).SelectedIndex
            SamplePanels(op).Visible = (mode = MODE_SAMPLE)
            AlarmsPanels(op).Visible = (mode = MODE_ALARMS)
            messages(op) = ""
            Select Case mode
                Case MODE_SAMPLE
                    If Not AnyChecked(SensorPowerCheckBoxes(op)) Then
                        messages(op) = "No channel uses this output to power its sensor."
                    ElseIf (op = 0 AndAlso SampleWarmUp1NUD.Value = 0) OrElse (op = 1 AndAlso SampleWarmUp2NUD.Value = 0) Then
                        messages(op) = "The warm-up time is zero, so sensors are read as soon as they are powered."
                    End If
                    ' A diverted output is switched by alarms and clocked outputs as well.
                    If op < 2 AndAlso DivertComboBox.SelectedIndex >= 0 AndAlso (DivertComboBox.SelectedIndex And (1 << op)) <> 0 Then
                        messages(op) = "Alarms and clocked outputs are diverted to this output, which also powers sensors."
                    End If
                Case MODE_ALARMS
                    ' An output in Alarms mode warns only when neither its low nor its high alarm
                    ' is ticked for any channel.
                    If Not AnyChecked(LowAlarmCheckBoxes(op)) And Not AnyChecked(HighAlarmCheckBoxes(op)) Then
                        messages(op) = "No channel alarm switches this output."
                    End If
            End Select
        Next
        ' The encoder panel belongs to output 2 alone, the only output offered that mode.
        EncoderInterface2Panel.Visible = (ModeComboBoxes(1).SelectedIndex = MODE_ENCODER)
        ' Kept for the warning icons' Click handlers. Each icon is shown only when its message is
        ' not empty.
        Output1WarningMessage = messages(0)
        Output2WarningMessage = messages(1)
        Output3WarningMessage = messages(2)
        For op As Integer = 0 To 2
            WarningPictureBoxes(op).Visible = messages(op) <> ""
        Next
    End Sub

    Private Sub ModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Mode1ComboBox.SelectedIndexChanged, Mode2ComboBox.SelectedIndexChanged, Mode3ComboBox.SelectedIndexChanged
        UpdatePanels()
    End Sub

    ''' <summary>
    ''' The encoder warm-ups are not in this list because no warning depends on them.
    ''' </summary>
    Private Sub Settings_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles DivertComboBox.SelectedIndexChanged, SampleWarmUp1NUD.ValueChanged, SampleWarmUp2NUD.ValueChanged, _
            Ch1_Op1_SensorPowerCheckBox.CheckedChanged, Ch2_Op1_SensorPowerCheckBox.CheckedChanged, Ch3_Op1_SensorPowerCheckBox.CheckedChanged, Ch4_Op1_SensorPowerCheckBox.CheckedChanged, Ch5_Op1_SensorPowerCheckBox.CheckedChanged, Ch6_Op1_SensorPowerCheckBox.CheckedChanged, Ch7_Op1_SensorPowerCheckBox.CheckedChanged, Ch8_Op1_SensorPowerCheckBox.CheckedChanged, _
            Ch1_Op1_LowAlmCheckBox.CheckedChanged, Ch2_Op1_LowAlmCheckBox.CheckedChanged, Ch3_Op1_LowAlmCheckBox.CheckedChanged, Ch4_Op1_LowAlmCheckBox.CheckedChanged, Ch5_Op1_LowAlmCheckBox.CheckedChanged, Ch6_Op1_LowAlmCheckBox.CheckedChanged, Ch7_Op1_LowAlmCheckBox.CheckedChanged, Ch8_Op1_LowAlmCheckBox.CheckedChanged, _
            Ch1_Op1_HighAlmCheckBox.CheckedChanged, Ch2_Op1_HighAlmCheckBox.CheckedChanged, Ch3_Op1_HighAlmCheckBox.CheckedChanged, Ch4_Op1_HighAlmCheckBox.CheckedChanged, Ch5_Op1_HighAlmCheckBox.CheckedChanged, Ch6_Op1_HighAlmCheckBox.CheckedChanged, Ch7_Op1_HighAlmCheckBox.CheckedChanged, Ch8_Op1_HighAlmCheckBox.CheckedChanged, _
            Ch1_Op2_SensorPowerCheckBox.CheckedChanged, Ch2_Op2_SensorPowerCheckBox.CheckedChanged, Ch3_Op2_SensorPowerCheckBox.CheckedChanged, Ch4_Op2_SensorPowerCheckBox.CheckedChanged, Ch5_Op2_SensorPowerCheckBox.CheckedChanged, Ch6_Op2_SensorPowerCheckBox.CheckedChanged, Ch7_Op2_SensorPowerCheckBox.CheckedChanged, Ch8_Op2_SensorPowerCheckBox.CheckedChanged, _
            Ch1_Op2_LowAlmCheckBox.CheckedChanged, Ch2_Op2_LowAlmCheckBox.CheckedChanged, Ch3_Op2_LowAlmCheckBox.CheckedChanged, Ch4_Op2_LowAlmCheckBox.CheckedChanged, Ch5_Op2_LowAlmCheckBox.CheckedChanged, Ch6_Op2_LowAlmCheckBox.CheckedChanged, Ch7_Op2_LowAlmCheckBox.CheckedChanged, Ch8_Op2_LowAlmCheckBox.CheckedChanged, _
            Ch1_Op2_HighAlmCheckBox.CheckedChanged, Ch2_Op2_HighAlmCheckBox.CheckedChanged, Ch3_Op2_HighAlmCheckBox.CheckedChanged, Ch4_Op2_HighAlmCheckBox.CheckedChanged, Ch5_Op2_HighAlmCheckBox.CheckedChanged, Ch6_Op2_HighAlmCheckBox.CheckedChanged, Ch7_Op2_HighAlmCheckBox.CheckedChanged, Ch8_Op2_HighAlmCheckBox.CheckedChanged, _
            Ch1_Op3_SensorPowerCheckBox.CheckedChanged, Ch2_Op3_SensorPowerCheckBox.CheckedChanged, Ch3_Op3_SensorPowerCheckBox.CheckedChanged, Ch4_Op3_SensorPowerCheckBox.CheckedChanged, Ch5_Op3_SensorPowerCheckBox.CheckedChanged, Ch6_Op3_SensorPowerCheckBox.CheckedChanged, Ch7_Op3_SensorPowerCheckBox.CheckedChanged, Ch8_Op3_SensorPowerCheckBox.CheckedChanged, _
            Ch1_Op3_LowAlmCheckBox.CheckedChanged, Ch2_Op3_LowAlmCheckBox.CheckedChanged, Ch3_Op3_LowAlmCheckBox.CheckedChanged, Ch4_Op3_LowAlmCheckBox.CheckedChanged, Ch5_Op3_LowAlmCheckBox.CheckedChanged, Ch6_Op3_LowAlmCheckBox.CheckedChanged, Ch7_Op3_LowAlmCheckBox.CheckedChanged, Ch8_Op3_LowAlmCheckBox.CheckedChanged, _
            Ch1_Op3_HighAlmCheckBox.CheckedChanged, Ch2_Op3_HighAlmCheckBox.CheckedChanged, Ch3_Op3_HighAlmCheckBox.CheckedChanged, Ch4_Op3_HighAlmCheckBox.CheckedChanged, Ch5_Op3_HighAlmCheckBox.CheckedChanged, Ch6_Op3_HighAlmCheckBox.CheckedChanged, Ch7_Op3_HighAlmCheckBox.CheckedChanged, Ch8_Op3_HighAlmCheckBox.CheckedChanged
        UpdatePanels()
    End Sub

    Private Sub Output1WarningPictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Output1WarningPictureBox.Click
        ' Reached only while the icon is visible, that is when the message is not empty.
        MsgBox(Output1WarningMessage, vbExclamation)
    End Sub

    Private Sub Output2WarningPictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Output2WarningPictureBox.Click
        MsgBox(Output2WarningMessage, vbExclamation)
    End Sub

    Private Sub Output3WarningPictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Output3WarningPictureBox.Click
        MsgBox(Output3WarningMessage, vbExclamation)
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        For ch As Integer = 0 To 7
            ' Only the bits this form owns are rebuilt: clearing &H70 drops the three sensor power
            ' bits, and the rest of the byte is kept. For example, &H75 with only output 2 in
            ' Sample mode and ticked becomes &H05 Or &H20 = &H25.
            Dim pw As Byte = ConfigMemory(80 + ch * 2) And Not CByte(&H70)
            ' Clearing &H3F drops the six alarm bits, leaving bits 6 and 7 as stored.
            Dim al As Byte = ConfigMemory(81 + ch * 2) And Not CByte(&H3F)
            For op As Integer = 0 To 2
                Dim mode As Integer = ModeComboBoxes(op).SelectedIndex
                ' Settings of a mode not chosen for the output are dropped.
                If mode = MODE_SAMPLE AndAlso SensorPowerCheckBoxes(op)(ch).Checked Then pw = pw Or SensorPowerBits(op)
                If mode = MODE_ALARMS Then
                    If LowAlarmCheckBoxes(op)(ch).Checked Then al = al Or CByte(1 << (op * 2))
                    If HighAlarmCheckBoxes(op)(ch).Checked Then al = al Or CByte(2 << (op * 2))
                End If
            Next
            ConfigMemory(80 + ch * 2) = pw
            ConfigMemory(81 + ch * 2) = al
        Next
        ' Sample warm-ups are always stored. Encoder warm-ups are stored only when output 2 is in
        ' encoder mode, otherwise the stored values stay.
        ConfigMemory(SampleWarmUpAddresses(0)) = GetWarmUp(SampleWarmUp1NUD)
        ConfigMemory(SampleWarmUpAddresses(1)) = GetWarmUp(SampleWarmUp2NUD)
        If ModeComboBoxes(1).SelectedIndex = MODE_ENCODER Then
            ConfigMemory(EncoderWarmUpAddresses(0)) = GetWarmUp(EncoderWarmUp1NUD)
            ConfigMemory(EncoderWarmUpAddresses(1)) = GetWarmUp(EncoderWarmUp2NUD)
        End If
        ' Stored only when the logger has the feature and an entry is selected;
        ' CurrentDivert.Store writes its bits back into ConfigMemory.
        If DivertComboBox.Enabled AndAlso DivertComboBox.SelectedIndex >= 0 Then
            CurrentDivert.Index = DivertComboBox.SelectedIndex
            CurrentDivert.Store(ConfigMemory)
        End If
        If OKButtonAsSave Then
            ' Write the changed bytes straight to the logger.
            WriteMemoryDiffs(ConfigMemory, 80, Divert.ADDRESS)
        End If
        ' DialogResult is set before Close, so the caller sees OK.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CancelButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton1.Click
        ' ConfigMemory is changed only in OKButton_Click, so Cancel leaves it as it was.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
