Partial Class ConfigureEditForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConfigureEditForm))
        Me.ChannelsGroupBox = New System.Windows.Forms.GroupBox()
        Me.TimebaseLabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.HighResCheckBox = New System.Windows.Forms.CheckBox()
        Me.ChannelsPanel = New System.Windows.Forms.Panel()
        Me.Ch1_RateWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.ChanNumLabel = New System.Windows.Forms.Label()
        Me.Ch1_NameTextBox = New System.Windows.Forms.TextBox()
        Me.Ch8_RateWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.Ch1_EnableLoggingCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch7_RateWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.Ch2_EnableLoggingCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch6_RateWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.Ch3_EnableLoggingCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch5_RateWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.Ch4_EnableLoggingCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch4_RateWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.Ch5_EnableLoggingCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch3_RateWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.Ch6_EnableLoggingCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch2_RateWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.Ch7_EnableLoggingCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch8_TypeWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.Ch8_EnableLoggingCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch7_TypeWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.EnableLoggingLabel = New System.Windows.Forms.Label()
        Me.Ch6_TypeWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Ch5_TypeWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Ch4_TypeWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Ch3_TypeWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Ch2_TypeWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Ch1_TypeWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Ch8_RangeComboBox = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Ch8_TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Ch8_RateComboBox = New System.Windows.Forms.ComboBox()
        Me.SourceLabel = New System.Windows.Forms.Label()
        Me.Ch8_NameTextBox = New System.Windows.Forms.TextBox()
        Me.NameLabel = New System.Windows.Forms.Label()
        Me.Ch7_RangeComboBox = New System.Windows.Forms.ComboBox()
        Me.RangeLabel = New System.Windows.Forms.Label()
        Me.Ch7_TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.TypeLabel = New System.Windows.Forms.Label()
        Me.Ch7_RateComboBox = New System.Windows.Forms.ComboBox()
        Me.RateLabel = New System.Windows.Forms.Label()
        Me.Ch7_NameTextBox = New System.Windows.Forms.TextBox()
        Me.Ch1_SettingsPictureBox = New System.Windows.Forms.PictureBox()
        Me.Ch6_RangeComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch2_SettingsPictureBox = New System.Windows.Forms.PictureBox()
        Me.Ch6_TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch3_SettingsPictureBox = New System.Windows.Forms.PictureBox()
        Me.Ch6_RateComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch4_SettingsPictureBox = New System.Windows.Forms.PictureBox()
        Me.Ch6_NameTextBox = New System.Windows.Forms.TextBox()
        Me.Ch5_SettingsPictureBox = New System.Windows.Forms.PictureBox()
        Me.Ch5_RangeComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch6_SettingsPictureBox = New System.Windows.Forms.PictureBox()
        Me.Ch5_TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch7_SettingsPictureBox = New System.Windows.Forms.PictureBox()
        Me.Ch5_RateComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch8_SettingsPictureBox = New System.Windows.Forms.PictureBox()
        Me.Ch5_NameTextBox = New System.Windows.Forms.TextBox()
        Me.Ch1_SourceComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch4_RangeComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch2_SourceComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch4_TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch3_SourceComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch4_RateComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch4_SourceComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch4_NameTextBox = New System.Windows.Forms.TextBox()
        Me.Ch5_SourceComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch3_RangeComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch6_SourceComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch3_TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch7_SourceComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch3_RateComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch8_SourceComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch3_NameTextBox = New System.Windows.Forms.TextBox()
        Me.Ch1_RateComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch2_RangeComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch1_TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch2_TypeComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch1_RangeComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch2_RateComboBox = New System.Windows.Forms.ComboBox()
        Me.Ch2_NameTextBox = New System.Windows.Forms.TextBox()
        Me.KeyPanel = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.KeyInputLabel = New System.Windows.Forms.Label()
        Me.KeyOtherLabel = New System.Windows.Forms.Label()
        Me.KeyShadowLabel = New System.Windows.Forms.Label()
        Me.ShaftEncoderSamplingIntervalPanel = New System.Windows.Forms.Panel()
        Me.ShaftEncoderSamplingIntervalComboBox = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.CancelButton1 = New System.Windows.Forms.Button()
        Me.GeneralGroupBox = New System.Windows.Forms.GroupBox()
        Me.GeneralSettingsPictureBox = New System.Windows.Forms.PictureBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.SettingsContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScalingAndNotepadStructureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControlOutputsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MemoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RS485MODBUSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowChangesButton = New System.Windows.Forms.Button()
        Me.ChannelsGroupBox.SuspendLayout()
        Me.ChannelsPanel.SuspendLayout()
        CType(Me.Ch1_RateWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch8_RateWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch7_RateWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch6_RateWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch5_RateWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch4_RateWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch3_RateWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch2_RateWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch8_TypeWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch7_TypeWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch6_TypeWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch5_TypeWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch4_TypeWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch3_TypeWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch2_TypeWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch1_TypeWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch1_SettingsPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch2_SettingsPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch3_SettingsPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch4_SettingsPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch5_SettingsPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch6_SettingsPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch7_SettingsPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ch8_SettingsPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KeyPanel.SuspendLayout()
        Me.ShaftEncoderSamplingIntervalPanel.SuspendLayout()
        Me.GeneralGroupBox.SuspendLayout()
        CType(Me.GeneralSettingsPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SettingsContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'ChannelsGroupBox
        '
        Me.ChannelsGroupBox.Controls.Add(Me.TimebaseLabel)
        Me.ChannelsGroupBox.Controls.Add(Me.Label1)
        Me.ChannelsGroupBox.Controls.Add(Me.HighResCheckBox)
        Me.ChannelsGroupBox.Controls.Add(Me.ChannelsPanel)
        Me.ChannelsGroupBox.Controls.Add(Me.KeyPanel)
        Me.ChannelsGroupBox.Controls.Add(Me.ShaftEncoderSamplingIntervalPanel)
        Me.ChannelsGroupBox.Location = New System.Drawing.Point(12, 72)
        Me.ChannelsGroupBox.Name = "ChannelsGroupBox"
        Me.ChannelsGroupBox.Size = New System.Drawing.Size(761, 328)
        Me.ChannelsGroupBox.TabIndex = 1
        Me.ChannelsGroupBox.TabStop = False
        Me.ChannelsGroupBox.Text = "Channels"
        '
        'TimebaseLabel
        '
        Me.TimebaseLabel.AutoSize = True
        Me.TimebaseLabel.Location = New System.Drawing.Point(637, 275)
        Me.TimebaseLabel.Name = "TimebaseLabel"
        Me.TimebaseLabel.Size = New System.Drawing.Size(32, 13)
        Me.TimebaseLabel.TabIndex = 3
        Me.TimebaseLabel.Text = "1 min"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(568, 275)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Timebase:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'HighResCheckBox
        '
        Me.HighResCheckBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.HighResCheckBox.AutoSize = True
        Me.HighResCheckBox.Location = New System.Drawing.Point(18, 298)
        Me.HighResCheckBox.Name = "HighResCheckBox"
        Me.HighResCheckBox.Size = New System.Drawing.Size(287, 17)
        Me.HighResCheckBox.TabIndex = 2
        Me.HighResCheckBox.Text = "Logger capable of high-resolution voltage measurement"
        Me.HighResCheckBox.UseVisualStyleBackColor = True
        '
        'ChannelsPanel
        '
        Me.ChannelsPanel.Controls.Add(Me.Ch1_RateWarningPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.ChanNumLabel)
        Me.ChannelsPanel.Controls.Add(Me.Ch1_NameTextBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch8_RateWarningPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch1_EnableLoggingCheckBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch7_RateWarningPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch2_EnableLoggingCheckBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch6_RateWarningPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch3_EnableLoggingCheckBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch5_RateWarningPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch4_EnableLoggingCheckBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch4_RateWarningPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch5_EnableLoggingCheckBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch3_RateWarningPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch6_EnableLoggingCheckBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch2_RateWarningPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch7_EnableLoggingCheckBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch8_TypeWarningPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch8_EnableLoggingCheckBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch7_TypeWarningPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.EnableLoggingLabel)
        Me.ChannelsPanel.Controls.Add(Me.Ch6_TypeWarningPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.Label2)
        Me.ChannelsPanel.Controls.Add(Me.Ch5_TypeWarningPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.Label3)
        Me.ChannelsPanel.Controls.Add(Me.Ch4_TypeWarningPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.Label4)
        Me.ChannelsPanel.Controls.Add(Me.Ch3_TypeWarningPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.Label5)
        Me.ChannelsPanel.Controls.Add(Me.Ch2_TypeWarningPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.Label6)
        Me.ChannelsPanel.Controls.Add(Me.Ch1_TypeWarningPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.Label7)
        Me.ChannelsPanel.Controls.Add(Me.Ch8_RangeComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Label8)
        Me.ChannelsPanel.Controls.Add(Me.Ch8_TypeComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Label9)
        Me.ChannelsPanel.Controls.Add(Me.Ch8_RateComboBox)
        Me.ChannelsPanel.Controls.Add(Me.SourceLabel)
        Me.ChannelsPanel.Controls.Add(Me.Ch8_NameTextBox)
        Me.ChannelsPanel.Controls.Add(Me.NameLabel)
        Me.ChannelsPanel.Controls.Add(Me.Ch7_RangeComboBox)
        Me.ChannelsPanel.Controls.Add(Me.RangeLabel)
        Me.ChannelsPanel.Controls.Add(Me.Ch7_TypeComboBox)
        Me.ChannelsPanel.Controls.Add(Me.TypeLabel)
        Me.ChannelsPanel.Controls.Add(Me.Ch7_RateComboBox)
        Me.ChannelsPanel.Controls.Add(Me.RateLabel)
        Me.ChannelsPanel.Controls.Add(Me.Ch7_NameTextBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch1_SettingsPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch6_RangeComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch2_SettingsPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch6_TypeComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch3_SettingsPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch6_RateComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch4_SettingsPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch6_NameTextBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch5_SettingsPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch5_RangeComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch6_SettingsPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch5_TypeComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch7_SettingsPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch5_RateComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch8_SettingsPictureBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch5_NameTextBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch1_SourceComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch4_RangeComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch2_SourceComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch4_TypeComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch3_SourceComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch4_RateComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch4_SourceComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch4_NameTextBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch5_SourceComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch3_RangeComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch6_SourceComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch3_TypeComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch7_SourceComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch3_RateComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch8_SourceComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch3_NameTextBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch1_RateComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch2_RangeComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch1_TypeComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch2_TypeComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch1_RangeComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch2_RateComboBox)
        Me.ChannelsPanel.Controls.Add(Me.Ch2_NameTextBox)
        Me.ChannelsPanel.Location = New System.Drawing.Point(9, 21)
        Me.ChannelsPanel.Name = "ChannelsPanel"
        Me.ChannelsPanel.Size = New System.Drawing.Size(740, 247)
        Me.ChannelsPanel.TabIndex = 0
        '
        'Ch1_RateWarningPictureBox
        '
        Me.Ch1_RateWarningPictureBox.BackColor = System.Drawing.SystemColors.Window
        Me.Ch1_RateWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch1_RateWarningPictureBox.Location = New System.Drawing.Point(660, 38)
        Me.Ch1_RateWarningPictureBox.Name = "Ch1_RateWarningPictureBox"
        Me.Ch1_RateWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.Ch1_RateWarningPictureBox.TabIndex = 79
        Me.Ch1_RateWarningPictureBox.TabStop = False
        '
        'ChanNumLabel
        '
        Me.ChanNumLabel.AutoSize = True
        Me.ChanNumLabel.Location = New System.Drawing.Point(6, 11)
        Me.ChanNumLabel.Name = "ChanNumLabel"
        Me.ChanNumLabel.Size = New System.Drawing.Size(24, 13)
        Me.ChanNumLabel.TabIndex = 0
        Me.ChanNumLabel.Text = "No."
        '
        'Ch1_NameTextBox
        '
        Me.Ch1_NameTextBox.Location = New System.Drawing.Point(240, 37)
        Me.Ch1_NameTextBox.Name = "Ch1_NameTextBox"
        Me.Ch1_NameTextBox.Size = New System.Drawing.Size(109, 20)
        Me.Ch1_NameTextBox.TabIndex = 10
        '
        'Ch8_RateWarningPictureBox
        '
        Me.Ch8_RateWarningPictureBox.BackColor = System.Drawing.SystemColors.Window
        Me.Ch8_RateWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch8_RateWarningPictureBox.Location = New System.Drawing.Point(660, 220)
        Me.Ch8_RateWarningPictureBox.Name = "Ch8_RateWarningPictureBox"
        Me.Ch8_RateWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.Ch8_RateWarningPictureBox.TabIndex = 78
        Me.Ch8_RateWarningPictureBox.TabStop = False
        '
        'Ch1_EnableLoggingCheckBox
        '
        Me.Ch1_EnableLoggingCheckBox.AutoSize = True
        Me.Ch1_EnableLoggingCheckBox.Location = New System.Drawing.Point(207, 40)
        Me.Ch1_EnableLoggingCheckBox.Name = "Ch1_EnableLoggingCheckBox"
        Me.Ch1_EnableLoggingCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch1_EnableLoggingCheckBox.TabIndex = 8
        Me.Ch1_EnableLoggingCheckBox.UseVisualStyleBackColor = True
        '
        'Ch7_RateWarningPictureBox
        '
        Me.Ch7_RateWarningPictureBox.BackColor = System.Drawing.SystemColors.Window
        Me.Ch7_RateWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch7_RateWarningPictureBox.Location = New System.Drawing.Point(660, 194)
        Me.Ch7_RateWarningPictureBox.Name = "Ch7_RateWarningPictureBox"
        Me.Ch7_RateWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.Ch7_RateWarningPictureBox.TabIndex = 77
        Me.Ch7_RateWarningPictureBox.TabStop = False
        '
        'Ch2_EnableLoggingCheckBox
        '
        Me.Ch2_EnableLoggingCheckBox.AutoSize = True
        Me.Ch2_EnableLoggingCheckBox.Location = New System.Drawing.Point(207, 66)
        Me.Ch2_EnableLoggingCheckBox.Name = "Ch2_EnableLoggingCheckBox"
        Me.Ch2_EnableLoggingCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch2_EnableLoggingCheckBox.TabIndex = 15
        Me.Ch2_EnableLoggingCheckBox.UseVisualStyleBackColor = True
        '
        'Ch6_RateWarningPictureBox
        '
        Me.Ch6_RateWarningPictureBox.BackColor = System.Drawing.SystemColors.Window
        Me.Ch6_RateWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch6_RateWarningPictureBox.Location = New System.Drawing.Point(660, 168)
        Me.Ch6_RateWarningPictureBox.Name = "Ch6_RateWarningPictureBox"
        Me.Ch6_RateWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.Ch6_RateWarningPictureBox.TabIndex = 76
        Me.Ch6_RateWarningPictureBox.TabStop = False
        '
        'Ch3_EnableLoggingCheckBox
        '
        Me.Ch3_EnableLoggingCheckBox.AutoSize = True
        Me.Ch3_EnableLoggingCheckBox.Location = New System.Drawing.Point(207, 92)
        Me.Ch3_EnableLoggingCheckBox.Name = "Ch3_EnableLoggingCheckBox"
        Me.Ch3_EnableLoggingCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch3_EnableLoggingCheckBox.TabIndex = 22
        Me.Ch3_EnableLoggingCheckBox.UseVisualStyleBackColor = True
        '
        'Ch5_RateWarningPictureBox
        '
        Me.Ch5_RateWarningPictureBox.BackColor = System.Drawing.SystemColors.Window
        Me.Ch5_RateWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch5_RateWarningPictureBox.Location = New System.Drawing.Point(660, 142)
        Me.Ch5_RateWarningPictureBox.Name = "Ch5_RateWarningPictureBox"
        Me.Ch5_RateWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.Ch5_RateWarningPictureBox.TabIndex = 75
        Me.Ch5_RateWarningPictureBox.TabStop = False
        '
        'Ch4_EnableLoggingCheckBox
        '
        Me.Ch4_EnableLoggingCheckBox.AutoSize = True
        Me.Ch4_EnableLoggingCheckBox.Location = New System.Drawing.Point(207, 118)
        Me.Ch4_EnableLoggingCheckBox.Name = "Ch4_EnableLoggingCheckBox"
        Me.Ch4_EnableLoggingCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch4_EnableLoggingCheckBox.TabIndex = 29
        Me.Ch4_EnableLoggingCheckBox.UseVisualStyleBackColor = True
        '
        'Ch4_RateWarningPictureBox
        '
        Me.Ch4_RateWarningPictureBox.BackColor = System.Drawing.SystemColors.Window
        Me.Ch4_RateWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch4_RateWarningPictureBox.Location = New System.Drawing.Point(660, 116)
        Me.Ch4_RateWarningPictureBox.Name = "Ch4_RateWarningPictureBox"
        Me.Ch4_RateWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.Ch4_RateWarningPictureBox.TabIndex = 74
        Me.Ch4_RateWarningPictureBox.TabStop = False
        '
        'Ch5_EnableLoggingCheckBox
        '
        Me.Ch5_EnableLoggingCheckBox.AutoSize = True
        Me.Ch5_EnableLoggingCheckBox.Location = New System.Drawing.Point(207, 144)
        Me.Ch5_EnableLoggingCheckBox.Name = "Ch5_EnableLoggingCheckBox"
        Me.Ch5_EnableLoggingCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch5_EnableLoggingCheckBox.TabIndex = 36
        Me.Ch5_EnableLoggingCheckBox.UseVisualStyleBackColor = True
        '
        'Ch3_RateWarningPictureBox
        '
        Me.Ch3_RateWarningPictureBox.BackColor = System.Drawing.SystemColors.Window
        Me.Ch3_RateWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch3_RateWarningPictureBox.Location = New System.Drawing.Point(660, 90)
        Me.Ch3_RateWarningPictureBox.Name = "Ch3_RateWarningPictureBox"
        Me.Ch3_RateWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.Ch3_RateWarningPictureBox.TabIndex = 73
        Me.Ch3_RateWarningPictureBox.TabStop = False
        '
        'Ch6_EnableLoggingCheckBox
        '
        Me.Ch6_EnableLoggingCheckBox.AutoSize = True
        Me.Ch6_EnableLoggingCheckBox.Location = New System.Drawing.Point(207, 170)
        Me.Ch6_EnableLoggingCheckBox.Name = "Ch6_EnableLoggingCheckBox"
        Me.Ch6_EnableLoggingCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch6_EnableLoggingCheckBox.TabIndex = 43
        Me.Ch6_EnableLoggingCheckBox.UseVisualStyleBackColor = True
        '
        'Ch2_RateWarningPictureBox
        '
        Me.Ch2_RateWarningPictureBox.BackColor = System.Drawing.SystemColors.Window
        Me.Ch2_RateWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch2_RateWarningPictureBox.Location = New System.Drawing.Point(660, 64)
        Me.Ch2_RateWarningPictureBox.Name = "Ch2_RateWarningPictureBox"
        Me.Ch2_RateWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.Ch2_RateWarningPictureBox.TabIndex = 72
        Me.Ch2_RateWarningPictureBox.TabStop = False
        '
        'Ch7_EnableLoggingCheckBox
        '
        Me.Ch7_EnableLoggingCheckBox.AutoSize = True
        Me.Ch7_EnableLoggingCheckBox.Location = New System.Drawing.Point(207, 196)
        Me.Ch7_EnableLoggingCheckBox.Name = "Ch7_EnableLoggingCheckBox"
        Me.Ch7_EnableLoggingCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch7_EnableLoggingCheckBox.TabIndex = 50
        Me.Ch7_EnableLoggingCheckBox.UseVisualStyleBackColor = True
        '
        'Ch8_TypeWarningPictureBox
        '
        Me.Ch8_TypeWarningPictureBox.BackColor = System.Drawing.SystemColors.Window
        Me.Ch8_TypeWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch8_TypeWarningPictureBox.Location = New System.Drawing.Point(587, 220)
        Me.Ch8_TypeWarningPictureBox.Name = "Ch8_TypeWarningPictureBox"
        Me.Ch8_TypeWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.Ch8_TypeWarningPictureBox.TabIndex = 70
        Me.Ch8_TypeWarningPictureBox.TabStop = False
        '
        'Ch8_EnableLoggingCheckBox
        '
        Me.Ch8_EnableLoggingCheckBox.AutoSize = True
        Me.Ch8_EnableLoggingCheckBox.Location = New System.Drawing.Point(207, 222)
        Me.Ch8_EnableLoggingCheckBox.Name = "Ch8_EnableLoggingCheckBox"
        Me.Ch8_EnableLoggingCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch8_EnableLoggingCheckBox.TabIndex = 57
        Me.Ch8_EnableLoggingCheckBox.UseVisualStyleBackColor = True
        '
        'Ch7_TypeWarningPictureBox
        '
        Me.Ch7_TypeWarningPictureBox.BackColor = System.Drawing.SystemColors.Window
        Me.Ch7_TypeWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch7_TypeWarningPictureBox.Location = New System.Drawing.Point(587, 194)
        Me.Ch7_TypeWarningPictureBox.Name = "Ch7_TypeWarningPictureBox"
        Me.Ch7_TypeWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.Ch7_TypeWarningPictureBox.TabIndex = 69
        Me.Ch7_TypeWarningPictureBox.TabStop = False
        '
        'EnableLoggingLabel
        '
        Me.EnableLoggingLabel.AutoSize = True
        Me.EnableLoggingLabel.Location = New System.Drawing.Point(191, 4)
        Me.EnableLoggingLabel.Name = "EnableLoggingLabel"
        Me.EnableLoggingLabel.Size = New System.Drawing.Size(45, 26)
        Me.EnableLoggingLabel.TabIndex = 1
        Me.EnableLoggingLabel.Text = "Enable" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Logging"
        Me.EnableLoggingLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Ch6_TypeWarningPictureBox
        '
        Me.Ch6_TypeWarningPictureBox.BackColor = System.Drawing.SystemColors.Window
        Me.Ch6_TypeWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch6_TypeWarningPictureBox.Location = New System.Drawing.Point(587, 168)
        Me.Ch6_TypeWarningPictureBox.Name = "Ch6_TypeWarningPictureBox"
        Me.Ch6_TypeWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.Ch6_TypeWarningPictureBox.TabIndex = 68
        Me.Ch6_TypeWarningPictureBox.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "1"
        '
        'Ch5_TypeWarningPictureBox
        '
        Me.Ch5_TypeWarningPictureBox.BackColor = System.Drawing.SystemColors.Window
        Me.Ch5_TypeWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch5_TypeWarningPictureBox.Location = New System.Drawing.Point(587, 142)
        Me.Ch5_TypeWarningPictureBox.Name = "Ch5_TypeWarningPictureBox"
        Me.Ch5_TypeWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.Ch5_TypeWarningPictureBox.TabIndex = 67
        Me.Ch5_TypeWarningPictureBox.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "2"
        '
        'Ch4_TypeWarningPictureBox
        '
        Me.Ch4_TypeWarningPictureBox.BackColor = System.Drawing.SystemColors.Window
        Me.Ch4_TypeWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch4_TypeWarningPictureBox.Location = New System.Drawing.Point(587, 116)
        Me.Ch4_TypeWarningPictureBox.Name = "Ch4_TypeWarningPictureBox"
        Me.Ch4_TypeWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.Ch4_TypeWarningPictureBox.TabIndex = 66
        Me.Ch4_TypeWarningPictureBox.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "3"
        '
        'Ch3_TypeWarningPictureBox
        '
        Me.Ch3_TypeWarningPictureBox.BackColor = System.Drawing.SystemColors.Window
        Me.Ch3_TypeWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch3_TypeWarningPictureBox.Location = New System.Drawing.Point(587, 90)
        Me.Ch3_TypeWarningPictureBox.Name = "Ch3_TypeWarningPictureBox"
        Me.Ch3_TypeWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.Ch3_TypeWarningPictureBox.TabIndex = 65
        Me.Ch3_TypeWarningPictureBox.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(13, 13)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "4"
        '
        'Ch2_TypeWarningPictureBox
        '
        Me.Ch2_TypeWarningPictureBox.BackColor = System.Drawing.SystemColors.Window
        Me.Ch2_TypeWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch2_TypeWarningPictureBox.Location = New System.Drawing.Point(587, 64)
        Me.Ch2_TypeWarningPictureBox.Name = "Ch2_TypeWarningPictureBox"
        Me.Ch2_TypeWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.Ch2_TypeWarningPictureBox.TabIndex = 64
        Me.Ch2_TypeWarningPictureBox.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "5"
        '
        'Ch1_TypeWarningPictureBox
        '
        Me.Ch1_TypeWarningPictureBox.BackColor = System.Drawing.SystemColors.Window
        Me.Ch1_TypeWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch1_TypeWarningPictureBox.Location = New System.Drawing.Point(587, 38)
        Me.Ch1_TypeWarningPictureBox.Name = "Ch1_TypeWarningPictureBox"
        Me.Ch1_TypeWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.Ch1_TypeWarningPictureBox.TabIndex = 63
        Me.Ch1_TypeWarningPictureBox.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 170)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 13)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "6"
        '
        'Ch8_RangeComboBox
        '
        Me.Ch8_RangeComboBox.FormattingEnabled = True
        Me.Ch8_RangeComboBox.Location = New System.Drawing.Point(352, 219)
        Me.Ch8_RangeComboBox.Name = "Ch8_RangeComboBox"
        Me.Ch8_RangeComboBox.Size = New System.Drawing.Size(98, 21)
        Me.Ch8_RangeComboBox.TabIndex = 60
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 196)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 13)
        Me.Label8.TabIndex = 49
        Me.Label8.Text = "7"
        '
        'Ch8_TypeComboBox
        '
        Me.Ch8_TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch8_TypeComboBox.FormattingEnabled = True
        Me.Ch8_TypeComboBox.Location = New System.Drawing.Point(453, 219)
        Me.Ch8_TypeComboBox.Name = "Ch8_TypeComboBox"
        Me.Ch8_TypeComboBox.Size = New System.Drawing.Size(172, 21)
        Me.Ch8_TypeComboBox.TabIndex = 61
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 222)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 13)
        Me.Label9.TabIndex = 56
        Me.Label9.Text = "8"
        '
        'Ch8_RateComboBox
        '
        Me.Ch8_RateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch8_RateComboBox.FormattingEnabled = True
        Me.Ch8_RateComboBox.Location = New System.Drawing.Point(628, 219)
        Me.Ch8_RateComboBox.Name = "Ch8_RateComboBox"
        Me.Ch8_RateComboBox.Size = New System.Drawing.Size(70, 21)
        Me.Ch8_RateComboBox.TabIndex = 62
        '
        'SourceLabel
        '
        Me.SourceLabel.AutoSize = True
        Me.SourceLabel.Location = New System.Drawing.Point(91, 11)
        Me.SourceLabel.Name = "SourceLabel"
        Me.SourceLabel.Size = New System.Drawing.Size(41, 13)
        Me.SourceLabel.TabIndex = 2
        Me.SourceLabel.Text = "Source"
        '
        'Ch8_NameTextBox
        '
        Me.Ch8_NameTextBox.Location = New System.Drawing.Point(240, 219)
        Me.Ch8_NameTextBox.Name = "Ch8_NameTextBox"
        Me.Ch8_NameTextBox.Size = New System.Drawing.Size(109, 20)
        Me.Ch8_NameTextBox.TabIndex = 59
        '
        'NameLabel
        '
        Me.NameLabel.AutoSize = True
        Me.NameLabel.Location = New System.Drawing.Point(279, 11)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.Size = New System.Drawing.Size(35, 13)
        Me.NameLabel.TabIndex = 3
        Me.NameLabel.Text = "Name"
        '
        'Ch7_RangeComboBox
        '
        Me.Ch7_RangeComboBox.FormattingEnabled = True
        Me.Ch7_RangeComboBox.Location = New System.Drawing.Point(352, 193)
        Me.Ch7_RangeComboBox.Name = "Ch7_RangeComboBox"
        Me.Ch7_RangeComboBox.Size = New System.Drawing.Size(98, 21)
        Me.Ch7_RangeComboBox.TabIndex = 53
        '
        'RangeLabel
        '
        Me.RangeLabel.AutoSize = True
        Me.RangeLabel.Location = New System.Drawing.Point(381, 11)
        Me.RangeLabel.Name = "RangeLabel"
        Me.RangeLabel.Size = New System.Drawing.Size(39, 13)
        Me.RangeLabel.TabIndex = 4
        Me.RangeLabel.Text = "Range"
        '
        'Ch7_TypeComboBox
        '
        Me.Ch7_TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch7_TypeComboBox.FormattingEnabled = True
        Me.Ch7_TypeComboBox.Location = New System.Drawing.Point(453, 193)
        Me.Ch7_TypeComboBox.Name = "Ch7_TypeComboBox"
        Me.Ch7_TypeComboBox.Size = New System.Drawing.Size(172, 21)
        Me.Ch7_TypeComboBox.TabIndex = 54
        '
        'TypeLabel
        '
        Me.TypeLabel.AutoSize = True
        Me.TypeLabel.Location = New System.Drawing.Point(521, 11)
        Me.TypeLabel.Name = "TypeLabel"
        Me.TypeLabel.Size = New System.Drawing.Size(31, 13)
        Me.TypeLabel.TabIndex = 5
        Me.TypeLabel.Text = "Type"
        '
        'Ch7_RateComboBox
        '
        Me.Ch7_RateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch7_RateComboBox.FormattingEnabled = True
        Me.Ch7_RateComboBox.Location = New System.Drawing.Point(628, 193)
        Me.Ch7_RateComboBox.Name = "Ch7_RateComboBox"
        Me.Ch7_RateComboBox.Size = New System.Drawing.Size(70, 21)
        Me.Ch7_RateComboBox.TabIndex = 55
        '
        'RateLabel
        '
        Me.RateLabel.AutoSize = True
        Me.RateLabel.Location = New System.Drawing.Point(648, 11)
        Me.RateLabel.Name = "RateLabel"
        Me.RateLabel.Size = New System.Drawing.Size(30, 13)
        Me.RateLabel.TabIndex = 6
        Me.RateLabel.Text = "Rate"
        '
        'Ch7_NameTextBox
        '
        Me.Ch7_NameTextBox.Location = New System.Drawing.Point(240, 193)
        Me.Ch7_NameTextBox.Name = "Ch7_NameTextBox"
        Me.Ch7_NameTextBox.Size = New System.Drawing.Size(109, 20)
        Me.Ch7_NameTextBox.TabIndex = 52
        '
        'Ch1_SettingsPictureBox
        '
        Me.Ch1_SettingsPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch1_SettingsPictureBox.Image = Global.DrameNex.My.Resources.Resources.MenuArrow_Right_Transparent
        Me.Ch1_SettingsPictureBox.Location = New System.Drawing.Point(714, 37)
        Me.Ch1_SettingsPictureBox.Name = "Ch1_SettingsPictureBox"
        Me.Ch1_SettingsPictureBox.Size = New System.Drawing.Size(20, 20)
        Me.Ch1_SettingsPictureBox.TabIndex = 23
        Me.Ch1_SettingsPictureBox.TabStop = False
        Me.Ch1_SettingsPictureBox.Tag = ""
        '
        'Ch6_RangeComboBox
        '
        Me.Ch6_RangeComboBox.FormattingEnabled = True
        Me.Ch6_RangeComboBox.Location = New System.Drawing.Point(352, 167)
        Me.Ch6_RangeComboBox.Name = "Ch6_RangeComboBox"
        Me.Ch6_RangeComboBox.Size = New System.Drawing.Size(98, 21)
        Me.Ch6_RangeComboBox.TabIndex = 46
        '
        'Ch2_SettingsPictureBox
        '
        Me.Ch2_SettingsPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch2_SettingsPictureBox.Image = Global.DrameNex.My.Resources.Resources.MenuArrow_Right_Transparent
        Me.Ch2_SettingsPictureBox.Location = New System.Drawing.Point(714, 63)
        Me.Ch2_SettingsPictureBox.Name = "Ch2_SettingsPictureBox"
        Me.Ch2_SettingsPictureBox.Size = New System.Drawing.Size(20, 20)
        Me.Ch2_SettingsPictureBox.TabIndex = 24
        Me.Ch2_SettingsPictureBox.TabStop = False
        Me.Ch2_SettingsPictureBox.Tag = ""
        '
        'Ch6_TypeComboBox
        '
        Me.Ch6_TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch6_TypeComboBox.FormattingEnabled = True
        Me.Ch6_TypeComboBox.Location = New System.Drawing.Point(453, 167)
        Me.Ch6_TypeComboBox.Name = "Ch6_TypeComboBox"
        Me.Ch6_TypeComboBox.Size = New System.Drawing.Size(172, 21)
        Me.Ch6_TypeComboBox.TabIndex = 47
        '
        'Ch3_SettingsPictureBox
        '
        Me.Ch3_SettingsPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch3_SettingsPictureBox.Image = Global.DrameNex.My.Resources.Resources.MenuArrow_Right_Transparent
        Me.Ch3_SettingsPictureBox.Location = New System.Drawing.Point(714, 88)
        Me.Ch3_SettingsPictureBox.Name = "Ch3_SettingsPictureBox"
        Me.Ch3_SettingsPictureBox.Size = New System.Drawing.Size(20, 20)
        Me.Ch3_SettingsPictureBox.TabIndex = 25
        Me.Ch3_SettingsPictureBox.TabStop = False
        Me.Ch3_SettingsPictureBox.Tag = ""
        '
        'Ch6_RateComboBox
        '
        Me.Ch6_RateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch6_RateComboBox.FormattingEnabled = True
        Me.Ch6_RateComboBox.Location = New System.Drawing.Point(628, 167)
        Me.Ch6_RateComboBox.Name = "Ch6_RateComboBox"
        Me.Ch6_RateComboBox.Size = New System.Drawing.Size(70, 21)
        Me.Ch6_RateComboBox.TabIndex = 48
        '
        'Ch4_SettingsPictureBox
        '
        Me.Ch4_SettingsPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch4_SettingsPictureBox.Image = Global.DrameNex.My.Resources.Resources.MenuArrow_Right_Transparent
        Me.Ch4_SettingsPictureBox.Location = New System.Drawing.Point(714, 114)
        Me.Ch4_SettingsPictureBox.Name = "Ch4_SettingsPictureBox"
        Me.Ch4_SettingsPictureBox.Size = New System.Drawing.Size(20, 20)
        Me.Ch4_SettingsPictureBox.TabIndex = 26
        Me.Ch4_SettingsPictureBox.TabStop = False
        Me.Ch4_SettingsPictureBox.Tag = ""
        '
        'Ch6_NameTextBox
        '
        Me.Ch6_NameTextBox.Location = New System.Drawing.Point(240, 167)
        Me.Ch6_NameTextBox.Name = "Ch6_NameTextBox"
        Me.Ch6_NameTextBox.Size = New System.Drawing.Size(109, 20)
        Me.Ch6_NameTextBox.TabIndex = 45
        '
        'Ch5_SettingsPictureBox
        '
        Me.Ch5_SettingsPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch5_SettingsPictureBox.Image = Global.DrameNex.My.Resources.Resources.MenuArrow_Right_Transparent
        Me.Ch5_SettingsPictureBox.Location = New System.Drawing.Point(714, 140)
        Me.Ch5_SettingsPictureBox.Name = "Ch5_SettingsPictureBox"
        Me.Ch5_SettingsPictureBox.Size = New System.Drawing.Size(20, 20)
        Me.Ch5_SettingsPictureBox.TabIndex = 27
        Me.Ch5_SettingsPictureBox.TabStop = False
        Me.Ch5_SettingsPictureBox.Tag = ""
        '
        'Ch5_RangeComboBox
        '
        Me.Ch5_RangeComboBox.FormattingEnabled = True
        Me.Ch5_RangeComboBox.Location = New System.Drawing.Point(352, 141)
        Me.Ch5_RangeComboBox.Name = "Ch5_RangeComboBox"
        Me.Ch5_RangeComboBox.Size = New System.Drawing.Size(98, 21)
        Me.Ch5_RangeComboBox.TabIndex = 39
        '
        'Ch6_SettingsPictureBox
        '
        Me.Ch6_SettingsPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch6_SettingsPictureBox.Image = Global.DrameNex.My.Resources.Resources.MenuArrow_Right_Transparent
        Me.Ch6_SettingsPictureBox.Location = New System.Drawing.Point(714, 166)
        Me.Ch6_SettingsPictureBox.Name = "Ch6_SettingsPictureBox"
        Me.Ch6_SettingsPictureBox.Size = New System.Drawing.Size(20, 20)
        Me.Ch6_SettingsPictureBox.TabIndex = 28
        Me.Ch6_SettingsPictureBox.TabStop = False
        Me.Ch6_SettingsPictureBox.Tag = ""
        '
        'Ch5_TypeComboBox
        '
        Me.Ch5_TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch5_TypeComboBox.FormattingEnabled = True
        Me.Ch5_TypeComboBox.Location = New System.Drawing.Point(453, 141)
        Me.Ch5_TypeComboBox.Name = "Ch5_TypeComboBox"
        Me.Ch5_TypeComboBox.Size = New System.Drawing.Size(172, 21)
        Me.Ch5_TypeComboBox.TabIndex = 40
        '
        'Ch7_SettingsPictureBox
        '
        Me.Ch7_SettingsPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch7_SettingsPictureBox.Image = Global.DrameNex.My.Resources.Resources.MenuArrow_Right_Transparent
        Me.Ch7_SettingsPictureBox.Location = New System.Drawing.Point(714, 193)
        Me.Ch7_SettingsPictureBox.Name = "Ch7_SettingsPictureBox"
        Me.Ch7_SettingsPictureBox.Size = New System.Drawing.Size(20, 20)
        Me.Ch7_SettingsPictureBox.TabIndex = 29
        Me.Ch7_SettingsPictureBox.TabStop = False
        Me.Ch7_SettingsPictureBox.Tag = ""
        '
        'Ch5_RateComboBox
        '
        Me.Ch5_RateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch5_RateComboBox.FormattingEnabled = True
        Me.Ch5_RateComboBox.Location = New System.Drawing.Point(628, 141)
        Me.Ch5_RateComboBox.Name = "Ch5_RateComboBox"
        Me.Ch5_RateComboBox.Size = New System.Drawing.Size(70, 21)
        Me.Ch5_RateComboBox.TabIndex = 41
        '
        'Ch8_SettingsPictureBox
        '
        Me.Ch8_SettingsPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ch8_SettingsPictureBox.Image = Global.DrameNex.My.Resources.Resources.MenuArrow_Right_Transparent
        Me.Ch8_SettingsPictureBox.Location = New System.Drawing.Point(714, 219)
        Me.Ch8_SettingsPictureBox.Name = "Ch8_SettingsPictureBox"
        Me.Ch8_SettingsPictureBox.Size = New System.Drawing.Size(20, 20)
        Me.Ch8_SettingsPictureBox.TabIndex = 30
        Me.Ch8_SettingsPictureBox.TabStop = False
        Me.Ch8_SettingsPictureBox.Tag = ""
        '
        'Ch5_NameTextBox
        '
        Me.Ch5_NameTextBox.Location = New System.Drawing.Point(240, 141)
        Me.Ch5_NameTextBox.Name = "Ch5_NameTextBox"
        Me.Ch5_NameTextBox.Size = New System.Drawing.Size(109, 20)
        Me.Ch5_NameTextBox.TabIndex = 38
        '
        'Ch1_SourceComboBox
        '
        Me.Ch1_SourceComboBox.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.Ch1_SourceComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch1_SourceComboBox.FormattingEnabled = True
        Me.Ch1_SourceComboBox.Items.AddRange(New Object() {"TDCR1: Pressure (default)"})
        Me.Ch1_SourceComboBox.Location = New System.Drawing.Point(36, 37)
        Me.Ch1_SourceComboBox.Name = "Ch1_SourceComboBox"
        Me.Ch1_SourceComboBox.Size = New System.Drawing.Size(151, 21)
        Me.Ch1_SourceComboBox.TabIndex = 9
        '
        'Ch4_RangeComboBox
        '
        Me.Ch4_RangeComboBox.FormattingEnabled = True
        Me.Ch4_RangeComboBox.Location = New System.Drawing.Point(352, 115)
        Me.Ch4_RangeComboBox.Name = "Ch4_RangeComboBox"
        Me.Ch4_RangeComboBox.Size = New System.Drawing.Size(98, 21)
        Me.Ch4_RangeComboBox.TabIndex = 32
        '
        'Ch2_SourceComboBox
        '
        Me.Ch2_SourceComboBox.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.Ch2_SourceComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch2_SourceComboBox.FormattingEnabled = True
        Me.Ch2_SourceComboBox.Location = New System.Drawing.Point(36, 63)
        Me.Ch2_SourceComboBox.Name = "Ch2_SourceComboBox"
        Me.Ch2_SourceComboBox.Size = New System.Drawing.Size(151, 21)
        Me.Ch2_SourceComboBox.TabIndex = 16
        '
        'Ch4_TypeComboBox
        '
        Me.Ch4_TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch4_TypeComboBox.FormattingEnabled = True
        Me.Ch4_TypeComboBox.Location = New System.Drawing.Point(453, 115)
        Me.Ch4_TypeComboBox.Name = "Ch4_TypeComboBox"
        Me.Ch4_TypeComboBox.Size = New System.Drawing.Size(172, 21)
        Me.Ch4_TypeComboBox.TabIndex = 33
        '
        'Ch3_SourceComboBox
        '
        Me.Ch3_SourceComboBox.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.Ch3_SourceComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch3_SourceComboBox.FormattingEnabled = True
        Me.Ch3_SourceComboBox.Location = New System.Drawing.Point(36, 89)
        Me.Ch3_SourceComboBox.Name = "Ch3_SourceComboBox"
        Me.Ch3_SourceComboBox.Size = New System.Drawing.Size(151, 21)
        Me.Ch3_SourceComboBox.TabIndex = 23
        '
        'Ch4_RateComboBox
        '
        Me.Ch4_RateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch4_RateComboBox.FormattingEnabled = True
        Me.Ch4_RateComboBox.Location = New System.Drawing.Point(628, 115)
        Me.Ch4_RateComboBox.Name = "Ch4_RateComboBox"
        Me.Ch4_RateComboBox.Size = New System.Drawing.Size(70, 21)
        Me.Ch4_RateComboBox.TabIndex = 34
        '
        'Ch4_SourceComboBox
        '
        Me.Ch4_SourceComboBox.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.Ch4_SourceComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch4_SourceComboBox.FormattingEnabled = True
        Me.Ch4_SourceComboBox.Location = New System.Drawing.Point(36, 115)
        Me.Ch4_SourceComboBox.Name = "Ch4_SourceComboBox"
        Me.Ch4_SourceComboBox.Size = New System.Drawing.Size(151, 21)
        Me.Ch4_SourceComboBox.TabIndex = 30
        '
        'Ch4_NameTextBox
        '
        Me.Ch4_NameTextBox.Location = New System.Drawing.Point(240, 115)
        Me.Ch4_NameTextBox.Name = "Ch4_NameTextBox"
        Me.Ch4_NameTextBox.Size = New System.Drawing.Size(109, 20)
        Me.Ch4_NameTextBox.TabIndex = 31
        '
        'Ch5_SourceComboBox
        '
        Me.Ch5_SourceComboBox.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.Ch5_SourceComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch5_SourceComboBox.FormattingEnabled = True
        Me.Ch5_SourceComboBox.Location = New System.Drawing.Point(36, 141)
        Me.Ch5_SourceComboBox.Name = "Ch5_SourceComboBox"
        Me.Ch5_SourceComboBox.Size = New System.Drawing.Size(151, 21)
        Me.Ch5_SourceComboBox.TabIndex = 37
        '
        'Ch3_RangeComboBox
        '
        Me.Ch3_RangeComboBox.FormattingEnabled = True
        Me.Ch3_RangeComboBox.Location = New System.Drawing.Point(352, 89)
        Me.Ch3_RangeComboBox.Name = "Ch3_RangeComboBox"
        Me.Ch3_RangeComboBox.Size = New System.Drawing.Size(98, 21)
        Me.Ch3_RangeComboBox.TabIndex = 25
        '
        'Ch6_SourceComboBox
        '
        Me.Ch6_SourceComboBox.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.Ch6_SourceComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch6_SourceComboBox.FormattingEnabled = True
        Me.Ch6_SourceComboBox.Location = New System.Drawing.Point(36, 167)
        Me.Ch6_SourceComboBox.Name = "Ch6_SourceComboBox"
        Me.Ch6_SourceComboBox.Size = New System.Drawing.Size(151, 21)
        Me.Ch6_SourceComboBox.TabIndex = 44
        '
        'Ch3_TypeComboBox
        '
        Me.Ch3_TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch3_TypeComboBox.FormattingEnabled = True
        Me.Ch3_TypeComboBox.Location = New System.Drawing.Point(453, 89)
        Me.Ch3_TypeComboBox.Name = "Ch3_TypeComboBox"
        Me.Ch3_TypeComboBox.Size = New System.Drawing.Size(172, 21)
        Me.Ch3_TypeComboBox.TabIndex = 26
        '
        'Ch7_SourceComboBox
        '
        Me.Ch7_SourceComboBox.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.Ch7_SourceComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch7_SourceComboBox.FormattingEnabled = True
        Me.Ch7_SourceComboBox.Location = New System.Drawing.Point(36, 193)
        Me.Ch7_SourceComboBox.Name = "Ch7_SourceComboBox"
        Me.Ch7_SourceComboBox.Size = New System.Drawing.Size(151, 21)
        Me.Ch7_SourceComboBox.TabIndex = 51
        '
        'Ch3_RateComboBox
        '
        Me.Ch3_RateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch3_RateComboBox.FormattingEnabled = True
        Me.Ch3_RateComboBox.Location = New System.Drawing.Point(628, 89)
        Me.Ch3_RateComboBox.Name = "Ch3_RateComboBox"
        Me.Ch3_RateComboBox.Size = New System.Drawing.Size(70, 21)
        Me.Ch3_RateComboBox.TabIndex = 27
        '
        'Ch8_SourceComboBox
        '
        Me.Ch8_SourceComboBox.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.Ch8_SourceComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch8_SourceComboBox.FormattingEnabled = True
        Me.Ch8_SourceComboBox.Location = New System.Drawing.Point(36, 219)
        Me.Ch8_SourceComboBox.Name = "Ch8_SourceComboBox"
        Me.Ch8_SourceComboBox.Size = New System.Drawing.Size(151, 21)
        Me.Ch8_SourceComboBox.TabIndex = 58
        '
        'Ch3_NameTextBox
        '
        Me.Ch3_NameTextBox.Location = New System.Drawing.Point(240, 89)
        Me.Ch3_NameTextBox.Name = "Ch3_NameTextBox"
        Me.Ch3_NameTextBox.Size = New System.Drawing.Size(109, 20)
        Me.Ch3_NameTextBox.TabIndex = 24
        '
        'Ch1_RateComboBox
        '
        Me.Ch1_RateComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.Ch1_RateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch1_RateComboBox.FormattingEnabled = True
        Me.Ch1_RateComboBox.Location = New System.Drawing.Point(628, 37)
        Me.Ch1_RateComboBox.Name = "Ch1_RateComboBox"
        Me.Ch1_RateComboBox.Size = New System.Drawing.Size(70, 21)
        Me.Ch1_RateComboBox.TabIndex = 13
        '
        'Ch2_RangeComboBox
        '
        Me.Ch2_RangeComboBox.FormattingEnabled = True
        Me.Ch2_RangeComboBox.Location = New System.Drawing.Point(352, 63)
        Me.Ch2_RangeComboBox.Name = "Ch2_RangeComboBox"
        Me.Ch2_RangeComboBox.Size = New System.Drawing.Size(98, 21)
        Me.Ch2_RangeComboBox.TabIndex = 18
        '
        'Ch1_TypeComboBox
        '
        Me.Ch1_TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch1_TypeComboBox.FormattingEnabled = True
        Me.Ch1_TypeComboBox.Location = New System.Drawing.Point(453, 37)
        Me.Ch1_TypeComboBox.Name = "Ch1_TypeComboBox"
        Me.Ch1_TypeComboBox.Size = New System.Drawing.Size(172, 21)
        Me.Ch1_TypeComboBox.TabIndex = 12
        '
        'Ch2_TypeComboBox
        '
        Me.Ch2_TypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch2_TypeComboBox.FormattingEnabled = True
        Me.Ch2_TypeComboBox.Location = New System.Drawing.Point(453, 63)
        Me.Ch2_TypeComboBox.Name = "Ch2_TypeComboBox"
        Me.Ch2_TypeComboBox.Size = New System.Drawing.Size(172, 21)
        Me.Ch2_TypeComboBox.TabIndex = 19
        '
        'Ch1_RangeComboBox
        '
        Me.Ch1_RangeComboBox.FormattingEnabled = True
        Me.Ch1_RangeComboBox.Location = New System.Drawing.Point(352, 37)
        Me.Ch1_RangeComboBox.Name = "Ch1_RangeComboBox"
        Me.Ch1_RangeComboBox.Size = New System.Drawing.Size(98, 21)
        Me.Ch1_RangeComboBox.TabIndex = 11
        '
        'Ch2_RateComboBox
        '
        Me.Ch2_RateComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Ch2_RateComboBox.FormattingEnabled = True
        Me.Ch2_RateComboBox.Location = New System.Drawing.Point(628, 63)
        Me.Ch2_RateComboBox.Name = "Ch2_RateComboBox"
        Me.Ch2_RateComboBox.Size = New System.Drawing.Size(70, 21)
        Me.Ch2_RateComboBox.TabIndex = 20
        '
        'Ch2_NameTextBox
        '
        Me.Ch2_NameTextBox.Location = New System.Drawing.Point(240, 63)
        Me.Ch2_NameTextBox.Name = "Ch2_NameTextBox"
        Me.Ch2_NameTextBox.Size = New System.Drawing.Size(109, 20)
        Me.Ch2_NameTextBox.TabIndex = 17
        '
        'KeyPanel
        '
        Me.KeyPanel.Controls.Add(Me.Label20)
        Me.KeyPanel.Controls.Add(Me.KeyInputLabel)
        Me.KeyPanel.Controls.Add(Me.KeyOtherLabel)
        Me.KeyPanel.Controls.Add(Me.KeyShadowLabel)
        Me.KeyPanel.Location = New System.Drawing.Point(1, 270)
        Me.KeyPanel.Name = "KeyPanel"
        Me.KeyPanel.Size = New System.Drawing.Size(223, 23)
        Me.KeyPanel.TabIndex = 1
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 5)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(35, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Key:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'KeyInputLabel
        '
        Me.KeyInputLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KeyInputLabel.Location = New System.Drawing.Point(44, 1)
        Me.KeyInputLabel.Name = "KeyInputLabel"
        Me.KeyInputLabel.Size = New System.Drawing.Size(54, 20)
        Me.KeyInputLabel.TabIndex = 1
        Me.KeyInputLabel.Text = "Native"
        Me.KeyInputLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KeyOtherLabel
        '
        Me.KeyOtherLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KeyOtherLabel.Location = New System.Drawing.Point(150, 1)
        Me.KeyOtherLabel.Name = "KeyOtherLabel"
        Me.KeyOtherLabel.Size = New System.Drawing.Size(54, 20)
        Me.KeyOtherLabel.TabIndex = 3
        Me.KeyOtherLabel.Text = "Other"
        Me.KeyOtherLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KeyShadowLabel
        '
        Me.KeyShadowLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KeyShadowLabel.Location = New System.Drawing.Point(97, 1)
        Me.KeyShadowLabel.Name = "KeyShadowLabel"
        Me.KeyShadowLabel.Size = New System.Drawing.Size(54, 20)
        Me.KeyShadowLabel.TabIndex = 2
        Me.KeyShadowLabel.Text = "Shadow"
        Me.KeyShadowLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ShaftEncoderSamplingIntervalPanel
        '
        Me.ShaftEncoderSamplingIntervalPanel.Controls.Add(Me.ShaftEncoderSamplingIntervalComboBox)
        Me.ShaftEncoderSamplingIntervalPanel.Controls.Add(Me.Label10)
        Me.ShaftEncoderSamplingIntervalPanel.Location = New System.Drawing.Point(446, 295)
        Me.ShaftEncoderSamplingIntervalPanel.Name = "ShaftEncoderSamplingIntervalPanel"
        Me.ShaftEncoderSamplingIntervalPanel.Size = New System.Drawing.Size(269, 25)
        Me.ShaftEncoderSamplingIntervalPanel.TabIndex = 81
        '
        'ShaftEncoderSamplingIntervalComboBox
        '
        Me.ShaftEncoderSamplingIntervalComboBox.BackColor = System.Drawing.SystemColors.Window
        Me.ShaftEncoderSamplingIntervalComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ShaftEncoderSamplingIntervalComboBox.FormattingEnabled = True
        Me.ShaftEncoderSamplingIntervalComboBox.Location = New System.Drawing.Point(191, 1)
        Me.ShaftEncoderSamplingIntervalComboBox.Name = "ShaftEncoderSamplingIntervalComboBox"
        Me.ShaftEncoderSamplingIntervalComboBox.Size = New System.Drawing.Size(70, 21)
        Me.ShaftEncoderSamplingIntervalComboBox.TabIndex = 80
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(5, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(180, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Shaft Encoder sampling interval:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.Location = New System.Drawing.Point(616, 414)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 5
        Me.SaveButton.Text = "Save"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'CancelButton1
        '
        Me.CancelButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton1.Location = New System.Drawing.Point(697, 414)
        Me.CancelButton1.Name = "CancelButton1"
        Me.CancelButton1.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton1.TabIndex = 6
        Me.CancelButton1.Text = "Cancel"
        Me.CancelButton1.UseVisualStyleBackColor = True
        '
        'GeneralGroupBox
        '
        Me.GeneralGroupBox.Controls.Add(Me.GeneralSettingsPictureBox)
        Me.GeneralGroupBox.Controls.Add(Me.Label16)
        Me.GeneralGroupBox.Controls.Add(Me.TitleTextBox)
        Me.GeneralGroupBox.Location = New System.Drawing.Point(12, 12)
        Me.GeneralGroupBox.Name = "GeneralGroupBox"
        Me.GeneralGroupBox.Size = New System.Drawing.Size(761, 54)
        Me.GeneralGroupBox.TabIndex = 0
        Me.GeneralGroupBox.TabStop = False
        Me.GeneralGroupBox.Text = "General"
        '
        'GeneralSettingsPictureBox
        '
        Me.GeneralSettingsPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GeneralSettingsPictureBox.Image = Global.DrameNex.My.Resources.Resources.MenuArrow_Right_Transparent
        Me.GeneralSettingsPictureBox.Location = New System.Drawing.Point(667, 17)
        Me.GeneralSettingsPictureBox.Name = "GeneralSettingsPictureBox"
        Me.GeneralSettingsPictureBox.Size = New System.Drawing.Size(20, 20)
        Me.GeneralSettingsPictureBox.TabIndex = 65
        Me.GeneralSettingsPictureBox.TabStop = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(26, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(63, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Title:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TitleTextBox
        '
        Me.TitleTextBox.Location = New System.Drawing.Point(95, 17)
        Me.TitleTextBox.Name = "TitleTextBox"
        Me.TitleTextBox.Size = New System.Drawing.Size(556, 20)
        Me.TitleTextBox.TabIndex = 1
        '
        'ResetButton
        '
        Me.ResetButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResetButton.Location = New System.Drawing.Point(535, 414)
        Me.ResetButton.Name = "ResetButton"
        Me.ResetButton.Size = New System.Drawing.Size(75, 23)
        Me.ResetButton.TabIndex = 4
        Me.ResetButton.Text = "Reset"
        Me.ResetButton.UseVisualStyleBackColor = True
        '
        'SettingsContextMenuStrip
        '
        Me.SettingsContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsToolStripMenuItem, Me.ScalingAndNotepadStructureToolStripMenuItem, Me.ControlOutputsToolStripMenuItem, Me.MemoryToolStripMenuItem, Me.RS485MODBUSToolStripMenuItem})
        Me.SettingsContextMenuStrip.Name = "SettingsContextMenuStrip"
        Me.SettingsContextMenuStrip.ShowImageMargin = False
        Me.SettingsContextMenuStrip.Size = New System.Drawing.Size(201, 114)
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'ScalingAndNotepadStructureToolStripMenuItem
        '
        Me.ScalingAndNotepadStructureToolStripMenuItem.Name = "ScalingAndNotepadStructureToolStripMenuItem"
        Me.ScalingAndNotepadStructureToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ScalingAndNotepadStructureToolStripMenuItem.Text = "Scaling && Notepad Structure"
        '
        'ControlOutputsToolStripMenuItem
        '
        Me.ControlOutputsToolStripMenuItem.Name = "ControlOutputsToolStripMenuItem"
        Me.ControlOutputsToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ControlOutputsToolStripMenuItem.Text = "Control Outputs"
        '
        'MemoryToolStripMenuItem
        '
        Me.MemoryToolStripMenuItem.Enabled = False
        Me.MemoryToolStripMenuItem.Name = "MemoryToolStripMenuItem"
        Me.MemoryToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.MemoryToolStripMenuItem.Text = "Memory"
        '
        'RS485MODBUSToolStripMenuItem
        '
        Me.RS485MODBUSToolStripMenuItem.Name = "RS485MODBUSToolStripMenuItem"
        Me.RS485MODBUSToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.RS485MODBUSToolStripMenuItem.Text = "RS-485 && MODBUS"
        '
        'ShowChangesButton
        '
        Me.ShowChangesButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ShowChangesButton.Location = New System.Drawing.Point(437, 414)
        Me.ShowChangesButton.Name = "ShowChangesButton"
        Me.ShowChangesButton.Size = New System.Drawing.Size(92, 23)
        Me.ShowChangesButton.TabIndex = 3
        Me.ShowChangesButton.Text = "Show Changes"
        Me.ShowChangesButton.UseVisualStyleBackColor = True
        '
        'ConfigureEditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 449)
        Me.Controls.Add(Me.ShowChangesButton)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.GeneralGroupBox)
        Me.Controls.Add(Me.CancelButton1)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.ChannelsGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConfigureEditForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configure - Edit"
        Me.ChannelsGroupBox.ResumeLayout(False)
        Me.ChannelsGroupBox.PerformLayout()
        Me.ChannelsPanel.ResumeLayout(False)
        Me.ChannelsPanel.PerformLayout()
        CType(Me.Ch1_RateWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ch8_RateWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ch7_RateWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ch6_RateWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ch5_RateWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ch4_RateWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ch3_RateWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ch2_RateWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ch8_TypeWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ch7_TypeWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ch6_TypeWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ch5_TypeWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ch4_TypeWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ch3_TypeWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ch2_TypeWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ch1_TypeWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ch1_SettingsPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ch2_SettingsPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ch3_SettingsPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ch4_SettingsPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ch5_SettingsPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ch6_SettingsPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ch7_SettingsPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ch8_SettingsPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KeyPanel.ResumeLayout(False)
        Me.ShaftEncoderSamplingIntervalPanel.ResumeLayout(False)
        Me.GeneralGroupBox.ResumeLayout(False)
        Me.GeneralGroupBox.PerformLayout()
        CType(Me.GeneralSettingsPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SettingsContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
