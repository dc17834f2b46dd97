Imports System.IO

''' <summary>
''' Tools > Options (also the status strip's port and chain ID labels, and the data, configuration
''' and map prompts). Edits Options.CurrentOptions and saves them with SaveOptions on OK; the caller
''' (Form1.OptionsDialogue) applies them. Only the Options2 bits the licence grants are offered, and
''' OptionsList2 is always limited to LicensedOptions.
''' </summary>
Public Class OptionsForm
    ''' <summary>
    ''' The caller sets SelectControl to one of these values before showing the form, and Shown then
    ''' opens the matching tab and focuses the control.
    ''' </summary>
    Friend Enum FocusType
        None
        CommPort
        ChainID
        DataDir
        ConfigDir
        ShowMapURL
    End Enum
    Friend SelectControl As FocusType = FocusType.None

    Private Const PORT_NONE As String = "None"
    Private Const PORT_WIFI As String = "Wi-Fi"
    Private ReadOnly InitialRates() As Integer = {1200, 2400, 4800, 9600}
    Private ReadOnly HighC4Rates() As Integer = {1200, 2400, 4800, 9600, 19200, 38400, 57600, 115200}
    Private ReadOnly HighN4Rates() As Integer = {1200, 2400, 4800, 9600, 19200}
    ''' <summary>
    ''' The order of these names must match the folders array in Load and the Items(0) to Items(6)
    ''' assignments in OK. FOLDER_DATA and FOLDER_CONFIG index into it.
    ''' </summary>
    Private ReadOnly FolderNames() As String = {"Data", "Loggers", "Configuration", "Firmware", "DWL", "Logger Info", "Exceptions"}
    Private Const FOLDER_DATA As Integer = 0
    Private Const FOLDER_CONFIG As Integer = 2
    ' Clock setting: index 0 is local time (-100), then GMT-12 to GMT+14.
    Private Const CLOCK_MINOFFSET As Integer = -12
    ''' <summary>
    ''' The clock list therefore holds 28 items: "Local time" followed by the 27 offsets from -12 to
    ''' +14.
    ''' </summary>
    Private Const CLOCK_MAXOFFSET As Integer = 14

    ' Options2 bit number of each item of Options2CheckedListBox.
    Private Options2Bits As New List(Of Integer)
    ' Function keys are edited in copies, stored on OK.
    Private FnPageNames() As String
    Private FnStrings(,) As String
    ''' <summary>
    ''' A value of -1 means no page has been loaded yet, so the first StoreFnPage call saves
    ''' nothing.
    ''' </summary>
    Private FnPage As Integer = -1

    Private Sub OptionsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Text = My.Application.Info.ProductName & " - Options"
        With Options.CurrentOptions
            ' Comms
            PortComboBox.Items.Add(PORT_NONE)
            PortComboBox.Items.Add(PORT_WIFI)
            PortComboBox.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames())
            ' The stored port name is set as text even when that port is not among the names
            ' currently found.
            PortComboBox.Text = .PortName
            For Each nic As System.Net.NetworkInformation.NetworkInterface In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces
                If nic.NetworkInterfaceType <> System.Net.NetworkInformation.NetworkInterfaceType.Loopback AndAlso _
                   Not WiFiDeviceComboBox.Items.Contains(nic.Description) Then WiFiDeviceComboBox.Items.Add(nic.Description)
            Next
            ' A stored Wi-Fi device that is not currently present is still added, so the setting
            ' remains selectable.
            If .WiFiDeviceName <> "" AndAlso Not WiFiDeviceComboBox.Items.Contains(.WiFiDeviceName) Then WiFiDeviceComboBox.Items.Add(.WiFiDeviceName)
            WiFiDeviceComboBox.SelectedItem = .WiFiDeviceName
            FillRates(InitialRateComboBox, InitialRates, .InitialCommsRate)
            FillRates(HighC4RateComboBox, HighC4Rates, .HighC4CommsRate)
            FillRates(HighN4RateComboBox, HighN4Rates, .HighN4CommsRate)
            UseHighRateForEMIPCheckBox.Checked = .UseHighRateForEMIP
            AutoDetectCheckBox.Checked = .AutoDetect
            ' The stored timeout is clamped into the control's range so that setting Value cannot
            ' go out of range.
            CommsTimeoutNumericUpDown.Value = Math.Min(Math.Max(.CommsTimeout, CommsTimeoutNumericUpDown.Minimum), CommsTimeoutNumericUpDown.Maximum)
            ' The chain ID is kept in the protocol module rather than in the options, and is
            ' written back there on OK.
            ChainIDNumericUpDown.Value = Logger_C4_Protocol.C4_InitialChainID

            ' Files
            Dim folders() As String = {.DataFileDir, .LoggerFileDir, .ConfigFileDir, .FirmwareFileDir, .DWLFileDir, .LoggerInfoFileDir, .ExceptionsFileDir}
            For i As Integer = 0 To FolderNames.Length - 1
                FoldersListView.Items.Add(New ListViewItem(New String() {FolderNames(i), folders(i)}))
            Next
            GraphProgramTextBox.Text = .GraphProgramFile
            GraphFileChoiceComboBox.Items.AddRange(New String() {"without a file", "the data files folder", _
                                                                "its default folder, set to the data files folder", "a data file chosen here"})
            GraphFileChoiceComboBox.SelectedIndex = Math.Min(Math.Max(CInt(.GraphFileChoice), 0), GraphFileChoiceComboBox.Items.Count - 1)

            ' General
            ClockSettingComboBox.Items.Add("Local time")
            For offset As Integer = CLOCK_MINOFFSET To CLOCK_MAXOFFSET
                ClockSettingComboBox.Items.Add("GMT" & If(offset < 0, "-", "+") & Math.Abs(offset))
            Next
            ' Item k above 0 stands for offset k - 13. For example, ClockSetting = 2 gives index 2
            ' - (-12) + 1 = 15, which is "GMT+2". A value of -100 or anything out of range selects
            ' local time.
            If .ClockSetting = -100 OrElse .ClockSetting < CLOCK_MINOFFSET OrElse .ClockSetting > CLOCK_MAXOFFSET Then
                ClockSettingComboBox.SelectedIndex = 0
            Else
                ClockSettingComboBox.SelectedIndex = .ClockSetting - CLOCK_MINOFFSET + 1
            End If
            RawDisplayModeCheckBox.Checked = .RawDisplayMode
            ShowMapURLTextBox.Text = .ShowMapURL
            For bit As Integer = 0 To Options.Options1Text.Length - 1
                ' List item i reflects bit i of OptionsList1.
                Options1CheckedListBox.Items.Add(Options.Options1Text(bit), (.OptionsList1 And (1UL << bit)) <> 0)
            Next
            ' Only options the licence grants are listed, so no other Options2 bit can be set.
            For bit As Integer = 0 To Options.Options2Text.Length - 1
                If (.LicensedOptions And (1UL << bit)) <> 0 Then
                    ' Options2Bits maps list position to bit number. If only bits 0 and 3 are
                    ' licensed, item 0 is bit 0 and item 1 is bit 3.
                    Options2Bits.Add(bit)
                    Options2CheckedListBox.Items.Add(Options.Options2Text(bit), (.OptionsList2 And (1UL << bit)) <> 0)
                End If
            Next
            If Options2Bits.Count = 0 Then Options2Label.Text = "Licensed options: none (Help > Licence)"
            Options2CheckedListBox.Enabled = Options2Bits.Count > 0

            ' Function keys
            FnPageNames = CType(.FnKeyPageName.Clone, String())
            FnStrings = CType(.FnKeyString.Clone, String(,))
        End With
        FnKeysDataGridView.Columns(0).HeaderText = "Key"
        FnKeysDataGridView.Columns(0).ReadOnly = True
        FnKeysDataGridView.Columns(0).Width = 70
        FnKeysDataGridView.Columns(1).HeaderText = "Sends"
        FnKeysDataGridView.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        ' There is one row per key, and the same MAXPAGES bound is used as the key index into
        ' FnStrings.
        For key As Integer = 1 To Options.MAXPAGES
            FnKeysDataGridView.Rows.Add("Ctrl+F" & key, "")
        Next
        For page As Integer = 1 To Options.MAXPAGES
            FnPageComboBox.Items.Add(CStr(page))
        Next
        ' Setting the index from -1 raises SelectedIndexChanged, which shows the saved page. The
        ' stored page index is clamped first.
        FnPageComboBox.SelectedIndex = Math.Min(Math.Max(CInt(Options.CurrentOptions.FnKeyCurrentPageIndex), 0), Options.MAXPAGES - 1)
        ' Sets the enabled state of the port controls for the port that was loaded.
        UpdatePortControls()
    End Sub

    Private Sub FillRates(ByVal cb As ComboBox, ByVal rates() As Integer, ByVal current As Integer)
        For Each r As Integer In rates
            cb.Items.Add(CStr(r))
        Next
        ' A stored rate outside the list is kept as it is.
        If Array.IndexOf(rates, current) < 0 Then cb.Items.Add(CStr(current))
        cb.SelectedItem = CStr(current)
    End Sub

    Private Sub OptionsForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Select Case SelectControl
            Case FocusType.CommPort
                OptionsTabControl.SelectedTab = CommsTabPage
                PortComboBox.Focus()
            Case FocusType.ChainID
                OptionsTabControl.SelectedTab = CommsTabPage
                ChainIDNumericUpDown.Focus()
                ' Selecting the text lets typing replace the chain ID outright.
                ChainIDNumericUpDown.Select(0, ChainIDNumericUpDown.Text.Length)
            Case FocusType.DataDir, FocusType.ConfigDir
                OptionsTabControl.SelectedTab = FilesTabPage
                Dim index As Integer = If(SelectControl = FocusType.DataDir, FOLDER_DATA, FOLDER_CONFIG)
                FoldersListView.Items(index).Selected = True
                FoldersListView.Focus()
                ' The caller came here because the folder is not set: ask for it straight away.
                If FoldersListView.Items(index).SubItems(1).Text = "" Then ChangeFolder(index)
            Case FocusType.ShowMapURL
                OptionsTabControl.SelectedTab = GeneralTabPage
                ShowMapURLTextBox.Focus()
                ShowMapURLTextBox.SelectAll()
        End Select
    End Sub

    Private Sub PortComboBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PortComboBox.TextChanged
        UpdatePortControls()
    End Sub

    Private Sub UpdatePortControls()
        Dim wifi As Boolean = (PortComboBox.Text = PORT_WIFI)
        WiFiDeviceComboBox.Enabled = wifi
        ' The initial rate is editable only for a serial port, not for Wi-Fi or None.
        InitialRateComboBox.Enabled = Not wifi And PortComboBox.Text <> PORT_NONE
    End Sub

    Private Sub FoldersListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles FoldersListView.DoubleClick
        ' Double-clicking takes the button's path, including its check for a selected folder.
        ChangeFolderButton.PerformClick()
    End Sub

    Private Sub ChangeFolderButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeFolderButton.Click
        If FoldersListView.SelectedIndices.Count = 0 Then
            MsgBox("Select the folder to change.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ChangeFolder(FoldersListView.SelectedIndices(0))
    End Sub

    Private Sub ChangeFolder(ByVal index As Integer)
        Using dlg As New FolderBrowserDialog
            dlg.Description = "Folder for " & FolderNames(index) & " files"
            ' The browser starts in the current folder only when that folder exists.
            If Directory.Exists(FoldersListView.Items(index).SubItems(1).Text) Then dlg.SelectedPath = FoldersListView.Items(index).SubItems(1).Text
            If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                ' The new path stays in the list until OK checks the folders and saves them.
                FoldersListView.Items(index).SubItems(1).Text = dlg.SelectedPath
            End If
        End Using
    End Sub

    Private Sub GraphProgramButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GraphProgramButton.Click
        Using dlg As New OpenFileDialog
            dlg.Title = My.Application.Info.ProductName & " - Graph program"
            dlg.Filter = "Programs (*.exe)|*.exe|All files (*.*)|*.*"
            If File.Exists(GraphProgramTextBox.Text) Then
                dlg.InitialDirectory = Path.GetDirectoryName(GraphProgramTextBox.Text)
                dlg.FileName = Path.GetFileName(GraphProgramTextBox.Text)
            End If
            If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then GraphProgramTextBox.Text = dlg.FileName
        End Using
    End Sub

    Private Sub FnPageComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FnPageComboBox.SelectedIndexChanged
        ' The page being left must be saved before FnPage changes, or its edits would be written
        ' into the newly chosen page.
        StoreFnPage()
        FnPage = FnPageComboBox.SelectedIndex
        FnPageNameTextBox.Text = FnPageNames(FnPage)
        For key As Integer = 0 To Options.MAXPAGES - 1
            FnKeysDataGridView.Rows(key).Cells(1).Value = FnStrings(FnPage, key)
        Next
    End Sub

    ''' <summary>
    ''' Copies the page on show back into the working copies.
    ''' </summary>
    Private Sub StoreFnPage()
        If FnPage < 0 Then Exit Sub
        ' EndEdit commits a cell still being edited, otherwise its last typed text would be lost.
        FnKeysDataGridView.EndEdit()
        FnPageNames(FnPage) = FnPageNameTextBox.Text
        For key As Integer = 0 To Options.MAXPAGES - 1
            ' A cell with no value is stored as an empty string.
            FnStrings(FnPage, key) = CStr(If(FnKeysDataGridView.Rows(key).Cells(1).Value, ""))
        Next
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Each check that fails switches to the right tab, focuses the control and returns,
        ' leaving the form open with nothing saved. Checks run in order: port, Wi-Fi device, then
        ' folders.
        Dim port As String = PortComboBox.Text.Trim
        If port = "" Then
            OptionsTabControl.SelectedTab = CommsTabPage
            MsgBox("Choose a comm port (or None).", MsgBoxStyle.Exclamation)
            PortComboBox.Focus()
            Exit Sub
        End If
        If port = PORT_WIFI AndAlso WiFiDeviceComboBox.Text = "" Then
            OptionsTabControl.SelectedTab = CommsTabPage
            MsgBox("Choose the Wi-Fi device.", MsgBoxStyle.Exclamation)
            WiFiDeviceComboBox.Focus()
            Exit Sub
        End If
        ' Every folder must exist; a missing one may be created now.
        For i As Integer = 0 To FolderNames.Length - 1
            Dim folder As String = FoldersListView.Items(i).SubItems(1).Text
            If folder = "" OrElse Not Directory.Exists(folder) Then
                OptionsTabControl.SelectedTab = FilesTabPage
                FoldersListView.Items(i).Selected = True
                If folder = "" Then
                    MsgBox("Choose the folder for " & FolderNames(i) & " files.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                If MsgBox("The folder for " & FolderNames(i) & " files does not exist:" & vbCrLf & folder & vbCrLf & vbCrLf & "Create it?", _
                          MsgBoxStyle.Question Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
                Try
                    Directory.CreateDirectory(folder)
                Catch ex As Exception
                    MsgBox("Unable to create " & folder & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
                    Exit Sub
                End Try
            End If
        Next
        ' Saves the page on show into the copies before they are assigned to the options.
        StoreFnPage()

        With Options.CurrentOptions
            .PortName = port
            .WiFiDeviceName = WiFiDeviceComboBox.Text
            .InitialCommsRate = CInt(InitialRateComboBox.Text)
            .HighC4CommsRate = CInt(HighC4RateComboBox.Text)
            .HighN4CommsRate = CInt(HighN4RateComboBox.Text)
            .UseHighRateForEMIP = UseHighRateForEMIPCheckBox.Checked
            .AutoDetect = AutoDetectCheckBox.Checked
            .CommsTimeout = CInt(CommsTimeoutNumericUpDown.Value)

            .DataFileDir = FoldersListView.Items(0).SubItems(1).Text
            .LoggerFileDir = FoldersListView.Items(1).SubItems(1).Text
            .ConfigFileDir = FoldersListView.Items(2).SubItems(1).Text
            .FirmwareFileDir = FoldersListView.Items(3).SubItems(1).Text
            .DWLFileDir = FoldersListView.Items(4).SubItems(1).Text
            .LoggerInfoFileDir = FoldersListView.Items(5).SubItems(1).Text
            .ExceptionsFileDir = FoldersListView.Items(6).SubItems(1).Text
            .GraphProgramFile = GraphProgramTextBox.Text.Trim
            .GraphFileChoice = CType(GraphFileChoiceComboBox.SelectedIndex, Options.GraphFileChoiceType)

            ' This reverses the mapping made in Load: index 15 gives 15 - 1 - 12 = 2, and index 0
            ' gives -100 for local time.
            .ClockSetting = CShort(If(ClockSettingComboBox.SelectedIndex <= 0, -100, ClockSettingComboBox.SelectedIndex - 1 + CLOCK_MINOFFSET))
            .RawDisplayMode = RawDisplayModeCheckBox.Checked
            .ShowMapURL = ShowMapURLTextBox.Text.Trim
            ' Bits beyond the listed ones keep their value.
            Dim options1 As ULong = .OptionsList1
            For bit As Integer = 0 To Options1CheckedListBox.Items.Count - 1
                options1 = If(Options1CheckedListBox.GetItemChecked(bit), options1 Or (1UL << bit), options1 And Not (1UL << bit))
            Next
            .OptionsList1 = options1
            Dim options2 As ULong = .OptionsList2
            For i As Integer = 0 To Options2Bits.Count - 1
                options2 = If(Options2CheckedListBox.GetItemChecked(i), options2 Or (1UL << Options2Bits(i)), options2 And Not (1UL << Options2Bits(i)))
            Next
            ' The licence check: no option the licence does not grant can be set.
            .OptionsList2 = options2 And .LicensedOptions

            ' The working copies now become the current function key settings.
            .FnKeyPageName = FnPageNames
            .FnKeyString = FnStrings
            .FnKeyCurrentPageIndex = CShort(FnPageComboBox.SelectedIndex)
        End With
        Logger_C4_Protocol.C4_InitialChainID = CByte(ChainIDNumericUpDown.Value)

        ' Each options group edited here is saved; applying the options is left to the caller.
        Options.SaveOptions(Options.SaveOptionsMasks.Misc Or Options.SaveOptionsMasks.Comms Or Options.SaveOptionsMasks.Files _
                            Or Options.SaveOptionsMasks.FnKeys Or Options.SaveOptionsMasks.OptionsList2)
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Nothing has been written to Options.CurrentOptions, so closing discards every edit.
        Close()
    End Sub
End Class
