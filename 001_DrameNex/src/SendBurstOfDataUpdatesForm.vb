''' <summary>
''' Asks for the burst of data updates that the caller writes to the logger (bytes 666 and 692 to
''' 694): the first interval, the update interval (a multiple of the logging time base) and the
''' number of updates.
''' </summary>
Partial Class SendBurstOfDataUpdatesForm

    Friend SMS As Boolean
    Friend TotalChannels As Short
    Friend TimeBaseMins As Short

    Private Sub SendBurstOfDataUpdatesForm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        UpdateSummary()
    End Sub

    Private Sub UpdateIntervalNUD_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles UpdateIntervalNUD.Leave
        ' A typed value is rounded down to a multiple of the time base.
        If TimeBaseMins > 0 Then
            Dim v As Decimal = Math.Floor(UpdateIntervalNUD.Value / TimeBaseMins) * TimeBaseMins
            UpdateIntervalNUD.Value = Math.Max(v, UpdateIntervalNUD.Minimum)
        End If
    End Sub

    Private Sub NUD_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FirstIntervalNUD.ValueChanged, UpdateIntervalNUD.ValueChanged, NoOfUpdatesNUD.ValueChanged
        UpdateSummary()
    End Sub

    Private Sub UpdateSummary()
        Dim first As Integer = CInt(FirstIntervalNUD.Value)
        Dim interval As Integer = CInt(UpdateIntervalNUD.Value)
        Dim updates As Integer = CInt(NoOfUpdatesNUD.Value)
        Dim last As Integer = first + (updates - 1) * interval
        SummaryLabel.Text = CStr(updates) & " update(s) by " & CStr(IIf(SMS, "SMS", "GPRS")) & ", each with the data of " & _
                            CStr(TotalChannels) & " logged channel(s)." & vbCrLf & _
                            "First update " & CStr(first) & " min after disconnecting, last after " & CStr(last) & " min" & _
                            " (about " & Date.Now.AddMinutes(last).ToString("HH:mm") & ")."
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        UpdateIntervalNUD_Leave(sender, e)
    End Sub

End Class
