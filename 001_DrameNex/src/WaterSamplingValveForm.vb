''' <summary>
''' Diagnostics > Water Sampling Valve (RS485 valve expansion). Byte 0x103 holds the valve bits
''' (0x20 open request, 0x40 set while the valve is open) and 0x104 the open time in seconds, or in
''' tens of seconds when bit 7 is set on loggers with LongWaterValveTime. The status is read when
''' the form opens and at every keep-awake poll (ReadStatus); Process shows it.
''' </summary>
Public Class WaterSamplingValveForm

    Private Const VALVECONTROL As UInt16 = &H103
    Private Const VALVETIME As UInt16 = &H104
    Private Const OPENREQUEST As Byte = &H20
    Private Const VALVEOPEN As Byte = &H40

    Private DurationShown As Boolean

    Private Sub WaterSamplingValveForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = My.Application.Info.ProductName & " - Water Sampling Valve"
        DurationNUD.Maximum = IIf(CurrentFeatures_C4.LongWaterValveTime, 1270, 255)
        ReadStatus()
    End Sub

    Friend Sub ReadStatus()
        C4_CQAddRead(VALVECONTROL, 2, CommsEvent.C4_M0103, 1)
    End Sub

    Friend Sub Process()
        Dim open As Boolean = (C4_Memory(VALVECONTROL) And VALVEOPEN) > 0
        Dim requested As Boolean = (C4_Memory(VALVECONTROL) And OPENREQUEST) > 0
        If open Then
            StatusLabel.Text = "Valve open"
            StatusLabel.BackColor = Color.LightGreen
        ElseIf requested Then
            StatusLabel.Text = "Valve opening..."
            StatusLabel.BackColor = Color.LightYellow
        Else
            StatusLabel.Text = "Valve closed"
            StatusLabel.BackColor = SystemColors.Control
        End If
        If Not DurationShown Then
            DurationShown = True
            DurationNUD.Value = Math.Max(DurationNUD.Minimum, Math.Min(DurationNUD.Maximum, ValveSeconds(C4_Memory(VALVETIME))))
            DurationNUD.Enabled = True
        End If
        OpenValveButton.Enabled = Not (open Or requested)
        CloseValveButton.Enabled = open Or requested
    End Sub

    Private Function ValveSeconds(ByVal b As Byte) As Integer
        If CurrentFeatures_C4.LongWaterValveTime AndAlso (b And &H80) > 0 Then Return (b And &H7F) * 10
        Return b
    End Function

    Private Function ValveTimeByte(ByVal seconds As Integer) As Byte
        If seconds <= 255 Or Not CurrentFeatures_C4.LongWaterValveTime Then Return CByte(Math.Min(seconds, 255))
        Return CByte(&H80 Or Math.Min((seconds + 5) \ 10, &H7F))
    End Function

    Private Sub OpenValveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenValveButton.Click
        C4_Memory(VALVETIME) = ValveTimeByte(CInt(DurationNUD.Value))
        DurationNUD.Value = Math.Max(DurationNUD.Minimum, Math.Min(DurationNUD.Maximum, ValveSeconds(C4_Memory(VALVETIME))))
        C4_CQAddWrite(VALVETIME, 1, CommsEvent.None, 1)
        C4_Memory(VALVECONTROL) = C4_Memory(VALVECONTROL) Or OPENREQUEST
        C4_CQAddWrite(VALVECONTROL, 1, CommsEvent.None, 1)
        OpenValveButton.Enabled = False
        ReadStatus()
    End Sub

    Private Sub CloseValveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseValveButton.Click
        C4_Memory(VALVECONTROL) = C4_Memory(VALVECONTROL) And Not (OPENREQUEST Or VALVEOPEN)
        C4_CQAddWrite(VALVECONTROL, 1, CommsEvent.None, 1)
        CloseValveButton.Enabled = False
        ReadStatus()
    End Sub

End Class
