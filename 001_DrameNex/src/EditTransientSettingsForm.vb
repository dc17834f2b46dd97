''' <summary>
''' Channels tab "Edit channel" for a transient channel: the transient sampling rate (byte 2872,
''' samples per second, 0 = off) and the daily window of automatic readings (start hour/minute
''' 2889/2890, end 2891/2892; start = end means all day). Changes go into C4_Memory; on OK the
''' caller writes the block 2872..2892 to the logger.
''' </summary>
Public Class EditTransientSettingsForm

    Friend TransientChannel As Short

    Private Const RATE As Integer = 2872
    Private Const WINDOWSTART As Integer = 2889

    Private Sub EditTransientSettingsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ChannelLabel.Text = C4_GetMeasurand(TransientChannel) & " (channel " & CStr(TransientChannel + 1) & ")"
        ' 255 means the rate has not been read yet.
        RateNUD.Value = IIf(C4_Memory(RATE) = 255, 0, C4_Memory(RATE))
        WindowStartDateTimePicker.Value = New Date(2000, 1, 1, C4_Memory(WINDOWSTART) Mod 24, C4_Memory(WINDOWSTART + 1) Mod 60, 0)
        WindowEndDateTimePicker.Value = New Date(2000, 1, 1, C4_Memory(WINDOWSTART + 2) Mod 24, C4_Memory(WINDOWSTART + 3) Mod 60, 0)
        UpdateLabels()
    End Sub

    Private Sub UpdateLabels()
        If WindowStartDateTimePicker.Value.TimeOfDay = WindowEndDateTimePicker.Value.TimeOfDay Then
            AllDayLabel.Text = "All day"
        Else
            AllDayLabel.Text = ""
        End If
        WindowStartDateTimePicker.Enabled = RateNUD.Value > 0
        WindowEndDateTimePicker.Enabled = RateNUD.Value > 0
    End Sub

    Private Sub Settings_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles RateNUD.ValueChanged, WindowStartDateTimePicker.ValueChanged, WindowEndDateTimePicker.ValueChanged
        UpdateLabels()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        C4_Memory(RATE) = CByte(RateNUD.Value)
        C4_Memory(WINDOWSTART) = CByte(WindowStartDateTimePicker.Value.Hour)
        C4_Memory(WINDOWSTART + 1) = CByte(WindowStartDateTimePicker.Value.Minute)
        C4_Memory(WINDOWSTART + 2) = CByte(WindowEndDateTimePicker.Value.Hour)
        C4_Memory(WINDOWSTART + 3) = CByte(WindowEndDateTimePicker.Value.Minute)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
