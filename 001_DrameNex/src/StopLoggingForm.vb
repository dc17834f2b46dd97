''' <summary>
''' Stop recording on a GSM logger: send the latest data (and monitor that call) and/or
''' decommission the remote comms. The caller reads the three check boxes on OK.
''' </summary>
Public Class StopLoggingForm

    ' Monitoring is only possible when the latest data is sent.
    Private Sub SendLatestDataCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SendLatestDataCheckBox.CheckedChanged
        MonitorCommsCheckBox.Enabled = SendLatestDataCheckBox.Checked
        If Not SendLatestDataCheckBox.Checked Then MonitorCommsCheckBox.Checked = False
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
