<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TerminalForm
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

    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolTipToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PIN_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Mode2G3GComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents R1200ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents R2400ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents R4800ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents R9600ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents R19200ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents R38400ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents R57600ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents R115200ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RTSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DTRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WakeModemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SignalInformationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WITSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
