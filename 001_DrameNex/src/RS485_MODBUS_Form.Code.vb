Partial Public Class RS485_MODBUS_Form
    Inherits System.Windows.Forms.Form

    ' Layout of the configuration bytes edited here.
    ' COMMS_CONFIG (258): bits 0-1 bus 1 serial rate, bits 2-3 bus 1 parity, bit 4 bus 1 NULL
    '   wake-up, bits 5-6 bus 2 serial rate, bit 7 bus 2 NULL wake-up.
    ' SETUP1 (277+6ch): bit 0 RS-485 bus (0 = bus 1, 1 = bus 2), bits 1-2 power output,
    '   bits 3-5 sensor, bit 6 command (0 = 3, 1 = 4), bit 7 index.
    ' SETUP2 (281+6ch): bits 0-2 data type, bit 3 signed, bits 4-5 scale, bits 6-7 sample.
    Private ReadOnly SerialRates() As String = {"2400", "4800", "9600", "19200"}
    ''' <summary>
    ''' The position of each entry in these lists is the value kept in its configuration bits. Load
    ''' selects by that index and OKButton_Click writes the index back, so reordering entries
    ''' changes what gets stored.
    ''' </summary>
    Private ReadOnly Commands() As String = {"3", "4"}
    ''' <summary>
    ''' Sensor index 0 marks a channel as unused. Any higher index counts as used. An empty
    ''' selection (-1) also counts as unused in every test below.
    ''' </summary>
    Private Const SENSOR_NOTUSED As Integer = 0
    ''' <summary>
    ''' Upper bound checked by ValidID. It is also shown in place of a stored slave id of 0 or one
    ''' above this value.
    ''' </summary>
    Private Const MAXSLAVEID As Integer = 247

    Private Sub RS485_MODBUS_Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = My.Application.Info.ProductName & " - RS-485 & MODBUS"

        ' Each array is ordered by channel 0 to 7. The event handlers find the channel with
        ' Array.IndexOf on these arrays, so a control listed out of place would edit the wrong
        ' channel.
        BusComboBoxes = New ComboBox() {RLink1ComboBox, RLink2ComboBox, RLink3ComboBox, RLink4ComboBox, RLink5ComboBox, RLink6ComboBox, RLink7ComboBox, RLink8ComboBox}
        PowerComboxBoxes = New ComboBox() {Power1ComboBox, Power2ComboBox, Power3ComboBox, Power4ComboBox, Power5ComboBox, Power6ComboBox, Power7ComboBox, Power8ComboBox}
        PowerWarningPictureBoxes = New PictureBox() {PowerWarning1PictureBox, PowerWarning2PictureBox, PowerWarning3PictureBox, PowerWarning4PictureBox, PowerWarning5PictureBox, PowerWarning6PictureBox, PowerWarning7PictureBox, PowerWarning8PictureBox}
        IDTextBoxes = New TextBox() {ID1TextBox, ID2TextBox, ID3TextBox, ID4TextBox, ID5TextBox, ID6TextBox, ID7TextBox, ID8TextBox}
        SensorComboBoxes = New ComboBox() {Sensor1ComboBox, Sensor2ComboBox, Sensor3ComboBox, Sensor4ComboBox, Sensor5ComboBox, Sensor6ComboBox, Sensor7ComboBox, Sensor8ComboBox}
        CommandComboBoxes = New ComboBox() {Command1ComboBox, Command2ComboBox, Command3ComboBox, Command4ComboBox, Command5ComboBox, Command6ComboBox, Command7ComboBox, Command8ComboBox}
        AddressTextBoxes = New TextBox() {Address1TextBox, Address2TextBox, Address3TextBox, Address4TextBox, Address5TextBox, Address6TextBox, Address7TextBox, Address8TextBox}
        DataTypeComboBoxes = New ComboBox() {DataType1ComboBox, DataType2ComboBox, DataType3ComboBox, DataType4ComboBox, DataType5ComboBox, DataType6ComboBox, DataType7ComboBox, DataType8ComboBox}
        SignedCheckBoxes = New CheckBox() {Signed1CheckBox, Signed2CheckBox, Signed3CheckBox, Signed4CheckBox, Signed5CheckBox, Signed6CheckBox, Signed7CheckBox, Signed8CheckBox}
        ScaleComboBoxes = New ComboBox() {Scale1ComboBox, Scale2ComboBox, Scale3ComboBox, Scale4ComboBox, Scale5ComboBox, Scale6ComboBox, Scale7ComboBox, Scale8ComboBox}
        SampleComboBoxes = New ComboBox() {Sample1ComboBox, Sample2ComboBox, Sample3ComboBox, Sample4ComboBox, Sample5ComboBox, Sample6ComboBox, Sample7ComboBox, Sample8ComboBox}
        IndexCheckBoxes = New CheckBox() {Index1CheckBox, Index2CheckBox, Index3CheckBox, Index4CheckBox, Index5CheckBox, Index6CheckBox, Index7CheckBox, Index8CheckBox}
        SerialRateComboBoxes = New ComboBox() {SerialRate1ComboBox, SerialRate2ComboBox}
        ParityComboBoxes = New ComboBox() {Parity1ComboBox, Parity2ComboBox}
        WakeupCheckBoxes = New CheckBox() {Wakeup1CheckBox, Wakeup2CheckBox}

        ControlOutputs = New String() {"None", "Output 1", "Output 2", "Output 3"}
        Sensors = New String() {"Not used", "MODBUS sensor"}
        Scalers = New String() {"x1", "x0.1", "x0.01", "x0.001"}
        DataTypes = New String() {"16-bit integer", "32-bit integer", "32-bit float"}
        ' Signed(i) says whether data type i may carry the signed bit: both integer types can, the
        ' float cannot. It must keep the same length and order as DataTypes.
        Signed = New Boolean() {True, True, False}
        Samples = New String() {"Spot", "Average", "Minimum", "Maximum"}
        Parities = New String() {"None", "Odd", "Even"}
        ' One message per channel, read when its warning icon is clicked. It is sized before the
        ' channel loop because filling the power boxes raises handlers that write into it.
        ReDim PowerWarnings(7)

        ' Bus settings
        Dim cc As Byte = ConfigMemory(COMMS_CONFIG)
        For bus As Integer = 0 To 1
            SerialRateComboBoxes(bus).Items.Clear()
            SerialRateComboBoxes(bus).Items.AddRange(SerialRates)
            ParityComboBoxes(bus).Items.Clear()
            ParityComboBoxes(bus).Items.AddRange(Parities)
        Next
        ' Example: cc = &H35 gives bus 1 rate index 1 (4800), parity 1 (Odd), wake-up checked, bus
        ' 2 rate index 1 (4800) and bus 2 wake-up clear. Two-bit rate fields always land inside
        ' the four serial rates.
        SerialRateComboBoxes(0).SelectedIndex = cc And &H3
        ' The parity field holds 0 to 3 but only three parities exist, so a stored 3 shows as
        ' Even.
        ParityComboBoxes(0).SelectedIndex = Math.Min((cc >> 2) And &H3, Parities.Length - 1)
        WakeupCheckBoxes(0).Checked = (cc And &H10) <> 0
        SerialRateComboBoxes(1).SelectedIndex = (cc >> 5) And &H3
        ' The byte has no parity bits for bus 2, so its box always shows None.
        ParityComboBoxes(1).SelectedIndex = 0
        WakeupCheckBoxes(1).Checked = (cc And &H80) <> 0
        ' Only bus 1 has a parity setting, and only where the logger supports it.
        ParityComboBoxes(0).Enabled = CurrentFeatures_C4.RS485_Bus1_Parity
        ' Forcing None here means OK writes zero into bits 2-3 when the logger lacks bus 1 parity.
        If Not CurrentFeatures_C4.RS485_Bus1_Parity Then ParityComboBoxes(0).SelectedIndex = 0
        ParityComboBoxes(1).Enabled = False

        ' Channel settings
        For ch As Integer = 0 To 7
            ' Each channel's bytes sit CHANBLOCKSIZE apart, counted from channel 0's.
            Dim s1 As Byte = ConfigMemory(CH0_SETUP1 + ch * CHANBLOCKSIZE)
            Dim s2 As Byte = ConfigMemory(CH0_SETUP2 + ch * CHANBLOCKSIZE)
            FillComboBox(BusComboBoxes(ch), New String() {"1", "2"}, s1 And &H1)
            FillComboBox(PowerComboxBoxes(ch), ControlOutputs, (s1 >> 1) And &H3)
            FillComboBox(CommandComboBoxes(ch), Commands, (s1 >> 6) And &H1)
            ' The data type field holds 0 to 7, but only three types exist. FillComboBox shows
            ' values 3 to 7 as the first type.
            FillComboBox(DataTypeComboBoxes(ch), DataTypes, s2 And &H7)
            FillComboBox(ScaleComboBoxes(ch), Scalers, (s2 >> 4) And &H3)
            FillComboBox(SampleComboBoxes(ch), Samples, (s2 >> 6) And &H3)
            IndexCheckBoxes(ch).Checked = (s1 And &H80) <> 0
            SignedCheckBoxes(ch).Checked = (s2 And &H8) <> 0
            ' The signed box is checked from the stored bit first, so this call can then clear it
            ' when the type or logger cannot be signed. Its Enabled state is settled again by
            ' UpdateRow once the sensor box is filled.
            UpdateSigned(ch)
            Dim id As Byte = ConfigMemory(CH0_SLAVEID + ch * CHANBLOCKSIZE)
            ' Example: a stored 0 or 250 shows 247, while a stored 12 shows 12.
            IDTextBoxes(ch).Text = CStr(IIf(id = 0 Or id > MAXSLAVEID, MAXSLAVEID, id))
            ' High byte times 256 plus low byte. For example, 1 and 4 give 260, so the text is
            ' always 0 to 65535.
            AddressTextBoxes(ch).Text = CStr(ConfigMemory(CH0_ADD_H + ch * CHANBLOCKSIZE) * 256 + ConfigMemory(CH0_ADD_L + ch * CHANBLOCKSIZE))
            ' The sensor goes last: it enables or disables the rest of the row.
            FillComboBox(SensorComboBoxes(ch), Sensors, (s1 >> 3) And &H7)
            UpdateRow(ch)
            UpdatePowerWarning(ch)
        Next
        ' OK stays disabled while any used channel has an invalid id or address.
        UpdateOKButton()
    End Sub

    ' Fills a list and selects index, falling back to the first entry when out of range.
    Private Sub FillComboBox(ByVal cb As ComboBox, ByVal items() As String, ByVal index As Integer)
        ' Clearing first keeps repeated fills from duplicating entries. Setting SelectedIndex
        ' raises the box's SelectedIndexChanged handler during Load.
        cb.Items.Clear()
        cb.Items.AddRange(items)
        ' Callers pass masked values, which are never negative, so only the upper end needs the
        ' fallback.
        cb.SelectedIndex = If(index < items.Length, index, 0)
    End Sub

    ' The data type decides whether the value can be signed; the logger must support it too.
    Private Sub UpdateSigned(ByVal ch As Integer)
        Dim dt As Integer = DataTypeComboBoxes(ch).SelectedIndex
        ' AndAlso keeps Signed(dt) from being read with dt = -1 when nothing is selected. Example:
        ' dt = 2 (float) gives False, so the box is cleared and disabled.
        Dim CanBeSigned As Boolean = dt >= 0 AndAlso Signed(dt) AndAlso CurrentFeatures_C4.MODBUS_Signed
        ' A cleared box makes OKButton_Click write bit 3 of SETUP2 as 0.
        If Not CanBeSigned Then SignedCheckBoxes(ch).Checked = False
        SignedCheckBoxes(ch).Enabled = CanBeSigned And SensorComboBoxes(ch).SelectedIndex > SENSOR_NOTUSED
    End Sub

    ' An unused channel has nothing else to set.
    Private Sub UpdateRow(ByVal ch As Integer)
        ' An unused channel's controls are disabled but keep their values, which OKButton_Click
        ' still packs into the setup bytes.
        Dim used As Boolean = SensorComboBoxes(ch).SelectedIndex > SENSOR_NOTUSED
        BusComboBoxes(ch).Enabled = used
        PowerComboxBoxes(ch).Enabled = used
        IDTextBoxes(ch).Enabled = used
        CommandComboBoxes(ch).Enabled = used
        AddressTextBoxes(ch).Enabled = used
        DataTypeComboBoxes(ch).Enabled = used
        ScaleComboBoxes(ch).Enabled = used
        SampleComboBoxes(ch).Enabled = used
        IndexCheckBoxes(ch).Enabled = used
        UpdateSigned(ch)
        UpdatePowerWarning(ch)
    End Sub

    ' A powered sensor needs the output's warm-up time (0.1 s units at 108 for output 1, 107 for
    ' output 2), which is set in Control Outputs.
    Private Sub UpdatePowerWarning(ByVal ch As Integer)
        Dim output As Integer = PowerComboxBoxes(ch).SelectedIndex
        ' Resetting first hides the icon once the condition no longer holds.
        PowerWarnings(ch) = ""
        If SensorComboBoxes(ch).SelectedIndex > SENSOR_NOTUSED Then
            ' Index 1 is Output 1 and index 2 is Output 2. None (0) and Output 3 are never
            ' checked, so they never raise the warning.
            If (output = 1 AndAlso ConfigMemory(108) = 0) Or (output = 2 AndAlso ConfigMemory(107) = 0) Then
                PowerWarnings(ch) = "Control output " & output & " has no warm-up time, so the sensor may not be ready when read." & vbCrLf & "Set the warm-up time in Control Outputs."
            End If
        End If
        ' The icon is visible exactly when there is a message for the click handler to show.
        PowerWarningPictureBoxes(ch).Visible = PowerWarnings(ch) <> ""
    End Sub

    Private Function ValidAddress(ByVal tb As TextBox) As Boolean
        ' Val of a digit-only text is never negative, so the accepted range is 0 to 65535, which
        ' fits the two address bytes. For example, "65536" fails.
        Return tb.Text <> "" AndAlso Val(tb.Text) <= 65535
    End Function

    Private Function ValidID(ByVal tb As TextBox) As Boolean
        ' Accepts 1 to 247. An empty text, "0" or "248" turns the box pink and blocks OK for a
        ' used channel.
        Return tb.Text <> "" AndAlso Val(tb.Text) >= 1 AndAlso Val(tb.Text) <= MAXSLAVEID
    End Function

    Private Sub UpdateOKButton()
        Dim ok As Boolean = True
        For ch As Integer = 0 To 7
            ' Unused channels never block OK, whatever their text boxes hold.
            If SensorComboBoxes(ch).SelectedIndex > SENSOR_NOTUSED Then
                If Not ValidAddress(AddressTextBoxes(ch)) Or Not ValidID(IDTextBoxes(ch)) Then ok = False
            End If
        Next
        OKButton.Enabled = ok
    End Sub

    Private Sub SensorComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sensor1ComboBox.SelectedIndexChanged, Sensor2ComboBox.SelectedIndexChanged, Sensor3ComboBox.SelectedIndexChanged, Sensor4ComboBox.SelectedIndexChanged, Sensor5ComboBox.SelectedIndexChanged, Sensor6ComboBox.SelectedIndexChanged, Sensor7ComboBox.SelectedIndexChanged, Sensor8ComboBox.SelectedIndexChanged
        ' Returns while Load has not yet built the arrays, so a change raised before then does
        ' nothing.
        If SensorComboBoxes Is Nothing Then Exit Sub
        UpdateRow(Array.IndexOf(SensorComboBoxes, sender))
        UpdateOKButton()
    End Sub

    Private Sub DataTypeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataType1ComboBox.SelectedIndexChanged, DataType2ComboBox.SelectedIndexChanged, DataType3ComboBox.SelectedIndexChanged, DataType4ComboBox.SelectedIndexChanged, DataType5ComboBox.SelectedIndexChanged, DataType6ComboBox.SelectedIndexChanged, DataType7ComboBox.SelectedIndexChanged, DataType8ComboBox.SelectedIndexChanged
        ' SensorComboBoxes is checked as well because UpdateSigned reads it.
        If DataTypeComboBoxes Is Nothing Or SensorComboBoxes Is Nothing Then Exit Sub
        UpdateSigned(Array.IndexOf(DataTypeComboBoxes, sender))
    End Sub

    Private Sub PowerComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Power1ComboBox.SelectedIndexChanged, Power2ComboBox.SelectedIndexChanged, Power3ComboBox.SelectedIndexChanged, Power4ComboBox.SelectedIndexChanged, Power5ComboBox.SelectedIndexChanged, Power6ComboBox.SelectedIndexChanged, Power7ComboBox.SelectedIndexChanged, Power8ComboBox.SelectedIndexChanged
        If PowerComboxBoxes Is Nothing Or SensorComboBoxes Is Nothing Then Exit Sub
        UpdatePowerWarning(Array.IndexOf(PowerComboxBoxes, sender))
    End Sub

    Private Sub PowerWarningPictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PowerWarning1PictureBox.Click, PowerWarning2PictureBox.Click, PowerWarning3PictureBox.Click, PowerWarning4PictureBox.Click, PowerWarning5PictureBox.Click, PowerWarning6PictureBox.Click, PowerWarning7PictureBox.Click, PowerWarning8PictureBox.Click
        ' The icon is only visible when UpdatePowerWarning left a non-empty message for this
        ' channel.
        MsgBox(PowerWarnings(Array.IndexOf(PowerWarningPictureBoxes, sender)), vbExclamation)
    End Sub

    ''' <summary>
    ''' Setting Handled drops the character, so only digits and characters below space, such as
    ''' Backspace, reach the box.
    ''' </summary>
    Private Sub NumberTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Address1TextBox.KeyPress, Address2TextBox.KeyPress, Address3TextBox.KeyPress, Address4TextBox.KeyPress, Address5TextBox.KeyPress, Address6TextBox.KeyPress, Address7TextBox.KeyPress, Address8TextBox.KeyPress, ID1TextBox.KeyPress, ID2TextBox.KeyPress, ID3TextBox.KeyPress, ID4TextBox.KeyPress, ID5TextBox.KeyPress, ID6TextBox.KeyPress, ID7TextBox.KeyPress, ID8TextBox.KeyPress
        'Allow only digits and control keys
        e.Handled = Not (e.KeyChar < " "c Or Char.IsDigit(e.KeyChar))
    End Sub

    Private Sub AddressTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Address1TextBox.TextChanged, Address2TextBox.TextChanged, Address3TextBox.TextChanged, Address4TextBox.TextChanged, Address5TextBox.TextChanged, Address6TextBox.TextChanged, Address7TextBox.TextChanged, Address8TextBox.TextChanged
        Dim tb As TextBox = CType(sender, TextBox)
        ' A pink background flags an invalid text even on an unused row, although UpdateOKButton
        ' ignores that row.
        tb.BackColor = If(ValidAddress(tb), SystemColors.Window, Color.MistyRose)
        ' AddressTextBoxes is assigned after IDTextBoxes and SensorComboBoxes in Load. Once it is
        ' set, every array that UpdateOKButton reads exists.
        If AddressTextBoxes IsNot Nothing Then UpdateOKButton()
    End Sub

    Private Sub IDTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ID1TextBox.TextChanged, ID2TextBox.TextChanged, ID3TextBox.TextChanged, ID4TextBox.TextChanged, ID5TextBox.TextChanged, ID6TextBox.TextChanged, ID7TextBox.TextChanged, ID8TextBox.TextChanged
        Dim tb As TextBox = CType(sender, TextBox)
        tb.BackColor = If(ValidID(tb), SystemColors.Window, Color.MistyRose)
        If AddressTextBoxes IsNot Nothing Then UpdateOKButton()
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' This packs the same layout that Load decodes. Example: rate 2, parity 1, bus 1 wake-up
        ' on, bus 2 rate 3 and bus 2 wake-up off give 2 + 4 + 16 + 96 = 118 (&H76).
        Dim cc As Integer = (SerialRateComboBoxes(0).SelectedIndex And &H3) Or ((ParityComboBoxes(0).SelectedIndex And &H3) << 2) Or _
                            If(WakeupCheckBoxes(0).Checked, &H10, 0) Or ((SerialRateComboBoxes(1).SelectedIndex And &H3) << 5) Or _
                            If(WakeupCheckBoxes(1).Checked, &H80, 0)
        ConfigMemory(COMMS_CONFIG) = CByte(cc)
        For ch As Integer = 0 To 7
            Dim b As Integer = ch * CHANBLOCKSIZE
            ' Example: bus 2, Output 1, MODBUS sensor, command 4 and index off give 1 + 2 + 8 + 64
            ' = 75 (&H4B).
            Dim s1 As Integer = (BusComboBoxes(ch).SelectedIndex And &H1) Or ((PowerComboxBoxes(ch).SelectedIndex And &H3) << 1) Or _
                                ((SensorComboBoxes(ch).SelectedIndex And &H7) << 3) Or ((CommandComboBoxes(ch).SelectedIndex And &H1) << 6) Or _
                                If(IndexCheckBoxes(ch).Checked, &H80, 0)
            ' Example: 32-bit float, unsigned, x0.01 and Average give 2 + 32 + 64 = 98 (&H62).
            Dim s2 As Integer = (DataTypeComboBoxes(ch).SelectedIndex And &H7) Or If(SignedCheckBoxes(ch).Checked, &H8, 0) Or _
                                ((ScaleComboBoxes(ch).SelectedIndex And &H3) << 4) Or ((SampleComboBoxes(ch).SelectedIndex And &H3) << 6)
            ConfigMemory(CH0_SETUP1 + b) = CByte(s1)
            ConfigMemory(CH0_SETUP2 + b) = CByte(s2)
            ' Unused channels keep their stored id and address bytes, since their text may not be
            ' valid.
            If SensorComboBoxes(ch).SelectedIndex > SENSOR_NOTUSED Then
                ' OK is only enabled when ValidID holds for every used channel, so the value is 1
                ' to 247 and fits a byte.
                ConfigMemory(CH0_SLAVEID + b) = CByte(Val(IDTextBoxes(ch).Text))
                Dim address As Integer = CInt(Val(AddressTextBoxes(ch).Text))
                ' Example: address 260 stores 1 in the high byte and 4 in the low byte.
                ConfigMemory(CH0_ADD_H + b) = CByte(address >> 8)
                ConfigMemory(CH0_ADD_L + b) = CByte(address And &HFF)
            End If
        Next
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CancelButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton1.Click
        ' ConfigMemory is only written in OKButton_Click, so cancelling leaves it as it was
        ' loaded.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
