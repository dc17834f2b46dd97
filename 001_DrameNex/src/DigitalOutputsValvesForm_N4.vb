''' <summary>
''' Diagnostics > Digital Outputs / Valves (N4): switches the logger's digital outputs (the valves of
''' a pressure-controlling logger) one by one. The number of outputs (MRT), the output byte (logger
''' memory DigitalOutputs) and the pressure-control state are read first (N4_DigOutTestInfoDone);
''' each switch is written to the logger (OutputsUpdated), and while the dialog is open the output
''' byte is read again at every keep-awake (UpdateOutputs), so the boxes show the logger's state.
''' The outputs are put back as they were when the dialog closes.
''' </summary>
Public Class DigitalOutputsValvesForm_N4

    Private OutputCheckBoxes() As CheckBox
    Private Ready As Boolean
    Private Refreshing As Boolean
    Private SavedOutputs As Byte
    ' Requests queued with N4_OutputsUpdated whose event has not come yet; reads are queued only
    ' when none is, so a reply never undoes a newer switch.
    Private Outstanding As Integer
    ' Output byte chosen while a request was outstanding, -1 when none.
    Private Desired As Integer = -1

    Private Sub DigitalOutputsValvesForm_N4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        OutputCheckBoxes = New CheckBox() {Output1CheckBox, Output2CheckBox, Output3CheckBox, Output4CheckBox, _
                                           Output5CheckBox, Output6CheckBox, Output7CheckBox, Output8CheckBox}
        For i As Integer = 0 To 7
            OutputCheckBoxes(i).Tag = i
            OutputCheckBoxes(i).Enabled = False
        Next
        StatusLabel.Text = "Reading the outputs..."
        N4_CQAddRead(N4_Table.Logger_MRT, N4_MRT.NumOfDigitalOutputs, 1, CommsEvent.None, 1)
        Dim prescon As Short = N4_FindTableFromStrategy(N4_Strategy.PressureControl)
        If prescon <> -1 Then N4_CQAddRead(CByte(prescon), N4_PressureControl.Control, 1, CommsEvent.None, 1)
        N4_CQAddRead(N4_Table.Logger_Memory, N4_Logger_Memory.DigitalOutputs, 1, CommsEvent.N4_DigOutTestInfoDone, 1)
    End Sub

    Friend Sub N4_DigOutTestInfoDone()
        Dim outputs As Integer = N4_Tables(N4_Table.Logger_MRT)(N4_MRT.NumOfDigitalOutputs)
        If outputs = 0 Then
            MsgBox("The logger reports no digital outputs.", MsgBoxStyle.Information)
            Close()
            Exit Sub
        End If
        For i As Integer = 0 To 7
            OutputCheckBoxes(i).Visible = i < outputs
            OutputCheckBoxes(i).Enabled = i < outputs
        Next
        SavedOutputs = N4_Tables(N4_Table.Logger_Memory)(N4_Logger_Memory.DigitalOutputs)
        ShowOutputs()
        Ready = True
        StatusLabel.Text = ""
        ' Bit 0 of the pressure-control byte 18 is set while the logger controls.
        Dim prescon As Short = N4_FindTableFromStrategy(N4_Strategy.PressureControl)
        If prescon <> -1 AndAlso (N4_Tables(prescon)(N4_PressureControl.Control) And 1) > 0 Then
            MsgBox("The logger is controlling pressure: it may switch the valves itself during this test.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub ShowOutputs()
        Dim value As Byte = N4_Tables(N4_Table.Logger_Memory)(N4_Logger_Memory.DigitalOutputs)
        Refreshing = True
        For i As Integer = 0 To 7
            OutputCheckBoxes(i).Checked = (value And (1 << i)) <> 0
        Next
        Refreshing = False
    End Sub

    Private Sub OutputCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        Output1CheckBox.CheckedChanged, Output2CheckBox.CheckedChanged, Output3CheckBox.CheckedChanged, Output4CheckBox.CheckedChanged, _
        Output5CheckBox.CheckedChanged, Output6CheckBox.CheckedChanged, Output7CheckBox.CheckedChanged, Output8CheckBox.CheckedChanged
        If Refreshing Or Not Ready Then Exit Sub
        Dim value As Integer = 0
        For i As Integer = 0 To 7
            If OutputCheckBoxes(i).Checked Then value = value Or (1 << i)
        Next
        Desired = value
        StatusLabel.Text = "Switching output " & (CInt(sender.Tag) + 1) & CStr(IIf(sender.Checked, " on...", " off..."))
        If Outstanding = 0 Then SendDesired()
    End Sub

    Private Sub SendDesired()
        Dim value As Byte = CByte(Desired)
        Desired = -1
        N4_Tables(N4_Table.Logger_Memory)(N4_Logger_Memory.DigitalOutputs) = value
        Dim command() As Byte = {N4_Cmd.Write, N4_Table.Logger_Memory, 0, N4_Logger_Memory.DigitalOutputs, value}
        CommsQueue_AddCommand(command, CommsEvent.N4_OutputsUpdated, 1)
        Outstanding += 1
    End Sub

    ''' <summary>Keep-awake while the dialog is open: read the output byte again.</summary>
    Friend Sub UpdateOutputs()
        If Not Ready Or Outstanding > 0 Then Exit Sub
        N4_CQAddRead(N4_Table.Logger_Memory, N4_Logger_Memory.DigitalOutputs, 1, CommsEvent.N4_OutputsUpdated, 1)
        Outstanding += 1
    End Sub

    Friend Sub OutputsUpdated()
        If Outstanding > 0 Then Outstanding -= 1
        If Desired >= 0 Then
            If Outstanding = 0 Then SendDesired()
        Else
            ShowOutputs()
            If Outstanding = 0 Then StatusLabel.Text = ""
        End If
    End Sub

    Private Sub DigitalOutputsValvesForm_N4_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Ready AndAlso LoggerAttached Then
            Ready = False
            Dim command() As Byte = {N4_Cmd.Write, N4_Table.Logger_Memory, 0, N4_Logger_Memory.DigitalOutputs, SavedOutputs}
            CommsQueue_AddCommand(command, CommsEvent.None, 1)
            N4_Tables(N4_Table.Logger_Memory)(N4_Logger_Memory.DigitalOutputs) = SavedOutputs
        End If
    End Sub

End Class
