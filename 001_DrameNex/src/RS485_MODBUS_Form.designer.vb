Partial Class RS485_MODBUS_Form
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RS485_MODBUS_Form))
        Me.Sensor1ComboBox = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.RLink2ComboBox = New System.Windows.Forms.ComboBox()
        Me.ID1TextBox = New System.Windows.Forms.TextBox()
        Me.Power1ComboBox = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.RLink1ComboBox = New System.Windows.Forms.ComboBox()
        Me.RLink3ComboBox = New System.Windows.Forms.ComboBox()
        Me.RLink4ComboBox = New System.Windows.Forms.ComboBox()
        Me.RLink5ComboBox = New System.Windows.Forms.ComboBox()
        Me.RLink6ComboBox = New System.Windows.Forms.ComboBox()
        Me.RLink7ComboBox = New System.Windows.Forms.ComboBox()
        Me.RLink8ComboBox = New System.Windows.Forms.ComboBox()
        Me.Power2ComboBox = New System.Windows.Forms.ComboBox()
        Me.Power3ComboBox = New System.Windows.Forms.ComboBox()
        Me.Power4ComboBox = New System.Windows.Forms.ComboBox()
        Me.Power5ComboBox = New System.Windows.Forms.ComboBox()
        Me.Power6ComboBox = New System.Windows.Forms.ComboBox()
        Me.Power7ComboBox = New System.Windows.Forms.ComboBox()
        Me.Power8ComboBox = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Index1CheckBox = New System.Windows.Forms.CheckBox()
        Me.Sample1ComboBox = New System.Windows.Forms.ComboBox()
        Me.Scale1ComboBox = New System.Windows.Forms.ComboBox()
        Me.DataType1ComboBox = New System.Windows.Forms.ComboBox()
        Me.Address1TextBox = New System.Windows.Forms.TextBox()
        Me.Command1ComboBox = New System.Windows.Forms.ComboBox()
        Me.ID2TextBox = New System.Windows.Forms.TextBox()
        Me.ID3TextBox = New System.Windows.Forms.TextBox()
        Me.ID4TextBox = New System.Windows.Forms.TextBox()
        Me.ID5TextBox = New System.Windows.Forms.TextBox()
        Me.ID6TextBox = New System.Windows.Forms.TextBox()
        Me.ID7TextBox = New System.Windows.Forms.TextBox()
        Me.ID8TextBox = New System.Windows.Forms.TextBox()
        Me.Sensor2ComboBox = New System.Windows.Forms.ComboBox()
        Me.Sensor3ComboBox = New System.Windows.Forms.ComboBox()
        Me.Sensor4ComboBox = New System.Windows.Forms.ComboBox()
        Me.Sensor5ComboBox = New System.Windows.Forms.ComboBox()
        Me.Sensor6ComboBox = New System.Windows.Forms.ComboBox()
        Me.Sensor7ComboBox = New System.Windows.Forms.ComboBox()
        Me.Sensor8ComboBox = New System.Windows.Forms.ComboBox()
        Me.Command2ComboBox = New System.Windows.Forms.ComboBox()
        Me.Command3ComboBox = New System.Windows.Forms.ComboBox()
        Me.Command4ComboBox = New System.Windows.Forms.ComboBox()
        Me.Command5ComboBox = New System.Windows.Forms.ComboBox()
        Me.Command6ComboBox = New System.Windows.Forms.ComboBox()
        Me.Command7ComboBox = New System.Windows.Forms.ComboBox()
        Me.Command8ComboBox = New System.Windows.Forms.ComboBox()
        Me.Address2TextBox = New System.Windows.Forms.TextBox()
        Me.Address3TextBox = New System.Windows.Forms.TextBox()
        Me.Address4TextBox = New System.Windows.Forms.TextBox()
        Me.Address5TextBox = New System.Windows.Forms.TextBox()
        Me.Address6TextBox = New System.Windows.Forms.TextBox()
        Me.Address7TextBox = New System.Windows.Forms.TextBox()
        Me.Address8TextBox = New System.Windows.Forms.TextBox()
        Me.DataType2ComboBox = New System.Windows.Forms.ComboBox()
        Me.DataType3ComboBox = New System.Windows.Forms.ComboBox()
        Me.DataType4ComboBox = New System.Windows.Forms.ComboBox()
        Me.DataType5ComboBox = New System.Windows.Forms.ComboBox()
        Me.DataType6ComboBox = New System.Windows.Forms.ComboBox()
        Me.DataType8ComboBox = New System.Windows.Forms.ComboBox()
        Me.DataType7ComboBox = New System.Windows.Forms.ComboBox()
        Me.Scale2ComboBox = New System.Windows.Forms.ComboBox()
        Me.Scale3ComboBox = New System.Windows.Forms.ComboBox()
        Me.Scale4ComboBox = New System.Windows.Forms.ComboBox()
        Me.Scale5ComboBox = New System.Windows.Forms.ComboBox()
        Me.Scale6ComboBox = New System.Windows.Forms.ComboBox()
        Me.Scale7ComboBox = New System.Windows.Forms.ComboBox()
        Me.Scale8ComboBox = New System.Windows.Forms.ComboBox()
        Me.Sample2ComboBox = New System.Windows.Forms.ComboBox()
        Me.Sample3ComboBox = New System.Windows.Forms.ComboBox()
        Me.Sample4ComboBox = New System.Windows.Forms.ComboBox()
        Me.Sample5ComboBox = New System.Windows.Forms.ComboBox()
        Me.Sample6ComboBox = New System.Windows.Forms.ComboBox()
        Me.Sample7ComboBox = New System.Windows.Forms.ComboBox()
        Me.Sample8ComboBox = New System.Windows.Forms.ComboBox()
        Me.Index2CheckBox = New System.Windows.Forms.CheckBox()
        Me.Index3CheckBox = New System.Windows.Forms.CheckBox()
        Me.Index4CheckBox = New System.Windows.Forms.CheckBox()
        Me.Index5CheckBox = New System.Windows.Forms.CheckBox()
        Me.Index6CheckBox = New System.Windows.Forms.CheckBox()
        Me.Index7CheckBox = New System.Windows.Forms.CheckBox()
        Me.Index8CheckBox = New System.Windows.Forms.CheckBox()
        Me.SerialRate1ComboBox = New System.Windows.Forms.ComboBox()
        Me.Wakeup1CheckBox = New System.Windows.Forms.CheckBox()
        Me.Wakeup2CheckBox = New System.Windows.Forms.CheckBox()
        Me.SerialRate2ComboBox = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Parity1ComboBox = New System.Windows.Forms.ComboBox()
        Me.Parity2ComboBox = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.CancelButton1 = New System.Windows.Forms.Button()
        Me.CommandTablePanel = New System.Windows.Forms.TableLayoutPanel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.PowerWarning1PictureBox = New System.Windows.Forms.PictureBox()
        Me.PowerWarning2PictureBox = New System.Windows.Forms.PictureBox()
        Me.PowerWarning3PictureBox = New System.Windows.Forms.PictureBox()
        Me.PowerWarning4PictureBox = New System.Windows.Forms.PictureBox()
        Me.PowerWarning5PictureBox = New System.Windows.Forms.PictureBox()
        Me.PowerWarning6PictureBox = New System.Windows.Forms.PictureBox()
        Me.PowerWarning7PictureBox = New System.Windows.Forms.PictureBox()
        Me.PowerWarning8PictureBox = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Signed8CheckBox = New System.Windows.Forms.CheckBox()
        Me.Signed7CheckBox = New System.Windows.Forms.CheckBox()
        Me.Signed6CheckBox = New System.Windows.Forms.CheckBox()
        Me.Signed5CheckBox = New System.Windows.Forms.CheckBox()
        Me.Signed4CheckBox = New System.Windows.Forms.CheckBox()
        Me.Signed3CheckBox = New System.Windows.Forms.CheckBox()
        Me.Signed2CheckBox = New System.Windows.Forms.CheckBox()
        Me.Signed1CheckBox = New System.Windows.Forms.CheckBox()
        Me.BusPanel = New System.Windows.Forms.Panel()
        Me.CommandTablePanel.SuspendLayout()
        CType(Me.PowerWarning1PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PowerWarning2PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PowerWarning3PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PowerWarning4PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PowerWarning5PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PowerWarning6PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PowerWarning7PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PowerWarning8PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.BusPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Sensor1ComboBox
        '
        Me.Sensor1ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Sensor1ComboBox.FormattingEnabled = True
        Me.Sensor1ComboBox.Location = New System.Drawing.Point(208, 45)
        Me.Sensor1ComboBox.Name = "Sensor1ComboBox"
        Me.Sensor1ComboBox.Size = New System.Drawing.Size(124, 21)
        Me.Sensor1ComboBox.TabIndex = 15
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(340, 15)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(54, 13)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "Command"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RLink2ComboBox
        '
        Me.RLink2ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RLink2ComboBox.FormattingEnabled = True
        Me.RLink2ComboBox.Location = New System.Drawing.Point(71, 72)
        Me.RLink2ComboBox.Name = "RLink2ComboBox"
        Me.RLink2ComboBox.Size = New System.Drawing.Size(36, 21)
        Me.RLink2ComboBox.TabIndex = 23
        '
        'ID1TextBox
        '
        Me.ID1TextBox.Location = New System.Drawing.Point(171, 45)
        Me.ID1TextBox.MaxLength = 3
        Me.ID1TextBox.Name = "ID1TextBox"
        Me.ID1TextBox.Size = New System.Drawing.Size(30, 20)
        Me.ID1TextBox.TabIndex = 14
        Me.ID1TextBox.Text = "247"
        Me.ID1TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Power1ComboBox
        '
        Me.Power1ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Power1ComboBox.FormattingEnabled = True
        Me.Power1ComboBox.Location = New System.Drawing.Point(119, 45)
        Me.Power1ComboBox.Name = "Power1ComboBox"
        Me.Power1ComboBox.Size = New System.Drawing.Size(44, 21)
        Me.Power1ComboBox.TabIndex = 13
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(25, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(13, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(177, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "ID"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(123, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Power"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(68, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 26)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "RS-485" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bus"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 26)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "MODBUS" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Channel"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(25, 75)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(13, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "2"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(25, 102)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(13, 13)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "3"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(25, 129)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(13, 13)
        Me.Label14.TabIndex = 44
        Me.Label14.Text = "4"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(25, 156)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(13, 13)
        Me.Label15.TabIndex = 55
        Me.Label15.Text = "5"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(25, 183)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(13, 13)
        Me.Label16.TabIndex = 66
        Me.Label16.Text = "6"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(25, 210)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(13, 13)
        Me.Label17.TabIndex = 77
        Me.Label17.Text = "7"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(25, 237)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(13, 13)
        Me.Label18.TabIndex = 88
        Me.Label18.Text = "8"
        '
        'RLink1ComboBox
        '
        Me.RLink1ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RLink1ComboBox.FormattingEnabled = True
        Me.RLink1ComboBox.Location = New System.Drawing.Point(71, 45)
        Me.RLink1ComboBox.Name = "RLink1ComboBox"
        Me.RLink1ComboBox.Size = New System.Drawing.Size(36, 21)
        Me.RLink1ComboBox.TabIndex = 12
        '
        'RLink3ComboBox
        '
        Me.RLink3ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RLink3ComboBox.FormattingEnabled = True
        Me.RLink3ComboBox.Location = New System.Drawing.Point(71, 99)
        Me.RLink3ComboBox.Name = "RLink3ComboBox"
        Me.RLink3ComboBox.Size = New System.Drawing.Size(36, 21)
        Me.RLink3ComboBox.TabIndex = 34
        '
        'RLink4ComboBox
        '
        Me.RLink4ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RLink4ComboBox.FormattingEnabled = True
        Me.RLink4ComboBox.Location = New System.Drawing.Point(71, 126)
        Me.RLink4ComboBox.Name = "RLink4ComboBox"
        Me.RLink4ComboBox.Size = New System.Drawing.Size(36, 21)
        Me.RLink4ComboBox.TabIndex = 45
        '
        'RLink5ComboBox
        '
        Me.RLink5ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RLink5ComboBox.FormattingEnabled = True
        Me.RLink5ComboBox.Location = New System.Drawing.Point(71, 153)
        Me.RLink5ComboBox.Name = "RLink5ComboBox"
        Me.RLink5ComboBox.Size = New System.Drawing.Size(36, 21)
        Me.RLink5ComboBox.TabIndex = 56
        '
        'RLink6ComboBox
        '
        Me.RLink6ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RLink6ComboBox.FormattingEnabled = True
        Me.RLink6ComboBox.Location = New System.Drawing.Point(71, 180)
        Me.RLink6ComboBox.Name = "RLink6ComboBox"
        Me.RLink6ComboBox.Size = New System.Drawing.Size(36, 21)
        Me.RLink6ComboBox.TabIndex = 67
        '
        'RLink7ComboBox
        '
        Me.RLink7ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RLink7ComboBox.FormattingEnabled = True
        Me.RLink7ComboBox.Location = New System.Drawing.Point(71, 207)
        Me.RLink7ComboBox.Name = "RLink7ComboBox"
        Me.RLink7ComboBox.Size = New System.Drawing.Size(36, 21)
        Me.RLink7ComboBox.TabIndex = 78
        '
        'RLink8ComboBox
        '
        Me.RLink8ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RLink8ComboBox.FormattingEnabled = True
        Me.RLink8ComboBox.Location = New System.Drawing.Point(71, 234)
        Me.RLink8ComboBox.Name = "RLink8ComboBox"
        Me.RLink8ComboBox.Size = New System.Drawing.Size(36, 21)
        Me.RLink8ComboBox.TabIndex = 89
        '
        'Power2ComboBox
        '
        Me.Power2ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Power2ComboBox.FormattingEnabled = True
        Me.Power2ComboBox.Location = New System.Drawing.Point(119, 72)
        Me.Power2ComboBox.Name = "Power2ComboBox"
        Me.Power2ComboBox.Size = New System.Drawing.Size(44, 21)
        Me.Power2ComboBox.TabIndex = 24
        '
        'Power3ComboBox
        '
        Me.Power3ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Power3ComboBox.FormattingEnabled = True
        Me.Power3ComboBox.Location = New System.Drawing.Point(119, 99)
        Me.Power3ComboBox.Name = "Power3ComboBox"
        Me.Power3ComboBox.Size = New System.Drawing.Size(44, 21)
        Me.Power3ComboBox.TabIndex = 35
        '
        'Power4ComboBox
        '
        Me.Power4ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Power4ComboBox.FormattingEnabled = True
        Me.Power4ComboBox.Location = New System.Drawing.Point(118, 126)
        Me.Power4ComboBox.Name = "Power4ComboBox"
        Me.Power4ComboBox.Size = New System.Drawing.Size(44, 21)
        Me.Power4ComboBox.TabIndex = 46
        '
        'Power5ComboBox
        '
        Me.Power5ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Power5ComboBox.FormattingEnabled = True
        Me.Power5ComboBox.Location = New System.Drawing.Point(119, 153)
        Me.Power5ComboBox.Name = "Power5ComboBox"
        Me.Power5ComboBox.Size = New System.Drawing.Size(44, 21)
        Me.Power5ComboBox.TabIndex = 57
        '
        'Power6ComboBox
        '
        Me.Power6ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Power6ComboBox.FormattingEnabled = True
        Me.Power6ComboBox.Location = New System.Drawing.Point(119, 180)
        Me.Power6ComboBox.Name = "Power6ComboBox"
        Me.Power6ComboBox.Size = New System.Drawing.Size(44, 21)
        Me.Power6ComboBox.TabIndex = 68
        '
        'Power7ComboBox
        '
        Me.Power7ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Power7ComboBox.FormattingEnabled = True
        Me.Power7ComboBox.Location = New System.Drawing.Point(118, 207)
        Me.Power7ComboBox.Name = "Power7ComboBox"
        Me.Power7ComboBox.Size = New System.Drawing.Size(44, 21)
        Me.Power7ComboBox.TabIndex = 79
        '
        'Power8ComboBox
        '
        Me.Power8ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Power8ComboBox.FormattingEnabled = True
        Me.Power8ComboBox.Location = New System.Drawing.Point(119, 234)
        Me.Power8ComboBox.Name = "Power8ComboBox"
        Me.Power8ComboBox.Size = New System.Drawing.Size(44, 21)
        Me.Power8ComboBox.TabIndex = 90
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(758, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Index"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(697, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Sample"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(638, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Scale"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(499, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Data Type"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(403, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Address"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(250, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Sensor"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Index1CheckBox
        '
        Me.Index1CheckBox.AutoSize = True
        Me.Index1CheckBox.Location = New System.Drawing.Point(767, 48)
        Me.Index1CheckBox.Name = "Index1CheckBox"
        Me.Index1CheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Index1CheckBox.TabIndex = 21
        Me.Index1CheckBox.UseVisualStyleBackColor = True
        '
        'Sample1ComboBox
        '
        Me.Sample1ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Sample1ComboBox.FormattingEnabled = True
        Me.Sample1ComboBox.Location = New System.Drawing.Point(691, 45)
        Me.Sample1ComboBox.Name = "Sample1ComboBox"
        Me.Sample1ComboBox.Size = New System.Drawing.Size(55, 21)
        Me.Sample1ComboBox.TabIndex = 20
        '
        'Scale1ComboBox
        '
        Me.Scale1ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Scale1ComboBox.FormattingEnabled = True
        Me.Scale1ComboBox.Location = New System.Drawing.Point(626, 45)
        Me.Scale1ComboBox.Name = "Scale1ComboBox"
        Me.Scale1ComboBox.Size = New System.Drawing.Size(58, 21)
        Me.Scale1ComboBox.TabIndex = 19
        '
        'DataType1ComboBox
        '
        Me.DataType1ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DataType1ComboBox.FormattingEnabled = True
        Me.DataType1ComboBox.Location = New System.Drawing.Point(459, 45)
        Me.DataType1ComboBox.Name = "DataType1ComboBox"
        Me.DataType1ComboBox.Size = New System.Drawing.Size(137, 21)
        Me.DataType1ComboBox.TabIndex = 18
        '
        'Address1TextBox
        '
        Me.Address1TextBox.Location = New System.Drawing.Point(405, 45)
        Me.Address1TextBox.MaxLength = 5
        Me.Address1TextBox.Name = "Address1TextBox"
        Me.Address1TextBox.Size = New System.Drawing.Size(42, 20)
        Me.Address1TextBox.TabIndex = 17
        Me.Address1TextBox.Text = "65535"
        Me.Address1TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Command1ComboBox
        '
        Me.Command1ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Command1ComboBox.FormattingEnabled = True
        Me.Command1ComboBox.Location = New System.Drawing.Point(349, 45)
        Me.Command1ComboBox.Name = "Command1ComboBox"
        Me.Command1ComboBox.Size = New System.Drawing.Size(35, 21)
        Me.Command1ComboBox.TabIndex = 16
        '
        'ID2TextBox
        '
        Me.ID2TextBox.Location = New System.Drawing.Point(171, 72)
        Me.ID2TextBox.MaxLength = 3
        Me.ID2TextBox.Name = "ID2TextBox"
        Me.ID2TextBox.Size = New System.Drawing.Size(30, 20)
        Me.ID2TextBox.TabIndex = 25
        Me.ID2TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ID3TextBox
        '
        Me.ID3TextBox.Location = New System.Drawing.Point(171, 99)
        Me.ID3TextBox.MaxLength = 3
        Me.ID3TextBox.Name = "ID3TextBox"
        Me.ID3TextBox.Size = New System.Drawing.Size(30, 20)
        Me.ID3TextBox.TabIndex = 36
        Me.ID3TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ID4TextBox
        '
        Me.ID4TextBox.Location = New System.Drawing.Point(171, 126)
        Me.ID4TextBox.MaxLength = 3
        Me.ID4TextBox.Name = "ID4TextBox"
        Me.ID4TextBox.Size = New System.Drawing.Size(30, 20)
        Me.ID4TextBox.TabIndex = 47
        Me.ID4TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ID5TextBox
        '
        Me.ID5TextBox.Location = New System.Drawing.Point(171, 153)
        Me.ID5TextBox.MaxLength = 3
        Me.ID5TextBox.Name = "ID5TextBox"
        Me.ID5TextBox.Size = New System.Drawing.Size(30, 20)
        Me.ID5TextBox.TabIndex = 58
        Me.ID5TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ID6TextBox
        '
        Me.ID6TextBox.Location = New System.Drawing.Point(171, 180)
        Me.ID6TextBox.MaxLength = 3
        Me.ID6TextBox.Name = "ID6TextBox"
        Me.ID6TextBox.Size = New System.Drawing.Size(30, 20)
        Me.ID6TextBox.TabIndex = 69
        Me.ID6TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ID7TextBox
        '
        Me.ID7TextBox.Location = New System.Drawing.Point(171, 207)
        Me.ID7TextBox.MaxLength = 3
        Me.ID7TextBox.Name = "ID7TextBox"
        Me.ID7TextBox.Size = New System.Drawing.Size(30, 20)
        Me.ID7TextBox.TabIndex = 80
        Me.ID7TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ID8TextBox
        '
        Me.ID8TextBox.Location = New System.Drawing.Point(171, 234)
        Me.ID8TextBox.MaxLength = 3
        Me.ID8TextBox.Name = "ID8TextBox"
        Me.ID8TextBox.Size = New System.Drawing.Size(30, 20)
        Me.ID8TextBox.TabIndex = 91
        Me.ID8TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Sensor2ComboBox
        '
        Me.Sensor2ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Sensor2ComboBox.FormattingEnabled = True
        Me.Sensor2ComboBox.Location = New System.Drawing.Point(208, 72)
        Me.Sensor2ComboBox.Name = "Sensor2ComboBox"
        Me.Sensor2ComboBox.Size = New System.Drawing.Size(124, 21)
        Me.Sensor2ComboBox.TabIndex = 26
        '
        'Sensor3ComboBox
        '
        Me.Sensor3ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Sensor3ComboBox.FormattingEnabled = True
        Me.Sensor3ComboBox.Location = New System.Drawing.Point(208, 99)
        Me.Sensor3ComboBox.Name = "Sensor3ComboBox"
        Me.Sensor3ComboBox.Size = New System.Drawing.Size(124, 21)
        Me.Sensor3ComboBox.TabIndex = 37
        '
        'Sensor4ComboBox
        '
        Me.Sensor4ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Sensor4ComboBox.FormattingEnabled = True
        Me.Sensor4ComboBox.Location = New System.Drawing.Point(208, 126)
        Me.Sensor4ComboBox.Name = "Sensor4ComboBox"
        Me.Sensor4ComboBox.Size = New System.Drawing.Size(124, 21)
        Me.Sensor4ComboBox.TabIndex = 48
        '
        'Sensor5ComboBox
        '
        Me.Sensor5ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Sensor5ComboBox.FormattingEnabled = True
        Me.Sensor5ComboBox.Location = New System.Drawing.Point(208, 153)
        Me.Sensor5ComboBox.Name = "Sensor5ComboBox"
        Me.Sensor5ComboBox.Size = New System.Drawing.Size(124, 21)
        Me.Sensor5ComboBox.TabIndex = 59
        '
        'Sensor6ComboBox
        '
        Me.Sensor6ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Sensor6ComboBox.FormattingEnabled = True
        Me.Sensor6ComboBox.Location = New System.Drawing.Point(208, 180)
        Me.Sensor6ComboBox.Name = "Sensor6ComboBox"
        Me.Sensor6ComboBox.Size = New System.Drawing.Size(124, 21)
        Me.Sensor6ComboBox.TabIndex = 70
        '
        'Sensor7ComboBox
        '
        Me.Sensor7ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Sensor7ComboBox.FormattingEnabled = True
        Me.Sensor7ComboBox.Location = New System.Drawing.Point(208, 207)
        Me.Sensor7ComboBox.Name = "Sensor7ComboBox"
        Me.Sensor7ComboBox.Size = New System.Drawing.Size(124, 21)
        Me.Sensor7ComboBox.TabIndex = 81
        '
        'Sensor8ComboBox
        '
        Me.Sensor8ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Sensor8ComboBox.FormattingEnabled = True
        Me.Sensor8ComboBox.Location = New System.Drawing.Point(208, 234)
        Me.Sensor8ComboBox.Name = "Sensor8ComboBox"
        Me.Sensor8ComboBox.Size = New System.Drawing.Size(124, 21)
        Me.Sensor8ComboBox.TabIndex = 92
        '
        'Command2ComboBox
        '
        Me.Command2ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Command2ComboBox.FormattingEnabled = True
        Me.Command2ComboBox.Location = New System.Drawing.Point(349, 72)
        Me.Command2ComboBox.Name = "Command2ComboBox"
        Me.Command2ComboBox.Size = New System.Drawing.Size(35, 21)
        Me.Command2ComboBox.TabIndex = 27
        '
        'Command3ComboBox
        '
        Me.Command3ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Command3ComboBox.FormattingEnabled = True
        Me.Command3ComboBox.Location = New System.Drawing.Point(349, 99)
        Me.Command3ComboBox.Name = "Command3ComboBox"
        Me.Command3ComboBox.Size = New System.Drawing.Size(35, 21)
        Me.Command3ComboBox.TabIndex = 38
        '
        'Command4ComboBox
        '
        Me.Command4ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Command4ComboBox.FormattingEnabled = True
        Me.Command4ComboBox.Location = New System.Drawing.Point(349, 126)
        Me.Command4ComboBox.Name = "Command4ComboBox"
        Me.Command4ComboBox.Size = New System.Drawing.Size(35, 21)
        Me.Command4ComboBox.TabIndex = 49
        '
        'Command5ComboBox
        '
        Me.Command5ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Command5ComboBox.FormattingEnabled = True
        Me.Command5ComboBox.Location = New System.Drawing.Point(349, 153)
        Me.Command5ComboBox.Name = "Command5ComboBox"
        Me.Command5ComboBox.Size = New System.Drawing.Size(35, 21)
        Me.Command5ComboBox.TabIndex = 60
        '
        'Command6ComboBox
        '
        Me.Command6ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Command6ComboBox.FormattingEnabled = True
        Me.Command6ComboBox.Location = New System.Drawing.Point(349, 180)
        Me.Command6ComboBox.Name = "Command6ComboBox"
        Me.Command6ComboBox.Size = New System.Drawing.Size(35, 21)
        Me.Command6ComboBox.TabIndex = 71
        '
        'Command7ComboBox
        '
        Me.Command7ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Command7ComboBox.FormattingEnabled = True
        Me.Command7ComboBox.Location = New System.Drawing.Point(349, 207)
        Me.Command7ComboBox.Name = "Command7ComboBox"
        Me.Command7ComboBox.Size = New System.Drawing.Size(35, 21)
        Me.Command7ComboBox.TabIndex = 82
        '
        'Command8ComboBox
        '
        Me.Command8ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Command8ComboBox.FormattingEnabled = True
        Me.Command8ComboBox.Location = New System.Drawing.Point(349, 234)
        Me.Command8ComboBox.Name = "Command8ComboBox"
        Me.Command8ComboBox.Size = New System.Drawing.Size(35, 21)
        Me.Command8ComboBox.TabIndex = 93
        '
        'Address2TextBox
        '
        Me.Address2TextBox.Location = New System.Drawing.Point(405, 72)
        Me.Address2TextBox.MaxLength = 5
        Me.Address2TextBox.Name = "Address2TextBox"
        Me.Address2TextBox.Size = New System.Drawing.Size(42, 20)
        Me.Address2TextBox.TabIndex = 28
        Me.Address2TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Address3TextBox
        '
        Me.Address3TextBox.Location = New System.Drawing.Point(405, 99)
        Me.Address3TextBox.MaxLength = 5
        Me.Address3TextBox.Name = "Address3TextBox"
        Me.Address3TextBox.Size = New System.Drawing.Size(42, 20)
        Me.Address3TextBox.TabIndex = 39
        Me.Address3TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Address4TextBox
        '
        Me.Address4TextBox.Location = New System.Drawing.Point(405, 126)
        Me.Address4TextBox.MaxLength = 5
        Me.Address4TextBox.Name = "Address4TextBox"
        Me.Address4TextBox.Size = New System.Drawing.Size(42, 20)
        Me.Address4TextBox.TabIndex = 50
        Me.Address4TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Address5TextBox
        '
        Me.Address5TextBox.Location = New System.Drawing.Point(405, 153)
        Me.Address5TextBox.MaxLength = 5
        Me.Address5TextBox.Name = "Address5TextBox"
        Me.Address5TextBox.Size = New System.Drawing.Size(42, 20)
        Me.Address5TextBox.TabIndex = 61
        Me.Address5TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Address6TextBox
        '
        Me.Address6TextBox.Location = New System.Drawing.Point(405, 180)
        Me.Address6TextBox.MaxLength = 5
        Me.Address6TextBox.Name = "Address6TextBox"
        Me.Address6TextBox.Size = New System.Drawing.Size(42, 20)
        Me.Address6TextBox.TabIndex = 72
        Me.Address6TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Address7TextBox
        '
        Me.Address7TextBox.Location = New System.Drawing.Point(405, 207)
        Me.Address7TextBox.MaxLength = 5
        Me.Address7TextBox.Name = "Address7TextBox"
        Me.Address7TextBox.Size = New System.Drawing.Size(42, 20)
        Me.Address7TextBox.TabIndex = 83
        Me.Address7TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Address8TextBox
        '
        Me.Address8TextBox.Location = New System.Drawing.Point(405, 234)
        Me.Address8TextBox.MaxLength = 5
        Me.Address8TextBox.Name = "Address8TextBox"
        Me.Address8TextBox.Size = New System.Drawing.Size(42, 20)
        Me.Address8TextBox.TabIndex = 94
        Me.Address8TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DataType2ComboBox
        '
        Me.DataType2ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DataType2ComboBox.FormattingEnabled = True
        Me.DataType2ComboBox.Location = New System.Drawing.Point(459, 72)
        Me.DataType2ComboBox.Name = "DataType2ComboBox"
        Me.DataType2ComboBox.Size = New System.Drawing.Size(137, 21)
        Me.DataType2ComboBox.TabIndex = 29
        '
        'DataType3ComboBox
        '
        Me.DataType3ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DataType3ComboBox.FormattingEnabled = True
        Me.DataType3ComboBox.Location = New System.Drawing.Point(459, 99)
        Me.DataType3ComboBox.Name = "DataType3ComboBox"
        Me.DataType3ComboBox.Size = New System.Drawing.Size(137, 21)
        Me.DataType3ComboBox.TabIndex = 40
        '
        'DataType4ComboBox
        '
        Me.DataType4ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DataType4ComboBox.FormattingEnabled = True
        Me.DataType4ComboBox.Location = New System.Drawing.Point(459, 126)
        Me.DataType4ComboBox.Name = "DataType4ComboBox"
        Me.DataType4ComboBox.Size = New System.Drawing.Size(137, 21)
        Me.DataType4ComboBox.TabIndex = 51
        '
        'DataType5ComboBox
        '
        Me.DataType5ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DataType5ComboBox.FormattingEnabled = True
        Me.DataType5ComboBox.Location = New System.Drawing.Point(459, 153)
        Me.DataType5ComboBox.Name = "DataType5ComboBox"
        Me.DataType5ComboBox.Size = New System.Drawing.Size(137, 21)
        Me.DataType5ComboBox.TabIndex = 62
        '
        'DataType6ComboBox
        '
        Me.DataType6ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DataType6ComboBox.FormattingEnabled = True
        Me.DataType6ComboBox.Location = New System.Drawing.Point(459, 180)
        Me.DataType6ComboBox.Name = "DataType6ComboBox"
        Me.DataType6ComboBox.Size = New System.Drawing.Size(137, 21)
        Me.DataType6ComboBox.TabIndex = 73
        '
        'DataType8ComboBox
        '
        Me.DataType8ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DataType8ComboBox.FormattingEnabled = True
        Me.DataType8ComboBox.Location = New System.Drawing.Point(459, 234)
        Me.DataType8ComboBox.Name = "DataType8ComboBox"
        Me.DataType8ComboBox.Size = New System.Drawing.Size(137, 21)
        Me.DataType8ComboBox.TabIndex = 95
        '
        'DataType7ComboBox
        '
        Me.DataType7ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DataType7ComboBox.FormattingEnabled = True
        Me.DataType7ComboBox.Location = New System.Drawing.Point(459, 207)
        Me.DataType7ComboBox.Name = "DataType7ComboBox"
        Me.DataType7ComboBox.Size = New System.Drawing.Size(137, 21)
        Me.DataType7ComboBox.TabIndex = 84
        '
        'Scale2ComboBox
        '
        Me.Scale2ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Scale2ComboBox.FormattingEnabled = True
        Me.Scale2ComboBox.Location = New System.Drawing.Point(626, 72)
        Me.Scale2ComboBox.Name = "Scale2ComboBox"
        Me.Scale2ComboBox.Size = New System.Drawing.Size(58, 21)
        Me.Scale2ComboBox.TabIndex = 30
        '
        'Scale3ComboBox
        '
        Me.Scale3ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Scale3ComboBox.FormattingEnabled = True
        Me.Scale3ComboBox.Location = New System.Drawing.Point(626, 99)
        Me.Scale3ComboBox.Name = "Scale3ComboBox"
        Me.Scale3ComboBox.Size = New System.Drawing.Size(58, 21)
        Me.Scale3ComboBox.TabIndex = 41
        '
        'Scale4ComboBox
        '
        Me.Scale4ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Scale4ComboBox.FormattingEnabled = True
        Me.Scale4ComboBox.Location = New System.Drawing.Point(626, 126)
        Me.Scale4ComboBox.Name = "Scale4ComboBox"
        Me.Scale4ComboBox.Size = New System.Drawing.Size(58, 21)
        Me.Scale4ComboBox.TabIndex = 52
        '
        'Scale5ComboBox
        '
        Me.Scale5ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Scale5ComboBox.FormattingEnabled = True
        Me.Scale5ComboBox.Location = New System.Drawing.Point(626, 153)
        Me.Scale5ComboBox.Name = "Scale5ComboBox"
        Me.Scale5ComboBox.Size = New System.Drawing.Size(58, 21)
        Me.Scale5ComboBox.TabIndex = 63
        '
        'Scale6ComboBox
        '
        Me.Scale6ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Scale6ComboBox.FormattingEnabled = True
        Me.Scale6ComboBox.Location = New System.Drawing.Point(626, 180)
        Me.Scale6ComboBox.Name = "Scale6ComboBox"
        Me.Scale6ComboBox.Size = New System.Drawing.Size(58, 21)
        Me.Scale6ComboBox.TabIndex = 74
        '
        'Scale7ComboBox
        '
        Me.Scale7ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Scale7ComboBox.FormattingEnabled = True
        Me.Scale7ComboBox.Location = New System.Drawing.Point(626, 207)
        Me.Scale7ComboBox.Name = "Scale7ComboBox"
        Me.Scale7ComboBox.Size = New System.Drawing.Size(58, 21)
        Me.Scale7ComboBox.TabIndex = 85
        '
        'Scale8ComboBox
        '
        Me.Scale8ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Scale8ComboBox.FormattingEnabled = True
        Me.Scale8ComboBox.Location = New System.Drawing.Point(626, 234)
        Me.Scale8ComboBox.Name = "Scale8ComboBox"
        Me.Scale8ComboBox.Size = New System.Drawing.Size(58, 21)
        Me.Scale8ComboBox.TabIndex = 96
        '
        'Sample2ComboBox
        '
        Me.Sample2ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Sample2ComboBox.FormattingEnabled = True
        Me.Sample2ComboBox.Location = New System.Drawing.Point(691, 72)
        Me.Sample2ComboBox.Name = "Sample2ComboBox"
        Me.Sample2ComboBox.Size = New System.Drawing.Size(55, 21)
        Me.Sample2ComboBox.TabIndex = 31
        '
        'Sample3ComboBox
        '
        Me.Sample3ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Sample3ComboBox.FormattingEnabled = True
        Me.Sample3ComboBox.Location = New System.Drawing.Point(691, 99)
        Me.Sample3ComboBox.Name = "Sample3ComboBox"
        Me.Sample3ComboBox.Size = New System.Drawing.Size(55, 21)
        Me.Sample3ComboBox.TabIndex = 42
        '
        'Sample4ComboBox
        '
        Me.Sample4ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Sample4ComboBox.FormattingEnabled = True
        Me.Sample4ComboBox.Location = New System.Drawing.Point(691, 126)
        Me.Sample4ComboBox.Name = "Sample4ComboBox"
        Me.Sample4ComboBox.Size = New System.Drawing.Size(55, 21)
        Me.Sample4ComboBox.TabIndex = 53
        '
        'Sample5ComboBox
        '
        Me.Sample5ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Sample5ComboBox.FormattingEnabled = True
        Me.Sample5ComboBox.Location = New System.Drawing.Point(691, 153)
        Me.Sample5ComboBox.Name = "Sample5ComboBox"
        Me.Sample5ComboBox.Size = New System.Drawing.Size(55, 21)
        Me.Sample5ComboBox.TabIndex = 64
        '
        'Sample6ComboBox
        '
        Me.Sample6ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Sample6ComboBox.FormattingEnabled = True
        Me.Sample6ComboBox.Location = New System.Drawing.Point(691, 180)
        Me.Sample6ComboBox.Name = "Sample6ComboBox"
        Me.Sample6ComboBox.Size = New System.Drawing.Size(55, 21)
        Me.Sample6ComboBox.TabIndex = 75
        '
        'Sample7ComboBox
        '
        Me.Sample7ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Sample7ComboBox.FormattingEnabled = True
        Me.Sample7ComboBox.Location = New System.Drawing.Point(691, 207)
        Me.Sample7ComboBox.Name = "Sample7ComboBox"
        Me.Sample7ComboBox.Size = New System.Drawing.Size(55, 21)
        Me.Sample7ComboBox.TabIndex = 86
        '
        'Sample8ComboBox
        '
        Me.Sample8ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Sample8ComboBox.FormattingEnabled = True
        Me.Sample8ComboBox.Location = New System.Drawing.Point(691, 234)
        Me.Sample8ComboBox.Name = "Sample8ComboBox"
        Me.Sample8ComboBox.Size = New System.Drawing.Size(55, 21)
        Me.Sample8ComboBox.TabIndex = 97
        '
        'Index2CheckBox
        '
        Me.Index2CheckBox.AutoSize = True
        Me.Index2CheckBox.Location = New System.Drawing.Point(767, 75)
        Me.Index2CheckBox.Name = "Index2CheckBox"
        Me.Index2CheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Index2CheckBox.TabIndex = 32
        Me.Index2CheckBox.UseVisualStyleBackColor = True
        '
        'Index3CheckBox
        '
        Me.Index3CheckBox.AutoSize = True
        Me.Index3CheckBox.Location = New System.Drawing.Point(767, 102)
        Me.Index3CheckBox.Name = "Index3CheckBox"
        Me.Index3CheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Index3CheckBox.TabIndex = 43
        Me.Index3CheckBox.UseVisualStyleBackColor = True
        '
        'Index4CheckBox
        '
        Me.Index4CheckBox.AutoSize = True
        Me.Index4CheckBox.Location = New System.Drawing.Point(767, 129)
        Me.Index4CheckBox.Name = "Index4CheckBox"
        Me.Index4CheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Index4CheckBox.TabIndex = 54
        Me.Index4CheckBox.UseVisualStyleBackColor = True
        '
        'Index5CheckBox
        '
        Me.Index5CheckBox.AutoSize = True
        Me.Index5CheckBox.Location = New System.Drawing.Point(767, 156)
        Me.Index5CheckBox.Name = "Index5CheckBox"
        Me.Index5CheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Index5CheckBox.TabIndex = 65
        Me.Index5CheckBox.UseVisualStyleBackColor = True
        '
        'Index6CheckBox
        '
        Me.Index6CheckBox.AutoSize = True
        Me.Index6CheckBox.Location = New System.Drawing.Point(767, 183)
        Me.Index6CheckBox.Name = "Index6CheckBox"
        Me.Index6CheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Index6CheckBox.TabIndex = 76
        Me.Index6CheckBox.UseVisualStyleBackColor = True
        '
        'Index7CheckBox
        '
        Me.Index7CheckBox.AutoSize = True
        Me.Index7CheckBox.Location = New System.Drawing.Point(767, 210)
        Me.Index7CheckBox.Name = "Index7CheckBox"
        Me.Index7CheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Index7CheckBox.TabIndex = 87
        Me.Index7CheckBox.UseVisualStyleBackColor = True
        '
        'Index8CheckBox
        '
        Me.Index8CheckBox.AutoSize = True
        Me.Index8CheckBox.Location = New System.Drawing.Point(767, 237)
        Me.Index8CheckBox.Name = "Index8CheckBox"
        Me.Index8CheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Index8CheckBox.TabIndex = 98
        Me.Index8CheckBox.UseVisualStyleBackColor = True
        '
        'SerialRate1ComboBox
        '
        Me.SerialRate1ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SerialRate1ComboBox.FormattingEnabled = True
        Me.SerialRate1ComboBox.Location = New System.Drawing.Point(56, 40)
        Me.SerialRate1ComboBox.Name = "SerialRate1ComboBox"
        Me.SerialRate1ComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SerialRate1ComboBox.Size = New System.Drawing.Size(56, 21)
        Me.SerialRate1ComboBox.TabIndex = 4
        '
        'Wakeup1CheckBox
        '
        Me.Wakeup1CheckBox.AutoSize = True
        Me.Wakeup1CheckBox.Location = New System.Drawing.Point(201, 44)
        Me.Wakeup1CheckBox.Name = "Wakeup1CheckBox"
        Me.Wakeup1CheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Wakeup1CheckBox.TabIndex = 5
        Me.Wakeup1CheckBox.UseVisualStyleBackColor = True
        '
        'Wakeup2CheckBox
        '
        Me.Wakeup2CheckBox.AutoSize = True
        Me.Wakeup2CheckBox.Location = New System.Drawing.Point(201, 72)
        Me.Wakeup2CheckBox.Name = "Wakeup2CheckBox"
        Me.Wakeup2CheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Wakeup2CheckBox.TabIndex = 8
        Me.Wakeup2CheckBox.UseVisualStyleBackColor = True
        '
        'SerialRate2ComboBox
        '
        Me.SerialRate2ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SerialRate2ComboBox.FormattingEnabled = True
        Me.SerialRate2ComboBox.Location = New System.Drawing.Point(56, 68)
        Me.SerialRate2ComboBox.Name = "SerialRate2ComboBox"
        Me.SerialRate2ComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SerialRate2ComboBox.Size = New System.Drawing.Size(56, 21)
        Me.SerialRate2ComboBox.TabIndex = 7
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(20, 44)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(13, 13)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "1"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(20, 72)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(13, 13)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "2"
        '
        'Parity1ComboBox
        '
        Me.Parity1ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Parity1ComboBox.FormattingEnabled = True
        Me.Parity1ComboBox.Location = New System.Drawing.Point(119, 40)
        Me.Parity1ComboBox.Name = "Parity1ComboBox"
        Me.Parity1ComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Parity1ComboBox.Size = New System.Drawing.Size(54, 21)
        Me.Parity1ComboBox.TabIndex = 4
        '
        'Parity2ComboBox
        '
        Me.Parity2ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Parity2ComboBox.FormattingEnabled = True
        Me.Parity2ComboBox.Location = New System.Drawing.Point(119, 68)
        Me.Parity2ComboBox.Name = "Parity2ComboBox"
        Me.Parity2ComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Parity2ComboBox.Size = New System.Drawing.Size(54, 21)
        Me.Parity2ComboBox.TabIndex = 4
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(57, 12)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(54, 13)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "Serial rate"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(5, 5)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(43, 26)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "RS-485" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bus"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(184, 5)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(48, 26)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "NULL" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "wake-up"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(131, 12)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(33, 13)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Parity"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OKButton
        '
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKButton.Location = New System.Drawing.Point(659, 349)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 3
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'CancelButton1
        '
        Me.CancelButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelButton1.Location = New System.Drawing.Point(740, 349)
        Me.CancelButton1.Name = "CancelButton1"
        Me.CancelButton1.Size = New System.Drawing.Size(75, 23)
        Me.CancelButton1.TabIndex = 4
        Me.CancelButton1.Text = "Cancel"
        Me.CancelButton1.UseVisualStyleBackColor = True
        '
        'CommandTablePanel
        '
        Me.CommandTablePanel.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.CommandTablePanel.ColumnCount = 1
        Me.CommandTablePanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.CommandTablePanel.Controls.Add(Me.Label28, 0, 0)
        Me.CommandTablePanel.Location = New System.Drawing.Point(347, 281)
        Me.CommandTablePanel.Name = "CommandTablePanel"
        Me.CommandTablePanel.RowCount = 1
        Me.CommandTablePanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.CommandTablePanel.Size = New System.Drawing.Size(148, 32)
        Me.CommandTablePanel.TabIndex = 2
        '
        'Label28
        '
        Me.Label28.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(5, 3)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(137, 26)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "3 = Read Holding Registers" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4 = Read Input Registers"
        '
        'PowerWarning1PictureBox
        '
        Me.PowerWarning1PictureBox.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PowerWarning1PictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PowerWarning1PictureBox.Image = My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.PowerWarning1PictureBox.Location = New System.Drawing.Point(121, 47)
        Me.PowerWarning1PictureBox.Name = "PowerWarning1PictureBox"
        Me.PowerWarning1PictureBox.Size = New System.Drawing.Size(21, 19)
        Me.PowerWarning1PictureBox.TabIndex = 80
        Me.PowerWarning1PictureBox.TabStop = False
        '
        'PowerWarning2PictureBox
        '
        Me.PowerWarning2PictureBox.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PowerWarning2PictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PowerWarning2PictureBox.Image = My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.PowerWarning2PictureBox.Location = New System.Drawing.Point(121, 74)
        Me.PowerWarning2PictureBox.Name = "PowerWarning2PictureBox"
        Me.PowerWarning2PictureBox.Size = New System.Drawing.Size(21, 19)
        Me.PowerWarning2PictureBox.TabIndex = 81
        Me.PowerWarning2PictureBox.TabStop = False
        '
        'PowerWarning3PictureBox
        '
        Me.PowerWarning3PictureBox.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PowerWarning3PictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PowerWarning3PictureBox.Image = My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.PowerWarning3PictureBox.Location = New System.Drawing.Point(121, 101)
        Me.PowerWarning3PictureBox.Name = "PowerWarning3PictureBox"
        Me.PowerWarning3PictureBox.Size = New System.Drawing.Size(21, 19)
        Me.PowerWarning3PictureBox.TabIndex = 82
        Me.PowerWarning3PictureBox.TabStop = False
        '
        'PowerWarning4PictureBox
        '
        Me.PowerWarning4PictureBox.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PowerWarning4PictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PowerWarning4PictureBox.Image = My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.PowerWarning4PictureBox.Location = New System.Drawing.Point(121, 128)
        Me.PowerWarning4PictureBox.Name = "PowerWarning4PictureBox"
        Me.PowerWarning4PictureBox.Size = New System.Drawing.Size(21, 19)
        Me.PowerWarning4PictureBox.TabIndex = 83
        Me.PowerWarning4PictureBox.TabStop = False
        '
        'PowerWarning5PictureBox
        '
        Me.PowerWarning5PictureBox.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PowerWarning5PictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PowerWarning5PictureBox.Image = My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.PowerWarning5PictureBox.Location = New System.Drawing.Point(121, 155)
        Me.PowerWarning5PictureBox.Name = "PowerWarning5PictureBox"
        Me.PowerWarning5PictureBox.Size = New System.Drawing.Size(21, 19)
        Me.PowerWarning5PictureBox.TabIndex = 84
        Me.PowerWarning5PictureBox.TabStop = False
        '
        'PowerWarning6PictureBox
        '
        Me.PowerWarning6PictureBox.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PowerWarning6PictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PowerWarning6PictureBox.Image = My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.PowerWarning6PictureBox.Location = New System.Drawing.Point(121, 182)
        Me.PowerWarning6PictureBox.Name = "PowerWarning6PictureBox"
        Me.PowerWarning6PictureBox.Size = New System.Drawing.Size(21, 19)
        Me.PowerWarning6PictureBox.TabIndex = 85
        Me.PowerWarning6PictureBox.TabStop = False
        '
        'PowerWarning7PictureBox
        '
        Me.PowerWarning7PictureBox.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PowerWarning7PictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PowerWarning7PictureBox.Image = My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.PowerWarning7PictureBox.Location = New System.Drawing.Point(121, 209)
        Me.PowerWarning7PictureBox.Name = "PowerWarning7PictureBox"
        Me.PowerWarning7PictureBox.Size = New System.Drawing.Size(21, 19)
        Me.PowerWarning7PictureBox.TabIndex = 86
        Me.PowerWarning7PictureBox.TabStop = False
        '
        'PowerWarning8PictureBox
        '
        Me.PowerWarning8PictureBox.BackColor = System.Drawing.SystemColors.ControlLight
        Me.PowerWarning8PictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PowerWarning8PictureBox.Image = My.Resources.Resources.WarningTriangle_Red_Transparent
        Me.PowerWarning8PictureBox.Location = New System.Drawing.Point(121, 236)
        Me.PowerWarning8PictureBox.Name = "PowerWarning8PictureBox"
        Me.PowerWarning8PictureBox.Size = New System.Drawing.Size(21, 19)
        Me.PowerWarning8PictureBox.TabIndex = 87
        Me.PowerWarning8PictureBox.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.Signed8CheckBox)
        Me.Panel1.Controls.Add(Me.Signed7CheckBox)
        Me.Panel1.Controls.Add(Me.Signed6CheckBox)
        Me.Panel1.Controls.Add(Me.Signed5CheckBox)
        Me.Panel1.Controls.Add(Me.Signed4CheckBox)
        Me.Panel1.Controls.Add(Me.Signed3CheckBox)
        Me.Panel1.Controls.Add(Me.Signed2CheckBox)
        Me.Panel1.Controls.Add(Me.Signed1CheckBox)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.Index8CheckBox)
        Me.Panel1.Controls.Add(Me.Index7CheckBox)
        Me.Panel1.Controls.Add(Me.PowerWarning1PictureBox)
        Me.Panel1.Controls.Add(Me.Index6CheckBox)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Index5CheckBox)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Index4CheckBox)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Index3CheckBox)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Index2CheckBox)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Index1CheckBox)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Sensor1ComboBox)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.RLink1ComboBox)
        Me.Panel1.Controls.Add(Me.Sample8ComboBox)
        Me.Panel1.Controls.Add(Me.PowerWarning2PictureBox)
        Me.Panel1.Controls.Add(Me.Sample7ComboBox)
        Me.Panel1.Controls.Add(Me.PowerWarning3PictureBox)
        Me.Panel1.Controls.Add(Me.Sample6ComboBox)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Sample5ComboBox)
        Me.Panel1.Controls.Add(Me.PowerWarning4PictureBox)
        Me.Panel1.Controls.Add(Me.Sample4ComboBox)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Sample3ComboBox)
        Me.Panel1.Controls.Add(Me.RLink3ComboBox)
        Me.Panel1.Controls.Add(Me.Sample2ComboBox)
        Me.Panel1.Controls.Add(Me.RLink4ComboBox)
        Me.Panel1.Controls.Add(Me.Sample1ComboBox)
        Me.Panel1.Controls.Add(Me.ID2TextBox)
        Me.Panel1.Controls.Add(Me.PowerWarning8PictureBox)
        Me.Panel1.Controls.Add(Me.ID3TextBox)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.ID4TextBox)
        Me.Panel1.Controls.Add(Me.PowerWarning7PictureBox)
        Me.Panel1.Controls.Add(Me.ID5TextBox)
        Me.Panel1.Controls.Add(Me.Scale8ComboBox)
        Me.Panel1.Controls.Add(Me.ID6TextBox)
        Me.Panel1.Controls.Add(Me.Scale7ComboBox)
        Me.Panel1.Controls.Add(Me.ID7TextBox)
        Me.Panel1.Controls.Add(Me.Scale6ComboBox)
        Me.Panel1.Controls.Add(Me.ID8TextBox)
        Me.Panel1.Controls.Add(Me.Scale5ComboBox)
        Me.Panel1.Controls.Add(Me.RLink5ComboBox)
        Me.Panel1.Controls.Add(Me.Scale4ComboBox)
        Me.Panel1.Controls.Add(Me.RLink6ComboBox)
        Me.Panel1.Controls.Add(Me.Scale3ComboBox)
        Me.Panel1.Controls.Add(Me.RLink7ComboBox)
        Me.Panel1.Controls.Add(Me.Scale2ComboBox)
        Me.Panel1.Controls.Add(Me.RLink8ComboBox)
        Me.Panel1.Controls.Add(Me.Scale1ComboBox)
        Me.Panel1.Controls.Add(Me.Sensor2ComboBox)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Sensor3ComboBox)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Sensor4ComboBox)
        Me.Panel1.Controls.Add(Me.ID1TextBox)
        Me.Panel1.Controls.Add(Me.Sensor5ComboBox)
        Me.Panel1.Controls.Add(Me.DataType8ComboBox)
        Me.Panel1.Controls.Add(Me.Sensor6ComboBox)
        Me.Panel1.Controls.Add(Me.DataType6ComboBox)
        Me.Panel1.Controls.Add(Me.Sensor7ComboBox)
        Me.Panel1.Controls.Add(Me.DataType7ComboBox)
        Me.Panel1.Controls.Add(Me.Sensor8ComboBox)
        Me.Panel1.Controls.Add(Me.DataType5ComboBox)
        Me.Panel1.Controls.Add(Me.DataType4ComboBox)
        Me.Panel1.Controls.Add(Me.Command1ComboBox)
        Me.Panel1.Controls.Add(Me.DataType3ComboBox)
        Me.Panel1.Controls.Add(Me.Command2ComboBox)
        Me.Panel1.Controls.Add(Me.DataType2ComboBox)
        Me.Panel1.Controls.Add(Me.Command3ComboBox)
        Me.Panel1.Controls.Add(Me.DataType1ComboBox)
        Me.Panel1.Controls.Add(Me.Command4ComboBox)
        Me.Panel1.Controls.Add(Me.RLink2ComboBox)
        Me.Panel1.Controls.Add(Me.Command5ComboBox)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Command6ComboBox)
        Me.Panel1.Controls.Add(Me.PowerWarning6PictureBox)
        Me.Panel1.Controls.Add(Me.Command7ComboBox)
        Me.Panel1.Controls.Add(Me.Address8TextBox)
        Me.Panel1.Controls.Add(Me.Command8ComboBox)
        Me.Panel1.Controls.Add(Me.Address7TextBox)
        Me.Panel1.Controls.Add(Me.Power6ComboBox)
        Me.Panel1.Controls.Add(Me.Address6TextBox)
        Me.Panel1.Controls.Add(Me.Power7ComboBox)
        Me.Panel1.Controls.Add(Me.Address5TextBox)
        Me.Panel1.Controls.Add(Me.Power8ComboBox)
        Me.Panel1.Controls.Add(Me.Address4TextBox)
        Me.Panel1.Controls.Add(Me.PowerWarning5PictureBox)
        Me.Panel1.Controls.Add(Me.Address3TextBox)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Address2TextBox)
        Me.Panel1.Controls.Add(Me.Address1TextBox)
        Me.Panel1.Controls.Add(Me.Power5ComboBox)
        Me.Panel1.Controls.Add(Me.Power4ComboBox)
        Me.Panel1.Controls.Add(Me.Power3ComboBox)
        Me.Panel1.Controls.Add(Me.Power2ComboBox)
        Me.Panel1.Controls.Add(Me.Power1ComboBox)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(801, 258)
        Me.Panel1.TabIndex = 0
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(602, 21)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(13, 13)
        Me.Label26.TabIndex = 107
        Me.Label26.Text = "±"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Signed8CheckBox
        '
        Me.Signed8CheckBox.AutoSize = True
        Me.Signed8CheckBox.Location = New System.Drawing.Point(602, 237)
        Me.Signed8CheckBox.Name = "Signed8CheckBox"
        Me.Signed8CheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Signed8CheckBox.TabIndex = 106
        Me.Signed8CheckBox.UseVisualStyleBackColor = True
        '
        'Signed7CheckBox
        '
        Me.Signed7CheckBox.AutoSize = True
        Me.Signed7CheckBox.Location = New System.Drawing.Point(602, 210)
        Me.Signed7CheckBox.Name = "Signed7CheckBox"
        Me.Signed7CheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Signed7CheckBox.TabIndex = 105
        Me.Signed7CheckBox.UseVisualStyleBackColor = True
        '
        'Signed6CheckBox
        '
        Me.Signed6CheckBox.AutoSize = True
        Me.Signed6CheckBox.Location = New System.Drawing.Point(602, 183)
        Me.Signed6CheckBox.Name = "Signed6CheckBox"
        Me.Signed6CheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Signed6CheckBox.TabIndex = 104
        Me.Signed6CheckBox.UseVisualStyleBackColor = True
        '
        'Signed5CheckBox
        '
        Me.Signed5CheckBox.AutoSize = True
        Me.Signed5CheckBox.Location = New System.Drawing.Point(602, 156)
        Me.Signed5CheckBox.Name = "Signed5CheckBox"
        Me.Signed5CheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Signed5CheckBox.TabIndex = 103
        Me.Signed5CheckBox.UseVisualStyleBackColor = True
        '
        'Signed4CheckBox
        '
        Me.Signed4CheckBox.AutoSize = True
        Me.Signed4CheckBox.Location = New System.Drawing.Point(602, 129)
        Me.Signed4CheckBox.Name = "Signed4CheckBox"
        Me.Signed4CheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Signed4CheckBox.TabIndex = 102
        Me.Signed4CheckBox.UseVisualStyleBackColor = True
        '
        'Signed3CheckBox
        '
        Me.Signed3CheckBox.AutoSize = True
        Me.Signed3CheckBox.Location = New System.Drawing.Point(602, 102)
        Me.Signed3CheckBox.Name = "Signed3CheckBox"
        Me.Signed3CheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Signed3CheckBox.TabIndex = 101
        Me.Signed3CheckBox.UseVisualStyleBackColor = True
        '
        'Signed2CheckBox
        '
        Me.Signed2CheckBox.AutoSize = True
        Me.Signed2CheckBox.Location = New System.Drawing.Point(602, 75)
        Me.Signed2CheckBox.Name = "Signed2CheckBox"
        Me.Signed2CheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Signed2CheckBox.TabIndex = 100
        Me.Signed2CheckBox.UseVisualStyleBackColor = True
        '
        'Signed1CheckBox
        '
        Me.Signed1CheckBox.AutoSize = True
        Me.Signed1CheckBox.Location = New System.Drawing.Point(602, 48)
        Me.Signed1CheckBox.Name = "Signed1CheckBox"
        Me.Signed1CheckBox.Size = New System.Drawing.Size(15, 14)
        Me.Signed1CheckBox.TabIndex = 99
        Me.Signed1CheckBox.UseVisualStyleBackColor = True
        '
        'BusPanel
        '
        Me.BusPanel.Controls.Add(Me.Wakeup2CheckBox)
        Me.BusPanel.Controls.Add(Me.Label22)
        Me.BusPanel.Controls.Add(Me.SerialRate2ComboBox)
        Me.BusPanel.Controls.Add(Me.Label20)
        Me.BusPanel.Controls.Add(Me.Wakeup1CheckBox)
        Me.BusPanel.Controls.Add(Me.Label25)
        Me.BusPanel.Controls.Add(Me.Label23)
        Me.BusPanel.Controls.Add(Me.Parity2ComboBox)
        Me.BusPanel.Controls.Add(Me.Label24)
        Me.BusPanel.Controls.Add(Me.Parity1ComboBox)
        Me.BusPanel.Controls.Add(Me.Label21)
        Me.BusPanel.Controls.Add(Me.SerialRate1ComboBox)
        Me.BusPanel.Location = New System.Drawing.Point(75, 281)
        Me.BusPanel.Name = "BusPanel"
        Me.BusPanel.Size = New System.Drawing.Size(238, 93)
        Me.BusPanel.TabIndex = 5
        '
        'RS485_MODBUS_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(827, 384)
        Me.Controls.Add(Me.BusPanel)
        Me.Controls.Add(Me.CommandTablePanel)
        Me.Controls.Add(Me.CancelButton1)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "RS485_MODBUS_Form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "RS-485 & MODBUS"
        Me.CommandTablePanel.ResumeLayout(False)
        Me.CommandTablePanel.PerformLayout()
        CType(Me.PowerWarning1PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PowerWarning2PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PowerWarning3PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PowerWarning4PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PowerWarning5PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PowerWarning6PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PowerWarning7PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PowerWarning8PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.BusPanel.ResumeLayout(False)
        Me.BusPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
