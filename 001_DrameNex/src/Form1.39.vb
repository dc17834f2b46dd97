' Declares fields for one part of Form1's controls: labels, numeric inputs, panels, group boxes,
' picture boxes, buttons, a text box, menu items and a context menu. Every field is Friend
' WithEvents. Any Form1 method with a Handles clause naming one of these fields attaches to the
' control when the field is assigned. Assigning a different control to the field moves those
' handlers to the new control. No control is created here, so each field stays Nothing until
' something assigns it.
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents C4_FlowTimeoutWarningLabel As System.Windows.Forms.Label
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label137 As System.Windows.Forms.Label
    ''' <summary>
    ''' A NumericUpDown keeps Value as a Decimal within its Minimum and Maximum, so reading code
    ''' must convert it explicitly when it needs an Integer or Double.
    ''' </summary>
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox

    Friend WithEvents FlowRegulationGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents FlowRegMaxFlowLabel As System.Windows.Forms.Label
    Friend WithEvents FlowRegScalerNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents Label143 As System.Windows.Forms.Label
    Friend WithEvents FlowRegSamplingIntervalNUD As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Setting a Panel's Enabled to False also disables every child control inside it, which lets
    ''' one property switch a whole group of inputs.
    ''' </summary>
    Friend WithEvents FlowRegFailsafePanel As System.Windows.Forms.Panel
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents FlowRegFailsafePressureNUD As System.Windows.Forms.NumericUpDown
    Friend WithEvents FlowRegFailsafePressureUnitsLabel As System.Windows.Forms.Label
    Friend WithEvents Label144 As System.Windows.Forms.Label
    Friend WithEvents C4_PumpValueLabel As System.Windows.Forms.Label
    Friend WithEvents BypassValvePanel As System.Windows.Forms.Panel
    Friend WithEvents BypassValveDisableLabel As System.Windows.Forms.Label
    Friend WithEvents HourglassPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents C4_Flow1NameLabel As System.Windows.Forms.Label
    Friend WithEvents C4_Flow2NameLabel As System.Windows.Forms.Label
    Friend WithEvents C4_Flow2ValueLabel As System.Windows.Forms.Label
    Friend WithEvents C4_RegulatedFlowLabel As System.Windows.Forms.Label
    Friend WithEvents C4_Flow2Panel As System.Windows.Forms.Panel
    Friend WithEvents C4_Flow1Panel As System.Windows.Forms.Panel
    Friend WithEvents C4_OutletPanel As System.Windows.Forms.Panel
    Friend WithEvents C4_InletPanel As System.Windows.Forms.Panel
    Friend WithEvents ZeroButton As System.Windows.Forms.Button
    Friend WithEvents ZeroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label146 As System.Windows.Forms.Label
    Friend WithEvents ShowMapButton As System.Windows.Forms.Button
    Friend WithEvents ConfigureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfigureEditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveCFGFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripSeparator only draws a divider between menu items and raises no Click of its own.
    ''' </summary>
    Friend WithEvents ConfigureToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CelloReguloToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportIssueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LicenceKeyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents C4_SerialNumberTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A ContextMenuStrip appears only after it is assigned to a control's ContextMenuStrip
    ''' property or shown by an explicit call.
    ''' </summary>
    Friend WithEvents CopyContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ErrorCategoryInfoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
End Class
