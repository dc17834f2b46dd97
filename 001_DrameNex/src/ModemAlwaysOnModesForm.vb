''' <summary>
''' Remote comms "Advanced" always-on: chooses the always-on mode held in bits 4-6 of the MAO
''' byte (747) and writes it to the logger. The other bits (polling, bit 7) are kept.
''' </summary>
Public Class ModemAlwaysOnModesForm

    Private Const MODEMASK As Byte = &H70
    Private ModeValues As New List(Of Byte)

    Private Sub AddMode(ByVal text As String, ByVal value As Byte)
        ModeComboBox.Items.Add(text)
        ModeValues.Add(value)
    End Sub

    Private Sub ModemAlwaysOnModesForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim current As Byte = C4_Memory(Logger_C4_Protocol.MAO) And MODEMASK

        AddMode("Off", 0)
        If CurrentFeatures_C4.ExtendedMAO Then
            AddMode("SMS+CSD", &H40)
            AddMode("GPRS", &H60)
            AddMode("SMS+CSD+GPRS", &H70)
            AddMode("GPRS+PDP", &H20)
            AddMode("SMS+CSD+GPRS+PDP", &H30)
        Else
            ' Bit 6 enables always-on; bits 4-5 choose the mode.
            If (current And &H40) = 0 Then current = 0
            AddMode("SMS+CSD", &H40)
            AddMode("GPRS", &H50)
            AddMode("SMS+CSD+GPRS", &H60)
        End If
        If Not ModeValues.Contains(current) Then AddMode("Undefined (" & Hex(current) & ")", current)
        ModeComboBox.SelectedIndex = ModeValues.IndexOf(current)

        InfoLabel.Text = "The mode in which the modem stays on to receive calls, messages and GPRS connections."
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim newmode As Byte = ModeValues(ModeComboBox.SelectedIndex)
        If newmode <> (C4_Memory(Logger_C4_Protocol.MAO) And MODEMASK) Then
            C4_Memory(Logger_C4_Protocol.MAO) = (C4_Memory(Logger_C4_Protocol.MAO) And Not MODEMASK) Or newmode
            C4_CQAddWrite(Logger_C4_Protocol.MAO, 1, EventHandlerTypes.CommsEvent.None, 1)
            ' Show the new state on the Remote comms tab without running its handler again.
            With Form1a.MyForm1.ModemAlwaysOnCheckBox
                Dim wasEnabled As Boolean = .Enabled
                .Enabled = False
                .Checked = newmode > 0
                .Enabled = wasEnabled
            End With
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
