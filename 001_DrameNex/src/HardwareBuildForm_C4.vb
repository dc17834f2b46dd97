' Prepares the form for editing a C4 logger's hardware build when it loads. It queues reads to the
' device through the shared comms queue, then a final entry tagged with the C4_HWEdit event.
' Devices with FullHardwareOptions also get table reads and a hardware-map read; the form closes
' if that read fails. Devices without it get their C4-only controls hidden. The method also fills
' the Regulo and modem option lists, chooses which context-menu items appear from the option bits,
' and sets whether Save can be used.
Partial Class HardwareBuildForm_C4
    Inherits System.Windows.Forms.Form

    Friend WithEvents MSFMModeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MCRBypassTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MCRBypassContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CreateMCRLicenceKeyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Channel1ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CompensateVoltageEnableTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CompensateVoltageEnableWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ExpansionSignalsLevelWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ExpansionSignalsDirWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents AnalogInputLevelWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents AnalogInputDirWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents DigitalInputLevelWarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents DigitalInputDirWarningPictureBox As System.Windows.Forms.PictureBox

    Private Sub HardwareBuildForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Text = My.Application.Info.ProductName & " - Edit Hardware Build"
        ' The panel is left disabled here and nothing in this method enables it again, so the form
        ' stays read-only until other code does so.
        FormPanel.Enabled = False

        'Send the poll commands to get the data   
        Queues.CommsQueue_AddCommand(New Byte() {77, 1, 240, 1}, EventHandlerTypes.CommsEvent.None, 1)
        Logger_C4_Protocol.C4_CQAddIORead(1017, 1, EventHandlerTypes.CommsEvent.None, 1)
        ' These commands are only added to the queue here. Their replies come back later, in the
        ' order they were queued.
        Queues.CommsQueue_AddCommand(New Byte() {77, 17, 240, 0}, EventHandlerTypes.CommsEvent.None, 1)
        If Logger_C4_Protocol.CurrentFeatures_C4.FullHardwareOptions Then

            'Update the 4 lines on the form with lithium table and alkaline table data
            Logger_C4_Protocol.C4_CQAddRead(24576, 80, EventHandlerTypes.CommsEvent.None, 1)
            Logger_C4_Protocol.C4_CQAddRead(26624, 80, EventHandlerTypes.CommsEvent.None, 1)

            ' The reads above have only been queued, so the four table labels are blanked until
            ' their data arrives.
            LithiumTableNameLabel.Text = ""
            LithiumTableParametersLabel.Text = ""
            AlkalineTableNameLabel.Text = ""
            AlkalineTableParametersLabel.Text = ""

            ' A True result is treated as a failure.
            If Logger_C4_Protocol.ReadHWMAP() Then
                'If the form errors close it
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                Exit Sub
            End If

        End If

        'Send the poll commands to get the data for the Regulo Product type and Regulo Options
        Queues.CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.C4_HWEdit, 1)

        If Not Logger_C4_Protocol.CurrentFeatures_C4.FullHardwareOptions Then
            'Make some items invisible that only apply to Cello C4
            VoltageCalLabel.Visible = False
            VoltageCalNUD.Visible = False
            VrefLiveUpdateCheckBox.Visible = False
            CurrentCalLabel.Visible = False
            CurrentCalNUD.Visible = False
            CurrentCalUnitsLabel.Visible = False
            ClockCalLabel.Visible = False
            ClockCalNUD.Visible = False
            ClockCalUnitsLabel.Visible = False
            WiFiLabel.Visible = False
            WiFiComboBox.Visible = False
            AccelerometerLabel.Visible = False
            AccelerometerComboBox.Visible = False
            NFCLabel.Visible = False
            NFCComboBox.Visible = False
            LocalCommsLabel.Visible = False
            LocalCommsComboBox.Visible = False
            SwitchingConverterLabel.Visible = False
            SwitchingConverterComboBox.Visible = False
            BackupCellLabel.Visible = False
            BackupCellComboBox.Visible = False
            CPLDPowerCheckBox.Visible = False
            InternalTempLabel.Visible = False
            InternalTempComboBox.Visible = False
            ExpansionPanel.Visible = False
            LithiumTableGroupBox.Visible = False
            AlkalineTableGroupBox.Visible = False
        End If

        ReguloModeComboBox.Items.AddRange({Logger_C4_Protocol.S_CELLO, Logger_C4_Protocol.S_REGULO})

        With ReguloOptionsCheckedComboBox
            ' Clearing first means the list holds exactly these seven entries in this order, all
            ' unchecked, whatever the designer put there.
            .CheckItems_Clear()
            .CheckItems_Add("1. Time/Flow Profiling with alarm response", False)
            .CheckItems_Add("2. Switching between Time & Flow profiles", False)
            .CheckItems_Add("3. Pressure sustaining", False)
            .CheckItems_Add("4. Flow regulation", False)
            .CheckItems_Add("5. Tank/reservoir level control", False)
            .CheckItems_Add("6. Direct 4-20mA control", False)
            .CheckItems_Add("7. Adaptive profiling (server)", False)
        End With

        'Show or hide the context menu
        Dim aShow As Boolean = (CLng(Options.CurrentOptions.OptionsList2) And 512L) > 0L
        Dim aAllowLicenceKey As Boolean = (CLng(Options.CurrentOptions.OptionsList2) And 256L) > 0L
        ClearAllToolStripMenuItem.Visible = aShow
        AddAllToolStripMenuItem.Visible = aShow
        ToolStripSeparator1.Visible = aShow And aAllowLicenceKey
        CreateReguloLicenceKeyToolStripMenuItem.Visible = aAllowLicenceKey
        ReguloOptionsContextMenuStrip.Enabled = aShow Or aAllowLicenceKey

        With ModemConnectivityCheckedComboBox
            ' This is rebuilt the same way as the Regulo list: it is cleared, then filled with
            ' twelve unchecked band and technology entries.
            .CheckItems_Clear()
            .CheckItems_Add("2G bands 900+1800 (B8+B3)", False)
            .CheckItems_Add("2G bands 850+1900 (B5+B2)", False)
            .CheckItems_Add("3G", False)
            .CheckItems_Add("3G band 800 (B6)", False)
            .CheckItems_Add("3G band 850 (B5)", False)
            .CheckItems_Add("3G band 900 (B8)", False)
            .CheckItems_Add("3G band 1700 (B4)", False)
            .CheckItems_Add("3G band 1900 (B2)", False)
            .CheckItems_Add("3G band 2100 (B1)", False)
            .CheckItems_Add("4G Cat 1", False)
            .CheckItems_Add("4G Cat M", False)
            .CheckItems_Add("4G Cat NB", False)
        End With

        'Disable save button while logging
        SaveButton.Enabled = (Not Comms.Logging)

    End Sub

End Class
