''' <summary>
''' Holds a logger configuration as one byte image, Tables, which is read from or written to disk
''' whole, or built from a live C4 or N4 logger. The image has a 60-byte header: the protocol byte
''' at 0, the site name from 2 and the telephone number from 32. A chain of table records follows
''' it. Each record has a two-byte little-endian size, a table number at +3, a big-endian length at
''' +4, a strategy byte at +6 and data from +7; the next record starts at offset + size + 2, and a
''' zero size ends the chain. Both populate methods call Create first, because AddTable returns 0
''' when there is no image, and they then write at the offset it returns. Lookups walk the chain by
''' table number or by strategy, and TableOffsetFromAddress uses the strategy lookup to map logger
''' memory addresses onto table data.
''' </summary>
<Serializable()> Friend Class LGRFile

  ''' <summary>
  ''' Whole file image: header bytes 0 to 59, then the record chain from 60; Nothing when no valid
  ''' image is loaded.
  ''' </summary>
  Friend Tables() As Byte

  Friend LGRFeatures As New Features_C4

  Friend Notepad As New NotepadClass

  Friend SiteID As String
  Friend NumericID As UInteger
  ''' <summary>
  ''' Table number for the next AddC4Table record; only Create resets it to 0.
  ''' </summary>
  Friend NextFreeTableNum As Byte

  ''' <summary>
  ''' Bit 7 of the protocol byte, which ReadFromFile masks off when checking that byte.
  ''' </summary>
  Private Const b7 As Byte = 1 << 7


  Friend Sub Create(ByVal protocol As Byte, ByVal sitename As String, ByVal telnum As String)
    ' Gives 67 zero bytes: the header plus seven zeros at 60, so the chain starts with a zero size
    ' and TableOffsetFromTable(-1) returns 60.
    ReDim Tables(66)
    Tables(0) = protocol
    ' At most 29 characters from offset 2 keep byte 31 zero, which is where SiteName stops
    ' reading.
    Dim s As String = Left(Trim(sitename), 29)
    Buffer.BlockCopy(StringToByteArray(s), 0, Tables, 2, Len(s))
    s = Left(Trim(telnum), 14)
    Buffer.BlockCopy(StringToByteArray(s), 0, Tables, 32, Len(s))
    LGRFeatures.IsValid = False
    NextFreeTableNum = 0
  End Sub


  ''' <summary>
  ''' Numbers records 0, 1, 2 in the order they are added, so the strategy, not the number, says
  ''' what kind of table a record is.
  ''' </summary>
  Friend Function AddC4Table(ByVal strategy As Short, ByVal tablesize As UShort, ByVal tablelength As UShort) As UInteger
    Dim result As UInteger = AddTable(NextFreeTableNum, strategy, tablesize, tablelength)
    NextFreeTableNum += 1
    Return result
  End Function


  Friend Function AddTable(ByVal table As Short, ByVal strategy As Short, ByVal tablesize As UShort, ByVal tablelength As UShort) As UInteger
    If Tables Is Nothing Then Return 0
    ' A table byte never equals -1, so this returns the zero-size slot that ends the chain, which
    ' is the append position.
    Dim offset As UInteger = TableOffsetFromTable(-1)
    ' The new length is offset + tablesize + 9: the record plus seven trailing zeros that end the
    ' chain. For example, size 36 after Create gives offset 60, length 105 and the next slot at
    ' 98.
    ReDim Preserve Tables(offset + tablesize + 8)
    Tables(offset) = tablesize Mod 256
    Tables(offset + 1) = tablesize \ 256
    Tables(offset + 3) = table
    Tables(offset + 4) = tablelength \ 256
    Tables(offset + 5) = tablelength Mod 256
    Tables(offset + 6) = strategy
    ' The record's data runs from offset + 7 to offset + tablesize + 1, which is tablesize - 5
    ' bytes.
    Return offset
  End Function


  Friend Sub RemoveTable(ByVal number As Short)
    Dim p As UInteger = TableOffsetFromTable(number)
    If p > 0 Then
      ' st is where the following record starts; the tail is moved down over the removed record,
      ' and the array shrinks by st - p.
      Dim st As UInteger = p + 2 + Tables(p) + 256 * Tables(p + 1)
      Buffer.BlockCopy(Tables, st, Tables, p, Tables.Length - st)
      ReDim Preserve Tables(Tables.Length - (st - p) - 1)
      ' In C4 images, record number 0 is the features record, because it is added first.
      If number = 0 Then LGRFeatures.IsValid = False
    End If
  End Sub


  ''' <summary>
  ''' Retries the read while the user picks Retry; Abort or Ignore leave no image, as does an empty
  ''' file or one whose first byte is zero apart from bit 7. Features and notepad are rebuilt even
  ''' when there is no image, which leaves the features invalid and the notepad empty.
  ''' </summary>
  Friend Function ReadFromFile(ByVal pathandfile As String) As Boolean
    Tables = Nothing
    Dim response As MsgBoxResult
    Do
      response = MsgBoxResult.Yes
      Try
        Tables = System.IO.File.ReadAllBytes(pathandfile)
        If Tables.Length = 0 Then Tables = Nothing
      Catch ex As Exception
        response = MsgBox(ex.Message & vbCr & pathandfile, MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question + MsgBoxStyle.Critical)
      End Try
    Loop Until response <> MsgBoxResult.Retry
    SiteID = System.IO.Path.GetFileNameWithoutExtension(pathandfile)
    ' Val takes the leading number of the file name, so "123abc" gives 123, and a name with no
    ' leading digits gives 0.
    NumericID = Val(SiteID)
    If response <> MsgBoxResult.Yes Then Tables = Nothing
    If Tables IsNot Nothing AndAlso (Tables(0) And (Not b7)) = 0 Then
      Tables = Nothing
    End If
    PopulateFeatures()
    PopulateNotepad()
    Return Tables IsNot Nothing
  End Function


  ''' <summary>
  ''' Builds the image from C4_Memory, the logger clock and the notepad. Each AddC4Table call
  ''' returns the record offset p, with data from p + 7. Feature flags decide which optional records
  ''' are added.
  ''' </summary>
  Friend Sub PopulateFromLogger_C4(ByVal sitename As String)
    Dim p As UInteger
    Dim s As String
    '
    'Populate the header
    s = If(CurrentFeatures_C4.GSMModem, MemoryArrayToString(848, 16), "")
    Create(&H1, sitename, s)
    '
    'Table 0 - features
    p = AddC4Table(0, 36, 35)
    Tables(p + 9) = Asc(CurrentFeatures_C4.Type)
    ' Zero-padded three-digit version: version 5 gives 1005, and Mid from 2 gives "005". Together
    ' with the type byte at p+9, these are the four characters PopulateFeatures reads back.
    s = Mid(CurrentFeatures_C4.Version + 1000, 2)
    Buffer.BlockCopy(StringToByteArray(s), 0, Tables, p + 10, 3)
    Buffer.BlockCopy(StringToByteArray(CurrentFeatures_C4.Name), 0, Tables, p + 14, Len(CurrentFeatures_C4.Name))
    Buffer.BlockCopy(BitConverter.GetBytes(CurrentFeatures_C4.Code1), 0, Tables, p + 34, 4)
    LGRFeatures = CurrentFeatures_C4
    '
    'Table 1 - date and time
    p = AddC4Table(1, 29, 28)
    ' Each clock field has a two-byte slot with a zero high byte, the year little-endian.
    Buffer.BlockCopy(BitConverter.GetBytes(LoggerClock.Year), 0, Tables, p + 7, 2)
    Tables(p + 9) = LoggerClock.Month
    Tables(p + 11) = LoggerClock.Day
    Tables(p + 13) = LoggerClock.Hour
    Tables(p + 15) = LoggerClock.Minute
    Tables(p + 17) = LoggerClock.Second
    ' Repeats the 12 clock bytes at p+19, filling the 24 data bytes.
    Buffer.BlockCopy(Tables, p + 7, Tables, p + 19, 12)
    '
    'Table 2 - runtime parameters
    p = AddC4Table(2, 1029, 1028)
    Buffer.BlockCopy(C4_Memory, 0, Tables, p + 7, 1024)
    '
    'Table 3 - runtime status
    p = AddC4Table(3, 261, 260)
    ' Memory 64768 to 65023, the range TableOffsetFromAddress maps to strategy 3.
    Buffer.BlockCopy(C4_Memory, 64768, Tables, p + 7, 256)
    '
    'Table 4 - notepad
    p = AddC4Table(4, 1029, 1028)
    ' Each line is stored as a length + 1 byte, then its characters with backslashes turned into
    ' zero bytes, then a spare zero byte; a zero length byte ends the list.
    Dim NextLinePointer As Short = p + 7
    For i As Integer = 1 To C4_LoggerNotepad.Count
      s = C4_LoggerNotepad.Lines(i)
      If i >= 4 And i Mod 2 = 0 Then
        'fix up for scaling fields
        Dim maxmeasctr As Short = (i - 3) \ 2
        ' Fields are replaced from last to first, so text of a different length does not shift the
        ' start positions of fields not yet replaced.
        For j As Integer = 5 To 0 Step -1
          With C4_LoggerNotepad.ScalingFields(maxmeasctr, j)
            If .Valid And .ShadowChannel >= 0 Then
              s = Left(s, .ValueFieldStart - 1) & _
                  C4_LoggerNotepad.GetScalingText(maxmeasctr, j) & _
                  Mid(s, .ValueFieldStart + .ValueFieldLength)
            End If
          End With
        Next
      End If
      Tables(NextLinePointer) = Len(s) + 1
      Buffer.BlockCopy(StringToByteArray(s), 0, Tables, NextLinePointer + 1, Len(s))
      For b As UInteger = NextLinePointer + 1 To NextLinePointer + Len(s)
        If Tables(b) = Asc("\") Then Tables(b) = 0
      Next
      ' A 10-character line moves the pointer by 12.
      NextLinePointer += Len(s) + 2
    Next
    '
    'Table 17 - modem
    If CurrentFeatures_C4.GSMModem Then
      p = AddC4Table(17, 85, 84)
      ' Memory 960 to 1039, the modem range in TableOffsetFromAddress.
      Buffer.BlockCopy(C4_Memory, 960, Tables, p + 7, 80)
    End If
    '
    'Table 20 - SMS
    If CurrentFeatures_C4.GSMModem Then
      p = AddC4Table(20, 1269, 1268)
      Buffer.BlockCopy(C4_Memory, 1040, Tables, p + 7, 1264)
    End If
    '
    'Table 22 - Advanced alarms
    If CurrentFeatures_C4.AdvancedAlarms Then
      p = AddC4Table(22, 133, 132)
      Buffer.BlockCopy(C4_Memory, 2432, Tables, p + 7, 128)
    End If
    '
    'Table 24 - snapshots
    If CurrentFeatures_C4.SnapshotIndex Or CurrentFeatures_C4.FullHardwareOptions Then
      p = AddC4Table(24, 1029, 1028)
      Buffer.BlockCopy(C4_Memory, 2560, Tables, p + 7, 1024)
    End If
    '
    'Table 25 - text labels
    If CurrentFeatures_C4.FullHardwareOptions Then
      p = AddC4Table(25, 773, 772)
      Buffer.BlockCopy(C4_Memory, 20480, Tables, p + 7, 768)
    End If
    '
    'Add a notepad table
    p = AddC4Table(23, 1029, 1028)
    Notepad.Clear()
    NextLinePointer = p + 7
    For i As Integer = 1 To C4_LoggerNotepad.Count
      s = C4_LoggerNotepad.Lines(i)
      Notepad.Add(s)
      Tables(NextLinePointer) = Len(s) + 1
      Buffer.BlockCopy(StringToByteArray(s), 0, Tables, NextLinePointer + 1, Len(s))
      For b As UInteger = NextLinePointer + 1 To NextLinePointer + Len(s)
        If Tables(b) = Asc("\") Then Tables(b) = 0
      Next
      NextLinePointer += Len(s) + 2
    Next
    '
    'Tables 5 and 18 - profiles
    If CurrentFeatures_C4.PressureControl Then
      ' Bit 7 of memory 259 selects the profile layout, and the low seven bits give the divisor e.
      Dim e As Byte = C4_Memory(259)
      Dim r As Boolean = (e >= &H80)
      If (r) Then
        e -= &H80
      End If
      If CurrentFeatures_C4.IsRegulo Then
        Dim l As UShort
        Dim a As UShort
        If (r) Then
          ' For example, e = 15 gives l = 672 and a = 63840, so the profile ends just below 64512.
          l = 10080 \ e
          a = 64512 - l
          '
          'Table 18 - 1 Proportional band
          p = AddC4Table(18, l + 12, l + 11)
          ProfileHeader(p, "W", a, l)
          CopyProfile(a, p + 14, l)
        Else
          ' With e = 15, l = 96 and the profile sits at 64000. With e = 5, l = 288 is too long for
          ' a 256-byte slot, so both profiles are placed back to back below 64512, from 63936.
          l = 1440 \ e
          a = If(e >= 6, 64000, 64512 - 2 * l)
          '
          'Table 18 - 1 Manual setpoint shapshot
          p = AddC4Table(18, l + 12, l + 11)
          ProfileHeader(p, "D", a, l)
          CopyProfile(a, p + 14, l)
          '
          'Table 18 - 2 Authority band
          a = If(e >= 6, 64256, 64512 - l)
          p = AddC4Table(18, l + 12, l + 11)
          ProfileHeader(p, "D", a, l)
          CopyProfile(a, p + 14, l)
        End If
        '
        'Table 18 - 3
        p = AddC4Table(18, 268, 267)
        ProfileHeader(p, "F", 64512, 256)
        CopyProfile(64512, p + 14, 256)
      Else
        ' Holds 768 bytes in three 256-byte slots. The first slot's last 16 bytes stay zero, and
        ' the second slot's last 16 bytes hold the setpoint table.
        p = AddC4Table(5, 773, 772)
        'Table 5 - 1 Setpoint profile
        CopyProfile(64000, p + 7, 240)
        'Table 5 - 2 Flow limiting profile
        CopyProfile(64256, p + 7 + 256, 240)
        'Table 5 - 3 Setpoint table
        Buffer.BlockCopy(C4_Memory, 64496, Tables, p + 7 + 496, 16)
        'Table 5 - 4 Reflow program
        CopyProfile(64512, p + 7 + 512, 256)
      End If
    End If

  End Sub


  ''' <summary>
  ''' Copies each non-empty N4_Tables buffer into a record; byte 3 of the buffer is its strategy,
  ''' and bytes 1 and 2 are its big-endian length.
  ''' </summary>
  Friend Sub PopulateFromLogger_N4(ByVal sitename As String)
    Create(&H0, sitename, "")
    '
    'Go through the N4 tables adding them to the Tables() array.
    'The N4 tables are in a different order, might contain unused bytes at the
    'end of the net data returned by DC4_Tab (due to profile tables)
    For i As Integer = 0 To 16
      If N4_Tables(i) IsNot Nothing Then
        Dim tab() As Byte = N4_Tables(i)
        Dim tablestrategy As Byte = tab(3)
        Dim tablelength As UShort = tab(1) * 256 + tab(2)
        Dim headerlength As UShort = tablelength
        Dim datalength As UShort = 0
        '
        '*** Data length - This is not so simple as a bug in the firmware
        ' means that the extra bytes returned for some tables is not
        ' consistently located;
        ' *** Strip off the extra bytes
        Select Case tablestrategy
          ' headerlength is how many buffer bytes are kept, and datalength is how many zero bytes
          ' are reserved after them; strategies not listed keep only five bytes.
          Case 0 'Menu
            datalength = 16
          Case 1 To 10 'Profiles (includeds texts in 11 to 16)
            headerlength = 32
            datalength = 31
          Case 17, 33, 66, 80, 81 'Modem tables
          Case 25 'Alarm
            datalength = 312
          Case 65 'Runtime table
            datalength = 78
          Case Else
            headerlength = 5
        End Select
        '
        'Hack out the header bytes
        Dim addlen As UShort = 1 + headerlength + datalength
        ' For example, strategy 25 with length 100 gives 413: the 100 copied bytes followed by 312
        ' zeros.
        Dim tableoffset As UInteger = AddTable(i, tablestrategy, addlen, tablelength)
        ' Copying from buffer byte 0 to record byte 3 lines the length and strategy up with the +4
        ' and +6 fields, but the table number byte becomes buffer byte 0 rather than i.
        Buffer.BlockCopy(tab, 0, Tables, tableoffset + 3, headerlength)
      End If
    Next
  End Sub


  ''' <summary>
  ''' Writes a 7-byte header at p+7: the type character, 0, 0x80, then the address and the length,
  ''' both little-endian.
  ''' </summary>
  Friend Sub ProfileHeader(ByVal p As UInteger, ByVal type As Char, ByVal address As UShort, ByVal length As UShort)
    Tables(p + 7) = Convert.ToByte(type)
    Tables(p + 8) = 0
    Tables(p + 9) = &H80
    Tables(p + 10) = address Mod 256
    Tables(p + 11) = address \ 256
    Tables(p + 12) = length Mod 256
    Tables(p + 13) = length \ 256
  End Sub


  ''' <summary>
  ''' After copying, replaces each 255 in the copied bytes with 254.
  ''' </summary>
  Private Sub CopyProfile(ByVal start As UShort, ByVal tablepointer As UInteger, ByVal length As UShort)
    Buffer.BlockCopy(C4_Memory, start, Tables, tablepointer, length)
    For ctr As UInteger = tablepointer To tablepointer + length - 1
      If Tables(ctr) = 255 Then Tables(ctr) = 254
    Next
  End Sub


  ''' <summary>
  ''' Returns True when the file is written, or when the user answers No to replacing it, which
  ''' leaves both the file and SiteID unchanged. Cancel, Abort and Ignore return False.
  ''' </summary>
  Friend Function SaveToFile(ByVal pathandfile As String, ByVal overwrite As Boolean) As Boolean
    If Tables Is Nothing Then Return False
    Dim response As MsgBoxResult
    Do
      response = MsgBoxResult.Yes
      Try
        If IO.File.Exists(pathandfile) And Not overwrite Then
          response = MsgBox(IO.Path.GetFileName(pathandfile) & " already exists." & vbCrLf & "Do you want to replace it?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2)
        End If
      Catch ex As Exception
        response = MsgBox(ex.Message & vbCr & pathandfile, MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question + MsgBoxStyle.Critical)
      End Try
    Loop Until response <> MsgBoxResult.Retry
    If response = MsgBoxResult.Yes Then
      Do
        response = MsgBoxResult.Yes
        Try
          System.IO.File.WriteAllBytes(pathandfile, Tables)
        Catch ex As Exception
          response = MsgBox(ex.Message & vbCr & pathandfile, MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question + MsgBoxStyle.Critical)
        End Try
      Loop Until response <> MsgBoxResult.Retry
    End If
    If response = MsgBoxResult.Yes Then SiteID = IO.Path.GetFileNameWithoutExtension(pathandfile)
    Return response = MsgBoxResult.Yes Or response = MsgBoxResult.No
  End Function


  Friend Function TableOffsetFromAddress(ByVal address As UShort) As UInteger
    Dim basetable As UInteger
    Select Case address
      ' Returns 0 when the address is unmapped or its record is absent. Record data never starts
      ' before 67, so 0 cannot be a real data offset.
      Case 0 To 959 : basetable = NextTableOffsetFromStrategy(0, 2) : If basetable > 0 Then Return basetable + 7 + address
      ' This range prefers the modem record and falls back to strategy 2. For example, address
      ' 1000 with the modem record at 1500 gives 1500 + 7 + 40 = 1547.
      Case 960 To 1023
        basetable = NextTableOffsetFromStrategy(0, 17)
        If basetable > 0 Then Return basetable + 7 + address - 960
        basetable = NextTableOffsetFromStrategy(0, 2)
        If basetable > 0 Then Return basetable + 7 + address
      Case 1024 To 1039 : basetable = NextTableOffsetFromStrategy(0, 17) : If basetable > 0 Then Return basetable + 7 + address - 960
      Case 1040 To 2303 : basetable = NextTableOffsetFromStrategy(0, 20) : If basetable > 0 Then Return basetable + 7 + address - 1040
      Case 64768 To 65023 : basetable = NextTableOffsetFromStrategy(0, 3) : If basetable > 0 Then Return basetable + 7 + address - 64768
    End Select
    Return 0
  End Function


  Friend Function LMemory(ByVal address As UShort) As Byte
    Dim offset As UInteger = TableOffsetFromAddress(address)
    ' Unmapped addresses read as 0, the same as a stored zero.
    If offset = 0 Then Return 0
    Return Tables(offset)
  End Function


  Friend Sub SetMemory(ByVal address As UShort, ByVal value As Byte)
    Dim offset As UInteger = TableOffsetFromAddress(address)
    If offset > 0 Then Tables(offset) = value
  End Sub


  ''' <summary>
  ''' Walks the chain from 60 and stops at a zero size or when fewer than eight bytes remain. A miss
  ''' returns the stop position for -1 and 0 for any other number.
  ''' </summary>
  Friend Function TableOffsetFromTable(ByVal tablenum As Short) As UInteger
    If Tables Is Nothing Then Return 0
    Dim p As UInteger = 60
    While p + 7 < Tables.Length
      Dim tabsize As UShort = Tables(p) + 256 * Tables(p + 1)
      If tabsize = 0 Then Exit While
      If tablenum = Tables(p + 3) Then Return p
      p += tabsize + 2
    End While
    Return IIf(tablenum = -1, p, 0)
  End Function


  ''' <summary>
  ''' Searches past the record at start, or from 60 when start is 0. Passing the previous result
  ''' steps through repeated strategies, such as the profile records of strategy 18.
  ''' </summary>
  Friend Function NextTableOffsetFromStrategy(ByVal start As UInteger, ByVal strategy As Short) As UInteger
    If Tables Is Nothing Then Return 0
    Dim p As UInteger
    If start = 0 Then
      p = 60
    Else
      p = start
      If p + 7 >= Tables.Length Then Return 0
      Dim tabsize As UShort = Tables(p) + 256 * Tables(p + 1)
      If tabsize = 0 Then Return 0
      p += tabsize + 2
    End If
    Dim tabsize2 As UShort
    While p + 7 < Tables.Length
      tabsize2 = Tables(p) + 256 * Tables(p + 1)
      If tabsize2 = 0 Then Return 0
      If strategy = Tables(p + 6) Then Return p
      p += tabsize2 + 2
    End While
    Return 0
  End Function


  ''' <summary>
  ''' Reads at most 30 characters, stopping at the first zero byte.
  ''' </summary>
  Friend Function SiteName() As Object
    Dim s As String = ""
    Dim i As Short = 0
    While True
      Dim a As Byte = Tables(2 + i)
      If a = 0 Then Exit While
      s &= ChrW(a)
      i += 1
      If i = 30 Then Exit While
    End While
    s = Trim(s)
    SiteName = s
  End Function

  Private Sub PopulateFeatures()
    ' Reads the type and version characters at t+9 to t+12; if the record is missing or the image
    ' is too short, the features are marked invalid.
    Dim t As UInteger = NextTableOffsetFromStrategy(0, 0)
    If t > 0 AndAlso t + 12 < Tables.Length Then
      Dim s As String = ""
      For i As Integer = 0 To 3
        s &= ChrW(Tables(t + 9 + i))
      Next
      C4_GetFeatures(s, LGRFeatures)
    Else
      LGRFeatures.IsValid = False
    End If
  End Sub


  ''' <summary>
  ''' Reverses the strategy 4 line format: zero bytes become backslashes, and reading stops at a
  ''' zero length byte or at a line that would run past the array.
  ''' </summary>
  Private Sub PopulateNotepad()
    Notepad.Clear()
    Dim t As UInteger = NextTableOffsetFromStrategy(0, 4)
    If t = 0 Then Return
    Dim p As UInteger = t + 7
    While p < Tables.Length
      Dim c As Byte = Tables(p)
      If c = 0 Then Exit While
      If p + c > Tables.Length Then Exit While
      Dim s As String = ""
      For i As UInteger = p + 1 To p + c - 1
        If Tables(i) = 0 Then
          s &= "\"
        Else
          s &= ChrW(Tables(i))
        End If
      Next
      Notepad.Add(s)
      p += c + 1
    End While
  End Sub


  Friend Sub ReportTables(ByVal title As String)
  End Sub


  Friend Sub ReportMemory(ByVal title As String, ByVal start As UShort, ByVal length As UShort)
  End Sub


  Friend Sub ReportNotepad(ByVal title As String)
  End Sub


  ''' <summary>
  ''' Makes a deep copy through a binary serialization round trip, so BinaryFormatter needs every
  ''' field's type to be serializable.
  ''' </summary>
  Friend Sub Clone(ByRef clonedlgr As LGRFile)
    Dim formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
    Using stream As New IO.MemoryStream
      formatter.Serialize(stream, Me)
      stream.Seek(0, IO.SeekOrigin.Begin)
      clonedlgr = CType(formatter.Deserialize(stream), LGRFile)
    End Using
  End Sub


  Friend Function LGRMemoryArrayToString(ByVal baseaddress As UShort, ByVal length As Integer) As String
    Dim s As String = ""
    ' Only baseaddress is mapped; the following bytes are read straight from Tables.
    Dim tabptr As Integer = TableOffsetFromAddress(baseaddress)
    If tabptr = 0 Then Return s
    For i As Integer = 0 To length - 1
      Dim c As Byte = Tables(tabptr + i)
      If c = 0 Then Exit For
      s &= ChrW(c)
    Next
    Return s
  End Function

End Class
