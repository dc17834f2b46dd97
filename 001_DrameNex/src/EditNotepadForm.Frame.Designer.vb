<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class EditNotepadForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents AddToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EventCountPanel As System.Windows.Forms.Panel
    Friend WithEvents GroupBoxContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HiddenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents InfoPromptTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents InfoPromptTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents InfoPromptTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents InfoPromptTextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents InfoPromptTextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents InfoPromptTextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents InfoPromptTextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents InfoValueTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents InfoValueTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents InfoValueTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents InfoValueTextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents InfoValueTextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents InfoValueTextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents InfoValueTextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents InputOutputRangePanel As System.Windows.Forms.Panel
    Friend WithEvents InputOutputRangePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents InsertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeyEditableLabel As System.Windows.Forms.Label
    Friend WithEvents KeyHiddenLabel As System.Windows.Forms.Label
    Friend WithEvents KeyReadOnlyLabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MeasurandPanel As System.Windows.Forms.Panel
    Friend WithEvents MoveDownToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveUpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NonRateCountLabel As System.Windows.Forms.Label
    Friend WithEvents OutputOffsetValueInfoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PlusButton As System.Windows.Forms.Button
    Friend WithEvents ReadOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SEOutputOffsetPromptTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SEOutputOffsetValueInfoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents SEOutputRangePromptTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SEOutputRangeValueTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ScaleCountLabel As System.Windows.Forms.Label
    Friend WithEvents ScaleCountPanel As System.Windows.Forms.Panel
    Friend WithEvents ScalingGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents ShaftEncoderPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ShaftEncoderRangePanel As System.Windows.Forms.Panel
    Friend WithEvents StatePanel As System.Windows.Forms.Panel
    Friend WithEvents TBToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TBToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TextBoxContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
