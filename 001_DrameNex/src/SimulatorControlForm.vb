''' <summary>
''' Simulator > Control (modeless): the simulated live inputs the simulator reads from the options
''' (SimuControlEvent/State/Frequency/Voltage per input, SimuControlShaftEnc), the comms cable and
''' the simulated clock. Changes apply at once and are saved (SaveOptions SimulatorControl) when
''' the window closes. The monitor panel shows only with the SimuMon licensed option.
''' </summary>
Public Class SimulatorControlForm
    ''' <summary>
    ''' Stays True until Load has finished, and again while UpdateMonitor sets the clock box. The
    ''' handlers that check it then skip writing options or switching the clock, so filling controls
    ''' from the current state is not echoed back.
    ''' </summary>
    Private Loading As Boolean = True

    Private Sub SimulatorControlForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Text = My.Application.Info.ProductName & " - Simulator Control"
        With Options.CurrentOptions
            ' One row per simulated input, so a row index is the input index 0 to 7, which
            ' CellValueChanged relies on.
            For ch As Integer = 0 To 7
                InputsDataGridView.Rows.Add(CStr(ch + 1), CStr(.SimuControlEvent(ch)), .SimuControlState(ch), _
                                            CStr(.SimuControlFrequency(ch)), CStr(.SimuControlVoltage(ch)))
            Next
            ' The value is clamped because assigning a NumericUpDown a value outside its range
            ' throws.
            ShaftEncNumericUpDown.Value = Math.Min(Math.Max(.SimuControlShaftEnc, 0), ShaftEncNumericUpDown.Maximum)
        End With
        CableCheckBox.Checked = Simulator_C4.Simu_CommsCableAttached
        EnableClockCheckBox.Checked = Simulator_C4.Simu_ClockTimer IsNot Nothing AndAlso Simulator_C4.Simu_ClockTimer.Enabled
        Dim monitor As Boolean = (Options.CurrentOptions.OptionsList2 And CULng(Options.Options2.SimuMon)) > 0
        MonitorGroupBox.Visible = monitor
        ' Without the monitor, the window is cut off at the panel's top edge and the timer stays
        ' off.
        If Not monitor Then ClientSize = New Size(ClientSize.Width, MonitorGroupBox.Top)
        MonitorTimer.Enabled = monitor
        If monitor Then UpdateMonitor()
        Loading = False
    End Sub

    Private Sub InputsDataGridView_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InputsDataGridView.CurrentCellDirtyStateChanged
        ' The state check box takes effect when clicked, not when the cell is left.
        If InputsDataGridView.IsCurrentCellDirty AndAlso TypeOf InputsDataGridView.CurrentCell Is DataGridViewCheckBoxCell Then
            ' Committing a dirty check box at once makes CellValueChanged fire on the click.
            InputsDataGridView.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    Private Sub InputsDataGridView_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles InputsDataGridView.CellValidating
        Dim maximum As Double
        Select Case e.ColumnIndex
            ' The event column takes any number from 0 to 86400, while frequency and voltage take
            ' whole numbers from 0 to 65535, so the CUShort conversions in CellValueChanged cannot
            ' overflow. For example, 12.5 is accepted as an event but rejected as a voltage. Other
            ' columns are not checked.
            Case EventColumn.Index : maximum = 86400
            Case FrequencyColumn.Index, VoltageColumn.Index : maximum = UShort.MaxValue
            Case Else : Exit Sub
        End Select
        Dim v As Double
        If Not Double.TryParse(CStr(e.FormattedValue), v) OrElse v < 0 OrElse v > maximum _
           OrElse (e.ColumnIndex <> EventColumn.Index AndAlso v <> Math.Floor(v)) Then
            MsgBox("Enter a " & If(e.ColumnIndex = EventColumn.Index, "number", "whole number") & " from 0 to " & maximum & ".", MsgBoxStyle.Exclamation)
            ' Cancelling keeps the edit in the cell, so nothing invalid reaches CellValueChanged.
            e.Cancel = True
        End If
    End Sub

    Private Sub InputsDataGridView_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles InputsDataGridView.CellValueChanged
        ' Row -1 is the header row.
        If Loading OrElse e.RowIndex < 0 OrElse e.RowIndex > 7 Then Exit Sub
        Dim value As Object = InputsDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
        With Options.CurrentOptions
            Select Case e.ColumnIndex
                Case EventColumn.Index
                    ' Changes go into CurrentOptions at once, but they are saved only when the
                    ' window closes.
                    .SimuControlEvent(e.RowIndex) = CSng(Val(value))
                Case StateColumn.Index
                    .SimuControlState(e.RowIndex) = CBool(value)
                Case FrequencyColumn.Index
                    .SimuControlFrequency(e.RowIndex) = CUShort(Val(value))
                Case VoltageColumn.Index
                    .SimuControlVoltage(e.RowIndex) = CUShort(Val(value))
            End Select
        End With
    End Sub

    Private Sub ShaftEncNumericUpDown_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShaftEncNumericUpDown.ValueChanged
        If Loading Then Exit Sub
        Options.CurrentOptions.SimuControlShaftEnc = CInt(ShaftEncNumericUpDown.Value)
    End Sub

    Private Sub CableCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CableCheckBox.CheckedChanged
        ' Detaching the cable makes the simulator drop every byte in both directions.
        Simulator_C4.Simu_CommsCableAttached = CableCheckBox.Checked
    End Sub

    Private Sub EnableClockCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnableClockCheckBox.CheckedChanged
        If Loading Then Exit Sub
        ' The clock timer exists once the simulator has been set up.
        If Simulator_C4.Simu_ClockTimer Is Nothing Then Simulator_C4.Simu_Initialise()
        Simulator_C4.SimuEnableClock(EnableClockCheckBox.Checked)
    End Sub

    Private Sub MonitorTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MonitorTimer.Tick
        UpdateMonitor()
    End Sub

    Private Sub UpdateMonitor()
        Dim s As New System.Text.StringBuilder
        s.AppendLine("Simulator:  " & If(Simulator_C4.Simu_Running, "running", "stopped") & "  version " & Simulator_C4.Simu_Version)
        s.AppendLine("Baud rate:  " & Simulator_C4.Simu_Baudrate & " (default " & Simulator_C4.Simu_DefaultBaudRate & ")")
        s.AppendLine("Buffers:    Rx " & Simulator_C4.Simu_RxBufferCount & "  Tx " & Simulator_C4.Simu_TxBufferCount)
        If Simulator_C4.Simu_Memory IsNot Nothing Then
            s.AppendLine("Logging:    " & If((Simulator_C4.Simu_Memory(&H60) And 1) > 0, "on", "off"))
            s.AppendLine("Water valve timer: " & Simulator_C4.Simu_WaterValveTimer)
        End If
        MonitorTextBox.Text = s.ToString
        ' The clock can also be switched by the simulator itself (SimuEnableClock).
        Dim wasloading As Boolean = Loading
        Loading = True
        EnableClockCheckBox.Checked = Simulator_C4.Simu_ClockTimer IsNot Nothing AndAlso Simulator_C4.Simu_ClockTimer.Enabled
        Loading = wasloading
    End Sub

    Private Sub SimulatorControlForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Stopping the timer first keeps ticks from updating a closed form.
        MonitorTimer.Enabled = False
        Options.SaveOptions(Options.SaveOptionsMasks.SimulatorControl)
        ' Clearing the reference lets the next Simulator > Control open a new window.
        Form1a.SimulatorControlObj = Nothing
    End Sub
End Class
