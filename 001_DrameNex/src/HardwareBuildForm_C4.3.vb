' Edits a C4 logger's hardware build settings: the expansion board, the regulo mode, the channel 1
' role, transducers, modem bands, options and calibration. Picking a board or regulo mode asks the
' protocol helper for default direction, level and compensation bytes, shows them as binary text
' and flags any box whose text later differs from its default. The eight-slot channel mapping is
' shared by the board, channel 1 and transducer handlers, and each change raises a flag saying
' mapping and shadow need updating. Voltage-reference and expansion calibration changes go to the
' logger at once through the comms queue while a live-update box is ticked.
Partial Friend Class HardwareBuildForm_C4
    Inherits System.Windows.Forms.Form

#Region " Variables "

    ''' <summary>
    ''' Last reference state written into bit &amp;H20 of memory byte 275; VrefOnOff compares
    ''' against it so that unchanged states cause no write.
    ''' </summary>
    Friend VrefOn As Boolean

    ''' <summary>
    ''' Raised whenever a board, regulo mode or channel 1 change may have altered the channel
    ''' mapping; nothing in these handlers clears it.
    ''' </summary>
    Private UpdateChannelMappingAndShadow As Boolean
    ''' <summary>
    ''' The CanEdit flags further restrict individual controls in UpdateOptions, beyond the Options
    ''' checkbox.
    ''' </summary>
    Private CanEditGSMModem As Boolean
    Private CanEditModemConnectivity As Boolean
    Private CanEditModemIMEI As Boolean
    Private CanEditMagneticSensor As Boolean
    Private CanEditDisplay As Boolean
    Private CanEditTransducer1Cal As Boolean
    Private CanEditTransducer2Cal As Boolean
    ''' <summary>
    ''' Passed to ExpansionOption with the board and regulo mode.
    ''' </summary>
    Private HWCFG_Length As UShort
    ''' <summary>
    ''' Eight mapping slots, indexes 0 to 7; slot 0 is channel 1, and the transducer scan checks
    ''' every slot for TDCR1 and TDCR2.
    ''' </summary>
    Private HWMAP_Mapping(7) As Byte
    Private HWMAP_Shadow(7) As Byte
    Private HWMAP_Pullup As Byte
    Private HWMAP_Debounce As Byte

#End Region

#Region " Methods "

    ''' <summary>
    ''' Stores the default as binary text sized by the box's MaxLength in tb.Tag, then shows the
    ''' warning icon only when the typed bits parse to a different byte. The icon's Tag points back
    ''' to the box, which the click handler relies on.
    ''' </summary>
    Private Sub UpdateWarning(ByRef wpb As PictureBox, ByRef tb As TextBox, ByVal value As Byte)
        tb.Tag = ConvertByteToBinaryString(value, tb.MaxLength)
        wpb.Visible = (ConvertBinaryStringToByte(tb.Text) <> value)
        wpb.Tag = tb
    End Sub

    ''' <summary>
    ''' Works only on icons that UpdateWarning has already linked to a text box; an icon with an
    ''' empty Tag has no box to reset.
    ''' </summary>
    Private Sub WarningPictureBox_Click(ByVal sender As PictureBox, ByVal e As System.EventArgs) Handles CompensateVoltageEnableWarningPictureBox.Click, _
         ExpansionSignalsLevelWarningPictureBox.Click, _
         ExpansionSignalsDirWarningPictureBox.Click, _
             AnalogInputLevelWarningPictureBox.Click, _
         AnalogInputDirWarningPictureBox.Click, _
         DigitalInputLevelWarningPictureBox.Click, _
         DigitalInputDirWarningPictureBox.Click
        Dim tb As TextBox = CType(sender.Tag, TextBox)
        ' The default shown and restored is the binary text that UpdateWarning stored in the box's
        ' Tag.
        If MsgBox("Current value is not the default " + tb.Tag + vbCrLf + vbCrLf + _
                  "Reset to default?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            tb.Text = CType(tb.Tag, String)
        End If
    End Sub

    Private Sub ExpansionBoardComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpansionBoardComboBox.SelectedIndexChanged
        ' Acts only while the combo is enabled, so setting its index while it is disabled changes
        ' none of the dependent settings.
        If ExpansionBoardComboBox.Enabled Then
            ShowExpansionGroupBox()
            Dim HWMAP_DIR As Byte
            Dim HWMAP_LEVEL As Byte
            Dim HWMAP_ANALOG_DIR As Byte
            Dim HWMAP_ANALOG_LEVEL As Byte
            Dim COMPENSATE_VOLTAGE_ENABLE As Byte
            Dim HWMAP_EXTEXP_DIR As Byte
            Dim HWMAP_EXTEXP_LEVEL As Byte

            ' The helper is given the board, the regulo mode and the locals; the values it leaves
            ' in them become the defaults shown below and compared against by UpdateWarnings.
            Logger_C4_Protocol.ExpansionOption(ExpansionBoardComboBox.SelectedIndex, _
                                               ReguloModeComboBox.SelectedIndex, _
                                               HWCFG_Length, _
                                               HWMAP_DIR, _
                                               HWMAP_LEVEL, _
                                               HWMAP_ANALOG_DIR, _
                                               HWMAP_ANALOG_LEVEL, _
                                               COMPENSATE_VOLTAGE_ENABLE, _
                                               HWMAP_EXTEXP_DIR, _
                                               HWMAP_EXTEXP_LEVEL, _
                                               HWMAP_Mapping, _
                                               HWMAP_Shadow, _
                                               HWMAP_Pullup, _
                                               HWMAP_Debounce)
            DigitalInputDirTextBox.Text = ConvertByteToBinaryString(HWMAP_DIR)
            DigitalInputLevelTextBox.Text = ConvertByteToBinaryString(HWMAP_LEVEL)
            AnalogInputDirTextBox.Text = ConvertByteToBinaryString(HWMAP_ANALOG_DIR)
            AnalogInputLevelTextBox.Text = ConvertByteToBinaryString(HWMAP_ANALOG_LEVEL)
            CompensateVoltageEnableTextBox.Text = ConvertByteToBinaryString(COMPENSATE_VOLTAGE_ENABLE)

            ' The expansion signal boxes are formatted to 5 bits, while the other boxes use the
            ' default width.
            ExpansionSignalsDirTextBox.Text = ConvertByteToBinaryString(HWMAP_EXTEXP_DIR, 5)
            ExpansionSignalsLevelTextBox.Text = ConvertByteToBinaryString(HWMAP_EXTEXP_LEVEL, 5)
            UpdateWarnings()

            UpdateChannelMappingAndShadow = True

            ' Channel 1 choices depend on the board, so the list is rebuilt before the selection
            ' is reapplied from mapping slot 0.
            Logger_C4_Protocol.BuildChannel1ComboBox(Channel1ComboBox, CType(ExpansionBoardComboBox.SelectedIndex, Logger_C4_Protocol.C4S_EXP))
            UpdateChannel1CBSelectedIndex()

            TransducerPanel.Enabled = True
            Dim Tran1Used As Boolean = False
            Dim Tran2Used As Boolean = False
            ' A transducer combo left at index 0 is moved to 1 when any slot maps to it, and reset
            ' to 0 when no slot does. For example, TDCR1 in slot 3 with the combo at 0 gives 1; no
            ' TDCR2 anywhere gives 0 for transducer 2.
            For f As Integer = 0 To 7
                Select Case HWMAP_Mapping(f)
                Case Logger_C4_Protocol.MapHW.TDCR1
                    Tran1Used = True
                    If Transducer1ComboBox.SelectedIndex = 0 Then Transducer1ComboBox.SelectedIndex = 1
                Case Logger_C4_Protocol.MapHW.TDCR2
                    Tran2Used = True
                    If Transducer2ComboBox.SelectedIndex = 0 Then Transducer2ComboBox.SelectedIndex = 1
                End Select
            Next
            If Not Tran1Used Then Transducer1ComboBox.SelectedIndex = 0
            If Not Tran2Used Then Transducer2ComboBox.SelectedIndex = 0


            Select Case ExpansionBoardComboBox.SelectedIndex
            ' The range CR4 To SDI12 depends on the enum's numeric order, so reordering the board
            ' enum changes which boards lock the transducer panel.
            Case Logger_C4_Protocol.C4S_EXP.CR4 To Logger_C4_Protocol.C4S_EXP.SDI12, Logger_C4_Protocol.C4S_EXP.GS4_TRANS, Logger_C4_Protocol.C4S_EXP.GS8
                TransducerPanel.Enabled = False
            Case Else
                TransducerPanel.Enabled = True
            End Select

            ' Regulo option rules follow the board: REGULO clears every option except item 5,
            ' TDCR3 clears only item 5, and any other board returns the regulo mode to 0 and
            ' clears all seven. The ItemCheck handler and AddAll keep the same rules.
            If ExpansionBoardComboBox.SelectedIndex = Logger_C4_Protocol.C4S_EXP.REGULO Then
                For f As Integer = 0 To 6
                    If f <> 5 Then
                        ReguloOptionsCheckedComboBox.SetItemChecked(f, False)
                    End If
                Next
            ElseIf ExpansionBoardComboBox.SelectedIndex = Logger_C4_Protocol.C4S_EXP.TDCR3 Then
                ReguloOptionsCheckedComboBox.SetItemChecked(5, False)
            Else
                ' Changing the mode here fires its own handler, which recomputes the defaults for
                ' mode 0 if that combo is enabled.
                ReguloModeComboBox.SelectedIndex = 0
                For f As Integer = 0 To 6
                    ReguloOptionsCheckedComboBox.SetItemChecked(f, False)
                Next
            End If
            UpdateReguloOptionsCheckedComboBox()


        End If
    End Sub

    ''' <summary>
    ''' Sets the channel 1 selection from slot 0: GPI picks the board's analogue configuration,
    ''' TDCR1 picks Digital and NONE picks Unused. Any other mapping value leaves the selection as
    ''' it was.
    ''' </summary>
    Private Sub UpdateChannel1CBSelectedIndex()
        Select Case HWMAP_Mapping(0)
        Case Logger_C4_Protocol.MapHW.GPI
            SelectChannel1CBItem(Logger_C4_Protocol.GetChannel1AnalogCfg(ExpansionBoardComboBox.SelectedIndex))
        Case Logger_C4_Protocol.MapHW.TDCR1
            SelectChannel1CBItem(Logger_C4_Protocol.ChanCfg.Digital)
        Case Logger_C4_Protocol.MapHW.NONE
            SelectChannel1CBItem(Logger_C4_Protocol.ChanCfg.Unused)
        End Select
    End Sub

    Private Sub Channel1ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Channel1ComboBox.SelectedIndexChanged
        ' Turns the chosen channel 1 configuration back into a slot 0 mapping. An unrecognised
        ' selection gives -1 from GetChannel1CBSelectedItem, which keeps the current mapping.
        If Channel1ComboBox.Enabled Then
            Dim NewHWMAP_Mapping As Logger_C4_Protocol.MapHW = CType(HWMAP_Mapping(0), Logger_C4_Protocol.MapHW)
            Select Case GetChannel1CBSelectedItem()
            Case Logger_C4_Protocol.ChanCfg.Unused
                NewHWMAP_Mapping = Logger_C4_Protocol.MapHW.NONE
            Case Logger_C4_Protocol.ChanCfg.GPI, Logger_C4_Protocol.ChanCfg.Analogue_Pressure, Logger_C4_Protocol.ChanCfg.GPI_Analogue_Pressure, Logger_C4_Protocol.ChanCfg.CP
                NewHWMAP_Mapping = Logger_C4_Protocol.MapHW.GPI
            Case Logger_C4_Protocol.ChanCfg.Digital
                NewHWMAP_Mapping = Logger_C4_Protocol.MapHW.TDCR1
            End Select

            ' Transducer 1 is adjusted only when the mapping actually changes. Moving to Digital
            ' picks index 2 on GS4_HIRES or HART and 1 otherwise, but only if the combo was at 0.
            ' Moving to GPI or NONE returns it to 0.
            If CByte(NewHWMAP_Mapping) <> HWMAP_Mapping(0) Then
                HWMAP_Mapping(0) = CByte(NewHWMAP_Mapping)
                UpdateChannelMappingAndShadow = True
                If NewHWMAP_Mapping = Logger_C4_Protocol.MapHW.TDCR1 And Transducer1ComboBox.SelectedIndex = 0 Then
                    Select Case ExpansionBoardComboBox.SelectedIndex
                    Case Logger_C4_Protocol.C4S_EXP.GS4_HIRES, Logger_C4_Protocol.C4S_EXP.HART
                        Transducer1ComboBox.SelectedIndex = 2
                    Case Else
                        Transducer1ComboBox.SelectedIndex = 1
                    End Select
                ElseIf (NewHWMAP_Mapping = Logger_C4_Protocol.MapHW.GPI Or NewHWMAP_Mapping = Logger_C4_Protocol.MapHW.NONE) And _
                    Transducer1ComboBox.SelectedIndex > 0 Then
                    Transducer1ComboBox.SelectedIndex = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selects the item whose text matches the configuration, and returns True when the selection
    ''' did not take, for example when that text is not in the list for the current board.
    ''' </summary>
    Private Function SelectChannel1CBItem(ByVal cc As Logger_C4_Protocol.ChanCfg) As Boolean
        Channel1ComboBox.SelectedItem = Logger_C4_Protocol.ChanCfgText(cc)
        Return Channel1ComboBox.SelectedItem <> Logger_C4_Protocol.ChanCfgText(cc)
    End Function

    Private Function GetChannel1CBSelectedItem() As Logger_C4_Protocol.ChanCfg
        ' Walks the enum from Unused up to the last index of ChanCfgText, so the enum values must
        ' line up with that text array.
        For f = Logger_C4_Protocol.ChanCfg.Unused To CType(Logger_C4_Protocol.ChanCfgText.Length - 1, Logger_C4_Protocol.ChanCfg)
            If Channel1ComboBox.SelectedItem = Logger_C4_Protocol.ChanCfgText(f) Then
                Return f
            End If
        Next
        Return CType(-1, Logger_C4_Protocol.ChanCfg)
    End Function

    Private Sub ReguloModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReguloModeComboBox.SelectedIndexChanged
        ' Performs the same default refresh as a board change, without touching the group boxes,
        ' channel list, transducers or regulo options.
        If ReguloModeComboBox.Enabled Then
            Dim HWMAP_DIR As Byte
            Dim HWMAP_LEVEL As Byte
            Dim HWMAP_ANALOG_DIR As Byte
            Dim HWMAP_ANALOG_LEVEL As Byte
            Dim COMPENSATE_VOLTAGE_ENABLE As Byte
            Dim HWMAP_EXTEXP_DIR As Byte
            Dim HWMAP_EXTEXP_LEVEL As Byte

            Logger_C4_Protocol.ExpansionOption(ExpansionBoardComboBox.SelectedIndex, _
                                               ReguloModeComboBox.SelectedIndex, _
                                               HWCFG_Length, _
                                               HWMAP_DIR, _
                                               HWMAP_LEVEL, _
                                               HWMAP_ANALOG_DIR, _
                                               HWMAP_ANALOG_LEVEL, _
                                               COMPENSATE_VOLTAGE_ENABLE, _
                                               HWMAP_EXTEXP_DIR, _
                                               HWMAP_EXTEXP_LEVEL, _
                                               HWMAP_Mapping, _
                                               HWMAP_Shadow, _
                                               HWMAP_Pullup, _
                                               HWMAP_Debounce)
            DigitalInputDirTextBox.Text = ConvertByteToBinaryString(HWMAP_DIR)
            DigitalInputLevelTextBox.Text = ConvertByteToBinaryString(HWMAP_LEVEL)
            AnalogInputDirTextBox.Text = ConvertByteToBinaryString(HWMAP_ANALOG_DIR)
            AnalogInputLevelTextBox.Text = ConvertByteToBinaryString(HWMAP_ANALOG_LEVEL)
            CompensateVoltageEnableTextBox.Text = ConvertByteToBinaryString(COMPENSATE_VOLTAGE_ENABLE)

            ExpansionSignalsDirTextBox.Text = ConvertByteToBinaryString(HWMAP_EXTEXP_DIR, 5)
            ExpansionSignalsLevelTextBox.Text = ConvertByteToBinaryString(HWMAP_EXTEXP_LEVEL, 5)
            UpdateWarnings()

            UpdateChannelMappingAndShadow = True
        End If
    End Sub

    ''' <summary>
    ''' All three optional group boxes are hidden first, so at most one is shown afterwards. TDCR3,
    ''' REGULO and PUMPCON share ReguloGroupBox with different titles, option panels, transducer 3
    ''' placement and heights. For example, TDCR3 puts transducer 3 at y 15 in a 96-high box, while
    ''' REGULO places it at y 93 below the options in a 174-high box.
    ''' </summary>
    Private Sub ShowExpansionGroupBox()
        HiResVoltageGroupBox.Visible = False
        ReguloGroupBox.Visible = False
        MSFMGroupBox.Visible = False
        Select Case CType(ExpansionBoardComboBox.SelectedIndex, Logger_C4_Protocol.C4S_EXP)
        Case Logger_C4_Protocol.C4S_EXP.UNIV8CH
            HiResVoltageGroupBox.Visible = True
        Case Logger_C4_Protocol.C4S_EXP.GS4_HIRES
            HiResVoltageGroupBox.Visible = True
        Case Logger_C4_Protocol.C4S_EXP.TDCR3
            ReguloGroupBox.Text = FindHWDescription(3, Logger_C4_Protocol.HWCFG_Expansion)
            ReguloOptionsPanel.Visible = False
            Transducer3Panel.Location = New Point(Transducer3Panel.Location.X, 15)
            Transducer3Panel.Visible = True
            ReguloGroupBox.Size = New Size(ReguloGroupBox.Size.Width, 96)
            ReguloGroupBox.Visible = True
        Case Logger_C4_Protocol.C4S_EXP.REGULO
            ReguloGroupBox.Text = FindHWDescription(4, Logger_C4_Protocol.HWCFG_Expansion)
            ReguloOptionsPanel.Visible = True
            Transducer3Panel.Location = New Point(Transducer3Panel.Location.X, 93)
            Transducer3Panel.Visible = True
            ReguloGroupBox.Size = New Size(ReguloGroupBox.Size.Width, 174)
            ReguloGroupBox.Visible = True
        Case Logger_C4_Protocol.C4S_EXP.PUMPCON
            ReguloGroupBox.Text = FindHWDescription(5, Logger_C4_Protocol.HWCFG_Expansion)
            ReguloOptionsPanel.Visible = True
            Transducer3Panel.Visible = False
            ReguloGroupBox.Size = New Size(ReguloGroupBox.Size.Width, 93)
            ReguloGroupBox.Visible = True
        Case Logger_C4_Protocol.C4S_EXP.MSFM25
            MSFMGroupBox.Visible = True
        ' These boards need no extra group box, so all three stay hidden.
        Case Logger_C4_Protocol.C4S_EXP.DUALENC, Logger_C4_Protocol.C4S_EXP.GS4, Logger_C4_Protocol.C4S_EXP.GS4_DUALENC
        Case Logger_C4_Protocol.C4S_EXP.HART
            HiResVoltageGroupBox.Visible = True
        End Select
    End Sub


    ''' <summary>
    ''' An 11-character serial starting with "20" loses those two characters. For example,
    ''' "20123456789" becomes "123456789", and the new 9-character text does not trigger the rule
    ''' again.
    ''' </summary>
    Private Sub SerialNoTextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SerialNoTextBox.TextChanged
        If SerialNoTextBox.Text.Length = 11 And SerialNoTextBox.Text.StartsWith("20") Then
            SerialNoTextBox.Text = Mid(SerialNoTextBox.Text, 3)
        End If
    End Sub

    Private Sub SerialNoTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles SerialNoTextBox.KeyPress
        ' Enter moves focus to the next control instead of reaching the box. Other keys pass only
        ' when they are control characters below a space, such as Backspace, or digits.
        If e.KeyChar = vbCr Then
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
            e.Handled = True
        Else
            e.Handled = Not (e.KeyChar < " " Or (e.KeyChar >= "0" And e.KeyChar <= "9"))
        End If
    End Sub

    Private Sub Integer_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles MCRBypassTextBox.KeyPress, ModemIMEITextBox.KeyPress
        e.Handled = Not (e.KeyChar < " " Or (e.KeyChar >= "0" And e.KeyChar <= "9"))
    End Sub

    Private Sub Binary_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles AnalogInputDirTextBox.KeyPress, AnalogInputLevelTextBox.KeyPress, ExpansionSignalsDirTextBox.KeyPress, ExpansionSignalsLevelTextBox.KeyPress, DigitalInputDirTextBox.KeyPress, DigitalInputLevelTextBox.KeyPress
        ' Allows only 0, 1 and control characters, so the bit-pattern boxes cannot be given other
        ' digits by typing.
        e.Handled = Not (e.KeyChar < " " Or (e.KeyChar >= "0" And e.KeyChar <= "1"))
    End Sub

    Private Sub OptionsCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsCheckBox.CheckedChanged
        UpdateOptions()
    End Sub

    ''' <summary>
    ''' A ticked Options box locks every control listed. When it is unticked, the modem, magnetic
    ''' sensor, display and transducer 1 and 2 calibration controls also need their CanEdit flags.
    ''' </summary>
    Private Sub UpdateOptions()
        Dim state As Boolean = Not OptionsCheckBox.Checked
        VoltageCalNUD.Enabled = state
        VrefLiveUpdateCheckBox.Enabled = state
        CurrentCalNUD.Enabled = state
        ClockCalNUD.Enabled = state
        WiFiComboBox.Enabled = state
        GSMModemComboBox.Enabled = state And CanEditGSMModem
        ModemConnectivityCheckedComboBox.Enabled = state And CanEditModemConnectivity
        ModemIMEITextBox.Enabled = state And CanEditModemIMEI
        AccelerometerComboBox.Enabled = state
        NFCComboBox.Enabled = state
        MagneticSensorComboBox.Enabled = state And CanEditMagneticSensor
        SwitchingConverterComboBox.Enabled = state
        ' CPLD power can be edited only while bit value 32 of memory byte 20504 is clear.
        CPLDPowerCheckBox.Enabled = state And (Logger_C4_Protocol.C4_Memory(20504) And 32) = 0
        InternalTempComboBox.Enabled = state
        DisplayComboBox.Enabled = state And CanEditDisplay
        Transducer1CalNUD.Enabled = state And CanEditTransducer1Cal
        Transducer2CalNUD.Enabled = state And CanEditTransducer2Cal
        Transducer3CalNUD.Enabled = state
        DigitalInputDirTextBox.Enabled = state
        DigitalInputLevelTextBox.Enabled = state
        AnalogInputDirTextBox.Enabled = state
        AnalogInputLevelTextBox.Enabled = state
        CompensateVoltageEnableTextBox.Enabled = state
        ExpansionSignalsDirTextBox.Enabled = state
        ExpansionSignalsLevelTextBox.Enabled = state

    End Sub

    Private Sub ModemConnectivityCheckedComboBox_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles ModemConnectivityCheckedComboBox.ItemCheck
        With ModemConnectivityCheckedComboBox
            ' Items 3 to 8 are allowed only while item 2 is set, so clearing item 2 clears them.
            If Not .Item(2) Then
                For f As Integer = 3 To 8
                    .SetItemChecked(f, False)
                Next
            End If
        End With
        UpdateModemConnectivityCheckedComboBox()
    End Sub

    ''' <summary>
    ''' Builds a summary: items 0 or 1 give 2G, item 2 gives 3G, and items 9, 10 and 11 add Cat1, M
    ''' and NB inside 4G(...). For example, items 1, 2, 9 and 11 give "2G + 3G + 4G(Cat1+NB)". Mid
    ''' drops the leading " + " and "+"; items 3 to 8 are not shown.
    ''' </summary>
    Private Sub UpdateModemConnectivityCheckedComboBox()
        With ModemConnectivityCheckedComboBox
            Dim s As String = ""
            Dim t As String = ""
            If .Item(0) Or .Item(1) Then s &= " + 2G"
            If .Item(2) Then s &= " + 3G"
            If .Item(9) Then t &= "+Cat1"
            If .Item(10) Then t &= "+M"
            If .Item(11) Then t &= "+NB"
            If t.Length > 0 Then
                t = Mid(t, 2)
                s &= " + 4G(" & t & ")"
            End If
            .Text = Mid(s, 4)
        End With
    End Sub

    Private Sub ReguloOptionsCheckedComboBox_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ReguloOptionsCheckedComboBox.ItemCheck
        If (Options.CurrentOptions.OptionsList2 And Options.Options2.ReguloOptions) = 0 Then ' option is not available for use so turn it off again
            ReguloOptionsCheckedComboBox.SetItemChecked(e.Index, Not ReguloOptionsCheckedComboBox.Item(e.Index))
        End If
        ' The REGULO and TDCR3 rules match those applied when the board changes, so a user click
        ' cannot get around them.
        If ExpansionBoardComboBox.SelectedIndex = Logger_C4_Protocol.C4S_EXP.REGULO And e.Index <> 5 Then
            ReguloOptionsCheckedComboBox.SetItemChecked(e.Index, False)
        End If
        If ExpansionBoardComboBox.SelectedIndex = Logger_C4_Protocol.C4S_EXP.TDCR3 And e.Index = 5 Then
            ReguloOptionsCheckedComboBox.SetItemChecked(e.Index, False)
        End If
        UpdateReguloOptionsCheckedComboBox()
    End Sub

    ''' <summary>
    ''' Lists the checked items among the first seven, numbered from 1. For example, items 0, 2 and
    ''' 5 give "1,3,6", and none gives an empty text.
    ''' </summary>
    Private Sub UpdateReguloOptionsCheckedComboBox()
        With ReguloOptionsCheckedComboBox
            Dim s As String = ""
            For f As Integer = 0 To 6
                If .Item(f) Then
                    s &= "," & CStr(f + 1)
                End If
            Next
            .Text = Mid(s, 2)
        End With
    End Sub

    Private Sub ClearAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearAllToolStripMenuItem.Click
        With ReguloOptionsCheckedComboBox
            For f As Integer = 0 To .Items.Count - 1
                .SetItemChecked(f, False)
            Next
        End With
        UpdateReguloOptionsCheckedComboBox()
    End Sub

    Private Sub AddAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddAllToolStripMenuItem.Click
        With ReguloOptionsCheckedComboBox
            ' For REGULO only item 5 is allowed, so only it is checked. Every other board gets all
            ' items except 5.
            If ExpansionBoardComboBox.SelectedIndex = Logger_C4_Protocol.C4S_EXP.REGULO Then
                .SetItemChecked(5, True)
            Else
                For f As Integer = 0 To .Items.Count - 1
                    If f <> 5 Then
                        .SetItemChecked(f, True)
                    End If
                Next
            End If
        End With
        UpdateReguloOptionsCheckedComboBox()
    End Sub

    ''' <summary>
    ''' Bytes 5 to 7 are fixed, byte 8 holds the option bits from ParseReguloOptionsCCB, and the
    ''' rest stay zero. CreateLicenceKey shows an information message and does not use the array.
    ''' </summary>
    Private Sub CreateReguloLicenceKeyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateReguloLicenceKeyToolStripMenuItem.Click
        Dim licencekey(10) As Byte
        licencekey(5) = &H1
        licencekey(6) = &H50
        licencekey(7) = &H5B
        licencekey(8) = ParseReguloOptionsCCB() '  COMBINATION OF THE FOLLOWING BIT VALUES: 1 - CRP OPTION; 2 - PUMP CONTROL OPTION; 4 - PROPORTIONAL VALVE CONTROL OPTION; 8 - OUT OF TANK CALIBRATION; 16 - UNIQUE TANK CALIBRATION PER OUTPUT; 32 - DT CONTROL SERIAL OUTPUT; 64 - DT CONTROL ANALOG OUTPUT; 1 to 64 bits are indicated a capital A to G. e.g. “66” bit 2 (pump control option) and bit 64 (DT control analog output) is enabled.
        CreateLicenceKey(licencekey)
    End Sub

    Private Sub MCRExcludeContextMenuStrip_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MCRBypassContextMenuStrip.Opening
        ' The menu does not open unless the CreateMCRKey option bit is set.
        e.Cancel = (Options.CurrentOptions.OptionsList2 And Options.Options2.CreateMCRKey) = 0
    End Sub

    Private Sub CreateMCRLicenceKeyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateMCRLicenceKeyToolStripMenuItem.Click
        Dim licencekey(12) As Byte
        licencekey(5) = &H3
        licencekey(6) = &H50
        licencekey(7) = &H45
        ' Pads the text with "FFFFFF", keeps 6 characters and reads them as hex. For example,
        ' "1234" becomes &H1234FF, giving bytes &H12, &H34 and &HFF, and an empty box gives
        ' &HFFFFFF.
        Dim t As UInt32 = CUInt(Val("&H" & Microsoft.VisualBasic.Left(MCRBypassTextBox.Text & "FFFFFF", 6)))
        licencekey(8) = CByte(t >> 16)
        licencekey(9) = CByte((t >> 8) And &HFF)
        licencekey(10) = CByte(t And &HFF)
        CreateLicenceKey(licencekey)
    End Sub

    Private Sub CreateLicenceKey(ByRef licencekey() As Byte)
        MsgBox("Not available in this version.", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Item f sets bit 1 &lt;&lt; f, so items 1 and 6 give 2 + 64 = 66. Seven items at most make
    ''' 127, which fits in a Byte.
    ''' </summary>
    Private Function ParseReguloOptionsCCB() As Byte
        'bit value 1 - CRP OPTION; 2 - PUMP CONTROL OPTION; 4 - PROPORTIONAL VALVE CONTROL OPTION; 8 - OUT OF TANK CALIBRATION; 16 - UNIQUE TANK CALIBRATION PER OUTPUT; 32 - DT CONTROL SERIAL OUTPUT; 64 - DT CONTROL ANALOG OUTPUT; 1 to 64 bits are indicated a capital A to G. e.g. “66” bit 2 (pump control option) and bit 64 (DT control analog output) is enabled.
        With ReguloOptionsCheckedComboBox
            Dim k As Byte = 0
            For f = 0 To 6
                k += IIf(.Item(f), 1 << f, 0)
            Next
            Return k
        End With
    End Function

    Private Sub VrefLiveUpdateCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles VrefLiveUpdateCheckBox.CheckedChanged
        ' The two live-update boxes mirror each other. The state test in VrefOnOff and an
        ' unchanged Checked value stop the mirroring from looping or writing twice.
        If VrefLiveUpdateCheckBox.Enabled Then
            VrefOnOff(VrefLiveUpdateCheckBox.Checked)
            Exp8ChCalLiveUpdateCheckBox.Checked = VrefLiveUpdateCheckBox.Checked
        End If
    End Sub

    Private Sub Exp8ChVoltageCalLiveUpdateCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Exp8ChCalLiveUpdateCheckBox.CheckedChanged
        If Exp8ChCalLiveUpdateCheckBox.Enabled Then
            VrefOnOff(Exp8ChCalLiveUpdateCheckBox.Checked)
            VrefLiveUpdateCheckBox.Checked = Exp8ChCalLiveUpdateCheckBox.Checked
        End If
    End Sub

    ''' <summary>
    ''' Clears bit &amp;H20 of byte 275 and sets it again if on, leaving the other bits as they
    ''' were, then queues a one-byte write of that address to the logger.
    ''' </summary>
    Private Sub VrefOnOff(ByVal state As Boolean)
        If state <> VrefOn Then
            VrefOn = state
            Logger_C4_Protocol.C4_Memory(275) = CByte((Logger_C4_Protocol.C4_Memory(275) And CByte(&HDF)) Or IIf(VrefOn, CByte(&H20), 0))
            Logger_C4_Protocol.C4_CQAddWrite(275, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub

    Private Sub VoltageCalNUD_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles VoltageCalNUD.ValueChanged
        ' The new calibration value goes to the logger only while live update is ticked.
        If VrefLiveUpdateCheckBox.Checked Then
            Dim caList() As Byte = {&H4, &H4, &H0, CByte(VoltageCalNUD.Value), &H0}
            CommsQueue_AddCommand(caList, EventHandlerTypes.CommsEvent.None, 1)
        End If
    End Sub
    Private Sub ClockCalNUD_ValueChanged(sender As Object, e As EventArgs) Handles ClockCalNUD.ValueChanged
        ' The end values -128 and 127 both read as "Disabled", and every other value as ppm.
        ClockCalUnitsLabel.Text = CStr(IIf(ClockCalNUD.Value = -128 Or ClockCalNUD.Value = 127, "Disabled", "ppm"))
    End Sub

    ''' <summary>
    ''' Uses only the text after the first comma if there is one, reads it as a number of tenths and
    ''' clamps it to 0 to 254. For example, "x, 2.5" gives 25, and text with no number gives 0.
    ''' </summary>
    Private Sub BackupCellComboBox_LostFocus(sender As Object, e As EventArgs) Handles BackupCellComboBox.LostFocus
        Dim Temp As String = BackupCellComboBox.Text
        Dim commapos As Int16 = CType(InStr(Temp, ","), Int16)
        If commapos > 0 Then Temp = Trim(Mid(Temp, commapos + 1))
        Dim t As Integer = CType(Val(Temp) * 10, Integer)
        If t < 0 Then t = 0
        If t > 254 Then t = 254
        BackupCellComboBox.Text = BackupCellText(CByte(t))
    End Sub

    ''' <summary>
    ''' Uses the hardware description for the code when one is known, otherwise tenths of Ah. For
    ''' example, an unrecognised 25 gives "2.5Ah".
    ''' </summary>
    Private Function BackupCellText(ByVal b As Byte) As String

        Dim r As String = FindHWDescription(b, Logger_C4_Protocol.HWCFG_BackupCell)
        If r = "Unrecognised" Then
            Return (b / 10.0).ToString("0.0") & "Ah"
        Else
            Return r
        End If

    End Function

    Private Sub Exp8ChVoltageCalNUD_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Exp8ChVoltageCalNUD.ValueChanged
        If Exp8ChCalLiveUpdateCheckBox.Checked Then SetExp8ChVoltage(CByte(Exp8ChVoltageCalNUD.Value))
    End Sub

    Private Sub Exp8ChOffsetCalNUD_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Exp8ChOffsetCalNUD.ValueChanged
        If Exp8ChCalLiveUpdateCheckBox.Checked Then SetExp8ChOffset(CByte(Exp8ChOffsetCalNUD.Value))
    End Sub

    ''' <summary>
    ''' Live update is switched on first, which sends the reference change through its handler while
    ''' that box is enabled. The voltage and offset are then sent explicitly, because assigning a
    ''' value that has not changed raises no ValueChanged. After Cancel, the form's own values are
    ''' sent again.
    ''' </summary>
    Private Sub CalibrateU8CEBButton_Click(sender As Object, e As EventArgs) Handles CalibrateU8CEBButton.Click
        Exp8ChCalLiveUpdateCheckBox.Checked = True
        Dim chvf As New CalibrateHiResVoltageForm
        chvf.VoltageCalNUD.Value = Exp8ChVoltageCalNUD.Value
        chvf.OffsetCalNUD.Value = Exp8ChOffsetCalNUD.Value
        chvf.ExpCode = CType(ExpansionBoardComboBox.SelectedIndex, Byte)
        Select Case chvf.ShowDialog
        Case DialogResult.OK
            Exp8ChVoltageCalNUD.Value = chvf.VoltageCalNUD.Value
            SetExp8ChVoltage(CByte(Exp8ChVoltageCalNUD.Value))
            Exp8ChOffsetCalNUD.Value = chvf.OffsetCalNUD.Value
            SetExp8ChOffset(CByte(Exp8ChOffsetCalNUD.Value))
        Case Else
            SetExp8ChVoltage(CByte(Exp8ChVoltageCalNUD.Value))
            SetExp8ChOffset(CByte(Exp8ChOffsetCalNUD.Value))
        End Select
        ' The dialog is shown modally, so it is disposed here once its values have been read.
        chvf.Dispose()
    End Sub

    ''' <summary>
    ''' Voltage and offset share the same command bytes except the third, &amp;H0 for voltage and
    ''' &amp;H10 for offset, and both are queued with the same event type and argument.
    ''' </summary>
    Private Sub SetExp8ChVoltage(ByVal voltage As Byte)
        Dim caList() As Byte = {&H4, &H9, &H0, voltage, &H0}
        CommsQueue_AddCommand(caList, EventHandlerTypes.CommsEvent.None, 1)
    End Sub

    Private Sub SetExp8ChOffset(ByVal offset As Byte)
        Dim caList() As Byte = {&H4, &H9, &H10, offset, &H0}
        CommsQueue_AddCommand(caList, EventHandlerTypes.CommsEvent.None, 1)
    End Sub
#End Region

End Class
