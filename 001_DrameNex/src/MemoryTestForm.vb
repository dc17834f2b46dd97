''' <summary>
''' Diagnostics > Memory Test. Tests the logger's data memory one location at a time: the 16 bytes
''' there are read and saved (MemTestSaveData), written with a pattern (MemTestWriteLoc), read back
''' and compared (MemTestReadLoc), the same again with the inverted pattern, and finally written
''' back with the saved bytes (MemTestRestored). C4 data memory is addressed by bank (bank 0 below
''' 0x8000, further banks up to the memory size); N4 uses the external RAM table.
''' </summary>
Public Class MemoryTestForm

    Private Const TESTLENGTH As Integer = 16
    Private Const N4_TESTTABLE As Byte = N4_Table.Logger_XRAM0

    Private LocationBanks As New List(Of Byte)
    Private LocationAddresses As New List(Of Integer)
    Private Index As Integer
    Private Pass As Integer
    Private CurrentBank As Integer
    Private Saved(TESTLENGTH - 1) As Byte
    Private Running As Boolean
    Private StopRequested As Boolean
    Private Failures As Integer

    Private Sub MemoryTestForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = My.Application.Info.ProductName & " - Memory Test"
        StepComboBox.SelectedIndex = 2
        Dim s As String
        If CurrentProtocol = LoggerProtocol.C4 Then
            s = "Data memory: " & CurrentFeatures_C4.MemorySize & " Kbytes in " & DataBanks() & " bank(s)."
        Else
            s = "Logger memory: " & CurrentFeatures_N4.MemorySize & " Kbytes; the 32 Kbyte external RAM is tested."
        End If
        s &= vbCrLf & "Each tested location is saved, written and read with two patterns, then restored."
        If Logging Then
            s &= vbCrLf & "The logger is logging: stop logging before testing its memory."
            StartButton.Enabled = False
        End If
        InfoLabel.Text = s
    End Sub

    ''' <summary>Number of 64 Kbyte data banks, limited to the eight the memory mirror holds.</summary>
    Private Function DataBanks() As Integer
        If CurrentFeatures_C4.ExtendedMemory AndAlso C4_Memory(&H1D1) > 0 Then
            Return Math.Min(CInt(C4_Memory(&H1D1)), C4_ExtendedMemory.GetLength(0))
        End If
        Return 1
    End Function

    Private Sub StartButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartButton.Click
        Dim stepsize As Integer = 256 << (2 * StepComboBox.SelectedIndex)
        LocationBanks.Clear()
        LocationAddresses.Clear()
        If CurrentProtocol = LoggerProtocol.C4 Then
            For bank As Integer = 0 To DataBanks() - 1
                ' Bank 0 from 0x8000 up is the main memory, not data memory.
                Dim limit As Integer = IIf(bank = 0, MEMORYBANK0PARTITION, 65536)
                For address As Integer = 0 To limit - 1 Step stepsize
                    LocationBanks.Add(CByte(bank))
                    LocationAddresses.Add(address)
                Next
            Next
        Else
            For address As Integer = 0 To &H7FFF Step stepsize
                LocationBanks.Add(0)
                LocationAddresses.Add(address)
            Next
        End If
        TestProgressBar.Maximum = LocationAddresses.Count
        TestProgressBar.Value = 0
        ResultsTextBox.Text = "Testing " & LocationAddresses.Count & " locations..." & vbCrLf
        Index = 0
        Failures = 0
        StopRequested = False
        Running = True
        CurrentBank = DEFAULTMEMORYBANK
        StartButton.Enabled = False
        StepComboBox.Enabled = False
        StopButton.Enabled = True
        CommsQueue_AddCommand(Nothing, CommsEvent.CriticalBegin11, 1)
        StartLocation()
    End Sub

    Private Sub StopButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StopButton.Click
        StopRequested = True
        StopButton.Enabled = False
        ResultsTextBox.AppendText("Stopping after this location is restored..." & vbCrLf)
    End Sub

    Private Function Command(ByVal write As Boolean) As Byte()
        Dim address As Integer = LocationAddresses(Index)
        If CurrentProtocol = LoggerProtocol.C4 Then
            Return New Byte() {IIf(write, C4_Cmd.WriteFromMem, C4_Cmd.Read), CByte(address >> 8), CByte(address And &HFF), TESTLENGTH}
        Else
            Return New Byte() {IIf(write, N4_Cmd.WriteFromTable, N4_Cmd.Read), N4_TESTTABLE, CByte(address >> 8), CByte(address And &HFF), TESTLENGTH}
        End If
    End Function

    ''' <summary>The local copy of logger byte n of the current location, as the comms engine keeps it.</summary>
    Private Property Mirror(ByVal n As Integer) As Byte
        Get
            Dim address As Integer = LocationAddresses(Index) + n
            If CurrentProtocol = LoggerProtocol.N4 Then Return N4_Tables(N4_TESTTABLE)(address)
            If CurrentBank = DEFAULTMEMORYBANK OrElse (CurrentBank = 0 And address >= MEMORYBANK0PARTITION) Then Return C4_Memory(address)
            Return C4_ExtendedMemory(CurrentBank, address)
        End Get
        Set(ByVal value As Byte)
            Dim address As Integer = LocationAddresses(Index) + n
            If CurrentProtocol = LoggerProtocol.N4 Then
                N4_Tables(N4_TESTTABLE)(address) = value
            ElseIf CurrentBank = DEFAULTMEMORYBANK OrElse (CurrentBank = 0 And address >= MEMORYBANK0PARTITION) Then
                C4_Memory(address) = value
            Else
                C4_ExtendedMemory(CurrentBank, address) = value
            End If
        End Set
    End Property

    Private Function Pattern(ByVal n As Integer) As Byte
        Dim p As Byte = CByte(((LocationAddresses(Index) + n) And &HFF) Xor &H55)
        Return CByte(IIf(Pass = 1, p, p Xor &HFF))
    End Function

    Private Sub StartLocation()
        If CurrentProtocol = LoggerProtocol.C4 AndAlso LocationBanks(Index) <> CurrentBank Then
            CurrentBank = LocationBanks(Index)
            CommsQueue_AddCommand(New Byte() {C4_Cmd.SetBank, CByte(CurrentBank)}, CommsEvent.None, 1)
        End If
        CommsQueue_AddCommand(Command(False), CommsEvent.MemTestSaveData, 1)
    End Sub

    ''' <summary>The location has been read: keep its bytes and write the first pattern.</summary>
    Friend Sub SaveData()
        For n As Integer = 0 To TESTLENGTH - 1
            Saved(n) = Mirror(n)
        Next
        Pass = 1
        WritePattern()
    End Sub

    Private Sub WritePattern()
        For n As Integer = 0 To TESTLENGTH - 1
            Mirror(n) = Pattern(n)
        Next
        CommsQueue_AddCommand(Command(True), CommsEvent.MemTestWriteLoc, 1)
    End Sub

    ''' <summary>The pattern is written: read it back. The copy is spoilt first so a lost reply cannot pass.</summary>
    Friend Sub WriteLoc()
        For n As Integer = 0 To TESTLENGTH - 1
            Mirror(n) = Pattern(n) Xor &HFF
        Next
        CommsQueue_AddCommand(Command(False), CommsEvent.MemTestReadLoc, 1)
    End Sub

    Friend Sub ReadLoc()
        For n As Integer = 0 To TESTLENGTH - 1
            If Mirror(n) <> Pattern(n) Then
                Failures += 1
                ResultsTextBox.AppendText(LocationText(n) & ": wrote " & Pattern(n).ToString("X2") & ", read " & Mirror(n).ToString("X2") & vbCrLf)
                Exit For
            End If
        Next
        If Pass = 1 Then
            Pass = 2
            WritePattern()
        Else
            For n As Integer = 0 To TESTLENGTH - 1
                Mirror(n) = Saved(n)
            Next
            CommsQueue_AddCommand(Command(True), CommsEvent.MemTestRestored, 1)
        End If
    End Sub

    Private Function LocationText(ByVal n As Integer) As String
        Dim s As String = ""
        If CurrentProtocol = LoggerProtocol.C4 Then s = "Bank " & LocationBanks(Index) & " "
        Return s & "address " & (LocationAddresses(Index) + n).ToString("X4")
    End Function

    Friend Sub Restored()
        Index += 1
        TestProgressBar.Value = Index
        If StopRequested Or Index >= LocationAddresses.Count Then
            FinishTest()
        Else
            StartLocation()
        End If
    End Sub

    Private Sub FinishTest()
        If CurrentProtocol = LoggerProtocol.C4 AndAlso CurrentBank <> DEFAULTMEMORYBANK Then
            CurrentBank = DEFAULTMEMORYBANK
            CommsQueue_AddCommand(New Byte() {C4_Cmd.SetBank, DEFAULTMEMORYBANK}, CommsEvent.None, 1)
        End If
        CommsQueue_AddCommand(Nothing, CommsEvent.CriticalEnd11, 1)
        Running = False
        ResultsTextBox.AppendText(Index & " of " & LocationAddresses.Count & " locations tested, " &
                                  CStr(IIf(Failures = 0, "no errors.", Failures & " failed.")) & vbCrLf)
        StartButton.Enabled = Not Logging
        StepComboBox.Enabled = True
        StopButton.Enabled = False
    End Sub

    Private Sub MemoryTestForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The location under test holds a pattern until it has been restored, so a running test is
        ' stopped first. Without a logger there is nothing left to restore.
        If Running AndAlso LoggerAttached Then
            e.Cancel = True
            If Not StopRequested Then StopButton_Click(StopButton, EventArgs.Empty)
        End If
    End Sub

End Class
