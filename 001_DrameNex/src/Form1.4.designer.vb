Partial Class Form1
    Inherits System.Windows.Forms.Form
    Implements System.Windows.Forms.IMessageFilter

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.C4_SubDailyDataIntervalComboBox.TabIndex = 1
        '
        'DataSyncLabel
        '
        Me.DataSyncLabel.Location = New System.Drawing.Point(300, 5)
        Me.DataSyncLabel.Name = "DataSyncLabel"
        Me.DataSyncLabel.Size = New System.Drawing.Size(53, 13)
        Me.DataSyncLabel.TabIndex = 2
        Me.DataSyncLabel.Text = "Sync to:"
        Me.DataSyncLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'C4_SubDailyDataSyncComboBox
        '
        Me.C4_SubDailyDataSyncComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.C4_SubDailyDataSyncComboBox.FormattingEnabled = True
        Me.C4_SubDailyDataSyncComboBox.Items.AddRange(New Object() {"00:00", "-"})
        Me.C4_SubDailyDataSyncComboBox.Location = New System.Drawing.Point(359, 2)
        Me.C4_SubDailyDataSyncComboBox.Name = "C4_SubDailyDataSyncComboBox"
        Me.C4_SubDailyDataSyncComboBox.Size = New System.Drawing.Size(64, 21)
        Me.C4_SubDailyDataSyncComboBox.TabIndex = 3
        '
        'C4_SubDailyDataCheckBox
        '
        Me.C4_SubDailyDataCheckBox.AutoSize = True
        Me.C4_SubDailyDataCheckBox.Location = New System.Drawing.Point(4, 4)
        Me.C4_SubDailyDataCheckBox.Name = "C4_SubDailyDataCheckBox"
        Me.C4_SubDailyDataCheckBox.Size = New System.Drawing.Size(157, 17)
        Me.C4_SubDailyDataCheckBox.TabIndex = 0
        Me.C4_SubDailyDataCheckBox.Text = "Send data sub-daily every..."
        Me.C4_SubDailyDataCheckBox.UseVisualStyleBackColor = True
        '
        'SubDaily2Panel
        '
        Me.SubDaily2Panel.Controls.Add(Me.DataModeLabel)
        Me.SubDaily2Panel.Controls.Add(Me.IndexDataSendCheckBox)
        Me.SubDaily2Panel.Controls.Add(Me.DataModeComboBox)
        Me.SubDaily2Panel.Location = New System.Drawing.Point(0, 25)
        Me.SubDaily2Panel.Name = "SubDaily2Panel"
        Me.SubDaily2Panel.Size = New System.Drawing.Size(543, 23)
        Me.SubDaily2Panel.TabIndex = 4
        '
        'DataModeLabel
        '
        Me.DataModeLabel.Location = New System.Drawing.Point(31, 4)
        Me.DataModeLabel.Name = "DataModeLabel"
        Me.DataModeLabel.Size = New System.Drawing.Size(98, 13)
        Me.DataModeLabel.TabIndex = 0
        Me.DataModeLabel.Text = "Data send mode:"
        Me.DataModeLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'IndexDataSendCheckBox
        '
        Me.IndexDataSendCheckBox.AutoSize = True
        Me.IndexDataSendCheckBox.Location = New System.Drawing.Point(317, 3)
        Me.IndexDataSendCheckBox.Name = "IndexDataSendCheckBox"
        Me.IndexDataSendCheckBox.Size = New System.Drawing.Size(162, 17)
        Me.IndexDataSendCheckBox.TabIndex = 2
        Me.IndexDataSendCheckBox.Text = "Send index every Data Send"
        Me.IndexDataSendCheckBox.UseVisualStyleBackColor = True
        '
        'DataModeComboBox
        '
        Me.DataModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DataModeComboBox.FormattingEnabled = True
        Me.DataModeComboBox.Items.AddRange(New Object() {"Latest", "1 msg burst"})
        Me.DataModeComboBox.Location = New System.Drawing.Point(135, 1)
        Me.DataModeComboBox.Name = "DataModeComboBox"
        Me.DataModeComboBox.Size = New System.Drawing.Size(85, 21)
        Me.DataModeComboBox.TabIndex = 1
        '
        'RetryLabel
        '
        Me.RetryLabel.Location = New System.Drawing.Point(316, 4)
        Me.RetryLabel.Name = "RetryLabel"
        Me.RetryLabel.Size = New System.Drawing.Size(81, 13)
        Me.RetryLabel.TabIndex = 2
        Me.RetryLabel.Text = "Retry mode:"
        Me.RetryLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'RetryModeComboBox
        '
        Me.RetryModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RetryModeComboBox.FormattingEnabled = True
        Me.RetryModeComboBox.Location = New System.Drawing.Point(403, 8)
        Me.RetryModeComboBox.Name = "RetryModeComboBox"
        Me.RetryModeComboBox.Size = New System.Drawing.Size(134, 21)
        Me.RetryModeComboBox.TabIndex = 3
        '
        'RemoteCommsModeComboBox
        '
        Me.RemoteCommsModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RemoteCommsModeComboBox.FormattingEnabled = True
        Me.RemoteCommsModeComboBox.Location = New System.Drawing.Point(98, 8)
        Me.RemoteCommsModeComboBox.Name = "RemoteCommsModeComboBox"
        Me.RemoteCommsModeComboBox.Size = New System.Drawing.Size(86, 21)
        Me.RemoteCommsModeComboBox.TabIndex = 1
        '
        'C4_RCTabControl
        '
        Me.C4_RCTabControl.Controls.Add(Me.C4_RCBearerTab)
        Me.C4_RCTabControl.Controls.Add(Me.C4_RCSIMTab)
        Me.C4_RCTabControl.Controls.Add(Me.C4_RCModemTab)
        Me.C4_RCTabControl.Controls.Add(Me.C4_RCLPPTab)
        Me.C4_RCTabControl.Controls.Add(Me.C4_RCAdvancedTab)
        Me.C4_RCTabControl.Location = New System.Drawing.Point(8, 211)
        Me.C4_RCTabControl.Name = "C4_RCTabControl"
        Me.C4_RCTabControl.SelectedIndex = 0
        Me.C4_RCTabControl.Size = New System.Drawing.Size(590, 245)
        Me.C4_RCTabControl.TabIndex = 13
        '
        'C4_RCBearerTab
        '
        Me.C4_RCBearerTab.BackColor = System.Drawing.Color.Transparent
        Me.C4_RCBearerTab.Controls.Add(Me.GPRSPanel)
        Me.C4_RCBearerTab.Controls.Add(Me.OfficeSMSPanel)
        Me.C4_RCBearerTab.Controls.Add(Me.DataNumbersPanel)
        Me.C4_RCBearerTab.Location = New System.Drawing.Point(4, 22)
        Me.C4_RCBearerTab.Name = "C4_RCBearerTab"
        Me.C4_RCBearerTab.Padding = New System.Windows.Forms.Padding(3)
        Me.C4_RCBearerTab.Size = New System.Drawing.Size(582, 219)
        Me.C4_RCBearerTab.TabIndex = 0
        Me.C4_RCBearerTab.Text = "Bearer"
        '
        'GPRSPanel
        '
        Me.GPRSPanel.Controls.Add(Me.SecondaryAPNGroupBox)
        Me.GPRSPanel.Controls.Add(Me.APNmodeLabel)
        Me.GPRSPanel.Controls.Add(Me.APNmodeComboBox)
        Me.GPRSPanel.Controls.Add(Me.FillParamsButton)
        Me.GPRSPanel.Controls.Add(Me.ServerGroupBox)
        Me.GPRSPanel.Controls.Add(Me.WITSServerGroupBox)
        Me.GPRSPanel.Controls.Add(Me.PrimaryAPNGroupBox)
        Me.GPRSPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GPRSPanel.Location = New System.Drawing.Point(3, 3)
        Me.GPRSPanel.Name = "GPRSPanel"
        Me.GPRSPanel.Size = New System.Drawing.Size(576, 213)
        Me.GPRSPanel.TabIndex = 0
        '
        'SecondaryAPNGroupBox
        '
        Me.SecondaryAPNGroupBox.Controls.Add(Me.APN2serverTextBox)
        Me.SecondaryAPNGroupBox.Controls.Add(Me.APN2userTextBox)
        Me.SecondaryAPNGroupBox.Controls.Add(Me.APN2passwordTextBox)
        Me.SecondaryAPNGroupBox.Location = New System.Drawing.Point(323, 3)
        Me.SecondaryAPNGroupBox.Name = "SecondaryAPNGroupBox"
        Me.SecondaryAPNGroupBox.Size = New System.Drawing.Size(147, 95)
        Me.SecondaryAPNGroupBox.TabIndex = 1
        Me.SecondaryAPNGroupBox.TabStop = False
        Me.SecondaryAPNGroupBox.Text = "Secondary APN"
        Me.SecondaryAPNGroupBox.Visible = False
        '
        'APN2serverTextBox
        '
        Me.APN2serverTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.APN2serverTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.APN2serverTextBox.Location = New System.Drawing.Point(4, 18)
        Me.APN2serverTextBox.MaxLength = 16
        Me.APN2serverTextBox.Name = "APN2serverTextBox"
        Me.APN2serverTextBox.Size = New System.Drawing.Size(125, 20)
        Me.APN2serverTextBox.TabIndex = 0
        '
        'APN2userTextBox
        '
        Me.APN2userTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.APN2userTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.APN2userTextBox.Location = New System.Drawing.Point(4, 42)
        Me.APN2userTextBox.MaxLength = 16
        Me.APN2userTextBox.Name = "APN2userTextBox"
        Me.APN2userTextBox.Size = New System.Drawing.Size(125, 20)
        Me.APN2userTextBox.TabIndex = 1
        '
        'APN2passwordTextBox
        '
        Me.APN2passwordTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.APN2passwordTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.APN2passwordTextBox.Location = New System.Drawing.Point(4, 66)
        Me.APN2passwordTextBox.MaxLength = 16
        Me.APN2passwordTextBox.Name = "APN2passwordTextBox"
        Me.APN2passwordTextBox.Size = New System.Drawing.Size(125, 20)
        Me.APN2passwordTextBox.TabIndex = 2
        Me.APN2passwordTextBox.UseSystemPasswordChar = True
        '
        'APNmodeLabel
        '
        Me.APNmodeLabel.AutoSize = True
        Me.APNmodeLabel.Location = New System.Drawing.Point(480, 53)
        Me.APNmodeLabel.Name = "APNmodeLabel"
        Me.APNmodeLabel.Size = New System.Drawing.Size(61, 13)
        Me.APNmodeLabel.TabIndex = 4
        Me.APNmodeLabel.Text = "APN mode:"
        '
        'APNmodeComboBox
        '
        Me.APNmodeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.APNmodeComboBox.FormattingEnabled = True
        Me.APNmodeComboBox.Items.AddRange(New Object() {"Balance", "Failover"})
        Me.APNmodeComboBox.Location = New System.Drawing.Point(480, 69)
        Me.APNmodeComboBox.Name = "APNmodeComboBox"
        Me.APNmodeComboBox.Size = New System.Drawing.Size(86, 21)
        Me.APNmodeComboBox.TabIndex = 5
        '
        'FillParamsButton
        '
        Me.FillParamsButton.Location = New System.Drawing.Point(487, 19)
        Me.FillParamsButton.Name = "FillParamsButton"
        Me.FillParamsButton.Size = New System.Drawing.Size(75, 23)
        Me.FillParamsButton.TabIndex = 3
        Me.FillParamsButton.Text = "Fill Params"
        Me.FillParamsButton.UseVisualStyleBackColor = True
        '
        'ServerGroupBox
        '
        Me.ServerGroupBox.Controls.Add(Me.Label32)
        Me.ServerGroupBox.Controls.Add(Me.ServerURLTextBox)
        Me.ServerGroupBox.Controls.Add(Me.ServerPortTextBox)
        Me.ServerGroupBox.Controls.Add(Me.Label33)
        Me.ServerGroupBox.Location = New System.Drawing.Point(4, 101)
        Me.ServerGroupBox.Name = "ServerGroupBox"
        Me.ServerGroupBox.Size = New System.Drawing.Size(459, 110)
        Me.ServerGroupBox.TabIndex = 2
        Me.ServerGroupBox.TabStop = False
        Me.ServerGroupBox.Text = "Server"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(6, 20)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(66, 13)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = "URL/IP:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ServerURLTextBox
        '
        Me.ServerURLTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.ServerURLTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.ServerURLTextBox.Location = New System.Drawing.Point(78, 17)
        Me.ServerURLTextBox.MaxLength = 32
        Me.ServerURLTextBox.Name = "ServerURLTextBox"
        Me.ServerURLTextBox.Size = New System.Drawing.Size(212, 20)
        Me.ServerURLTextBox.TabIndex = 0
        '
        'ServerPortTextBox
        '
        Me.ServerPortTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.ServerPortTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.ServerPortTextBox.Location = New System.Drawing.Point(347, 17)
        Me.ServerPortTextBox.MaxLength = 5
        Me.ServerPortTextBox.Name = "ServerPortTextBox"
        Me.ServerPortTextBox.Size = New System.Drawing.Size(47, 20)
        Me.ServerPortTextBox.TabIndex = 1
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(297, 20)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(44, 13)
        Me.Label33.TabIndex = 3
        Me.Label33.Text = "Port:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WITSServerGroupBox
        '
        Me.WITSServerGroupBox.Controls.Add(Me.IPmodeLabel)
        Me.WITSServerGroupBox.Controls.Add(Me.IPmodeComboBox)
        Me.WITSServerGroupBox.Controls.Add(Me.Label91)
        Me.WITSServerGroupBox.Controls.Add(Me.WITSServerURL4TextBox)
        Me.WITSServerGroupBox.Controls.Add(Me.WITSPort4TextBox)
        Me.WITSServerGroupBox.Controls.Add(Me.Label92)
        Me.WITSServerGroupBox.Controls.Add(Me.Label93)
        Me.WITSServerGroupBox.Controls.Add(Me.WITSServerURL3TextBox)
        Me.WITSServerGroupBox.Controls.Add(Me.WITSPort3TextBox)
        Me.WITSServerGroupBox.Controls.Add(Me.Label94)
        Me.WITSServerGroupBox.Controls.Add(Me.Label95)
        Me.WITSServerGroupBox.Controls.Add(Me.WITSServerURL2TextBox)
        Me.WITSServerGroupBox.Controls.Add(Me.WITSPort2TextBox)
        Me.WITSServerGroupBox.Controls.Add(Me.Label96)
        Me.WITSServerGroupBox.Controls.Add(Me.Label97)
        Me.WITSServerGroupBox.Controls.Add(Me.WITSServerURL1TextBox)
        Me.WITSServerGroupBox.Controls.Add(Me.WITSPort1TextBox)
        Me.WITSServerGroupBox.Controls.Add(Me.Label98)
        Me.WITSServerGroupBox.Location = New System.Drawing.Point(4, 101)
        Me.WITSServerGroupBox.Name = "WITSServerGroupBox"
        Me.WITSServerGroupBox.Size = New System.Drawing.Size(562, 110)
        Me.WITSServerGroupBox.TabIndex = 8
        Me.WITSServerGroupBox.TabStop = False
        Me.WITSServerGroupBox.Text = "Server"
        '
        'IPmodeLabel
        '
        Me.IPmodeLabel.AutoSize = True
        Me.IPmodeLabel.Location = New System.Drawing.Point(469, 23)
        Me.IPmodeLabel.Name = "IPmodeLabel"
        Me.IPmodeLabel.Size = New System.Drawing.Size(76, 13)
        Me.IPmodeLabel.TabIndex = 13
        Me.IPmodeLabel.Text = "URL/IP mode:"
        '
        'IPmodeComboBox
        '
        Me.IPmodeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IPmodeComboBox.FormattingEnabled = True
        Me.IPmodeComboBox.Items.AddRange(New Object() {"Balance", "Failover"})
        Me.IPmodeComboBox.Location = New System.Drawing.Point(469, 39)
        Me.IPmodeComboBox.Name = "IPmodeComboBox"
        Me.IPmodeComboBox.Size = New System.Drawing.Size(86, 21)
        Me.IPmodeComboBox.TabIndex = 14
        '
        'Label91
        '
        Me.Label91.Location = New System.Drawing.Point(6, 82)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(66, 20)
        Me.Label91.TabIndex = 9
        Me.Label91.Text = "URL/IP 4:"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WITSServerURL4TextBox
        '
        Me.WITSServerURL4TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.WITSServerURL4TextBox.Location = New System.Drawing.Point(78, 83)
        Me.WITSServerURL4TextBox.MaxLength = 48
        Me.WITSServerURL4TextBox.Name = "WITSServerURL4TextBox"
        Me.WITSServerURL4TextBox.Size = New System.Drawing.Size(212, 20)
        Me.WITSServerURL4TextBox.TabIndex = 10
        '
        'WITSPort4TextBox
        '
        Me.WITSPort4TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.WITSPort4TextBox.Location = New System.Drawing.Point(347, 83)
        Me.WITSPort4TextBox.MaxLength = 5
        Me.WITSPort4TextBox.Name = "WITSPort4TextBox"
        Me.WITSPort4TextBox.Size = New System.Drawing.Size(47, 20)
        Me.WITSPort4TextBox.TabIndex = 12
        '
        'Label92
        '
        Me.Label92.Location = New System.Drawing.Point(297, 82)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(44, 20)
        Me.Label92.TabIndex = 4
        Me.Label92.Text = "Port 4:"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label93
        '
        Me.Label93.Location = New System.Drawing.Point(6, 60)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(66, 20)
        Me.Label93.TabIndex = 5
        Me.Label93.Text = "URL/IP 3:"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WITSServerURL3TextBox
        '
        Me.WITSServerURL3TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.WITSServerURL3TextBox.Location = New System.Drawing.Point(78, 61)
        Me.WITSServerURL3TextBox.MaxLength = 48
        Me.WITSServerURL3TextBox.Name = "WITSServerURL3TextBox"
        Me.WITSServerURL3TextBox.Size = New System.Drawing.Size(212, 20)
        Me.WITSServerURL3TextBox.TabIndex = 6
        '
        'WITSPort3TextBox
        '
        Me.WITSPort3TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.WITSPort3TextBox.Location = New System.Drawing.Point(347, 61)
        Me.WITSPort3TextBox.MaxLength = 5
        Me.WITSPort3TextBox.Name = "WITSPort3TextBox"
        Me.WITSPort3TextBox.Size = New System.Drawing.Size(47, 20)
        Me.WITSPort3TextBox.TabIndex = 8
        '
        'Label94
        '
        Me.Label94.Location = New System.Drawing.Point(297, 60)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(44, 20)
        Me.Label94.TabIndex = 7
        Me.Label94.Text = "Port 3:"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label95
        '
        Me.Label95.Location = New System.Drawing.Point(6, 38)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(66, 20)
        Me.Label95.TabIndex = 0
        Me.Label95.Text = "URL/IP 2:"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WITSServerURL2TextBox
        '
        Me.WITSServerURL2TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.WITSServerURL2TextBox.Location = New System.Drawing.Point(78, 39)
        Me.WITSServerURL2TextBox.MaxLength = 48
        Me.WITSServerURL2TextBox.Name = "WITSServerURL2TextBox"
        Me.WITSServerURL2TextBox.Size = New System.Drawing.Size(212, 20)
        Me.WITSServerURL2TextBox.TabIndex = 1
        '
        'WITSPort2TextBox
        '
        Me.WITSPort2TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.WITSPort2TextBox.Location = New System.Drawing.Point(347, 39)
        Me.WITSPort2TextBox.MaxLength = 5
        Me.WITSPort2TextBox.Name = "WITSPort2TextBox"
        Me.WITSPort2TextBox.Size = New System.Drawing.Size(47, 20)
        Me.WITSPort2TextBox.TabIndex = 3
        '
        'Label96
        '
        Me.Label96.Location = New System.Drawing.Point(297, 38)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(44, 20)
        Me.Label96.TabIndex = 2
        Me.Label96.Text = "Port 2:"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label97
        '
        Me.Label97.Location = New System.Drawing.Point(6, 16)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(66, 20)
        Me.Label97.TabIndex = 2
        Me.Label97.Text = "URL/IP 1:"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'WITSServerURL1TextBox
        '
        Me.WITSServerURL1TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.WITSServerURL1TextBox.Location = New System.Drawing.Point(78, 17)
        Me.WITSServerURL1TextBox.MaxLength = 48
        Me.WITSServerURL1TextBox.Name = "WITSServerURL1TextBox"
        Me.WITSServerURL1TextBox.Size = New System.Drawing.Size(212, 20)
        Me.WITSServerURL1TextBox.TabIndex = 3
        '
        'WITSPort1TextBox
        '
        Me.WITSPort1TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.WITSPort1TextBox.Location = New System.Drawing.Point(347, 17)
        Me.WITSPort1TextBox.MaxLength = 5
        Me.WITSPort1TextBox.Name = "WITSPort1TextBox"
        Me.WITSPort1TextBox.Size = New System.Drawing.Size(47, 20)
        Me.WITSPort1TextBox.TabIndex = 5
        '
        'Label98
        '
        Me.Label98.Location = New System.Drawing.Point(297, 16)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(44, 20)
        Me.Label98.TabIndex = 4
        Me.Label98.Text = "Port 1:"
        Me.Label98.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PrimaryAPNGroupBox
        '
        Me.PrimaryAPNGroupBox.Controls.Add(Me.Label29)
        Me.PrimaryAPNGroupBox.Controls.Add(Me.Label31)
        Me.PrimaryAPNGroupBox.Controls.Add(Me.APNuserTextBox)
        Me.PrimaryAPNGroupBox.Controls.Add(Me.APNpasswordTextBox)
        Me.PrimaryAPNGroupBox.Controls.Add(Me.APNserverTextBox)
        Me.PrimaryAPNGroupBox.Controls.Add(Me.Label30)
        Me.PrimaryAPNGroupBox.Location = New System.Drawing.Point(4, 3)
        Me.PrimaryAPNGroupBox.Name = "PrimaryAPNGroupBox"
        Me.PrimaryAPNGroupBox.Size = New System.Drawing.Size(301, 95)
        Me.PrimaryAPNGroupBox.TabIndex = 0
        Me.PrimaryAPNGroupBox.TabStop = False
        Me.PrimaryAPNGroupBox.Text = "Primary APN"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(8, 21)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(64, 13)
        Me.Label29.TabIndex = 0
        Me.Label29.Text = "Server:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(8, 45)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(64, 13)
        Me.Label31.TabIndex = 2
        Me.Label31.Text = "User name:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'APNuserTextBox
        '
        Me.APNuserTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.APNuserTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.APNuserTextBox.Location = New System.Drawing.Point(78, 42)
        Me.APNuserTextBox.MaxLength = 32
        Me.APNuserTextBox.Name = "APNuserTextBox"
        Me.APNuserTextBox.Size = New System.Drawing.Size(212, 20)
        Me.APNuserTextBox.TabIndex = 3
        '
        'APNpasswordTextBox
        '
        Me.APNpasswordTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.APNpasswordTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.APNpasswordTextBox.Location = New System.Drawing.Point(78, 66)
        Me.APNpasswordTextBox.MaxLength = 16
        Me.APNpasswordTextBox.Name = "APNpasswordTextBox"
        Me.APNpasswordTextBox.Size = New System.Drawing.Size(125, 20)
        Me.APNpasswordTextBox.TabIndex = 5
        Me.APNpasswordTextBox.UseSystemPasswordChar = True
        '
        'APNserverTextBox
        '
        Me.APNserverTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.APNserverTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.APNserverTextBox.Location = New System.Drawing.Point(78, 18)
        Me.APNserverTextBox.MaxLength = 32
        Me.APNserverTextBox.Name = "APNserverTextBox"
        Me.APNserverTextBox.Size = New System.Drawing.Size(212, 20)
        Me.APNserverTextBox.TabIndex = 1
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(5, 69)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(66, 13)
        Me.Label30.TabIndex = 4
        Me.Label30.Text = "Password:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'OfficeSMSPanel
        '
        Me.OfficeSMSPanel.Controls.Add(Me.OfficeSMS2Panel)
        Me.OfficeSMSPanel.Controls.Add(Me.Label24)
        Me.OfficeSMSPanel.Controls.Add(Me.OfficeSMSTextBox)
        Me.OfficeSMSPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OfficeSMSPanel.Location = New System.Drawing.Point(3, 3)
        Me.OfficeSMSPanel.Name = "OfficeSMSPanel"
        Me.OfficeSMSPanel.Size = New System.Drawing.Size(576, 213)
        Me.OfficeSMSPanel.TabIndex = 6
        '
        'OfficeSMS2Panel
        '
        Me.OfficeSMS2Panel.Controls.Add(Me.Label135)
        Me.OfficeSMS2Panel.Controls.Add(Me.OfficeSMS2TextBox)
        Me.OfficeSMS2Panel.Location = New System.Drawing.Point(23, 44)
        Me.OfficeSMS2Panel.Name = "OfficeSMS2Panel"
        Me.OfficeSMS2Panel.Size = New System.Drawing.Size(247, 22)
        Me.OfficeSMS2Panel.TabIndex = 3
        '
        'Label135
        '
        Me.Label135.Location = New System.Drawing.Point(2, 3)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(99, 13)
        Me.Label135.TabIndex = 2
        Me.Label135.Text = "and copy to:"
        Me.Label135.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'OfficeSMS2TextBox
        '
        Me.OfficeSMS2TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.OfficeSMS2TextBox.Location = New System.Drawing.Point(107, 0)
        Me.OfficeSMS2TextBox.MaxLength = 16
        Me.OfficeSMS2TextBox.Name = "OfficeSMS2TextBox"
        Me.OfficeSMS2TextBox.Size = New System.Drawing.Size(125, 20)
        Me.OfficeSMS2TextBox.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(25, 23)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(99, 13)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "General SMS to:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'OfficeSMSTextBox
        '
        Me.OfficeSMSTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.OfficeSMSTextBox.Location = New System.Drawing.Point(130, 20)
        Me.OfficeSMSTextBox.MaxLength = 16
        Me.OfficeSMSTextBox.Name = "OfficeSMSTextBox"
        Me.OfficeSMSTextBox.Size = New System.Drawing.Size(125, 20)
        Me.OfficeSMSTextBox.TabIndex = 0
        '
        'DataNumbersPanel
        '
        Me.DataNumbersPanel.Controls.Add(Me.Label14)
        Me.DataNumbersPanel.Controls.Add(Me.Label23)
        Me.DataNumbersPanel.Controls.Add(Me.DataCallNumber1TextBox)
        Me.DataNumbersPanel.Controls.Add(Me.DataCallNumber3TextBox)
        Me.DataNumbersPanel.Controls.Add(Me.DataCallNumber2TextBox)
        Me.DataNumbersPanel.Controls.Add(Me.Label19)
        Me.DataNumbersPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataNumbersPanel.Location = New System.Drawing.Point(3, 3)
        Me.DataNumbersPanel.Name = "DataNumbersPanel"
        Me.DataNumbersPanel.Size = New System.Drawing.Size(576, 213)
        Me.DataNumbersPanel.TabIndex = 5
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(17, 19)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(107, 20)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Data call number 1:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(17, 67)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(107, 20)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "Data call number 3:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DataCallNumber1TextBox
        '
        Me.DataCallNumber1TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.DataCallNumber1TextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.DataCallNumber1TextBox.Location = New System.Drawing.Point(130, 20)
        Me.DataCallNumber1TextBox.MaxLength = 16
        Me.DataCallNumber1TextBox.Name = "DataCallNumber1TextBox"
        Me.DataCallNumber1TextBox.Size = New System.Drawing.Size(125, 20)
        Me.DataCallNumber1TextBox.TabIndex = 1
        '
        'DataCallNumber3TextBox
        '
        Me.DataCallNumber3TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.DataCallNumber3TextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.DataCallNumber3TextBox.Location = New System.Drawing.Point(130, 68)
        Me.DataCallNumber3TextBox.MaxLength = 16
        Me.DataCallNumber3TextBox.Name = "DataCallNumber3TextBox"
        Me.DataCallNumber3TextBox.Size = New System.Drawing.Size(125, 20)
        Me.DataCallNumber3TextBox.TabIndex = 1
        '
        'DataCallNumber2TextBox
        '
        Me.DataCallNumber2TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.DataCallNumber2TextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.DataCallNumber2TextBox.Location = New System.Drawing.Point(130, 44)
        Me.DataCallNumber2TextBox.MaxLength = 16
        Me.DataCallNumber2TextBox.Name = "DataCallNumber2TextBox"
        Me.DataCallNumber2TextBox.Size = New System.Drawing.Size(125, 20)
        Me.DataCallNumber2TextBox.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(17, 43)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(107, 20)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Data call number 2:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C4_RCSIMTab
        '
        Me.C4_RCSIMTab.BackColor = System.Drawing.Color.Transparent
        Me.C4_RCSIMTab.Controls.Add(Me.MCRBypassLabel)
        Me.C4_RCSIMTab.Controls.Add(Me.GroupBox5)
        Me.C4_RCSIMTab.Controls.Add(Me.Label28)
        Me.C4_RCSIMTab.Controls.Add(Me.OwnNumberTextBox)
        Me.C4_RCSIMTab.Location = New System.Drawing.Point(4, 22)
        Me.C4_RCSIMTab.Name = "C4_RCSIMTab"
        Me.C4_RCSIMTab.Padding = New System.Windows.Forms.Padding(3)
        Me.C4_RCSIMTab.Size = New System.Drawing.Size(582, 219)
        Me.C4_RCSIMTab.TabIndex = 1
        Me.C4_RCSIMTab.Text = "SIM"
        '
        'MCRBypassLabel
        '
        Me.MCRBypassLabel.AutoSize = True
        Me.MCRBypassLabel.Location = New System.Drawing.Point(286, 129)
        Me.MCRBypassLabel.Name = "MCRBypassLabel"
        Me.MCRBypassLabel.Size = New System.Drawing.Size(64, 13)
        Me.MCRBypassLabel.TabIndex = 17
        Me.MCRBypassLabel.Text = "MCRbypass"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.IssuerPromptLabel)
        Me.GroupBox5.Controls.Add(Me.SMSMessagesGroupBox)
        Me.GroupBox5.Controls.Add(Me.IssuerLabel)
        Me.GroupBox5.Controls.Add(Me.ICCIDTextBox)
        Me.GroupBox5.Controls.Add(Me.ICCIDPromptLabel)
        Me.GroupBox5.Controls.Add(Me.IMSITextBox)
        Me.GroupBox5.Controls.Add(Me.Label35)
        Me.GroupBox5.Controls.Add(Me.Label36)
        Me.GroupBox5.Controls.Add(Me.NetworkLabel)
        Me.GroupBox5.Location = New System.Drawing.Point(4, 7)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(267, 201)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "SIM info from last automatic modem operation"
        '
        'IssuerPromptLabel
        '
        Me.IssuerPromptLabel.Location = New System.Drawing.Point(9, 80)
        Me.IssuerPromptLabel.Name = "IssuerPromptLabel"
        Me.IssuerPromptLabel.Size = New System.Drawing.Size(56, 13)
        Me.IssuerPromptLabel.TabIndex = 15
        Me.IssuerPromptLabel.Text = "Issuer:"
        Me.IssuerPromptLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'SMSMessagesGroupBox
        '
        Me.SMSMessagesGroupBox.Controls.Add(Me.MsgUpdateLabel)
        Me.SMSMessagesGroupBox.Controls.Add(Me.Label9)
        Me.SMSMessagesGroupBox.Controls.Add(Me.Label11)
        Me.SMSMessagesGroupBox.Controls.Add(Me.MsgReserveLabel)
        Me.SMSMessagesGroupBox.Controls.Add(Me.MsgsSentLabel)
        Me.SMSMessagesGroupBox.Controls.Add(Me.Label10)
        Me.SMSMessagesGroupBox.Location = New System.Drawing.Point(4, 102)
        Me.SMSMessagesGroupBox.Name = "SMSMessagesGroupBox"
        Me.SMSMessagesGroupBox.Size = New System.Drawing.Size(245, 87)
        Me.SMSMessagesGroupBox.TabIndex = 1
        Me.SMSMessagesGroupBox.TabStop = False
        Me.SMSMessagesGroupBox.Text = "SMS Messages"
        '
        'MsgUpdateLabel
        '
        Me.MsgUpdateLabel.AutoSize = True
        Me.MsgUpdateLabel.Location = New System.Drawing.Point(125, 60)
        Me.MsgUpdateLabel.Name = "MsgUpdateLabel"
        Me.MsgUpdateLabel.Size = New System.Drawing.Size(96, 13)
        Me.MsgUpdateLabel.TabIndex = 5
        Me.MsgUpdateLabel.Text = "Expired/Undefined"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(113, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Message Reserve:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(6, 60)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(113, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Update:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MsgReserveLabel
        '
        Me.MsgReserveLabel.AutoSize = True
        Me.MsgReserveLabel.Location = New System.Drawing.Point(125, 20)
        Me.MsgReserveLabel.Name = "MsgReserveLabel"
        Me.MsgReserveLabel.Size = New System.Drawing.Size(65, 13)
        Me.MsgReserveLabel.TabIndex = 1
        Me.MsgReserveLabel.Text = "0/undefined"
        '
        'MsgsSentLabel
        '
        Me.MsgsSentLabel.AutoSize = True
        Me.MsgsSentLabel.Location = New System.Drawing.Point(125, 40)
        Me.MsgsSentLabel.Name = "MsgsSentLabel"
        Me.MsgsSentLabel.Size = New System.Drawing.Size(37, 13)
        Me.MsgsSentLabel.TabIndex = 3
        Me.MsgsSentLabel.Text = "54321"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(6, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(113, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Total messages sent:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'IssuerLabel
        '
        Me.IssuerLabel.AutoSize = True
        Me.IssuerLabel.Location = New System.Drawing.Point(68, 80)
        Me.IssuerLabel.Name = "IssuerLabel"
        Me.IssuerLabel.Size = New System.Drawing.Size(53, 13)
        Me.IssuerLabel.TabIndex = 16
        Me.IssuerLabel.Text = "Vodafone"
        '
        'ICCIDTextBox
        '
        Me.ICCIDTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ICCIDTextBox.ContextMenuStrip = Me.CopyContextMenuStrip
        Me.ICCIDTextBox.Location = New System.Drawing.Point(71, 60)
        Me.ICCIDTextBox.Name = "ICCIDTextBox"
        Me.ICCIDTextBox.ReadOnly = True
        Me.ICCIDTextBox.Size = New System.Drawing.Size(143, 13)
        Me.ICCIDTextBox.TabIndex = 14
        Me.ICCIDTextBox.Text = "89882390000053746726"
        '
        'ICCIDPromptLabel
        '
        Me.ICCIDPromptLabel.Location = New System.Drawing.Point(9, 60)
        Me.ICCIDPromptLabel.Name = "ICCIDPromptLabel"
        Me.ICCIDPromptLabel.Size = New System.Drawing.Size(56, 13)
        Me.ICCIDPromptLabel.TabIndex = 13
        Me.ICCIDPromptLabel.Text = "ICCID:"
        Me.ICCIDPromptLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'IMSITextBox
        '
        Me.IMSITextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.IMSITextBox.ContextMenuStrip = Me.CopyContextMenuStrip
        Me.IMSITextBox.Location = New System.Drawing.Point(71, 20)
        Me.IMSITextBox.Name = "IMSITextBox"
        Me.IMSITextBox.ReadOnly = True
        Me.IMSITextBox.Size = New System.Drawing.Size(115, 13)
        Me.IMSITextBox.TabIndex = 12
        Me.IMSITextBox.Text = "234101111122222"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(9, 20)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(56, 13)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "IMSI:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(9, 40)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(56, 13)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "Network:"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'NetworkLabel
        '
        Me.NetworkLabel.AutoSize = True
        Me.NetworkLabel.Location = New System.Drawing.Point(68, 40)
        Me.NetworkLabel.Name = "NetworkLabel"
        Me.NetworkLabel.Size = New System.Drawing.Size(53, 13)
        Me.NetworkLabel.TabIndex = 3
        Me.NetworkLabel.Text = "Vodafone"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(336, 27)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(72, 13)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "Own number:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'OwnNumberTextBox
        '
        Me.OwnNumberTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.OwnNumberTextBox.Location = New System.Drawing.Point(414, 24)
        Me.OwnNumberTextBox.MaxLength = 16
        Me.OwnNumberTextBox.Name = "OwnNumberTextBox"
        Me.OwnNumberTextBox.Size = New System.Drawing.Size(109, 20)
        Me.OwnNumberTextBox.TabIndex = 3
        '
        'C4_RCModemTab
        '
        Me.C4_RCModemTab.BackColor = System.Drawing.Color.Transparent
        Me.C4_RCModemTab.Controls.Add(Me.MAOAdvancedButton)
        Me.C4_RCModemTab.Controls.Add(Me.AlwaysOnGroupBox)
        Me.C4_RCModemTab.Controls.Add(Me.ModemAlwaysOnCheckBox)
        Me.C4_RCModemTab.Location = New System.Drawing.Point(4, 22)
        Me.C4_RCModemTab.Name = "C4_RCModemTab"
        Me.C4_RCModemTab.Size = New System.Drawing.Size(582, 219)
        Me.C4_RCModemTab.TabIndex = 2
        Me.C4_RCModemTab.Text = "Modem"
        '
        'MAOAdvancedButton
        '
        Me.MAOAdvancedButton.Location = New System.Drawing.Point(452, 14)
        Me.MAOAdvancedButton.Name = "MAOAdvancedButton"
        Me.MAOAdvancedButton.Size = New System.Drawing.Size(75, 23)
        Me.MAOAdvancedButton.TabIndex = 2
        Me.MAOAdvancedButton.Text = "Advanced"
        Me.MAOAdvancedButton.UseVisualStyleBackColor = True
        '
        'AlwaysOnGroupBox
        '
        Me.AlwaysOnGroupBox.Controls.Add(Me.SMSPollCheckBox)
        Me.AlwaysOnGroupBox.Controls.Add(Me.ResetModemDailyCheckBox)
        Me.AlwaysOnGroupBox.Controls.Add(Me.Label45)
        Me.AlwaysOnGroupBox.Controls.Add(Me.Label44)
        Me.AlwaysOnGroupBox.Controls.Add(Me.SMSPollIntervalNUD)
        Me.AlwaysOnGroupBox.Controls.Add(Me.GPRSCSD2TextBox)
        Me.AlwaysOnGroupBox.Controls.Add(Me.Label41)
        Me.AlwaysOnGroupBox.Controls.Add(Me.GPRSCSD1TextBox)
        Me.AlwaysOnGroupBox.Controls.Add(Me.GPRSCSDCheckBox)
        Me.AlwaysOnGroupBox.Controls.Add(Me.RegularModemResetTimePicker)
        Me.AlwaysOnGroupBox.Location = New System.Drawing.Point(4, 41)
        Me.AlwaysOnGroupBox.Name = "AlwaysOnGroupBox"
        Me.AlwaysOnGroupBox.Size = New System.Drawing.Size(558, 153)
        Me.AlwaysOnGroupBox.TabIndex = 1
        Me.AlwaysOnGroupBox.TabStop = False
        Me.AlwaysOnGroupBox.Text = "Settings for modem always on"
        '
        'SMSPollCheckBox
        '
        Me.SMSPollCheckBox.AutoSize = True
        Me.SMSPollCheckBox.Location = New System.Drawing.Point(78, 28)
        Me.SMSPollCheckBox.Name = "SMSPollCheckBox"
        Me.SMSPollCheckBox.Size = New System.Drawing.Size(166, 17)
        Me.SMSPollCheckBox.TabIndex = 0
        Me.SMSPollCheckBox.Text = "Poll for SMS messages every:"
        Me.SMSPollCheckBox.UseVisualStyleBackColor = True
        '
        'ResetModemDailyCheckBox
        '
        Me.ResetModemDailyCheckBox.AutoSize = True
        Me.ResetModemDailyCheckBox.Location = New System.Drawing.Point(78, 115)
        Me.ResetModemDailyCheckBox.Name = "ResetModemDailyCheckBox"
        Me.ResetModemDailyCheckBox.Size = New System.Drawing.Size(130, 17)
        Me.ResetModemDailyCheckBox.TabIndex = 8
        Me.ResetModemDailyCheckBox.Text = "Reset modem daily at:"
        Me.ResetModemDailyCheckBox.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(291, 84)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(94, 13)
        Me.Label45.TabIndex = 6
        Me.Label45.Text = "or:"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(288, 58)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(97, 13)
        Me.Label44.TabIndex = 4
        Me.Label44.Text = "when called from:"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'SMSPollIntervalNUD
        '
        Me.SMSPollIntervalNUD.Enabled = False
        Me.SMSPollIntervalNUD.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.SMSPollIntervalNUD.Location = New System.Drawing.Point(250, 27)
        Me.SMSPollIntervalNUD.Maximum = New Decimal(New Integer() {75, 0, 0, 0})
        Me.SMSPollIntervalNUD.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.SMSPollIntervalNUD.Name = "SMSPollIntervalNUD"
        Me.SMSPollIntervalNUD.Size = New System.Drawing.Size(47, 20)
        Me.SMSPollIntervalNUD.TabIndex = 1
        Me.SMSPollIntervalNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.SMSPollIntervalNUD.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'GPRSCSD2TextBox
        '
        Me.GPRSCSD2TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.GPRSCSD2TextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.GPRSCSD2TextBox.Location = New System.Drawing.Point(391, 81)
        Me.GPRSCSD2TextBox.MaxLength = 16
        Me.GPRSCSD2TextBox.Name = "GPRSCSD2TextBox"
        Me.GPRSCSD2TextBox.Size = New System.Drawing.Size(125, 20)
        Me.GPRSCSD2TextBox.TabIndex = 7
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(303, 29)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(29, 13)
        Me.Label41.TabIndex = 2
        Me.Label41.Text = "secs"
        '
        'GPRSCSD1TextBox
        '
        Me.GPRSCSD1TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.GPRSCSD1TextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.GPRSCSD1TextBox.Location = New System.Drawing.Point(391, 55)
        Me.GPRSCSD1TextBox.MaxLength = 16
        Me.GPRSCSD1TextBox.Name = "GPRSCSD1TextBox"
        Me.GPRSCSD1TextBox.Size = New System.Drawing.Size(125, 20)
        Me.GPRSCSD1TextBox.TabIndex = 5
        '
        'GPRSCSDCheckBox
        '
        Me.GPRSCSDCheckBox.AutoSize = True
        Me.GPRSCSDCheckBox.Location = New System.Drawing.Point(78, 57)
        Me.GPRSCSDCheckBox.Name = "GPRSCSDCheckBox"
        Me.GPRSCSDCheckBox.Size = New System.Drawing.Size(210, 17)
        Me.GPRSCSDCheckBox.TabIndex = 3
        Me.GPRSCSDCheckBox.Text = "Receive alarms from server by GPRS..."
        Me.GPRSCSDCheckBox.UseVisualStyleBackColor = True
        '
        'RegularModemResetTimePicker
        '
        Me.RegularModemResetTimePicker.CustomFormat = "HH:mm"
        Me.RegularModemResetTimePicker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.RegularModemResetTimePicker.Location = New System.Drawing.Point(214, 112)
        Me.RegularModemResetTimePicker.Name = "RegularModemResetTimePicker"
        Me.RegularModemResetTimePicker.ShowUpDown = True
        Me.RegularModemResetTimePicker.Size = New System.Drawing.Size(58, 20)
        Me.RegularModemResetTimePicker.TabIndex = 9
        Me.RegularModemResetTimePicker.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'ModemAlwaysOnCheckBox
        '
        Me.ModemAlwaysOnCheckBox.AutoSize = True
        Me.ModemAlwaysOnCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.ModemAlwaysOnCheckBox.Location = New System.Drawing.Point(20, 18)
        Me.ModemAlwaysOnCheckBox.Name = "ModemAlwaysOnCheckBox"
        Me.ModemAlwaysOnCheckBox.Size = New System.Drawing.Size(257, 17)
        Me.ModemAlwaysOnCheckBox.TabIndex = 0
        Me.ModemAlwaysOnCheckBox.Text = "Modem always on to receive alarms && commands"
        Me.ModemAlwaysOnCheckBox.UseVisualStyleBackColor = False
        '
        'C4_RCLPPTab
        '
        Me.C4_RCLPPTab.BackColor = System.Drawing.Color.Transparent
        Me.C4_RCLPPTab.Controls.Add(Me.Label71)
        Me.C4_RCLPPTab.Controls.Add(Me.LPPControlChannelsComboBox)
        Me.C4_RCLPPTab.Controls.Add(Me.LPPCheckBox)
        Me.C4_RCLPPTab.Controls.Add(Me.LPPGroupBox)
        Me.C4_RCLPPTab.Location = New System.Drawing.Point(4, 22)
        Me.C4_RCLPPTab.Name = "C4_RCLPPTab"
        Me.C4_RCLPPTab.Size = New System.Drawing.Size(582, 219)
        Me.C4_RCLPPTab.TabIndex = 3
        Me.C4_RCLPPTab.Text = "Low Pressure Point"
        '
        'Label71
        '
        Me.Label71.Location = New System.Drawing.Point(372, 19)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(63, 13)
        Me.Label71.TabIndex = 15
        Me.Label71.Text = "Channel:"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LPPControlChannelsComboBox
        '
        Me.LPPControlChannelsComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LPPControlChannelsComboBox.FormattingEnabled = True
        Me.LPPControlChannelsComboBox.Location = New System.Drawing.Point(441, 16)
        Me.LPPControlChannelsComboBox.Name = "LPPControlChannelsComboBox"
        Me.LPPControlChannelsComboBox.Size = New System.Drawing.Size(127, 21)
        Me.LPPControlChannelsComboBox.TabIndex = 14
        '
        'LPPCheckBox
        '
        Me.LPPCheckBox.AutoSize = True
        Me.LPPCheckBox.BackColor = System.Drawing.Color.Transparent
        Me.LPPCheckBox.Location = New System.Drawing.Point(20, 18)
        Me.LPPCheckBox.Name = "LPPCheckBox"
        Me.LPPCheckBox.Size = New System.Drawing.Size(306, 17)
        Me.LPPCheckBox.TabIndex = 7
        Me.LPPCheckBox.Text = "Send alarm, confidence && profile msgs to pressure controller"
        Me.LPPCheckBox.UseVisualStyleBackColor = False
        '
        'LPPGroupBox
        '
        Me.LPPGroupBox.Controls.Add(Me.ConfidMsgPanel2)
        Me.LPPGroupBox.Controls.Add(Me.ConfidMsgPanel1)
        Me.LPPGroupBox.Controls.Add(Me.Label34)
        Me.LPPGroupBox.Controls.Add(Me.PagerSMSExtraPanel)
        Me.LPPGroupBox.Controls.Add(Me.DevProfileDateTimePicker)
        Me.LPPGroupBox.Controls.Add(Me.LPnumberNUD)
        Me.LPPGroupBox.Controls.Add(Me.PagerSMS1TextBox)
        Me.LPPGroupBox.Controls.Add(Me.SendDevProfCheckBox)
        Me.LPPGroupBox.Controls.Add(Me.Label26)
        Me.LPPGroupBox.Location = New System.Drawing.Point(4, 41)
        Me.LPPGroupBox.Name = "LPPGroupBox"
        Me.LPPGroupBox.Size = New System.Drawing.Size(558, 153)
        Me.LPPGroupBox.TabIndex = 6
        Me.LPPGroupBox.TabStop = False
        Me.LPPGroupBox.Text = "Settings for LPP"
        '
        'ConfidMsgPanel2
        '
        Me.ConfidMsgPanel2.Controls.Add(Me.SendConfigMsgCheckBox)
        Me.ConfidMsgPanel2.Controls.Add(Me.Label70)
        Me.ConfidMsgPanel2.Controls.Add(Me.ConfidMsgIntervalNUD)
        Me.ConfidMsgPanel2.Location = New System.Drawing.Point(6, 72)
        Me.ConfidMsgPanel2.Name = "ConfidMsgPanel2"
        Me.ConfidMsgPanel2.Size = New System.Drawing.Size(323, 28)
        Me.ConfidMsgPanel2.TabIndex = 8
        '
        'SendConfigMsgCheckBox
        '
        Me.SendConfigMsgCheckBox.AutoSize = True
        Me.SendConfigMsgCheckBox.Location = New System.Drawing.Point(14, 4)
        Me.SendConfigMsgCheckBox.Name = "SendConfigMsgCheckBox"
        Me.SendConfigMsgCheckBox.Size = New System.Drawing.Size(153, 17)
        Me.SendConfigMsgCheckBox.TabIndex = 5
        Me.SendConfigMsgCheckBox.Text = "Send confidence msg after"
        Me.SendConfigMsgCheckBox.UseVisualStyleBackColor = True
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(225, 5)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(89, 13)
        Me.Label70.TabIndex = 4
        Me.Label70.Text = "hours of inactivity"
        '
        'ConfidMsgIntervalNUD
        '
        Me.ConfidMsgIntervalNUD.Enabled = False
        Me.ConfidMsgIntervalNUD.Location = New System.Drawing.Point(171, 3)
        Me.ConfidMsgIntervalNUD.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.ConfidMsgIntervalNUD.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ConfidMsgIntervalNUD.Name = "ConfidMsgIntervalNUD"
        Me.ConfidMsgIntervalNUD.Size = New System.Drawing.Size(48, 20)
        Me.ConfidMsgIntervalNUD.TabIndex = 3
        Me.ConfidMsgIntervalNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ConfidMsgIntervalNUD.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ConfidMsgPanel1
        '
        Me.ConfidMsgPanel1.Controls.Add(Me.Label47)
        Me.ConfidMsgPanel1.Controls.Add(Me.ConfidMsgIntervalComboBox)
        Me.ConfidMsgPanel1.Controls.Add(Me.ConfidMsgSyncComboBox)
        Me.ConfidMsgPanel1.Controls.Add(Me.ConfidMsgSyncLabel)
        Me.ConfidMsgPanel1.Location = New System.Drawing.Point(6, 72)
        Me.ConfidMsgPanel1.Name = "ConfidMsgPanel1"
        Me.ConfidMsgPanel1.Size = New System.Drawing.Size(297, 54)
        Me.ConfidMsgPanel1.TabIndex = 8
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(3, 6)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(162, 13)
        Me.Label47.TabIndex = 8
        Me.Label47.Text = "Send confidence msgs every:"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ConfidMsgIntervalComboBox
        '
        Me.ConfidMsgIntervalComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ConfidMsgIntervalComboBox.FormattingEnabled = True
        Me.ConfidMsgIntervalComboBox.Location = New System.Drawing.Point(171, 3)
        Me.ConfidMsgIntervalComboBox.Name = "ConfidMsgIntervalComboBox"
        Me.ConfidMsgIntervalComboBox.Size = New System.Drawing.Size(119, 21)
        Me.ConfidMsgIntervalComboBox.TabIndex = 5
        '
        'ConfidMsgSyncComboBox
        '
        Me.ConfidMsgSyncComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ConfidMsgSyncComboBox.FormattingEnabled = True
        Me.ConfidMsgSyncComboBox.Items.AddRange(New Object() {"Time of day", "Deviation Profile"})
        Me.ConfidMsgSyncComboBox.Location = New System.Drawing.Point(171, 29)
        Me.ConfidMsgSyncComboBox.Name = "ConfidMsgSyncComboBox"
        Me.ConfidMsgSyncComboBox.Size = New System.Drawing.Size(119, 21)
        Me.ConfidMsgSyncComboBox.TabIndex = 7
        '
        'ConfidMsgSyncLabel
        '
        Me.ConfidMsgSyncLabel.Location = New System.Drawing.Point(106, 32)
        Me.ConfidMsgSyncLabel.Name = "ConfidMsgSyncLabel"
        Me.ConfidMsgSyncLabel.Size = New System.Drawing.Size(59, 13)
        Me.ConfidMsgSyncLabel.TabIndex = 6
        Me.ConfidMsgSyncLabel.Text = "Sync to:"
        Me.ConfidMsgSyncLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(75, 23)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(96, 13)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Low Point number:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PagerSMSExtraPanel
        '
        Me.PagerSMSExtraPanel.Controls.Add(Me.PagerSMS2TextBox)
        Me.PagerSMSExtraPanel.Controls.Add(Me.Label39)
        Me.PagerSMSExtraPanel.Controls.Add(Me.Label25)
        Me.PagerSMSExtraPanel.Controls.Add(Me.PagerSMS5TextBox)
        Me.PagerSMSExtraPanel.Controls.Add(Me.PagerSMS3TextBox)
        Me.PagerSMSExtraPanel.Controls.Add(Me.Label38)
        Me.PagerSMSExtraPanel.Controls.Add(Me.Label37)
        Me.PagerSMSExtraPanel.Controls.Add(Me.PagerSMS4TextBox)
        Me.PagerSMSExtraPanel.Location = New System.Drawing.Point(335, 43)
        Me.PagerSMSExtraPanel.Name = "PagerSMSExtraPanel"
        Me.PagerSMSExtraPanel.Size = New System.Drawing.Size(178, 101)
        Me.PagerSMSExtraPanel.TabIndex = 0
        '
        'PagerSMS2TextBox
        '
        Me.PagerSMS2TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.PagerSMS2TextBox.ContextMenuStrip = Me.MSISDNContextMenuStrip
        Me.PagerSMS2TextBox.Location = New System.Drawing.Point(38, 3)
        Me.PagerSMS2TextBox.MaxLength = 16
        Me.PagerSMS2TextBox.Name = "PagerSMS2TextBox"
        Me.PagerSMS2TextBox.Size = New System.Drawing.Size(125, 20)
        Me.PagerSMS2TextBox.TabIndex = 1
        '
        'MSISDNContextMenuStrip
        '
        Me.MSISDNContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem1, Me.PasteToolStripMenuItem, Me.ToolStripSeparator14, Me.SMStoControllerToolStripMenuItem, Me.TCPtoServer1ToolStripMenuItem, Me.UDPtoServer2ToolStripMenuItem, Me.UDPtoServer2AndCSDToolStripMenuItem, Me.TCPtoServer2ToolStripMenuItem, Me.TCPtoServer2AndCSDToolStripMenuItem})
        Me.MSISDNContextMenuStrip.Name = "MSISDNContextMenuStrip"
        Me.MSISDNContextMenuStrip.Size = New System.Drawing.Size(309, 208)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.CutToolStripMenuItem.Text = "Cut"
        '
        'CopyToolStripMenuItem1
        '
        Me.CopyToolStripMenuItem1.Name = "CopyToolStripMenuItem1"
        Me.CopyToolStripMenuItem1.Size = New System.Drawing.Size(308, 22)
        Me.CopyToolStripMenuItem1.Text = "Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(305, 6)
        '
        'SMStoControllerToolStripMenuItem
        '
        Me.SMStoControllerToolStripMenuItem.Name = "SMStoControllerToolStripMenuItem"
        Me.SMStoControllerToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.SMStoControllerToolStripMenuItem.Text = "SMS > Controller"
        '
        'TCPtoServer1ToolStripMenuItem
        '
        Me.TCPtoServer1ToolStripMenuItem.Name = "TCPtoServer1ToolStripMenuItem"
        Me.TCPtoServer1ToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.TCPtoServer1ToolStripMenuItem.Text = "TCP > Server > Controller(s)"
        '
        'UDPtoServer2ToolStripMenuItem
        '
        Me.UDPtoServer2ToolStripMenuItem.Name = "UDPtoServer2ToolStripMenuItem"
        Me.UDPtoServer2ToolStripMenuItem.Size = New System.Drawing.Size(308, 22)
        Me.UDPtoServer2ToolStripMenuItem.Text = "UDP > Server > Controller"
        '
    End Sub
End Class
