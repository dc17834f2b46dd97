Partial Friend Class EditNotepadForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ShadowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShadowNoneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShadowChannel1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShadowChannel2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShadowChannel3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShadowChannel4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShadowChannel5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShadowChannel6ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShadowChannel7ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShadowChannel8ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ScalingToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents InfoToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DisplayFieldsToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents InfoValueResizeBox1 As PictureBox
    Friend WithEvents InfoValueResizeBox7 As PictureBox
    Friend WithEvents InfoValueResizeBox6 As PictureBox
    Friend WithEvents InfoValueResizeBox5 As PictureBox
    Friend WithEvents InfoValueResizeBox4 As PictureBox
    Friend WithEvents InfoValueResizeBox3 As PictureBox
    Friend WithEvents InfoValueResizeBox2 As PictureBox
    Friend WithEvents OutputOffsetValueResizeBox As PictureBox
End Class
