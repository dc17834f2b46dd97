''' <summary>
''' Tools > Sensor Toolkit: the straight-line scaling between a sensor's output range and the range
''' it measures (span and offset, as entered in a channel's scaling), and conversion of a value in
''' either direction.
''' </summary>
Public Class SensorToolkitForm

    Private Sub SensorToolkitForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Text = My.Application.Info.ProductName & " - Sensor Toolkit"
        InputUnitComboBox.Items.AddRange(New String() {"V", "mV", "mA", "Hz"})
        InputLowTextBox.Text = "4"
        InputHighTextBox.Text = "20"
        InputUnitComboBox.Text = "mA"
        OutputLowTextBox.Text = "0"
        OutputHighTextBox.Text = "10"
        OutputUnitTextBox.Text = "bar"
    End Sub

    ''' <summary>
    ''' Span (measured units per sensor unit) and offset (the reading at a sensor output of 0);
    ''' False while the ranges are incomplete or the sensor range is empty.
    ''' </summary>
    Private Function GetScaling(ByRef span As Double, ByRef offset As Double) As Boolean
        Dim inlow, inhigh, outlow, outhigh As Double
        If Not (Double.TryParse(InputLowTextBox.Text, inlow) And Double.TryParse(InputHighTextBox.Text, inhigh) And _
                Double.TryParse(OutputLowTextBox.Text, outlow) And Double.TryParse(OutputHighTextBox.Text, outhigh)) Then Return False
        If inhigh = inlow Then Return False
        span = (outhigh - outlow) / (inhigh - inlow)
        offset = outlow - span * inlow
        Return True
    End Function

    Private Sub Range_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InputLowTextBox.TextChanged, InputHighTextBox.TextChanged, _
            OutputLowTextBox.TextChanged, OutputHighTextBox.TextChanged, InputUnitComboBox.TextChanged, OutputUnitTextBox.TextChanged
        Dim span, offset As Double
        If GetScaling(span, offset) Then
            ScalingLabel.Text = "Span: " & span.ToString("G6") & " " & OutputUnitTextBox.Text & " per " & InputUnitComboBox.Text & vbCrLf & _
                                "Offset: " & offset.ToString("G6") & " " & OutputUnitTextBox.Text & " at 0 " & InputUnitComboBox.Text
        Else
            ScalingLabel.Text = "Enter both ranges (the sensor output range must not be empty)."
        End If
        ToValueButton.Enabled = ScalingLabel.Text.StartsWith("Span")
        ToInputButton.Enabled = ToValueButton.Enabled And span <> 0
    End Sub

    Private Sub ToValueButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToValueButton.Click
        Dim span, offset, v As Double
        If GetScaling(span, offset) AndAlso Double.TryParse(InputValueTextBox.Text, v) Then
            OutputValueTextBox.Text = (v * span + offset).ToString("G6")
        Else
            InputValueTextBox.Focus()
        End If
    End Sub

    Private Sub ToInputButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToInputButton.Click
        Dim span, offset, v As Double
        If GetScaling(span, offset) AndAlso span <> 0 AndAlso Double.TryParse(OutputValueTextBox.Text, v) Then
            InputValueTextBox.Text = ((v - offset) / span).ToString("G6")
        Else
            OutputValueTextBox.Focus()
        End If
    End Sub

    Private Sub Close_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Close_Button.Click
        Close()
    End Sub
End Class
