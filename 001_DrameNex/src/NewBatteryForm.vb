''' <summary>
''' Records a battery change in the logger. The power bytes (2789 to 2799) and the lithium and
''' alkaline cell records are read and shown; OK clears the Low/Discharged/Not-connected status
''' (bits 5 and 6) of each battery ticked as replaced, so the logger assesses the new one afresh.
''' ExtBattReset tells the caller the external battery was reset (its S/N field is then cleared).
''' </summary>
Partial Class NewBatteryForm

    Friend ExtBattReset As Boolean

    Private Const POWERSTATUS As Integer = 2789
    Private Const EXTBATTSTATUS As Integer = 2790
    Private Const BATTERYSTATUSBITS As Byte = &H60

    Private Sub NewBatteryForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        StatusLabel.Text = "Reading battery status..."
        C4_CQAddRead(POWERSTATUS, 11, EventHandlerTypes.CommsEvent.None, 1)
        C4_CQAddRead(HWLI, 64, EventHandlerTypes.CommsEvent.None, 1)
        C4_CQAddRead(HWALK, 64, EventHandlerTypes.CommsEvent.C4_ReadNewBattery, 1)
    End Sub

    Friend Sub ReadNewBattery()
        Dim s As String
        Select Case C4_Memory(POWERSTATUS) And 3
            Case 0 : s = "2 x Alkaline cells"
            Case 1 : s = "1 x Lithium cell"
            Case 2 : s = "2 x Lithium cells"
            Case Else : s = "PCB backup cell"
        End Select
        IntBattLabel.Text = s & ", " & BatteryStatus(C4_Memory(POWERSTATUS)) & ", " & (C4_Memory(2791) * 0.02).ToString("0.00") & "V"

        Dim external As Boolean = (C4_Memory(EXTBATTSTATUS) And 31) <> 31
        If external Then
            s = CStr(IIf((C4_Memory(EXTBATTSTATUS) And &H10) = 0, CStr(C4_Memory(EXTBATTSTATUS) And &HF) & " x Lithium cells", CStr((C4_Memory(EXTBATTSTATUS) And &HF) * 2) & " x Alkaline cells"))
            ExtBattLabel.Text = s & ", " & BatteryStatus(C4_Memory(EXTBATTSTATUS)) & ", " & (C4_Memory(2792) * 0.02).ToString("0.00") & "V"
        Else
            ExtBattLabel.Text = "Not connected"
        End If

        ' A cell record whose length bytes are erased (&HFF) is not present.
        s = ""
        If C4_Memory(HWLI + 1) < &HFF And C4_Memory(HWLI + 4) > 0 Then s = MemoryArrayToString(HWLI + 4, 30) & ", " & CStr(C4_Memory(HWLI + 34) / 10) & "Ah"
        If C4_Memory(HWALK + 1) < &HFF And C4_Memory(HWALK + 4) > 0 Then s &= CStr(IIf(s = "", "", vbCrLf)) & MemoryArrayToString(HWALK + 4, 30) & ", " & CStr(C4_Memory(HWALK + 34) / 10) & "Ah"
        CellLabel.Text = CStr(IIf(s = "", "None", s))

        IntBattCheckBox.Enabled = True
        ExtBattCheckBox.Enabled = external
        OK_Button.Enabled = True
        StatusLabel.Text = "Tick each battery that has been replaced."
    End Sub

    Private Function BatteryStatus(ByVal b As Byte) As String
        Select Case b And BATTERYSTATUSBITS
            Case 0 : Return "Status: OK"
            Case &H20 : Return "Status: Low"
            Case &H40 : Return "Status: Discharged"
        End Select
        Return "Status: Not connected"
    End Function

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        If IntBattCheckBox.Checked Then
            C4_Memory(POWERSTATUS) = C4_Memory(POWERSTATUS) And Not BATTERYSTATUSBITS
            C4_CQAddWrite(POWERSTATUS, 1, EventHandlerTypes.CommsEvent.None, 1)
        End If
        If ExtBattCheckBox.Checked Then
            C4_Memory(EXTBATTSTATUS) = C4_Memory(EXTBATTSTATUS) And Not BATTERYSTATUSBITS
            C4_CQAddWrite(EXTBATTSTATUS, 1, EventHandlerTypes.CommsEvent.None, 1)
            ExtBattReset = True
        End If
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
