<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StopLoggingForm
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
        Me.SendLatestDataCheckBox = New System.Windows.Forms.CheckBox()
        Me.MonitorCommsCheckBox = New System.Windows.Forms.CheckBox()
        Me.DecommissionCheckBox = New System.Windows.Forms.CheckBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'SendLatestDataCheckBox
        '
        Me.SendLatestDataCheckBox.AutoSize = True
        Me.SendLatestDataCheckBox.Location = New System.Drawing.Point(12, 12)
        Me.SendLatestDataCheckBox.Text = "Send the latest data by modem after recording stops"
        Me.SendLatestDataCheckBox.Name = "SendLatestDataCheckBox"
        Me.SendLatestDataCheckBox.TabIndex = 0
        '
        'MonitorCommsCheckBox
        '
        Me.MonitorCommsCheckBox.AutoSize = True
        Me.MonitorCommsCheckBox.Location = New System.Drawing.Point(30, 36)
        Me.MonitorCommsCheckBox.Text = "Monitor the modem comms"
        Me.MonitorCommsCheckBox.Name = "MonitorCommsCheckBox"
        Me.MonitorCommsCheckBox.TabIndex = 1
        '
        'DecommissionCheckBox
        '
        Me.DecommissionCheckBox.AutoSize = True
        Me.DecommissionCheckBox.Location = New System.Drawing.Point(12, 60)
        Me.DecommissionCheckBox.Text = "Decommission (switch off regular remote comms)"
        Me.DecommissionCheckBox.Name = "DecommissionCheckBox"
        Me.DecommissionCheckBox.TabIndex = 2
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(162, 95)
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.Text = "Stop"
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.TabIndex = 3
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(243, 95)
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.TabIndex = 4
        '
        'StopLoggingForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(330, 130)
        Me.Controls.Add(Me.SendLatestDataCheckBox)
        Me.Controls.Add(Me.MonitorCommsCheckBox)
        Me.Controls.Add(Me.DecommissionCheckBox)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "StopLoggingForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stop Recording"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents SendLatestDataCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents MonitorCommsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DecommissionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
