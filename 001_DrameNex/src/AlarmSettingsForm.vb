Partial Public Class AlarmSettingsForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("65 / 75 / 90 / 100%")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AlarmSettingsForm))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.ASThresholdTagPage = New System.Windows.Forms.TabPage()
        Me.ThreshholdProfileAlarmsPanel = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ThresholdLow2NormalPictureBox = New System.Windows.Forms.PictureBox()
        Me.ThresholdNormal2HighEnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.ThresholdCurrentlyLowPictureBox = New System.Windows.Forms.PictureBox()
        Me.ThresholdLow2NormalEnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.ThresholdNormal2LowPictureBox = New System.Windows.Forms.PictureBox()
        Me.ThresholdHigh2NormalEnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.ThresholdHigh2NormalPictureBox = New System.Windows.Forms.PictureBox()
        Me.ThresholdCurrentlyHighEnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.ThresholdCurrentlyHighPictureBox = New System.Windows.Forms.PictureBox()
        Me.ThresholdCurrentlyLowEnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.ThresholdNormal2HighPictureBox = New System.Windows.Forms.PictureBox()
        Me.ThresholdNormal2LowEnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ThresholdLowLabel = New System.Windows.Forms.Label()
        Me.ThresholdHighLabel = New System.Windows.Forms.Label()
        Me.ThresholdLowWindowCheckBox = New System.Windows.Forms.CheckBox()
        Me.ThresholdHighWindowCheckBox = New System.Windows.Forms.CheckBox()
        Me.ThresholdLowUnitsLabel = New System.Windows.Forms.Label()
        Me.ThresholdHighUnitsLabel = New System.Windows.Forms.Label()
        Me.ThresholdLowNUD = New System.Windows.Forms.NumericUpDown()
        Me.ThresholdHighNUD = New System.Windows.Forms.NumericUpDown()
        Me.ThresholdLowEnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.ThresholdHighEnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.ASProfileTabPage = New System.Windows.Forms.TabPage()
        Me.ProfileSizeLabel = New System.Windows.Forms.Label()
        Me.EditAlarmProfilesPictureBox = New System.Windows.Forms.PictureBox()
        Me.ProfileLow2NormalPictureBox = New System.Windows.Forms.PictureBox()
        Me.ProfileCurrentlyLowPictureBox = New System.Windows.Forms.PictureBox()
        Me.ProfileNormal2LowPictureBox = New System.Windows.Forms.PictureBox()
        Me.ProfileHigh2NormalPictureBox = New System.Windows.Forms.PictureBox()
        Me.ProfileCurrentlyHighPictureBox = New System.Windows.Forms.PictureBox()
        Me.ProfileNormal2HighPictureBox = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ProfileNormal2LowEnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.ProfileCurrentlyLowEnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.ProfileCurrentlyHighEnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.ProfileHigh2NormalEnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.ProfileLow2NormalEnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.ProfileNormal2HighEnableCheckBox = New System.Windows.Forms.CheckBox()
        Me.ASAdvancedTabPage = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ASCSOTabPage = New System.Windows.Forms.TabPage()
        Me.ProgramThresholdsGroupBox = New System.Windows.Forms.GroupBox()
        Me.ProgramCSOThresholdsListView = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.RemoveButton = New System.Windows.Forms.Button()
        Me.AddCSOThresholdsTextBox = New System.Windows.Forms.TextBox()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.AddCSOThresholdsWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.CSOAlarmsWarningPanel = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CSOAlarmsWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.CSOConfigureAlarmsButton = New System.Windows.Forms.Button()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.CSOProfileValueLabel = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.CSOProfileLowValueLabel = New System.Windows.Forms.Label()
        Me.CSOProfileDeadbandLabel = New System.Windows.Forms.Label()
        Me.CSOThresholdLowValueLabel = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.CSOThresholdHighValueLabel = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.CSOProfileHighValueLabel = New System.Windows.Forms.Label()
        Me.ASPressureControlTabPage = New System.Windows.Forms.TabPage()
        Me.PressureControlAlarmsWarningPanel = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PresConAlarmsWarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.DSTProfileShiftGroupBox = New System.Windows.Forms.GroupBox()
        Me.DSTProfileShiftLabel = New System.Windows.Forms.Label()
        Me.DSTProfileShiftComboBox = New System.Windows.Forms.ComboBox()
        Me.DSTProfileShiftCheckBox = New System.Windows.Forms.CheckBox()
        Me.PressureControlConfigureAlarmsButton = New System.Windows.Forms.Button()
        Me.CreateFlatProfileGroupBox = New System.Windows.Forms.GroupBox()
        Me.PressureControlDeadBandTextBox = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.PressureControlDeadBandVScrollBar = New System.Windows.Forms.VScrollBar()
        Me.DeadbandUnitsLabel = New System.Windows.Forms.Label()
        Me.CreatePressureControlProfileButton = New System.Windows.Forms.Button()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.ProfileCentreUnitsLabel = New System.Windows.Forms.Label()
        Me.PressureControlProfileCentreNUD = New System.Windows.Forms.NumericUpDown()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.WriteFlatProfileLabel = New System.Windows.Forms.Label()
        Me.SendOptionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.RepeatSendingDataPictureBox = New System.Windows.Forms.PictureBox()
        Me.RepeatDataSendCheckBox = New System.Windows.Forms.CheckBox()
        Me.SendOptionsComboBox = New System.Windows.Forms.ComboBox()
        Me.ProfileAlarmRoutingLabel = New System.Windows.Forms.Label()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.CancelButton1 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.ASThresholdTagPage.SuspendLayout()
        Me.ThreshholdProfileAlarmsPanel.SuspendLayout()
        CType(Me.ThresholdLow2NormalPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThresholdCurrentlyLowPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThresholdNormal2LowPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThresholdHigh2NormalPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThresholdCurrentlyHighPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThresholdNormal2HighPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThresholdLowNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ThresholdHighNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ASProfileTabPage.SuspendLayout()
        CType(Me.EditAlarmProfilesPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProfileLow2NormalPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProfileCurrentlyLowPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProfileNormal2LowPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProfileHigh2NormalPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProfileCurrentlyHighPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProfileNormal2HighPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ASAdvancedTabPage.SuspendLayout()
        Me.ASCSOTabPage.SuspendLayout()
        Me.ProgramThresholdsGroupBox.SuspendLayout()
        CType(Me.AddCSOThresholdsWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CSOAlarmsWarningPanel.SuspendLayout()
        CType(Me.CSOAlarmsWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ASPressureControlTabPage.SuspendLayout()
        Me.PressureControlAlarmsWarningPanel.SuspendLayout()
        CType(Me.PresConAlarmsWarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DSTProfileShiftGroupBox.SuspendLayout()
        Me.CreateFlatProfileGroupBox.SuspendLayout()
        CType(Me.PressureControlProfileCentreNUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SendOptionsGroupBox.SuspendLayout()
        CType(Me.RepeatSendingDataPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.ASThresholdTagPage)
        Me.TabControl1.Controls.Add(Me.ASProfileTabPage)
        Me.TabControl1.Controls.Add(Me.ASAdvancedTabPage)
        Me.TabControl1.Controls.Add(Me.ASCSOTabPage)
        Me.TabControl1.Controls.Add(Me.ASPressureControlTabPage)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(462, 305)
        Me.TabControl1.TabIndex = 0
        '
        'ASThresholdTagPage
        '
        Me.ASThresholdTagPage.BackColor = System.Drawing.Color.Transparent
        Me.ASThresholdTagPage.Controls.Add(Me.ThreshholdProfileAlarmsPanel)
        Me.ASThresholdTagPage.Controls.Add(Me.PictureBox10)
        Me.ASThresholdTagPage.Controls.Add(Me.PictureBox9)
        Me.ASThresholdTagPage.Controls.Add(Me.PictureBox8)
        Me.ASThresholdTagPage.Controls.Add(Me.Label13)
        Me.ASThresholdTagPage.Controls.Add(Me.Label12)
        Me.ASThresholdTagPage.Controls.Add(Me.Label11)
        Me.ASThresholdTagPage.Controls.Add(Me.ThresholdLowLabel)
        Me.ASThresholdTagPage.Controls.Add(Me.ThresholdHighLabel)
        Me.ASThresholdTagPage.Controls.Add(Me.ThresholdLowWindowCheckBox)
        Me.ASThresholdTagPage.Controls.Add(Me.ThresholdHighWindowCheckBox)
        Me.ASThresholdTagPage.Controls.Add(Me.ThresholdLowUnitsLabel)
        Me.ASThresholdTagPage.Controls.Add(Me.ThresholdHighUnitsLabel)
        Me.ASThresholdTagPage.Controls.Add(Me.ThresholdLowNUD)
        Me.ASThresholdTagPage.Controls.Add(Me.ThresholdHighNUD)
        Me.ASThresholdTagPage.Controls.Add(Me.ThresholdLowEnableCheckBox)
        Me.ASThresholdTagPage.Controls.Add(Me.ThresholdHighEnableCheckBox)
        Me.ASThresholdTagPage.Location = New System.Drawing.Point(4, 22)
        Me.ASThresholdTagPage.Name = "ASThresholdTagPage"
        Me.ASThresholdTagPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ASThresholdTagPage.Size = New System.Drawing.Size(454, 279)
        Me.ASThresholdTagPage.TabIndex = 0
        Me.ASThresholdTagPage.Text = "Threshold"
        '
        'ThreshholdProfileAlarmsPanel
        '
        Me.ThreshholdProfileAlarmsPanel.Controls.Add(Me.Label20)
        Me.ThreshholdProfileAlarmsPanel.Controls.Add(Me.ThresholdLow2NormalPictureBox)
        Me.ThreshholdProfileAlarmsPanel.Controls.Add(Me.ThresholdNormal2HighEnableCheckBox)
        Me.ThreshholdProfileAlarmsPanel.Controls.Add(Me.ThresholdCurrentlyLowPictureBox)
        Me.ThreshholdProfileAlarmsPanel.Controls.Add(Me.ThresholdLow2NormalEnableCheckBox)
        Me.ThreshholdProfileAlarmsPanel.Controls.Add(Me.ThresholdNormal2LowPictureBox)
        Me.ThreshholdProfileAlarmsPanel.Controls.Add(Me.ThresholdHigh2NormalEnableCheckBox)
        Me.ThreshholdProfileAlarmsPanel.Controls.Add(Me.ThresholdHigh2NormalPictureBox)
        Me.ThreshholdProfileAlarmsPanel.Controls.Add(Me.ThresholdCurrentlyHighEnableCheckBox)
        Me.ThreshholdProfileAlarmsPanel.Controls.Add(Me.ThresholdCurrentlyHighPictureBox)
        Me.ThreshholdProfileAlarmsPanel.Controls.Add(Me.ThresholdCurrentlyLowEnableCheckBox)
        Me.ThreshholdProfileAlarmsPanel.Controls.Add(Me.ThresholdNormal2HighPictureBox)
        Me.ThreshholdProfileAlarmsPanel.Controls.Add(Me.ThresholdNormal2LowEnableCheckBox)
        Me.ThreshholdProfileAlarmsPanel.Controls.Add(Me.Label9)
        Me.ThreshholdProfileAlarmsPanel.Controls.Add(Me.Label19)
        Me.ThreshholdProfileAlarmsPanel.Controls.Add(Me.Label10)
        Me.ThreshholdProfileAlarmsPanel.Controls.Add(Me.Label18)
        Me.ThreshholdProfileAlarmsPanel.Controls.Add(Me.Label16)
        Me.ThreshholdProfileAlarmsPanel.Controls.Add(Me.Label17)
        Me.ThreshholdProfileAlarmsPanel.Location = New System.Drawing.Point(21, 97)
        Me.ThreshholdProfileAlarmsPanel.Name = "ThreshholdProfileAlarmsPanel"
        Me.ThreshholdProfileAlarmsPanel.Size = New System.Drawing.Size(166, 169)
        Me.ThreshholdProfileAlarmsPanel.TabIndex = 41
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(32, 30)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 13)
        Me.Label20.TabIndex = 23
        Me.Label20.Text = "Normal to High"
        '
        'ThresholdLow2NormalPictureBox
        '
        Me.ThresholdLow2NormalPictureBox.Image = My.Resources.Resources.Alarm_Icons_Profile_Low2Normal
        Me.ThresholdLow2NormalPictureBox.Location = New System.Drawing.Point(9, 147)
        Me.ThresholdLow2NormalPictureBox.Name = "ThresholdLow2NormalPictureBox"
        Me.ThresholdLow2NormalPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.ThresholdLow2NormalPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ThresholdLow2NormalPictureBox.TabIndex = 40
        Me.ThresholdLow2NormalPictureBox.TabStop = False
        '
        'ThresholdNormal2HighEnableCheckBox
        '
        Me.ThresholdNormal2HighEnableCheckBox.AutoSize = True
        Me.ThresholdNormal2HighEnableCheckBox.Location = New System.Drawing.Point(126, 29)
        Me.ThresholdNormal2HighEnableCheckBox.Name = "ThresholdNormal2HighEnableCheckBox"
        Me.ThresholdNormal2HighEnableCheckBox.Size = New System.Drawing.Size(29, 17)
        Me.ThresholdNormal2HighEnableCheckBox.TabIndex = 24
        Me.ThresholdNormal2HighEnableCheckBox.Text = " "
        Me.ThresholdNormal2HighEnableCheckBox.UseVisualStyleBackColor = True
        '
        'ThresholdCurrentlyLowPictureBox
        '
        Me.ThresholdCurrentlyLowPictureBox.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyLow
        Me.ThresholdCurrentlyLowPictureBox.Location = New System.Drawing.Point(9, 123)
        Me.ThresholdCurrentlyLowPictureBox.Name = "ThresholdCurrentlyLowPictureBox"
        Me.ThresholdCurrentlyLowPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.ThresholdCurrentlyLowPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ThresholdCurrentlyLowPictureBox.TabIndex = 39
        Me.ThresholdCurrentlyLowPictureBox.TabStop = False
        '
        'ThresholdLow2NormalEnableCheckBox
        '
        Me.ThresholdLow2NormalEnableCheckBox.AutoSize = True
        Me.ThresholdLow2NormalEnableCheckBox.Location = New System.Drawing.Point(126, 149)
        Me.ThresholdLow2NormalEnableCheckBox.Name = "ThresholdLow2NormalEnableCheckBox"
        Me.ThresholdLow2NormalEnableCheckBox.Size = New System.Drawing.Size(29, 17)
        Me.ThresholdLow2NormalEnableCheckBox.TabIndex = 34
        Me.ThresholdLow2NormalEnableCheckBox.Text = " "
        Me.ThresholdLow2NormalEnableCheckBox.UseVisualStyleBackColor = True
        '
        'ThresholdNormal2LowPictureBox
        '
        Me.ThresholdNormal2LowPictureBox.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2Low
        Me.ThresholdNormal2LowPictureBox.Location = New System.Drawing.Point(9, 99)
        Me.ThresholdNormal2LowPictureBox.Name = "ThresholdNormal2LowPictureBox"
        Me.ThresholdNormal2LowPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.ThresholdNormal2LowPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ThresholdNormal2LowPictureBox.TabIndex = 38
        Me.ThresholdNormal2LowPictureBox.TabStop = False
        '
        'ThresholdHigh2NormalEnableCheckBox
        '
        Me.ThresholdHigh2NormalEnableCheckBox.AutoSize = True
        Me.ThresholdHigh2NormalEnableCheckBox.Location = New System.Drawing.Point(126, 77)
        Me.ThresholdHigh2NormalEnableCheckBox.Name = "ThresholdHigh2NormalEnableCheckBox"
        Me.ThresholdHigh2NormalEnableCheckBox.Size = New System.Drawing.Size(29, 17)
        Me.ThresholdHigh2NormalEnableCheckBox.TabIndex = 28
        Me.ThresholdHigh2NormalEnableCheckBox.Text = " "
        Me.ThresholdHigh2NormalEnableCheckBox.UseVisualStyleBackColor = True
        '
        'ThresholdHigh2NormalPictureBox
        '
        Me.ThresholdHigh2NormalPictureBox.Image = My.Resources.Resources.Alarm_Icons_Profile_High2Normal
        Me.ThresholdHigh2NormalPictureBox.Location = New System.Drawing.Point(9, 75)
        Me.ThresholdHigh2NormalPictureBox.Name = "ThresholdHigh2NormalPictureBox"
        Me.ThresholdHigh2NormalPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.ThresholdHigh2NormalPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ThresholdHigh2NormalPictureBox.TabIndex = 37
        Me.ThresholdHigh2NormalPictureBox.TabStop = False
        '
        'ThresholdCurrentlyHighEnableCheckBox
        '
        Me.ThresholdCurrentlyHighEnableCheckBox.AutoSize = True
        Me.ThresholdCurrentlyHighEnableCheckBox.Location = New System.Drawing.Point(126, 53)
        Me.ThresholdCurrentlyHighEnableCheckBox.Name = "ThresholdCurrentlyHighEnableCheckBox"
        Me.ThresholdCurrentlyHighEnableCheckBox.Size = New System.Drawing.Size(29, 17)
        Me.ThresholdCurrentlyHighEnableCheckBox.TabIndex = 26
        Me.ThresholdCurrentlyHighEnableCheckBox.Text = " "
        Me.ThresholdCurrentlyHighEnableCheckBox.UseVisualStyleBackColor = True
        '
        'ThresholdCurrentlyHighPictureBox
        '
        Me.ThresholdCurrentlyHighPictureBox.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyHigh
        Me.ThresholdCurrentlyHighPictureBox.Location = New System.Drawing.Point(9, 51)
        Me.ThresholdCurrentlyHighPictureBox.Name = "ThresholdCurrentlyHighPictureBox"
        Me.ThresholdCurrentlyHighPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.ThresholdCurrentlyHighPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ThresholdCurrentlyHighPictureBox.TabIndex = 36
        Me.ThresholdCurrentlyHighPictureBox.TabStop = False
        '
        'ThresholdCurrentlyLowEnableCheckBox
        '
        Me.ThresholdCurrentlyLowEnableCheckBox.AutoSize = True
        Me.ThresholdCurrentlyLowEnableCheckBox.Location = New System.Drawing.Point(126, 125)
        Me.ThresholdCurrentlyLowEnableCheckBox.Name = "ThresholdCurrentlyLowEnableCheckBox"
        Me.ThresholdCurrentlyLowEnableCheckBox.Size = New System.Drawing.Size(29, 17)
        Me.ThresholdCurrentlyLowEnableCheckBox.TabIndex = 32
        Me.ThresholdCurrentlyLowEnableCheckBox.Text = " "
        Me.ThresholdCurrentlyLowEnableCheckBox.UseVisualStyleBackColor = True
        '
        'ThresholdNormal2HighPictureBox
        '
        Me.ThresholdNormal2HighPictureBox.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2High
        Me.ThresholdNormal2HighPictureBox.Location = New System.Drawing.Point(9, 27)
        Me.ThresholdNormal2HighPictureBox.Name = "ThresholdNormal2HighPictureBox"
        Me.ThresholdNormal2HighPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.ThresholdNormal2HighPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ThresholdNormal2HighPictureBox.TabIndex = 35
        Me.ThresholdNormal2HighPictureBox.TabStop = False
        '
        'ThresholdNormal2LowEnableCheckBox
        '
        Me.ThresholdNormal2LowEnableCheckBox.AutoSize = True
        Me.ThresholdNormal2LowEnableCheckBox.Location = New System.Drawing.Point(126, 101)
        Me.ThresholdNormal2LowEnableCheckBox.Name = "ThresholdNormal2LowEnableCheckBox"
        Me.ThresholdNormal2LowEnableCheckBox.Size = New System.Drawing.Size(29, 17)
        Me.ThresholdNormal2LowEnableCheckBox.TabIndex = 30
        Me.ThresholdNormal2LowEnableCheckBox.Text = " "
        Me.ThresholdNormal2LowEnableCheckBox.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(119, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 13)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Enable"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(32, 54)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(73, 13)
        Me.Label19.TabIndex = 25
        Me.Label19.Text = "Currently High"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(32, 150)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 13)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Low to Normal"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(32, 78)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 13)
        Me.Label18.TabIndex = 27
        Me.Label18.Text = "High to Normal"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(32, 126)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(71, 13)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "Currently Low"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(32, 102)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(75, 13)
        Me.Label17.TabIndex = 29
        Me.Label17.Text = "Normal to Low"
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = My.Resources.Resources.Alarm_Icons_Time_Window
        Me.PictureBox10.Location = New System.Drawing.Point(315, 14)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox10.TabIndex = 21
        Me.PictureBox10.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = My.Resources.Resources.Alarm_Icons_Threshold_Low
        Me.PictureBox9.Location = New System.Drawing.Point(30, 62)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox9.TabIndex = 20
        Me.PictureBox9.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = My.Resources.Resources.Alarm_Icons_Threshold_High
        Me.PictureBox8.Location = New System.Drawing.Point(30, 38)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox8.TabIndex = 19
        Me.PictureBox8.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(158, 17)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(54, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Threshold"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(334, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Time Window"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(94, 17)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Enable"
        '
        'ThresholdLowLabel
        '
        Me.ThresholdLowLabel.AutoSize = True
        Me.ThresholdLowLabel.Location = New System.Drawing.Point(53, 65)
        Me.ThresholdLowLabel.Name = "ThresholdLowLabel"
        Me.ThresholdLowLabel.Size = New System.Drawing.Size(27, 13)
        Me.ThresholdLowLabel.TabIndex = 8
        Me.ThresholdLowLabel.Text = "Low"
        '
        'ThresholdHighLabel
        '
        Me.ThresholdHighLabel.AutoSize = True
        Me.ThresholdHighLabel.Location = New System.Drawing.Point(53, 41)
        Me.ThresholdHighLabel.Name = "ThresholdHighLabel"
        Me.ThresholdHighLabel.Size = New System.Drawing.Size(29, 13)
        Me.ThresholdHighLabel.TabIndex = 3
        Me.ThresholdHighLabel.Text = "High"
        '
        'ThresholdLowWindowCheckBox
        '
        Me.ThresholdLowWindowCheckBox.AutoSize = True
        Me.ThresholdLowWindowCheckBox.Location = New System.Drawing.Point(342, 64)
        Me.ThresholdLowWindowCheckBox.Name = "ThresholdLowWindowCheckBox"
        Me.ThresholdLowWindowCheckBox.Size = New System.Drawing.Size(29, 17)
        Me.ThresholdLowWindowCheckBox.TabIndex = 12
        Me.ThresholdLowWindowCheckBox.Text = " "
        Me.ThresholdLowWindowCheckBox.UseVisualStyleBackColor = True
        '
        'ThresholdHighWindowCheckBox
        '
        Me.ThresholdHighWindowCheckBox.AutoSize = True
        Me.ThresholdHighWindowCheckBox.Location = New System.Drawing.Point(342, 41)
        Me.ThresholdHighWindowCheckBox.Name = "ThresholdHighWindowCheckBox"
        Me.ThresholdHighWindowCheckBox.Size = New System.Drawing.Size(29, 17)
        Me.ThresholdHighWindowCheckBox.TabIndex = 7
        Me.ThresholdHighWindowCheckBox.Text = " "
        Me.ThresholdHighWindowCheckBox.UseVisualStyleBackColor = True
        '
        'ThresholdLowUnitsLabel
        '
        Me.ThresholdLowUnitsLabel.AutoSize = True
        Me.ThresholdLowUnitsLabel.Location = New System.Drawing.Point(228, 65)
        Me.ThresholdLowUnitsLabel.Name = "ThresholdLowUnitsLabel"
        Me.ThresholdLowUnitsLabel.Size = New System.Drawing.Size(15, 13)
        Me.ThresholdLowUnitsLabel.TabIndex = 11
        Me.ThresholdLowUnitsLabel.Text = "m"
        '
        'ThresholdHighUnitsLabel
        '
        Me.ThresholdHighUnitsLabel.AutoSize = True
        Me.ThresholdHighUnitsLabel.Location = New System.Drawing.Point(228, 41)
        Me.ThresholdHighUnitsLabel.Name = "ThresholdHighUnitsLabel"
        Me.ThresholdHighUnitsLabel.Size = New System.Drawing.Size(15, 13)
        Me.ThresholdHighUnitsLabel.TabIndex = 6
        Me.ThresholdHighUnitsLabel.Text = "m"
        '
        'ThresholdLowNUD
        '
        Me.ThresholdLowNUD.Location = New System.Drawing.Point(149, 62)
        Me.ThresholdLowNUD.Name = "ThresholdLowNUD"
        Me.ThresholdLowNUD.Size = New System.Drawing.Size(73, 20)
        Me.ThresholdLowNUD.TabIndex = 10
        Me.ThresholdLowNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ThresholdHighNUD
        '
        Me.ThresholdHighNUD.Location = New System.Drawing.Point(149, 38)
        Me.ThresholdHighNUD.Name = "ThresholdHighNUD"
        Me.ThresholdHighNUD.Size = New System.Drawing.Size(73, 20)
        Me.ThresholdHighNUD.TabIndex = 5
        Me.ThresholdHighNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ThresholdLowEnableCheckBox
        '
        Me.ThresholdLowEnableCheckBox.AutoSize = True
        Me.ThresholdLowEnableCheckBox.Location = New System.Drawing.Point(101, 64)
        Me.ThresholdLowEnableCheckBox.Name = "ThresholdLowEnableCheckBox"
        Me.ThresholdLowEnableCheckBox.Size = New System.Drawing.Size(29, 17)
        Me.ThresholdLowEnableCheckBox.TabIndex = 9
        Me.ThresholdLowEnableCheckBox.Text = " "
        Me.ThresholdLowEnableCheckBox.UseVisualStyleBackColor = True
        '
        'ThresholdHighEnableCheckBox
        '
        Me.ThresholdHighEnableCheckBox.AutoSize = True
        Me.ThresholdHighEnableCheckBox.Location = New System.Drawing.Point(101, 40)
        Me.ThresholdHighEnableCheckBox.Name = "ThresholdHighEnableCheckBox"
        Me.ThresholdHighEnableCheckBox.Size = New System.Drawing.Size(29, 17)
        Me.ThresholdHighEnableCheckBox.TabIndex = 4
        Me.ThresholdHighEnableCheckBox.Text = " "
        Me.ThresholdHighEnableCheckBox.UseVisualStyleBackColor = True
        '
        'ASProfileTabPage
        '
        Me.ASProfileTabPage.BackColor = System.Drawing.Color.Transparent
        Me.ASProfileTabPage.Controls.Add(Me.ProfileSizeLabel)
        Me.ASProfileTabPage.Controls.Add(Me.EditAlarmProfilesPictureBox)
        Me.ASProfileTabPage.Controls.Add(Me.ProfileLow2NormalPictureBox)
        Me.ASProfileTabPage.Controls.Add(Me.ProfileCurrentlyLowPictureBox)
        Me.ASProfileTabPage.Controls.Add(Me.ProfileNormal2LowPictureBox)
        Me.ASProfileTabPage.Controls.Add(Me.ProfileHigh2NormalPictureBox)
        Me.ASProfileTabPage.Controls.Add(Me.ProfileCurrentlyHighPictureBox)
        Me.ASProfileTabPage.Controls.Add(Me.ProfileNormal2HighPictureBox)
        Me.ASProfileTabPage.Controls.Add(Me.Label8)
        Me.ASProfileTabPage.Controls.Add(Me.Label7)
        Me.ASProfileTabPage.Controls.Add(Me.Label6)
        Me.ASProfileTabPage.Controls.Add(Me.Label5)
        Me.ASProfileTabPage.Controls.Add(Me.Label4)
        Me.ASProfileTabPage.Controls.Add(Me.Label3)
        Me.ASProfileTabPage.Controls.Add(Me.Label2)
        Me.ASProfileTabPage.Controls.Add(Me.ProfileNormal2LowEnableCheckBox)
        Me.ASProfileTabPage.Controls.Add(Me.ProfileCurrentlyLowEnableCheckBox)
        Me.ASProfileTabPage.Controls.Add(Me.ProfileCurrentlyHighEnableCheckBox)
        Me.ASProfileTabPage.Controls.Add(Me.ProfileHigh2NormalEnableCheckBox)
        Me.ASProfileTabPage.Controls.Add(Me.ProfileLow2NormalEnableCheckBox)
        Me.ASProfileTabPage.Controls.Add(Me.ProfileNormal2HighEnableCheckBox)
        Me.ASProfileTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ASProfileTabPage.Name = "ASProfileTabPage"
        Me.ASProfileTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ASProfileTabPage.Size = New System.Drawing.Size(454, 279)
        Me.ASProfileTabPage.TabIndex = 1
        Me.ASProfileTabPage.Text = "Profile"
        '
        'ProfileSizeLabel
        '
        Me.ProfileSizeLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ProfileSizeLabel.AutoSize = True
        Me.ProfileSizeLabel.Location = New System.Drawing.Point(38, 199)
        Me.ProfileSizeLabel.Name = "ProfileSizeLabel"
        Me.ProfileSizeLabel.Size = New System.Drawing.Size(16, 13)
        Me.ProfileSizeLabel.TabIndex = 13
        Me.ProfileSizeLabel.Text = "..."
        '
        'EditAlarmProfilesPictureBox
        '
        Me.EditAlarmProfilesPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EditAlarmProfilesPictureBox.Image = My.Resources.Resources.X_Time_Transparent
        Me.EditAlarmProfilesPictureBox.Location = New System.Drawing.Point(277, 67)
        Me.EditAlarmProfilesPictureBox.Name = "EditAlarmProfilesPictureBox"
        Me.EditAlarmProfilesPictureBox.Size = New System.Drawing.Size(80, 62)
        Me.EditAlarmProfilesPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.EditAlarmProfilesPictureBox.TabIndex = 49
        Me.EditAlarmProfilesPictureBox.TabStop = False
        Me.EditAlarmProfilesPictureBox.Visible = False
        '
        'ProfileLow2NormalPictureBox
        '
        Me.ProfileLow2NormalPictureBox.Image = My.Resources.Resources.Alarm_Icons_Profile_Low2Normal
        Me.ProfileLow2NormalPictureBox.Location = New System.Drawing.Point(30, 158)
        Me.ProfileLow2NormalPictureBox.Name = "ProfileLow2NormalPictureBox"
        Me.ProfileLow2NormalPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.ProfileLow2NormalPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ProfileLow2NormalPictureBox.TabIndex = 18
        Me.ProfileLow2NormalPictureBox.TabStop = False
        '
        'ProfileCurrentlyLowPictureBox
        '
        Me.ProfileCurrentlyLowPictureBox.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyLow
        Me.ProfileCurrentlyLowPictureBox.Location = New System.Drawing.Point(30, 134)
        Me.ProfileCurrentlyLowPictureBox.Name = "ProfileCurrentlyLowPictureBox"
        Me.ProfileCurrentlyLowPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.ProfileCurrentlyLowPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ProfileCurrentlyLowPictureBox.TabIndex = 17
        Me.ProfileCurrentlyLowPictureBox.TabStop = False
        '
        'ProfileNormal2LowPictureBox
        '
        Me.ProfileNormal2LowPictureBox.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2Low
        Me.ProfileNormal2LowPictureBox.Location = New System.Drawing.Point(30, 110)
        Me.ProfileNormal2LowPictureBox.Name = "ProfileNormal2LowPictureBox"
        Me.ProfileNormal2LowPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.ProfileNormal2LowPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ProfileNormal2LowPictureBox.TabIndex = 16
        Me.ProfileNormal2LowPictureBox.TabStop = False
        '
        'ProfileHigh2NormalPictureBox
        '
        Me.ProfileHigh2NormalPictureBox.Image = My.Resources.Resources.Alarm_Icons_Profile_High2Normal
        Me.ProfileHigh2NormalPictureBox.Location = New System.Drawing.Point(30, 86)
        Me.ProfileHigh2NormalPictureBox.Name = "ProfileHigh2NormalPictureBox"
        Me.ProfileHigh2NormalPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.ProfileHigh2NormalPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ProfileHigh2NormalPictureBox.TabIndex = 15
        Me.ProfileHigh2NormalPictureBox.TabStop = False
        '
        'ProfileCurrentlyHighPictureBox
        '
        Me.ProfileCurrentlyHighPictureBox.Image = My.Resources.Resources.Alarm_Icons_Profile_CurrentlyHigh
        Me.ProfileCurrentlyHighPictureBox.Location = New System.Drawing.Point(30, 62)
        Me.ProfileCurrentlyHighPictureBox.Name = "ProfileCurrentlyHighPictureBox"
        Me.ProfileCurrentlyHighPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.ProfileCurrentlyHighPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ProfileCurrentlyHighPictureBox.TabIndex = 14
        Me.ProfileCurrentlyHighPictureBox.TabStop = False
        '
        'ProfileNormal2HighPictureBox
        '
        Me.ProfileNormal2HighPictureBox.Image = My.Resources.Resources.Alarm_Icons_Profile_Normal2High
        Me.ProfileNormal2HighPictureBox.Location = New System.Drawing.Point(30, 38)
        Me.ProfileNormal2HighPictureBox.Name = "ProfileNormal2HighPictureBox"
        Me.ProfileNormal2HighPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.ProfileNormal2HighPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ProfileNormal2HighPictureBox.TabIndex = 13
        Me.ProfileNormal2HighPictureBox.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(140, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Enable"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(53, 161)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Low to Normal"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(53, 137)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Currently Low"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(53, 113)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Normal to Low"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(53, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "High to Normal"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(53, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Currently High"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(53, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Normal to High"
        '
        'ProfileNormal2LowEnableCheckBox
        '
        Me.ProfileNormal2LowEnableCheckBox.AutoSize = True
        Me.ProfileNormal2LowEnableCheckBox.Location = New System.Drawing.Point(147, 112)
        Me.ProfileNormal2LowEnableCheckBox.Name = "ProfileNormal2LowEnableCheckBox"
        Me.ProfileNormal2LowEnableCheckBox.Size = New System.Drawing.Size(29, 17)
        Me.ProfileNormal2LowEnableCheckBox.TabIndex = 8
        Me.ProfileNormal2LowEnableCheckBox.Text = " "
        Me.ProfileNormal2LowEnableCheckBox.UseVisualStyleBackColor = True
        '
        'ProfileCurrentlyLowEnableCheckBox
        '
        Me.ProfileCurrentlyLowEnableCheckBox.AutoSize = True
        Me.ProfileCurrentlyLowEnableCheckBox.Location = New System.Drawing.Point(147, 136)
        Me.ProfileCurrentlyLowEnableCheckBox.Name = "ProfileCurrentlyLowEnableCheckBox"
        Me.ProfileCurrentlyLowEnableCheckBox.Size = New System.Drawing.Size(29, 17)
        Me.ProfileCurrentlyLowEnableCheckBox.TabIndex = 10
        Me.ProfileCurrentlyLowEnableCheckBox.Text = " "
        Me.ProfileCurrentlyLowEnableCheckBox.UseVisualStyleBackColor = True
        '
        'ProfileCurrentlyHighEnableCheckBox
        '
        Me.ProfileCurrentlyHighEnableCheckBox.AutoSize = True
        Me.ProfileCurrentlyHighEnableCheckBox.Location = New System.Drawing.Point(147, 64)
        Me.ProfileCurrentlyHighEnableCheckBox.Name = "ProfileCurrentlyHighEnableCheckBox"
        Me.ProfileCurrentlyHighEnableCheckBox.Size = New System.Drawing.Size(29, 17)
        Me.ProfileCurrentlyHighEnableCheckBox.TabIndex = 4
        Me.ProfileCurrentlyHighEnableCheckBox.Text = " "
        Me.ProfileCurrentlyHighEnableCheckBox.UseVisualStyleBackColor = True
        '
        'ProfileHigh2NormalEnableCheckBox
        '
        Me.ProfileHigh2NormalEnableCheckBox.AutoSize = True
        Me.ProfileHigh2NormalEnableCheckBox.Location = New System.Drawing.Point(147, 88)
        Me.ProfileHigh2NormalEnableCheckBox.Name = "ProfileHigh2NormalEnableCheckBox"
        Me.ProfileHigh2NormalEnableCheckBox.Size = New System.Drawing.Size(29, 17)
        Me.ProfileHigh2NormalEnableCheckBox.TabIndex = 6
        Me.ProfileHigh2NormalEnableCheckBox.Text = " "
        Me.ProfileHigh2NormalEnableCheckBox.UseVisualStyleBackColor = True
        '
        'ProfileLow2NormalEnableCheckBox
        '
        Me.ProfileLow2NormalEnableCheckBox.AutoSize = True
        Me.ProfileLow2NormalEnableCheckBox.Location = New System.Drawing.Point(147, 160)
        Me.ProfileLow2NormalEnableCheckBox.Name = "ProfileLow2NormalEnableCheckBox"
        Me.ProfileLow2NormalEnableCheckBox.Size = New System.Drawing.Size(29, 17)
        Me.ProfileLow2NormalEnableCheckBox.TabIndex = 12
        Me.ProfileLow2NormalEnableCheckBox.Text = " "
        Me.ProfileLow2NormalEnableCheckBox.UseVisualStyleBackColor = True
        '
        'ProfileNormal2HighEnableCheckBox
        '
        Me.ProfileNormal2HighEnableCheckBox.AutoSize = True
        Me.ProfileNormal2HighEnableCheckBox.Location = New System.Drawing.Point(147, 40)
        Me.ProfileNormal2HighEnableCheckBox.Name = "ProfileNormal2HighEnableCheckBox"
        Me.ProfileNormal2HighEnableCheckBox.Size = New System.Drawing.Size(29, 17)
        Me.ProfileNormal2HighEnableCheckBox.TabIndex = 2
        Me.ProfileNormal2HighEnableCheckBox.Text = " "
        Me.ProfileNormal2HighEnableCheckBox.UseVisualStyleBackColor = True
        '
        'ASAdvancedTabPage
        '
        Me.ASAdvancedTabPage.BackColor = System.Drawing.Color.Transparent
        Me.ASAdvancedTabPage.Controls.Add(Me.Label1)
        Me.ASAdvancedTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ASAdvancedTabPage.Name = "ASAdvancedTabPage"
        Me.ASAdvancedTabPage.Size = New System.Drawing.Size(454, 279)
        Me.ASAdvancedTabPage.TabIndex = 2
        Me.ASAdvancedTabPage.Text = "Advanced"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Not supported in this version of DrameNex."
        '
        'ASCSOTabPage
        '
        Me.ASCSOTabPage.BackColor = System.Drawing.Color.Transparent
        Me.ASCSOTabPage.Controls.Add(Me.ProgramThresholdsGroupBox)
        Me.ASCSOTabPage.Controls.Add(Me.CSOAlarmsWarningPanel)
        Me.ASCSOTabPage.Controls.Add(Me.CSOConfigureAlarmsButton)
        Me.ASCSOTabPage.Controls.Add(Me.Label73)
        Me.ASCSOTabPage.Controls.Add(Me.Label79)
        Me.ASCSOTabPage.Controls.Add(Me.CSOProfileValueLabel)
        Me.ASCSOTabPage.Controls.Add(Me.Label72)
        Me.ASCSOTabPage.Controls.Add(Me.CSOProfileLowValueLabel)
        Me.ASCSOTabPage.Controls.Add(Me.CSOProfileDeadbandLabel)
        Me.ASCSOTabPage.Controls.Add(Me.CSOThresholdLowValueLabel)
        Me.ASCSOTabPage.Controls.Add(Me.Label77)
        Me.ASCSOTabPage.Controls.Add(Me.Label75)
        Me.ASCSOTabPage.Controls.Add(Me.CSOThresholdHighValueLabel)
        Me.ASCSOTabPage.Controls.Add(Me.Label71)
        Me.ASCSOTabPage.Controls.Add(Me.CSOProfileHighValueLabel)
        Me.ASCSOTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ASCSOTabPage.Name = "ASCSOTabPage"
        Me.ASCSOTabPage.Size = New System.Drawing.Size(454, 279)
        Me.ASCSOTabPage.TabIndex = 3
        Me.ASCSOTabPage.Text = "CSO"
        '
        'ProgramThresholdsGroupBox
        '
        Me.ProgramThresholdsGroupBox.Controls.Add(Me.ProgramCSOThresholdsListView)
        Me.ProgramThresholdsGroupBox.Controls.Add(Me.RemoveButton)
        Me.ProgramThresholdsGroupBox.Controls.Add(Me.AddCSOThresholdsTextBox)
        Me.ProgramThresholdsGroupBox.Controls.Add(Me.ApplyButton)
        Me.ProgramThresholdsGroupBox.Controls.Add(Me.AddButton)
        Me.ProgramThresholdsGroupBox.Controls.Add(Me.AddCSOThresholdsWarningPictureBox)
        Me.ProgramThresholdsGroupBox.Location = New System.Drawing.Point(8, 109)
        Me.ProgramThresholdsGroupBox.Name = "ProgramThresholdsGroupBox"
        Me.ProgramThresholdsGroupBox.Size = New System.Drawing.Size(274, 126)
        Me.ProgramThresholdsGroupBox.TabIndex = 12
        Me.ProgramThresholdsGroupBox.TabStop = False
        Me.ProgramThresholdsGroupBox.Text = "Program Thresholds"
        '
        'ProgramCSOThresholdsListView
        '
        Me.ProgramCSOThresholdsListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ProgramCSOThresholdsListView.FullRowSelect = True
        Me.ProgramCSOThresholdsListView.GridLines = True
        Me.ProgramCSOThresholdsListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ProgramCSOThresholdsListView.HideSelection = False
        Me.ProgramCSOThresholdsListView.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem3})
        Me.ProgramCSOThresholdsListView.Location = New System.Drawing.Point(38, 19)
        Me.ProgramCSOThresholdsListView.MultiSelect = False
        Me.ProgramCSOThresholdsListView.Name = "ProgramCSOThresholdsListView"
        Me.ProgramCSOThresholdsListView.Size = New System.Drawing.Size(142, 72)
        Me.ProgramCSOThresholdsListView.TabIndex = 0
        Me.ProgramCSOThresholdsListView.UseCompatibleStateImageBehavior = False
        Me.ProgramCSOThresholdsListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 120
        '
        'RemoveButton
        '
        Me.RemoveButton.Location = New System.Drawing.Point(186, 60)
        Me.RemoveButton.Name = "RemoveButton"
        Me.RemoveButton.Size = New System.Drawing.Size(75, 23)
        Me.RemoveButton.TabIndex = 2
        Me.RemoveButton.Text = "Remove"
        Me.RemoveButton.UseVisualStyleBackColor = True
        '
        'AddCSOThresholdsTextBox
        '
        Me.AddCSOThresholdsTextBox.Location = New System.Drawing.Point(38, 97)
        Me.AddCSOThresholdsTextBox.Name = "AddCSOThresholdsTextBox"
        Me.AddCSOThresholdsTextBox.Size = New System.Drawing.Size(142, 20)
        Me.AddCSOThresholdsTextBox.TabIndex = 3
        '
        'ApplyButton
        '
        Me.ApplyButton.Location = New System.Drawing.Point(186, 25)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(75, 23)
        Me.ApplyButton.TabIndex = 1
        Me.ApplyButton.Text = "Apply"
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'AddButton
        '
        Me.AddButton.Location = New System.Drawing.Point(186, 95)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(75, 23)
        Me.AddButton.TabIndex = 4
        Me.AddButton.Text = "Add"
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'AddCSOThresholdsWarningPictureBox
        '
        Me.AddCSOThresholdsWarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddCSOThresholdsWarningPictureBox.Image = My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.AddCSOThresholdsWarningPictureBox.Location = New System.Drawing.Point(11, 98)
        Me.AddCSOThresholdsWarningPictureBox.Name = "AddCSOThresholdsWarningPictureBox"
        Me.AddCSOThresholdsWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.AddCSOThresholdsWarningPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.AddCSOThresholdsWarningPictureBox.TabIndex = 31
        Me.AddCSOThresholdsWarningPictureBox.TabStop = False
        '
        'CSOAlarmsWarningPanel
        '
        Me.CSOAlarmsWarningPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CSOAlarmsWarningPanel.Controls.Add(Me.Label15)
        Me.CSOAlarmsWarningPanel.Controls.Add(Me.CSOAlarmsWarningPictureBox)
        Me.CSOAlarmsWarningPanel.Location = New System.Drawing.Point(8, 241)
        Me.CSOAlarmsWarningPanel.Name = "CSOAlarmsWarningPanel"
        Me.CSOAlarmsWarningPanel.Size = New System.Drawing.Size(321, 36)
        Me.CSOAlarmsWarningPanel.TabIndex = 13
        Me.CSOAlarmsWarningPanel.Visible = False
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(30, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(278, 26)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Threshold and Profile alarms are not configured for 4-level" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CSO. Click button to configure. Review alarms " & _
    "in tabs."
        '
        'CSOAlarmsWarningPictureBox
        '
        Me.CSOAlarmsWarningPictureBox.Image = My.Resources.Resources.WarningTriangle_Gold_Transparent
        Me.CSOAlarmsWarningPictureBox.Location = New System.Drawing.Point(3, 6)
        Me.CSOAlarmsWarningPictureBox.Name = "CSOAlarmsWarningPictureBox"
        Me.CSOAlarmsWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.CSOAlarmsWarningPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.CSOAlarmsWarningPictureBox.TabIndex = 6
        Me.CSOAlarmsWarningPictureBox.TabStop = False
        '
        'CSOConfigureAlarmsButton
        '
        Me.CSOConfigureAlarmsButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CSOConfigureAlarmsButton.Location = New System.Drawing.Point(335, 248)
        Me.CSOConfigureAlarmsButton.Name = "CSOConfigureAlarmsButton"
        Me.CSOConfigureAlarmsButton.Size = New System.Drawing.Size(100, 23)
        Me.CSOConfigureAlarmsButton.TabIndex = 14
        Me.CSOConfigureAlarmsButton.Text = "Configure alarms"
        Me.CSOConfigureAlarmsButton.UseVisualStyleBackColor = True
        '
        'Label73
        '
        Me.Label73.Location = New System.Drawing.Point(11, 13)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(92, 13)
        Me.Label73.TabIndex = 0
        Me.Label73.Text = "Profile Centre (P):"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label79
        '
        Me.Label79.Location = New System.Drawing.Point(184, 37)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(115, 13)
        Me.Label79.TabIndex = 6
        Me.Label79.Text = "Profile Low (P–D/2):"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CSOProfileValueLabel
        '
        Me.CSOProfileValueLabel.AutoSize = True
        Me.CSOProfileValueLabel.Location = New System.Drawing.Point(109, 13)
        Me.CSOProfileValueLabel.Name = "CSOProfileValueLabel"
        Me.CSOProfileValueLabel.Size = New System.Drawing.Size(13, 13)
        Me.CSOProfileValueLabel.TabIndex = 1
        Me.CSOProfileValueLabel.Text = "0"
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(199, 85)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(100, 13)
        Me.Label72.TabIndex = 10
        Me.Label72.Text = "Threshold Low:"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CSOProfileLowValueLabel
        '
        Me.CSOProfileLowValueLabel.AutoSize = True
        Me.CSOProfileLowValueLabel.Location = New System.Drawing.Point(305, 37)
        Me.CSOProfileLowValueLabel.Name = "CSOProfileLowValueLabel"
        Me.CSOProfileLowValueLabel.Size = New System.Drawing.Size(13, 13)
        Me.CSOProfileLowValueLabel.TabIndex = 7
        Me.CSOProfileLowValueLabel.Text = "0"
        '
        'CSOProfileDeadbandLabel
        '
        Me.CSOProfileDeadbandLabel.AutoSize = True
        Me.CSOProfileDeadbandLabel.Location = New System.Drawing.Point(109, 37)
        Me.CSOProfileDeadbandLabel.Name = "CSOProfileDeadbandLabel"
        Me.CSOProfileDeadbandLabel.Size = New System.Drawing.Size(13, 13)
        Me.CSOProfileDeadbandLabel.TabIndex = 5
        Me.CSOProfileDeadbandLabel.Text = "0"
        '
        'CSOThresholdLowValueLabel
        '
        Me.CSOThresholdLowValueLabel.AutoSize = True
        Me.CSOThresholdLowValueLabel.Location = New System.Drawing.Point(305, 85)
        Me.CSOThresholdLowValueLabel.Name = "CSOThresholdLowValueLabel"
        Me.CSOThresholdLowValueLabel.Size = New System.Drawing.Size(13, 13)
        Me.CSOThresholdLowValueLabel.TabIndex = 11
        Me.CSOThresholdLowValueLabel.Text = "0"
        '
        'Label77
        '
        Me.Label77.Location = New System.Drawing.Point(184, 13)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(115, 13)
        Me.Label77.TabIndex = 2
        Me.Label77.Text = "Profile High (P+D/2):"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label75
        '
        Me.Label75.Location = New System.Drawing.Point(11, 37)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(92, 13)
        Me.Label75.TabIndex = 4
        Me.Label75.Text = "Deadband (D):"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CSOThresholdHighValueLabel
        '
        Me.CSOThresholdHighValueLabel.AutoSize = True
        Me.CSOThresholdHighValueLabel.Location = New System.Drawing.Point(305, 61)
        Me.CSOThresholdHighValueLabel.Name = "CSOThresholdHighValueLabel"
        Me.CSOThresholdHighValueLabel.Size = New System.Drawing.Size(13, 13)
        Me.CSOThresholdHighValueLabel.TabIndex = 9
        Me.CSOThresholdHighValueLabel.Text = "0"
        '
        'Label71
        '
        Me.Label71.Location = New System.Drawing.Point(199, 61)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(100, 13)
        Me.Label71.TabIndex = 8
        Me.Label71.Text = "Threshold High:"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CSOProfileHighValueLabel
        '
        Me.CSOProfileHighValueLabel.AutoSize = True
        Me.CSOProfileHighValueLabel.Location = New System.Drawing.Point(305, 13)
        Me.CSOProfileHighValueLabel.Name = "CSOProfileHighValueLabel"
        Me.CSOProfileHighValueLabel.Size = New System.Drawing.Size(13, 13)
        Me.CSOProfileHighValueLabel.TabIndex = 3
        Me.CSOProfileHighValueLabel.Text = "0"
        '
        'ASPressureControlTabPage
        '
        Me.ASPressureControlTabPage.BackColor = System.Drawing.Color.Transparent
        Me.ASPressureControlTabPage.Controls.Add(Me.PressureControlAlarmsWarningPanel)
        Me.ASPressureControlTabPage.Controls.Add(Me.DSTProfileShiftGroupBox)
        Me.ASPressureControlTabPage.Controls.Add(Me.PressureControlConfigureAlarmsButton)
        Me.ASPressureControlTabPage.Controls.Add(Me.CreateFlatProfileGroupBox)
        Me.ASPressureControlTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ASPressureControlTabPage.Name = "ASPressureControlTabPage"
        Me.ASPressureControlTabPage.Size = New System.Drawing.Size(454, 279)
        Me.ASPressureControlTabPage.TabIndex = 4
        Me.ASPressureControlTabPage.Text = "Pressure Control"
        '
        'PressureControlAlarmsWarningPanel
        '
        Me.PressureControlAlarmsWarningPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PressureControlAlarmsWarningPanel.Controls.Add(Me.Label14)
        Me.PressureControlAlarmsWarningPanel.Controls.Add(Me.PresConAlarmsWarningPictureBox)
        Me.PressureControlAlarmsWarningPanel.Location = New System.Drawing.Point(8, 241)
        Me.PressureControlAlarmsWarningPanel.Name = "PressureControlAlarmsWarningPanel"
        Me.PressureControlAlarmsWarningPanel.Size = New System.Drawing.Size(321, 36)
        Me.PressureControlAlarmsWarningPanel.TabIndex = 2
        Me.PressureControlAlarmsWarningPanel.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(30, 3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(261, 26)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Profile alarms are not configured for Pressure Control." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Click button to configure. Review alarms in Pro" & _
    "file tab."
        '
        'PresConAlarmsWarningPictureBox
        '
        Me.PresConAlarmsWarningPictureBox.Image = My.Resources.Resources.WarningTriangle_Gold_Transparent
        Me.PresConAlarmsWarningPictureBox.Location = New System.Drawing.Point(3, 6)
        Me.PresConAlarmsWarningPictureBox.Name = "PresConAlarmsWarningPictureBox"
        Me.PresConAlarmsWarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.PresConAlarmsWarningPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PresConAlarmsWarningPictureBox.TabIndex = 6
        Me.PresConAlarmsWarningPictureBox.TabStop = False
        '
        'DSTProfileShiftGroupBox
        '
        Me.DSTProfileShiftGroupBox.Controls.Add(Me.DSTProfileShiftLabel)
        Me.DSTProfileShiftGroupBox.Controls.Add(Me.DSTProfileShiftComboBox)
        Me.DSTProfileShiftGroupBox.Controls.Add(Me.DSTProfileShiftCheckBox)
        Me.DSTProfileShiftGroupBox.Location = New System.Drawing.Point(8, 101)
        Me.DSTProfileShiftGroupBox.Name = "DSTProfileShiftGroupBox"
        Me.DSTProfileShiftGroupBox.Size = New System.Drawing.Size(255, 75)
        Me.DSTProfileShiftGroupBox.TabIndex = 1
        Me.DSTProfileShiftGroupBox.TabStop = False
        Me.DSTProfileShiftGroupBox.Text = "Shift profile with Daylight Saving Time"
        '
        'DSTProfileShiftLabel
        '
        Me.DSTProfileShiftLabel.AutoSize = True
        Me.DSTProfileShiftLabel.Location = New System.Drawing.Point(111, 46)
        Me.DSTProfileShiftLabel.Name = "DSTProfileShiftLabel"
        Me.DSTProfileShiftLabel.Size = New System.Drawing.Size(133, 13)
        Me.DSTProfileShiftLabel.TabIndex = 2
        Me.DSTProfileShiftLabel.Text = "Current profile time = 12:34"
        '
        'DSTProfileShiftComboBox
        '
        Me.DSTProfileShiftComboBox.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.DSTProfileShiftComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DSTProfileShiftComboBox.FormattingEnabled = True
        Me.DSTProfileShiftComboBox.Items.AddRange(New Object() {"-1 hour", "No shift", "+1 hour"})
        Me.DSTProfileShiftComboBox.Location = New System.Drawing.Point(17, 43)
        Me.DSTProfileShiftComboBox.Name = "DSTProfileShiftComboBox"
        Me.DSTProfileShiftComboBox.Size = New System.Drawing.Size(75, 21)
        Me.DSTProfileShiftComboBox.TabIndex = 1
        '
        'DSTProfileShiftCheckBox
        '
        Me.DSTProfileShiftCheckBox.AutoSize = True
        Me.DSTProfileShiftCheckBox.Location = New System.Drawing.Point(17, 20)
        Me.DSTProfileShiftCheckBox.Name = "DSTProfileShiftCheckBox"
        Me.DSTProfileShiftCheckBox.Size = New System.Drawing.Size(59, 17)
        Me.DSTProfileShiftCheckBox.TabIndex = 0
        Me.DSTProfileShiftCheckBox.Text = "Enable"
        Me.DSTProfileShiftCheckBox.UseVisualStyleBackColor = True
        '
        'PressureControlConfigureAlarmsButton
        '
        Me.PressureControlConfigureAlarmsButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PressureControlConfigureAlarmsButton.Location = New System.Drawing.Point(335, 248)
        Me.PressureControlConfigureAlarmsButton.Name = "PressureControlConfigureAlarmsButton"
        Me.PressureControlConfigureAlarmsButton.Size = New System.Drawing.Size(100, 23)
        Me.PressureControlConfigureAlarmsButton.TabIndex = 3
        Me.PressureControlConfigureAlarmsButton.Text = "Configure alarms"
        Me.PressureControlConfigureAlarmsButton.UseVisualStyleBackColor = True
        '
        'CreateFlatProfileGroupBox
        '
        Me.CreateFlatProfileGroupBox.Controls.Add(Me.PressureControlDeadBandTextBox)
        Me.CreateFlatProfileGroupBox.Controls.Add(Me.Label83)
        Me.CreateFlatProfileGroupBox.Controls.Add(Me.PressureControlDeadBandVScrollBar)
        Me.CreateFlatProfileGroupBox.Controls.Add(Me.DeadbandUnitsLabel)
        Me.CreateFlatProfileGroupBox.Controls.Add(Me.CreatePressureControlProfileButton)
        Me.CreateFlatProfileGroupBox.Controls.Add(Me.Label84)
        Me.CreateFlatProfileGroupBox.Controls.Add(Me.ProfileCentreUnitsLabel)
        Me.CreateFlatProfileGroupBox.Controls.Add(Me.PressureControlProfileCentreNUD)
        Me.CreateFlatProfileGroupBox.Location = New System.Drawing.Point(8, 10)
        Me.CreateFlatProfileGroupBox.Name = "CreateFlatProfileGroupBox"
        Me.CreateFlatProfileGroupBox.Size = New System.Drawing.Size(340, 85)
        Me.CreateFlatProfileGroupBox.TabIndex = 0
        Me.CreateFlatProfileGroupBox.TabStop = False
        Me.CreateFlatProfileGroupBox.Text = "Create flat profile"
        '
        'PressureControlDeadBandTextBox
        '
        Me.PressureControlDeadBandTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.PressureControlDeadBandTextBox.Location = New System.Drawing.Point(87, 43)
        Me.PressureControlDeadBandTextBox.Multiline = True
        Me.PressureControlDeadBandTextBox.Name = "PressureControlDeadBandTextBox"
        Me.PressureControlDeadBandTextBox.ReadOnly = True
        Me.PressureControlDeadBandTextBox.Size = New System.Drawing.Size(44, 33)
        Me.PressureControlDeadBandTextBox.TabIndex = 5
        Me.PressureControlDeadBandTextBox.TabStop = False
        Me.PressureControlDeadBandTextBox.Text = "+1.0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-0.5"
        Me.PressureControlDeadBandTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label83
        '
        Me.Label83.Location = New System.Drawing.Point(6, 21)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(75, 13)
        Me.Label83.TabIndex = 0
        Me.Label83.Text = "Profile Centre:"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PressureControlDeadBandVScrollBar
        '
        Me.PressureControlDeadBandVScrollBar.LargeChange = 1
        Me.PressureControlDeadBandVScrollBar.Location = New System.Drawing.Point(130, 42)
        Me.PressureControlDeadBandVScrollBar.Maximum = 254
        Me.PressureControlDeadBandVScrollBar.Name = "PressureControlDeadBandVScrollBar"
        Me.PressureControlDeadBandVScrollBar.Size = New System.Drawing.Size(17, 34)
        Me.PressureControlDeadBandVScrollBar.TabIndex = 6
        Me.PressureControlDeadBandVScrollBar.TabStop = True
        '
        'DeadbandUnitsLabel
        '
        Me.DeadbandUnitsLabel.AutoSize = True
        Me.DeadbandUnitsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeadbandUnitsLabel.Location = New System.Drawing.Point(153, 45)
        Me.DeadbandUnitsLabel.Name = "DeadbandUnitsLabel"
        Me.DeadbandUnitsLabel.Size = New System.Drawing.Size(15, 13)
        Me.DeadbandUnitsLabel.TabIndex = 7
        Me.DeadbandUnitsLabel.Text = "m"
        Me.DeadbandUnitsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CreatePressureControlProfileButton
        '
        Me.CreatePressureControlProfileButton.Location = New System.Drawing.Point(247, 17)
        Me.CreatePressureControlProfileButton.Name = "CreatePressureControlProfileButton"
        Me.CreatePressureControlProfileButton.Size = New System.Drawing.Size(87, 23)
        Me.CreatePressureControlProfileButton.TabIndex = 3
        Me.CreatePressureControlProfileButton.Text = "Create profile"
        Me.CreatePressureControlProfileButton.UseVisualStyleBackColor = True
        '
        'Label84
        '
        Me.Label84.Location = New System.Drawing.Point(9, 46)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(72, 13)
        Me.Label84.TabIndex = 4
        Me.Label84.Text = "Deadband:"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ProfileCentreUnitsLabel
        '
        Me.ProfileCentreUnitsLabel.AutoSize = True
        Me.ProfileCentreUnitsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProfileCentreUnitsLabel.Location = New System.Drawing.Point(153, 21)
        Me.ProfileCentreUnitsLabel.Name = "ProfileCentreUnitsLabel"
        Me.ProfileCentreUnitsLabel.Size = New System.Drawing.Size(15, 13)
        Me.ProfileCentreUnitsLabel.TabIndex = 2
        Me.ProfileCentreUnitsLabel.Text = "m"
        Me.ProfileCentreUnitsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PressureControlProfileCentreNUD
        '
        Me.PressureControlProfileCentreNUD.Location = New System.Drawing.Point(87, 20)
        Me.PressureControlProfileCentreNUD.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.PressureControlProfileCentreNUD.Name = "PressureControlProfileCentreNUD"
        Me.PressureControlProfileCentreNUD.Size = New System.Drawing.Size(60, 20)
        Me.PressureControlProfileCentreNUD.TabIndex = 1
        Me.PressureControlProfileCentreNUD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.WriteFlatProfileLabel)
        Me.Panel1.Controls.Add(Me.SendOptionsGroupBox)
        Me.Panel1.Controls.Add(Me.SaveButton)
        Me.Panel1.Controls.Add(Me.CancelButton1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 305)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(462, 126)
        Me.Panel1.TabIndex = 1
        '
        'WriteFlatProfileLabel
        '
        Me.WriteFlatProfileLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.WriteFlatProfileLabel.BackColor = System.Drawing.Color.Red
        Me.WriteFlatProfileLabel.ForeColor = System.Drawing.Color.White
        Me.WriteFlatProfileLabel.Location = New System.Drawing.Point(22, 74)
        Me.WriteFlatProfileLabel.Name = "WriteFlatProfileLabel"
        Me.WriteFlatProfileLabel.Size = New System.Drawing.Size(218, 40)
        Me.WriteFlatProfileLabel.TabIndex = 1
        Me.WriteFlatProfileLabel.Text = "x" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "x"
        Me.WriteFlatProfileLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SendOptionsGroupBox
        '
        Me.SendOptionsGroupBox.Controls.Add(Me.RepeatSendingDataPictureBox)
        Me.SendOptionsGroupBox.Controls.Add(Me.RepeatDataSendCheckBox)
        Me.SendOptionsGroupBox.Controls.Add(Me.SendOptionsComboBox)
        Me.SendOptionsGroupBox.Controls.Add(Me.ProfileAlarmRoutingLabel)
        Me.SendOptionsGroupBox.Location = New System.Drawing.Point(12, 6)
        Me.SendOptionsGroupBox.Name = "SendOptionsGroupBox"
        Me.SendOptionsGroupBox.Size = New System.Drawing.Size(437, 59)
        Me.SendOptionsGroupBox.TabIndex = 0
        Me.SendOptionsGroupBox.TabStop = False
        Me.SendOptionsGroupBox.Text = "Send options"
        '
        'RepeatSendingDataPictureBox
        '
        Me.RepeatSendingDataPictureBox.BackColor = System.Drawing.Color.Transparent
        Me.RepeatSendingDataPictureBox.Image = My.Resources.Resources.Alarm_Icons_Repeat_Transparent
        Me.RepeatSendingDataPictureBox.Location = New System.Drawing.Point(396, 23)
        Me.RepeatSendingDataPictureBox.Name = "RepeatSendingDataPictureBox"
        Me.RepeatSendingDataPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.RepeatSendingDataPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.RepeatSendingDataPictureBox.TabIndex = 2
        Me.RepeatSendingDataPictureBox.TabStop = False
        '
        'RepeatDataSendCheckBox
        '
        Me.RepeatDataSendCheckBox.AutoSize = True
        Me.RepeatDataSendCheckBox.Location = New System.Drawing.Point(281, 25)
        Me.RepeatDataSendCheckBox.Name = "RepeatDataSendCheckBox"
        Me.RepeatDataSendCheckBox.Size = New System.Drawing.Size(111, 17)
        Me.RepeatDataSendCheckBox.TabIndex = 1
        Me.RepeatDataSendCheckBox.Text = "Repeat data send"
        Me.RepeatDataSendCheckBox.UseVisualStyleBackColor = True
        '
        'SendOptionsComboBox
        '
        Me.SendOptionsComboBox.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.SendOptionsComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SendOptionsComboBox.FormattingEnabled = True
        Me.SendOptionsComboBox.Location = New System.Drawing.Point(10, 23)
        Me.SendOptionsComboBox.Name = "SendOptionsComboBox"
        Me.SendOptionsComboBox.Size = New System.Drawing.Size(239, 21)
        Me.SendOptionsComboBox.TabIndex = 0
        '
        'ProfileAlarmRoutingLabel
        '
        Me.ProfileAlarmRoutingLabel.AutoSize = True
        Me.ProfileAlarmRoutingLabel.Location = New System.Drawing.Point(10, 25)
        Me.ProfileAlarmRoutingLabel.Name = "ProfileAlarmRoutingLabel"
        Me.ProfileAlarmRoutingLabel.Size = New System.Drawing.Size(242, 13)
        Me.ProfileAlarmRoutingLabel.TabIndex = 2
        Me.ProfileAlarmRoutingLabel.Text = "Profile Alarms are routed to the Pressure Controller"
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.Location = New System.Drawing.Point(294, 91)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 2
        Me.SaveButton.Text = "Save"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'CancelButton1
        '
        Me.CancelButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton1.Location = New System.Drawing.Point(375, 91)
        Me.CancelButton1.Name = "CancelButton1"
        Me.CancelButton1.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton1.TabIndex = 3
        Me.CancelButton1.Text = "Cancel"
        Me.CancelButton1.UseVisualStyleBackColor = True
        '
        'AlarmSettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(462, 431)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AlarmSettingsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Alarm Settings"
        Me.TabControl1.ResumeLayout(False)
        Me.ASThresholdTagPage.ResumeLayout(False)
        Me.ASThresholdTagPage.PerformLayout()
        Me.ThreshholdProfileAlarmsPanel.ResumeLayout(False)
        Me.ThreshholdProfileAlarmsPanel.PerformLayout()
        CType(Me.ThresholdLow2NormalPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThresholdCurrentlyLowPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThresholdNormal2LowPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThresholdHigh2NormalPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThresholdCurrentlyHighPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThresholdNormal2HighPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThresholdLowNUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ThresholdHighNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ASProfileTabPage.ResumeLayout(False)
        Me.ASProfileTabPage.PerformLayout()
        CType(Me.EditAlarmProfilesPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProfileLow2NormalPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProfileCurrentlyLowPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProfileNormal2LowPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProfileHigh2NormalPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProfileCurrentlyHighPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProfileNormal2HighPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ASAdvancedTabPage.ResumeLayout(False)
        Me.ASAdvancedTabPage.PerformLayout()
        Me.ASCSOTabPage.ResumeLayout(False)
        Me.ASCSOTabPage.PerformLayout()
        Me.ProgramThresholdsGroupBox.ResumeLayout(False)
        Me.ProgramThresholdsGroupBox.PerformLayout()
        CType(Me.AddCSOThresholdsWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CSOAlarmsWarningPanel.ResumeLayout(False)
        Me.CSOAlarmsWarningPanel.PerformLayout()
        CType(Me.CSOAlarmsWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ASPressureControlTabPage.ResumeLayout(False)
        Me.PressureControlAlarmsWarningPanel.ResumeLayout(False)
        Me.PressureControlAlarmsWarningPanel.PerformLayout()
        CType(Me.PresConAlarmsWarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DSTProfileShiftGroupBox.ResumeLayout(False)
        Me.DSTProfileShiftGroupBox.PerformLayout()
        Me.CreateFlatProfileGroupBox.ResumeLayout(False)
        Me.CreateFlatProfileGroupBox.PerformLayout()
        CType(Me.PressureControlProfileCentreNUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.SendOptionsGroupBox.ResumeLayout(False)
        Me.SendOptionsGroupBox.PerformLayout()
        CType(Me.RepeatSendingDataPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
