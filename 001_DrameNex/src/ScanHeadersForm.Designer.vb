<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScanHeadersForm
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.HeadersListView = New System.Windows.Forms.ListView()
        Me.ChannelColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.NumberColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.AddressColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.TimeColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.RateColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.TypeColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.BytesColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.CloseButton1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'HeadersListView
        '
        Me.HeadersListView.Location = New System.Drawing.Point(12, 12)
        Me.HeadersListView.Size = New System.Drawing.Size(540, 300)
        Me.HeadersListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ChannelColumnHeader, Me.NumberColumnHeader, Me.AddressColumnHeader, Me.TimeColumnHeader, Me.RateColumnHeader, Me.TypeColumnHeader, Me.BytesColumnHeader})
        Me.HeadersListView.FullRowSelect = True
        Me.HeadersListView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeadersListView.TabIndex = 0
        Me.HeadersListView.View = System.Windows.Forms.View.Details
        Me.HeadersListView.Name = "HeadersListView"
        '
        'ChannelColumnHeader
        '
        Me.ChannelColumnHeader.Text = "Ch"
        Me.ChannelColumnHeader.Width = 30
        '
        'NumberColumnHeader
        '
        Me.NumberColumnHeader.Text = "#"
        Me.NumberColumnHeader.Width = 36
        '
        'AddressColumnHeader
        '
        Me.AddressColumnHeader.Text = "Address"
        Me.AddressColumnHeader.Width = 70
        '
        'TimeColumnHeader
        '
        Me.TimeColumnHeader.Text = "Header time"
        Me.TimeColumnHeader.Width = 130
        '
        'RateColumnHeader
        '
        Me.RateColumnHeader.Text = "Interval"
        Me.RateColumnHeader.Width = 70
        '
        'TypeColumnHeader
        '
        Me.TypeColumnHeader.Text = "Type"
        Me.TypeColumnHeader.Width = 90
        '
        'BytesColumnHeader
        '
        Me.BytesColumnHeader.Text = "Data bytes"
        Me.BytesColumnHeader.Width = 70
        '
        'StatusLabel
        '
        Me.StatusLabel.Location = New System.Drawing.Point(12, 322)
        Me.StatusLabel.Size = New System.Drawing.Size(450, 16)
        Me.StatusLabel.TabIndex = 1
        Me.StatusLabel.Text = "Scanning data headers..."
        Me.StatusLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.StatusLabel.Name = "StatusLabel"
        '
        'CloseButton1
        '
        Me.CloseButton1.Location = New System.Drawing.Point(477, 318)
        Me.CloseButton1.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton1.TabIndex = 2
        Me.CloseButton1.Text = "Close"
        Me.CloseButton1.UseVisualStyleBackColor = True
        Me.CloseButton1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton1.Name = "CloseButton1"
        '
        'ScanHeadersForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CloseButton1
        Me.ClientSize = New System.Drawing.Size(564, 350)
        Me.Controls.Add(Me.HeadersListView)
        Me.Controls.Add(Me.StatusLabel)
        Me.Controls.Add(Me.CloseButton1)
        Me.MinimizeBox = False
        Me.Name = "ScanHeadersForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Scan Data Headers"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents HeadersListView As System.Windows.Forms.ListView
    Friend WithEvents ChannelColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents NumberColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents AddressColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents TimeColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents RateColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents TypeColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents BytesColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents CloseButton1 As System.Windows.Forms.Button

End Class

