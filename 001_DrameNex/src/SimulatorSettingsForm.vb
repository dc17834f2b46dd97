''' <summary>
''' Simulator > Settings: the simulated logger (version, expansion, channel 1, transducers, memory,
''' modem, comms rate). OK stores them (SaveOptions Simulator) and, when the simulator has already
''' been set up, rebuilds it with the new settings as Simu_Initialise does.
''' </summary>
Public Class SimulatorSettingsForm
    ''' <summary>
    ''' The combo box lists these rates in this order, so an item's index is also its index here;
    ''' Load and OK both rely on that to turn the stored rate into a selection and back.
    ''' </summary>
    Private ReadOnly Rates() As Integer = {1200, 2400, 4800, 9600, 19200, 38400, 57600, 115200}

    Private Sub SimulatorSettingsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Text = My.Application.Info.ProductName & " - Simulator Settings"
        For Each r As Integer In Rates
            CommsRateComboBox.Items.Add(CStr(r))
        Next
        ' The combo box holds the enum names as text; SelectedExpansion and OK parse the selected
        ' text back into the enum value, so the items must stay exactly these names.
        ExpansionComboBox.Items.AddRange([Enum].GetNames(GetType(Logger_C4_Protocol.C4S_EXP)))
        ' The selected index itself is what OK stores as SimuC4SMode (0 = Profile, 1 = Scope, 2 =
        ' Step), so this order must match how the mode byte is used.
        C4SModeComboBox.Items.AddRange(New String() {"Profile", "Scope", "Step"})
        Channel1ComboBox.Items.AddRange([Enum].GetNames(GetType(Logger_C4_Protocol.ChanCfg)))
        With Options.CurrentOptions
            ' Array.IndexOf gives -1 for a stored rate not in the list, and Math.Max turns that
            ' into the first entry. For example, 14400 selects 1200.
            CommsRateComboBox.SelectedIndex = Math.Max(0, Array.IndexOf(Rates, .SimuCommsRate))
            VersionTextBox.Text = .SimuVersion
            ' If the stored value's name is not among the items, IndexOf gives -1 and Math.Max
            ' selects the first item instead of leaving nothing selected.
            ExpansionComboBox.SelectedIndex = Math.Max(0, ExpansionComboBox.Items.IndexOf([Enum].GetName(GetType(Logger_C4_Protocol.C4S_EXP), .SimuExpansion)))
            ' A stored mode above 2 is clamped to the last entry, "Step", so the index is never
            ' out of range.
            C4SModeComboBox.SelectedIndex = Math.Min(CInt(.SimuC4SMode), C4SModeComboBox.Items.Count - 1)
            Channel1ComboBox.SelectedIndex = Math.Max(0, Channel1ComboBox.Items.IndexOf([Enum].GetName(GetType(Logger_C4_Protocol.ChanCfg), .SimuC4SChannel1)))
            ' A stored size above the control's maximum is clamped to that maximum, so assigning
            ' Value does not raise an exception.
            MemorySizeNumericUpDown.Value = Math.Min(CDec(.SimuMemorySize), MemorySizeNumericUpDown.Maximum)
            PremiumFeaturesCheckBox.Checked = .SimuC4SPremiumFeatures
            Transducer1CheckBox.Checked = .SimuC4STransducer1
            Transducer2CheckBox.Checked = .SimuC4STransducer2
            GPRSCheckBox.Checked = .SimuModemGPRS
            WITSCheckBox.Checked = .SimuModemWITS
            ModemAlwaysOnCheckBox.Checked = .SimuModemAlwaysOn
        End With
        ' This call sets the enabled state directly, so it is correct even when no
        ' SelectedIndexChanged event fired while the fields were being filled in.
        UpdateExpansionControls()
    End Sub

    ''' <summary>
    ''' Looks the version up in the logger version table; "" when it is not known.
    ''' </summary>
    Private Function VersionName(ByVal version As String) As String
        ' Both the OK check and the live label use this lookup, so a version is accepted exactly
        ' when its name shows in the label.
        Dim feat As New Logger_C4_Protocol.Features_C4
        Try
            ' Any exception from the lookup is treated the same as an invalid entry, so odd text
            ' typed into the box gives "" and never an error.
            Logger_C4_Protocol.C4_GetFeatures(version, feat)
        Catch ex As Exception
            Return ""
        End Try
        Return If(feat.IsValid, feat.Name, "")
    End Function

    Private Sub VersionTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VersionTextBox.TextChanged
        Dim name As String = VersionName(VersionTextBox.Text)
        VersionInfoLabel.Text = If(name = "", "unknown version", name)
    End Sub

    Private Sub ExpansionComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExpansionComboBox.SelectedIndexChanged
        UpdateExpansionControls()
    End Sub

    Private Sub UpdateExpansionControls()
        ' The C4S mode and the premium features apply only to the Regulo and pump control
        ' expansions (Simu_SetChannelMapping, PremiumFeaturesToReguloOptions).
        Dim exp As Logger_C4_Protocol.C4S_EXP = SelectedExpansion()
        ' Only these two expansions enable the mode and premium controls; with any other expansion
        ' their stored values are still saved, just not editable.
        Dim regulo As Boolean = (exp = Logger_C4_Protocol.C4S_EXP.REGULO Or exp = Logger_C4_Protocol.C4S_EXP.PUMPCON)
        C4SModeComboBox.Enabled = regulo
        PremiumFeaturesCheckBox.Enabled = regulo
    End Sub

    Private Function SelectedExpansion() As Logger_C4_Protocol.C4S_EXP
        ' With nothing selected, Enum.Parse would fail on empty text, so NONE is returned instead.
        If ExpansionComboBox.SelectedIndex < 0 Then Return Logger_C4_Protocol.C4S_EXP.NONE
        Return CType([Enum].Parse(GetType(Logger_C4_Protocol.C4S_EXP), ExpansionComboBox.Text), Logger_C4_Protocol.C4S_EXP)
    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The version is checked before anything is written, so a rejected version leaves the
        ' stored options and the simulator unchanged.
        If VersionName(VersionTextBox.Text) = "" Then
            MsgBox("The version """ & VersionTextBox.Text & """ is not a known logger version.", MsgBoxStyle.Exclamation)
            VersionTextBox.Focus()
            Exit Sub
        End If
        With Options.CurrentOptions
            ' This assumes a rate is selected, which Load guarantees by always picking an index of
            ' 0 or more.
            .SimuCommsRate = Rates(CommsRateComboBox.SelectedIndex)
            .SimuVersion = VersionTextBox.Text
            .SimuExpansion = SelectedExpansion()
            .SimuC4SMode = CByte(C4SModeComboBox.SelectedIndex)
            .SimuC4SChannel1 = CType([Enum].Parse(GetType(Logger_C4_Protocol.ChanCfg), Channel1ComboBox.Text), Logger_C4_Protocol.ChanCfg)
            ' CByte needs the control's maximum to be no more than 255, otherwise a large value
            ' would overflow here.
            .SimuMemorySize = CByte(MemorySizeNumericUpDown.Value)
            .SimuC4SPremiumFeatures = PremiumFeaturesCheckBox.Checked
            .SimuC4STransducer1 = Transducer1CheckBox.Checked
            .SimuC4STransducer2 = Transducer2CheckBox.Checked
            .SimuModemGPRS = GPRSCheckBox.Checked
            .SimuModemWITS = WITSCheckBox.Checked
            .SimuModemAlwaysOn = ModemAlwaysOnCheckBox.Checked
        End With
        ' The options are saved before the rebuild below, because the rebuild reads them back from
        ' Options.CurrentOptions.
        Options.SaveOptions(Options.SaveOptionsMasks.Simulator)

        ' Simu_Initialise runs only once, so a simulator already set up is rebuilt here in the
        ' same order: NV memory, version and features, rate, modem flag, cold reset.
        If Simulator_C4.Simu_Memory IsNot Nothing Then
            Simulator_C4.Simu_InitialiseNVMemory()
            Simulator_C4.Simu_Version = Options.CurrentOptions.SimuVersion
            ' The features must be looked up after Simu_Version is set, because the virtual
            ' version passed in comes from it; the GSM modem test below then uses these features.
            Logger_C4_Protocol.C4_GetFeatures(Simulator_C4.Simu_GetVirtualVersion(0), Simulator_C4.Simu_Features)
            Simulator_C4.Simu_DefaultBaudRate = Options.CurrentOptions.SimuCommsRate
            If Simulator_C4.Simu_Features.GSMModem Then
                Simulator_C4.Simu_Memory(&H500D) = 1
            End If
            Simulator_C4.Simu_uCColdReset()
        End If
        ' Only this path sets OK. The Cancel button and a rejected version close or stay without
        ' it, so a caller checking for OK knows settings were saved.
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Close()
    End Sub
End Class
