<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChannelMappingForm
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MappingListView = New System.Windows.Forms.ListView()
        Me.components = New System.ComponentModel.Container()
        Me.MappingContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SourceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PullUpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebounceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Close_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'MappingListView
        '
        Me.MappingListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MappingListView.FullRowSelect = True
        Me.MappingListView.HideSelection = False
        Me.MappingListView.MultiSelect = False
        Me.MappingListView.View = System.Windows.Forms.View.Details
        Me.MappingListView.Location = New System.Drawing.Point(12, 12)
        Me.MappingListView.Size = New System.Drawing.Size(536, 206)
        Me.MappingListView.Name = "MappingListView"
        Me.MappingListView.TabIndex = 0
        '
        'MappingContextMenuStrip
        '
        Me.MappingContextMenuStrip.Size = New System.Drawing.Size(160, 70)
        Me.MappingContextMenuStrip.Name = "MappingContextMenuStrip"
        '
        'SourceToolStripMenuItem
        '
        Me.SourceToolStripMenuItem.Text = "Input"
        Me.SourceToolStripMenuItem.Name = "SourceToolStripMenuItem"
        '
        'PullUpToolStripMenuItem
        '
        Me.PullUpToolStripMenuItem.Text = "Pull-up"
        Me.PullUpToolStripMenuItem.Name = "PullUpToolStripMenuItem"
        '
        'DebounceToolStripMenuItem
        '
        Me.DebounceToolStripMenuItem.Text = "Debounce"
        Me.DebounceToolStripMenuItem.Name = "DebounceToolStripMenuItem"
        '
        'Close_Button
        '
        Me.Close_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Close_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close_Button.Location = New System.Drawing.Point(473, 226)
        Me.Close_Button.Size = New System.Drawing.Size(75, 23)
        Me.Close_Button.Text = "Close"
        Me.Close_Button.Name = "Close_Button"
        Me.Close_Button.TabIndex = 5
        Me.MappingContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SourceToolStripMenuItem, Me.PullUpToolStripMenuItem, Me.DebounceToolStripMenuItem})
        Me.MappingListView.ContextMenuStrip = Me.MappingContextMenuStrip
        '
        'ChannelMappingForm
        '
        Me.AcceptButton = Me.Close_Button
        Me.CancelButton = Me.Close_Button
        Me.ClientSize = New System.Drawing.Size(560, 260)
        Me.Controls.Add(Me.MappingListView)
        Me.Controls.Add(Me.Close_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "ChannelMappingForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Channel Mapping"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents MappingListView As System.Windows.Forms.ListView
    Friend WithEvents MappingContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SourceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PullUpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DebounceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Close_Button As System.Windows.Forms.Button
End Class
