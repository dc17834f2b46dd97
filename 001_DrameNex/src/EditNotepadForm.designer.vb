Partial Class EditNotepadForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditNotepadForm))
        Me.InfoGroupBox = New System.Windows.Forms.GroupBox
        Me.GroupBoxContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InfoValueResizeBox7 = New System.Windows.Forms.PictureBox
        Me.InfoValueResizeBox6 = New System.Windows.Forms.PictureBox
        Me.InfoValueResizeBox5 = New System.Windows.Forms.PictureBox
        Me.InfoValueResizeBox4 = New System.Windows.Forms.PictureBox
        Me.InfoValueResizeBox3 = New System.Windows.Forms.PictureBox
        Me.InfoValueResizeBox2 = New System.Windows.Forms.PictureBox
        Me.InfoValueResizeBox1 = New System.Windows.Forms.PictureBox
        Me.PlusButton = New System.Windows.Forms.Button
        Me.InfoPromptTextBox7 = New System.Windows.Forms.TextBox
        Me.TextBoxContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReadOnlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HiddenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TBToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ShadowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShadowNoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShadowChannel1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShadowChannel2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShadowChannel3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShadowChannel4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShadowChannel5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShadowChannel6ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShadowChannel7ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShadowChannel8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TBToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.InsertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MoveUpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MoveDownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InfoPromptTextBox6 = New System.Windows.Forms.TextBox
        Me.InfoPromptTextBox5 = New System.Windows.Forms.TextBox
        Me.InfoPromptTextBox4 = New System.Windows.Forms.TextBox
        Me.InfoPromptTextBox3 = New System.Windows.Forms.TextBox
        Me.InfoPromptTextBox2 = New System.Windows.Forms.TextBox
        Me.InfoPromptTextBox1 = New System.Windows.Forms.TextBox
        Me.InfoValueTextBox7 = New System.Windows.Forms.TextBox
        Me.InfoValueTextBox6 = New System.Windows.Forms.TextBox
        Me.InfoValueTextBox5 = New System.Windows.Forms.TextBox
        Me.InfoValueTextBox4 = New System.Windows.Forms.TextBox
        Me.InfoValueTextBox3 = New System.Windows.Forms.TextBox
        Me.InfoValueTextBox1 = New System.Windows.Forms.TextBox
        Me.InfoValueTextBox2 = New System.Windows.Forms.TextBox
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.OKButton = New System.Windows.Forms.Button
        Me.InputOffsetPromptTextBox = New System.Windows.Forms.TextBox
        Me.InputOffsetValueTextBox = New System.Windows.Forms.TextBox
        Me.OutputRangeValueTextBox = New System.Windows.Forms.TextBox
        Me.OutputRangePromptTextBox = New System.Windows.Forms.TextBox
        Me.InputRangeValueTextBox = New System.Windows.Forms.TextBox
        Me.InputRangePromptTextBox = New System.Windows.Forms.TextBox
        Me.OutputOffsetValueTextBox = New System.Windows.Forms.TextBox
        Me.OutputOffsetPromptTextBox = New System.Windows.Forms.TextBox
        Me.MeasurandValueTextBox = New System.Windows.Forms.TextBox
        Me.MeasurandPromptTextBox = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.InputOutputRangePanel = New System.Windows.Forms.Panel
        Me.OutputOffsetValueResizeBox = New System.Windows.Forms.PictureBox
        Me.InputRangeValueResizeBox = New System.Windows.Forms.PictureBox
        Me.OutputRangeValueResizeBox = New System.Windows.Forms.PictureBox
        Me.InputOffsetValueResizeBox = New System.Windows.Forms.PictureBox
        Me.OutputOffsetValueInfoPictureBox = New System.Windows.Forms.PictureBox
        Me.OutputOffsetValueComboBox = New System.Windows.Forms.ComboBox
        Me.NonRateCountLabel = New System.Windows.Forms.Label
        Me.InputOutputRangePictureBox = New System.Windows.Forms.PictureBox
        Me.ShaftEncoderRangePanel = New System.Windows.Forms.Panel
        Me.SEOutputOffsetValueResizeBox = New System.Windows.Forms.PictureBox
        Me.SEOutputRangeValueResizeBox = New System.Windows.Forms.PictureBox
        Me.SEOutputOffsetValueInfoPictureBox = New System.Windows.Forms.PictureBox
        Me.SEOutputOffsetValueComboBox = New System.Windows.Forms.ComboBox
        Me.SEOutputOffsetValueTextBox = New System.Windows.Forms.TextBox
        Me.SEOutputOffsetPromptTextBox = New System.Windows.Forms.TextBox
        Me.SEOutputRangeValueTextBox = New System.Windows.Forms.TextBox
        Me.SEOutputRangePromptTextBox = New System.Windows.Forms.TextBox
        Me.ShaftEncoderPictureBox = New System.Windows.Forms.PictureBox
        Me.StatePanel = New System.Windows.Forms.Panel
        Me.StateLowValueResizeBox = New System.Windows.Forms.PictureBox
        Me.StateHighValueResizeBox = New System.Windows.Forms.PictureBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.StateLowValueTextBox = New System.Windows.Forms.TextBox
        Me.StateLowPromptTextBox = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.StateHighValueTextBox = New System.Windows.Forms.TextBox
        Me.StateHighPromptTextBox = New System.Windows.Forms.TextBox
        Me.EventCountPanel = New System.Windows.Forms.Panel
        Me.TotalNameValueResizeBox = New System.Windows.Forms.PictureBox
        Me.TimeUnitValueResizeBox = New System.Windows.Forms.PictureBox
        Me.PulseRateNameValueResizeBox = New System.Windows.Forms.PictureBox
        Me.PulseSigValueResizeBox = New System.Windows.Forms.PictureBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TotalNameValueTextBox = New System.Windows.Forms.TextBox
        Me.TotalNamePromptTextBox = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TimeUnitValueTextBox = New System.Windows.Forms.TextBox
        Me.TimeUnitPromptTextBox = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.PulseRateNameValueTextBox = New System.Windows.Forms.TextBox
        Me.PulseRateNamePromptTextBox = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.PulseSigValueTextBox = New System.Windows.Forms.TextBox
        Me.PulseSigPromptTextBox = New System.Windows.Forms.TextBox
        Me.ScalingGroupBox = New System.Windows.Forms.GroupBox
        Me.ScaleCountComboBox = New System.Windows.Forms.ComboBox
        Me.ScaleCountLabel = New System.Windows.Forms.Label
        Me.ScaleCountPanel = New System.Windows.Forms.Panel
        Me.MeasurandPanel = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.KeyHiddenLabel = New System.Windows.Forms.Label
        Me.KeyReadOnlyLabel = New System.Windows.Forms.Label
        Me.KeyEditableLabel = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ScalingToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.InfoToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.DisplayFieldsToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.InfoGroupBox.SuspendLayout()
        Me.GroupBoxContextMenuStrip.SuspendLayout()
        CType(Me.InfoValueResizeBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InfoValueResizeBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InfoValueResizeBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InfoValueResizeBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InfoValueResizeBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InfoValueResizeBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InfoValueResizeBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TextBoxContextMenuStrip.SuspendLayout()
        Me.InputOutputRangePanel.SuspendLayout()
        CType(Me.OutputOffsetValueResizeBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InputRangeValueResizeBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OutputRangeValueResizeBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InputOffsetValueResizeBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OutputOffsetValueInfoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InputOutputRangePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ShaftEncoderRangePanel.SuspendLayout()
        CType(Me.SEOutputOffsetValueResizeBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SEOutputRangeValueResizeBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SEOutputOffsetValueInfoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ShaftEncoderPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatePanel.SuspendLayout()
        CType(Me.StateLowValueResizeBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StateHighValueResizeBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EventCountPanel.SuspendLayout()
        CType(Me.TotalNameValueResizeBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TimeUnitValueResizeBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PulseRateNameValueResizeBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PulseSigValueResizeBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ScalingGroupBox.SuspendLayout()
        Me.ScaleCountPanel.SuspendLayout()
        Me.MeasurandPanel.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'InfoGroupBox
        '
        Me.InfoGroupBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.InfoGroupBox.ContextMenuStrip = Me.GroupBoxContextMenuStrip
        Me.InfoGroupBox.Controls.Add(Me.InfoValueResizeBox7)
        Me.InfoGroupBox.Controls.Add(Me.InfoValueResizeBox6)
        Me.InfoGroupBox.Controls.Add(Me.InfoValueResizeBox5)
        Me.InfoGroupBox.Controls.Add(Me.InfoValueResizeBox4)
        Me.InfoGroupBox.Controls.Add(Me.InfoValueResizeBox3)
        Me.InfoGroupBox.Controls.Add(Me.InfoValueResizeBox2)
        Me.InfoGroupBox.Controls.Add(Me.InfoValueResizeBox1)
        Me.InfoGroupBox.Controls.Add(Me.PlusButton)
        Me.InfoGroupBox.Controls.Add(Me.InfoPromptTextBox7)
        Me.InfoGroupBox.Controls.Add(Me.InfoPromptTextBox6)
        Me.InfoGroupBox.Controls.Add(Me.InfoPromptTextBox5)
        Me.InfoGroupBox.Controls.Add(Me.InfoPromptTextBox4)
        Me.InfoGroupBox.Controls.Add(Me.InfoPromptTextBox3)
        Me.InfoGroupBox.Controls.Add(Me.InfoPromptTextBox2)
        Me.InfoGroupBox.Controls.Add(Me.InfoPromptTextBox1)
        Me.InfoGroupBox.Controls.Add(Me.InfoValueTextBox7)
        Me.InfoGroupBox.Controls.Add(Me.InfoValueTextBox6)
        Me.InfoGroupBox.Controls.Add(Me.InfoValueTextBox5)
        Me.InfoGroupBox.Controls.Add(Me.InfoValueTextBox4)
        Me.InfoGroupBox.Controls.Add(Me.InfoValueTextBox3)
        Me.InfoGroupBox.Controls.Add(Me.InfoValueTextBox1)
        Me.InfoGroupBox.Controls.Add(Me.InfoValueTextBox2)
        Me.InfoGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoGroupBox.Location = New System.Drawing.Point(12, 170)
        Me.InfoGroupBox.Name = "InfoGroupBox"
        Me.InfoGroupBox.Size = New System.Drawing.Size(616, 188)
        Me.InfoGroupBox.TabIndex = 3
        Me.InfoGroupBox.TabStop = False
        Me.InfoGroupBox.Text = "Notepad Information"
        '
        'GroupBoxContextMenuStrip
        '
        Me.GroupBoxContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToolStripMenuItem})
        Me.GroupBoxContextMenuStrip.Name = "GroupBoxContextMenuStrip"
        Me.GroupBoxContextMenuStrip.Size = New System.Drawing.Size(97, 26)
        '
        'AddToolStripMenuItem
        '
        Me.AddToolStripMenuItem.Name = "AddToolStripMenuItem"
        Me.AddToolStripMenuItem.Size = New System.Drawing.Size(96, 22)
        Me.AddToolStripMenuItem.Text = "Add"
        '
        'InfoValueResizeBox7
        '
        Me.InfoValueResizeBox7.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.InfoValueResizeBox7.Image = Global.DrameNex.My.Resources.Resources.Resize_box
        Me.InfoValueResizeBox7.Location = New System.Drawing.Point(568, 160)
        Me.InfoValueResizeBox7.Name = "InfoValueResizeBox7"
        Me.InfoValueResizeBox7.Size = New System.Drawing.Size(7, 7)
        Me.InfoValueResizeBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InfoValueResizeBox7.TabIndex = 21
        Me.InfoValueResizeBox7.TabStop = False
        '
        'InfoValueResizeBox6
        '
        Me.InfoValueResizeBox6.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.InfoValueResizeBox6.Image = Global.DrameNex.My.Resources.Resources.Resize_box
        Me.InfoValueResizeBox6.Location = New System.Drawing.Point(568, 138)
        Me.InfoValueResizeBox6.Name = "InfoValueResizeBox6"
        Me.InfoValueResizeBox6.Size = New System.Drawing.Size(7, 7)
        Me.InfoValueResizeBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InfoValueResizeBox6.TabIndex = 20
        Me.InfoValueResizeBox6.TabStop = False
        '
        'InfoValueResizeBox5
        '
        Me.InfoValueResizeBox5.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.InfoValueResizeBox5.Image = Global.DrameNex.My.Resources.Resources.Resize_box
        Me.InfoValueResizeBox5.Location = New System.Drawing.Point(568, 116)
        Me.InfoValueResizeBox5.Name = "InfoValueResizeBox5"
        Me.InfoValueResizeBox5.Size = New System.Drawing.Size(7, 7)
        Me.InfoValueResizeBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InfoValueResizeBox5.TabIndex = 19
        Me.InfoValueResizeBox5.TabStop = False
        '
        'InfoValueResizeBox4
        '
        Me.InfoValueResizeBox4.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.InfoValueResizeBox4.Image = Global.DrameNex.My.Resources.Resources.Resize_box
        Me.InfoValueResizeBox4.Location = New System.Drawing.Point(568, 94)
        Me.InfoValueResizeBox4.Name = "InfoValueResizeBox4"
        Me.InfoValueResizeBox4.Size = New System.Drawing.Size(7, 7)
        Me.InfoValueResizeBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InfoValueResizeBox4.TabIndex = 18
        Me.InfoValueResizeBox4.TabStop = False
        '
        'InfoValueResizeBox3
        '
        Me.InfoValueResizeBox3.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.InfoValueResizeBox3.Image = Global.DrameNex.My.Resources.Resources.Resize_box
        Me.InfoValueResizeBox3.Location = New System.Drawing.Point(568, 72)
        Me.InfoValueResizeBox3.Name = "InfoValueResizeBox3"
        Me.InfoValueResizeBox3.Size = New System.Drawing.Size(7, 7)
        Me.InfoValueResizeBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InfoValueResizeBox3.TabIndex = 17
        Me.InfoValueResizeBox3.TabStop = False
        '
        'InfoValueResizeBox2
        '
        Me.InfoValueResizeBox2.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.InfoValueResizeBox2.Image = Global.DrameNex.My.Resources.Resources.Resize_box
        Me.InfoValueResizeBox2.Location = New System.Drawing.Point(568, 50)
        Me.InfoValueResizeBox2.Name = "InfoValueResizeBox2"
        Me.InfoValueResizeBox2.Size = New System.Drawing.Size(7, 7)
        Me.InfoValueResizeBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InfoValueResizeBox2.TabIndex = 16
        Me.InfoValueResizeBox2.TabStop = False
        '
        'InfoValueResizeBox1
        '
        Me.InfoValueResizeBox1.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.InfoValueResizeBox1.Image = Global.DrameNex.My.Resources.Resources.Resize_box
        Me.InfoValueResizeBox1.Location = New System.Drawing.Point(568, 28)
        Me.InfoValueResizeBox1.Name = "InfoValueResizeBox1"
        Me.InfoValueResizeBox1.Size = New System.Drawing.Size(7, 7)
        Me.InfoValueResizeBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InfoValueResizeBox1.TabIndex = 15
        Me.InfoValueResizeBox1.TabStop = False
        '
        'PlusButton
        '
        Me.PlusButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlusButton.Location = New System.Drawing.Point(581, 50)
        Me.PlusButton.Name = "PlusButton"
        Me.PlusButton.Size = New System.Drawing.Size(23, 23)
        Me.PlusButton.TabIndex = 14
        Me.PlusButton.Text = "+"
        Me.PlusButton.UseVisualStyleBackColor = True
        '
        'InfoPromptTextBox7
        '
        Me.InfoPromptTextBox7.BackColor = System.Drawing.Color.LightGray
        Me.InfoPromptTextBox7.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.InfoPromptTextBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoPromptTextBox7.Location = New System.Drawing.Point(14, 153)
        Me.InfoPromptTextBox7.Name = "InfoPromptTextBox7"
        Me.InfoPromptTextBox7.Size = New System.Drawing.Size(110, 20)
        Me.InfoPromptTextBox7.TabIndex = 12
        Me.InfoPromptTextBox7.Tag = ""
        Me.InfoPromptTextBox7.Text = "7"
        Me.InfoPromptTextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBoxContextMenuStrip
        '
        Me.TextBoxContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditableToolStripMenuItem, Me.ReadOnlyToolStripMenuItem, Me.HiddenToolStripMenuItem, Me.TBToolStripSeparator1, Me.ShadowToolStripMenuItem, Me.TBToolStripSeparator2, Me.InsertToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.MoveUpToolStripMenuItem, Me.MoveDownToolStripMenuItem})
        Me.TextBoxContextMenuStrip.Name = "ContextMenuStrip1"
        Me.TextBoxContextMenuStrip.ShowCheckMargin = True
        Me.TextBoxContextMenuStrip.ShowImageMargin = False
        Me.TextBoxContextMenuStrip.Size = New System.Drawing.Size(139, 192)
        '
        'EditableToolStripMenuItem
        '
        Me.EditableToolStripMenuItem.Name = "EditableToolStripMenuItem"
        Me.EditableToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.EditableToolStripMenuItem.Text = "Editable"
        '
        'ReadOnlyToolStripMenuItem
        '
        Me.ReadOnlyToolStripMenuItem.Name = "ReadOnlyToolStripMenuItem"
        Me.ReadOnlyToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.ReadOnlyToolStripMenuItem.Text = "Read Only"
        '
        'HiddenToolStripMenuItem
        '
        Me.HiddenToolStripMenuItem.Name = "HiddenToolStripMenuItem"
        Me.HiddenToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.HiddenToolStripMenuItem.Text = "Hidden"
        '
        'TBToolStripSeparator1
        '
        Me.TBToolStripSeparator1.Name = "TBToolStripSeparator1"
        Me.TBToolStripSeparator1.Size = New System.Drawing.Size(135, 6)
        '
        'ShadowToolStripMenuItem
        '
        Me.ShadowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShadowNoneToolStripMenuItem, Me.ShadowChannel1ToolStripMenuItem, Me.ShadowChannel2ToolStripMenuItem, Me.ShadowChannel3ToolStripMenuItem, Me.ShadowChannel4ToolStripMenuItem, Me.ShadowChannel5ToolStripMenuItem, Me.ShadowChannel6ToolStripMenuItem, Me.ShadowChannel7ToolStripMenuItem, Me.ShadowChannel8ToolStripMenuItem})
        Me.ShadowToolStripMenuItem.Name = "ShadowToolStripMenuItem"
        Me.ShadowToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.ShadowToolStripMenuItem.Text = "Shadow"
        '
        'ShadowNoneToolStripMenuItem
        '
        Me.ShadowNoneToolStripMenuItem.Name = "ShadowNoneToolStripMenuItem"
        Me.ShadowNoneToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.ShadowNoneToolStripMenuItem.Text = "None"
        '
        'ShadowChannel1ToolStripMenuItem
        '
        Me.ShadowChannel1ToolStripMenuItem.Name = "ShadowChannel1ToolStripMenuItem"
        Me.ShadowChannel1ToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.ShadowChannel1ToolStripMenuItem.Text = "Channel 1"
        '
        'ShadowChannel2ToolStripMenuItem
        '
        Me.ShadowChannel2ToolStripMenuItem.Name = "ShadowChannel2ToolStripMenuItem"
        Me.ShadowChannel2ToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.ShadowChannel2ToolStripMenuItem.Text = "Channel 2"
        '
        'ShadowChannel3ToolStripMenuItem
        '
        Me.ShadowChannel3ToolStripMenuItem.Name = "ShadowChannel3ToolStripMenuItem"
        Me.ShadowChannel3ToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.ShadowChannel3ToolStripMenuItem.Text = "Channel 3"
        '
        'ShadowChannel4ToolStripMenuItem
        '
        Me.ShadowChannel4ToolStripMenuItem.Name = "ShadowChannel4ToolStripMenuItem"
        Me.ShadowChannel4ToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.ShadowChannel4ToolStripMenuItem.Text = "Channel 4"
        '
        'ShadowChannel5ToolStripMenuItem
        '
        Me.ShadowChannel5ToolStripMenuItem.Name = "ShadowChannel5ToolStripMenuItem"
        Me.ShadowChannel5ToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.ShadowChannel5ToolStripMenuItem.Text = "Channel 5"
        '
        'ShadowChannel6ToolStripMenuItem
        '
        Me.ShadowChannel6ToolStripMenuItem.Name = "ShadowChannel6ToolStripMenuItem"
        Me.ShadowChannel6ToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.ShadowChannel6ToolStripMenuItem.Text = "Channel 6"
        '
        'ShadowChannel7ToolStripMenuItem
        '
        Me.ShadowChannel7ToolStripMenuItem.Name = "ShadowChannel7ToolStripMenuItem"
        Me.ShadowChannel7ToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.ShadowChannel7ToolStripMenuItem.Text = "Channel 7"
        '
        'ShadowChannel8ToolStripMenuItem
        '
        Me.ShadowChannel8ToolStripMenuItem.Name = "ShadowChannel8ToolStripMenuItem"
        Me.ShadowChannel8ToolStripMenuItem.Size = New System.Drawing.Size(127, 22)
        Me.ShadowChannel8ToolStripMenuItem.Text = "Channel 8"
        '
        'TBToolStripSeparator2
        '
        Me.TBToolStripSeparator2.Name = "TBToolStripSeparator2"
        Me.TBToolStripSeparator2.Size = New System.Drawing.Size(135, 6)
        '
        'InsertToolStripMenuItem
        '
        Me.InsertToolStripMenuItem.Name = "InsertToolStripMenuItem"
        Me.InsertToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.InsertToolStripMenuItem.Text = "Insert"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'MoveUpToolStripMenuItem
        '
        Me.MoveUpToolStripMenuItem.Name = "MoveUpToolStripMenuItem"
        Me.MoveUpToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.MoveUpToolStripMenuItem.Text = "Move Up"
        '
        'MoveDownToolStripMenuItem
        '
        Me.MoveDownToolStripMenuItem.Name = "MoveDownToolStripMenuItem"
        Me.MoveDownToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.MoveDownToolStripMenuItem.Text = "Move Down"
        '
        'InfoPromptTextBox6
        '
        Me.InfoPromptTextBox6.BackColor = System.Drawing.Color.LightGray
        Me.InfoPromptTextBox6.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.InfoPromptTextBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoPromptTextBox6.Location = New System.Drawing.Point(14, 131)
        Me.InfoPromptTextBox6.Name = "InfoPromptTextBox6"
        Me.InfoPromptTextBox6.Size = New System.Drawing.Size(110, 20)
        Me.InfoPromptTextBox6.TabIndex = 10
        Me.InfoPromptTextBox6.Tag = ""
        Me.InfoPromptTextBox6.Text = "6"
        Me.InfoPromptTextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'InfoPromptTextBox5
        '
        Me.InfoPromptTextBox5.BackColor = System.Drawing.Color.LightGray
        Me.InfoPromptTextBox5.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.InfoPromptTextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoPromptTextBox5.Location = New System.Drawing.Point(14, 109)
        Me.InfoPromptTextBox5.Name = "InfoPromptTextBox5"
        Me.InfoPromptTextBox5.Size = New System.Drawing.Size(110, 20)
        Me.InfoPromptTextBox5.TabIndex = 8
        Me.InfoPromptTextBox5.Tag = ""
        Me.InfoPromptTextBox5.Text = "5"
        Me.InfoPromptTextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'InfoPromptTextBox4
        '
        Me.InfoPromptTextBox4.BackColor = System.Drawing.Color.LightGray
        Me.InfoPromptTextBox4.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.InfoPromptTextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoPromptTextBox4.Location = New System.Drawing.Point(14, 87)
        Me.InfoPromptTextBox4.Name = "InfoPromptTextBox4"
        Me.InfoPromptTextBox4.Size = New System.Drawing.Size(110, 20)
        Me.InfoPromptTextBox4.TabIndex = 6
        Me.InfoPromptTextBox4.Tag = ""
        Me.InfoPromptTextBox4.Text = "4"
        Me.InfoPromptTextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'InfoPromptTextBox3
        '
        Me.InfoPromptTextBox3.BackColor = System.Drawing.Color.LightGray
        Me.InfoPromptTextBox3.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.InfoPromptTextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoPromptTextBox3.Location = New System.Drawing.Point(14, 65)
        Me.InfoPromptTextBox3.Name = "InfoPromptTextBox3"
        Me.InfoPromptTextBox3.Size = New System.Drawing.Size(110, 20)
        Me.InfoPromptTextBox3.TabIndex = 4
        Me.InfoPromptTextBox3.Tag = ""
        Me.InfoPromptTextBox3.Text = "3"
        Me.InfoPromptTextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'InfoPromptTextBox2
        '
        Me.InfoPromptTextBox2.BackColor = System.Drawing.Color.LightGray
        Me.InfoPromptTextBox2.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.InfoPromptTextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoPromptTextBox2.Location = New System.Drawing.Point(14, 43)
        Me.InfoPromptTextBox2.Name = "InfoPromptTextBox2"
        Me.InfoPromptTextBox2.Size = New System.Drawing.Size(110, 20)
        Me.InfoPromptTextBox2.TabIndex = 2
        Me.InfoPromptTextBox2.Tag = ""
        Me.InfoPromptTextBox2.Text = "2"
        Me.InfoPromptTextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'InfoPromptTextBox1
        '
        Me.InfoPromptTextBox1.BackColor = System.Drawing.Color.LightGray
        Me.InfoPromptTextBox1.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.InfoPromptTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoPromptTextBox1.Location = New System.Drawing.Point(14, 21)
        Me.InfoPromptTextBox1.Name = "InfoPromptTextBox1"
        Me.InfoPromptTextBox1.Size = New System.Drawing.Size(110, 20)
        Me.InfoPromptTextBox1.TabIndex = 0
        Me.InfoPromptTextBox1.Tag = ""
        Me.InfoPromptTextBox1.Text = "1"
        Me.InfoPromptTextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'InfoValueTextBox7
        '
        Me.InfoValueTextBox7.BackColor = System.Drawing.SystemColors.Window
        Me.InfoValueTextBox7.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.InfoValueTextBox7.Location = New System.Drawing.Point(123, 153)
        Me.InfoValueTextBox7.Name = "InfoValueTextBox7"
        Me.InfoValueTextBox7.Size = New System.Drawing.Size(447, 20)
        Me.InfoValueTextBox7.TabIndex = 13
        Me.InfoValueTextBox7.Tag = ""
        '
        'InfoValueTextBox6
        '
        Me.InfoValueTextBox6.BackColor = System.Drawing.SystemColors.Window
        Me.InfoValueTextBox6.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.InfoValueTextBox6.Location = New System.Drawing.Point(123, 131)
        Me.InfoValueTextBox6.Name = "InfoValueTextBox6"
        Me.InfoValueTextBox6.Size = New System.Drawing.Size(447, 20)
        Me.InfoValueTextBox6.TabIndex = 11
        Me.InfoValueTextBox6.Tag = ""
        '
        'InfoValueTextBox5
        '
        Me.InfoValueTextBox5.BackColor = System.Drawing.SystemColors.Window
        Me.InfoValueTextBox5.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.InfoValueTextBox5.Location = New System.Drawing.Point(123, 109)
        Me.InfoValueTextBox5.Name = "InfoValueTextBox5"
        Me.InfoValueTextBox5.Size = New System.Drawing.Size(447, 20)
        Me.InfoValueTextBox5.TabIndex = 9
        Me.InfoValueTextBox5.Tag = ""
        '
        'InfoValueTextBox4
        '
        Me.InfoValueTextBox4.BackColor = System.Drawing.SystemColors.Window
        Me.InfoValueTextBox4.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.InfoValueTextBox4.Location = New System.Drawing.Point(123, 87)
        Me.InfoValueTextBox4.Name = "InfoValueTextBox4"
        Me.InfoValueTextBox4.Size = New System.Drawing.Size(447, 20)
        Me.InfoValueTextBox4.TabIndex = 7
        Me.InfoValueTextBox4.Tag = ""
        '
        'InfoValueTextBox3
        '
        Me.InfoValueTextBox3.BackColor = System.Drawing.SystemColors.Window
        Me.InfoValueTextBox3.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.InfoValueTextBox3.Location = New System.Drawing.Point(123, 65)
        Me.InfoValueTextBox3.Name = "InfoValueTextBox3"
        Me.InfoValueTextBox3.Size = New System.Drawing.Size(447, 20)
        Me.InfoValueTextBox3.TabIndex = 5
        Me.InfoValueTextBox3.Tag = ""
        '
        'InfoValueTextBox1
        '
        Me.InfoValueTextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.InfoValueTextBox1.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.InfoValueTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoValueTextBox1.Location = New System.Drawing.Point(123, 21)
        Me.InfoValueTextBox1.Name = "InfoValueTextBox1"
        Me.InfoValueTextBox1.Size = New System.Drawing.Size(447, 20)
        Me.InfoValueTextBox1.TabIndex = 1
        Me.InfoValueTextBox1.Tag = ""
        '
        'InfoValueTextBox2
        '
        Me.InfoValueTextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.InfoValueTextBox2.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.InfoValueTextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoValueTextBox2.Location = New System.Drawing.Point(123, 43)
        Me.InfoValueTextBox2.Name = "InfoValueTextBox2"
        Me.InfoValueTextBox2.Size = New System.Drawing.Size(447, 20)
        Me.InfoValueTextBox2.TabIndex = 3
        Me.InfoValueTextBox2.Tag = ""
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.Location = New System.Drawing.Point(542, 370)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 5
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.OKButton.Location = New System.Drawing.Point(461, 370)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 4
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'InputOffsetPromptTextBox
        '
        Me.InputOffsetPromptTextBox.BackColor = System.Drawing.SystemColors.WindowText
        Me.InputOffsetPromptTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.InputOffsetPromptTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputOffsetPromptTextBox.ForeColor = System.Drawing.SystemColors.Window
        Me.InputOffsetPromptTextBox.Location = New System.Drawing.Point(133, 38)
        Me.InputOffsetPromptTextBox.Name = "InputOffsetPromptTextBox"
        Me.InputOffsetPromptTextBox.Size = New System.Drawing.Size(66, 20)
        Me.InputOffsetPromptTextBox.TabIndex = 0
        Me.InputOffsetPromptTextBox.Tag = "9"
        Me.InputOffsetPromptTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'InputOffsetValueTextBox
        '
        Me.InputOffsetValueTextBox.BackColor = System.Drawing.SystemColors.WindowText
        Me.InputOffsetValueTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.InputOffsetValueTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputOffsetValueTextBox.ForeColor = System.Drawing.SystemColors.Window
        Me.InputOffsetValueTextBox.Location = New System.Drawing.Point(198, 38)
        Me.InputOffsetValueTextBox.Name = "InputOffsetValueTextBox"
        Me.InputOffsetValueTextBox.Size = New System.Drawing.Size(66, 20)
        Me.InputOffsetValueTextBox.TabIndex = 1
        Me.InputOffsetValueTextBox.Tag = "10"
        Me.InputOffsetValueTextBox.Text = "0"
        '
        'OutputRangeValueTextBox
        '
        Me.OutputRangeValueTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.OutputRangeValueTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.OutputRangeValueTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputRangeValueTextBox.Location = New System.Drawing.Point(371, 20)
        Me.OutputRangeValueTextBox.MaxLength = 15
        Me.OutputRangeValueTextBox.Name = "OutputRangeValueTextBox"
        Me.OutputRangeValueTextBox.Size = New System.Drawing.Size(66, 20)
        Me.OutputRangeValueTextBox.TabIndex = 3
        Me.OutputRangeValueTextBox.Tag = "4"
        Me.OutputRangeValueTextBox.Text = "100 %"
        '
        'OutputRangePromptTextBox
        '
        Me.OutputRangePromptTextBox.BackColor = System.Drawing.Color.LightGray
        Me.OutputRangePromptTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.OutputRangePromptTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputRangePromptTextBox.Location = New System.Drawing.Point(306, 20)
        Me.OutputRangePromptTextBox.Name = "OutputRangePromptTextBox"
        Me.OutputRangePromptTextBox.Size = New System.Drawing.Size(66, 20)
        Me.OutputRangePromptTextBox.TabIndex = 2
        Me.OutputRangePromptTextBox.Tag = "3"
        Me.OutputRangePromptTextBox.Text = "Range:"
        Me.OutputRangePromptTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'InputRangeValueTextBox
        '
        Me.InputRangeValueTextBox.BackColor = System.Drawing.SystemColors.WindowText
        Me.InputRangeValueTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.InputRangeValueTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputRangeValueTextBox.ForeColor = System.Drawing.SystemColors.Window
        Me.InputRangeValueTextBox.Location = New System.Drawing.Point(371, 56)
        Me.InputRangeValueTextBox.Name = "InputRangeValueTextBox"
        Me.InputRangeValueTextBox.Size = New System.Drawing.Size(66, 20)
        Me.InputRangeValueTextBox.TabIndex = 5
        Me.InputRangeValueTextBox.Tag = "8"
        Me.InputRangeValueTextBox.Text = "3600"
        '
        'InputRangePromptTextBox
        '
        Me.InputRangePromptTextBox.BackColor = System.Drawing.SystemColors.WindowText
        Me.InputRangePromptTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.InputRangePromptTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputRangePromptTextBox.ForeColor = System.Drawing.SystemColors.Window
        Me.InputRangePromptTextBox.Location = New System.Drawing.Point(306, 56)
        Me.InputRangePromptTextBox.Name = "InputRangePromptTextBox"
        Me.InputRangePromptTextBox.Size = New System.Drawing.Size(66, 20)
        Me.InputRangePromptTextBox.TabIndex = 4
        Me.InputRangePromptTextBox.Tag = "7"
        Me.InputRangePromptTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'OutputOffsetValueTextBox
        '
        Me.OutputOffsetValueTextBox.BackColor = System.Drawing.SystemColors.WindowText
        Me.OutputOffsetValueTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.OutputOffsetValueTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputOffsetValueTextBox.ForeColor = System.Drawing.SystemColors.Window
        Me.OutputOffsetValueTextBox.Location = New System.Drawing.Point(533, 38)
        Me.OutputOffsetValueTextBox.Name = "OutputOffsetValueTextBox"
        Me.OutputOffsetValueTextBox.Size = New System.Drawing.Size(66, 20)
        Me.OutputOffsetValueTextBox.TabIndex = 7
        Me.OutputOffsetValueTextBox.Tag = "6"
        Me.OutputOffsetValueTextBox.Text = "0"
        '
        'OutputOffsetPromptTextBox
        '
        Me.OutputOffsetPromptTextBox.BackColor = System.Drawing.SystemColors.WindowText
        Me.OutputOffsetPromptTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.OutputOffsetPromptTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutputOffsetPromptTextBox.ForeColor = System.Drawing.SystemColors.Window
        Me.OutputOffsetPromptTextBox.Location = New System.Drawing.Point(468, 38)
        Me.OutputOffsetPromptTextBox.Name = "OutputOffsetPromptTextBox"
        Me.OutputOffsetPromptTextBox.Size = New System.Drawing.Size(66, 20)
        Me.OutputOffsetPromptTextBox.TabIndex = 6
        Me.OutputOffsetPromptTextBox.Tag = "5"
        Me.OutputOffsetPromptTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'MeasurandValueTextBox
        '
        Me.MeasurandValueTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.MeasurandValueTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.MeasurandValueTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeasurandValueTextBox.Location = New System.Drawing.Point(190, 4)
        Me.MeasurandValueTextBox.Name = "MeasurandValueTextBox"
        Me.MeasurandValueTextBox.Size = New System.Drawing.Size(100, 20)
        Me.MeasurandValueTextBox.TabIndex = 2
        Me.MeasurandValueTextBox.Tag = "2"
        Me.MeasurandValueTextBox.Text = "Flow"
        '
        'MeasurandPromptTextBox
        '
        Me.MeasurandPromptTextBox.BackColor = System.Drawing.Color.LightGray
        Me.MeasurandPromptTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.MeasurandPromptTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeasurandPromptTextBox.Location = New System.Drawing.Point(81, 4)
        Me.MeasurandPromptTextBox.Name = "MeasurandPromptTextBox"
        Me.MeasurandPromptTextBox.Size = New System.Drawing.Size(110, 20)
        Me.MeasurandPromptTextBox.TabIndex = 1
        Me.MeasurandPromptTextBox.Tag = "1"
        Me.MeasurandPromptTextBox.Text = "Ch.3 name:"
        Me.MeasurandPromptTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(4, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Measurand:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'InputOutputRangePanel
        '
        Me.InputOutputRangePanel.Controls.Add(Me.OutputOffsetValueResizeBox)
        Me.InputOutputRangePanel.Controls.Add(Me.InputRangeValueResizeBox)
        Me.InputOutputRangePanel.Controls.Add(Me.OutputRangeValueResizeBox)
        Me.InputOutputRangePanel.Controls.Add(Me.InputOffsetValueResizeBox)
        Me.InputOutputRangePanel.Controls.Add(Me.OutputOffsetValueInfoPictureBox)
        Me.InputOutputRangePanel.Controls.Add(Me.OutputOffsetValueComboBox)
        Me.InputOutputRangePanel.Controls.Add(Me.NonRateCountLabel)
        Me.InputOutputRangePanel.Controls.Add(Me.InputOffsetPromptTextBox)
        Me.InputOutputRangePanel.Controls.Add(Me.InputOffsetValueTextBox)
        Me.InputOutputRangePanel.Controls.Add(Me.OutputRangePromptTextBox)
        Me.InputOutputRangePanel.Controls.Add(Me.OutputRangeValueTextBox)
        Me.InputOutputRangePanel.Controls.Add(Me.InputRangePromptTextBox)
        Me.InputOutputRangePanel.Controls.Add(Me.InputRangeValueTextBox)
        Me.InputOutputRangePanel.Controls.Add(Me.OutputOffsetPromptTextBox)
        Me.InputOutputRangePanel.Controls.Add(Me.OutputOffsetValueTextBox)
        Me.InputOutputRangePanel.Controls.Add(Me.InputOutputRangePictureBox)
        Me.InputOutputRangePanel.Location = New System.Drawing.Point(1, 15)
        Me.InputOutputRangePanel.Name = "InputOutputRangePanel"
        Me.InputOutputRangePanel.Size = New System.Drawing.Size(605, 97)
        Me.InputOutputRangePanel.TabIndex = 0
        '
        'OutputOffsetValueResizeBox
        '
        Me.OutputOffsetValueResizeBox.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.OutputOffsetValueResizeBox.Image = Global.DrameNex.My.Resources.Resources.Resize_box
        Me.OutputOffsetValueResizeBox.Location = New System.Drawing.Point(597, 45)
        Me.OutputOffsetValueResizeBox.Name = "OutputOffsetValueResizeBox"
        Me.OutputOffsetValueResizeBox.Size = New System.Drawing.Size(7, 7)
        Me.OutputOffsetValueResizeBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.OutputOffsetValueResizeBox.TabIndex = 40
        Me.OutputOffsetValueResizeBox.TabStop = False
        Me.OutputOffsetValueResizeBox.Tag = "6"
        '
        'InputRangeValueResizeBox
        '
        Me.InputRangeValueResizeBox.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.InputRangeValueResizeBox.Image = Global.DrameNex.My.Resources.Resources.Resize_box
        Me.InputRangeValueResizeBox.Location = New System.Drawing.Point(435, 63)
        Me.InputRangeValueResizeBox.Name = "InputRangeValueResizeBox"
        Me.InputRangeValueResizeBox.Size = New System.Drawing.Size(7, 7)
        Me.InputRangeValueResizeBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InputRangeValueResizeBox.TabIndex = 39
        Me.InputRangeValueResizeBox.TabStop = False
        Me.InputRangeValueResizeBox.Tag = "8"
        '
        'OutputRangeValueResizeBox
        '
        Me.OutputRangeValueResizeBox.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.OutputRangeValueResizeBox.Image = Global.DrameNex.My.Resources.Resources.Resize_box
        Me.OutputRangeValueResizeBox.Location = New System.Drawing.Point(435, 27)
        Me.OutputRangeValueResizeBox.Name = "OutputRangeValueResizeBox"
        Me.OutputRangeValueResizeBox.Size = New System.Drawing.Size(7, 7)
        Me.OutputRangeValueResizeBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.OutputRangeValueResizeBox.TabIndex = 38
        Me.OutputRangeValueResizeBox.TabStop = False
        Me.OutputRangeValueResizeBox.Tag = "4"
        '
        'InputOffsetValueResizeBox
        '
        Me.InputOffsetValueResizeBox.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.InputOffsetValueResizeBox.Image = Global.DrameNex.My.Resources.Resources.Resize_box
        Me.InputOffsetValueResizeBox.Location = New System.Drawing.Point(262, 45)
        Me.InputOffsetValueResizeBox.Name = "InputOffsetValueResizeBox"
        Me.InputOffsetValueResizeBox.Size = New System.Drawing.Size(7, 7)
        Me.InputOffsetValueResizeBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InputOffsetValueResizeBox.TabIndex = 37
        Me.InputOffsetValueResizeBox.TabStop = False
        Me.InputOffsetValueResizeBox.Tag = "10"
        '
        'OutputOffsetValueInfoPictureBox
        '
        Me.OutputOffsetValueInfoPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.OutputOffsetValueInfoPictureBox.Image = Global.DrameNex.My.Resources.Resources.i_Transparent
        Me.OutputOffsetValueInfoPictureBox.Location = New System.Drawing.Point(508, 64)
        Me.OutputOffsetValueInfoPictureBox.Name = "OutputOffsetValueInfoPictureBox"
        Me.OutputOffsetValueInfoPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.OutputOffsetValueInfoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.OutputOffsetValueInfoPictureBox.TabIndex = 36
        Me.OutputOffsetValueInfoPictureBox.TabStop = False
        '
        'OutputOffsetValueComboBox
        '
        Me.OutputOffsetValueComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.OutputOffsetValueComboBox.FormattingEnabled = True
        Me.OutputOffsetValueComboBox.Items.AddRange(New Object() {"Fixed", "Auto Edit"})
        Me.OutputOffsetValueComboBox.Location = New System.Drawing.Point(532, 63)
        Me.OutputOffsetValueComboBox.Name = "OutputOffsetValueComboBox"
        Me.OutputOffsetValueComboBox.Size = New System.Drawing.Size(67, 21)
        Me.OutputOffsetValueComboBox.TabIndex = 2
        '
        'NonRateCountLabel
        '
        Me.NonRateCountLabel.AutoSize = True
        Me.NonRateCountLabel.Location = New System.Drawing.Point(12, 79)
        Me.NonRateCountLabel.Name = "NonRateCountLabel"
        Me.NonRateCountLabel.Size = New System.Drawing.Size(231, 13)
        Me.NonRateCountLabel.TabIndex = 31
        Me.NonRateCountLabel.Text = "For non-rate Count, RAW INPUT = pulses/hour"
        '
        'InputOutputRangePictureBox
        '
        Me.InputOutputRangePictureBox.Image = CType(resources.GetObject("InputOutputRangePictureBox.Image"), System.Drawing.Image)
        Me.InputOutputRangePictureBox.Location = New System.Drawing.Point(10, 0)
        Me.InputOutputRangePictureBox.Name = "InputOutputRangePictureBox"
        Me.InputOutputRangePictureBox.Size = New System.Drawing.Size(600, 97)
        Me.InputOutputRangePictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.InputOutputRangePictureBox.TabIndex = 30
        Me.InputOutputRangePictureBox.TabStop = False
        '
        'ShaftEncoderRangePanel
        '
        Me.ShaftEncoderRangePanel.Controls.Add(Me.SEOutputOffsetValueResizeBox)
        Me.ShaftEncoderRangePanel.Controls.Add(Me.SEOutputRangeValueResizeBox)
        Me.ShaftEncoderRangePanel.Controls.Add(Me.SEOutputOffsetValueInfoPictureBox)
        Me.ShaftEncoderRangePanel.Controls.Add(Me.SEOutputOffsetValueComboBox)
        Me.ShaftEncoderRangePanel.Controls.Add(Me.SEOutputOffsetValueTextBox)
        Me.ShaftEncoderRangePanel.Controls.Add(Me.SEOutputOffsetPromptTextBox)
        Me.ShaftEncoderRangePanel.Controls.Add(Me.SEOutputRangeValueTextBox)
        Me.ShaftEncoderRangePanel.Controls.Add(Me.SEOutputRangePromptTextBox)
        Me.ShaftEncoderRangePanel.Controls.Add(Me.ShaftEncoderPictureBox)
        Me.ShaftEncoderRangePanel.Location = New System.Drawing.Point(1, 15)
        Me.ShaftEncoderRangePanel.Name = "ShaftEncoderRangePanel"
        Me.ShaftEncoderRangePanel.Size = New System.Drawing.Size(435, 97)
        Me.ShaftEncoderRangePanel.TabIndex = 2
        '
        'SEOutputOffsetValueResizeBox
        '
        Me.SEOutputOffsetValueResizeBox.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.SEOutputOffsetValueResizeBox.Image = Global.DrameNex.My.Resources.Resources.Resize_box
        Me.SEOutputOffsetValueResizeBox.Location = New System.Drawing.Point(427, 45)
        Me.SEOutputOffsetValueResizeBox.Name = "SEOutputOffsetValueResizeBox"
        Me.SEOutputOffsetValueResizeBox.Size = New System.Drawing.Size(7, 7)
        Me.SEOutputOffsetValueResizeBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.SEOutputOffsetValueResizeBox.TabIndex = 40
        Me.SEOutputOffsetValueResizeBox.TabStop = False
        Me.SEOutputOffsetValueResizeBox.Tag = "6"
        '
        'SEOutputRangeValueResizeBox
        '
        Me.SEOutputRangeValueResizeBox.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.SEOutputRangeValueResizeBox.Image = Global.DrameNex.My.Resources.Resources.Resize_box
        Me.SEOutputRangeValueResizeBox.Location = New System.Drawing.Point(265, 27)
        Me.SEOutputRangeValueResizeBox.Name = "SEOutputRangeValueResizeBox"
        Me.SEOutputRangeValueResizeBox.Size = New System.Drawing.Size(7, 7)
        Me.SEOutputRangeValueResizeBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.SEOutputRangeValueResizeBox.TabIndex = 39
        Me.SEOutputRangeValueResizeBox.TabStop = False
        Me.SEOutputRangeValueResizeBox.Tag = "4"
        '
        'SEOutputOffsetValueInfoPictureBox
        '
        Me.SEOutputOffsetValueInfoPictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SEOutputOffsetValueInfoPictureBox.Image = Global.DrameNex.My.Resources.Resources.i_Transparent
        Me.SEOutputOffsetValueInfoPictureBox.Location = New System.Drawing.Point(338, 64)
        Me.SEOutputOffsetValueInfoPictureBox.Name = "SEOutputOffsetValueInfoPictureBox"
        Me.SEOutputOffsetValueInfoPictureBox.Size = New System.Drawing.Size(18, 18)
        Me.SEOutputOffsetValueInfoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.SEOutputOffsetValueInfoPictureBox.TabIndex = 38
        Me.SEOutputOffsetValueInfoPictureBox.TabStop = False
        '
        'SEOutputOffsetValueComboBox
        '
        Me.SEOutputOffsetValueComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SEOutputOffsetValueComboBox.FormattingEnabled = True
        Me.SEOutputOffsetValueComboBox.Items.AddRange(New Object() {"Fixed", "Auto Edit"})
        Me.SEOutputOffsetValueComboBox.Location = New System.Drawing.Point(362, 63)
        Me.SEOutputOffsetValueComboBox.Name = "SEOutputOffsetValueComboBox"
        Me.SEOutputOffsetValueComboBox.Size = New System.Drawing.Size(67, 21)
        Me.SEOutputOffsetValueComboBox.TabIndex = 37
        '
        'SEOutputOffsetValueTextBox
        '
        Me.SEOutputOffsetValueTextBox.BackColor = System.Drawing.SystemColors.WindowText
        Me.SEOutputOffsetValueTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.SEOutputOffsetValueTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SEOutputOffsetValueTextBox.ForeColor = System.Drawing.SystemColors.Window
        Me.SEOutputOffsetValueTextBox.Location = New System.Drawing.Point(363, 38)
        Me.SEOutputOffsetValueTextBox.Name = "SEOutputOffsetValueTextBox"
        Me.SEOutputOffsetValueTextBox.Size = New System.Drawing.Size(66, 20)
        Me.SEOutputOffsetValueTextBox.TabIndex = 3
        Me.SEOutputOffsetValueTextBox.Tag = "6"
        Me.SEOutputOffsetValueTextBox.Text = "0"
        '
        'SEOutputOffsetPromptTextBox
        '
        Me.SEOutputOffsetPromptTextBox.BackColor = System.Drawing.SystemColors.WindowText
        Me.SEOutputOffsetPromptTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.SEOutputOffsetPromptTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SEOutputOffsetPromptTextBox.ForeColor = System.Drawing.SystemColors.Window
        Me.SEOutputOffsetPromptTextBox.Location = New System.Drawing.Point(298, 38)
        Me.SEOutputOffsetPromptTextBox.Name = "SEOutputOffsetPromptTextBox"
        Me.SEOutputOffsetPromptTextBox.Size = New System.Drawing.Size(66, 20)
        Me.SEOutputOffsetPromptTextBox.TabIndex = 2
        Me.SEOutputOffsetPromptTextBox.Tag = "5"
        Me.SEOutputOffsetPromptTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SEOutputRangeValueTextBox
        '
        Me.SEOutputRangeValueTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.SEOutputRangeValueTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.SEOutputRangeValueTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SEOutputRangeValueTextBox.Location = New System.Drawing.Point(201, 20)
        Me.SEOutputRangeValueTextBox.Name = "SEOutputRangeValueTextBox"
        Me.SEOutputRangeValueTextBox.Size = New System.Drawing.Size(66, 20)
        Me.SEOutputRangeValueTextBox.TabIndex = 1
        Me.SEOutputRangeValueTextBox.Tag = "4"
        Me.SEOutputRangeValueTextBox.Text = "100.0 m"
        '
        'SEOutputRangePromptTextBox
        '
        Me.SEOutputRangePromptTextBox.BackColor = System.Drawing.Color.LightGray
        Me.SEOutputRangePromptTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.SEOutputRangePromptTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SEOutputRangePromptTextBox.Location = New System.Drawing.Point(136, 20)
        Me.SEOutputRangePromptTextBox.Name = "SEOutputRangePromptTextBox"
        Me.SEOutputRangePromptTextBox.Size = New System.Drawing.Size(66, 20)
        Me.SEOutputRangePromptTextBox.TabIndex = 0
        Me.SEOutputRangePromptTextBox.Tag = "3"
        Me.SEOutputRangePromptTextBox.Text = "Range:"
        Me.SEOutputRangePromptTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ShaftEncoderPictureBox
        '
        Me.ShaftEncoderPictureBox.Image = CType(resources.GetObject("ShaftEncoderPictureBox.Image"), System.Drawing.Image)
        Me.ShaftEncoderPictureBox.Location = New System.Drawing.Point(10, 0)
        Me.ShaftEncoderPictureBox.Name = "ShaftEncoderPictureBox"
        Me.ShaftEncoderPictureBox.Size = New System.Drawing.Size(423, 72)
        Me.ShaftEncoderPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ShaftEncoderPictureBox.TabIndex = 0
        Me.ShaftEncoderPictureBox.TabStop = False
        '
        'StatePanel
        '
        Me.StatePanel.Controls.Add(Me.StateLowValueResizeBox)
        Me.StatePanel.Controls.Add(Me.StateHighValueResizeBox)
        Me.StatePanel.Controls.Add(Me.Label6)
        Me.StatePanel.Controls.Add(Me.StateLowValueTextBox)
        Me.StatePanel.Controls.Add(Me.StateLowPromptTextBox)
        Me.StatePanel.Controls.Add(Me.Label5)
        Me.StatePanel.Controls.Add(Me.StateHighValueTextBox)
        Me.StatePanel.Controls.Add(Me.StateHighPromptTextBox)
        Me.StatePanel.Location = New System.Drawing.Point(1, 15)
        Me.StatePanel.Name = "StatePanel"
        Me.StatePanel.Size = New System.Drawing.Size(318, 63)
        Me.StatePanel.TabIndex = 4
        '
        'StateLowValueResizeBox
        '
        Me.StateLowValueResizeBox.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.StateLowValueResizeBox.Image = Global.DrameNex.My.Resources.Resources.Resize_box
        Me.StateLowValueResizeBox.Location = New System.Drawing.Point(289, 36)
        Me.StateLowValueResizeBox.Name = "StateLowValueResizeBox"
        Me.StateLowValueResizeBox.Size = New System.Drawing.Size(7, 7)
        Me.StateLowValueResizeBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.StateLowValueResizeBox.TabIndex = 17
        Me.StateLowValueResizeBox.TabStop = False
        Me.StateLowValueResizeBox.Tag = "6"
        '
        'StateHighValueResizeBox
        '
        Me.StateHighValueResizeBox.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.StateHighValueResizeBox.Image = Global.DrameNex.My.Resources.Resources.Resize_box
        Me.StateHighValueResizeBox.Location = New System.Drawing.Point(289, 12)
        Me.StateHighValueResizeBox.Name = "StateHighValueResizeBox"
        Me.StateHighValueResizeBox.Size = New System.Drawing.Size(7, 7)
        Me.StateHighValueResizeBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.StateHighValueResizeBox.TabIndex = 16
        Me.StateHighValueResizeBox.TabStop = False
        Me.StateHighValueResizeBox.Tag = "4"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(5, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "State LOW:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StateLowValueTextBox
        '
        Me.StateLowValueTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.StateLowValueTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.StateLowValueTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StateLowValueTextBox.Location = New System.Drawing.Point(191, 29)
        Me.StateLowValueTextBox.Name = "StateLowValueTextBox"
        Me.StateLowValueTextBox.ReadOnly = True
        Me.StateLowValueTextBox.Size = New System.Drawing.Size(100, 20)
        Me.StateLowValueTextBox.TabIndex = 5
        Me.StateLowValueTextBox.Tag = "6"
        Me.StateLowValueTextBox.Text = "LOW"
        '
        'StateLowPromptTextBox
        '
        Me.StateLowPromptTextBox.BackColor = System.Drawing.Color.LightGray
        Me.StateLowPromptTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.StateLowPromptTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StateLowPromptTextBox.Location = New System.Drawing.Point(82, 29)
        Me.StateLowPromptTextBox.Name = "StateLowPromptTextBox"
        Me.StateLowPromptTextBox.Size = New System.Drawing.Size(110, 20)
        Me.StateLowPromptTextBox.TabIndex = 4
        Me.StateLowPromptTextBox.Tag = "5"
        Me.StateLowPromptTextBox.Text = "LOW:"
        Me.StateLowPromptTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(5, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "State HIGH:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StateHighValueTextBox
        '
        Me.StateHighValueTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.StateHighValueTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.StateHighValueTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StateHighValueTextBox.Location = New System.Drawing.Point(191, 5)
        Me.StateHighValueTextBox.Name = "StateHighValueTextBox"
        Me.StateHighValueTextBox.ReadOnly = True
        Me.StateHighValueTextBox.Size = New System.Drawing.Size(100, 20)
        Me.StateHighValueTextBox.TabIndex = 2
        Me.StateHighValueTextBox.Tag = "4"
        Me.StateHighValueTextBox.Text = "HIGH"
        '
        'StateHighPromptTextBox
        '
        Me.StateHighPromptTextBox.BackColor = System.Drawing.Color.LightGray
        Me.StateHighPromptTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.StateHighPromptTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StateHighPromptTextBox.Location = New System.Drawing.Point(82, 5)
        Me.StateHighPromptTextBox.Name = "StateHighPromptTextBox"
        Me.StateHighPromptTextBox.Size = New System.Drawing.Size(110, 20)
        Me.StateHighPromptTextBox.TabIndex = 1
        Me.StateHighPromptTextBox.Tag = "3"
        Me.StateHighPromptTextBox.Text = "HIGH:"
        Me.StateHighPromptTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'EventCountPanel
        '
        Me.EventCountPanel.Controls.Add(Me.TotalNameValueResizeBox)
        Me.EventCountPanel.Controls.Add(Me.TimeUnitValueResizeBox)
        Me.EventCountPanel.Controls.Add(Me.PulseRateNameValueResizeBox)
        Me.EventCountPanel.Controls.Add(Me.PulseSigValueResizeBox)
        Me.EventCountPanel.Controls.Add(Me.Label10)
        Me.EventCountPanel.Controls.Add(Me.TotalNameValueTextBox)
        Me.EventCountPanel.Controls.Add(Me.TotalNamePromptTextBox)
        Me.EventCountPanel.Controls.Add(Me.Label9)
        Me.EventCountPanel.Controls.Add(Me.TimeUnitValueTextBox)
        Me.EventCountPanel.Controls.Add(Me.TimeUnitPromptTextBox)
        Me.EventCountPanel.Controls.Add(Me.Label8)
        Me.EventCountPanel.Controls.Add(Me.PulseRateNameValueTextBox)
        Me.EventCountPanel.Controls.Add(Me.PulseRateNamePromptTextBox)
        Me.EventCountPanel.Controls.Add(Me.Label7)
        Me.EventCountPanel.Controls.Add(Me.PulseSigValueTextBox)
        Me.EventCountPanel.Controls.Add(Me.PulseSigPromptTextBox)
        Me.EventCountPanel.Location = New System.Drawing.Point(1, 15)
        Me.EventCountPanel.Name = "EventCountPanel"
        Me.EventCountPanel.Size = New System.Drawing.Size(342, 100)
        Me.EventCountPanel.TabIndex = 3
        '
        'TotalNameValueResizeBox
        '
        Me.TotalNameValueResizeBox.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.TotalNameValueResizeBox.Image = Global.DrameNex.My.Resources.Resources.Resize_box
        Me.TotalNameValueResizeBox.Location = New System.Drawing.Point(322, 84)
        Me.TotalNameValueResizeBox.Name = "TotalNameValueResizeBox"
        Me.TotalNameValueResizeBox.Size = New System.Drawing.Size(7, 7)
        Me.TotalNameValueResizeBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.TotalNameValueResizeBox.TabIndex = 19
        Me.TotalNameValueResizeBox.TabStop = False
        '
        'TimeUnitValueResizeBox
        '
        Me.TimeUnitValueResizeBox.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.TimeUnitValueResizeBox.Image = Global.DrameNex.My.Resources.Resources.Resize_box
        Me.TimeUnitValueResizeBox.Location = New System.Drawing.Point(322, 60)
        Me.TimeUnitValueResizeBox.Name = "TimeUnitValueResizeBox"
        Me.TimeUnitValueResizeBox.Size = New System.Drawing.Size(7, 7)
        Me.TimeUnitValueResizeBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.TimeUnitValueResizeBox.TabIndex = 18
        Me.TimeUnitValueResizeBox.TabStop = False
        '
        'PulseRateNameValueResizeBox
        '
        Me.PulseRateNameValueResizeBox.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.PulseRateNameValueResizeBox.Image = Global.DrameNex.My.Resources.Resources.Resize_box
        Me.PulseRateNameValueResizeBox.Location = New System.Drawing.Point(322, 36)
        Me.PulseRateNameValueResizeBox.Name = "PulseRateNameValueResizeBox"
        Me.PulseRateNameValueResizeBox.Size = New System.Drawing.Size(7, 7)
        Me.PulseRateNameValueResizeBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PulseRateNameValueResizeBox.TabIndex = 17
        Me.PulseRateNameValueResizeBox.TabStop = False
        '
        'PulseSigValueResizeBox
        '
        Me.PulseSigValueResizeBox.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.PulseSigValueResizeBox.Image = Global.DrameNex.My.Resources.Resources.Resize_box
        Me.PulseSigValueResizeBox.Location = New System.Drawing.Point(322, 12)
        Me.PulseSigValueResizeBox.Name = "PulseSigValueResizeBox"
        Me.PulseSigValueResizeBox.Size = New System.Drawing.Size(7, 7)
        Me.PulseSigValueResizeBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PulseSigValueResizeBox.TabIndex = 16
        Me.PulseSigValueResizeBox.TabStop = False
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(10, 80)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(99, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Total name:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TotalNameValueTextBox
        '
        Me.TotalNameValueTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.TotalNameValueTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.TotalNameValueTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalNameValueTextBox.Location = New System.Drawing.Point(224, 77)
        Me.TotalNameValueTextBox.MaxLength = 10
        Me.TotalNameValueTextBox.Name = "TotalNameValueTextBox"
        Me.TotalNameValueTextBox.Size = New System.Drawing.Size(100, 20)
        Me.TotalNameValueTextBox.TabIndex = 11
        Me.TotalNameValueTextBox.Tag = "10"
        Me.TotalNameValueTextBox.Text = "Volume"
        '
        'TotalNamePromptTextBox
        '
        Me.TotalNamePromptTextBox.BackColor = System.Drawing.Color.LightGray
        Me.TotalNamePromptTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.TotalNamePromptTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotalNamePromptTextBox.Location = New System.Drawing.Point(115, 77)
        Me.TotalNamePromptTextBox.Name = "TotalNamePromptTextBox"
        Me.TotalNamePromptTextBox.Size = New System.Drawing.Size(110, 20)
        Me.TotalNamePromptTextBox.TabIndex = 10
        Me.TotalNamePromptTextBox.Tag = "9"
        Me.TotalNamePromptTextBox.Text = "Total name:"
        Me.TotalNamePromptTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(10, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(99, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Time unit:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TimeUnitValueTextBox
        '
        Me.TimeUnitValueTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.TimeUnitValueTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.TimeUnitValueTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeUnitValueTextBox.Location = New System.Drawing.Point(224, 53)
        Me.TimeUnitValueTextBox.MaxLength = 10
        Me.TimeUnitValueTextBox.Name = "TimeUnitValueTextBox"
        Me.TimeUnitValueTextBox.Size = New System.Drawing.Size(100, 20)
        Me.TimeUnitValueTextBox.TabIndex = 8
        Me.TimeUnitValueTextBox.Tag = "8"
        Me.TimeUnitValueTextBox.Text = "/hr"
        '
        'TimeUnitPromptTextBox
        '
        Me.TimeUnitPromptTextBox.BackColor = System.Drawing.Color.LightGray
        Me.TimeUnitPromptTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.TimeUnitPromptTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeUnitPromptTextBox.Location = New System.Drawing.Point(115, 53)
        Me.TimeUnitPromptTextBox.Name = "TimeUnitPromptTextBox"
        Me.TimeUnitPromptTextBox.Size = New System.Drawing.Size(110, 20)
        Me.TimeUnitPromptTextBox.TabIndex = 7
        Me.TimeUnitPromptTextBox.Tag = "7"
        Me.TimeUnitPromptTextBox.Text = "Time unit:"
        Me.TimeUnitPromptTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Pulse rate name:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PulseRateNameValueTextBox
        '
        Me.PulseRateNameValueTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.PulseRateNameValueTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.PulseRateNameValueTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PulseRateNameValueTextBox.Location = New System.Drawing.Point(224, 29)
        Me.PulseRateNameValueTextBox.MaxLength = 10
        Me.PulseRateNameValueTextBox.Name = "PulseRateNameValueTextBox"
        Me.PulseRateNameValueTextBox.Size = New System.Drawing.Size(100, 20)
        Me.PulseRateNameValueTextBox.TabIndex = 5
        Me.PulseRateNameValueTextBox.Tag = "6"
        Me.PulseRateNameValueTextBox.Text = "Flowrate"
        '
        'PulseRateNamePromptTextBox
        '
        Me.PulseRateNamePromptTextBox.BackColor = System.Drawing.Color.LightGray
        Me.PulseRateNamePromptTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.PulseRateNamePromptTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PulseRateNamePromptTextBox.Location = New System.Drawing.Point(115, 29)
        Me.PulseRateNamePromptTextBox.Name = "PulseRateNamePromptTextBox"
        Me.PulseRateNamePromptTextBox.Size = New System.Drawing.Size(110, 20)
        Me.PulseRateNamePromptTextBox.TabIndex = 4
        Me.PulseRateNamePromptTextBox.Tag = "5"
        Me.PulseRateNamePromptTextBox.Text = "Rate name:"
        Me.PulseRateNamePromptTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(99, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Pulse significance:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PulseSigValueTextBox
        '
        Me.PulseSigValueTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.PulseSigValueTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.PulseSigValueTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PulseSigValueTextBox.Location = New System.Drawing.Point(224, 5)
        Me.PulseSigValueTextBox.MaxLength = 15
        Me.PulseSigValueTextBox.Name = "PulseSigValueTextBox"
        Me.PulseSigValueTextBox.Size = New System.Drawing.Size(100, 20)
        Me.PulseSigValueTextBox.TabIndex = 2
        Me.PulseSigValueTextBox.Tag = "4"
        Me.PulseSigValueTextBox.Text = "1 cum"
        '
        'PulseSigPromptTextBox
        '
        Me.PulseSigPromptTextBox.BackColor = System.Drawing.Color.LightGray
        Me.PulseSigPromptTextBox.ContextMenuStrip = Me.TextBoxContextMenuStrip
        Me.PulseSigPromptTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PulseSigPromptTextBox.Location = New System.Drawing.Point(115, 5)
        Me.PulseSigPromptTextBox.Name = "PulseSigPromptTextBox"
        Me.PulseSigPromptTextBox.Size = New System.Drawing.Size(110, 20)
        Me.PulseSigPromptTextBox.TabIndex = 1
        Me.PulseSigPromptTextBox.Tag = "3"
        Me.PulseSigPromptTextBox.Text = "1 pulse="
        Me.PulseSigPromptTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ScalingGroupBox
        '
        Me.ScalingGroupBox.Controls.Add(Me.EventCountPanel)
        Me.ScalingGroupBox.Controls.Add(Me.StatePanel)
        Me.ScalingGroupBox.Controls.Add(Me.InputOutputRangePanel)
        Me.ScalingGroupBox.Controls.Add(Me.ShaftEncoderRangePanel)
        Me.ScalingGroupBox.Location = New System.Drawing.Point(12, 39)
        Me.ScalingGroupBox.Name = "ScalingGroupBox"
        Me.ScalingGroupBox.Size = New System.Drawing.Size(616, 125)
        Me.ScalingGroupBox.TabIndex = 2
        Me.ScalingGroupBox.TabStop = False
        Me.ScalingGroupBox.Text = "Scaling"
        '
        'ScaleCountComboBox
        '
        Me.ScaleCountComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ScaleCountComboBox.FormattingEnabled = True
        Me.ScaleCountComboBox.Items.AddRange(New Object() {"Rate", "Non-rate"})
        Me.ScaleCountComboBox.Location = New System.Drawing.Point(133, 4)
        Me.ScaleCountComboBox.Name = "ScaleCountComboBox"
        Me.ScaleCountComboBox.Size = New System.Drawing.Size(69, 21)
        Me.ScaleCountComboBox.TabIndex = 1
        '
        'ScaleCountLabel
        '
        Me.ScaleCountLabel.Location = New System.Drawing.Point(5, 7)
        Me.ScaleCountLabel.Name = "ScaleCountLabel"
        Me.ScaleCountLabel.Size = New System.Drawing.Size(122, 13)
        Me.ScaleCountLabel.TabIndex = 0
        Me.ScaleCountLabel.Text = "Scale Count data as:"
        Me.ScaleCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ScaleCountPanel
        '
        Me.ScaleCountPanel.Controls.Add(Me.ScaleCountLabel)
        Me.ScaleCountPanel.Controls.Add(Me.ScaleCountComboBox)
        Me.ScaleCountPanel.Location = New System.Drawing.Point(413, 8)
        Me.ScaleCountPanel.Name = "ScaleCountPanel"
        Me.ScaleCountPanel.Size = New System.Drawing.Size(212, 28)
        Me.ScaleCountPanel.TabIndex = 1
        '
        'MeasurandPanel
        '
        Me.MeasurandPanel.Controls.Add(Me.Label4)
        Me.MeasurandPanel.Controls.Add(Me.MeasurandPromptTextBox)
        Me.MeasurandPanel.Controls.Add(Me.MeasurandValueTextBox)
        Me.MeasurandPanel.Location = New System.Drawing.Point(12, 8)
        Me.MeasurandPanel.Name = "MeasurandPanel"
        Me.MeasurandPanel.Size = New System.Drawing.Size(301, 28)
        Me.MeasurandPanel.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(19, 375)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Key:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'KeyHiddenLabel
        '
        Me.KeyHiddenLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.KeyHiddenLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KeyHiddenLabel.Location = New System.Drawing.Point(183, 371)
        Me.KeyHiddenLabel.Name = "KeyHiddenLabel"
        Me.KeyHiddenLabel.Size = New System.Drawing.Size(60, 20)
        Me.KeyHiddenLabel.TabIndex = 3
        Me.KeyHiddenLabel.Text = "Hidden"
        Me.KeyHiddenLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KeyReadOnlyLabel
        '
        Me.KeyReadOnlyLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.KeyReadOnlyLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KeyReadOnlyLabel.Location = New System.Drawing.Point(124, 371)
        Me.KeyReadOnlyLabel.Name = "KeyReadOnlyLabel"
        Me.KeyReadOnlyLabel.Size = New System.Drawing.Size(60, 20)
        Me.KeyReadOnlyLabel.TabIndex = 2
        Me.KeyReadOnlyLabel.Text = "Read-only"
        Me.KeyReadOnlyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KeyEditableLabel
        '
        Me.KeyEditableLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.KeyEditableLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.KeyEditableLabel.Location = New System.Drawing.Point(65, 371)
        Me.KeyEditableLabel.Name = "KeyEditableLabel"
        Me.KeyEditableLabel.Size = New System.Drawing.Size(60, 20)
        Me.KeyEditableLabel.TabIndex = 1
        Me.KeyEditableLabel.Text = "Editable"
        Me.KeyEditableLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScalingToolStripStatusLabel, Me.InfoToolStripStatusLabel, Me.DisplayFieldsToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 401)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(641, 24)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ScalingToolStripStatusLabel
        '
        Me.ScalingToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ScalingToolStripStatusLabel.Name = "ScalingToolStripStatusLabel"
        Me.ScalingToolStripStatusLabel.Size = New System.Drawing.Size(49, 19)
        Me.ScalingToolStripStatusLabel.Text = "Scaling"
        '
        'InfoToolStripStatusLabel
        '
        Me.InfoToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.InfoToolStripStatusLabel.Name = "InfoToolStripStatusLabel"
        Me.InfoToolStripStatusLabel.Size = New System.Drawing.Size(32, 19)
        Me.InfoToolStripStatusLabel.Text = "Info"
        '
        'DisplayFieldsToolStripStatusLabel
        '
        Me.DisplayFieldsToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.DisplayFieldsToolStripStatusLabel.Name = "DisplayFieldsToolStripStatusLabel"
        Me.DisplayFieldsToolStripStatusLabel.Size = New System.Drawing.Size(80, 19)
        Me.DisplayFieldsToolStripStatusLabel.Text = "Display fields"
        '
        'EditNotepadForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(641, 425)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.KeyHiddenLabel)
        Me.Controls.Add(Me.KeyEditableLabel)
        Me.Controls.Add(Me.KeyReadOnlyLabel)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.MeasurandPanel)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.ScaleCountPanel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ScalingGroupBox)
        Me.Controls.Add(Me.InfoGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditNotepadForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.InfoGroupBox.ResumeLayout(False)
        Me.InfoGroupBox.PerformLayout()
        Me.GroupBoxContextMenuStrip.ResumeLayout(False)
        CType(Me.InfoValueResizeBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InfoValueResizeBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InfoValueResizeBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InfoValueResizeBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InfoValueResizeBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InfoValueResizeBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InfoValueResizeBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TextBoxContextMenuStrip.ResumeLayout(False)
        Me.InputOutputRangePanel.ResumeLayout(False)
        Me.InputOutputRangePanel.PerformLayout()
        CType(Me.OutputOffsetValueResizeBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InputRangeValueResizeBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OutputRangeValueResizeBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InputOffsetValueResizeBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OutputOffsetValueInfoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InputOutputRangePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ShaftEncoderRangePanel.ResumeLayout(False)
        Me.ShaftEncoderRangePanel.PerformLayout()
        CType(Me.SEOutputOffsetValueResizeBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SEOutputRangeValueResizeBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SEOutputOffsetValueInfoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ShaftEncoderPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatePanel.ResumeLayout(False)
        Me.StatePanel.PerformLayout()
        CType(Me.StateLowValueResizeBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StateHighValueResizeBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EventCountPanel.ResumeLayout(False)
        Me.EventCountPanel.PerformLayout()
        CType(Me.TotalNameValueResizeBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TimeUnitValueResizeBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PulseRateNameValueResizeBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PulseSigValueResizeBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ScalingGroupBox.ResumeLayout(False)
        Me.ScaleCountPanel.ResumeLayout(False)
        Me.MeasurandPanel.ResumeLayout(False)
        Me.MeasurandPanel.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
