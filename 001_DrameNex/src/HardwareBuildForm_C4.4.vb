' Handles the hardware build dialog of a C4 unit: on Save it checks the chosen antenna against the
' selected modem bands, packs the controls' values into fixed offsets of the shared C4_Memory
' mirror, and queues those ranges for nonvolatile writing through C4_CQAddWrite. The configuration
' block gets a little-endian length and a CRC over its body. When an expansion choice sets
' UpdateChannelMappingAndShadow, the input mapping block and its second copy are rebuilt as well.
' Save and Cancel both close the form, and closing calls VrefOnOff(False).
Partial Class HardwareBuildForm_C4
    Inherits System.Windows.Forms.Form

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        'Save the hardware configuration stuff
        'Firstly check for conflicts between RF and Modem configuration
        Dim AlertText As String = ""
        ' Only antenna indexes 0 and 1 can raise a warning. Index 0 warns only if 3G items 1, 4 or
        ' 6 are checked. Index 1 always warns about 2G and adds a 3G line for items 1, 4 or 5.
        Select Case InternalAntComboBox.SelectedIndex
            Case 0  'Internal quad band antenna
                Dim S As String = ""
                If ModemConnectivityCheckedComboBox.Item(1) Then S += "800"
                ' The IIf adds " and " only after an earlier band, so items 1 and 6 give "800 and
                ' 2100".
                If ModemConnectivityCheckedComboBox.Item(4) Then S += IIf(S <> "", " and ", "") + "1700"
                If ModemConnectivityCheckedComboBox.Item(6) Then S += IIf(S <> "", " and ", "") + "2100"
                'if anything selected in S then we need a warning
                If S <> "" Then AlertText = "Internal Quad-band antenna does not support modem bands:" & vbNewLine & " - " & S & " for 3G connectivity"
            Case 1  'Internal tri band antenna
                'add internal tri band antenna to the list
                AlertText = "Internal Tri-band antenna does not support modem bands:" & vbNewLine
                AlertText += " - 1800 and 1900 for 2G connectivity"
                'Check for the other connectivity issues
                Dim S As String = ""
                If ModemConnectivityCheckedComboBox.Item(1) Then S += "800"
                If ModemConnectivityCheckedComboBox.Item(4) Then S += IIf(S <> "", " and ", "") + "1700"
                If ModemConnectivityCheckedComboBox.Item(5) Then S += IIf(S <> "", " and ", "") + "1900"
                If S <> "" Then AlertText += vbNewLine & " - " & S & " for 3G connectivity"
        End Select
        If AlertText <> "" Then
            ' Only Cancel aborts. Nothing has been written to C4_Memory yet at this point, so an
            ' aborted save leaves the mirror untouched.
            Dim MBResult As MsgBoxResult = MsgBox(AlertText, MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.Question)
            If MBResult = MsgBoxResult.Cancel Then Exit Sub
        End If

        Dim I, J As Short
        Dim bp As Byte
        Dim SerialNoL As ULong
        Dim Tmp As UShort
        Dim ByteVal As Byte
        Dim UpdateWitsVehicleTrack As Boolean

        'calculate the serial number and write it back into memory mirror
        I = 20484
        ' An empty serial sets only byte 20487 to &HFF and leaves 20484..20486 as they were.
        ' Otherwise four bytes are written low byte first, so 258 becomes 02 01 00 00.
        If SerialNoTextBox.Text = "" Then
            C4_Memory(I + 3) = &HFF
        Else
            SerialNoL = Val(SerialNoTextBox.Text)
            Do Until I = 20488
                C4_Memory(I) = SerialNoL And &HFF
                SerialNoL = SerialNoL >> 8
                I = I + 1
            Loop
        End If
        'Voltage Cal and current cal constants in mirror memory
        C4_Memory(20488) = VoltageCalNUD.Value
        ' The current calibration is stored times ten as a 16-bit little-endian value. For
        ' example, 12.5 becomes 125, written as 7D 00.
        Tmp = CurrentCalNUD.Value * 10
        C4_Memory(20489) = Tmp And &HFF
        C4_Memory(20490) = Tmp \ &H100
        ' The clock calibration is offset by 128 so that negative settings fit in a byte. For
        ' example, -5 is stored as 123.
        C4_Memory(20491) = ClockCalNUD.Value + 128
        'WIFI Type
        C4_Memory(20492) = ConvertCBIndexToHWCFG(WiFiComboBox, HWCFG_WiFi)
        'Modem type
        C4_Memory(20493) = ConvertCBIndexToHWCFG(GSMModemComboBox, HWCFG_GSMModem)
        'Modem Connectivity Check box and Modem Swap (Live)
        With ModemConnectivityCheckedComboBox
            ' Bit 7 of 20494 is kept. Bits 0 to 6 come from items 2 to 8 in order.
            bp = C4_Memory(20494) And Not &H7F
            bp += IIf(.Item(2), Bit0, 0)
            bp += IIf(.Item(3), Bit1, 0)
            bp += IIf(.Item(4), Bit2, 0)
            bp += IIf(.Item(5), Bit3, 0)
            bp += IIf(.Item(6), Bit4, 0)
            bp += IIf(.Item(7), Bit5, 0)
            bp += IIf(.Item(8), Bit6, 0)
            C4_Memory(20494) = bp

            ' Bits 5 to 7 of 20543 are kept. Items 0 and 1 are inverted, so their bits are set
            ' when the item is unchecked. Items 9 to 11 map to bits 2 to 4.
            bp = C4_Memory(20543) And Not &H1F
            bp += IIf(.Item(0), 0, Bit0)
            bp += IIf(.Item(1), 0, Bit1)
            bp += IIf(.Item(9), Bit2, 0)
            bp += IIf(.Item(10), Bit3, 0)
            bp += IIf(.Item(11), Bit4, 0)
            C4_Memory(20543) = bp
        End With

        J = 20495
        'Is there an IMEI serial number to write ?
        If ModemIMEITextBox.Text = "" Then
            'no, mark the last byte as FF
            C4_Memory(J + 6) = &HFF
        Else
            ' The IMEI is written as seven little-endian bytes at 20495..20501. An empty box marks
            ' only 20501 with &HFF.
            SerialNoL = Val(ModemIMEITextBox.Text)
            Do Until J = 20502
                C4_Memory(J) = SerialNoL And &HFF
                SerialNoL = SerialNoL >> 8
                J = J + 1
            Loop
        End If

        'Accel type
        C4_Memory(20502) = ConvertCBIndexToHWCFG(AccelerometerComboBox, HWCFG_Accelerometer)
        'NFC Type
        C4_Memory(20503) = ConvertCBIndexToHWCFG(NFCComboBox, HWCFG_NFC)
        ' Bit 5 of the old byte is read before 20504 is overwritten. The later step that clears
        ' byte 2799 depends on this earlier value.
        UpdateWitsVehicleTrack = (C4_Memory(20504) And Bit5) > 0
        bp = InternalAntComboBox.SelectedIndex
        ' The antenna index goes into the 3-bit field at bits 2 to 4, and index 4 is stored as
        ' code 7.
        If bp = 4 Then bp = 7
        ' The byte packs each setting into its own field: bit 0 magnetic sensor, bit 1 local
        ' comms, bits 2 to 4 antenna, bit 5 switching converter, bit 6 WITS, bit 7 external
        ' antenna. Each single-bit field takes index 0 or 1.
        C4_Memory(20504) = MagneticSensorComboBox.SelectedIndex * 1 + LocalCommsComboBox.SelectedIndex * 2 + (bp << 2) + SwitchingConverterComboBox.SelectedIndex * 32 + WITSComboBox.SelectedIndex * 64 + ExternalAntComboBox.SelectedIndex * 128
        'Back up Cell 
        Dim CellText As String = BackupCellComboBox.Text
        ' VB names are case-insensitive, so i is the same variable as I. Only the text after the
        ' first comma is parsed, so "X, 3.6" stores 36.
        i = InStr(CellText, ",")
        If i > 0 Then CellText = Trim(Mid(CellText, i + 1))
        C4_Memory(20548) = Val(CellText) * 10
        'Temperature type
        C4_Memory(20505) = ConvertCBIndexToHWCFG(InternalTempComboBox, HWCFG_Temperature)
        'Display Type
        C4_Memory(20506) = ConvertCBIndexToHWCFG(DisplayComboBox, HWCFG_Display)
        'MCR Bypass information
        SerialNoL = Val("&H" & Strings.Left(MCRBypassTextBox.Text & "FFFFFF", 6))
        ' The hex text is padded with F to six digits and stored big-endian. For example, "12"
        ' becomes 12FFFF, written as 12 FF FF.
        C4_Memory(20549) = SerialNoL >> 16
        C4_Memory(20550) = (SerialNoL >> 8) And &HFF
        C4_Memory(20551) = SerialNoL And &HFF

        'Transducer data structures
        J = 20507
        'First channel
        C4_Memory(J) = ConvertCBIndexToHWCFG(Transducer1ComboBox, HWCFG_Transducers)
        ' Each transducer record holds a type byte, a 16-bit calibration (low byte first), then a
        ' 15-character range name padded with nulls. Records start 18 bytes apart, at 20507 and
        ' 20525.
        StringToMemoryArray(Transducer1RangeComboBox.Text.PadRight(15, ControlChars.NullChar), J + 3)
        C4_Memory(J + 1) = Transducer1CalNUD.Value And &HFFS
        C4_Memory(J + 2) = Transducer1CalNUD.Value \ &H100
        J = 20525
        C4_Memory(J) = ConvertCBIndexToHWCFG(Transducer2ComboBox, HWCFG_Transducers)
        StringToMemoryArray(Transducer2RangeComboBox.Text.PadRight(15, ControlChars.NullChar), J + 3)
        C4_Memory(J + 1) = Transducer2CalNUD.Value And &HFFS
        C4_Memory(J + 2) = Transducer2CalNUD.Value \ &H100

        If CurrentFeatures_C4.FullHardwareOptions Then
            ByteVal = ConvertBinaryStringToByte(DigitalInputDirTextBox.Text)
            ' Input bits 0 to 4 go to 20561 unchanged. Bits 5, 6 and 7 are spread to bits 3, 5 and
            ' 7 of 20563, because 1 << (i*2-7) gives 8, 32 and 128. So &HE0 stores 168.
            C4_Memory(20561) = ByteVal And &H1F
            bp = 0
            For i = 5 To 7
                bp += IIf((ByteVal And 1 << i) > 0, 1 << (i * 2 - 7), 0)
            Next
            C4_Memory(20563) = bp
            ByteVal = ConvertBinaryStringToByte(DigitalInputLevelTextBox.Text)
            C4_Memory(20562) = ByteVal And &H1F
            bp = 0
            For i = 5 To 7
                bp += IIf((ByteVal And 1 << i) > 0, 1 << (i * 2 - 7), 0)
            Next
            C4_Memory(20564) = bp
            C4_Memory(20565) = ConvertBinaryStringToByte(AnalogInputDirTextBox.Text)
            C4_Memory(20566) = ConvertBinaryStringToByte(AnalogInputLevelTextBox.Text)
            C4_Memory(20547) = ConvertBinaryStringToByte(CompensateVoltageEnableTextBox.Text)
            C4_Memory(20567) = ConvertBinaryStringToByte(ExpansionSignalsDirTextBox.Text)
            C4_Memory(20568) = ConvertBinaryStringToByte(ExpansionSignalsLevelTextBox.Text)
            Dim ExpID As Short = ConvertCBIndexToHWCFG(ExpansionBoardComboBox, HWCFG_Expansion)
            C4_Memory(20569) = ExpID
            Select Case ExpID
                Case 0
                ' These expansion IDs store both calibration constants as single bytes with zeroed
                ' high bytes.
                Case 1, 7, 17
                    'Mouse cal constants
                    C4_Memory(20570) = Exp8ChVoltageCalNUD.Value
                    C4_Memory(20571) = 0
                    C4_Memory(20572) = Exp8ChOffsetCalNUD.Value
                    C4_Memory(20573) = 0
                ' ID 3 gets only the third transducer, ID 5 only the output settings, and ID 4
                ' gets both. For ID 3, 20570 is zeroed.
                Case 3, 4, 5
                    'Transducer 3 data structure 
                    If ExpID = 3 Or ExpID = 4 Then
                        J = 20572
                        C4_Memory(J) = ConvertCBIndexToHWCFG(Transducer3ComboBox, HWCFG_Transducers)
                        StringToMemoryArray(Transducer3RangeComboBox.Text.PadRight(15, ControlChars.NullChar), J + 3)
                        C4_Memory(J + 1) = Transducer3CalNUD.Value And &HFFS
                        C4_Memory(J + 2) = Transducer3CalNUD.Value \ &H100
                    End If
                    '4x Output board 
                    If ExpID = 4 Or ExpID = 5 Then
                        C4_Memory(20570) = ReguloModeComboBox.SelectedIndex
                        C4_Memory(20571) = ParseReguloOptionsCCB()
                    Else
                        C4_Memory(20570) = 0     'disable all the regulo outputs
                    End If
                ' This is the only case here that sets UpdateChannelMappingAndShadow. It makes the
                ' save rebuild the mapping blocks further down.
                Case 9
                    'Set the shadow channel for ENC2 hardwiring
                    HWMAP_Mapping(2) = IIf(MSFMModeComboBox.SelectedIndex = 1, MapHW.GPI, MapHW.ENC2)
                    UpdateChannelMappingAndShadow = True

            End Select

        End If

        'Work out the CRC and update the length of the config block
        C4_Memory(20480) = HWCFG_Length And &HFF
        ' HWCFG_Length counts the 4-byte header at 20480..20483. The CRC therefore covers the
        ' HWCFG_Length-4 body bytes from 20484, and it must be computed after every body byte
        ' above has been written.
        C4_Memory(20481) = HWCFG_Length \ &H100
        'Update the CRC
        SerialNoL = CRC_8408_Array(C4_Memory, 20484, HWCFG_Length - 4)
        C4_Memory(20482) = SerialNoL And &HFF
        C4_Memory(20483) = SerialNoL \ &H100
        'Write the code to nonvolatile
        C4_CQAddWrite(20484, HWCFG_Length - 4, EventHandlerTypes.CommsEvent.None, 1)
        'update the length and CRC in the logger_parameters model if features set completely known
        If CurrentFeatures_C4.FullHardwareOptions Then
            ' The length and CRC header is queued only when the full feature set is known.
            ' Otherwise only the body is written.
            C4_CQAddWrite(20480, 4, EventHandlerTypes.CommsEvent.None, 1)
        End If

        'Update the input mapping structure if required
        If UpdateChannelMappingAndShadow Then
            ' The mapping block uses the same layout as the configuration block: length at 20992
            ' (low byte first), CRC at 20994, then the body from 20996. Its body holds mapping,
            ' then shadow, then pullup, then debounce.
            Tmp = C4_Memory(20992) + C4_Memory(20993) * 256
            'Update the mirror memory of the nonvolatile parameters
            For i = 0 To 7
                C4_Memory(20996 + i) = HWMAP_Mapping(i)
                C4_Memory(21004 + i) = HWMAP_Shadow(i)
            Next
            C4_Memory(21012) = HWMAP_Pullup
            C4_Memory(21013) = HWMAP_Debounce
            'Write the block to NV
            C4_CQAddWrite(20996, Tmp - 4, EventHandlerTypes.CommsEvent.None, 1)
            'update the CRC
            SerialNoL = CRC_8408_Array(C4_Memory, 20996, Tmp - 4)
            ' The CRC is stored low byte first, directly ahead of the body it covers.
            C4_Memory(20994) = SerialNoL And &HFF
            C4_Memory(20995) = SerialNoL \ &H100
            'Write the CRC
            C4_CQAddWrite(20994, 2, EventHandlerTypes.CommsEvent.None, 1)

            ' The second copy places shadow first at 184 and mapping at 196. The two writes cover
            ' 184..191 and 194..203, which leaves 192 and 193 unwritten.
            For i = 0 To 7
                C4_Memory(184 + i) = HWMAP_Shadow(i)
                C4_Memory(196 + i) = HWMAP_Mapping(i)
            Next
            C4_Memory(194) = HWMAP_Pullup
            C4_Memory(195) = HWMAP_Debounce
            C4_CQAddWrite(184, 8, EventHandlerTypes.CommsEvent.None, 1)
            C4_CQAddWrite(194, 10, EventHandlerTypes.CommsEvent.None, 1)
        End If

        'Save the switching settings
        If UpdateWitsVehicleTrack And (SwitchingConverterComboBox.SelectedIndex = 0) Then
            ' Byte 2799 is cleared only when the old byte had bit 5 set and the switching
            ' converter index is now 0.
            C4_Memory(2799) = 0
            C4_CQAddWrite(2799, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If

        Me.Close()

    End Sub


    Private Sub CancelButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton1.Click
        ' Cancel closes without touching C4_Memory. The FormClosing handler still runs.
        Me.Close()
    End Sub

    Private Sub HardwareBuildForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        VrefOnOff(False)
    End Sub


    Private Sub DigitalInputDirTextBox_TextChanged(ByVal sender As System.Windows.Forms.TextBox, ByVal e As System.EventArgs) Handles DigitalInputLevelTextBox.TextChanged, DigitalInputDirTextBox.TextChanged, ExpansionSignalsLevelTextBox.TextChanged, ExpansionSignalsDirTextBox.TextChanged, AnalogInputLevelTextBox.TextChanged, AnalogInputDirTextBox.TextChanged, CompensateVoltageEnableTextBox.TextChanged
        ' This one handler serves all seven bit-pattern boxes. Changes made while a box is
        ' disabled do not refresh the warnings.
        If sender.Enabled = False Then Exit Sub
        UpdateWarnings()
    End Sub


End Class
