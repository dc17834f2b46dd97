Partial Class EditNotepadForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents InputRangeValueResizeBox As System.Windows.Forms.PictureBox
    Friend WithEvents OutputRangeValueResizeBox As System.Windows.Forms.PictureBox
    Friend WithEvents InputOffsetValueResizeBox As System.Windows.Forms.PictureBox
    Friend WithEvents SEOutputOffsetValueResizeBox As System.Windows.Forms.PictureBox
    Friend WithEvents SEOutputRangeValueResizeBox As System.Windows.Forms.PictureBox
    Friend WithEvents StateLowValueResizeBox As System.Windows.Forms.PictureBox
    Friend WithEvents StateHighValueResizeBox As System.Windows.Forms.PictureBox
    Friend WithEvents TotalNameValueResizeBox As System.Windows.Forms.PictureBox
    Friend WithEvents TimeUnitValueResizeBox As System.Windows.Forms.PictureBox
    Friend WithEvents PulseRateNameValueResizeBox As System.Windows.Forms.PictureBox
    Friend WithEvents PulseSigValueResizeBox As System.Windows.Forms.PictureBox
End Class
