' Loads the logger's hardware configuration from the C4_Memory image, plus one byte of
' C4_IOMemory, into the edit form. It decodes packed bits, low-byte-first numbers and fixed-length
' strings at fixed addresses, and decides which controls stay editable. The change handlers then
' keep dependent controls consistent with each other. They also edit HWMAP_Mapping in place,
' setting UpdateChannelMappingAndShadow whenever a mapping slot changes. ExpansionOption supplies
' default mapping and signal bytes for the chosen expansion board and regulo mode, used both to
' restore mapping slots and to feed the warning icons.
Imports DrameNex.EventHandlerTypes
Imports DrameNex.Logger_C4_Protocol

Partial Friend Class HardwareBuildForm_C4
    Inherits Form

    '_________________________________________________________________________________________________________
    Friend Sub ReadHWEdit()
        ' When full hardware options are on, both bytes at 20992 and 20993 reading 255
        ' (unprogrammed) stop the edit: the form shows a message and closes before any control is
        ' filled. Without full options this check is skipped.
        Dim strTemp As String = ""
        If CurrentFeatures_C4.FullHardwareOptions Then
            If C4_Memory(20992) = 255 And C4_Memory(20993) = 255 Then
                MsgBox("Hardware mapping must be configured in non-volatile memory before editing.", MsgBoxStyle.Exclamation)
                Close()
                Exit Sub
            End If
        End If

        ' Two-byte length, low byte first. For example, bytes 34h and 01h give 52 + 256 = 308.
        HWCFG_Length = C4_Memory(20480) + C4_Memory(20481) * 256         'number of bytes in configuration (end 1Eh) +10 {5Ah A5h}

        ' Copies eight mapping bytes from 20996 and eight shadow bytes from 21004.
        ' UpdateTransducerMapping later edits these arrays.
        For n = 0 To 7
            HWMAP_Mapping(n) = C4_Memory(20996 + n)
            HWMAP_Shadow(n) = C4_Memory(21004 + n)
        Next
        HWMAP_Pullup = C4_Memory(21012)
        HWMAP_Debounce = C4_Memory(21013)

        Dim bTemp As Byte
        ' ''    For Serial number
        Dim lng9Digit As ULong = 0
        ' Serial number is four bytes, 20484 to 20487, stored low byte first. The loop starts at
        ' the high byte, shifting left 8 bits per step. For example, bytes 15h, CDh, 5Bh, 07h
        ' build 075BCD15h = 123456789, which "D9" pads to nine digits. An erased top byte (255)
        ' leaves the box empty and editable.
        Dim I As UShort = 20487                 ' point to most significant digit of serial number
        bTemp = C4_Memory(I)
        If bTemp = 255 Then
            strTemp = ""
        Else
            Do
                lng9Digit = lng9Digit << 8
                lng9Digit += C4_Memory(I)
                I -= 1
            Loop While I >= 20484
            strTemp = lng9Digit.ToString("D9")
        End If
        SerialNoTextBox.Text = strTemp
        SerialNoTextBox.Enabled = (bTemp = 255) Or (CurrentFeatures_C4.FullHardwareOptions = True)
        VoltageCalNUD.Value = C4_Memory(20488)
        ' Two-byte value, low byte first, shown in tenths. For example, 2Ch and 01h give 300,
        ' which displays as 30.0.
        CurrentCalNUD.Value = (C4_Memory(20489) + C4_Memory(20490) * 256) / 10
        ' Stored with an 80h offset so one byte can hold a signed value. A stored 7Eh shows as -2.
        ClockCalNUD.Value = C4_Memory(20491) - &H80

        AddHWCFGItemsToComboBox(WiFiComboBox, HWCFG_WiFi)
        bTemp = C4_Memory(20492)
        WiFiComboBox.SelectedItem = FindHWDescription(bTemp, HWCFG_WiFi)

        AddHWCFGItemsToComboBox(GSMModemComboBox, HWCFG_GSMModem)
        bTemp = C4_Memory(20493)
        GSMModemComboBox.SelectedItem = FindHWDescription(bTemp, HWCFG_GSMModem)
        CanEditGSMModem = (bTemp = 255) Or (CurrentFeatures_C4.FullHardwareOptions = True)

        With ModemConnectivityCheckedComboBox
            ' Bits 0 to 6 of this byte drive items 2 to 8, one bit per item.
            ' GSMModemComboBox_SelectedIndexChanged writes the same layout from its own table.
            bTemp = C4_Memory(20494) '&H2E, &H16E on old loggers
            CanEditModemConnectivity = (bTemp = 255) Or (CurrentFeatures_C4.FullHardwareOptions = True)
            .SetItemChecked(2, (bTemp And &H1) > 0)
            .SetItemChecked(3, (bTemp And &H2) > 0)
            .SetItemChecked(4, (bTemp And &H4) > 0)
            .SetItemChecked(5, (bTemp And &H8) > 0)
            .SetItemChecked(6, (bTemp And &H10) > 0)
            .SetItemChecked(7, (bTemp And &H20) > 0)
            .SetItemChecked(8, (bTemp And &H40) > 0)
            ' Items 0 and 1 are checked when their bits are clear, and items 9 to 11 when their
            ' bits are set. An erased byte (255) leaves all five items as they were.
            bTemp = C4_Memory(20543)
            If bTemp < 255 Then
                .SetItemChecked(0, (bTemp And &H1) = 0)
                .SetItemChecked(1, (bTemp And &H2) = 0)
                .SetItemChecked(9, (bTemp And &H4) > 0)
                .SetItemChecked(10, (bTemp And &H8) > 0)
                .SetItemChecked(11, (bTemp And &H10) > 0)
            End If
        End With
        UpdateModemConnectivityCheckedComboBox()

        ' ''    For Modem IMEI
        lng9Digit = 0
        ' IMEI is seven bytes, 20495 to 20501, read high byte first in the same way as the serial
        ' number. It is printed without zero padding.
        I = 20501                 ' point to most significant digit
        bTemp = C4_Memory(I)
        If bTemp = 255 Then
            strTemp = ""
        Else
            Do
                lng9Digit = lng9Digit << 8
                lng9Digit += C4_Memory(I)
                I -= 1
            Loop While I >= 20484 + 11
            strTemp = CStr(lng9Digit)
        End If
        ModemIMEITextBox.Text = strTemp
        CanEditModemIMEI = (bTemp = 255) Or (CurrentFeatures_C4.FullHardwareOptions = True)


        AddHWCFGItemsToComboBox(AccelerometerComboBox, HWCFG_Accelerometer)
        bTemp = C4_Memory(20502)
        AccelerometerComboBox.SelectedItem = FindHWDescription(bTemp, HWCFG_Accelerometer)
        AddHWCFGItemsToComboBox(NFCComboBox, HWCFG_NFC)
        bTemp = C4_Memory(20503)
        NFCComboBox.SelectedItem = FindHWDescription(bTemp, HWCFG_NFC)

        ' One byte packs six fields. Bit 0 is the magnetic sensor, bit 1 local comms, bits 2 to 4
        ' the internal antenna, bit 5 the switching converter, bit 6 WITS and bit 7 the external
        ' antenna. Each field is masked and divided down to its combo box index.
        bTemp = C4_Memory(20504)                    'EXTERNAL:INTERNAL ANT TYPE, LOCAL COMMS, MAG SENSOR
        '--------------------------------------------------------------------------------------
        WITSComboBox.SelectedIndex = (bTemp And (2 ^ 6)) \ (2 ^ 6)
        WITSComboBox.Enabled = (WITSComboBox.SelectedIndex = 1) Or (CurrentFeatures_C4.FullHardwareOptions = True)
        MagneticSensorComboBox.SelectedIndex = (bTemp And (2 ^ 0))
        CanEditMagneticSensor = (MagneticSensorComboBox.SelectedIndex = 1) Or (CurrentFeatures_C4.FullHardwareOptions = True)
        LocalCommsComboBox.SelectedIndex = (bTemp And (2 ^ 1)) \ (2 ^ 1)
        ' Three-bit field, clamped to 4 so the index stays in range. For example, 1Ch gives 7,
        ' which is clamped to 4.
        Dim bInternalAntTemp As Byte = (bTemp And &H1C) \ 4
        If bInternalAntTemp > 4 Then bInternalAntTemp = 4
        InternalAntComboBox.SelectedIndex = bInternalAntTemp
        InternalAntComboBox.Enabled = (InternalAntComboBox.SelectedIndex = 3) Or (CurrentFeatures_C4.FullHardwareOptions = True)
        SwitchingConverterComboBox.SelectedIndex = (bTemp And (2 ^ 5)) \ (2 ^ 5)
        CPLDPowerCheckBox.Visible = ((Options.CurrentOptions.OptionsList2 And 2) > 0) And (CurrentFeatures_C4.FullHardwareOptions = True)
        ' Takes bit 0 of IO byte 1017, the same bit CPLDPowerCheckBox_CheckedChanged rewrites.
        CPLDPowerCheckBox.Checked = C4_IOMemory(1017) And 1
        ExternalAntComboBox.SelectedIndex = (bTemp And (2 ^ 7)) \ (2 ^ 7)
        ExternalAntComboBox.Enabled = (ExternalAntComboBox.SelectedIndex = 1) Or (CurrentFeatures_C4.FullHardwareOptions = True)

        AddHWCFGItemsToComboBox(BackupCellComboBox, HWCFG_BackupCell)
        bTemp = C4_Memory(20548)
        ' An erased byte is treated as 0 before the text lookup.
        If bTemp = 255 Then bTemp = 0
        BackupCellComboBox.Text = BackupCellText(bTemp)

        AddHWCFGItemsToComboBox(InternalTempComboBox, HWCFG_Temperature)
        bTemp = C4_Memory(20505)
        InternalTempComboBox.SelectedItem = FindHWDescription(bTemp, HWCFG_Temperature)

        AddHWCFGItemsToComboBox(DisplayComboBox, HWCFG_Display)
        bTemp = C4_Memory(20506)
        DisplayComboBox.SelectedItem = FindHWDescription(bTemp, HWCFG_Display)
        CanEditDisplay = (bTemp = 255) Or (CurrentFeatures_C4.FullHardwareOptions = True)

        ' ''    For MCR Bypass code
        Dim lng6Digit As ULong = C4_Memory(20549) * &H10000 + C4_Memory(20550) * &H100 + C4_Memory(20551)
        ' Three bytes, most significant first. Zero or FFFFFFh shows as empty. Otherwise the six
        ' hex digits are shown with every F removed. For example, 12h, 3Fh, FFh gives "123FFF",
        ' shown as "123".
        If lng6Digit = 0 Or lng6Digit = &HFFFFFF Then
            strTemp = ""
        Else
            strTemp = lng6Digit.ToString("X6").Replace("F", "")
        End If
        MCRBypassTextBox.Text = strTemp

        ' Each transducer block holds a type byte, a two-byte calibration (low byte first) and a
        ' 15-character range string from offset 3. Transducer 2's block starts 18 bytes later.
        I = 20507
        '     FOR TRANSDUCER ONE
        AddHWCFGItemsToComboBox(Transducer1ComboBox, HWCFG_Transducers)
        bTemp = C4_Memory(I)
        Transducer1ComboBox.SelectedItem = FindHWDescription(bTemp, HWCFG_Transducers)
        AddRangesToComboBox(Transducer1RangeComboBox)
        Transducer1RangeComboBox.Text = IIf(C4_Memory(I + 3) < 255, MemoryArrayToString(I + 3, 15), "")
        ' For example, 66h and 66h give 102 + 102 * 256 = 26214, the same default the transducer
        ' handlers load.
        Transducer1CalNUD.Value = C4_Memory(I + 1) + C4_Memory(I + 2) * 256
        ' An erased type byte marks first-time setup. The first selection change then loads the
        ' default calibration once and unlocks the type.
        Transducer1FirstTime = (bTemp = 255)    'first time cal
        Transducer1ComboBox.Enabled = Transducer1FirstTime Or (CurrentFeatures_C4.FullHardwareOptions = True)
        ' The range box is enabled only for type 2 and only with full hardware options.
        Transducer1RangeComboBox.Enabled = (bTemp = 2) And (CurrentFeatures_C4.FullHardwareOptions = True)
        CanEditTransducer1Cal = Transducer1FirstTime Or (CurrentFeatures_C4.FullHardwareOptions = True)

        '     FOR TRANSDUCER TWO
        I = 20525
        AddHWCFGItemsToComboBox(Transducer2ComboBox, HWCFG_Transducers)
        bTemp = C4_Memory(I)
        Transducer2ComboBox.SelectedItem = FindHWDescription(bTemp, HWCFG_Transducers)
        AddRangesToComboBox(Transducer2RangeComboBox)
        Transducer2RangeComboBox.Text = IIf(C4_Memory(I + 3) < 255, MemoryArrayToString(I + 3, 15), "")
        Transducer2CalNUD.Value = C4_Memory(I + 1) + C4_Memory(I + 2) * 256
        Transducer2FirstTime = (bTemp = 255)    'first time cal
        Transducer2ComboBox.Enabled = Transducer2FirstTime Or (CurrentFeatures_C4.FullHardwareOptions = True)
        Transducer2RangeComboBox.Enabled = (bTemp = 2) And (CurrentFeatures_C4.FullHardwareOptions = True)
        CanEditTransducer2Cal = Transducer2FirstTime Or (CurrentFeatures_C4.FullHardwareOptions = True)

        If CurrentFeatures_C4.FullHardwareOptions = True Then

            ' tables are printed on separate label to reduce visibility of % and mA for lithium table
            ' if old logger running, then tables will not exist, so check to see if they are programmed
            If C4_Memory(24577) < 255 And C4_Memory(24580) > 0 Then      'LITHIUM MORFIXED
                ' Shown only when the table's first byte is not 255 and its name byte is nonzero,
                ' so an unprogrammed table leaves the labels untouched.
                LithiumTableNameLabel.Text = MemoryArrayToString(24580, 30)
                ' Capacity is in tenths of Ah, and both temperatures are offset by 40 and printed
                ' with a sign. For example, 15 shows as -25 and 100 as +60. The byte at 24613 is
                ' also an offset from 24613 that picks the entry shown as the upper current. For
                ' example, a value of 5 reads 24618.
                LithiumTableParametersLabel.Text =
                            ((C4_Memory(24610) / 10) & "Ah,  ") &
                            ((C4_Memory(24611) - 40).ToString("+0;-0") & " .. ") &
                            ((C4_Memory(24612) - 40).ToString("+0;-0") & "°C,  ") &
                            ((C4_Memory(24614) / 10) & " .. ") &
                            ((C4_Memory(24613 + C4_Memory(24613)) / 10) & "mA")
            End If
            If C4_Memory(26625) < 255 And C4_Memory(26628) > 0 Then
                AlkalineTableNameLabel.Text = MemoryArrayToString(26628, 30)
                AlkalineTableParametersLabel.Text =
                            ((C4_Memory(26658) / 10) & "Ah,  ") &
                            ((C4_Memory(26659) - 40).ToString("+0;-0") & " .. ") &
                            ((C4_Memory(26660) - 40).ToString("+0;-0") & "°C,  ") &
                            ((C4_Memory(26662) / 10) & " .. ") &
                            ((C4_Memory(26661 + C4_Memory(26661)) / 10) & "mA")
            End If

            ' Takes bits 7, 5 and 3 as three characters, high bit first, then appends a five-digit
            ' binary string of 20561. For example, A8h gives "111".
            bTemp = C4_Memory(20563)
            strTemp = ""
            For bBit As Integer = 7 To 3 Step -2 'mask bit 0.           '3 instead of 1 to mask bit 0
                strTemp = strTemp & ((bTemp >> (bBit And 7)) And 1)
            Next
            DigitalInputDirTextBox.Text = strTemp & ConvertByteToBinaryString(C4_Memory(20561), 5)

            bTemp = C4_Memory(20564)
            strTemp = ""
            For bBit As Integer = 7 To 3 Step -2 'mask bit 0.           '3 instead of 1 to mask bit 0
                strTemp = strTemp & ((bTemp >> (bBit And 7)) And 1)
            Next
            DigitalInputLevelTextBox.Text = strTemp & ConvertByteToBinaryString(C4_Memory(20562), 5)

            AnalogInputDirTextBox.Text = ConvertByteToBinaryString(C4_Memory(20565), 8)
            AnalogInputLevelTextBox.Text = ConvertByteToBinaryString(C4_Memory(20566), 8)


            CompensateVoltageEnableTextBox.Text = ConvertByteToBinaryString(C4_Memory(20547), 8)

            ExpansionSignalsDirTextBox.Text = ConvertByteToBinaryString(C4_Memory(20567), 5)
            ExpansionSignalsLevelTextBox.Text = ConvertByteToBinaryString(C4_Memory(20568), 5)


            AddHWCFGItemsToComboBox(ExpansionBoardComboBox, HWCFG_Expansion)
            ' The expansion type decides how bytes 20570 to 20572 are read. They hold 8-channel
            ' calibration, transducer 3's block or regulo settings, depending on the board.
            Dim ExpEnum As C4S_EXP = C4_Memory(20569)
            ExpansionBoardComboBox.SelectedItem = FindHWDescription(ExpEnum, HWCFG_Expansion)
            '
            'DETERMINE CHANNEL 1 COMBOBOX
            '1. SET MAPPING BASED ON EXPANSION AND TRANSDUCER SELECTED
            BuildChannel1ComboBox(Channel1ComboBox, ExpansionBoardComboBox.SelectedIndex)
            ' The channel 1 list is rebuilt for the expansion board before its selection is
            ' refreshed, since the selection depends on the list.
            UpdateChannel1CBSelectedIndex()

            ShowExpansionGroupBox()
            Select Case ExpEnum
                Case C4S_EXP.UNIV8CH, C4S_EXP.GS4_HIRES, C4S_EXP.HART
                    Exp8ChVoltageCalNUD.Value = C4_Memory(20570)
                    Exp8ChOffsetCalNUD.Value = C4_Memory(20572)
                Case Else
                    ' For boards without these calibrations, both boxes are set to 255.
                    Exp8ChVoltageCalNUD.Value = 255
                    Exp8ChOffsetCalNUD.Value = 255
            End Select

            AddHWCFGItemsToComboBox(Transducer3ComboBox, HWCFG_Transducers)
            AddRangesToComboBox(Transducer3RangeComboBox)
            If ExpEnum = C4S_EXP.TDCR3 Or ExpEnum = C4S_EXP.REGULO Then
                I = 20572
                bTemp = C4_Memory(I)
                Transducer3ComboBox.SelectedItem = FindHWDescription(bTemp, HWCFG_Transducers)
                Transducer3RangeComboBox.Text = IIf(C4_Memory(I + 3) < 255, MemoryArrayToString(I + 3, 15), "")
                Transducer3RangeComboBox.Enabled = (bTemp = 2)
                Transducer3CalNUD.Value = C4_Memory(I + 1) + C4_Memory(I + 2) * 256
            Else
                ' Boards without a third transducer get index 1, an empty disabled range and the
                ' 26214 default calibration.
                Transducer3ComboBox.SelectedIndex = 1
                Transducer3RangeComboBox.Text = ""
                Transducer3RangeComboBox.Enabled = False
                Transducer3CalNUD.Value = 26214
            End If

            If ExpEnum = C4S_EXP.REGULO Or ExpEnum = C4S_EXP.PUMPCON Then
                bTemp = C4_Memory(20570)
                ReguloModeComboBox.SelectedIndex = bTemp And &H1
                bTemp = C4_Memory(20571)
                ' Pump control keeps only bit 5 of the options byte, and regulo clears bit 5. Bits
                ' 0 to 6 then map to items 0 to 6. For example, 25h checks only item 5 for pump
                ' control, and items 0 and 2 for regulo.
                If ExpEnum = C4S_EXP.PUMPCON Then bTemp = bTemp And &H20
                If ExpEnum = C4S_EXP.REGULO Then bTemp = bTemp And &HDF
                For nOption As Integer = 0 To 6
                    ReguloOptionsCheckedComboBox.SetItemChecked(nOption, (bTemp And 1 << nOption) > 0)
                Next
            Else
                ReguloModeComboBox.SelectedIndex = 0
                For nOption As Integer = 0 To ReguloOptionsCheckedComboBox.Items.Count - 1
                    ReguloOptionsCheckedComboBox.SetItemChecked(nOption, False)
                Next
            End If
            UpdateReguloOptionsCheckedComboBox()
            With MSFMModeComboBox
                .SelectedIndex = 0
                If ExpEnum = C4S_EXP.MSFM25 Then
                    ' Byte 20998 is the same byte loaded into HWMAP_Mapping(2) above. A zero there
                    ' on an MSFM25 board selects mode 1.
                    If C4_Memory(20998) = 0 Then .SelectedIndex = 1
                End If
            End With
            ' Runs only with full hardware options, after every expansion-related box has been
            ' filled.
            UpdateWarnings()
        End If

        OptionsCheckBox.Checked = True
        ' The form panel is enabled only after every control has been filled from memory.
        UpdateOptions()

        FormPanel.Enabled = True
        SerialNoTextBox.Focus()
    End Sub

    Private Sub AddRangesToComboBox(ByRef cb As ComboBox)
        ' Clearing first means repeated loads never duplicate the two entries.
        cb.Items.Clear()
        cb.Items.Add("100 m")
        cb.Items.Add("200 m")
    End Sub

    Private Sub GSMModemComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GSMModemComboBox.SelectedIndexChanged
        Dim bTemp As Byte = 0
        Dim bTemp2 As Byte = 0
        If GSMModemComboBox.Enabled Then
            ' The chosen modem is turned into two bytes with the same bit layout ReadHWEdit
            ' decodes. Entries not listed leave both bytes at 0, which checks items 0 and 1 and
            ' clears every other item.
            Dim ModemIndex As Short = ConvertCBIndexToHWCFG(GSMModemComboBox, HWCFG_GSMModem)
            Select Case ModemIndex
                Case 0
                    bTemp2 = 3                                      'no modem
                Case 2, 3
                    bTemp = 37                                      'TELIT SC63-R3
                Case 4, 5
                    bTemp = 73                                      'TELIT LE910C1-EUXD
                Case 6, 7
                    bTemp = 71                                      'TELIT  LE910C1-NFXD
                Case 32
                    bTemp2 = 4                                      'pakbus radio
                Case 41
                    bTemp = &H6F
                Case 42, 43, 44
                    ' For example, case 42 gives bTemp2 = 2 and bTemp = 73 = 49h. This checks item
                    ' 0, clears item 1, and checks items 2, 5 and 8.
                    bTemp2 = 2
                    bTemp = 73                                      'TELIT LE910C1-EUXD       LE910C1-EU
                Case 48
                    bTemp2 = 27
                Case 49
                    bTemp2 = 24
                Case 50
                    bTemp2 = 11
                Case 51
                    bTemp2 = 11
                Case 52
                    bTemp2 = 11
                Case 53
                    bTemp2 = 27
                Case 54
                    bTemp2 = 27
                Case 55
                    bTemp2 = 27
                Case 56
                    bTemp2 = 24
                Case 57
                    bTemp2 = 19
                Case 58
                    bTemp2 = 24
                Case 59
                    bTemp2 = 27
                Case 1, 33, 34, 35, 36, 37, 38, 39, 40, 45, 46, 47, 60, 61, 62, 63, 64, 65, 66, 67
            End Select

            With ModemConnectivityCheckedComboBox
                ' Items 0 and 1 are checked when their bits are clear, as in ReadHWEdit.
                .SetItemChecked(0, (bTemp2 And &H1) = 0)
                .SetItemChecked(1, (bTemp2 And &H2) = 0)
                .SetItemChecked(2, (bTemp And &H1) > 0)
                .SetItemChecked(3, (bTemp And &H2) > 0)
                .SetItemChecked(4, (bTemp And &H4) > 0)
                .SetItemChecked(5, (bTemp And &H8) > 0)
                .SetItemChecked(6, (bTemp And &H10) > 0)
                .SetItemChecked(7, (bTemp And &H20) > 0)
                .SetItemChecked(8, (bTemp And &H40) > 0)
                .SetItemChecked(9, (bTemp2 And &H4) > 0)
                .SetItemChecked(10, (bTemp2 And &H8) > 0)
                .SetItemChecked(11, (bTemp2 And &H10) > 0)
            End With
            UpdateModemConnectivityCheckedComboBox()
        End If
    End Sub

    Private Sub CPLDPowerCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CPLDPowerCheckBox.CheckedChanged
        ' Only acts while the box is enabled, so setting Checked from code on a disabled box
        ' queues nothing.
        If CPLDPowerCheckBox.Enabled Then
            'both a write and wait have to be added to the command queue as soft vs counters will start from last write into memory, not the point at which the write is actually executed
            C4_IOMemory(1017) = C4_IOMemory(1017) And &HFE Or IIf(CPLDPowerCheckBox.Checked, CByte(1), 0)
            ' Changes only bit 0 of IO byte 1017; VB applies And before Or. Three entries are
            ' queued in order: a command, the IO write of byte 1017, then a second command.
            Dim bCommand() As Byte = {77, 1, &HF0, 1}
            CommsQueue_AddCommand(bCommand, CommsEvent.None, 1)
            C4_CQAddIOWrite(1017, 1, CommsEvent.None, 1)
            bCommand = {77, 17, &HF0, 0}
            CommsQueue_AddCommand(bCommand, CommsEvent.None, 1)
        End If
    End Sub

    Private Sub Transducer1ComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Transducer1ComboBox.SelectedIndexChanged
        If Transducer1ComboBox.Enabled Then
            ' Only index 2 allows a range; any other type clears the range text and locks the box.
            Dim bRange200 As Boolean = (Transducer1ComboBox.SelectedIndex = 2)
            If bRange200 = False Then Transducer1RangeComboBox.Text = ""
            Transducer1RangeComboBox.Enabled = bRange200
            If Transducer1FirstTime Then
                Transducer1FirstTime = False
                Transducer1CalNUD.Value = 26214      '100ft cal value
            End If
            UpdateTransducerMapping(1, Transducer1ComboBox.SelectedIndex)
            ' Channel 1's selection depends on transducer 1, so it is refreshed after the mapping
            ' update.
            UpdateChannel1CBSelectedIndex()
        End If
    End Sub

    Private Sub Transducer2ComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Transducer2ComboBox.SelectedIndexChanged
        If Transducer2ComboBox.Enabled Then
            Dim bRange200 As Boolean = (Transducer2ComboBox.SelectedIndex = 2)
            If bRange200 = False Then Transducer2RangeComboBox.Text = ""
            Transducer2RangeComboBox.Enabled = bRange200
            If Transducer2FirstTime Then
                Transducer2FirstTime = False
                Transducer2CalNUD.Value = 26214      '100ft cal value
            End If
            UpdateTransducerMapping(2, Transducer2ComboBox.SelectedIndex)
        End If
    End Sub

    Private Sub Transducer3ComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Transducer3ComboBox.SelectedIndexChanged
        If Transducer3ComboBox.Enabled Then
            ' Transducer 3 has no first-time calibration default, unlike transducers 1 and 2.
            Dim bRange200 As Boolean = (Transducer3ComboBox.SelectedIndex = 2)
            If bRange200 = False Then Transducer3RangeComboBox.Text = ""
            Transducer3RangeComboBox.Enabled = bRange200
            UpdateTransducerMapping(3, Transducer3ComboBox.SelectedIndex)
        End If
    End Sub

    'When Transducer 1 or 2 or Regulo changes, hardware mapping has to change too
    Private Sub UpdateTransducerMapping(tdcrnum As Byte, tdcrtype As Short)
        ' DB receives every ExpansionOption output this method does not use. Nothing happens
        ' without full hardware options.
        Dim TDCRH As UShort, DB As Byte
        If CurrentFeatures_C4.FullHardwareOptions Then
            Dim i As Integer
            For i = 0 To 7
                ' If a slot already maps this transducer, a new nonzero type keeps it. Type 0
                ' instead restores that slot from the expansion board's default mapping. Only the
                ' first matching slot is changed.
                If HWMAP_Mapping(i) = tdcrnum Then
                    If tdcrtype <> 0 Then Exit Sub
                    Dim TDCRB(0 To 7) As Byte, TDCRM(0 To 7) As Byte
                    ExpansionOption(ExpansionBoardComboBox.SelectedIndex, ReguloModeComboBox.SelectedIndex, TDCRH, DB, DB, DB, DB, DB, DB, DB, TDCRB, TDCRM, DB, DB)
                    HWMAP_Mapping(i) = TDCRB(i)
                    UpdateChannelMappingAndShadow = True
                    Exit Sub
                End If
            Next
            ' Only transducers 1 and 2 get a slot here. Transducer 1 takes slot 0. Transducer 2
            ' takes slot 5 on expansion index 2, otherwise slot 3.
            If tdcrtype > 0 Then
                Select Case tdcrnum
                    Case 1
                        HWMAP_Mapping(0) = 1
                    Case 2
                        Select Case ExpansionBoardComboBox.SelectedIndex
                            Case 2
                                HWMAP_Mapping(5) = 2
                            Case Else
                                HWMAP_Mapping(3) = 2
                        End Select
                End Select
                UpdateChannelMappingAndShadow = True
            End If
        End If
    End Sub

    Private Sub UpdateWarnings()
        ' DB receives the ExpansionOption outputs that the warnings do not need.
        Dim DB As Byte, DIDirB As Byte, DILevelB As Byte, AIDirB As Byte, AILevelB As Byte, CVEB As Byte, ESDirB As Byte, ESLevelB As Byte

        Dim TDCRA(0 To 7) As Byte, TDCRM(0 To 7) As Byte, TMPH As UShort
        ExpansionOption(ExpansionBoardComboBox.SelectedIndex, ReguloModeComboBox.SelectedIndex, TMPH, DIDirB, DILevelB, AIDirB, AILevelB, CVEB, ESDirB, ESLevelB, TDCRA, TDCRM, DB, DB)


        'if logger has a fixed set of hardware, then all warnings must be hidden, otherwise all 3 conditions
        'must be met to display warning - present options, mapped options in CD memory and csv file.
        'hires board has cs4 over dir mapping, so warnings must be off for that combination

        UpdateWarning(DigitalInputDirWarningPictureBox, DigitalInputDirTextBox, DIDirB)
        ' Each warning icon is handed its text box and the byte ExpansionOption returned for that
        ' field, for the current expansion board and regulo mode.
        UpdateWarning(DigitalInputLevelWarningPictureBox, DigitalInputLevelTextBox, DILevelB)
        UpdateWarning(AnalogInputDirWarningPictureBox, AnalogInputDirTextBox, AIDirB)
        UpdateWarning(AnalogInputLevelWarningPictureBox, AnalogInputLevelTextBox, AILevelB)
        UpdateWarning(CompensateVoltageEnableWarningPictureBox, CompensateVoltageEnableTextBox, CVEB)
        UpdateWarning(ExpansionSignalsDirWarningPictureBox, ExpansionSignalsDirTextBox, ESDirB)
        UpdateWarning(ExpansionSignalsLevelWarningPictureBox, ExpansionSignalsLevelTextBox, ESLevelB)
    End Sub

End Class
