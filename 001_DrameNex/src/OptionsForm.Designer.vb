<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsForm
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
        Me.OptionsTabControl = New System.Windows.Forms.TabControl()
        Me.CommsTabPage = New System.Windows.Forms.TabPage()
        Me.FilesTabPage = New System.Windows.Forms.TabPage()
        Me.GeneralTabPage = New System.Windows.Forms.TabPage()
        Me.FnKeysTabPage = New System.Windows.Forms.TabPage()
        Me.PortLabel = New System.Windows.Forms.Label()
        Me.PortComboBox = New System.Windows.Forms.ComboBox()
        Me.WiFiDeviceLabel = New System.Windows.Forms.Label()
        Me.WiFiDeviceComboBox = New System.Windows.Forms.ComboBox()
        Me.InitialRateLabel = New System.Windows.Forms.Label()
        Me.InitialRateComboBox = New System.Windows.Forms.ComboBox()
        Me.HighC4RateLabel = New System.Windows.Forms.Label()
        Me.HighC4RateComboBox = New System.Windows.Forms.ComboBox()
        Me.HighN4RateLabel = New System.Windows.Forms.Label()
        Me.HighN4RateComboBox = New System.Windows.Forms.ComboBox()
        Me.UseHighRateForEMIPCheckBox = New System.Windows.Forms.CheckBox()
        Me.AutoDetectCheckBox = New System.Windows.Forms.CheckBox()
        Me.CommsTimeoutLabel = New System.Windows.Forms.Label()
        Me.CommsTimeoutNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.ChainIDLabel = New System.Windows.Forms.Label()
        Me.ChainIDNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.FoldersListView = New System.Windows.Forms.ListView()
        Me.FolderColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.PathColumnHeader = New System.Windows.Forms.ColumnHeader()
        Me.ChangeFolderButton = New System.Windows.Forms.Button()
        Me.GraphProgramLabel = New System.Windows.Forms.Label()
        Me.GraphProgramTextBox = New System.Windows.Forms.TextBox()
        Me.GraphProgramButton = New System.Windows.Forms.Button()
        Me.GraphFileChoiceLabel = New System.Windows.Forms.Label()
        Me.GraphFileChoiceComboBox = New System.Windows.Forms.ComboBox()
        Me.ClockSettingLabel = New System.Windows.Forms.Label()
        Me.ClockSettingComboBox = New System.Windows.Forms.ComboBox()
        Me.RawDisplayModeCheckBox = New System.Windows.Forms.CheckBox()
        Me.ShowMapURLLabel = New System.Windows.Forms.Label()
        Me.ShowMapURLTextBox = New System.Windows.Forms.TextBox()
        Me.Options1Label = New System.Windows.Forms.Label()
        Me.Options1CheckedListBox = New System.Windows.Forms.CheckedListBox()
        Me.Options2Label = New System.Windows.Forms.Label()
        Me.Options2CheckedListBox = New System.Windows.Forms.CheckedListBox()
        Me.FnPageLabel = New System.Windows.Forms.Label()
        Me.FnPageComboBox = New System.Windows.Forms.ComboBox()
        Me.FnPageNameLabel = New System.Windows.Forms.Label()
        Me.FnPageNameTextBox = New System.Windows.Forms.TextBox()
        Me.FnKeysDataGridView = New System.Windows.Forms.DataGridView()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        CType(Me.CommsTimeoutNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChainIDNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FnKeysDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OptionsTabControl.SuspendLayout()
        Me.CommsTabPage.SuspendLayout()
        Me.FilesTabPage.SuspendLayout()
        Me.GeneralTabPage.SuspendLayout()
        Me.FnKeysTabPage.SuspendLayout()
        Me.SuspendLayout()
        '
        'OptionsTabControl
        '
        Me.OptionsTabControl.Controls.Add(Me.CommsTabPage)
        Me.OptionsTabControl.Controls.Add(Me.FilesTabPage)
        Me.OptionsTabControl.Controls.Add(Me.GeneralTabPage)
        Me.OptionsTabControl.Controls.Add(Me.FnKeysTabPage)
        Me.OptionsTabControl.Name = "OptionsTabControl"
        Me.OptionsTabControl.Location = New System.Drawing.Point(12, 12)
        Me.OptionsTabControl.Size = New System.Drawing.Size(440, 330)
        Me.OptionsTabControl.TabIndex = 0
        '
        'CommsTabPage
        '
        Me.CommsTabPage.Controls.Add(Me.PortLabel)
        Me.CommsTabPage.Controls.Add(Me.PortComboBox)
        Me.CommsTabPage.Controls.Add(Me.WiFiDeviceLabel)
        Me.CommsTabPage.Controls.Add(Me.WiFiDeviceComboBox)
        Me.CommsTabPage.Controls.Add(Me.InitialRateLabel)
        Me.CommsTabPage.Controls.Add(Me.InitialRateComboBox)
        Me.CommsTabPage.Controls.Add(Me.HighC4RateLabel)
        Me.CommsTabPage.Controls.Add(Me.HighC4RateComboBox)
        Me.CommsTabPage.Controls.Add(Me.HighN4RateLabel)
        Me.CommsTabPage.Controls.Add(Me.HighN4RateComboBox)
        Me.CommsTabPage.Controls.Add(Me.UseHighRateForEMIPCheckBox)
        Me.CommsTabPage.Controls.Add(Me.AutoDetectCheckBox)
        Me.CommsTabPage.Controls.Add(Me.CommsTimeoutLabel)
        Me.CommsTabPage.Controls.Add(Me.CommsTimeoutNumericUpDown)
        Me.CommsTabPage.Controls.Add(Me.ChainIDLabel)
        Me.CommsTabPage.Controls.Add(Me.ChainIDNumericUpDown)
        Me.CommsTabPage.Name = "CommsTabPage"
        Me.CommsTabPage.Text = "Comms"
        Me.CommsTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.CommsTabPage.UseVisualStyleBackColor = True
        '
        'FilesTabPage
        '
        Me.FilesTabPage.Controls.Add(Me.FoldersListView)
        Me.FilesTabPage.Controls.Add(Me.ChangeFolderButton)
        Me.FilesTabPage.Controls.Add(Me.GraphProgramLabel)
        Me.FilesTabPage.Controls.Add(Me.GraphProgramTextBox)
        Me.FilesTabPage.Controls.Add(Me.GraphProgramButton)
        Me.FilesTabPage.Controls.Add(Me.GraphFileChoiceLabel)
        Me.FilesTabPage.Controls.Add(Me.GraphFileChoiceComboBox)
        Me.FilesTabPage.Name = "FilesTabPage"
        Me.FilesTabPage.Text = "Files"
        Me.FilesTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.FilesTabPage.UseVisualStyleBackColor = True
        '
        'GeneralTabPage
        '
        Me.GeneralTabPage.Controls.Add(Me.ClockSettingLabel)
        Me.GeneralTabPage.Controls.Add(Me.ClockSettingComboBox)
        Me.GeneralTabPage.Controls.Add(Me.RawDisplayModeCheckBox)
        Me.GeneralTabPage.Controls.Add(Me.ShowMapURLLabel)
        Me.GeneralTabPage.Controls.Add(Me.ShowMapURLTextBox)
        Me.GeneralTabPage.Controls.Add(Me.Options1Label)
        Me.GeneralTabPage.Controls.Add(Me.Options1CheckedListBox)
        Me.GeneralTabPage.Controls.Add(Me.Options2Label)
        Me.GeneralTabPage.Controls.Add(Me.Options2CheckedListBox)
        Me.GeneralTabPage.Name = "GeneralTabPage"
        Me.GeneralTabPage.Text = "General"
        Me.GeneralTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.GeneralTabPage.UseVisualStyleBackColor = True
        '
        'FnKeysTabPage
        '
        Me.FnKeysTabPage.Controls.Add(Me.FnPageLabel)
        Me.FnKeysTabPage.Controls.Add(Me.FnPageComboBox)
        Me.FnKeysTabPage.Controls.Add(Me.FnPageNameLabel)
        Me.FnKeysTabPage.Controls.Add(Me.FnPageNameTextBox)
        Me.FnKeysTabPage.Controls.Add(Me.FnKeysDataGridView)
        Me.FnKeysTabPage.Name = "FnKeysTabPage"
        Me.FnKeysTabPage.Text = "Function Keys"
        Me.FnKeysTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.FnKeysTabPage.UseVisualStyleBackColor = True
        '
        'PortLabel
        '
        Me.PortLabel.Name = "PortLabel"
        Me.PortLabel.AutoSize = True
        Me.PortLabel.Location = New System.Drawing.Point(12, 15)
        Me.PortLabel.Text = "Comm port"
        Me.PortLabel.TabIndex = 0
        '
        'PortComboBox
        '
        Me.PortComboBox.Name = "PortComboBox"
        Me.PortComboBox.Location = New System.Drawing.Point(170, 12)
        Me.PortComboBox.Size = New System.Drawing.Size(200, 21)
        Me.PortComboBox.TabIndex = 1
        '
        'WiFiDeviceLabel
        '
        Me.WiFiDeviceLabel.Name = "WiFiDeviceLabel"
        Me.WiFiDeviceLabel.AutoSize = True
        Me.WiFiDeviceLabel.Location = New System.Drawing.Point(12, 43)
        Me.WiFiDeviceLabel.Text = "Wi-Fi device"
        Me.WiFiDeviceLabel.TabIndex = 2
        '
        'WiFiDeviceComboBox
        '
        Me.WiFiDeviceComboBox.Name = "WiFiDeviceComboBox"
        Me.WiFiDeviceComboBox.Location = New System.Drawing.Point(170, 40)
        Me.WiFiDeviceComboBox.Size = New System.Drawing.Size(250, 21)
        Me.WiFiDeviceComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.WiFiDeviceComboBox.TabIndex = 3
        '
        'InitialRateLabel
        '
        Me.InitialRateLabel.Name = "InitialRateLabel"
        Me.InitialRateLabel.AutoSize = True
        Me.InitialRateLabel.Location = New System.Drawing.Point(12, 71)
        Me.InitialRateLabel.Text = "Initial rate (bps)"
        Me.InitialRateLabel.TabIndex = 4
        '
        'InitialRateComboBox
        '
        Me.InitialRateComboBox.Name = "InitialRateComboBox"
        Me.InitialRateComboBox.Location = New System.Drawing.Point(170, 68)
        Me.InitialRateComboBox.Size = New System.Drawing.Size(100, 21)
        Me.InitialRateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.InitialRateComboBox.TabIndex = 5
        '
        'HighC4RateLabel
        '
        Me.HighC4RateLabel.Name = "HighC4RateLabel"
        Me.HighC4RateLabel.AutoSize = True
        Me.HighC4RateLabel.Location = New System.Drawing.Point(12, 99)
        Me.HighC4RateLabel.Text = "High rate, C4 loggers (bps)"
        Me.HighC4RateLabel.TabIndex = 6
        '
        'HighC4RateComboBox
        '
        Me.HighC4RateComboBox.Name = "HighC4RateComboBox"
        Me.HighC4RateComboBox.Location = New System.Drawing.Point(170, 96)
        Me.HighC4RateComboBox.Size = New System.Drawing.Size(100, 21)
        Me.HighC4RateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HighC4RateComboBox.TabIndex = 7
        '
        'HighN4RateLabel
        '
        Me.HighN4RateLabel.Name = "HighN4RateLabel"
        Me.HighN4RateLabel.AutoSize = True
        Me.HighN4RateLabel.Location = New System.Drawing.Point(12, 127)
        Me.HighN4RateLabel.Text = "High rate, N4 loggers (bps)"
        Me.HighN4RateLabel.TabIndex = 8
        '
        'HighN4RateComboBox
        '
        Me.HighN4RateComboBox.Name = "HighN4RateComboBox"
        Me.HighN4RateComboBox.Location = New System.Drawing.Point(170, 124)
        Me.HighN4RateComboBox.Size = New System.Drawing.Size(100, 21)
        Me.HighN4RateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HighN4RateComboBox.TabIndex = 9
        '
        'UseHighRateForEMIPCheckBox
        '
        Me.UseHighRateForEMIPCheckBox.Name = "UseHighRateForEMIPCheckBox"
        Me.UseHighRateForEMIPCheckBox.AutoSize = True
        Me.UseHighRateForEMIPCheckBox.Location = New System.Drawing.Point(15, 152)
        Me.UseHighRateForEMIPCheckBox.Text = "N4 EM logger port: use 19200 bps"
        Me.UseHighRateForEMIPCheckBox.TabIndex = 10
        '
        'AutoDetectCheckBox
        '
        Me.AutoDetectCheckBox.Name = "AutoDetectCheckBox"
        Me.AutoDetectCheckBox.AutoSize = True
        Me.AutoDetectCheckBox.Location = New System.Drawing.Point(15, 178)
        Me.AutoDetectCheckBox.Text = "Detect a logger automatically"
        Me.AutoDetectCheckBox.TabIndex = 11
        '
        'CommsTimeoutLabel
        '
        Me.CommsTimeoutLabel.Name = "CommsTimeoutLabel"
        Me.CommsTimeoutLabel.AutoSize = True
        Me.CommsTimeoutLabel.Location = New System.Drawing.Point(12, 209)
        Me.CommsTimeoutLabel.Text = "Disconnect when idle (minutes)"
        Me.CommsTimeoutLabel.TabIndex = 12
        '
        'CommsTimeoutNumericUpDown
        '
        Me.CommsTimeoutNumericUpDown.Name = "CommsTimeoutNumericUpDown"
        Me.CommsTimeoutNumericUpDown.Location = New System.Drawing.Point(170, 206)
        Me.CommsTimeoutNumericUpDown.Size = New System.Drawing.Size(60, 20)
        Me.CommsTimeoutNumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.CommsTimeoutNumericUpDown.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.CommsTimeoutNumericUpDown.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me.CommsTimeoutNumericUpDown.TabIndex = 13
        '
        'ChainIDLabel
        '
        Me.ChainIDLabel.Name = "ChainIDLabel"
        Me.ChainIDLabel.AutoSize = True
        Me.ChainIDLabel.Location = New System.Drawing.Point(12, 237)
        Me.ChainIDLabel.Text = "Chain ID"
        Me.ChainIDLabel.TabIndex = 14
        '
        'ChainIDNumericUpDown
        '
        Me.ChainIDNumericUpDown.Name = "ChainIDNumericUpDown"
        Me.ChainIDNumericUpDown.Location = New System.Drawing.Point(170, 234)
        Me.ChainIDNumericUpDown.Size = New System.Drawing.Size(60, 20)
        Me.ChainIDNumericUpDown.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.ChainIDNumericUpDown.TabIndex = 15
        '
        'FoldersListView
        '
        Me.FoldersListView.Name = "FoldersListView"
        Me.FoldersListView.Location = New System.Drawing.Point(6, 6)
        Me.FoldersListView.Size = New System.Drawing.Size(420, 180)
        Me.FoldersListView.FullRowSelect = True
        Me.FoldersListView.HideSelection = False
        Me.FoldersListView.MultiSelect = False
        Me.FoldersListView.View = System.Windows.Forms.View.Details
        Me.FoldersListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.FolderColumnHeader, Me.PathColumnHeader})
        Me.FoldersListView.TabIndex = 16
        '
        'FolderColumnHeader
        '
        Me.FolderColumnHeader.Text = "Files"
        Me.FolderColumnHeader.Width = 110
        '
        'PathColumnHeader
        '
        Me.PathColumnHeader.Text = "Folder"
        Me.PathColumnHeader.Width = 300
        '
        'ChangeFolderButton
        '
        Me.ChangeFolderButton.Name = "ChangeFolderButton"
        Me.ChangeFolderButton.Location = New System.Drawing.Point(331, 190)
        Me.ChangeFolderButton.Size = New System.Drawing.Size(95, 23)
        Me.ChangeFolderButton.Text = "Change..."
        Me.ChangeFolderButton.TabIndex = 17
        '
        'GraphProgramLabel
        '
        Me.GraphProgramLabel.Name = "GraphProgramLabel"
        Me.GraphProgramLabel.AutoSize = True
        Me.GraphProgramLabel.Location = New System.Drawing.Point(6, 225)
        Me.GraphProgramLabel.Text = "Graph program"
        Me.GraphProgramLabel.TabIndex = 18
        '
        'GraphProgramTextBox
        '
        Me.GraphProgramTextBox.Name = "GraphProgramTextBox"
        Me.GraphProgramTextBox.Location = New System.Drawing.Point(110, 222)
        Me.GraphProgramTextBox.Size = New System.Drawing.Size(240, 20)
        Me.GraphProgramTextBox.TabIndex = 19
        '
        'GraphProgramButton
        '
        Me.GraphProgramButton.Name = "GraphProgramButton"
        Me.GraphProgramButton.Location = New System.Drawing.Point(356, 221)
        Me.GraphProgramButton.Size = New System.Drawing.Size(70, 23)
        Me.GraphProgramButton.Text = "Browse..."
        Me.GraphProgramButton.TabIndex = 20
        '
        'GraphFileChoiceLabel
        '
        Me.GraphFileChoiceLabel.Name = "GraphFileChoiceLabel"
        Me.GraphFileChoiceLabel.AutoSize = True
        Me.GraphFileChoiceLabel.Location = New System.Drawing.Point(6, 253)
        Me.GraphFileChoiceLabel.Text = "Graph opens"
        Me.GraphFileChoiceLabel.TabIndex = 21
        '
        'GraphFileChoiceComboBox
        '
        Me.GraphFileChoiceComboBox.Name = "GraphFileChoiceComboBox"
        Me.GraphFileChoiceComboBox.Location = New System.Drawing.Point(110, 250)
        Me.GraphFileChoiceComboBox.Size = New System.Drawing.Size(240, 21)
        Me.GraphFileChoiceComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GraphFileChoiceComboBox.TabIndex = 22
        '
        'ClockSettingLabel
        '
        Me.ClockSettingLabel.Name = "ClockSettingLabel"
        Me.ClockSettingLabel.AutoSize = True
        Me.ClockSettingLabel.Location = New System.Drawing.Point(6, 9)
        Me.ClockSettingLabel.Text = "Set logger clocks to"
        Me.ClockSettingLabel.TabIndex = 23
        '
        'ClockSettingComboBox
        '
        Me.ClockSettingComboBox.Name = "ClockSettingComboBox"
        Me.ClockSettingComboBox.Location = New System.Drawing.Point(130, 6)
        Me.ClockSettingComboBox.Size = New System.Drawing.Size(110, 21)
        Me.ClockSettingComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ClockSettingComboBox.TabIndex = 24
        '
        'RawDisplayModeCheckBox
        '
        Me.RawDisplayModeCheckBox.Name = "RawDisplayModeCheckBox"
        Me.RawDisplayModeCheckBox.AutoSize = True
        Me.RawDisplayModeCheckBox.Location = New System.Drawing.Point(260, 8)
        Me.RawDisplayModeCheckBox.Text = "Raw display"
        Me.RawDisplayModeCheckBox.TabIndex = 25
        '
        'ShowMapURLLabel
        '
        Me.ShowMapURLLabel.Name = "ShowMapURLLabel"
        Me.ShowMapURLLabel.AutoSize = True
        Me.ShowMapURLLabel.Location = New System.Drawing.Point(6, 37)
        Me.ShowMapURLLabel.Text = "Show map URL"
        Me.ShowMapURLLabel.TabIndex = 26
        '
        'ShowMapURLTextBox
        '
        Me.ShowMapURLTextBox.Name = "ShowMapURLTextBox"
        Me.ShowMapURLTextBox.Location = New System.Drawing.Point(130, 34)
        Me.ShowMapURLTextBox.Size = New System.Drawing.Size(296, 20)
        Me.ShowMapURLTextBox.TabIndex = 27
        '
        'Options1Label
        '
        Me.Options1Label.Name = "Options1Label"
        Me.Options1Label.AutoSize = True
        Me.Options1Label.Location = New System.Drawing.Point(6, 63)
        Me.Options1Label.Text = "Options"
        Me.Options1Label.TabIndex = 28
        '
        'Options1CheckedListBox
        '
        Me.Options1CheckedListBox.Name = "Options1CheckedListBox"
        Me.Options1CheckedListBox.Location = New System.Drawing.Point(6, 78)
        Me.Options1CheckedListBox.Size = New System.Drawing.Size(420, 120)
        Me.Options1CheckedListBox.CheckOnClick = True
        Me.Options1CheckedListBox.IntegralHeight = False
        Me.Options1CheckedListBox.TabIndex = 29
        '
        'Options2Label
        '
        Me.Options2Label.Name = "Options2Label"
        Me.Options2Label.AutoSize = True
        Me.Options2Label.Location = New System.Drawing.Point(6, 205)
        Me.Options2Label.Text = "Licensed options"
        Me.Options2Label.TabIndex = 30
        '
        'Options2CheckedListBox
        '
        Me.Options2CheckedListBox.Name = "Options2CheckedListBox"
        Me.Options2CheckedListBox.Location = New System.Drawing.Point(6, 220)
        Me.Options2CheckedListBox.Size = New System.Drawing.Size(420, 78)
        Me.Options2CheckedListBox.CheckOnClick = True
        Me.Options2CheckedListBox.IntegralHeight = False
        Me.Options2CheckedListBox.TabIndex = 31
        '
        'FnPageLabel
        '
        Me.FnPageLabel.Name = "FnPageLabel"
        Me.FnPageLabel.AutoSize = True
        Me.FnPageLabel.Location = New System.Drawing.Point(6, 9)
        Me.FnPageLabel.Text = "Page"
        Me.FnPageLabel.TabIndex = 32
        '
        'FnPageComboBox
        '
        Me.FnPageComboBox.Name = "FnPageComboBox"
        Me.FnPageComboBox.Location = New System.Drawing.Point(50, 6)
        Me.FnPageComboBox.Size = New System.Drawing.Size(60, 21)
        Me.FnPageComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FnPageComboBox.TabIndex = 33
        '
        'FnPageNameLabel
        '
        Me.FnPageNameLabel.Name = "FnPageNameLabel"
        Me.FnPageNameLabel.AutoSize = True
        Me.FnPageNameLabel.Location = New System.Drawing.Point(125, 9)
        Me.FnPageNameLabel.Text = "Name"
        Me.FnPageNameLabel.TabIndex = 34
        '
        'FnPageNameTextBox
        '
        Me.FnPageNameTextBox.Name = "FnPageNameTextBox"
        Me.FnPageNameTextBox.Location = New System.Drawing.Point(165, 6)
        Me.FnPageNameTextBox.Size = New System.Drawing.Size(150, 20)
        Me.FnPageNameTextBox.TabIndex = 35
        '
        'FnKeysDataGridView
        '
        Me.FnKeysDataGridView.Name = "FnKeysDataGridView"
        Me.FnKeysDataGridView.Location = New System.Drawing.Point(6, 34)
        Me.FnKeysDataGridView.Size = New System.Drawing.Size(420, 262)
        Me.FnKeysDataGridView.AllowUserToAddRows = False
        Me.FnKeysDataGridView.AllowUserToDeleteRows = False
        Me.FnKeysDataGridView.AllowUserToResizeRows = False
        Me.FnKeysDataGridView.RowHeadersVisible = False
        Me.FnKeysDataGridView.ColumnCount = 2
        Me.FnKeysDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.FnKeysDataGridView.TabIndex = 36
        '
        'OK_Button
        '
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Location = New System.Drawing.Point(296, 350)
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.Text = "OK"
        Me.OK_Button.TabIndex = 37
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Location = New System.Drawing.Point(377, 350)
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.TabIndex = 38
        '
        'OptionsForm
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(464, 384)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.Controls.Add(Me.OptionsTabControl)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Name = "OptionsForm"
        CType(Me.CommsTimeoutNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChainIDNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FnKeysDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FnKeysTabPage.ResumeLayout(False)
        Me.FnKeysTabPage.PerformLayout()
        Me.GeneralTabPage.ResumeLayout(False)
        Me.GeneralTabPage.PerformLayout()
        Me.FilesTabPage.ResumeLayout(False)
        Me.FilesTabPage.PerformLayout()
        Me.CommsTabPage.ResumeLayout(False)
        Me.CommsTabPage.PerformLayout()
        Me.OptionsTabControl.ResumeLayout(False)
        Me.OptionsTabControl.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OptionsTabControl As System.Windows.Forms.TabControl
    Friend WithEvents CommsTabPage As System.Windows.Forms.TabPage
    Friend WithEvents FilesTabPage As System.Windows.Forms.TabPage
    Friend WithEvents GeneralTabPage As System.Windows.Forms.TabPage
    Friend WithEvents FnKeysTabPage As System.Windows.Forms.TabPage
    Friend WithEvents PortLabel As System.Windows.Forms.Label
    Friend WithEvents PortComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents WiFiDeviceLabel As System.Windows.Forms.Label
    Friend WithEvents WiFiDeviceComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents InitialRateLabel As System.Windows.Forms.Label
    Friend WithEvents InitialRateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents HighC4RateLabel As System.Windows.Forms.Label
    Friend WithEvents HighC4RateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents HighN4RateLabel As System.Windows.Forms.Label
    Friend WithEvents HighN4RateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents UseHighRateForEMIPCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents AutoDetectCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CommsTimeoutLabel As System.Windows.Forms.Label
    Friend WithEvents CommsTimeoutNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChainIDLabel As System.Windows.Forms.Label
    Friend WithEvents ChainIDNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents FoldersListView As System.Windows.Forms.ListView
    Friend WithEvents FolderColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents PathColumnHeader As System.Windows.Forms.ColumnHeader
    Friend WithEvents ChangeFolderButton As System.Windows.Forms.Button
    Friend WithEvents GraphProgramLabel As System.Windows.Forms.Label
    Friend WithEvents GraphProgramTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GraphProgramButton As System.Windows.Forms.Button
    Friend WithEvents GraphFileChoiceLabel As System.Windows.Forms.Label
    Friend WithEvents GraphFileChoiceComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ClockSettingLabel As System.Windows.Forms.Label
    Friend WithEvents ClockSettingComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents RawDisplayModeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ShowMapURLLabel As System.Windows.Forms.Label
    Friend WithEvents ShowMapURLTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Options1Label As System.Windows.Forms.Label
    Friend WithEvents Options1CheckedListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents Options2Label As System.Windows.Forms.Label
    Friend WithEvents Options2CheckedListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents FnPageLabel As System.Windows.Forms.Label
    Friend WithEvents FnPageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FnPageNameLabel As System.Windows.Forms.Label
    Friend WithEvents FnPageNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FnKeysDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

End Class
