''' <summary>
''' Asks for a new value of one channel (Channels tab "Edit value"). The caller fills
''' TitleLabel, ValueTextBox and UnitsLabel and reads ValueTextBox back on OK.
''' </summary>
Public Class EditValueForm

    Private Sub EditValueForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ValueTextBox.SelectAll()
        ValueTextBox.Focus()
    End Sub

    ' OK only while the text reads as a number in the local format.
    Private Sub ValueTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ValueTextBox.TextChanged
        Dim d As Double
        OK_Button.Enabled = Double.TryParse(ValueTextBox.Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.CurrentCulture, d)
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
