<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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

    Friend WithEvents C4_ControlStatusLabel As System.Windows.Forms.Label
    Friend WithEvents C4_Flow1LogLabel As System.Windows.Forms.Label
    Friend WithEvents C4_Flow1ValueLabel As System.Windows.Forms.Label
    Friend WithEvents C4_InletLogLabel As System.Windows.Forms.Label
    Friend WithEvents C4_InletNameLabel As System.Windows.Forms.Label
    Friend WithEvents C4_InletValueLabel As System.Windows.Forms.Label
    Friend WithEvents C4_OutletLogLabel As System.Windows.Forms.Label
    Friend WithEvents C4_OutletNameLabel As System.Windows.Forms.Label
    Friend WithEvents C4_OutletValueLabel As System.Windows.Forms.Label
    Friend WithEvents C4_PRVPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents C4_StartStopControlButton As System.Windows.Forms.Button
    Friend WithEvents CO1TestFinishButton As System.Windows.Forms.Button
    Friend WithEvents CO1TestGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CO1TestOFFButton As System.Windows.Forms.Button
    Friend WithEvents CO1TestONButton As System.Windows.Forms.Button
    Friend WithEvents CO1WarningLabel As System.Windows.Forms.Label
    Friend WithEvents CO1WarningPanel As System.Windows.Forms.Panel
    Friend WithEvents CO1WarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents CO2TestFinishButton As System.Windows.Forms.Button
    Friend WithEvents CO2TestGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents CO2TestOFFButton As System.Windows.Forms.Button
    Friend WithEvents CO2TestONButton As System.Windows.Forms.Button
    Friend WithEvents CO2WarningLabel As System.Windows.Forms.Label
    Friend WithEvents CO2WarningPanel As System.Windows.Forms.Panel
    Friend WithEvents CO2WarningPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents CopyToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Daily1to2DateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Daily2to1CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents EditControlProfileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GPSLocationDisabled As System.Windows.Forms.Label
    Friend WithEvents GPSLocationPanel As System.Windows.Forms.Panel
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents LoadNWLFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LowPointsLabel As System.Windows.Forms.Label
    Friend WithEvents MSISDNContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents NewBatteryButton As System.Windows.Forms.Button
    Friend WithEvents NewBatteryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenDataFilesDirectoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RxMsgSyncLabel As System.Windows.Forms.Label
    Friend WithEvents SMStoControllerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFSButton As System.Windows.Forms.Button
    Friend WithEvents ScheduledSwitchDailyProfilePanel As System.Windows.Forms.Panel
    Friend WithEvents SnapshotToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TCPtoServer1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TCPtoServer2AndCSDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TCPtoServer2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UDPtoServer2AndCSDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UDPtoServer2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VmaxUnitsLabel As System.Windows.Forms.Label
    Friend WithEvents VminUnitsLabel As System.Windows.Forms.Label
    Friend WithEvents WaterSamplingValveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
