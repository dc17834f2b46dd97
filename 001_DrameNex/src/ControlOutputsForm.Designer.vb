Partial Class ControlOutputsForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ControlOutputsForm))
        Me.Ch2_NameLabel = New System.Windows.Forms.Label()
        Me.Ch3_NameLabel = New System.Windows.Forms.Label()
        Me.Ch4_NameLabel = New System.Windows.Forms.Label()
        Me.Ch5_NameLabel = New System.Windows.Forms.Label()
        Me.Ch6_NameLabel = New System.Windows.Forms.Label()
        Me.Ch7_NameLabel = New System.Windows.Forms.Label()
        Me.Ch8_NameLabel = New System.Windows.Forms.Label()
        Me.Ch2_Op1_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch3_Op1_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch4_Op1_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch5_Op1_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch6_Op1_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch7_Op1_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch8_Op1_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch1_Op2_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch2_Op2_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch3_Op2_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch4_Op2_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch5_Op2_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch6_Op2_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch7_Op2_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch8_Op2_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch1_Op3_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch2_Op3_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch3_Op3_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch4_Op3_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch5_Op3_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch6_Op3_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch7_Op3_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch8_Op3_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.Output2Label = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Ch1_NameLabel = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Mode1ComboBox = New System.Windows.Forms.ComboBox()
        Me.Mode2ComboBox = New System.Windows.Forms.ComboBox()
        Me.Mode3ComboBox = New System.Windows.Forms.ComboBox()
        Me.SampleWarmUp1NUD = New System.Windows.Forms.NumericUpDown()
        Me.Ch1_Op1_SensorPowerCheckBox = New System.Windows.Forms.CheckBox()
        Me.SampleWarmUp2NUD = New System.Windows.Forms.NumericUpDown()
        Me.CancelButton1 = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.DivertComboBox = New System.Windows.Forms.ComboBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Output1Panel = New System.Windows.Forms.Panel()
        Me.Output1WarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.Output1Label = New System.Windows.Forms.Label()
        Me.Sample1Panel = New System.Windows.Forms.Panel()
        Me.Alarms1Panel = New System.Windows.Forms.Panel()
        Me.Ch8_Op1_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch8_Op1_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch7_Op1_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch7_Op1_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch6_Op1_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch6_Op1_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch5_Op1_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch5_Op1_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch4_Op1_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch4_Op1_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch3_Op1_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch3_Op1_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch2_Op1_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch2_Op1_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch1_Op1_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Ch1_Op1_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Output2Panel = New System.Windows.Forms.Panel()
        Me.Output2WarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.EncoderInterface2Panel = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.EncoderWarmUp2NUD = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.EncoderWarmUp1NUD = New System.Windows.Forms.NumericUpDown()
        Me.Sample2Panel = New System.Windows.Forms.Panel()
        Me.Alarms2Panel = New System.Windows.Forms.Panel()
        Me.Ch8_Op2_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch8_Op2_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch7_Op2_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch7_Op2_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch6_Op2_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch6_Op2_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch5_Op2_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch5_Op2_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch4_Op2_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch4_Op2_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch3_Op2_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch3_Op2_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch2_Op2_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch2_Op2_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch1_Op2_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Ch1_Op2_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Output3Panel = New System.Windows.Forms.Panel()
        Me.Output3WarningPictureBox = New System.Windows.Forms.PictureBox()
        Me.Output3Label = New System.Windows.Forms.Label()
        Me.Alarms3Panel = New System.Windows.Forms.Panel()
        Me.Ch8_Op3_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch8_Op3_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch7_Op3_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch7_Op3_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch6_Op3_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch6_Op3_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch5_Op3_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch5_Op3_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch4_Op3_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch4_Op3_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch3_Op3_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch3_Op3_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch2_Op3_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch2_Op3_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Ch1_Op3_HighAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Ch1_Op3_LowAlmCheckBox = New System.Windows.Forms.CheckBox()
        Me.Sample3Panel = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        CType(Me.SampleWarmUp1NUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SampleWarmUp2NUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Output1Panel.SuspendLayout()
        CType(Me.Output1WarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Sample1Panel.SuspendLayout()
        Me.Alarms1Panel.SuspendLayout()
        Me.Output2Panel.SuspendLayout()
        CType(Me.Output2WarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EncoderInterface2Panel.SuspendLayout()
        CType(Me.EncoderWarmUp2NUD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EncoderWarmUp1NUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Sample2Panel.SuspendLayout()
        Me.Alarms2Panel.SuspendLayout()
        Me.Output3Panel.SuspendLayout()
        CType(Me.Output3WarningPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Alarms3Panel.SuspendLayout()
        Me.Sample3Panel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Ch2_NameLabel
        '
        Me.Ch2_NameLabel.AutoSize = True
        Me.Ch2_NameLabel.Location = New System.Drawing.Point(46, 161)
        Me.Ch2_NameLabel.Name = "Ch2_NameLabel"
        Me.Ch2_NameLabel.Size = New System.Drawing.Size(12, 13)
        Me.Ch2_NameLabel.TabIndex = 7
        Me.Ch2_NameLabel.Text = "x"
        '
        'Ch3_NameLabel
        '
        Me.Ch3_NameLabel.AutoSize = True
        Me.Ch3_NameLabel.Location = New System.Drawing.Point(46, 183)
        Me.Ch3_NameLabel.Name = "Ch3_NameLabel"
        Me.Ch3_NameLabel.Size = New System.Drawing.Size(12, 13)
        Me.Ch3_NameLabel.TabIndex = 8
        Me.Ch3_NameLabel.Text = "x"
        '
        'Ch4_NameLabel
        '
        Me.Ch4_NameLabel.AutoSize = True
        Me.Ch4_NameLabel.Location = New System.Drawing.Point(46, 205)
        Me.Ch4_NameLabel.Name = "Ch4_NameLabel"
        Me.Ch4_NameLabel.Size = New System.Drawing.Size(12, 13)
        Me.Ch4_NameLabel.TabIndex = 9
        Me.Ch4_NameLabel.Text = "x"
        '
        'Ch5_NameLabel
        '
        Me.Ch5_NameLabel.AutoSize = True
        Me.Ch5_NameLabel.Location = New System.Drawing.Point(46, 227)
        Me.Ch5_NameLabel.Name = "Ch5_NameLabel"
        Me.Ch5_NameLabel.Size = New System.Drawing.Size(12, 13)
        Me.Ch5_NameLabel.TabIndex = 10
        Me.Ch5_NameLabel.Text = "x"
        '
        'Ch6_NameLabel
        '
        Me.Ch6_NameLabel.AutoSize = True
        Me.Ch6_NameLabel.Location = New System.Drawing.Point(46, 249)
        Me.Ch6_NameLabel.Name = "Ch6_NameLabel"
        Me.Ch6_NameLabel.Size = New System.Drawing.Size(12, 13)
        Me.Ch6_NameLabel.TabIndex = 11
        Me.Ch6_NameLabel.Text = "x"
        '
        'Ch7_NameLabel
        '
        Me.Ch7_NameLabel.AutoSize = True
        Me.Ch7_NameLabel.Location = New System.Drawing.Point(46, 271)
        Me.Ch7_NameLabel.Name = "Ch7_NameLabel"
        Me.Ch7_NameLabel.Size = New System.Drawing.Size(12, 13)
        Me.Ch7_NameLabel.TabIndex = 12
        Me.Ch7_NameLabel.Text = "x"
        '
        'Ch8_NameLabel
        '
        Me.Ch8_NameLabel.AutoSize = True
        Me.Ch8_NameLabel.Location = New System.Drawing.Point(46, 293)
        Me.Ch8_NameLabel.Name = "Ch8_NameLabel"
        Me.Ch8_NameLabel.Size = New System.Drawing.Size(12, 13)
        Me.Ch8_NameLabel.TabIndex = 13
        Me.Ch8_NameLabel.Text = "x"
        '
        'Ch2_Op1_SensorPowerCheckBox
        '
        Me.Ch2_Op1_SensorPowerCheckBox.AutoSize = True
        Me.Ch2_Op1_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 101)
        Me.Ch2_Op1_SensorPowerCheckBox.Name = "Ch2_Op1_SensorPowerCheckBox"
        Me.Ch2_Op1_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch2_Op1_SensorPowerCheckBox.TabIndex = 19
        Me.Ch2_Op1_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'Ch3_Op1_SensorPowerCheckBox
        '
        Me.Ch3_Op1_SensorPowerCheckBox.AutoSize = True
        Me.Ch3_Op1_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 123)
        Me.Ch3_Op1_SensorPowerCheckBox.Name = "Ch3_Op1_SensorPowerCheckBox"
        Me.Ch3_Op1_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch3_Op1_SensorPowerCheckBox.TabIndex = 20
        Me.Ch3_Op1_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'Ch4_Op1_SensorPowerCheckBox
        '
        Me.Ch4_Op1_SensorPowerCheckBox.AutoSize = True
        Me.Ch4_Op1_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 145)
        Me.Ch4_Op1_SensorPowerCheckBox.Name = "Ch4_Op1_SensorPowerCheckBox"
        Me.Ch4_Op1_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch4_Op1_SensorPowerCheckBox.TabIndex = 21
        Me.Ch4_Op1_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'Ch5_Op1_SensorPowerCheckBox
        '
        Me.Ch5_Op1_SensorPowerCheckBox.AutoSize = True
        Me.Ch5_Op1_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 167)
        Me.Ch5_Op1_SensorPowerCheckBox.Name = "Ch5_Op1_SensorPowerCheckBox"
        Me.Ch5_Op1_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch5_Op1_SensorPowerCheckBox.TabIndex = 22
        Me.Ch5_Op1_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'Ch6_Op1_SensorPowerCheckBox
        '
        Me.Ch6_Op1_SensorPowerCheckBox.AutoSize = True
        Me.Ch6_Op1_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 189)
        Me.Ch6_Op1_SensorPowerCheckBox.Name = "Ch6_Op1_SensorPowerCheckBox"
        Me.Ch6_Op1_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch6_Op1_SensorPowerCheckBox.TabIndex = 23
        Me.Ch6_Op1_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'Ch7_Op1_SensorPowerCheckBox
        '
        Me.Ch7_Op1_SensorPowerCheckBox.AutoSize = True
        Me.Ch7_Op1_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 211)
        Me.Ch7_Op1_SensorPowerCheckBox.Name = "Ch7_Op1_SensorPowerCheckBox"
        Me.Ch7_Op1_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch7_Op1_SensorPowerCheckBox.TabIndex = 24
        Me.Ch7_Op1_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'Ch8_Op1_SensorPowerCheckBox
        '
        Me.Ch8_Op1_SensorPowerCheckBox.AutoSize = True
        Me.Ch8_Op1_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 233)
        Me.Ch8_Op1_SensorPowerCheckBox.Name = "Ch8_Op1_SensorPowerCheckBox"
        Me.Ch8_Op1_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch8_Op1_SensorPowerCheckBox.TabIndex = 25
        Me.Ch8_Op1_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'Ch1_Op2_SensorPowerCheckBox
        '
        Me.Ch1_Op2_SensorPowerCheckBox.AutoSize = True
        Me.Ch1_Op2_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 79)
        Me.Ch1_Op2_SensorPowerCheckBox.Name = "Ch1_Op2_SensorPowerCheckBox"
        Me.Ch1_Op2_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch1_Op2_SensorPowerCheckBox.TabIndex = 26
        Me.Ch1_Op2_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'Ch2_Op2_SensorPowerCheckBox
        '
        Me.Ch2_Op2_SensorPowerCheckBox.AutoSize = True
        Me.Ch2_Op2_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 101)
        Me.Ch2_Op2_SensorPowerCheckBox.Name = "Ch2_Op2_SensorPowerCheckBox"
        Me.Ch2_Op2_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch2_Op2_SensorPowerCheckBox.TabIndex = 27
        Me.Ch2_Op2_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'Ch3_Op2_SensorPowerCheckBox
        '
        Me.Ch3_Op2_SensorPowerCheckBox.AutoSize = True
        Me.Ch3_Op2_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 123)
        Me.Ch3_Op2_SensorPowerCheckBox.Name = "Ch3_Op2_SensorPowerCheckBox"
        Me.Ch3_Op2_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch3_Op2_SensorPowerCheckBox.TabIndex = 28
        Me.Ch3_Op2_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'Ch4_Op2_SensorPowerCheckBox
        '
        Me.Ch4_Op2_SensorPowerCheckBox.AutoSize = True
        Me.Ch4_Op2_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 145)
        Me.Ch4_Op2_SensorPowerCheckBox.Name = "Ch4_Op2_SensorPowerCheckBox"
        Me.Ch4_Op2_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch4_Op2_SensorPowerCheckBox.TabIndex = 29
        Me.Ch4_Op2_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'Ch5_Op2_SensorPowerCheckBox
        '
        Me.Ch5_Op2_SensorPowerCheckBox.AutoSize = True
        Me.Ch5_Op2_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 167)
        Me.Ch5_Op2_SensorPowerCheckBox.Name = "Ch5_Op2_SensorPowerCheckBox"
        Me.Ch5_Op2_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch5_Op2_SensorPowerCheckBox.TabIndex = 30
        Me.Ch5_Op2_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'Ch6_Op2_SensorPowerCheckBox
        '
        Me.Ch6_Op2_SensorPowerCheckBox.AutoSize = True
        Me.Ch6_Op2_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 189)
        Me.Ch6_Op2_SensorPowerCheckBox.Name = "Ch6_Op2_SensorPowerCheckBox"
        Me.Ch6_Op2_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch6_Op2_SensorPowerCheckBox.TabIndex = 31
        Me.Ch6_Op2_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'Ch7_Op2_SensorPowerCheckBox
        '
        Me.Ch7_Op2_SensorPowerCheckBox.AutoSize = True
        Me.Ch7_Op2_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 211)
        Me.Ch7_Op2_SensorPowerCheckBox.Name = "Ch7_Op2_SensorPowerCheckBox"
        Me.Ch7_Op2_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch7_Op2_SensorPowerCheckBox.TabIndex = 32
        Me.Ch7_Op2_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'Ch8_Op2_SensorPowerCheckBox
        '
        Me.Ch8_Op2_SensorPowerCheckBox.AutoSize = True
        Me.Ch8_Op2_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 233)
        Me.Ch8_Op2_SensorPowerCheckBox.Name = "Ch8_Op2_SensorPowerCheckBox"
        Me.Ch8_Op2_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch8_Op2_SensorPowerCheckBox.TabIndex = 33
        Me.Ch8_Op2_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'Ch1_Op3_SensorPowerCheckBox
        '
        Me.Ch1_Op3_SensorPowerCheckBox.AutoSize = True
        Me.Ch1_Op3_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 79)
        Me.Ch1_Op3_SensorPowerCheckBox.Name = "Ch1_Op3_SensorPowerCheckBox"
        Me.Ch1_Op3_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch1_Op3_SensorPowerCheckBox.TabIndex = 34
        Me.Ch1_Op3_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'Ch2_Op3_SensorPowerCheckBox
        '
        Me.Ch2_Op3_SensorPowerCheckBox.AutoSize = True
        Me.Ch2_Op3_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 101)
        Me.Ch2_Op3_SensorPowerCheckBox.Name = "Ch2_Op3_SensorPowerCheckBox"
        Me.Ch2_Op3_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch2_Op3_SensorPowerCheckBox.TabIndex = 35
        Me.Ch2_Op3_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'Ch3_Op3_SensorPowerCheckBox
        '
        Me.Ch3_Op3_SensorPowerCheckBox.AutoSize = True
        Me.Ch3_Op3_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 123)
        Me.Ch3_Op3_SensorPowerCheckBox.Name = "Ch3_Op3_SensorPowerCheckBox"
        Me.Ch3_Op3_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch3_Op3_SensorPowerCheckBox.TabIndex = 36
        Me.Ch3_Op3_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'Ch4_Op3_SensorPowerCheckBox
        '
        Me.Ch4_Op3_SensorPowerCheckBox.AutoSize = True
        Me.Ch4_Op3_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 145)
        Me.Ch4_Op3_SensorPowerCheckBox.Name = "Ch4_Op3_SensorPowerCheckBox"
        Me.Ch4_Op3_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch4_Op3_SensorPowerCheckBox.TabIndex = 37
        Me.Ch4_Op3_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'Ch5_Op3_SensorPowerCheckBox
        '
        Me.Ch5_Op3_SensorPowerCheckBox.AutoSize = True
        Me.Ch5_Op3_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 167)
        Me.Ch5_Op3_SensorPowerCheckBox.Name = "Ch5_Op3_SensorPowerCheckBox"
        Me.Ch5_Op3_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch5_Op3_SensorPowerCheckBox.TabIndex = 38
        Me.Ch5_Op3_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'Ch6_Op3_SensorPowerCheckBox
        '
        Me.Ch6_Op3_SensorPowerCheckBox.AutoSize = True
        Me.Ch6_Op3_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 189)
        Me.Ch6_Op3_SensorPowerCheckBox.Name = "Ch6_Op3_SensorPowerCheckBox"
        Me.Ch6_Op3_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch6_Op3_SensorPowerCheckBox.TabIndex = 39
        Me.Ch6_Op3_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'Ch7_Op3_SensorPowerCheckBox
        '
        Me.Ch7_Op3_SensorPowerCheckBox.AutoSize = True
        Me.Ch7_Op3_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 211)
        Me.Ch7_Op3_SensorPowerCheckBox.Name = "Ch7_Op3_SensorPowerCheckBox"
        Me.Ch7_Op3_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch7_Op3_SensorPowerCheckBox.TabIndex = 40
        Me.Ch7_Op3_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'Ch8_Op3_SensorPowerCheckBox
        '
        Me.Ch8_Op3_SensorPowerCheckBox.AutoSize = True
        Me.Ch8_Op3_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 233)
        Me.Ch8_Op3_SensorPowerCheckBox.Name = "Ch8_Op3_SensorPowerCheckBox"
        Me.Ch8_Op3_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch8_Op3_SensorPowerCheckBox.TabIndex = 41
        Me.Ch8_Op3_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'Output2Label
        '
        Me.Output2Label.Location = New System.Drawing.Point(5, 4)
        Me.Output2Label.Name = "Output2Label"
        Me.Output2Label.Size = New System.Drawing.Size(102, 13)
        Me.Output2Label.TabIndex = 3
        Me.Output2Label.Text = "Output 2"
        Me.Output2Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(94, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Mode:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Ch1_NameLabel
        '
        Me.Ch1_NameLabel.AutoSize = True
        Me.Ch1_NameLabel.Location = New System.Drawing.Point(46, 139)
        Me.Ch1_NameLabel.Name = "Ch1_NameLabel"
        Me.Ch1_NameLabel.Size = New System.Drawing.Size(105, 13)
        Me.Ch1_NameLabel.TabIndex = 5
        Me.Ch1_NameLabel.Text = "PXXXXXXXXXYYYY"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(37, 68)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(119, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Warm-up time (secs):"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Mode1ComboBox
        '
        Me.Mode1ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Mode1ComboBox.FormattingEnabled = True
        Me.Mode1ComboBox.Location = New System.Drawing.Point(3, 25)
        Me.Mode1ComboBox.Margin = New System.Windows.Forms.Padding(3, 3, 3, 8)
        Me.Mode1ComboBox.Name = "Mode1ComboBox"
        Me.Mode1ComboBox.Size = New System.Drawing.Size(108, 21)
        Me.Mode1ComboBox.TabIndex = 14
        '
        'Mode2ComboBox
        '
        Me.Mode2ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Mode2ComboBox.FormattingEnabled = True
        Me.Mode2ComboBox.Location = New System.Drawing.Point(3, 25)
        Me.Mode2ComboBox.Name = "Mode2ComboBox"
        Me.Mode2ComboBox.Size = New System.Drawing.Size(108, 21)
        Me.Mode2ComboBox.TabIndex = 15
        '
        'Mode3ComboBox
        '
        Me.Mode3ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Mode3ComboBox.FormattingEnabled = True
        Me.Mode3ComboBox.Location = New System.Drawing.Point(3, 25)
        Me.Mode3ComboBox.Name = "Mode3ComboBox"
        Me.Mode3ComboBox.Size = New System.Drawing.Size(108, 21)
        Me.Mode3ComboBox.TabIndex = 16
        '
        'SampleWarmUp1NUD
        '
        Me.SampleWarmUp1NUD.Location = New System.Drawing.Point(32, 6)
        Me.SampleWarmUp1NUD.Maximum = New Decimal(New Integer() {254, 0, 0, 0})
        Me.SampleWarmUp1NUD.Name = "SampleWarmUp1NUD"
        Me.SampleWarmUp1NUD.Size = New System.Drawing.Size(43, 20)
        Me.SampleWarmUp1NUD.TabIndex = 17
        Me.SampleWarmUp1NUD.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'Ch1_Op1_SensorPowerCheckBox
        '
        Me.Ch1_Op1_SensorPowerCheckBox.AutoSize = True
        Me.Ch1_Op1_SensorPowerCheckBox.Location = New System.Drawing.Point(45, 79)
        Me.Ch1_Op1_SensorPowerCheckBox.Name = "Ch1_Op1_SensorPowerCheckBox"
        Me.Ch1_Op1_SensorPowerCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch1_Op1_SensorPowerCheckBox.TabIndex = 18
        Me.Ch1_Op1_SensorPowerCheckBox.UseVisualStyleBackColor = True
        '
        'SampleWarmUp2NUD
        '
        Me.SampleWarmUp2NUD.Location = New System.Drawing.Point(32, 6)
        Me.SampleWarmUp2NUD.Maximum = New Decimal(New Integer() {254, 0, 0, 0})
        Me.SampleWarmUp2NUD.Name = "SampleWarmUp2NUD"
        Me.SampleWarmUp2NUD.Size = New System.Drawing.Size(43, 20)
        Me.SampleWarmUp2NUD.TabIndex = 42
        Me.SampleWarmUp2NUD.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'CancelButton1
        '
        Me.CancelButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton1.Location = New System.Drawing.Point(430, 350)
        Me.CancelButton1.Name = "CancelButton1"
        Me.CancelButton1.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton1.TabIndex = 1
        Me.CancelButton1.Text = "Cancel"
        Me.CancelButton1.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKButton.Location = New System.Drawing.Point(349, 350)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 2
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'DivertComboBox
        '
        Me.DivertComboBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DivertComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DivertComboBox.FormattingEnabled = True
        Me.DivertComboBox.Location = New System.Drawing.Point(193, 352)
        Me.DivertComboBox.Name = "DivertComboBox"
        Me.DivertComboBox.Size = New System.Drawing.Size(59, 21)
        Me.DivertComboBox.TabIndex = 3
        '
        'Label67
        '
        Me.Label67.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label67.Location = New System.Drawing.Point(3, 355)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(184, 13)
        Me.Label67.TabIndex = 7
        Me.Label67.Text = "Divert Alarms and Clocked Outputs:"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Output1Panel
        '
        Me.Output1Panel.BackColor = System.Drawing.Color.Transparent
        Me.Output1Panel.Controls.Add(Me.Output1WarningPictureBox)
        Me.Output1Panel.Controls.Add(Me.Output1Label)
        Me.Output1Panel.Controls.Add(Me.Mode1ComboBox)
        Me.Output1Panel.Controls.Add(Me.Sample1Panel)
        Me.Output1Panel.Controls.Add(Me.Alarms1Panel)
        Me.Output1Panel.Location = New System.Drawing.Point(160, 13)
        Me.Output1Panel.Name = "Output1Panel"
        Me.Output1Panel.Size = New System.Drawing.Size(114, 300)
        Me.Output1Panel.TabIndex = 8
        '
        'Output1WarningPictureBox
        '
        Me.Output1WarningPictureBox.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Output1WarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Output1WarningPictureBox.Image = My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.Output1WarningPictureBox.Location = New System.Drawing.Point(89, 1)
        Me.Output1WarningPictureBox.Name = "Output1WarningPictureBox"
        Me.Output1WarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.Output1WarningPictureBox.TabIndex = 64
        Me.Output1WarningPictureBox.TabStop = False
        '
        'Output1Label
        '
        Me.Output1Label.Location = New System.Drawing.Point(5, 4)
        Me.Output1Label.Name = "Output1Label"
        Me.Output1Label.Size = New System.Drawing.Size(102, 13)
        Me.Output1Label.TabIndex = 4
        Me.Output1Label.Text = "Output 1"
        Me.Output1Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Sample1Panel
        '
        Me.Sample1Panel.Controls.Add(Me.Ch8_Op1_SensorPowerCheckBox)
        Me.Sample1Panel.Controls.Add(Me.Ch1_Op1_SensorPowerCheckBox)
        Me.Sample1Panel.Controls.Add(Me.Ch7_Op1_SensorPowerCheckBox)
        Me.Sample1Panel.Controls.Add(Me.SampleWarmUp1NUD)
        Me.Sample1Panel.Controls.Add(Me.Ch6_Op1_SensorPowerCheckBox)
        Me.Sample1Panel.Controls.Add(Me.Ch2_Op1_SensorPowerCheckBox)
        Me.Sample1Panel.Controls.Add(Me.Ch5_Op1_SensorPowerCheckBox)
        Me.Sample1Panel.Controls.Add(Me.Ch3_Op1_SensorPowerCheckBox)
        Me.Sample1Panel.Controls.Add(Me.Ch4_Op1_SensorPowerCheckBox)
        Me.Sample1Panel.Location = New System.Drawing.Point(4, 47)
        Me.Sample1Panel.Name = "Sample1Panel"
        Me.Sample1Panel.Size = New System.Drawing.Size(106, 250)
        Me.Sample1Panel.TabIndex = 18
        '
        'Alarms1Panel
        '
        Me.Alarms1Panel.Controls.Add(Me.Ch8_Op1_HighAlmCheckBox)
        Me.Alarms1Panel.Controls.Add(Me.Ch8_Op1_LowAlmCheckBox)
        Me.Alarms1Panel.Controls.Add(Me.Ch7_Op1_HighAlmCheckBox)
        Me.Alarms1Panel.Controls.Add(Me.Ch7_Op1_LowAlmCheckBox)
        Me.Alarms1Panel.Controls.Add(Me.Ch6_Op1_HighAlmCheckBox)
        Me.Alarms1Panel.Controls.Add(Me.Ch6_Op1_LowAlmCheckBox)
        Me.Alarms1Panel.Controls.Add(Me.Ch5_Op1_HighAlmCheckBox)
        Me.Alarms1Panel.Controls.Add(Me.Ch5_Op1_LowAlmCheckBox)
        Me.Alarms1Panel.Controls.Add(Me.Ch4_Op1_HighAlmCheckBox)
        Me.Alarms1Panel.Controls.Add(Me.Ch4_Op1_LowAlmCheckBox)
        Me.Alarms1Panel.Controls.Add(Me.Ch3_Op1_HighAlmCheckBox)
        Me.Alarms1Panel.Controls.Add(Me.Ch3_Op1_LowAlmCheckBox)
        Me.Alarms1Panel.Controls.Add(Me.Ch2_Op1_HighAlmCheckBox)
        Me.Alarms1Panel.Controls.Add(Me.Ch2_Op1_LowAlmCheckBox)
        Me.Alarms1Panel.Controls.Add(Me.Ch1_Op1_HighAlmCheckBox)
        Me.Alarms1Panel.Controls.Add(Me.Label3)
        Me.Alarms1Panel.Controls.Add(Me.Ch1_Op1_LowAlmCheckBox)
        Me.Alarms1Panel.Location = New System.Drawing.Point(4, 47)
        Me.Alarms1Panel.Name = "Alarms1Panel"
        Me.Alarms1Panel.Size = New System.Drawing.Size(106, 250)
        Me.Alarms1Panel.TabIndex = 35
        '
        'Ch8_Op1_HighAlmCheckBox
        '
        Me.Ch8_Op1_HighAlmCheckBox.AutoSize = True
        Me.Ch8_Op1_HighAlmCheckBox.Location = New System.Drawing.Point(64, 233)
        Me.Ch8_Op1_HighAlmCheckBox.Name = "Ch8_Op1_HighAlmCheckBox"
        Me.Ch8_Op1_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch8_Op1_HighAlmCheckBox.TabIndex = 49
        Me.Ch8_Op1_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch8_Op1_LowAlmCheckBox
        '
        Me.Ch8_Op1_LowAlmCheckBox.AutoSize = True
        Me.Ch8_Op1_LowAlmCheckBox.Location = New System.Drawing.Point(29, 233)
        Me.Ch8_Op1_LowAlmCheckBox.Name = "Ch8_Op1_LowAlmCheckBox"
        Me.Ch8_Op1_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch8_Op1_LowAlmCheckBox.TabIndex = 48
        Me.Ch8_Op1_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch7_Op1_HighAlmCheckBox
        '
        Me.Ch7_Op1_HighAlmCheckBox.AutoSize = True
        Me.Ch7_Op1_HighAlmCheckBox.Location = New System.Drawing.Point(64, 211)
        Me.Ch7_Op1_HighAlmCheckBox.Name = "Ch7_Op1_HighAlmCheckBox"
        Me.Ch7_Op1_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch7_Op1_HighAlmCheckBox.TabIndex = 47
        Me.Ch7_Op1_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch7_Op1_LowAlmCheckBox
        '
        Me.Ch7_Op1_LowAlmCheckBox.AutoSize = True
        Me.Ch7_Op1_LowAlmCheckBox.Location = New System.Drawing.Point(29, 211)
        Me.Ch7_Op1_LowAlmCheckBox.Name = "Ch7_Op1_LowAlmCheckBox"
        Me.Ch7_Op1_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch7_Op1_LowAlmCheckBox.TabIndex = 46
        Me.Ch7_Op1_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch6_Op1_HighAlmCheckBox
        '
        Me.Ch6_Op1_HighAlmCheckBox.AutoSize = True
        Me.Ch6_Op1_HighAlmCheckBox.Location = New System.Drawing.Point(64, 189)
        Me.Ch6_Op1_HighAlmCheckBox.Name = "Ch6_Op1_HighAlmCheckBox"
        Me.Ch6_Op1_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch6_Op1_HighAlmCheckBox.TabIndex = 45
        Me.Ch6_Op1_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch6_Op1_LowAlmCheckBox
        '
        Me.Ch6_Op1_LowAlmCheckBox.AutoSize = True
        Me.Ch6_Op1_LowAlmCheckBox.Location = New System.Drawing.Point(29, 189)
        Me.Ch6_Op1_LowAlmCheckBox.Name = "Ch6_Op1_LowAlmCheckBox"
        Me.Ch6_Op1_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch6_Op1_LowAlmCheckBox.TabIndex = 44
        Me.Ch6_Op1_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch5_Op1_HighAlmCheckBox
        '
        Me.Ch5_Op1_HighAlmCheckBox.AutoSize = True
        Me.Ch5_Op1_HighAlmCheckBox.Location = New System.Drawing.Point(64, 167)
        Me.Ch5_Op1_HighAlmCheckBox.Name = "Ch5_Op1_HighAlmCheckBox"
        Me.Ch5_Op1_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch5_Op1_HighAlmCheckBox.TabIndex = 43
        Me.Ch5_Op1_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch5_Op1_LowAlmCheckBox
        '
        Me.Ch5_Op1_LowAlmCheckBox.AutoSize = True
        Me.Ch5_Op1_LowAlmCheckBox.Location = New System.Drawing.Point(29, 167)
        Me.Ch5_Op1_LowAlmCheckBox.Name = "Ch5_Op1_LowAlmCheckBox"
        Me.Ch5_Op1_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch5_Op1_LowAlmCheckBox.TabIndex = 42
        Me.Ch5_Op1_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch4_Op1_HighAlmCheckBox
        '
        Me.Ch4_Op1_HighAlmCheckBox.AutoSize = True
        Me.Ch4_Op1_HighAlmCheckBox.Location = New System.Drawing.Point(64, 145)
        Me.Ch4_Op1_HighAlmCheckBox.Name = "Ch4_Op1_HighAlmCheckBox"
        Me.Ch4_Op1_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch4_Op1_HighAlmCheckBox.TabIndex = 41
        Me.Ch4_Op1_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch4_Op1_LowAlmCheckBox
        '
        Me.Ch4_Op1_LowAlmCheckBox.AutoSize = True
        Me.Ch4_Op1_LowAlmCheckBox.Location = New System.Drawing.Point(29, 145)
        Me.Ch4_Op1_LowAlmCheckBox.Name = "Ch4_Op1_LowAlmCheckBox"
        Me.Ch4_Op1_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch4_Op1_LowAlmCheckBox.TabIndex = 40
        Me.Ch4_Op1_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch3_Op1_HighAlmCheckBox
        '
        Me.Ch3_Op1_HighAlmCheckBox.AutoSize = True
        Me.Ch3_Op1_HighAlmCheckBox.Location = New System.Drawing.Point(64, 123)
        Me.Ch3_Op1_HighAlmCheckBox.Name = "Ch3_Op1_HighAlmCheckBox"
        Me.Ch3_Op1_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch3_Op1_HighAlmCheckBox.TabIndex = 39
        Me.Ch3_Op1_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch3_Op1_LowAlmCheckBox
        '
        Me.Ch3_Op1_LowAlmCheckBox.AutoSize = True
        Me.Ch3_Op1_LowAlmCheckBox.Location = New System.Drawing.Point(29, 123)
        Me.Ch3_Op1_LowAlmCheckBox.Name = "Ch3_Op1_LowAlmCheckBox"
        Me.Ch3_Op1_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch3_Op1_LowAlmCheckBox.TabIndex = 38
        Me.Ch3_Op1_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch2_Op1_HighAlmCheckBox
        '
        Me.Ch2_Op1_HighAlmCheckBox.AutoSize = True
        Me.Ch2_Op1_HighAlmCheckBox.Location = New System.Drawing.Point(64, 101)
        Me.Ch2_Op1_HighAlmCheckBox.Name = "Ch2_Op1_HighAlmCheckBox"
        Me.Ch2_Op1_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch2_Op1_HighAlmCheckBox.TabIndex = 37
        Me.Ch2_Op1_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch2_Op1_LowAlmCheckBox
        '
        Me.Ch2_Op1_LowAlmCheckBox.AutoSize = True
        Me.Ch2_Op1_LowAlmCheckBox.Location = New System.Drawing.Point(29, 101)
        Me.Ch2_Op1_LowAlmCheckBox.Name = "Ch2_Op1_LowAlmCheckBox"
        Me.Ch2_Op1_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch2_Op1_LowAlmCheckBox.TabIndex = 36
        Me.Ch2_Op1_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch1_Op1_HighAlmCheckBox
        '
        Me.Ch1_Op1_HighAlmCheckBox.AutoSize = True
        Me.Ch1_Op1_HighAlmCheckBox.Location = New System.Drawing.Point(64, 79)
        Me.Ch1_Op1_HighAlmCheckBox.Name = "Ch1_Op1_HighAlmCheckBox"
        Me.Ch1_Op1_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch1_Op1_HighAlmCheckBox.TabIndex = 35
        Me.Ch1_Op1_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(7, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Low     High"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ch1_Op1_LowAlmCheckBox
        '
        Me.Ch1_Op1_LowAlmCheckBox.AutoSize = True
        Me.Ch1_Op1_LowAlmCheckBox.Location = New System.Drawing.Point(29, 79)
        Me.Ch1_Op1_LowAlmCheckBox.Name = "Ch1_Op1_LowAlmCheckBox"
        Me.Ch1_Op1_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch1_Op1_LowAlmCheckBox.TabIndex = 34
        Me.Ch1_Op1_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Output2Panel
        '
        Me.Output2Panel.BackColor = System.Drawing.Color.Transparent
        Me.Output2Panel.Controls.Add(Me.Output2WarningPictureBox)
        Me.Output2Panel.Controls.Add(Me.Output2Label)
        Me.Output2Panel.Controls.Add(Me.Mode2ComboBox)
        Me.Output2Panel.Controls.Add(Me.EncoderInterface2Panel)
        Me.Output2Panel.Controls.Add(Me.Sample2Panel)
        Me.Output2Panel.Controls.Add(Me.Alarms2Panel)
        Me.Output2Panel.Location = New System.Drawing.Point(275, 13)
        Me.Output2Panel.Name = "Output2Panel"
        Me.Output2Panel.Size = New System.Drawing.Size(114, 300)
        Me.Output2Panel.TabIndex = 9
        '
        'Output2WarningPictureBox
        '
        Me.Output2WarningPictureBox.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Output2WarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Output2WarningPictureBox.Image = My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.Output2WarningPictureBox.Location = New System.Drawing.Point(89, 1)
        Me.Output2WarningPictureBox.Name = "Output2WarningPictureBox"
        Me.Output2WarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.Output2WarningPictureBox.TabIndex = 65
        Me.Output2WarningPictureBox.TabStop = False
        '
        'EncoderInterface2Panel
        '
        Me.EncoderInterface2Panel.Controls.Add(Me.Label4)
        Me.EncoderInterface2Panel.Controls.Add(Me.EncoderWarmUp2NUD)
        Me.EncoderInterface2Panel.Controls.Add(Me.Label11)
        Me.EncoderInterface2Panel.Controls.Add(Me.EncoderWarmUp1NUD)
        Me.EncoderInterface2Panel.Location = New System.Drawing.Point(4, 47)
        Me.EncoderInterface2Panel.Name = "EncoderInterface2Panel"
        Me.EncoderInterface2Panel.Size = New System.Drawing.Size(106, 250)
        Me.EncoderInterface2Panel.TabIndex = 43
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "Enc 2:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'EncoderWarmUp2NUD
        '
        Me.EncoderWarmUp2NUD.Location = New System.Drawing.Point(50, 30)
        Me.EncoderWarmUp2NUD.Maximum = New Decimal(New Integer() {254, 0, 0, 0})
        Me.EncoderWarmUp2NUD.Name = "EncoderWarmUp2NUD"
        Me.EncoderWarmUp2NUD.Size = New System.Drawing.Size(43, 20)
        Me.EncoderWarmUp2NUD.TabIndex = 44
        Me.EncoderWarmUp2NUD.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(6, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(38, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Enc 1:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'EncoderWarmUp1NUD
        '
        Me.EncoderWarmUp1NUD.Location = New System.Drawing.Point(50, 6)
        Me.EncoderWarmUp1NUD.Maximum = New Decimal(New Integer() {254, 0, 0, 0})
        Me.EncoderWarmUp1NUD.Name = "EncoderWarmUp1NUD"
        Me.EncoderWarmUp1NUD.Size = New System.Drawing.Size(43, 20)
        Me.EncoderWarmUp1NUD.TabIndex = 42
        Me.EncoderWarmUp1NUD.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'Sample2Panel
        '
        Me.Sample2Panel.Controls.Add(Me.Ch8_Op2_SensorPowerCheckBox)
        Me.Sample2Panel.Controls.Add(Me.Ch1_Op2_SensorPowerCheckBox)
        Me.Sample2Panel.Controls.Add(Me.SampleWarmUp2NUD)
        Me.Sample2Panel.Controls.Add(Me.Ch7_Op2_SensorPowerCheckBox)
        Me.Sample2Panel.Controls.Add(Me.Ch2_Op2_SensorPowerCheckBox)
        Me.Sample2Panel.Controls.Add(Me.Ch3_Op2_SensorPowerCheckBox)
        Me.Sample2Panel.Controls.Add(Me.Ch6_Op2_SensorPowerCheckBox)
        Me.Sample2Panel.Controls.Add(Me.Ch4_Op2_SensorPowerCheckBox)
        Me.Sample2Panel.Controls.Add(Me.Ch5_Op2_SensorPowerCheckBox)
        Me.Sample2Panel.Location = New System.Drawing.Point(4, 47)
        Me.Sample2Panel.Name = "Sample2Panel"
        Me.Sample2Panel.Size = New System.Drawing.Size(106, 250)
        Me.Sample2Panel.TabIndex = 19
        '
        'Alarms2Panel
        '
        Me.Alarms2Panel.Controls.Add(Me.Ch8_Op2_HighAlmCheckBox)
        Me.Alarms2Panel.Controls.Add(Me.Ch8_Op2_LowAlmCheckBox)
        Me.Alarms2Panel.Controls.Add(Me.Ch7_Op2_HighAlmCheckBox)
        Me.Alarms2Panel.Controls.Add(Me.Ch7_Op2_LowAlmCheckBox)
        Me.Alarms2Panel.Controls.Add(Me.Ch6_Op2_HighAlmCheckBox)
        Me.Alarms2Panel.Controls.Add(Me.Ch6_Op2_LowAlmCheckBox)
        Me.Alarms2Panel.Controls.Add(Me.Ch5_Op2_HighAlmCheckBox)
        Me.Alarms2Panel.Controls.Add(Me.Ch5_Op2_LowAlmCheckBox)
        Me.Alarms2Panel.Controls.Add(Me.Ch4_Op2_HighAlmCheckBox)
        Me.Alarms2Panel.Controls.Add(Me.Ch4_Op2_LowAlmCheckBox)
        Me.Alarms2Panel.Controls.Add(Me.Ch3_Op2_HighAlmCheckBox)
        Me.Alarms2Panel.Controls.Add(Me.Ch3_Op2_LowAlmCheckBox)
        Me.Alarms2Panel.Controls.Add(Me.Ch2_Op2_HighAlmCheckBox)
        Me.Alarms2Panel.Controls.Add(Me.Ch2_Op2_LowAlmCheckBox)
        Me.Alarms2Panel.Controls.Add(Me.Ch1_Op2_HighAlmCheckBox)
        Me.Alarms2Panel.Controls.Add(Me.Label7)
        Me.Alarms2Panel.Controls.Add(Me.Ch1_Op2_LowAlmCheckBox)
        Me.Alarms2Panel.Location = New System.Drawing.Point(4, 47)
        Me.Alarms2Panel.Name = "Alarms2Panel"
        Me.Alarms2Panel.Size = New System.Drawing.Size(106, 250)
        Me.Alarms2Panel.TabIndex = 50
        '
        'Ch8_Op2_HighAlmCheckBox
        '
        Me.Ch8_Op2_HighAlmCheckBox.AutoSize = True
        Me.Ch8_Op2_HighAlmCheckBox.Location = New System.Drawing.Point(64, 233)
        Me.Ch8_Op2_HighAlmCheckBox.Name = "Ch8_Op2_HighAlmCheckBox"
        Me.Ch8_Op2_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch8_Op2_HighAlmCheckBox.TabIndex = 49
        Me.Ch8_Op2_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch8_Op2_LowAlmCheckBox
        '
        Me.Ch8_Op2_LowAlmCheckBox.AutoSize = True
        Me.Ch8_Op2_LowAlmCheckBox.Location = New System.Drawing.Point(29, 233)
        Me.Ch8_Op2_LowAlmCheckBox.Name = "Ch8_Op2_LowAlmCheckBox"
        Me.Ch8_Op2_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch8_Op2_LowAlmCheckBox.TabIndex = 48
        Me.Ch8_Op2_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch7_Op2_HighAlmCheckBox
        '
        Me.Ch7_Op2_HighAlmCheckBox.AutoSize = True
        Me.Ch7_Op2_HighAlmCheckBox.Location = New System.Drawing.Point(64, 211)
        Me.Ch7_Op2_HighAlmCheckBox.Name = "Ch7_Op2_HighAlmCheckBox"
        Me.Ch7_Op2_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch7_Op2_HighAlmCheckBox.TabIndex = 47
        Me.Ch7_Op2_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch7_Op2_LowAlmCheckBox
        '
        Me.Ch7_Op2_LowAlmCheckBox.AutoSize = True
        Me.Ch7_Op2_LowAlmCheckBox.Location = New System.Drawing.Point(29, 211)
        Me.Ch7_Op2_LowAlmCheckBox.Name = "Ch7_Op2_LowAlmCheckBox"
        Me.Ch7_Op2_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch7_Op2_LowAlmCheckBox.TabIndex = 46
        Me.Ch7_Op2_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch6_Op2_HighAlmCheckBox
        '
        Me.Ch6_Op2_HighAlmCheckBox.AutoSize = True
        Me.Ch6_Op2_HighAlmCheckBox.Location = New System.Drawing.Point(64, 189)
        Me.Ch6_Op2_HighAlmCheckBox.Name = "Ch6_Op2_HighAlmCheckBox"
        Me.Ch6_Op2_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch6_Op2_HighAlmCheckBox.TabIndex = 45
        Me.Ch6_Op2_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch6_Op2_LowAlmCheckBox
        '
        Me.Ch6_Op2_LowAlmCheckBox.AutoSize = True
        Me.Ch6_Op2_LowAlmCheckBox.Location = New System.Drawing.Point(29, 189)
        Me.Ch6_Op2_LowAlmCheckBox.Name = "Ch6_Op2_LowAlmCheckBox"
        Me.Ch6_Op2_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch6_Op2_LowAlmCheckBox.TabIndex = 44
        Me.Ch6_Op2_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch5_Op2_HighAlmCheckBox
        '
        Me.Ch5_Op2_HighAlmCheckBox.AutoSize = True
        Me.Ch5_Op2_HighAlmCheckBox.Location = New System.Drawing.Point(64, 167)
        Me.Ch5_Op2_HighAlmCheckBox.Name = "Ch5_Op2_HighAlmCheckBox"
        Me.Ch5_Op2_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch5_Op2_HighAlmCheckBox.TabIndex = 43
        Me.Ch5_Op2_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch5_Op2_LowAlmCheckBox
        '
        Me.Ch5_Op2_LowAlmCheckBox.AutoSize = True
        Me.Ch5_Op2_LowAlmCheckBox.Location = New System.Drawing.Point(29, 167)
        Me.Ch5_Op2_LowAlmCheckBox.Name = "Ch5_Op2_LowAlmCheckBox"
        Me.Ch5_Op2_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch5_Op2_LowAlmCheckBox.TabIndex = 42
        Me.Ch5_Op2_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch4_Op2_HighAlmCheckBox
        '
        Me.Ch4_Op2_HighAlmCheckBox.AutoSize = True
        Me.Ch4_Op2_HighAlmCheckBox.Location = New System.Drawing.Point(64, 145)
        Me.Ch4_Op2_HighAlmCheckBox.Name = "Ch4_Op2_HighAlmCheckBox"
        Me.Ch4_Op2_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch4_Op2_HighAlmCheckBox.TabIndex = 41
        Me.Ch4_Op2_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch4_Op2_LowAlmCheckBox
        '
        Me.Ch4_Op2_LowAlmCheckBox.AutoSize = True
        Me.Ch4_Op2_LowAlmCheckBox.Location = New System.Drawing.Point(29, 145)
        Me.Ch4_Op2_LowAlmCheckBox.Name = "Ch4_Op2_LowAlmCheckBox"
        Me.Ch4_Op2_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch4_Op2_LowAlmCheckBox.TabIndex = 40
        Me.Ch4_Op2_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch3_Op2_HighAlmCheckBox
        '
        Me.Ch3_Op2_HighAlmCheckBox.AutoSize = True
        Me.Ch3_Op2_HighAlmCheckBox.Location = New System.Drawing.Point(64, 123)
        Me.Ch3_Op2_HighAlmCheckBox.Name = "Ch3_Op2_HighAlmCheckBox"
        Me.Ch3_Op2_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch3_Op2_HighAlmCheckBox.TabIndex = 39
        Me.Ch3_Op2_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch3_Op2_LowAlmCheckBox
        '
        Me.Ch3_Op2_LowAlmCheckBox.AutoSize = True
        Me.Ch3_Op2_LowAlmCheckBox.Location = New System.Drawing.Point(29, 123)
        Me.Ch3_Op2_LowAlmCheckBox.Name = "Ch3_Op2_LowAlmCheckBox"
        Me.Ch3_Op2_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch3_Op2_LowAlmCheckBox.TabIndex = 38
        Me.Ch3_Op2_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch2_Op2_HighAlmCheckBox
        '
        Me.Ch2_Op2_HighAlmCheckBox.AutoSize = True
        Me.Ch2_Op2_HighAlmCheckBox.Location = New System.Drawing.Point(64, 101)
        Me.Ch2_Op2_HighAlmCheckBox.Name = "Ch2_Op2_HighAlmCheckBox"
        Me.Ch2_Op2_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch2_Op2_HighAlmCheckBox.TabIndex = 37
        Me.Ch2_Op2_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch2_Op2_LowAlmCheckBox
        '
        Me.Ch2_Op2_LowAlmCheckBox.AutoSize = True
        Me.Ch2_Op2_LowAlmCheckBox.Location = New System.Drawing.Point(29, 101)
        Me.Ch2_Op2_LowAlmCheckBox.Name = "Ch2_Op2_LowAlmCheckBox"
        Me.Ch2_Op2_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch2_Op2_LowAlmCheckBox.TabIndex = 36
        Me.Ch2_Op2_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch1_Op2_HighAlmCheckBox
        '
        Me.Ch1_Op2_HighAlmCheckBox.AutoSize = True
        Me.Ch1_Op2_HighAlmCheckBox.Location = New System.Drawing.Point(64, 79)
        Me.Ch1_Op2_HighAlmCheckBox.Name = "Ch1_Op2_HighAlmCheckBox"
        Me.Ch1_Op2_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch1_Op2_HighAlmCheckBox.TabIndex = 35
        Me.Ch1_Op2_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(7, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Low     High"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ch1_Op2_LowAlmCheckBox
        '
        Me.Ch1_Op2_LowAlmCheckBox.AutoSize = True
        Me.Ch1_Op2_LowAlmCheckBox.Location = New System.Drawing.Point(29, 79)
        Me.Ch1_Op2_LowAlmCheckBox.Name = "Ch1_Op2_LowAlmCheckBox"
        Me.Ch1_Op2_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch1_Op2_LowAlmCheckBox.TabIndex = 34
        Me.Ch1_Op2_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Output3Panel
        '
        Me.Output3Panel.BackColor = System.Drawing.Color.Transparent
        Me.Output3Panel.Controls.Add(Me.Output3WarningPictureBox)
        Me.Output3Panel.Controls.Add(Me.Output3Label)
        Me.Output3Panel.Controls.Add(Me.Mode3ComboBox)
        Me.Output3Panel.Controls.Add(Me.Alarms3Panel)
        Me.Output3Panel.Controls.Add(Me.Sample3Panel)
        Me.Output3Panel.Location = New System.Drawing.Point(390, 13)
        Me.Output3Panel.Name = "Output3Panel"
        Me.Output3Panel.Size = New System.Drawing.Size(114, 300)
        Me.Output3Panel.TabIndex = 10
        '
        'Output3WarningPictureBox
        '
        Me.Output3WarningPictureBox.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Output3WarningPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Output3WarningPictureBox.Image = My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.Output3WarningPictureBox.Location = New System.Drawing.Point(89, 1)
        Me.Output3WarningPictureBox.Name = "Output3WarningPictureBox"
        Me.Output3WarningPictureBox.Size = New System.Drawing.Size(21, 19)
        Me.Output3WarningPictureBox.TabIndex = 66
        Me.Output3WarningPictureBox.TabStop = False
        '
        'Output3Label
        '
        Me.Output3Label.Location = New System.Drawing.Point(5, 4)
        Me.Output3Label.Name = "Output3Label"
        Me.Output3Label.Size = New System.Drawing.Size(102, 13)
        Me.Output3Label.TabIndex = 4
        Me.Output3Label.Text = "Output 3"
        Me.Output3Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Alarms3Panel
        '
        Me.Alarms3Panel.Controls.Add(Me.Ch8_Op3_HighAlmCheckBox)
        Me.Alarms3Panel.Controls.Add(Me.Ch8_Op3_LowAlmCheckBox)
        Me.Alarms3Panel.Controls.Add(Me.Ch7_Op3_HighAlmCheckBox)
        Me.Alarms3Panel.Controls.Add(Me.Ch7_Op3_LowAlmCheckBox)
        Me.Alarms3Panel.Controls.Add(Me.Ch6_Op3_HighAlmCheckBox)
        Me.Alarms3Panel.Controls.Add(Me.Ch6_Op3_LowAlmCheckBox)
        Me.Alarms3Panel.Controls.Add(Me.Ch5_Op3_HighAlmCheckBox)
        Me.Alarms3Panel.Controls.Add(Me.Ch5_Op3_LowAlmCheckBox)
        Me.Alarms3Panel.Controls.Add(Me.Ch4_Op3_HighAlmCheckBox)
        Me.Alarms3Panel.Controls.Add(Me.Ch4_Op3_LowAlmCheckBox)
        Me.Alarms3Panel.Controls.Add(Me.Ch3_Op3_HighAlmCheckBox)
        Me.Alarms3Panel.Controls.Add(Me.Ch3_Op3_LowAlmCheckBox)
        Me.Alarms3Panel.Controls.Add(Me.Ch2_Op3_HighAlmCheckBox)
        Me.Alarms3Panel.Controls.Add(Me.Ch2_Op3_LowAlmCheckBox)
        Me.Alarms3Panel.Controls.Add(Me.Ch1_Op3_HighAlmCheckBox)
        Me.Alarms3Panel.Controls.Add(Me.Label8)
        Me.Alarms3Panel.Controls.Add(Me.Ch1_Op3_LowAlmCheckBox)
        Me.Alarms3Panel.Location = New System.Drawing.Point(4, 47)
        Me.Alarms3Panel.Name = "Alarms3Panel"
        Me.Alarms3Panel.Size = New System.Drawing.Size(106, 250)
        Me.Alarms3Panel.TabIndex = 51
        '
        'Ch8_Op3_HighAlmCheckBox
        '
        Me.Ch8_Op3_HighAlmCheckBox.AutoSize = True
        Me.Ch8_Op3_HighAlmCheckBox.Location = New System.Drawing.Point(64, 233)
        Me.Ch8_Op3_HighAlmCheckBox.Name = "Ch8_Op3_HighAlmCheckBox"
        Me.Ch8_Op3_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch8_Op3_HighAlmCheckBox.TabIndex = 49
        Me.Ch8_Op3_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch8_Op3_LowAlmCheckBox
        '
        Me.Ch8_Op3_LowAlmCheckBox.AutoSize = True
        Me.Ch8_Op3_LowAlmCheckBox.Location = New System.Drawing.Point(29, 233)
        Me.Ch8_Op3_LowAlmCheckBox.Name = "Ch8_Op3_LowAlmCheckBox"
        Me.Ch8_Op3_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch8_Op3_LowAlmCheckBox.TabIndex = 48
        Me.Ch8_Op3_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch7_Op3_HighAlmCheckBox
        '
        Me.Ch7_Op3_HighAlmCheckBox.AutoSize = True
        Me.Ch7_Op3_HighAlmCheckBox.Location = New System.Drawing.Point(64, 211)
        Me.Ch7_Op3_HighAlmCheckBox.Name = "Ch7_Op3_HighAlmCheckBox"
        Me.Ch7_Op3_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch7_Op3_HighAlmCheckBox.TabIndex = 47
        Me.Ch7_Op3_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch7_Op3_LowAlmCheckBox
        '
        Me.Ch7_Op3_LowAlmCheckBox.AutoSize = True
        Me.Ch7_Op3_LowAlmCheckBox.Location = New System.Drawing.Point(29, 211)
        Me.Ch7_Op3_LowAlmCheckBox.Name = "Ch7_Op3_LowAlmCheckBox"
        Me.Ch7_Op3_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch7_Op3_LowAlmCheckBox.TabIndex = 46
        Me.Ch7_Op3_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch6_Op3_HighAlmCheckBox
        '
        Me.Ch6_Op3_HighAlmCheckBox.AutoSize = True
        Me.Ch6_Op3_HighAlmCheckBox.Location = New System.Drawing.Point(64, 189)
        Me.Ch6_Op3_HighAlmCheckBox.Name = "Ch6_Op3_HighAlmCheckBox"
        Me.Ch6_Op3_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch6_Op3_HighAlmCheckBox.TabIndex = 45
        Me.Ch6_Op3_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch6_Op3_LowAlmCheckBox
        '
        Me.Ch6_Op3_LowAlmCheckBox.AutoSize = True
        Me.Ch6_Op3_LowAlmCheckBox.Location = New System.Drawing.Point(29, 189)
        Me.Ch6_Op3_LowAlmCheckBox.Name = "Ch6_Op3_LowAlmCheckBox"
        Me.Ch6_Op3_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch6_Op3_LowAlmCheckBox.TabIndex = 44
        Me.Ch6_Op3_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch5_Op3_HighAlmCheckBox
        '
        Me.Ch5_Op3_HighAlmCheckBox.AutoSize = True
        Me.Ch5_Op3_HighAlmCheckBox.Location = New System.Drawing.Point(64, 167)
        Me.Ch5_Op3_HighAlmCheckBox.Name = "Ch5_Op3_HighAlmCheckBox"
        Me.Ch5_Op3_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch5_Op3_HighAlmCheckBox.TabIndex = 43
        Me.Ch5_Op3_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch5_Op3_LowAlmCheckBox
        '
        Me.Ch5_Op3_LowAlmCheckBox.AutoSize = True
        Me.Ch5_Op3_LowAlmCheckBox.Location = New System.Drawing.Point(29, 167)
        Me.Ch5_Op3_LowAlmCheckBox.Name = "Ch5_Op3_LowAlmCheckBox"
        Me.Ch5_Op3_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch5_Op3_LowAlmCheckBox.TabIndex = 42
        Me.Ch5_Op3_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch4_Op3_HighAlmCheckBox
        '
        Me.Ch4_Op3_HighAlmCheckBox.AutoSize = True
        Me.Ch4_Op3_HighAlmCheckBox.Location = New System.Drawing.Point(64, 145)
        Me.Ch4_Op3_HighAlmCheckBox.Name = "Ch4_Op3_HighAlmCheckBox"
        Me.Ch4_Op3_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch4_Op3_HighAlmCheckBox.TabIndex = 41
        Me.Ch4_Op3_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch4_Op3_LowAlmCheckBox
        '
        Me.Ch4_Op3_LowAlmCheckBox.AutoSize = True
        Me.Ch4_Op3_LowAlmCheckBox.Location = New System.Drawing.Point(29, 145)
        Me.Ch4_Op3_LowAlmCheckBox.Name = "Ch4_Op3_LowAlmCheckBox"
        Me.Ch4_Op3_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch4_Op3_LowAlmCheckBox.TabIndex = 40
        Me.Ch4_Op3_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch3_Op3_HighAlmCheckBox
        '
        Me.Ch3_Op3_HighAlmCheckBox.AutoSize = True
        Me.Ch3_Op3_HighAlmCheckBox.Location = New System.Drawing.Point(64, 123)
        Me.Ch3_Op3_HighAlmCheckBox.Name = "Ch3_Op3_HighAlmCheckBox"
        Me.Ch3_Op3_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch3_Op3_HighAlmCheckBox.TabIndex = 39
        Me.Ch3_Op3_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch3_Op3_LowAlmCheckBox
        '
        Me.Ch3_Op3_LowAlmCheckBox.AutoSize = True
        Me.Ch3_Op3_LowAlmCheckBox.Location = New System.Drawing.Point(29, 123)
        Me.Ch3_Op3_LowAlmCheckBox.Name = "Ch3_Op3_LowAlmCheckBox"
        Me.Ch3_Op3_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch3_Op3_LowAlmCheckBox.TabIndex = 38
        Me.Ch3_Op3_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch2_Op3_HighAlmCheckBox
        '
        Me.Ch2_Op3_HighAlmCheckBox.AutoSize = True
        Me.Ch2_Op3_HighAlmCheckBox.Location = New System.Drawing.Point(64, 101)
        Me.Ch2_Op3_HighAlmCheckBox.Name = "Ch2_Op3_HighAlmCheckBox"
        Me.Ch2_Op3_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch2_Op3_HighAlmCheckBox.TabIndex = 37
        Me.Ch2_Op3_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch2_Op3_LowAlmCheckBox
        '
        Me.Ch2_Op3_LowAlmCheckBox.AutoSize = True
        Me.Ch2_Op3_LowAlmCheckBox.Location = New System.Drawing.Point(29, 101)
        Me.Ch2_Op3_LowAlmCheckBox.Name = "Ch2_Op3_LowAlmCheckBox"
        Me.Ch2_Op3_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch2_Op3_LowAlmCheckBox.TabIndex = 36
        Me.Ch2_Op3_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Ch1_Op3_HighAlmCheckBox
        '
        Me.Ch1_Op3_HighAlmCheckBox.AutoSize = True
        Me.Ch1_Op3_HighAlmCheckBox.Location = New System.Drawing.Point(64, 79)
        Me.Ch1_Op3_HighAlmCheckBox.Name = "Ch1_Op3_HighAlmCheckBox"
        Me.Ch1_Op3_HighAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch1_Op3_HighAlmCheckBox.TabIndex = 35
        Me.Ch1_Op3_HighAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(7, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(95, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Low     High"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ch1_Op3_LowAlmCheckBox
        '
        Me.Ch1_Op3_LowAlmCheckBox.AutoSize = True
        Me.Ch1_Op3_LowAlmCheckBox.Location = New System.Drawing.Point(29, 79)
        Me.Ch1_Op3_LowAlmCheckBox.Name = "Ch1_Op3_LowAlmCheckBox"
        Me.Ch1_Op3_LowAlmCheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Ch1_Op3_LowAlmCheckBox.TabIndex = 34
        Me.Ch1_Op3_LowAlmCheckBox.UseVisualStyleBackColor = True
        '
        'Sample3Panel
        '
        Me.Sample3Panel.Controls.Add(Me.Ch8_Op3_SensorPowerCheckBox)
        Me.Sample3Panel.Controls.Add(Me.Ch1_Op3_SensorPowerCheckBox)
        Me.Sample3Panel.Controls.Add(Me.Ch2_Op3_SensorPowerCheckBox)
        Me.Sample3Panel.Controls.Add(Me.Ch3_Op3_SensorPowerCheckBox)
        Me.Sample3Panel.Controls.Add(Me.Ch4_Op3_SensorPowerCheckBox)
        Me.Sample3Panel.Controls.Add(Me.Ch7_Op3_SensorPowerCheckBox)
        Me.Sample3Panel.Controls.Add(Me.Ch5_Op3_SensorPowerCheckBox)
        Me.Sample3Panel.Controls.Add(Me.Ch6_Op3_SensorPowerCheckBox)
        Me.Sample3Panel.Location = New System.Drawing.Point(4, 47)
        Me.Sample3Panel.Name = "Sample3Panel"
        Me.Sample3Panel.Size = New System.Drawing.Size(106, 250)
        Me.Sample3Panel.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(94, 117)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Alarms:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 324)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(339, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Note: not all control outputs shown above may be used in this product."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 117)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "No."
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(22, 139)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(13, 13)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "1"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(22, 161)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(13, 13)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "2"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(22, 183)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(13, 13)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "3"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(22, 205)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(13, 13)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "4"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(22, 227)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(13, 13)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "5"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(22, 249)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(13, 13)
        Me.Label16.TabIndex = 21
        Me.Label16.Text = "6"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(22, 271)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(13, 13)
        Me.Label17.TabIndex = 22
        Me.Label17.Text = "7"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(22, 293)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(13, 13)
        Me.Label18.TabIndex = 23
        Me.Label18.Text = "8"
        '
        'ControlOutputsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(517, 385)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Ch8_NameLabel)
        Me.Controls.Add(Me.Ch7_NameLabel)
        Me.Controls.Add(Me.Ch6_NameLabel)
        Me.Controls.Add(Me.Ch5_NameLabel)
        Me.Controls.Add(Me.Ch4_NameLabel)
        Me.Controls.Add(Me.Ch3_NameLabel)
        Me.Controls.Add(Me.Ch2_NameLabel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Ch1_NameLabel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label67)
        Me.Controls.Add(Me.DivertComboBox)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.CancelButton1)
        Me.Controls.Add(Me.Output1Panel)
        Me.Controls.Add(Me.Output2Panel)
        Me.Controls.Add(Me.Output3Panel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ControlOutputsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Control Outputs"
        CType(Me.SampleWarmUp1NUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SampleWarmUp2NUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Output1Panel.ResumeLayout(False)
        CType(Me.Output1WarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Sample1Panel.ResumeLayout(False)
        Me.Sample1Panel.PerformLayout()
        Me.Alarms1Panel.ResumeLayout(False)
        Me.Alarms1Panel.PerformLayout()
        Me.Output2Panel.ResumeLayout(False)
        CType(Me.Output2WarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EncoderInterface2Panel.ResumeLayout(False)
        CType(Me.EncoderWarmUp2NUD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EncoderWarmUp1NUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Sample2Panel.ResumeLayout(False)
        Me.Sample2Panel.PerformLayout()
        Me.Alarms2Panel.ResumeLayout(False)
        Me.Alarms2Panel.PerformLayout()
        Me.Output3Panel.ResumeLayout(False)
        CType(Me.Output3WarningPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Alarms3Panel.ResumeLayout(False)
        Me.Alarms3Panel.PerformLayout()
        Me.Sample3Panel.ResumeLayout(False)
        Me.Sample3Panel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
