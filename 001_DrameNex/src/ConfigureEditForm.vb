' Loads a logger's configuration into an eight-channel edit form and keeps each channel's source,
' name, type, range and rate controls consistent while the user edits them. Load reads feature
' flags, an expansion byte and C4_Memory, then fills per-channel control arrays whose Tag holds
' the channel index, so one shared handler per control kind serves all eight channels.
' EnableUIEditing is off during loading so those handlers ignore the programmatic changes. Each
' list is derived from the one before it: the selected source decides the type list, and the type
' text decides the range list, so they must be filled in that order. Type changes write marker
' bytes back into C4_Memory and recheck rates through CheckTypes and CheckRates.
Option Explicit On
Option Infer Off
Imports System.Device.Location

Partial Public Class ConfigureEditForm
    Inherits Form

    Private Sub ConfigureEditForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Handlers test this flag, so every selection and text assignment made below runs without
        ' triggering the per-channel update logic until it is set back to True near the end of
        ' Load.
        EnableUIEditing = False

        If CurrentFeatures_C4.FullHardwareOptions AndAlso ReadHWMAP() Then
            ' Close is queued with BeginInvoke so it runs after Load returns, instead of closing
            ' the form while it is still being loaded.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End If
        ' Without full hardware options Expansion is 0, so the expansion checks further down fall
        ' through to their default branches.
        Expansion = IIf(CurrentFeatures_C4.FullHardwareOptions, C4_Memory(20569), 0)

        If CurrentFeatures_C4.FullHardwareOptions Then
            ' On full hardware the high-resolution box only reports whether the fitted expansion
            ' is one of these three, and the user cannot change it.
            HighResCheckBox.Checked = (Expansion = C4S_EXP.UNIV8CH) Or (Expansion = C4S_EXP.GS4_HIRES) Or (Expansion = C4S_EXP.HART)
            HighResCheckBox.Enabled = False
            ShaftEncoderCapability = (Expansion = C4S_EXP.UNIV8CH) Or (Expansion = C4S_EXP.CELLOIS_UNIV8CH)
            ShaftEncoderOnly = False
            ' FlowNamingBase is 0 for the listed expansions and -1 for any other, including values
            ' not named here.
            Select Case Expansion

                Case C4S_EXP.NONE, C4S_EXP.DUALENC, C4S_EXP.TDCR3, C4S_EXP.REGULO, C4S_EXP.PUMPCON,
                    C4S_EXP.CELLOIS, C4S_EXP.CELLOIS_DUALENC, C4S_EXP.RS485_MODBUS, C4S_EXP.DR3, C4S_EXP.DR3_VAM, C4S_EXP.CP
                    FlowNamingBase = 0

                Case Else
                    FlowNamingBase = -1

            End Select

        Else
            ' These models let the user toggle high resolution. The box starts checked if any of
            ' the eight channels is already scaled as a hi-res voltage or summary type.
            If CurrentFeatures_C4.IsCello Or CurrentFeatures_C4.IsNewlog Then
                HighResCheckBox.Checked = False
                HighResCheckBox.Enabled = True
                For i As Integer = 0 To 7
                    With Scaling(i)
                        If (.ChannelType = ChType.Voltage_HiRes) Or (.ChannelType = ChType.Summary_HiRes) Then
                            HighResCheckBox.Checked = True
                            Exit For
                        End If
                    End With
                Next

                ShaftEncoderCapability = True
                ShaftEncoderOnly = True

                FlowNamingBase = -1

            Else
                HighResCheckBox.Checked = False
                HighResCheckBox.Enabled = False
                ShaftEncoderCapability = False

                ' Remaining models have no high-res option or shaft encoder, and only the flow
                ' naming base differs by model, with -1 for unrecognised ones.
                If CurrentFeatures_C4.IsRegulo Or CurrentFeatures_C4.IsModulo Then
                    FlowNamingBase = 2
                ElseIf CurrentFeatures_C4.IsMetrolog Then
                    FlowNamingBase = 1
                ElseIf CurrentFeatures_C4.IsUtilog Then
                    FlowNamingBase = 0
                Else
                    FlowNamingBase = -1
                End If
            End If
        End If

        TitleTextBox.MaxLength = 78
        ' Lines(1) is cut to the same 78 characters the box accepts. A "!" there is the end line of an
        ' empty notepad, not a title.
        TitleTextBox.Text = Strings.Left(If(C4_LoggerNotepad.Lines(1) = "!", "", C4_LoggerNotepad.Lines(1)), 78)

        ' The colour key and source column only make sense when sources can be reassigned.
        ' Otherwise they are hidden together with the reset button.
        If CurrentFeatures_C4.FullHardwareOptions Then
            KeyInputLabel.ForeColor = FORECOLOR_INPUT
            KeyInputLabel.BackColor = BACKCOLOR_INPUT
            KeyShadowLabel.ForeColor = FORECOLOR_SHADOW
            KeyShadowLabel.BackColor = BACKCOLOR_SHADOW
            KeyOtherLabel.ForeColor = FORECOLOR_OTHER
            KeyOtherLabel.BackColor = BACKCOLOR_OTHER
        Else
            SourceLabel.Visible = False
            KeyPanel.Visible = False
            ResetButton.Visible = False
        End If

        ' The arrays let the code reach channel i's controls by index 0 to 7, and the Tag of each
        ' control later stores that same index.
        EnableLoggingCheckBoxes = New CheckBox() {Ch1_EnableLoggingCheckBox, Ch2_EnableLoggingCheckBox, Ch3_EnableLoggingCheckBox, Ch4_EnableLoggingCheckBox, Ch5_EnableLoggingCheckBox, Ch6_EnableLoggingCheckBox, Ch7_EnableLoggingCheckBox, Ch8_EnableLoggingCheckBox}
        SourceComboBoxes = New ComboBox() {Ch1_SourceComboBox, Ch2_SourceComboBox, Ch3_SourceComboBox, Ch4_SourceComboBox, Ch5_SourceComboBox, Ch6_SourceComboBox, Ch7_SourceComboBox, Ch8_SourceComboBox}
        NameTextBoxes = New TextBox() {Ch1_NameTextBox, Ch2_NameTextBox, Ch3_NameTextBox, Ch4_NameTextBox, Ch5_NameTextBox, Ch6_NameTextBox, Ch7_NameTextBox, Ch8_NameTextBox}
        RangeComboBoxes = New ComboBox() {Ch1_RangeComboBox, Ch2_RangeComboBox, Ch3_RangeComboBox, Ch4_RangeComboBox, Ch5_RangeComboBox, Ch6_RangeComboBox, Ch7_RangeComboBox, Ch8_RangeComboBox}
        TypeComboBoxes = New ComboBox() {Ch1_TypeComboBox, Ch2_TypeComboBox, Ch3_TypeComboBox, Ch4_TypeComboBox, Ch5_TypeComboBox, Ch6_TypeComboBox, Ch7_TypeComboBox, Ch8_TypeComboBox}
        TypeWarningPictureBoxes = New PictureBox() {Ch1_TypeWarningPictureBox, Ch2_TypeWarningPictureBox, Ch3_TypeWarningPictureBox, Ch4_TypeWarningPictureBox, Ch5_TypeWarningPictureBox, Ch6_TypeWarningPictureBox, Ch7_TypeWarningPictureBox, Ch8_TypeWarningPictureBox}
        RateComboBoxes = New ComboBox() {Ch1_RateComboBox, Ch2_RateComboBox, Ch3_RateComboBox, Ch4_RateComboBox, Ch5_RateComboBox, Ch6_RateComboBox, Ch7_RateComboBox, Ch8_RateComboBox}
        RateWarningPictureBoxes = New PictureBox() {Ch1_RateWarningPictureBox, Ch2_RateWarningPictureBox, Ch3_RateWarningPictureBox, Ch4_RateWarningPictureBox, Ch5_RateWarningPictureBox, Ch6_RateWarningPictureBox, Ch7_RateWarningPictureBox, Ch8_RateWarningPictureBox}
        ChannelSettingsPictureboxes = New PictureBox() {Ch1_SettingsPictureBox, Ch2_SettingsPictureBox, Ch3_SettingsPictureBox, Ch4_SettingsPictureBox, Ch5_SettingsPictureBox, Ch6_SettingsPictureBox, Ch7_SettingsPictureBox, Ch8_SettingsPictureBox}

        For i As Integer = 0 To 7
            With EnableLoggingCheckBoxes(i)
                .Tag = i
                .Checked = Scaling(i).IsLogged
            End With

            With SourceComboBoxes(i)
                .Tag = i
                .Items.Clear()
                If CurrentFeatures_C4.FullHardwareOptions Then
                    ' Each candidate source is a pair of j (0 to 14) and k (0 to 3). Probing k
                    ' stops at an undefined name, at an unassigned input that belongs to another
                    ' channel, or when the name repeats the previous one.
                    For j As Integer = 0 To 14
                        Dim prev As String = ""
                        For k As Integer = 0 To 3
                            Dim whichIO As String = GetACCShadow(i, j, k)

                            If whichIO.Contains("Undefined") Or (whichIO.Contains("Unassigned") And j <> i) Or (whichIO = prev) Then Exit For
                            prev = whichIO

                            ' Packs k into bits 4-5 and j into bits 0-3. For example, j=3 and k=2
                            ' gives 35 (&H23), and the largest value, 3*16+14=62, still fits the
                            ' six-bit mask used below.
                            Dim iosetting As Byte = (k * 16) + j

                            Dim retval As Integer = .Items.Add(whichIO)
                            ' SourceArray(i, item index) maps each combo entry back to its packed
                            ' setting, which is what the draw and type-list code read.
                            SourceArray(i, retval) = iosetting

                            ' Only the low six bits of the stored byte are compared, so higher
                            ' bits do not stop the stored source being found and selected.
                            If (C4_Memory(184 + i) And &H3F) = iosetting Then .SelectedIndex = retval
                        Next

                    Next
                    ' If no entry matches the stored byte, the first entry is selected so the type
                    ' list can still read a valid SourceArray slot.
                    If .SelectedIndex = -1 Then .SelectedIndex = 0
                Else
                    ' Without source choice each channel is wired to its own input. A single
                    ' hidden blank entry maps to setting i, and writing 0 at 196+i sends
                    ' PopulateTypeComboBoxList down its Case 0 branch.
                    .Items.Add("")
                    .SelectedIndex = 0
                    .Visible = False
                    SourceArray(i, 0) = i
                    C4_Memory(184 + i) = i
                    C4_Memory(196 + i) = 0
                End If

            End With

            With NameTextBoxes(i)
                .Tag = i
                .Text = C4_GetMeasurand(i)
                .MaxLength = 14
            End With

            ' The type list is built from the source entry selected above, so it must come after
            ' the source combo is filled.
            PopulateTypeComboBoxList(i)

            ' CurrentTTI keeps the type as loaded so TypeComboBox_SelectedIndexChanged can detect
            ' transitions from the previous type.
            Dim CurrentTTI_ As TTI = ConvertChTypetoTTI(Scaling(i).ChannelType, i)
            CurrentTTI(i) = CurrentTTI_

            With TypeComboBoxes(i)
                .Tag = i
                .SelectedItem = TypeText(CInt(CurrentTTI_))
            End With

            TypeWarningPictureBoxes(i).Tag = i

            ' The range list is picked from the type combo's text, so the type has to be selected
            ' first.
            PopulateRangeComboBoxList(i)

            With RangeComboBoxes(i)
                .Tag = i
                .Text = Trim(C4_LoggerNotepad.GetValueText(C4_LoggerNotepad.ScalingFields(i, 1)))
            End With

            With RateComboBoxes(i).Items
                .Clear()
                For Each R As Integer In AvailableRates
                    Dim Rate As Double = R / 10.0
                    If (CurrentFeatures_C4.NoHoursTimebase And (Rate = 3600)) Or (CurrentFeatures_C4.NoSecsTimebase And (Rate < 60)) Then Continue For
                    ' RateToString also takes tenths, so Rate*10 turns the seconds value back into
                    ' R.
                    Dim S As String = RateToString(Rate * 10)
                    .Add(S)
                Next
            End With

            RateComboBoxes(i).Tag = i
            SetRateInCB(i, ChannelRateInSeconds(i))
            RateWarningPictureBoxes(i).Tag = i

            ' Called here only for its effect on the channel's controls; the returned flag is not
            ' needed during loading.
            CheckChannelEnabled(i)

            ChannelSettingsPictureboxes(i).Tag = i
        Next i

        EnableUIEditing = True

        ' These checks run after editing is enabled, once every channel has its type and rate.
        CheckTypes()
        TimeBase = RateInSeconds(1)
        ' A zero rate would become a zero TimeBase, so it is raised to 1 second. The shaft-encoder
        ' interval list later formats TimeBase*10.
        If TimeBase = 0 Then TimeBase = 1
        CheckRates(True)

        ' The changes button appears only when bit &H200 of OptionsList1 is set.
        ShowChangesButton.Visible = (Options.CurrentOptions.OptionsList1 And &H200&) > 0

        ' Keeps the first 3072 bytes of C4_Memory and the notepad as they were at load, before any
        ' edits in this form.
        Array.Copy(C4_Memory, 0, ConfigMemory, 0, 3072)

        C4_LoggerNotepad.CopyTo(Form1a.ConfigureEditObj.ConfigNotepad)

        ' Only Newlog and Cello models can have control outputs. Cello with full hardware needs
        ' one of the listed expansions, and Cello without full hardware always has them.
        HasControlOutputs = False
        If CurrentFeatures_C4.IsNewlog Then
            HasControlOutputs = True
        ElseIf CurrentFeatures_C4.IsCello Then
            If CurrentFeatures_C4.FullHardwareOptions Then
                Select Case Expansion
                    Case C4S_EXP.UNIV8CH, C4S_EXP.DUALENC, C4S_EXP.GS4, C4S_EXP.GS4_HIRES, C4S_EXP.GS4_DUALENC,
                         C4S_EXP.MSFM25, C4S_EXP.CELLOIS_UNIV8CH, C4S_EXP.CELLOIS_DUALENC, C4S_EXP.RS485_MODBUS, C4S_EXP.DR3_VAM, C4S_EXP.HART
                        HasControlOutputs = True
                    Case Else
                End Select
            Else
                HasControlOutputs = True
            End If
        End If


    End Sub


    ''' <summary>
    ''' The check runs on Shown so the warning appears over the visible form, with the channel and
    ''' general controls already disabled.
    ''' </summary>
    Private Sub UserConfigureForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        If Logging Then
            GeneralGroupBox.Enabled = False
            ChannelsPanel.Enabled = False
            SaveButton.Enabled = False
            MsgBox("Cannot change configuration while logging.", vbExclamation)
        End If

    End Sub

    ''' <summary>
    ''' The type list depends on the checkbox: unchecked adds the disabled entry first and the
    ''' disabled-only extras, checked adds the active types. Selecting index 0 then raises the type
    ''' handler, which updates CurrentTTI, ranges and rates.
    ''' </summary>
    Private Sub EnableCheckBox_CheckedChanged(sender As CheckBox, e As EventArgs) Handles Ch1_EnableLoggingCheckBox.CheckedChanged, Ch2_EnableLoggingCheckBox.CheckedChanged, Ch3_EnableLoggingCheckBox.CheckedChanged, Ch4_EnableLoggingCheckBox.CheckedChanged, Ch5_EnableLoggingCheckBox.CheckedChanged, Ch6_EnableLoggingCheckBox.CheckedChanged, Ch7_EnableLoggingCheckBox.CheckedChanged, Ch8_EnableLoggingCheckBox.CheckedChanged
        If sender.Enabled And EnableUIEditing Then
            Dim channel As Int16 = sender.Tag

            PopulateTypeComboBoxList(channel)
            TypeComboBoxes(channel).SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' A new source resets the name to its default, or to blank if CheckChannelEnabled returns
    ''' False. The range list is rebuilt from the type text still showing, and the type list is
    ''' rebuilt keeping the same type text if the new source still offers it, otherwise the first
    ''' entry.
    ''' </summary>
    Private Sub SourceComboBox_SelectedIndexChanged(sender As ComboBox, e As EventArgs) Handles Ch1_SourceComboBox.SelectedIndexChanged, Ch2_SourceComboBox.SelectedIndexChanged, Ch3_SourceComboBox.SelectedIndexChanged, Ch4_SourceComboBox.SelectedIndexChanged, Ch5_SourceComboBox.SelectedIndexChanged, Ch6_SourceComboBox.SelectedIndexChanged, Ch7_SourceComboBox.SelectedIndexChanged, Ch8_SourceComboBox.SelectedIndexChanged
        If sender.Enabled And EnableUIEditing Then
            Dim channel As Int16 = sender.Tag

            Dim Name As String

            If CheckChannelEnabled(channel) Then
                Name = GetDefaultName(channel)
            Else
                Name = ""
            End If

            NameTextBoxes(channel).Text = Name

            PopulateRangeComboBoxList(channel)

            Name = TypeComboBoxes(channel).Text

            PopulateTypeComboBoxList(channel)

            With TypeComboBoxes(channel)
                .SelectedItem = Name
                If .SelectedIndex = -1 Then .SelectedIndex = 0
            End With

        End If

    End Sub

    ''' <summary>
    ''' Owner-drawn items use colours that match the key labels: the input colours for the channel's
    ''' own input, the shadow colours for another channel's input, and the other colours for any
    ''' setting with bit 3 set.
    ''' </summary>
    Private Sub SourceComboBox_DrawItem(sender As ComboBox, e As System.Windows.Forms.DrawItemEventArgs) Handles Ch1_SourceComboBox.DrawItem, Ch2_SourceComboBox.DrawItem, Ch3_SourceComboBox.DrawItem, Ch4_SourceComboBox.DrawItem, Ch5_SourceComboBox.DrawItem, Ch6_SourceComboBox.DrawItem, Ch7_SourceComboBox.DrawItem, Ch8_SourceComboBox.DrawItem
        Dim color_back As Color, color_fore As Color
        If e.Index < 0 Then Exit Sub
        Dim channel As Int16 = sender.Tag

        Dim iosetting As Byte = SourceArray(channel, e.Index)

        ' For example, &H23 has bit 3 clear and low bits 3, so it draws as input on index 3 and as
        ' shadow on the other channels. &H1A has bit 3 set and always uses the other colours.
        If (iosetting And &H8) = 0 Then
            If (iosetting And &H7) = channel Then
                color_back = BACKCOLOR_INPUT
                color_fore = FORECOLOR_INPUT
            Else
                color_back = BACKCOLOR_SHADOW
                color_fore = FORECOLOR_SHADOW
            End If
        Else
            color_back = BACKCOLOR_OTHER : color_fore = FORECOLOR_OTHER
        End If


        ' A highlighted row in the open drop-down gets the system selection background. The closed
        ' edit area keeps the category colour even when selected.
        If (((e.State And DrawItemState.Selected) = DrawItemState.Selected) And ((e.State And DrawItemState.ComboBoxEdit) = 0)) Then
            e.DrawBackground()

        Else
            Using backBrush As New SolidBrush(color_back)
                e.Graphics.FillRectangle(backBrush, e.Bounds)
            End Using
        End If
        Using foreBrush As New SolidBrush(color_fore)
            e.Graphics.DrawString(sender.Items(e.Index).ToString(), e.Font, foreBrush, New Point(e.Bounds.X, e.Bounds.Y))
        End Using

    End Sub


    ''' <summary>
    ''' A leading "!" is removed. Assigning Text raises TextChanged again, so "!!A" becomes "!A" and
    ''' then "A".
    ''' </summary>
    Private Sub NameTextBox_TextChanged(sender As TextBox, e As EventArgs) Handles Ch1_NameTextBox.TextChanged, Ch2_NameTextBox.TextChanged, Ch3_NameTextBox.TextChanged, Ch4_NameTextBox.TextChanged, Ch5_NameTextBox.TextChanged, Ch6_NameTextBox.TextChanged, Ch7_NameTextBox.TextChanged, Ch8_NameTextBox.TextChanged
        If EnableUIEditing Then
            If sender.Text.StartsWith("!") Then sender.Text = Mid(sender.Text, 2)
        End If
    End Sub


    ''' <summary>
    ''' The combo text is matched against TypeText to recover the TTI value. The units offered then
    ''' depend on whether the type is a counter, a hi-res analogue, a state or a lo-res analogue.
    ''' </summary>
    Private Sub PopulateRangeComboBoxList(channel As Int16)

        With RangeComboBoxes(channel).Items
            .Clear()

            Dim typeint As TTI
            Dim typestr As String = TypeComboBoxes(channel).Text

            ' The loop leaves typeint at the first TTI whose TypeText equals the combo text.
            For typeint = TTI.Disabled To [Enum].GetNames(GetType(TTI)).Length - 1
                If TypeText(CInt(typeint)) = typestr Then Exit For
            Next

            Select Case typeint

                Case TTI.Index_Only, TTI.Count, TTI.Event_LoRes, TTI.Event_HiRes
                    .Add("1 cum")
                    .Add("0.1 cum")
                    .Add("0.01 cum")
                    .Add("0.001 cum")
                    .Add("1 m3")
                    .Add("0.1 m3")
                    .Add("0.01 m3")
                    .Add("0.001 m3")
                    .Add("1000 litres")
                    .Add("100 litres")
                    .Add("10 litres")
                    .Add("1 litres")
                    .Add("100 cuft")
                    .Add("10 cuft")
                    .Add("1 cuft")
                    .Add("1 pulses")
                    .Add("1 ops")

                Case TTI.Analog_HiRes_Spot, TTI.Analog_HiRes_Avrg, TTI.Analog_HiRes_Sum, TTI.Frequency, TTI.Transient
                    .Add("100.0 m")
                    .Add("150.0 PSI")
                    .Add("10.00 bar")
                    .Add("200.0 m")
                    .Add("300.0 PSI")
                    .Add("20.00 bar")

                Case TTI.State, TTI.State_Alarm
                    .Add("ON|OFF")

                Case TTI.Analog_LoRes_Spot, TTI.Analog_LoRes_Avrg, TTI.Analog_LoRes_Sum
                    .Add("100.0 m")
                    .Add("150.0 PSI")
                    .Add("10.00 bar")
                    .Add("200 m")
                    .Add("300 PSI")
                    .Add("20.0 bar")
                    .Add("2.50 V")

            End Select

        End With
    End Sub
    ''' <summary>
    ''' Leading "!" characters are stripped the same way as in the name boxes, one per TextChanged
    ''' pass.
    ''' </summary>
    Private Sub RangeComboBox_TextChanged(sender As ComboBox, e As EventArgs) Handles Ch1_RangeComboBox.TextChanged, Ch2_RangeComboBox.TextChanged, Ch3_RangeComboBox.TextChanged, Ch4_RangeComboBox.TextChanged, Ch5_RangeComboBox.TextChanged, Ch6_RangeComboBox.TextChanged, Ch7_RangeComboBox.TextChanged, Ch8_RangeComboBox.TextChanged
        If EnableUIEditing Then
            If sender.Text.StartsWith("!") Then sender.Text = Mid(sender.Text, 2)
        End If
    End Sub

    Private Sub PopulateTypeComboBoxList(channel As Int16)

        With TypeComboBoxes(channel).Items
            .Clear()

            If Not EnableLoggingCheckBoxes(channel).Checked Then .Add(TypeText(0)) ' Add D Disabled if channel is disabled!

            ' The packed setting of the selected source decides everything below. A low nibble
            ' under 8 means an input channel, and 8 or above means a console source.
            Dim sourceInt As Byte = SourceArray(channel, SourceComboBoxes(channel).SelectedIndex)

            If (sourceInt And &HF) < &H8 Then
                ' Non-console sources

                Dim Setting As Byte = C4_Memory(196 + (sourceInt And &H7))
                ' Averaging types are offered on every channel, or on channel 0 alone when only
                ' Averaging_Ch0 is set.
                Dim isAvrgEnabled As Boolean = CurrentFeatures_C4.Averaging_AllChans Or ((channel = 0) And (CurrentFeatures_C4.Averaging_Ch0))

                ' Setting is the C4_Memory byte at 196 plus the input number (low three bits of
                ' the source), and its value picks which types apply.
                Select Case Setting

                    Case 0
                        ' Enable enabled.
                        If EnableLoggingCheckBoxes(channel).Checked Then
                            .Add(TypeText(6))
                            .Add(TypeText(7))
                            .Add(TypeText(8))
                            .Add(TypeText(9))
                            If isAvrgEnabled Then .Add(TypeText(10))
                            .Add(TypeText(11))
                            If HighResCheckBox.Checked Then .Add(TypeText(12))
                            .Add(TypeText(15))
                            .Add(TypeText(16))

                            If ShaftEncoderCapability And (channel = 0) Then .Add(TypeText(17))
                        Else
                            .Add(TypeText(1))
                            .Add(TypeText(2))
                        End If

                    ' For these settings bits 4-5 of the source select the variant. Only &H00 and
                    ' &H10 add types, so &H20 and &H30 leave the list with at most the disabled
                    ' entries.
                    Case 1 To 3
                        ' Enable disabled (flow)
                        If EnableLoggingCheckBoxes(channel).Checked Then
                            Select Case sourceInt And &H30
                                Case &H0
                                    ' Volume Flow (Instantaneous)
                                    .Add(TypeText(9))
                                    If isAvrgEnabled Then .Add(TypeText(10))
                                    .Add(TypeText(11))
                                    ' On Regulo, channels 0 and 1 skip types 12 and 13. Type 18 is
                                    ' added only on channel 4 with setting 1.
                                    If CurrentFeatures_C4.IsRegulo And (channel <= 1) Then
                                    Else
                                        .Add(TypeText(12))
                                        If isAvrgEnabled Then .Add(TypeText(13))
                                    End If
                                    If (channel = 4) And (Setting = 1) Then .Add(TypeText(18))
                                Case &H10
                                    ' Volume Flow (High resolution)
                                    .Add(TypeText(9))
                                    If isAvrgEnabled Then .Add(TypeText(10))
                                    .Add(TypeText(11))
                                    If CurrentFeatures_C4.IsRegulo And (channel <= 1) Then
                                    Else
                                        .Add(TypeText(12))
                                        If isAvrgEnabled Then .Add(TypeText(13))
                                    End If
                            End Select

                        End If


                    Case 4, 5
                        ' Voltage
                        If EnableLoggingCheckBoxes(channel).Checked Then
                            .Add(TypeText(6))
                            .Add(TypeText(12))
                        End If

                    Case 6
                        If EnableLoggingCheckBoxes(channel).Checked Then
                            .Add(TypeText(9))
                            .Add(TypeText(12))
                            .Add(TypeText(6))
                        End If

                    Case 7
                        If EnableLoggingCheckBoxes(channel).Checked Then
                            .Add(TypeText(9))
                            .Add(TypeText(12))
                            .Add(TypeText(6))
                        End If

                End Select
            Else
                ' Console Source

                If EnableLoggingCheckBoxes(channel).Checked Then
                    ' Console sources are matched on the whole byte, so &H1B adds type 6 while
                    ' &H0C, not listed, adds nothing.
                    Select Case sourceInt
                        Case Is = &H8, &H18, &H19, &H1A, &H28, &H38
                            .Add(TypeText(9))

                        Case Is = &H9
                            .Add(TypeText(16))

                        Case Is = &HA
                            .Add(TypeText(11))

                        Case Is = &HB
                            .Add(TypeText(9))
                            .Add(TypeText(12))


                        Case &H1B, &H2B, &H3B
                            .Add(TypeText(6))

                    End Select
                End If
            End If

            ' Disabled channels also get types 5 and 4 at the end. Channel 4 first gets type 3
            ' when the expansion is DUALENC, CELLOIS_DUALENC or a value from 8 to 9.
            If Not EnableLoggingCheckBoxes(channel).Checked Then

                Select Case Expansion
                    Case C4S_EXP.DUALENC, 8 To 9, C4S_EXP.CELLOIS_DUALENC
                        If channel = 4 Then .Add(TypeText(3))

                End Select

                .Add(TypeText(5))
                .Add(TypeText(4))
            End If

        End With

    End Sub
    ''' <summary>
    ''' CurrentTTI is updated before CheckTypes runs, so the checks see the new type. A change on
    ''' channel 0 also rechecks whether channels 1 to 7 may be enabled.
    ''' </summary>
    Private Sub TypeComboBox_SelectedIndexChanged(sender As ComboBox, e As System.EventArgs) Handles Ch1_TypeComboBox.SelectedIndexChanged, Ch2_TypeComboBox.SelectedIndexChanged, Ch3_TypeComboBox.SelectedIndexChanged, Ch4_TypeComboBox.SelectedIndexChanged, Ch5_TypeComboBox.SelectedIndexChanged, Ch6_TypeComboBox.SelectedIndexChanged, Ch7_TypeComboBox.SelectedIndexChanged, Ch8_TypeComboBox.SelectedIndexChanged
        If sender.Enabled And EnableUIEditing Then
            Dim channel As Int16 = sender.Tag

            Dim oldType As TTI = CurrentTTI(channel)
            Dim newType As TTI = GetTypeFromCB(channel)

            CurrentTTI(channel) = newType

            CheckTypes()

            If channel = 0 Then
                For chn As Integer = 1 To 7
                    CheckChannelEnabled(chn)
                Next chn
            End If

            PopulateRangeComboBoxList(channel)

            ' GetRateFromCB returns tenths, or -1 when nothing is usable. -1 becomes 900 s and a
            ' value such as 600 becomes 60 s, which is then reapplied so the rate combo suits the
            ' new type.
            Dim Rate As Int32 = GetRateFromCB(RateComboBoxes(channel))
            If Rate = -1 Then Rate = 900 Else Rate \= 10
            SetRateInCB(channel, Rate)

            CheckRates(False)

            ' Entering a state type from any non-state type clears the channel's first config
            ' byte, and entering an event type sets it to 1. For channel 3 that byte is
            ' CONFIGMEMORYSTART+6. Changes between the two state types or between the two event
            ' types leave it alone.
            If (oldType <> TTI.State) And (oldType <> TTI.State_Alarm) And ((newType = TTI.State) Or (newType = TTI.State_Alarm)) Then
                C4_Memory(CONFIGMEMORYSTART + channel * 2) = 0
            End If

            If (oldType <> TTI.Event_LoRes) And (oldType <> TTI.Event_HiRes) And ((newType = TTI.Event_LoRes) Or (newType = TTI.Event_HiRes)) Then
                C4_Memory(CONFIGMEMORYSTART + channel * 2) = 1
            End If


        End If
    End Sub

    Private Sub Chx_TypeWarningPictureBox_Click(sender As Object, e As EventArgs) Handles Ch1_TypeWarningPictureBox.Click, Ch2_TypeWarningPictureBox.Click, Ch3_TypeWarningPictureBox.Click, Ch4_TypeWarningPictureBox.Click, Ch5_TypeWarningPictureBox.Click, Ch6_TypeWarningPictureBox.Click, Ch7_TypeWarningPictureBox.Click, Ch8_TypeWarningPictureBox.Click
        Dim channel As Int16 = sender.Tag
        MsgBox(TypeWarnings(channel), vbExclamation)
    End Sub

    ''' <summary>
    ''' baseRate is channel 0's rate in seconds. With shaft-encoder-only hardware an interval is
    ''' offered if it divides baseRate exactly and 254 intervals reach at least baseRate. For
    ''' example, with baseRate 900, 5 s passes (1270 &gt;= 900) but 3 s fails (762 &lt; 900).
    ''' </summary>
    Private Sub PopulateSESamplingIntervalComboBoxList()
        With ShaftEncoderSamplingIntervalComboBox
            .Items.Clear()

            Dim baseRate As Int32 = GetRateFromCB(RateComboBoxes(0)) \ 10

            If ShaftEncoderOnly Then
                For Each R As Integer In AvailableRates ' In 10ths of a second

                    Dim Rate As Double = R / 10.0
                    If (CurrentFeatures_C4.NoHoursTimebase And (Rate = 3600)) Or (CurrentFeatures_C4.NoSecsTimebase And (Rate < 60)) Then Continue For
                    If ((baseRate Mod Rate) = 0) And ((Rate * 254.0) >= (baseRate)) Then
                        Dim TimeText As String = RateToString(Rate * 10)
                        .Items.Add(TimeText)
                    End If
                Next
            Else
                ' Other hardware offers only a 1 s interval.
                .Items.Add(RateToString(10))
            End If
            ' The entry matching TimeBase is selected, or else the last one. If the list is empty,
            ' Count-1 gives -1 and nothing is selected.
            .SelectedItem = RateToString(TimeBase * 10)
            If .SelectedIndex = -1 Then .SelectedIndex = .Items.Count - 1
        End With
    End Sub

    ''' <summary>
    ''' Rate edits recheck all rates with False, whereas Load passes True on its single initial
    ''' check.
    ''' </summary>
    Private Sub RateComboBox_SelectedIndexChanged(sender As ComboBox, e As EventArgs) Handles Ch1_RateComboBox.SelectedIndexChanged, Ch2_RateComboBox.SelectedIndexChanged, Ch3_RateComboBox.SelectedIndexChanged, Ch4_RateComboBox.SelectedIndexChanged, Ch5_RateComboBox.SelectedIndexChanged, Ch6_RateComboBox.SelectedIndexChanged, Ch7_RateComboBox.SelectedIndexChanged, Ch8_RateComboBox.SelectedIndexChanged
        If sender.Enabled And EnableUIEditing Then
            CheckRates(False)
        End If
    End Sub

    ''' <summary>
    ''' The picture box Tag is the channel index, which selects that channel's message from
    ''' RateWarnings.
    ''' </summary>
    Private Sub Chx_RateWarningPictureBox_Click(sender As PictureBox, e As EventArgs) Handles Ch1_RateWarningPictureBox.Click, Ch2_RateWarningPictureBox.Click, Ch3_RateWarningPictureBox.Click, Ch4_RateWarningPictureBox.Click, Ch5_RateWarningPictureBox.Click, Ch6_RateWarningPictureBox.Click, Ch7_RateWarningPictureBox.Click, Ch8_RateWarningPictureBox.Click
        Dim channel As Int16 = sender.Tag
        MsgBox(RateWarnings(channel), vbExclamation)
    End Sub


End Class
