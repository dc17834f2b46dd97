''' <summary>
''' Start recording: an optional preset start (day of month and hour, day 0 = start now) and,
''' for GSM loggers, whether the settings are sent and the modem comms monitored.
''' </summary>
Public Class StartLoggingForm

    Private _PresetAvailable As Boolean = True

    ''' <summary>True when the logger can start at a preset day and hour.</summary>
    Friend Property PresetAvailable As Boolean
        Get
            Return _PresetAvailable
        End Get
        Set(ByVal value As Boolean)
            _PresetAvailable = value
            PresetCheckBox.Visible = value
            PresetDayLabel.Visible = value
            PresetDayNUD.Visible = value
            PresetHourLabel.Visible = value
            PresetHourNUD.Visible = value
        End Set
    End Property

    ''' <summary>Day of the month to start on, 0 when no preset start is chosen.</summary>
    Friend Property PresetDay As Byte
        Get
            If _PresetAvailable AndAlso PresetCheckBox.Checked Then Return CByte(PresetDayNUD.Value)
            Return 0
        End Get
        Set(ByVal value As Byte)
            PresetCheckBox.Checked = value > 0
            If value > 0 Then PresetDayNUD.Value = value
            UpdatePresetControls()
        End Set
    End Property

    Friend Property PresetHour As Byte
        Get
            If _PresetAvailable AndAlso PresetCheckBox.Checked Then Return CByte(PresetHourNUD.Value)
            Return 0
        End Get
        Set(ByVal value As Byte)
            PresetHourNUD.Value = value
        End Set
    End Property

    Private Sub UpdatePresetControls()
        PresetDayNUD.Enabled = PresetCheckBox.Checked
        PresetHourNUD.Enabled = PresetCheckBox.Checked
    End Sub

    Private Sub PresetCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PresetCheckBox.CheckedChanged
        UpdatePresetControls()
    End Sub

    ' Monitoring the modem comms needs the settings to be sent.
    Private Sub SendSettingsCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SendSettingsCheckBox.CheckedChanged
        ModemCommsCheckBox.Enabled = SendSettingsCheckBox.Checked
        If Not SendSettingsCheckBox.Checked Then ModemCommsCheckBox.Checked = False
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
