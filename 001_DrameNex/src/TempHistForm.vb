''' <summary>
''' Diagnostics > Temperature Histogram. The logger counts its internal temperature readings in 71
''' one-degree bins, -20 to +50 °C, held as 3-byte counters in memory bank 1 from 65024. The bank
''' is read (TempHistRead fires when the default bank is back) and CollectTempHist adds them up.
''' </summary>
Public Class TempHistForm

    Private Const BINS As Integer = 71
    Private Const FIRSTBINTEMPERATURE As Integer = -20
    Private Const HISTADDRESS As Integer = 65024

    ''' <summary>
    ''' Index n counts readings at FIRSTBINTEMPERATURE + n °C, so index 0 is -20 °C and index 70 is
    ''' +50 °C; TempHistRead fills it through CollectTempHist.
    ''' </summary>
    Private Counts(BINS - 1) As Integer
    Private Total As Integer
    ''' <summary>
    ''' Stays False until the first read completes, so until then the Paint handler draws only the
    ''' axes and tick labels.
    ''' </summary>
    Private HaveData As Boolean

    Private Sub TempHistForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = My.Application.Info.ProductName & " - Temperature Histogram"
        ReadHistogram()
    End Sub

    Private Sub ReadHistogram()
        RefreshButton.Enabled = False
        InfoLabel.Text = "Reading temperature histogram..."
        ' Only the final bank switch carries the C4_TempHistRead event, so TempHistRead runs after
        ' all 213 bytes (71 bins × 3) are read and the default bank is restored.
        CommsQueue_AddCommand(New Byte() {C4_Cmd.SetBank, 1}, CommsEvent.None, 1)
        C4_ReadMemoryInBlocks(HISTADDRESS, BINS * 3, CommsEvent.None)
        CommsQueue_AddCommand(New Byte() {C4_Cmd.SetBank, DEFAULTMEMORYBANK}, CommsEvent.C4_TempHistRead, 1)
    End Sub

    Friend Sub TempHistRead()
        Total = CInt(CollectTempHist(Counts))
        HaveData = True
        If Total = 0 Then
            InfoLabel.Text = "No temperature readings recorded."
        Else
            ' The value -1 means no bin has been found yet. Total > 0 guarantees a non-zero bin,
            ' so both get set. peak moves only on a strictly greater count, so in a tie the colder
            ' bin wins.
            Dim lowest As Integer = -1, highest As Integer = -1, peak As Integer = 0
            For n As Integer = 0 To BINS - 1
                If Counts(n) > 0 Then
                    If lowest < 0 Then lowest = n
                    highest = n
                End If
                If Counts(n) > Counts(peak) Then peak = n
            Next
            ' Example: with 200 readings and 50 in the peak bin, this shows "25.0%".
            InfoLabel.Text = Total & " readings from " & BinText(lowest) & " to " & BinText(highest) & " °C." & vbCrLf &
                             "Most often " & BinText(peak) & " °C (" & (100.0 * Counts(peak) / Total).ToString("0.0") & "%)."
        End If
        RefreshButton.Enabled = True
        HistPictureBox.Invalidate()
    End Sub

    Private Function BinText(ByVal n As Integer) As String
        ' The three-part format shows +5, -20 and 0 for positive, negative and zero temperatures.
        Return (FIRSTBINTEMPERATURE + n).ToString("+0;-0;0")
    End Function

    Private Sub HistPictureBox_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles HistPictureBox.Paint
        Dim g As Graphics = e.Graphics
        Dim left As Integer = 40, bottom As Integer = HistPictureBox.ClientSize.Height - 20
        Dim width As Integer = HistPictureBox.ClientSize.Width - left - 8
        Dim height As Integer = bottom - 10
        g.DrawLine(Pens.Black, left, bottom, left + width, bottom)
        g.DrawLine(Pens.Black, left, bottom, left, bottom - height)
        ' Example: a plot width of 355 px gives 5 px per bin.
        Dim binwidth As Single = CSng(width / BINS)
        ' Ticks fall on every tenth bin, so the labels are -20, -10 and so on up to +50.
        For n As Integer = 0 To BINS - 1 Step 10
            Dim x As Single = left + n * binwidth
            g.DrawLine(Pens.Gray, x, bottom, x, bottom + 4)
            g.DrawString(BinText(n), Font, Brushes.Black, x - 8, bottom + 4)
        Next
        ' Returning here also keeps maxcount from being zero in the bar-height division.
        If Not HaveData OrElse Total = 0 Then Return
        Dim maxcount As Integer = Counts.Max
        g.DrawString(CStr(maxcount), Font, Brushes.Black, 2, bottom - height)
        g.DrawString("0", Font, Brushes.Black, 2, bottom - 12)
        For n As Integer = 0 To BINS - 1
            If Counts(n) > 0 Then
                Dim h As Single = CSng(height * Counts(n) / maxcount)
                ' The bar starts 1 px into its slot to leave a gap between bars, and it is never
                ' narrower than 1 px.
                g.FillRectangle(Brushes.SteelBlue, left + n * binwidth + 1, bottom - h, Math.Max(binwidth - 1, 1), h)
            End If
        Next
    End Sub

    Private Sub RefreshButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshButton.Click
        ReadHistogram()
    End Sub

End Class
