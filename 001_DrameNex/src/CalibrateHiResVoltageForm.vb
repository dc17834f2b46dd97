''' <summary>
''' Calibrates the high-resolution voltage inputs of an 8-channel expansion board. Each change
''' of a value is sent to the logger at once as a trial ({4,9,0,v,0} voltage, {4,9,&amp;H10,o,0}
''' offset); the caller keeps the values on OK and resends its own on Cancel.
''' </summary>
Public Class CalibrateHiResVoltageForm

    ''' <summary>Expansion board code (Logger_C4_Protocol.C4S_EXP) of the board being calibrated.</summary>
    Friend ExpCode As Byte

    Private Sub CalibrateHiResVoltageForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InstructionLabel.Text = "Expansion board: " & CType(ExpCode, Logger_C4_Protocol.C4S_EXP).ToString() & vbCrLf &
                                "Apply the reference voltage to the inputs and adjust the voltage and offset " &
                                "calibration until the live readings match. Each change is sent to the logger at once."
    End Sub

    Private Sub VoltageCalNUD_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VoltageCalNUD.ValueChanged
        If Me.Visible Then CommsQueue_AddCommand(New Byte() {&H4, &H9, &H0, CByte(VoltageCalNUD.Value), &H0}, EventHandlerTypes.CommsEvent.None, 1)
    End Sub

    Private Sub OffsetCalNUD_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OffsetCalNUD.ValueChanged
        If Me.Visible Then CommsQueue_AddCommand(New Byte() {&H4, &H9, &H10, CByte(OffsetCalNUD.Value), &H0}, EventHandlerTypes.CommsEvent.None, 1)
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
