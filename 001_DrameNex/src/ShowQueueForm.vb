''' <summary>
''' Modeless view of the comms command queue (Queues.vb), refreshed by the comms timer through
''' UpdateCommsList whenever the queue changes. Single step and the delay hold the next command
''' back (CQWaitForSingleStep, CQDelay) so each one can be watched.
''' </summary>
Public Class ShowQueueForm

    Private Sub ShowQueueForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Text = My.Application.Info.ProductName & " - Comms Queue"
        SingleStepCheckBox.Checked = Queues.CQSingleStep
        DelayNumericUpDown.Value = Math.Min(Math.Max(Queues.CQDelay, 0), DelayNumericUpDown.Maximum)
        UpdateCommsList()
    End Sub

    Friend Sub UpdateCommsList()
        QueueListView.BeginUpdate()
        QueueListView.Items.Clear()
        Queues.CQLock.EnterReadLock()
        Try
            For i As Integer = 0 To Queues.CQRequests.Count - 1
                Dim cmd As New System.Text.StringBuilder
                For Each b As Byte In Queues.CQRequests(i)
                    cmd.Append(b.ToString("X2")).Append(" ")
                Next
                Dim item As New ListViewItem(CStr(i + 1))
                item.SubItems.Add(CStr(Queues.CQPriorities(i)))
                item.SubItems.Add(Queues.CQEvents(i).ToString)
                item.SubItems.Add(cmd.ToString.TrimEnd)
                QueueListView.Items.Add(item)
            Next
        Finally
            Queues.CQLock.ExitReadLock()
        End Try
        QueueListView.EndUpdate()
        StepButton.Enabled = Queues.CQSingleStep And Queues.CQRequests.Count > 0
    End Sub

    Private Sub SingleStepCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SingleStepCheckBox.CheckedChanged
        Queues.CQSingleStep = SingleStepCheckBox.Checked
        ' Leaving single step releases a command that is being held.
        If Not Queues.CQSingleStep Then Queues.CQWaitForSingleStep = False
        StepButton.Enabled = Queues.CQSingleStep And Queues.CQRequests.Count > 0
    End Sub

    Private Sub StepButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StepButton.Click
        ' Lets the next command go; the queue change that follows holds the one after it.
        Queues.CQWaitForSingleStep = False
    End Sub

    Private Sub DelayNumericUpDown_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DelayNumericUpDown.ValueChanged
        Queues.CQDelay = CShort(DelayNumericUpDown.Value)
        If Queues.CQDelay = 0 Then Queues.CQWaitForShowQueueTicks = 0
    End Sub

    Private Sub ShowQueueForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Without the view nothing may hold the queue back.
        Queues.CQSingleStep = False
        Queues.CQWaitForSingleStep = False
        Queues.CQDelay = 0
        Queues.CQWaitForShowQueueTicks = 0
        Form1a.ShowQueueObj = Nothing
    End Sub
End Class
