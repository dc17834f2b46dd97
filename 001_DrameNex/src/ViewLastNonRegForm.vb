''' <summary>
''' Reads the record of the last failed network registration (256 bytes at &amp;HFF00 in memory
''' bank 1) and shows it as CollectMFTR decodes it.
''' </summary>
Partial Class ViewLastNonRegForm

    Private Sub ViewLastNonRegForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        StatusLabel.Text = "Reading..."
        CommsQueue_AddCommand(New Byte() {CByte(C4_Cmd.SetBank), 1}, EventHandlerTypes.CommsEvent.None, 1)
        C4_CQAddRead(&HFF00, 128, EventHandlerTypes.CommsEvent.None, 1)
        C4_CQAddRead(&HFF80, 128, EventHandlerTypes.CommsEvent.C4_MFTRMemoryRead, 1)
        CommsQueue_AddCommand(New Byte() {CByte(C4_Cmd.SetBank), DEFAULTMEMORYBANK}, EventHandlerTypes.CommsEvent.None, 1)
    End Sub

    Friend Sub SignalInfoReceived()
        InfoTextBox.Text = CollectMFTR()
        InfoTextBox.SelectionLength = 0
        StatusLabel.Text = ""
    End Sub

End Class
