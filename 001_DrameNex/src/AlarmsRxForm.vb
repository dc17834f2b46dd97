''' <summary>
''' Reads the logger's received-message store (the SMS block, 1040 to 2303) and lists the alarm
''' messages in it, one row per message, with the address where each starts.
''' </summary>
Partial Class AlarmsRxForm

    Private Const SMSBLOCK As Integer = 1040
    Private Const SMSBLOCKLENGTH As Integer = 1264

    Private Sub AlarmsRxForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        AlarmsListView.Columns.Add("Address", 60)
        AlarmsListView.Columns.Add("Message", 390)
        StatusLabel.Text = "Reading..."
        C4_ReadMemoryInBlocks(SMSBLOCK, SMSBLOCKLENGTH, EventHandlerTypes.CommsEvent.None)
        CommsQueue_AddCommand(Nothing, EventHandlerTypes.CommsEvent.C4_AlarmsRxAll, 1)
    End Sub

    ''' <summary>Messages are the printable runs between NUL, CR, LF and erased (&amp;HFF) bytes.</summary>
    Friend Sub AlarmsRxReceived()
        AlarmsListView.Items.Clear()
        Dim sb As New System.Text.StringBuilder
        Dim start As Integer = SMSBLOCK
        For a As Integer = SMSBLOCK To SMSBLOCK + SMSBLOCKLENGTH
            Dim b As Byte = If(a < SMSBLOCK + SMSBLOCKLENGTH, C4_Memory(a), CByte(0))
            If b >= 32 And b < 255 Then
                If sb.Length = 0 Then start = a
                sb.Append(ChrW(b))
            ElseIf sb.Length > 0 Then
                If Trim(sb.ToString) <> "" Then AlarmsListView.Items.Add(start.ToString("X4")).SubItems.Add(Trim(sb.ToString))
                sb.Length = 0
            End If
        Next
        StatusLabel.Text = CStr(AlarmsListView.Items.Count) & " message(s) received."
    End Sub

End Class
