''' <summary>
''' Tools > Hardware Build for an N4 EM: the EM identity table (82) - serial number, seconds offset,
''' modem type, IMEI and the MQTT broker - read at load (ReadHWEdit). Save unlocks the identity
''' (EM_Settings Functions = Identity_Write), writes bytes 4 on and reads the table back; ReadHWEdit
''' then checks that the EM kept what was written.
''' </summary>
Public Class HardwareBuildForm_N4

    ''' <summary>
    ''' True from Save until the read-back arrives, so ReadHWEdit treats that read as the check of
    ''' what was written.
    ''' </summary>
    Private Saving As Boolean
    ''' <summary>
    ''' The identity bytes as sent, compared with the read-back.
    ''' </summary>
    Private Written() As Byte

    Private Sub HardwareBuildForm_N4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each item starts with its modem code, which Val reads back, e.g. "58 ME910G1-WW
        ' (2G+M1+NB)" gives 58.
        With ModemTypeComboBox.Items
            .Add("40 GE910 (2G)")
            .Add("58 ME910G1-WW (2G+M1+NB)")
            .Add("59 ME910G1-W1 (M1+NB)")
        End With
        IdentityGroupBox.Enabled = False
        SaveButton.Enabled = False
        StatusLabel.Text = "Reading the EM identity..."
        ' Reads the whole table from offset 0; the fields stay disabled until ReadHWEdit fills
        ' them.
        N4_CQAddRead(N4_Table.EM_Identity, 0, N4_EM_Identity_Length, CommsEvent.N4_EM_HWEdit, 1)
    End Sub

    Friend Sub ReadHWEdit()
        Dim id() As Byte = N4_Tables(N4_Table.EM_Identity)
        ' A missing or short table leaves the form disabled with only the status message.
        If id Is Nothing OrElse id.Length < N4_EM_Identity_Length Then
            StatusLabel.Text = "The EM identity table could not be read."
            Exit Sub
        End If
        If Saving Then
            Saving = False
            Dim same As Boolean = True
            ' Only bytes from SerialNo on are compared, the same range SaveButton_Click writes.
            For i As Integer = N4_EM_Identity.SerialNo To N4_EM_Identity_Length - 1
                If id(i) <> Written(i) Then same = False
            Next
            If same Then
                DialogResult = System.Windows.Forms.DialogResult.OK
                Exit Sub
            End If
            ' On a mismatch the fields are refilled with what the EM now holds and re-enabled for
            ' another try.
            MsgBox("The EM did not keep the new hardware build.", MsgBoxStyle.Exclamation)
        End If
        ' Big-endian, e.g. bytes 0,1,2,3 give 65536 + 512 + 3 = 66051; the Decimal factor keeps a
        ' top byte of 128 or more from overflowing Integer.
        SerialNumberNUD.Value = 16777216D * id(N4_EM_Identity.SerialNo) + 65536 * id(N4_EM_Identity.SerialNo + 1) + 256 * id(N4_EM_Identity.SerialNo + 2) + id(N4_EM_Identity.SerialNo + 3)
        SecondsOffsetNUD.Value = id(N4_EM_Identity.SecondsOffset)
        Dim modem As Byte = id(N4_EM_Identity.ModemType)
        ' The bare number is shown first so a code not in the list still appears; a listed code is
        ' then replaced by its item.
        ModemTypeComboBox.Text = CStr(modem)
        For Each item As String In ModemTypeComboBox.Items
            If Val(item) = modem Then ModemTypeComboBox.Text = item
        Next
        IMEITextBox.Text = ArrayToString(id, N4_EM_Identity.IMEI, N4_EM_Identity.IMEI_Size, False)
        BrokerURLTextBox.Text = ArrayToString(id, N4_EM_Identity.MQTT_Broker_URL, N4_EM_Identity.MQTT_Broker_URL_Size, False)
        BrokerPortTextBox.Text = ArrayToString(id, N4_EM_Identity.MQTT_Broker_Port, N4_EM_Identity.MQTT_Broker_Port_Size, False)
        BrokerUserNameTextBox.Text = ArrayToString(id, N4_EM_Identity.MQTT_Broker_UserName, N4_EM_Identity.MQTT_Broker_UserName_Size, False)
        BrokerPasswordTextBox.Text = ArrayToString(id, N4_EM_Identity.MQTT_Broker_Password, N4_EM_Identity.MQTT_Broker_Password_Size, False)
        IdentityGroupBox.Enabled = True
        SaveButton.Enabled = True
        StatusLabel.Text = ""
    End Sub

    Private Sub SetField(ByVal id() As Byte, ByVal text As String, ByVal offset As Integer, ByVal size As Integer)
        ' Clearing the whole field first leaves zero bytes after shorter text rather than old
        ' characters; text is cut to size characters.
        Array.Clear(id, offset, size)
        StringToArray(Microsoft.VisualBasic.Left(text, size), id, offset)
    End Sub

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Dim modem As Double = Val(ModemTypeComboBox.Text)
        ' Rejects fractions and out-of-range values, e.g. "12.5"; empty text gives 0 and passes.
        If modem < 0 Or modem > 255 Or modem <> Int(modem) Then
            MsgBox("The modem type must be a number from 0 to 255.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If MsgBox("Write this hardware build to the EM?", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then Exit Sub

        Dim id() As Byte = N4_Tables(N4_Table.EM_Identity)
        Dim serial As UInteger = CUInt(SerialNumberNUD.Value)
        ' Inverse of the serial decoding in ReadHWEdit: most significant byte first.
        id(N4_EM_Identity.SerialNo) = CByte(serial >> 24)
        id(N4_EM_Identity.SerialNo + 1) = CByte((serial >> 16) And &HFF)
        id(N4_EM_Identity.SerialNo + 2) = CByte((serial >> 8) And &HFF)
        id(N4_EM_Identity.SerialNo + 3) = CByte(serial And &HFF)
        id(N4_EM_Identity.SecondsOffset) = CByte(SecondsOffsetNUD.Value)
        id(N4_EM_Identity.ModemType) = CByte(modem)
        SetField(id, IMEITextBox.Text, N4_EM_Identity.IMEI, N4_EM_Identity.IMEI_Size)
        SetField(id, BrokerURLTextBox.Text, N4_EM_Identity.MQTT_Broker_URL, N4_EM_Identity.MQTT_Broker_URL_Size)
        SetField(id, BrokerPortTextBox.Text, N4_EM_Identity.MQTT_Broker_Port, N4_EM_Identity.MQTT_Broker_Port_Size)
        SetField(id, BrokerUserNameTextBox.Text, N4_EM_Identity.MQTT_Broker_UserName, N4_EM_Identity.MQTT_Broker_UserName_Size)
        SetField(id, BrokerPasswordTextBox.Text, N4_EM_Identity.MQTT_Broker_Password, N4_EM_Identity.MQTT_Broker_Password_Size)
        ' A separate copy, so the comparison uses the bytes as sent even if the table buffer is
        ' refilled by the read-back.
        Written = CType(id.Clone(), Byte())

        IdentityGroupBox.Enabled = False
        SaveButton.Enabled = False
        StatusLabel.Text = "Writing the hardware build..."
        Saving = True
        ' Queued before the write, all at priority 1: unlock, write, then read-back, which raises
        ' N4_EM_HWEdit.
        Dim unlock() As Byte = {N4_Cmd.Write, N4_Table.EM_Settings, 0, N4_EM_Settings.Functions, EM_Settings_Functions.Identity_Write}
        CommsQueue_AddCommand(unlock, CommsEvent.None, 1)
        ' Writes from SerialNo to the end of the table; bytes before SerialNo are left as they
        ' are.
        N4_CQAddWrite(N4_Table.EM_Identity, N4_EM_Identity.SerialNo, CByte(N4_EM_Identity_Length - N4_EM_Identity.SerialNo), CommsEvent.None, 1)
        N4_CQAddRead(N4_Table.EM_Identity, 0, N4_EM_Identity_Length, CommsEvent.N4_EM_HWEdit, 1)
    End Sub

End Class
