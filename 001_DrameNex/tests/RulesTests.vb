Imports System.IO
Imports Microsoft.Win32

''' <summary>The rules the start, options and logger-info jobs rest on.</summary>
Public Class RulesTests

    ''' <summary>CRC-16 from its definition: MSB-first polynomial &amp;H1021 on bit-reversed bytes, result reversed (= reflected &amp;H8408).</summary>
    Private Shared Function CrcFromDefinition(data As Byte()) As UShort
        ' Mirrors the low `bits` bits of v, moving bit i to bit bits-1-i. For example,
        ' reverse(&H01, 8) gives &H80 and reverse(&H56, 8) gives &H6A. Bits above `bits` are
        ' ignored.
        Dim reverse = Function(v As Integer, bits As Integer)
                          Dim r = 0
                          For i = 0 To bits - 1
                              If (v And (1 << i)) <> 0 Then r = r Or (1 << (bits - 1 - i))
                          Next
                          Return r
                      End Function
        ' The register is an Integer, so a left shift can carry past bit 15. Every step below
        ' masks it back to 16 bits.
        Dim crc = &HFFFF
        For Each b In data
            ' Each byte is bit-reversed and XORed into the high byte. The MSB-first loop then
            ' consumes its least significant bit first, which is what the reflected form does.
            crc = crc Xor (reverse(b, 8) << 8)
            For k = 1 To 8
                ' This is one step per input bit. If the top bit is set, the register shifts and
                ' XORs &H1021; otherwise it only shifts. The mask drops the bit shifted out.
                crc = If((crc And &H8000) <> 0, ((crc << 1) Xor &H1021) And &HFFFF, (crc << 1) And &HFFFF)
            Next
        Next
        ' Reversing all 16 bits turns the MSB-first register back into reflected order. No final
        ' XOR follows, so &HFFFF stays only as the starting value.
        Return CUShort(reverse(crc, 16))
    End Function

    <Fact>
    Public Sub C4ChecksumAndN4CrcOnKnownPackets()
        ' C4: low byte of the sum of every byte before the checksum.
        Dim version As Byte() = {3, 0, &H56}                       ' 'V' to chain ID 0
        ' 3 + 0 + &H56 (86) = 89 = &H59, with no carry. The And &HFF means only the low byte of
        ' whatever CalculateChecksum returns is checked.
        Assert.Equal(&H59, CalculateChecksum(version, 3) And &HFF)
        Dim read As Byte() = {7, 1, &H44, 0, &H40, &H10}           ' 'D' 16 bytes from &H0040
        ' 7 + 1 + 68 + 0 + 64 + 16 = 156. The second argument is the count of bytes summed, and
        ' here it covers the whole packet.
        Assert.Equal(156, CalculateChecksum(read, 6) And &HFF)
        ' &HFF + &HFF + 2 = &H200, so the low byte is 0. The carry out of the byte is dropped, not
        ' folded back in.
        Assert.Equal(0, CalculateChecksum({&HFF, &HFF, 2}, 3) And &HFF)

        ' N4: reflected CRC-16 &H8408, init &HFFFF, no final XOR (CRC-16/MCRF4XX: check value &H6F91).
        Dim check = System.Text.Encoding.ASCII.GetBytes("123456789")
        ' The reference implementation is first pinned to the known check value. Only then does it
        ' serve as the oracle for the buffer and string forms below.
        Assert.Equal(&H6F91US, CrcFromDefinition(check))
        Assert.Equal(&H6F91US, CRC_8408_Array(check, 0, check.Length))
        Dim n4 As Byte() = {0, 1, &H44, 0, 0, 1, 65, 0, 0}         ' read table 65, CRC slots at the end
        ' CRC_8408_Array takes (buffer, start, count). Only the first 7 bytes are covered, so the
        ' two trailing zero slots that would hold the CRC stay outside the sum.
        Assert.Equal(CrcFromDefinition(n4.Take(7).ToArray()), CRC_8408_Array(n4, 0, 7))
        ' A range inside a buffer (start > 0), as the HWCFG block check uses.
        Assert.Equal(CrcFromDefinition(n4.Skip(2).Take(5).ToArray()), CRC_8408_Array(n4, 2, 5))
        ' The String overload must give the same result as the byte form for plain ASCII text.
        Assert.Equal(CrcFromDefinition(check), CRC_8408_String("123456789"))
    End Sub

    <Fact>
    Public Sub C4GetFeaturesReadsTheShippedVersionTable()
        Dim f As New Features_C4
        ' A type letter plus three version digits selects a row of the version table and fills the
        ' object passed in.
        C4_GetFeatures("C401", f)
        Assert.True(f.IsValid) : Assert.True(f.IsCello) : Assert.Equal("Cello", f.Name)
        Assert.Equal(&H431E3FUI, f.Code1) : Assert.Equal(&H80UI, f.Code2)
        Assert.True(f._38400Comms) : Assert.True(f.Password) : Assert.False(f.GSMModem)

        ' The same object is reused, so each call has to overwrite every field that was read, not
        ' only the ones it sets.
        C4_GetFeatures("C440", f)
        Assert.True(f.IsValid) : Assert.Equal(&HEF9E3FUI, f.Code1) : Assert.Equal(&H20E90C0UI, f.Code2)

        C4_GetFeatures("C299", f)
        ' An unaccepted version leaves IsValid False even though the previous call on this object
        ' set it True.
        Assert.False(f.IsValid)

        C4_GetFeatures("R232", f)
        Assert.True(f.IsValid) : Assert.True(f.IsRegulo) : Assert.True(f.PressureControl)
        Assert.Equal(&H31E3FUI, f.Code1) : Assert.Equal(&H80UI, f.Code2) : Assert.Equal(240S, f.HighestVersion)

        C4_GetFeatures("R150", f)
        ' Same letter as R232, but the version alone decides the family: Modulo, with no Regulo
        ' flag and Code2 of 0.
        Assert.True(f.IsValid) : Assert.True(f.IsModulo) : Assert.False(f.IsRegulo)
        Assert.Equal(&H31E3FUI, f.Code1) : Assert.Equal(0UI, f.Code2)

        C4_GetFeatures("M211", f)
        Assert.True(f.IsValid) : Assert.True(f.IsMetrolog) : Assert.Equal(&H31A3FUI, f.Code1)

        C4_GetFeatures("N401", f)
        ' An N-type string still gets a name, but it does not count as a valid C4 feature set.
        Assert.False(f.IsValid) : Assert.Equal("Device N", f.Name)
    End Sub

    <Fact>
    Public Sub LgrFileWrittenFromTheLoggerReadsBack()
        ' These three are shared module state that the test overwrites. They are restored in
        ' Finally so other tests see the original logger.
        Dim savedFeatures = CurrentFeatures_C4
        ' The memory is cloned and later copied back into the same array, not reassigned. Any
        ' reference held elsewhere to C4_Memory therefore sees the restored bytes.
        Dim savedMemory = CType(C4_Memory.Clone(), Byte())
        Dim savedNotepad = C4_LoggerNotepad
        Try
            C4_GetFeatures("C401", CurrentFeatures_C4)
            ' (a * 7 + 3) And &HFF makes neighbouring bytes differ. For example, a = 0, 1, 2 give
            ' 3, 10, 17, so a shifted or misplaced block would fail the compare below.
            For a = 0 To 1023 : C4_Memory(a) = CByte((a * 7 + 3) And &HFF) : Next
            ' This fills 64768 to 65023 (&HFD00 to &HFDFF), 256 bytes, each holding its own low
            ' address byte.
            For a = 64768 To 65023 : C4_Memory(a) = CByte(a And &HFF) : Next
            C4_LoggerNotepad = New NotepadClass
            C4_LoggerNotepad.Add("Banner")
            ' Pairs are written as label\value\. A "?" before a value marks it read-only, as the
            ' notepad test below confirms.
            C4_LoggerNotepad.Add("Site name:\High St\PMAC ID:\?42\")
            ' A fresh GUID in the name keeps parallel or repeated runs from sharing a file.
            Dim lgrPath = Path.Combine(Path.GetTempPath(), "rules_" & Guid.NewGuid().ToString("N") & ".lgr")
            Dim lgr As New LGRFile
            ' The padded site name is stored trimmed, as the SiteName() check below shows.
            lgr.PopulateFromLogger_C4("  Test Site  ")
            Assert.True(lgr.SaveToFile(lgrPath, True))

            Dim back As New LGRFile
            Assert.True(back.ReadFromFile(lgrPath))
            Assert.Equal("Test Site", back.SiteName())
            Assert.True(back.LGRFeatures.IsValid)
            Assert.Equal("C"c, back.LGRFeatures.Type) : Assert.Equal(401S, back.LGRFeatures.Version)
            ' The second line added is found at index 2, so Lines counts from 1 here.
            Assert.Equal("Site name:\High St\PMAC ID:\?42\", back.Notepad.Lines(2))
            Assert.Equal("High St", back.Notepad.GetValueText(back.Notepad.SiteNameField))
            ' These addresses sit at the ends and borders of the written ranges: 0, 64, the
            ' 959/960 boundary, 1023, and both ends of the high block.
            For Each a In {0, 64, 959, 960, 1023, 64768, 65023}
                Assert.Equal(C4_Memory(a), back.LMemory(CUShort(a)))
            Next
            ' A C401 has GSMModem False (see the features test), so nothing is saved at 1040 and
            ' it reads back as 0.
            Assert.Equal(0, back.LMemory(1040))                     ' no SMS table without a GSM modem
            IO.File.Delete(lgrPath)

            ' A file whose protocol byte has no low bits set (an N4 header) is refused.
            Dim n4 As New LGRFile
            ' The "N4" header is what makes the protocol byte carry no low bits. ReadFromFile
            ' returns False for it rather than throwing.
            n4.Create(0, "N4", "")
            n4.SaveToFile(lgrPath, True)
            Assert.False(New LGRFile().ReadFromFile(lgrPath))
            IO.File.Delete(lgrPath)
        Finally
            CurrentFeatures_C4 = savedFeatures
            Array.Copy(savedMemory, C4_Memory, savedMemory.Length)
            C4_LoggerNotepad = savedNotepad
        End Try
    End Sub

    <Fact>
    Public Sub NotepadParsesPairsTypesAndShadowScaling()
        Dim np As New NotepadClass
        np.Add("Banner")
        ' "?" makes a value read-only and "!" hides a pair from the display slots. Several pairs
        ' can share one line.
        np.Add("PMAC ID:\?1234\Site name:\Main St\!Hidden:\x\")
        np.Add("Flow:\12.5\")
        np.Add("Range:\0-100\Units:\l/s\")
        np.Add("Level:\3\")
        ' "@1" in a Range value refers to channel 1's range instead of holding its own.
        np.Add("Range:\@1\Units:\m\")

        Assert.True(np.PMACIDField.Valid)
        Assert.Equal("1234", np.GetValueText(np.PMACIDField))
        Assert.Equal(NotepadClass.FieldType.Read_Only, np.PMACIDField.ValueFieldType)
        ' Positions count from 1. "PMAC ID:" takes 1 to 8, "\" is 9 and "?" is 10, so the value
        ' starts at 11, after the marker.
        Assert.Equal(11S, np.PMACIDField.ValueFieldStart)
        Assert.Equal("Main St", np.GetValueText(np.SiteNameField))
        ' Slot 2 would be the third pair on the line, the hidden one, so it is left not valid.
        Assert.False(np.DisplayMainFields(2).Valid)                 ' the hidden pair is not shown
        Assert.Equal("12.5", np.GetValueText(np.DisplayChannelFields(0, 0)))
        Assert.Equal("0-100", np.GetScalingText(0, 0))
        ' Shadow channels are stored 0-based, so "@1" is saved as 0. GetScalingText then follows
        ' it to channel 0's text.
        Assert.Equal(0S, np.ScalingFields(1, 0).ShadowChannel)     ' "@1" takes channel 1's (index 0) range
        Assert.Equal("0-100", np.GetScalingText(1, 0))
        Assert.Equal("m", np.GetScalingText(1, 1))

        ' A value is replaced in place: padded, the line keeps its length.
        Dim length = np.Lines(2).Length
        ' "Main St" is 7 characters. "Elm" is padded with 4 spaces to fill the same field, so the
        ' following pairs keep their positions.
        np.SetValueText(np.SiteNameField, "Elm")
        Assert.True(np.Changed)
        Assert.Equal(length, np.Lines(2).Length)
        Assert.Equal("Elm    ", np.GetValueText(np.SiteNameField))

        Dim copy As New NotepadClass
        np.CopyTo(copy)
        ' The count includes the banner line, so six Adds give 6.
        Assert.Equal(6S, copy.Count)
        Assert.Equal("Elm    ", copy.GetValueText(copy.SiteNameField))

        ' The scaling line's shown pairs follow the six of the line before, as far as the seven display slots go.
        Dim full As New NotepadClass
        full.Add("Banner")
        full.Add("Site name:\X\")
        ' Six pairs fill display slots 0 to 5.
        full.Add("A:\1\B:\2\C:\3\D:\4\E:\5\F:\6\")
        full.Add("Meas:\Flow\Unit:\l/s\")
        ' The first pair of the scaling line takes slot 6, the last one. The second pair, "Unit",
        ' is read back through GetScalingText(0, 1).
        Assert.Equal("Flow", full.GetValueText(full.DisplayChannelFields(0, 6)))
        Assert.Equal("l/s", full.GetScalingText(0, 1))
    End Sub

    <Fact>
    Public Sub WriteMemoryDiffsQueuesChangedBytesInBlocksThatFitAPacket()
        Dim savedMemory = CType(C4_Memory.Clone(), Byte())
        Try
            ' The queue is emptied first so that only requests from this call are counted.
            Queues.CommsQueue_Clear()
            Dim changed = CType(C4_Memory.Clone(), Byte())
            ' Only addresses 100 to 399 differ from the live memory, so those are the only bytes
            ' that may be queued.
            For a = 100 To 399 : changed(a) = CByte(changed(a) Xor &H5A) : Next   ' 300 bytes, as a rewritten table
            Assert.True(WriteMemoryDiffs(changed, 60, 500))
            Dim written = 0
            For Each cmd In Queues.CQRequests
                ' Bytes 1 and 2 of each request are the address, high byte then low. Each block
                ' must start where the previous one ended, so blocks are queued in address order
                ' with no gaps.
                Assert.Equal(100 + written, cmd(1) * 256 + cmd(2))
                ' Byte 3 is the length. No block may be empty or larger than one data block, so
                ' 300 bytes are split across several requests.
                Assert.InRange(CInt(cmd(3)), 1, C4_DataBlockSize)
                written += cmd(3)
            Next
            ' The lengths add up to exactly the changed run: no unchanged byte is written and none
            ' is skipped.
            Assert.Equal(300, written)
        Finally
            Queues.CommsQueue_Clear()
            Array.Copy(savedMemory, C4_Memory, savedMemory.Length)
        End Try
    End Sub

    <Fact>
    Public Sub OptionsSaveAndLoadRoundTripWithTheTestRegistryStore()
        ' The options are set to their defaults first, so fields not set below have known values.
        Options.InitialiseOptions()
        Dim original = Options.CurrentOptions
        Try
            With Options.CurrentOptions
                .ClockSetting = -5
                .ShowMapURL = "https://example.invalid/%LT,%LN"
                .RawDisplayMode = True
                .OptionsList1 = Options.Options1.DiagMenu Or Options.Options1.GPSLocation
                .PortName = "COM7"
                .InitialCommsRate = 2400
                .AutoDetect = True
                .SimuVersion = "R232"
                .SimuControlEvent = {1.5F, 0, 0, 0, 0, 0, 0, 0}
                .SimuControlState = {True, False, False, False, False, False, False, False}
                .SimuControlFrequency = {250, 0, 0, 0, 0, 0, 0, 0}
                .SimuControlVoltage = {3300, 0, 0, 0, 0, 0, 0, 0}
                .SimuControlShaftEnc = 17
            End With
            ' Only these four groups are written to the store, and they are the ones checked on
            ' reload.
            Dim masks = Options.SaveOptionsMasks.Misc Or Options.SaveOptionsMasks.Comms Or Options.SaveOptionsMasks.Simulator Or Options.SaveOptionsMasks.SimulatorControl
            Options.SaveOptions(masks)
            Dim r As New Options.OptionsStruct(Nothing)
            ' Reading into a fresh struct proves the values come from the current-user store, not
            ' from CurrentOptions.
            Options.LoadOptions(Options.LoadOptionsMode.CurrentUser, r, False)
            Assert.Equal(-5S, r.ClockSetting)
            Assert.Equal("https://example.invalid/%LT,%LN", r.ShowMapURL)
            Assert.True(r.RawDisplayMode)
            Assert.Equal(CULng(Options.Options1.DiagMenu Or Options.Options1.GPSLocation), r.OptionsList1)
            Assert.Equal("COM7", r.PortName)
            Assert.Equal(2400, r.InitialCommsRate)
            Assert.True(r.AutoDetect)
            Assert.Equal("R232", r.SimuVersion)
            Assert.Equal(1.5F, r.SimuControlEvent(0)) : Assert.True(r.SimuControlState(0))
            Assert.Equal(250US, r.SimuControlFrequency(0)) : Assert.Equal(3300US, r.SimuControlVoltage(0))
            Assert.Equal(17, r.SimuControlShaftEnc)

            ' Local time is stored as "Local" and read back as -100.
            Options.CurrentOptions.ClockSetting = -100
            Options.SaveOptions(Options.SaveOptionsMasks.Misc)
            Assert.Equal("Local", CStr(Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\TellanoLtd\DrameNex\Misc", "ClockSet", "")))
            Options.LoadOptions(Options.LoadOptionsMode.CurrentUser, r, False)
            Assert.Equal(-100S, r.ClockSetting)
        Finally
            Options.CurrentOptions = original
            ' The original values are written back so the store does not keep the test values.
            Options.SaveOptions(Options.SaveOptionsMasks.Misc Or Options.SaveOptionsMasks.Comms Or Options.SaveOptionsMasks.Simulator Or Options.SaveOptionsMasks.SimulatorControl)
        End Try
    End Sub

    <Fact>
    Public Sub LicenceCheckRefusesKeysThatAreNotSignedAndGrantsNothing()
        Dim unsigned(270) As Byte                                    ' 256 signature bytes + flag, 8 option bytes, 6-byte MAC
        For i = 0 To unsigned.Length - 1 : unsigned(i) = CByte((i * 31) And &HFF) : Next
        ' Bytes 257 to 264 are the eight option bytes. Setting them all to &HFF shows that a key
        ' failing the signature check grants none of them.
        For i = 257 To 264 : unsigned(i) = &HFF : Next                ' every option asked for
        Dim key = Convert.ToBase64String(unsigned)
        Assert.False(Options.GetLicenceKeyInfo(key).Valid)
        Assert.Equal(0UL, Options.GetLicenceKeyInfo(key).Options)
        ' Text that is not base64 gives an invalid result rather than an exception.
        Assert.False(Options.GetLicenceKeyInfo("not base64!").Valid)
        Assert.False(Options.GetLicenceKeyInfo(Convert.ToBase64String(New Byte(99) {})).Valid)   ' shorter than a signature

        ' A stored key that is not signed licenses nothing, whatever Options2 says.
        Options.InitialiseOptions()
        Const misc = "HKEY_CURRENT_USER\SOFTWARE\TellanoLtd\DrameNex\Misc"
        Try
            ' Writing to the registry directly leaves the key and options in place, so that
            ' LoadOptions alone has to reject them.
            Registry.SetValue(misc, "LicenceKey", key)
            Registry.SetValue(misc, "Options2", "7FFFFFFFFFFFFFFF")
            Dim r As New Options.OptionsStruct(Nothing)
            Options.LoadOptions(Options.LoadOptionsMode.CurrentUser, r, False)
            Assert.Equal(key, r.LicenceKey)
            ' Both the licensed set and OptionsList2 come back as 0, although "7FFFFFFFFFFFFFFF"
            ' was stored.
            Assert.Equal(0UL, r.LicensedOptions)
            Assert.Equal(0UL, r.OptionsList2)
        Finally
            Using k = Registry.CurrentUser.OpenSubKey("SOFTWARE\TellanoLtd\DrameNex\Misc", True)
                ' False means a missing value is ignored, so cleanup cannot throw if the load
                ' removed it.
                k.DeleteValue("LicenceKey", False)
                k.DeleteValue("Options2", False)
            End Using
        End Try
    End Sub
End Class
