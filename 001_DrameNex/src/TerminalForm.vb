' Runs a serial terminal window for a modem, either over SerialPort1 or against a simulator.
' Loading picks the baud rate, applies option bits to menu items, and sets the status labels and
' DTR/RTS lines. Only after all of that does it start TerminalTimer. Closing reverses the setup:
' it stops the timer, drops RTS, ends saved receive capture and closes the port. Unless the form
' was opened stand-alone, it then restarts comms and shows the main form again, and sets
' TerminalObj to Nothing last.
Imports System.IO.Ports
Partial Friend Class TerminalForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents TerminalTimer As System.Windows.Forms.Timer
    Friend WithEvents CharTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RTSToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PortToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DTRToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents InterpretModemCommsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecallLowLevelCommsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RequestOwnNumberSMSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DWLTransferToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ESCClosesWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FunctionKeysToollStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgramWITSKeyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerifyWITSKeyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendMsgToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Edit_CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Edit_CopyToolTipToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Edit_PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Edit_SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Edit_ClearAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConfigureModemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KeepModemAwakeTimer As System.Windows.Forms.Timer
    Friend WithEvents DWLOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents AccessTechnologyAndBandsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NetworksAndRegistrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SnapshotToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportIssueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModemOffToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Newlog4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Newlog4TerminalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowCommsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimeStampToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' When False, closing the terminal hands control back to the main form by restarting comms and
    ''' showing it.
    ''' </summary>
    Friend StandAlone As Boolean
    ''' <summary>
    ''' Set as the form starts closing, before the timer stops and the port is closed, so it is
    ''' already True while teardown runs.
    ''' </summary>
    Friend AbortModemComms As Boolean

    Private Sub TerminalForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Text = My.Application.Info.ProductName + " - Terminal"
        Call UpdateShortcutKeyMenuItems()

        ' When interpretation is requested, the port is forced to 9600 baud and the saved receive
        ' buffer is emptied and enabled before the menu item is clicked, so its Click handler
        ' starts with capture on and no stale text.
        If RequestInterpretModemComms Then
            Call SetRate(9600)
            EnableSavedModemRx = True
            SavedModemRx = ""
            InterpretModemCommsToolStripMenuItem.PerformClick()
        Else
            Call SetRate(Options.CurrentOptions.InitialCommsRate)
        End If

        ' Bit value 8 of OptionsList1 decides the ESC-closes option; e.g. OptionsList1 = 12 gives
        ' 12 And 8 = 8, so the item is checked, while 7 And 8 = 0 leaves it unchecked.
        ESCClosesWindowToolStripMenuItem.Checked = ((Options.CurrentOptions.OptionsList1 And 8L) > 0)

        ' In simulator mode the DTR and RTS labels are hidden and the lines are left untouched,
        ' instead of DTR being raised and RTS dropped as for a real port.
        If Simulator_C4.Simu_Running Then
            PortToolStripStatusLabel.Text = "SIMULATOR"
            PortToolStripStatusLabel.ForeColor = Color.White
            PortToolStripStatusLabel.BackColor = Color.Purple
            DTRToolStripStatusLabel.Visible = False
            RTSToolStripStatusLabel.Visible = False
        Else
            PortToolStripStatusLabel.Text = SerialPort1.PortName
            Call SetDTR(True)
            Call SetRTS(False)
        End If

        CopyToolStripMenuItem.Enabled = False

        ' Bit value 128 of OptionsList2 shows the Newlog4 menu; e.g. 130 And 128 = 128 shows it,
        ' 127 And 128 = 0 hides it.
        Newlog4ToolStripMenuItem.Visible = ((Options.CurrentOptions.OptionsList2 And 128L) > 0)

        ' The timer starts only after the rate, lines and labels are set, so its first tick sees a
        ' configured port.
        TerminalTimer.Enabled = True  'enable terminal timer
    End Sub

    Private Sub TerminalForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The function keys window is closed first, and AbortModemComms is raised before the timer
        ' stops.
        If FunctionKeysObj IsNot Nothing Then FunctionKeysObj.Close()
        AbortModemComms = True
        TerminalTimer.Enabled = False

        SerialPort1.RtsEnable = False
        EnableSavedModemRx = False
        SavedModemRx = ""

        ' A port error is reported here, before the port is reset and closed.
        If SerialPortError Then
            MsgBox(SerialPort1.PortName + " serial port unavailable.", MsgBoxStyle.Critical)
        End If

        ' The baud rate is returned to 115200 before closing, so the port is left at that rate
        ' whatever the terminal used, e.g. 9600 in interpret mode.
        SerialPort1.BaudRate = 115200
        SerialPort1.Close()

        ' Clearing RequestInterpretModemComms before StartComms(False) means a later Load will not
        ' re-enter interpret mode unless the flag is set again.
        If Not StandAlone Then
            RequestInterpretModemComms = False
            Call StartComms(False)
            Form1a.MyForm1.Show()
        End If

        TerminalObj = Nothing
    End Sub

    Private Sub TerminalForm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ' The caret is placed at the end of the existing text and scrolled into view, so typing
        ' and new output continue from the bottom.
        Dim CharTextBox1 As TextBox = CharTextBox
        CharTextBox1.Focus()
        CharTextBox1.SelectionStart = Len(CharTextBox1.Text)
        CharTextBox1.ScrollToCaret()
    End Sub

End Class
