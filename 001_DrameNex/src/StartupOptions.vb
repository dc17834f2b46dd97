''' <summary>
''' Start-up choice, shown by Form1_Load when Shift is held down or another copy is running. The
''' caller reads StartupChoice (and CommPort for the Terminal) after ShowDialog; any choice other
''' than Continue ends the application.
''' </summary>
Public Class StartupOptions
    Friend Enum ChoiceType
        [Continue] = 0
        ExistingDrameNex
        Terminal
        Cancel
    End Enum
    Friend ShiftKeyDown As Boolean
    Friend OtherInstances As Boolean
    Friend CommPort As String = ""
    Friend StartupChoice As ChoiceType = ChoiceType.Cancel

    Private Sub StartupOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Text = My.Application.Info.ProductName & " - Startup Options"
        ReasonLabel.Text = If(OtherInstances, "Another copy of " & My.Application.Info.ProductName & " is running.", _
                              "The Shift key was held down at start.")
        PortComboBox.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames())
        ' The options' port is offered only when it is a serial port ("None" and "Wi-Fi" are not).
        If PortComboBox.Items.Contains(CommPort) Then
            PortComboBox.Text = CommPort
        ElseIf PortComboBox.Items.Count > 0 Then
            PortComboBox.SelectedIndex = 0
        End If
        ExistingRadioButton.Enabled = OtherInstances
        If OtherInstances Then
            ExistingRadioButton.Checked = True
        ElseIf ShiftKeyDown Then
            TerminalRadioButton.Checked = True
        Else
            ContinueRadioButton.Checked = True
        End If
        UpdatePortEnable()
    End Sub

    Private Sub Choice_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TerminalRadioButton.CheckedChanged
        UpdatePortEnable()
    End Sub

    Private Sub UpdatePortEnable()
        PortComboBox.Enabled = TerminalRadioButton.Checked
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If ContinueRadioButton.Checked Then
            StartupChoice = ChoiceType.Continue
        ElseIf ExistingRadioButton.Checked Then
            StartupChoice = ChoiceType.ExistingDrameNex
        Else
            If PortComboBox.Text.Trim = "" Then
                MsgBox("Choose the port for the Terminal.", MsgBoxStyle.Exclamation)
                PortComboBox.Focus()
                Exit Sub
            End If
            CommPort = PortComboBox.Text.Trim
            StartupChoice = ChoiceType.Terminal
        End If
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        StartupChoice = ChoiceType.Cancel
        Close()
    End Sub
End Class
