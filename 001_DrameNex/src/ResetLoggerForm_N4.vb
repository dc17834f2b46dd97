''' <summary>
''' Logger > Configure > Reset (N4): shows why the logger is being reset (Prompt) and asks how: clear
''' the pressure-control profiles afterwards, keep the current unit ID instead of the one stored in
''' non-volatile memory (read here, ReadNVUnitID), set the logger clock afterwards. The caller
''' (Form1.ResetLogger) queues the reset itself.
''' </summary>
Public Class ResetLoggerForm_N4

    Friend Prompt As String
    Friend ClearProfiles As Boolean
    Friend UseCurrentID As Boolean
    Friend SetClock As Boolean

    Private Sub ResetLoggerForm_N4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PromptLabel.Text = Prompt
        ClearProfilesCheckBox.Checked = ClearProfiles
        UseCurrentIDCheckBox.Checked = False
        UseCurrentIDCheckBox.Enabled = False
        SetClockCheckBox.Checked = SetClock
        ' Only a Tellano logger keeps its unit ID in non-volatile memory (table 67, bytes 28-29),
        ' where the caller writes the current ID when UseCurrentID is set.
        If N4_Tables(N4_Table.Logger_MRT) IsNot Nothing AndAlso CurrentFeatures_N4.IsTellano Then
            UseCurrentIDCheckBox.Text = "Keep the current unit ID (" & CurrentUnitID() & ")"
            NVUnitIDLabel.Text = "Reading the stored unit ID..."
            N4_CQAddRead(N4_Table.Logger_NVMemory, N4_Logger_NVMemory.UnitID, 2, CommsEvent.N4_ReadNVUnitID, 1)
        Else
            NVUnitIDLabel.Text = "This logger has no separately stored unit ID."
        End If
    End Sub

    ''' <summary>The unit ID the logger uses now: MRT bytes 4-5, big-endian.</summary>
    Private Function CurrentUnitID() As Integer
        Dim mrt() As Byte = N4_Tables(N4_Table.Logger_MRT)
        Return CInt(mrt(N4_MRT.UnitID)) * 256 + mrt(N4_MRT.UnitID + 1)
    End Function

    ''' <summary>The stored unit ID has arrived; a reset would bring it back.</summary>
    Friend Sub ReadNVUnitID()
        Dim nv() As Byte = N4_Tables(N4_Table.Logger_NVMemory)
        If nv Is Nothing Then Exit Sub
        Dim stored As Integer = CInt(nv(N4_Logger_NVMemory.UnitID)) * 256 + nv(N4_Logger_NVMemory.UnitID + 1)
        If stored = CurrentUnitID() Then
            NVUnitIDLabel.Text = "The stored unit ID is the current one (" & stored & ")."
            UseCurrentIDCheckBox.Checked = False
            UseCurrentIDCheckBox.Enabled = False
        Else
            NVUnitIDLabel.Text = "A reset brings back the stored unit ID " & stored & "."
            UseCurrentIDCheckBox.Enabled = True
        End If
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ClearProfiles = ClearProfilesCheckBox.Checked
        UseCurrentID = UseCurrentIDCheckBox.Enabled AndAlso UseCurrentIDCheckBox.Checked
        SetClock = SetClockCheckBox.Checked
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
