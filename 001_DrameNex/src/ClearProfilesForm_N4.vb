''' <summary>
''' Clears the pressure-control profiles after a reset (N4_ClearProfiles): every byte of table
''' PresConTable from the first profile (N4_PressureControl.Profile) to the table's end is set to 0
''' and written one block at a time, each written block (WrittenBlock) queueing the next. The
''' dialog closes by itself when the last block is written, or when comms end (CommsTerminated).
''' </summary>
Public Class ClearProfilesForm_N4

    Friend PresConTable As Byte

    Private Const BLOCKSIZE As Integer = &H80
    Private Address As Integer
    Private EndAddress As Integer
    Private Clearing As Boolean

    Private Sub ClearProfilesForm_N4_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim table() As Byte = N4_Tables(PresConTable)
        Address = N4_PressureControl.Profile
        EndAddress = table.Length
        If EndAddress <= Address Then
            DialogResult = System.Windows.Forms.DialogResult.OK
            Exit Sub
        End If
        StatusLabel.Text = "Clearing the pressure control profiles of table " & PresConTable & "..."
        ClearProgressBar.Maximum = EndAddress - Address
        DiscardReadInFlight = True      ' a read in flight would bring back the old profiles
        Array.Clear(table, Address, EndAddress - Address)
        Clearing = True
        ' Mono platform difference: this dialog is shown from inside CommsTimer's Tick, and Mono's
        ' Timer does not tick again until that handler returns (on Windows it ticks on in the modal
        ' loop), so comms would stop. A fresh timer in CommsTimer's place keeps them ticking.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            Dim busy As Timer = CommsTimer
            CommsTimer = New Timer With {.Interval = busy.Interval, .Enabled = busy.Enabled}
            busy.Dispose()
        End If
        WriteNextBlock()
    End Sub

    Private Sub WriteNextBlock()
        Dim count As Integer = Math.Min(BLOCKSIZE, EndAddress - Address)
        N4_CQAddWrite(PresConTable, CUShort(Address), CByte(count), CommsEvent.N4_ClearProfilesBlock, 1)
        Address += count
    End Sub

    Friend Sub WrittenBlock()
        If Not Clearing Then Exit Sub
        ClearProgressBar.Value = Address - N4_PressureControl.Profile
        If Address < EndAddress Then
            WriteNextBlock()
        Else
            Clearing = False
            DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Friend Sub CommsTerminated()
        If Not Clearing Then Exit Sub
        Clearing = False
        MsgBox("Communication with the logger ended before the profiles were cleared." & vbCr & "Reset the logger again to clear them.", MsgBoxStyle.Critical)
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub ClearProfilesForm_N4_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Clearing Then e.Cancel = True
    End Sub

End Class
