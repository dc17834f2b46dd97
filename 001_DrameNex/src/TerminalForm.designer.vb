Partial Class TerminalForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TerminalForm))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolTipToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerminalTimer = New System.Windows.Forms.Timer(Me.components)
        Me.CharTextBox = New System.Windows.Forms.TextBox()
        Me.PIN_TextBox = New System.Windows.Forms.TextBox()
        Me.WITSkey_TextBox = New System.Windows.Forms.TextBox()
        Me.Password_TextBox = New System.Windows.Forms.TextBox()
        Me.Mode2G3GComboBox = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.IMToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DTRToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.RTSToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PortToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.RateToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Edit_CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Edit_CopyToolTipToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Edit_PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Edit_SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Edit_ClearAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R1200ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R2400ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R4800ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R9600ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R19200ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R38400ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R57600ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.R115200ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.RTSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DTRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WakeModemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModemOffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SignalInformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.InterpretModemCommsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecallLowLevelCommsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.NetworksAndRegistrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AccessTechnologyAndBandsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConfigureModemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DWLTransferToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.RequestOwnNumberSMSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendMsgToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WITSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgramWITSKeyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerifyWITSKeyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Newlog4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Newlog4TerminalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FunctionKeysToollStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ESCClosesWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimeStampToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowCommsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SnapshotToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportIssueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeepModemAwakeTimer = New System.Windows.Forms.Timer(Me.components)
        Me.DWLOpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem, Me.CopyToolTipToolStripMenuItem, Me.PasteToolStripMenuItem, Me.SelectAllToolStripMenuItem, Me.ClearAllToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowCheckMargin = True
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(146, 114)
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+C"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'CopyToolTipToolStripMenuItem
        '
        Me.CopyToolTipToolStripMenuItem.Name = "CopyToolTipToolStripMenuItem"
        Me.CopyToolTipToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.CopyToolTipToolStripMenuItem.Text = "Copy ToolTip"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select All"
        '
        'ClearAllToolStripMenuItem
        '
        Me.ClearAllToolStripMenuItem.Name = "ClearAllToolStripMenuItem"
        Me.ClearAllToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.ClearAllToolStripMenuItem.Text = "Clear All"
        '
        'CharTextBox
        '
        Me.CharTextBox.ContextMenuStrip = Me.ContextMenuStrip1
        Me.CharTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CharTextBox.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CharTextBox.Location = New System.Drawing.Point(0, 24)
        Me.CharTextBox.MaxLength = 0
        Me.CharTextBox.Multiline = True
        Me.CharTextBox.Name = "CharTextBox"
        Me.CharTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.CharTextBox.Size = New System.Drawing.Size(620, 487)
        Me.CharTextBox.TabIndex = 1
        Me.CharTextBox.WordWrap = False
        '
        'PIN_TextBox
        '
        Me.PIN_TextBox.Location = New System.Drawing.Point(12, 33)
        Me.PIN_TextBox.MaxLength = 8
        Me.PIN_TextBox.Name = "PIN_TextBox"
        Me.PIN_TextBox.Size = New System.Drawing.Size(70, 20)
        Me.PIN_TextBox.TabIndex = 2
        Me.PIN_TextBox.Visible = False
        '
        'WITSkey_TextBox
        '
        Me.WITSkey_TextBox.Location = New System.Drawing.Point(12, 112)
        Me.WITSkey_TextBox.MaxLength = 32
        Me.WITSkey_TextBox.Name = "WITSkey_TextBox"
        Me.WITSkey_TextBox.Size = New System.Drawing.Size(224, 20)
        Me.WITSkey_TextBox.TabIndex = 5
        Me.WITSkey_TextBox.Visible = False
        '
        'Password_TextBox
        '
        Me.Password_TextBox.BackColor = System.Drawing.SystemColors.Window
        Me.Password_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Password_TextBox.Location = New System.Drawing.Point(12, 59)
        Me.Password_TextBox.MaxLength = 64
        Me.Password_TextBox.Name = "Password_TextBox"
        Me.Password_TextBox.Size = New System.Drawing.Size(140, 20)
        Me.Password_TextBox.TabIndex = 7
        Me.Password_TextBox.UseSystemPasswordChar = True
        Me.Password_TextBox.Visible = False
        '
        'Mode2G3GComboBox
        '
        Me.Mode2G3GComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Mode2G3GComboBox.FormattingEnabled = True
        Me.Mode2G3GComboBox.Location = New System.Drawing.Point(12, 85)
        Me.Mode2G3GComboBox.Name = "Mode2G3GComboBox"
        Me.Mode2G3GComboBox.Size = New System.Drawing.Size(179, 21)
        Me.Mode2G3GComboBox.TabIndex = 9
        Me.Mode2G3GComboBox.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 1000000
        Me.ToolTip1.BackColor = System.Drawing.Color.DarkViolet
        Me.ToolTip1.ForeColor = System.Drawing.Color.White
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.OwnerDraw = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IMToolStripStatusLabel, Me.DTRToolStripStatusLabel, Me.RTSToolStripStatusLabel, Me.PortToolStripStatusLabel, Me.RateToolStripStatusLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 511)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(620, 20)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'IMToolStripStatusLabel
        '
        Me.IMToolStripStatusLabel.Name = "IMToolStripStatusLabel"
        Me.IMToolStripStatusLabel.Size = New System.Drawing.Size(495, 15)
        Me.IMToolStripStatusLabel.Spring = True
        Me.IMToolStripStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DTRToolStripStatusLabel
        '
        Me.DTRToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.DTRToolStripStatusLabel.Name = "DTRToolStripStatusLabel"
        Me.DTRToolStripStatusLabel.Size = New System.Drawing.Size(26, 15)
        Me.DTRToolStripStatusLabel.Text = "dtr"
        '
        'RTSToolStripStatusLabel
        '
        Me.RTSToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.RTSToolStripStatusLabel.Name = "RTSToolStripStatusLabel"
        Me.RTSToolStripStatusLabel.Size = New System.Drawing.Size(24, 15)
        Me.RTSToolStripStatusLabel.Text = "rts"
        '
        'PortToolStripStatusLabel
        '
        Me.PortToolStripStatusLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.PortToolStripStatusLabel.Name = "PortToolStripStatusLabel"
        Me.PortToolStripStatusLabel.Size = New System.Drawing.Size(33, 15)
        Me.PortToolStripStatusLabel.Text = "port"
        '
        'RateToolStripStatusLabel
        '
        Me.RateToolStripStatusLabel.Name = "RateToolStripStatusLabel"
        Me.RateToolStripStatusLabel.Size = New System.Drawing.Size(27, 15)
        Me.RateToolStripStatusLabel.Text = "rate"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditToolStripMenuItem, Me.PortToolStripMenuItem, Me.ModemToolStripMenuItem, Me.WITSToolStripMenuItem, Me.Newlog4ToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(620, 24)
        Me.MenuStrip1.TabIndex = 10
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Edit_CopyToolStripMenuItem, Me.Edit_CopyToolTipToolStripMenuItem, Me.Edit_PasteToolStripMenuItem, Me.Edit_SelectAllToolStripMenuItem, Me.Edit_ClearAllToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'Edit_CopyToolStripMenuItem
        '
        Me.Edit_CopyToolStripMenuItem.Name = "Edit_CopyToolStripMenuItem"
        Me.Edit_CopyToolStripMenuItem.ShortcutKeyDisplayString = "Ctrl+C"
        Me.Edit_CopyToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.Edit_CopyToolStripMenuItem.Text = "Copy"
        '
        'Edit_CopyToolTipToolStripMenuItem
        '
        Me.Edit_CopyToolTipToolStripMenuItem.Name = "Edit_CopyToolTipToolStripMenuItem"
        Me.Edit_CopyToolTipToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.Edit_CopyToolTipToolStripMenuItem.Text = "Copy ToolTip"
        '
        'Edit_PasteToolStripMenuItem
        '
        Me.Edit_PasteToolStripMenuItem.Name = "Edit_PasteToolStripMenuItem"
        Me.Edit_PasteToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.Edit_PasteToolStripMenuItem.Text = "Paste"
        '
        'Edit_SelectAllToolStripMenuItem
        '
        Me.Edit_SelectAllToolStripMenuItem.Name = "Edit_SelectAllToolStripMenuItem"
        Me.Edit_SelectAllToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.Edit_SelectAllToolStripMenuItem.Text = "Select All"
        '
        'Edit_ClearAllToolStripMenuItem
        '
        Me.Edit_ClearAllToolStripMenuItem.Name = "Edit_ClearAllToolStripMenuItem"
        Me.Edit_ClearAllToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.Edit_ClearAllToolStripMenuItem.Text = "Clear All"
        '
        'PortToolStripMenuItem
        '
        Me.PortToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.R1200ToolStripMenuItem, Me.R2400ToolStripMenuItem, Me.R4800ToolStripMenuItem, Me.R9600ToolStripMenuItem, Me.R19200ToolStripMenuItem, Me.R38400ToolStripMenuItem, Me.R57600ToolStripMenuItem, Me.R115200ToolStripMenuItem, Me.ToolStripSeparator6, Me.RTSToolStripMenuItem, Me.DTRToolStripMenuItem})
        Me.PortToolStripMenuItem.Name = "PortToolStripMenuItem"
        Me.PortToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.PortToolStripMenuItem.Text = "Port"
        '
        'R1200ToolStripMenuItem
        '
        Me.R1200ToolStripMenuItem.Name = "R1200ToolStripMenuItem"
        Me.R1200ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.R1200ToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.R1200ToolStripMenuItem.Text = "1200 bps"
        '
        'R2400ToolStripMenuItem
        '
        Me.R2400ToolStripMenuItem.Name = "R2400ToolStripMenuItem"
        Me.R2400ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.R2400ToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.R2400ToolStripMenuItem.Text = "2400 bps"
        '
        'R4800ToolStripMenuItem
        '
        Me.R4800ToolStripMenuItem.Name = "R4800ToolStripMenuItem"
        Me.R4800ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.R4800ToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.R4800ToolStripMenuItem.Text = "4800 bps"
        '
        'R9600ToolStripMenuItem
        '
        Me.R9600ToolStripMenuItem.Name = "R9600ToolStripMenuItem"
        Me.R9600ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.R9600ToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.R9600ToolStripMenuItem.Text = "9600 bps"
        '
        'R19200ToolStripMenuItem
        '
        Me.R19200ToolStripMenuItem.Name = "R19200ToolStripMenuItem"
        Me.R19200ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.R19200ToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.R19200ToolStripMenuItem.Text = "19200 bps"
        '
        'R38400ToolStripMenuItem
        '
        Me.R38400ToolStripMenuItem.Name = "R38400ToolStripMenuItem"
        Me.R38400ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.R38400ToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.R38400ToolStripMenuItem.Text = "38400 bps"
        '
        'R57600ToolStripMenuItem
        '
        Me.R57600ToolStripMenuItem.Name = "R57600ToolStripMenuItem"
        Me.R57600ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.R57600ToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.R57600ToolStripMenuItem.Text = "57600 bps"
        '
        'R115200ToolStripMenuItem
        '
        Me.R115200ToolStripMenuItem.Name = "R115200ToolStripMenuItem"
        Me.R115200ToolStripMenuItem.RightToLeftAutoMirrorImage = True
        Me.R115200ToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.R115200ToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.R115200ToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.R115200ToolStripMenuItem.Text = "115200 bps"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(182, 6)
        '
        'RTSToolStripMenuItem
        '
        Me.RTSToolStripMenuItem.Name = "RTSToolStripMenuItem"
        Me.RTSToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F7), System.Windows.Forms.Keys)
        Me.RTSToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.RTSToolStripMenuItem.Text = "RTS Toggle"
        '
        'DTRToolStripMenuItem
        '
        Me.DTRToolStripMenuItem.Name = "DTRToolStripMenuItem"
        Me.DTRToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.DTRToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.DTRToolStripMenuItem.Text = "DTR Toggle"
        '
        'ModemToolStripMenuItem
        '
        Me.ModemToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WakeModemToolStripMenuItem, Me.ModemOffToolStripMenuItem, Me.SignalInformationToolStripMenuItem, Me.ToolStripSeparator8, Me.InterpretModemCommsToolStripMenuItem, Me.RecallLowLevelCommsToolStripMenuItem, Me.ToolStripSeparator4, Me.NetworksAndRegistrationToolStripMenuItem, Me.AccessTechnologyAndBandsToolStripMenuItem, Me.ToolStripSeparator5, Me.ConfigureModemToolStripMenuItem, Me.DWLTransferToolStripMenuItem, Me.ToolStripSeparator7, Me.RequestOwnNumberSMSToolStripMenuItem, Me.SendMsgToolStripMenuItem})
        Me.ModemToolStripMenuItem.Name = "ModemToolStripMenuItem"
        Me.ModemToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.ModemToolStripMenuItem.Text = "Modem"
        '
        'WakeModemToolStripMenuItem
        '
        Me.WakeModemToolStripMenuItem.Name = "WakeModemToolStripMenuItem"
        Me.WakeModemToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.WakeModemToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.WakeModemToolStripMenuItem.Text = "Wake Modem"
        '
        'ModemOffToolStripMenuItem
        '
        Me.ModemOffToolStripMenuItem.Name = "ModemOffToolStripMenuItem"
        Me.ModemOffToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.ModemOffToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.ModemOffToolStripMenuItem.Text = "Modem Off"
        '
        'SignalInformationToolStripMenuItem
        '
        Me.SignalInformationToolStripMenuItem.Name = "SignalInformationToolStripMenuItem"
        Me.SignalInformationToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.SignalInformationToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.SignalInformationToolStripMenuItem.Text = "Signal Information"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(257, 6)
        '
        'InterpretModemCommsToolStripMenuItem
        '
        Me.InterpretModemCommsToolStripMenuItem.Name = "InterpretModemCommsToolStripMenuItem"
        Me.InterpretModemCommsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.InterpretModemCommsToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.InterpretModemCommsToolStripMenuItem.Text = "Interpret Modem Comms"
        '
        'RecallLowLevelCommsToolStripMenuItem
        '
        Me.RecallLowLevelCommsToolStripMenuItem.Name = "RecallLowLevelCommsToolStripMenuItem"
        Me.RecallLowLevelCommsToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.RecallLowLevelCommsToolStripMenuItem.Text = "Recall Low Level Comms"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(257, 6)
        '
        'NetworksAndRegistrationToolStripMenuItem
        '
        Me.NetworksAndRegistrationToolStripMenuItem.Name = "NetworksAndRegistrationToolStripMenuItem"
        Me.NetworksAndRegistrationToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.NetworksAndRegistrationToolStripMenuItem.Text = "Networks And Registration"
        '
        'AccessTechnologyAndBandsToolStripMenuItem
        '
        Me.AccessTechnologyAndBandsToolStripMenuItem.Name = "AccessTechnologyAndBandsToolStripMenuItem"
        Me.AccessTechnologyAndBandsToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.AccessTechnologyAndBandsToolStripMenuItem.Text = "Access Technologies And Bands"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(257, 6)
        '
        'ConfigureModemToolStripMenuItem
        '
        Me.ConfigureModemToolStripMenuItem.Name = "ConfigureModemToolStripMenuItem"
        Me.ConfigureModemToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.ConfigureModemToolStripMenuItem.Text = "Configure"
        Me.ConfigureModemToolStripMenuItem.ToolTipText = resources.GetString("ConfigureModemToolStripMenuItem.ToolTipText")
        '
        'DWLTransferToolStripMenuItem
        '
        Me.DWLTransferToolStripMenuItem.Name = "DWLTransferToolStripMenuItem"
        Me.DWLTransferToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.DWLTransferToolStripMenuItem.Text = "DWL Transfer"
        Me.DWLTransferToolStripMenuItem.ToolTipText = "1. If modem off then wake logger and turn modem on." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2. Select DWL file to tr" & _
    "ansfer." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3. Transfer file to modem." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4. Option to turn modem off after transfer"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(257, 6)
        '
        'RequestOwnNumberSMSToolStripMenuItem
        '
        Me.RequestOwnNumberSMSToolStripMenuItem.Name = "RequestOwnNumberSMSToolStripMenuItem"
        Me.RequestOwnNumberSMSToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.RequestOwnNumberSMSToolStripMenuItem.Text = "Request Own Number (SMS)"
        '
        'SendMsgToolStripMenuItem
        '
        Me.SendMsgToolStripMenuItem.Name = "SendMsgToolStripMenuItem"
        Me.SendMsgToolStripMenuItem.Size = New System.Drawing.Size(260, 22)
        Me.SendMsgToolStripMenuItem.Text = "Send Msg to Logger"
        '
        'WITSToolStripMenuItem
        '
        Me.WITSToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgramWITSKeyToolStripMenuItem, Me.VerifyWITSKeyToolStripMenuItem})
        Me.WITSToolStripMenuItem.Name = "WITSToolStripMenuItem"
        Me.WITSToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.WITSToolStripMenuItem.Text = "WITS"
        '
        'ProgramWITSKeyToolStripMenuItem
        '
        Me.ProgramWITSKeyToolStripMenuItem.Name = "ProgramWITSKeyToolStripMenuItem"
        Me.ProgramWITSKeyToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ProgramWITSKeyToolStripMenuItem.Text = "Program Security Key"
        '
        'VerifyWITSKeyToolStripMenuItem
        '
        Me.VerifyWITSKeyToolStripMenuItem.Name = "VerifyWITSKeyToolStripMenuItem"
        Me.VerifyWITSKeyToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.VerifyWITSKeyToolStripMenuItem.Text = "Verify Security Key"
        '
        'Newlog4ToolStripMenuItem
        '
        Me.Newlog4ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Newlog4TerminalToolStripMenuItem})
        Me.Newlog4ToolStripMenuItem.Name = "Newlog4ToolStripMenuItem"
        Me.Newlog4ToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.Newlog4ToolStripMenuItem.Text = "Newlog4"
        '
        'Newlog4TerminalToolStripMenuItem
        '
        Me.Newlog4TerminalToolStripMenuItem.Name = "Newlog4TerminalToolStripMenuItem"
        Me.Newlog4TerminalToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.Newlog4TerminalToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.Newlog4TerminalToolStripMenuItem.Text = "Terminal"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FunctionKeysToollStripMenuItem, Me.ESCClosesWindowToolStripMenuItem, Me.TimeStampToolStripMenuItem, Me.ShowCommsToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'FunctionKeysToollStripMenuItem
        '
        Me.FunctionKeysToollStripMenuItem.Name = "FunctionKeysToollStripMenuItem"
        Me.FunctionKeysToollStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.FunctionKeysToollStripMenuItem.Text = "Define Function Keys"
        '
        'ESCClosesWindowToolStripMenuItem
        '
        Me.ESCClosesWindowToolStripMenuItem.Name = "ESCClosesWindowToolStripMenuItem"
        Me.ESCClosesWindowToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.ESCClosesWindowToolStripMenuItem.Text = "ESC Closes Window"
        '
        'TimeStampToolStripMenuItem
        '
        Me.TimeStampToolStripMenuItem.Name = "TimeStampToolStripMenuItem"
        Me.TimeStampToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.TimeStampToolStripMenuItem.Text = "Time Stamp"
        '
        'ShowCommsToolStripMenuItem
        '
        Me.ShowCommsToolStripMenuItem.Name = "ShowCommsToolStripMenuItem"
        Me.ShowCommsToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.ShowCommsToolStripMenuItem.Text = "Show Comms"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SnapshotToolStripMenuItem, Me.ReportIssueToolStripMenuItem, Me.ToolStripSeparator1, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'SnapshotToolStripMenuItem
        '
        Me.SnapshotToolStripMenuItem.Name = "SnapshotToolStripMenuItem"
        Me.SnapshotToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.SnapshotToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.SnapshotToolStripMenuItem.Text = "Snapshot"
        '
        'ReportIssueToolStripMenuItem
        '
        Me.ReportIssueToolStripMenuItem.Name = "ReportIssueToolStripMenuItem"
        Me.ReportIssueToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.ReportIssueToolStripMenuItem.Text = "Report Issue"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(162, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.AboutToolStripMenuItem.Text = "About..."
        '
        'KeepModemAwakeTimer
        '
        Me.KeepModemAwakeTimer.Interval = 10000
        '
        'DWLOpenFileDialog
        '
        Me.DWLOpenFileDialog.FileName = "OpenFileDialog1"
        '
        'TerminalForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 531)
        Me.Controls.Add(Me.Mode2G3GComboBox)
        Me.Controls.Add(Me.Password_TextBox)
        Me.Controls.Add(Me.WITSkey_TextBox)
        Me.Controls.Add(Me.PIN_TextBox)
        Me.Controls.Add(Me.CharTextBox)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(415, 232)
        Me.Name = "TerminalForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
