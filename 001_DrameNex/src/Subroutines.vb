Imports System.IO

''' <summary>
''' Utility types and functions shared by the comms engine, the main window and the dialogs. The
''' modem and network helpers are in Subroutines.Modem.vb.
''' </summary>
Partial Friend Module Subroutines

    Friend Const Bit0 As Byte = &H1
    Friend Const Bit1 As Byte = &H2
    Friend Const Bit2 As Byte = &H4
    Friend Const Bit3 As Byte = &H8
    Friend Const Bit4 As Byte = &H10
    Friend Const Bit5 As Byte = &H20
    Friend Const Bit6 As Byte = &H40
    Friend Const Bit7 As Byte = &H80

    ''' <summary>A logger log copied out of its ring buffer, oldest byte first.</summary>
    Friend Structure Log
        Friend Buffer() As Byte
        ''' <summary>Error category of each byte of Buffer, or Nothing when the log has none.</summary>
        Friend CatBuffer() As Byte
        Friend Length As Integer
        ''' <summary>Bytes from the start of Buffer up to the first one not yet sent.</summary>
        Friend Unsent As Integer
    End Structure

    ''' <summary>
    ''' Pressure-control modes. The value indexes ControlModeText; the C4 outlet list offers
    ''' 2 to 7 and the inlet list 1 to 3 (Form1.18.vb).
    ''' </summary>
    Friend Enum ControlMode As Integer
        Unknown = 0
        Disabled = 1
        FixedPressure = 2
        TimePressureProfile = 3
        FlowPressureProfile = 4
        ClosedLoop = 5
        FixedFlow = 6
        TimeFlowProfile = 7
        AltTimePressureProfile
        AltTimeFlowProfile
        CircularProfile
        NormalProfile
        DoublePressure
        DualZones
        Overnight
        OvernightAdjusting
        AdvTotalFlow
        None
    End Enum

    Friend ControlModeText() As String = {"Unknown", "Disabled", "Fixed pressure", "Pressure from profile",
        "Flow modulated pressure", "Closed loop", "Fixed flow", "Flow from profile", "Alternate pressure profile",
        "Alternate flow profile", "Circular profile", "Normal profile", "Double pressure", "Dual zones", "Overnight",
        "Overnight adjusting", "Advanced total flow", "None"}

    ''' <summary>
    ''' Control profiles. The value indexes ProfileTypeText; the N4 profile registers hold
    ''' Daily1 = 2 up to Daily4 = 5 (Form1.8.vb N4_GetProfile).
    ''' </summary>
    Friend Enum ProfileType As Integer
        None = 0
        Disabled = 1
        Daily1 = 2
        Daily2 = 3
        Daily3 = 4
        Daily4 = 5
        Weekly
        Flow
        Fixed
        M2
        M3
        Daily
        DailyAdjacent
        Weekday
    End Enum

    Friend ProfileTypeText() As String = {"None", "Disabled", "Daily 1", "Daily 2", "Daily 3", "Daily 4", "Weekly",
        "Flow", "Fixed", "Minimum", "Open valve", "Daily", "Daily (adjacent)", "Weekday"}

    ''' <summary>Logging intervals offered in the rate lists, in tenths of a second.</summary>
    Friend AvailableRates() As Integer = {10, 20, 30, 50, 60, 100, 120, 150, 200, 300, 600, 1200, 1800, 3000, 3600,
        6000, 9000, 12000, 18000, 36000}

    ''' <summary>Intervals only the N4 (EM/IP) offers, in tenths of a second.</summary>
    Friend AdditionalRates_N4() As Integer = {5}

    ''' <summary>C4 packet checksum: the sum of bytes 0 to count-1 (callers keep the low byte).</summary>
    Friend Function CalculateChecksum(ByVal buffer() As Byte, ByVal count As Integer) As Integer
        Dim sum As Integer = 0
        For i As Integer = 0 To count - 1
            sum += buffer(i)
        Next
        Return sum
    End Function

    ''' <summary>
    ''' CRC-16 with the reflected polynomial &amp;H8408, initial value &amp;HFFFF and no final XOR, over
    ''' count bytes from start. N4 packets, HWCFG/HWMAP blocks and licence records use it.
    ''' </summary>
    Friend Function CRC_8408_Array(ByVal buffer() As Byte, ByVal start As Integer, ByVal count As Integer) As UInt16
        Dim crc As Integer = &HFFFF
        For i As Integer = start To start + count - 1
            crc = crc Xor buffer(i)
            For b As Integer = 1 To 8
                If (crc And 1) <> 0 Then crc = (crc >> 1) Xor &H8408 Else crc >>= 1
            Next
        Next
        Return CUShort(crc)
    End Function

    ''' <summary>The same CRC over a string, one byte per character.</summary>
    Friend Function CRC_8408_String(ByVal s As String) As UInt16
        Dim b() As Byte = StringToByteArray(s)
        Return CRC_8408_Array(b, 0, b.Length)
    End Function

    ''' <summary>The byte given by two hex digits at 1-based position pos of s.</summary>
    Friend Function Hex2Dec(ByVal s As String, ByVal pos As Integer) As Byte
        Return CByte(Convert.ToInt32(Mid(s, pos, 2), 16))
    End Function

    ''' <summary>
    ''' Text of length bytes from start. Without wholefield the text ends at the first NUL; with it
    ''' the whole field is read and NULs are left out.
    ''' </summary>
    Friend Function ArrayToString(ByVal arr() As Byte, ByVal start As Integer, ByVal length As Integer, ByVal wholefield As Boolean) As String
        Dim sb As New System.Text.StringBuilder
        Dim last As Integer = Math.Min(start + length, arr.Length) - 1
        For i As Integer = start To last
            If arr(i) = 0 Then
                If Not wholefield Then Exit For
            Else
                sb.Append(ChrW(arr(i)))
            End If
        Next
        Return sb.ToString
    End Function

    ''' <summary>Text from the C4 memory mirror, ending at the first NUL.</summary>
    Friend Function MemoryArrayToString(ByVal address As Integer, ByVal length As Integer) As String
        Return ArrayToString(C4_Memory, address, length, False)
    End Function

    ''' <summary>Copies s into arr from start, one byte per character.</summary>
    Friend Sub StringToArray(ByVal s As String, ByVal arr() As Byte, ByVal start As Integer)
        For i As Integer = 0 To s.Length - 1
            arr(start + i) = CByte(AscW(s(i)) And &HFF)
        Next
    End Sub

    ''' <summary>Copies s into the C4 memory mirror from address.</summary>
    Friend Sub StringToMemoryArray(ByVal s As String, ByVal address As Integer)
        StringToArray(s, C4_Memory, address)
    End Sub

    Friend Function StringToByteArray(ByVal s As String) As Byte()
        Dim b(s.Length - 1) As Byte
        StringToArray(s, b, 0)
        Return b
    End Function

    ''' <summary>
    ''' Interval in tenths of a second as text in its largest whole unit, e.g. 9000 gives
    ''' "15 mins", 36000 "1 hour" and 5 "0.5 secs" (the form N4_RateToString uses).
    ''' </summary>
    Friend Function RateToString(ByVal tenths As UInteger) As String
        Dim n As UInteger
        Dim unit As String
        If tenths > 0 AndAlso tenths Mod 36000UI = 0 Then
            n = tenths \ 36000UI : unit = "hour"
        ElseIf tenths > 0 AndAlso tenths Mod 600UI = 0 Then
            n = tenths \ 600UI : unit = "min"
        ElseIf tenths Mod 10UI = 0 Then
            n = tenths \ 10UI : unit = "sec"
        Else
            Return (tenths / 10).ToString("0.0 secs")
        End If
        Return n & " " & unit & If(n > 1, "s", "")
    End Function

    ''' <summary>Interval in seconds as text, e.g. 900 gives "15 mins".</summary>
    Friend Function SimplestRate(ByVal seconds As Integer) As String
        Return RateToString(CUInt(seconds) * 10UI)
    End Function

    ''' <summary>The interval chosen in a rate combo box (text from RateToString) in tenths of a second, 0 if none.</summary>
    Friend Function GetRateFromCB(ByVal cb As ComboBox) As Integer
        Dim text As String = Trim(cb.Text)
        Dim factor As Double
        Dim unitpos As Integer = text.IndexOf(" "c)
        If unitpos < 0 Then Return 0
        Select Case UCase(Left(Trim(text.Substring(unitpos)), 1))
            Case "H"
                factor = 36000
            Case "M"
                factor = 600
            Case "S"
                factor = 10
            Case "D"
                factor = 864000
            Case Else
                Return 0
        End Select
        Return CInt(Math.Round(Val(text) * factor))
    End Function

    ''' <summary>The PC clock in the zone chosen in the options: local time, or GMT plus an offset.</summary>
    Friend Function GetClock() As Date
        If Options.CurrentOptions.ClockSetting = -100 Then Return Date.Now
        Return Date.UtcNow.AddHours(Options.CurrentOptions.ClockSetting)
    End Function

    ''' <summary>The DrameNex folder in the user's documents, or in the shared documents for all users.</summary>
    Friend Function GetDefaultPath(ByVal allusers As Boolean) As String
        Dim root As String = Environment.GetFolderPath(If(allusers, Environment.SpecialFolder.CommonDocuments, Environment.SpecialFolder.MyDocuments))
        ' Mono has no shared documents folder on Linux.
        If root = "" Then root = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        Return Path.Combine(root, "DrameNex")
    End Function

    ''' <summary>The graph program installed with PMAC or PMACLite, else the one beside DrameNex.</summary>
    Friend Function GetLocalGraphPathAndFile() As String
        If Form1a.PMACGraphFile <> "" Then Return Form1a.PMACGraphFile
        Return Path.Combine(Application.StartupPath, "graph.exe")
    End Function

    Friend Function PMACTypeToString(ByVal type As Form1a.PMACTypes) As String
        Select Case type
            Case Form1a.PMACTypes.PMAC
                Return "PMAC"
            Case Form1a.PMACTypes.PMACLite
                Return "PMACLite"
            Case Else
                Return ""
        End Select
    End Function

    Friend Function RemoveDirBackSlash(ByVal dir As String) As String
        Return dir.TrimEnd("\"c, "/"c)
    End Function

    ''' <summary>
    ''' Splits a list at commas and semicolons, e.g. a modem reply "0,2,""23410""" or a threshold
    ''' group "10;20;60;80". Quotes are removed, and separators inside quotes are kept.
    ''' </summary>
    Friend Function ParseFields(ByVal s As String) As List(Of String)
        Dim fields As New List(Of String)
        Dim field As New System.Text.StringBuilder
        Dim quoted As Boolean = False
        For Each c As Char In s
            If c = """"c Then
                quoted = Not quoted
            ElseIf (c = ","c Or c = ";"c) And Not quoted Then
                fields.Add(field.ToString.Trim)
                field.Clear()
            Else
                field.Append(c)
            End If
        Next
        If field.Length > 0 Or fields.Count > 0 Then fields.Add(field.ToString.Trim)
        Return fields
    End Function

    ''' <summary>Draws the cell outlines of a table whose top left corner is at origin.</summary>
    Friend Sub DrawTable(ByVal g As Graphics, ByVal origin As Point, ByVal columnwidths() As Integer, ByVal rowheights() As Integer)
        Dim width As Integer = columnwidths.Sum
        Dim height As Integer = rowheights.Sum
        Dim pen As Pen = SystemPens.ControlDark
        Dim x As Integer = origin.X
        g.DrawLine(pen, x, origin.Y, x, origin.Y + height)
        For Each w As Integer In columnwidths
            x += w
            g.DrawLine(pen, x, origin.Y, x, origin.Y + height)
        Next
        Dim y As Integer = origin.Y
        g.DrawLine(pen, origin.X, y, origin.X + width, y)
        For Each h As Integer In rowheights
            y += h
            g.DrawLine(pen, origin.X, y, origin.X + width, y)
        Next
    End Sub

    ''' <summary>
    ''' Writes the program's state, and the attached logger's header, notepad and memory, to a
    ''' Snapshot file (ex Is Nothing) or an Exception file in the exceptions folder. The file has the
    ''' Logger Info layout, so the simulator can load it. Returns its path, or "" if it could not
    ''' be written.
    ''' </summary>
    Friend Function DumpState(ByVal ex As Exception) As String
        Dim kind As String = If(ex Is Nothing, "Snapshot", "Exception")
        Dim pathandfile As String = ""
        Try
            Dim dir As String = Options.CurrentOptions.ExceptionsFileDir
            If Not Directory.Exists(dir) Then Directory.CreateDirectory(dir)
            pathandfile = Path.Combine(dir, kind & " " & Date.Now.ToString("yyyy-MM-dd HHmmss") & ".txt")
            Using tw As New StreamWriter(pathandfile, False, System.Text.Encoding.Default)
                tw.WriteLine("DrameNex " & kind)
                tw.WriteLine()
                tw.WriteLine("---------- PROGRAM ----------")
                tw.WriteLine()
                tw.WriteLine("     Version: " & My.Application.Info.Version.ToString)
                tw.WriteLine("        Time: " & Date.Now.ToString("ddd dd MMM yyyy  HH:mm:ss"))
                tw.WriteLine("          OS: " & Environment.OSVersion.ToString)
                tw.WriteLine("        Port: " & Options.CurrentOptions.PortName & If(Simu_Running, " (simulator)", ""))
                tw.WriteLine(" Comms state: " & CurrentCommsState.ToString & ", logger " & If(LoggerAttached, "attached (" & CurrentProtocol.ToString & ")", "not attached"))
                tw.WriteLine("    Options1: " & Hex(Options.CurrentOptions.OptionsList1) & "  Options2: " & Hex(Options.CurrentOptions.OptionsList2))
                tw.WriteLine()
                If ex IsNot Nothing Then
                    tw.WriteLine("---------- EXCEPTION ----------")
                    tw.WriteLine()
                    tw.WriteLine(ex.ToString)
                    tw.WriteLine()
                End If
                If LoggerAttached Then
                    If CurrentProtocol = LoggerProtocol.C4 Then
                        C4_DumpLoggerHeader(tw, Nothing, Nothing, Nothing)
                        If C4_LoggerNotepad IsNot Nothing Then C4_DumpNotepad(tw)
                        C4_DumpMemory(tw)
                    Else
                        N4_DumpLoggerAndEMHeaders(tw)
                        N4_DumpTables(tw)
                    End If
                End If
            End Using
        Catch e As Exception
            MsgBox("Unable to write " & kind & " file '" & pathandfile & "'" & vbCrLf & vbCrLf & e.Message, MsgBoxStyle.Exclamation)
            Return ""
        End Try
        Return pathandfile
    End Function

    ''' <summary>
    ''' Lists the names of the folder's files that match pattern, and selects selected (added to the list when
    ''' it is not there) unless it is "".
    ''' </summary>
    Friend Sub ListFolderFiles(ByVal list As ListBox, ByVal folder As String, ByVal pattern As String, ByVal selected As String)
        list.Items.Clear()
        If Directory.Exists(folder) Then
            For Each f As String In Directory.GetFiles(folder, pattern)
                list.Items.Add(Path.GetFileName(f))
            Next
        End If
        If selected <> "" Then
            If Not list.Items.Contains(selected) Then list.Items.Add(selected)
            list.SelectedItem = selected
        End If
    End Sub

    ''' <summary>
    ''' Opens a folder, file or URL in the desktop's own program: through the shell on Windows, and through
    ''' xdg-open under Mono, whose shell has no opener of its own.
    ''' </summary>
    Friend Sub OpenOnDesktop(ByVal target As String)
        If Type.GetType("Mono.Runtime") Is Nothing Then
            Process.Start(target)
        Else
            Process.Start(New ProcessStartInfo("xdg-open", """" & target.Replace("""", "\""") & """") With {.UseShellExecute = False})
        End If
    End Sub

    ''' <summary>
    ''' The running copies of this program, this one included. Under Mono every other copy is a process of the
    ''' same runtime whose command line names this program's .exe; a wrapper (a shell, xvfb-run, timeout)
    ''' that only names the .exe is no copy.
    ''' </summary>
    Friend Function ProgramInstances() As Process()
        Dim current As Process = Process.GetCurrentProcess
        If Type.GetType("Mono.Runtime") Is Nothing Then Return Process.GetProcessesByName(current.ProcessName)
        Dim exe As String = Path.GetFileName(GetType(Form1).Assembly.Location)
        Return {current}.Concat(Process.GetProcessesByName(Path.GetFileNameWithoutExtension(current.MainModule.FileName)).Where(Function(p)
                                              If p.Id = current.Id Then Return False
                                              Try
                                                  Return File.ReadAllText("/proc/" & p.Id & "/cmdline").Split(ChrW(0)).Any(Function(a) String.Equals(Path.GetFileName(a), exe, StringComparison.OrdinalIgnoreCase))
                                              Catch ex As Exception
                                                  Return False ' the process has ended
                                              End Try
                                          End Function)).ToArray
    End Function

End Module
