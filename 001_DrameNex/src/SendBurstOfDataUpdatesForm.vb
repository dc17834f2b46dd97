Partial Class SendBurstOfDataUpdatesForm
    Friend SMS As Boolean
    Friend TotalChannels As Short
    Friend TimeBaseMins As Short
    Friend WithEvents UpdateIntervalNUD As New System.Windows.Forms.NumericUpDown
    Friend WithEvents NoOfUpdatesNUD As New System.Windows.Forms.NumericUpDown
    Friend WithEvents FirstIntervalNUD As New System.Windows.Forms.NumericUpDown
End Class
