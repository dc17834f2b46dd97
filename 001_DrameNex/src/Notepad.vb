<System.Serializable()> _
Friend Class NotepadClass
Friend Const MAXLINES As Integer = 20
''' <summary>
''' Indices 1 to MAXLINES hold lines; index 0 is never used.
''' </summary>
Friend Lines(MAXLINES) As String
Friend Changed As Boolean
Friend Count As Int16
Friend Const MAXDISPLAYFIELDS As Integer = 7
Friend Const MAXSCALINGFIELDS As Integer = 6
Friend Const MAXINFOFIELDS As Integer = 7
Friend Const MAXVALUELENGTH As Integer = 78
Friend Const MAXPROMPTLENGTH As Integer = 16
Friend Const MAXMEASURANDLENGTH As Integer = 14
Friend Const MAXREMOTELINELENGTH As Integer = 132
Friend Const MAXLOCALLINELENGTH As Integer = 250
Friend Const AUTOEDITTHRESHOLD As Integer = 6
Public Enum FieldType As Short
    Editable = 0
    Read_Only = 1
    Hidden = 2
End Enum
''' <summary>
''' Field is serializable too, so the notepad serializes with its tables; any member type added
''' here must also be serializable.
''' </summary>
<System.Serializable()> _
Friend Structure Field
    Public LineNo As Int16

    Public Valid As Boolean
    Public PromptField As String
    Public PromptFieldType As FieldType
    Public AffectsScaling As Boolean

    Public ValueFieldType As FieldType
    Public ValueFieldStart As Int16
    Public ValueFieldLength As Int16
    Public ShadowChannel As Int16
End Structure
Friend DisplayMainFields(6) As Field
Friend PMACIDField As Field
Friend SiteNameField As Field
Friend GPSLOCField As Field
Friend BatterySNField As Field
''' <summary>
''' 8 channels by 7 display fields; ScalingFields below is 8 channels by 6.
''' </summary>
Friend DisplayChannelFields(7, 6) As Field
Friend ScalingFields(7, 5) As Field
Friend Sub Clear()
    ' Clears indices 1 to MAXLINES, leaving unused index 0.
    System.Array.Clear(Lines, 1, MAXLINES)
    Me.Count = 0
    Me.Changed = False
    Me.PMACIDField.Valid = False
    Me.SiteNameField.Valid = False
    Me.GPSLOCField.Valid = False
    Me.BatterySNField.Valid = False
    For i As Integer = 0 To MAXDISPLAYFIELDS - 1
        Me.DisplayMainFields(i).Valid = False
        For j As Integer = 0 To 7
            Me.DisplayChannelFields(j, i).Valid = False
        Next
    Next
    For i As Integer = 0 To MAXSCALINGFIELDS - 1
        For j As Integer = 0 To 7
            Me.ScalingFields(j, i).Valid = False
        Next
    Next
End Sub
''' <summary>
''' Lines is 1-based and callers add at most MAXLINES lines. An odd channel line is only parsed
''' once the even line after it is added, so channel fields appear in pairs.
''' </summary>
Friend Sub Add(ByVal linetoadd As String)
    'Has to work with half lines coming in....
    Me.Count += 1
    Me.Lines(Me.Count) = linetoadd
    Me.ScanLine(Me.Count)
End Sub
Friend Sub Refresh(ByVal linenumber As Int16)
    'Re-drops fields that could be affected by a change of line
    If linenumber = 2 Then
        'If line 1 changed, all fields are potentially changed
        Me.PMACIDField.Valid = False
        Me.SiteNameField.Valid = False
        Me.GPSLOCField.Valid = False
        Me.BatterySNField.Valid = False
        For j As Integer = 0 To MAXINFOFIELDS - 1
            Me.DisplayMainFields(j).Valid = False
        Next
    ElseIf linenumber > 2 And linenumber <= 18 Then
        'If a line within channel 1-8 data (> line 2) changed then we need to recompute channel and scaling
        'On the assumption may have changed field identification. Must do pair 1-7, 9-16, etc. but also must
        'rescan for those after this, because channel start/end lines may have moved
        Dim channel As Int16 = (linenumber - 3) \ 2
        'Blank existing data for this channel and it's associated scaling
        For j As Integer = 0 To MAXDISPLAYFIELDS - 1
            Me.DisplayChannelFields(channel, j).Valid = False
        Next
        For j As Integer = 0 To MAXSCALINGFIELDS - 1
            Me.ScalingFields(channel, j).Valid = False
        Next
    End If

    Me.ScanLine(linenumber + (linenumber And 1))    'Force adjacent line to even
End Sub
Private Sub ScanLine(ByVal linenumber As Int16)
    Dim nplf As New Field
    If linenumber = 2 Then
        'Instrument name line. Recompute from line 2 beyond the banner
        Dim c As Int16 = 1
        Dim j As Int16 = 0
        While c <= Len(Me.Lines(2))
            If Me.GetFieldPair(2, c, nplf) Then
                nplf.Valid = True
                nplf.AffectsScaling = False
                Me.DisplayMainFields(j) = nplf
                Select Case UCase(nplf.PromptField)
                    Case "PMAC ID:" : Me.PMACIDField = nplf
                    Case Else : If UCase(nplf.PromptField).Contains("SITE NAME") Then
                            Me.SiteNameField = nplf
                        ElseIf UCase(nplf.PromptField).StartsWith("GPS LOC") Then
                            Me.GPSLOCField = nplf
                        ElseIf UCase(nplf.PromptField).StartsWith("BATTERY S/N") Then
                            Me.BatterySNField = nplf
                        End If
                End Select
                j += 1
            End If
        End While
        Exit Sub
    ElseIf linenumber >= 3 And linenumber <= 18 And (linenumber And 1) = 0 Then
        Dim channel As Int16 = (linenumber - 3) \ 2
        Dim c As Int16 = 1
        Dim j As Int16 = 0
        'Line to plot display channel data, i.e. start of channel must be even
        'Line before has prompts, here has value data

        'Display field pairs from here cycle 0 to 6
        While c <= Len(Me.Lines(linenumber - 1))
            ' Display pairs come from the odd line before; the scaling loop below reads the
            ' even line itself.
            If Me.GetFieldPair(linenumber - 1, c, nplf) Then
                nplf.Valid = True
                nplf.AffectsScaling = False
                Me.DisplayChannelFields(channel, j) = nplf
                j += 1
            End If
        End While

        c = 1
        Dim k As Int16 = 0
        'Scaling field pairs from here cycle 0 to 5
        While c <= Len(Me.Lines(linenumber))
            ' The even line's own pairs follow the odd line's in the display table, up to its
            ' MAXDISPLAYFIELDS slots.
            If Me.GetFieldPair(linenumber, c, nplf) AndAlso j < MAXDISPLAYFIELDS Then
                nplf.Valid = True
                nplf.AffectsScaling = True
                Me.DisplayChannelFields(channel, j) = nplf
                j += 1
            End If
            ' Scaling keeps every pair, hidden or unprompted ones too, so column k follows
            ' position on the line; only an empty value makes it invalid. Valid must be set
            ' before GetValueText, which returns "" when invalid.
            nplf.Valid = (nplf.ValueFieldLength > 0)
            nplf.ShadowChannel = -1
            Dim scale As String = Me.GetValueText(nplf)
            ' "@n" with n from 1 to 8 takes this column's scaling from channel n-1; anything
            ' else leaves ShadowChannel at -1.
            If scale.StartsWith("@") Then
                Dim sch As Integer = Val(Mid(scale, 2))
                If sch >= 1 And sch <= 8 Then
                    nplf.ShadowChannel = sch - 1
                End If
            End If
            Me.ScalingFields(channel, k) = nplf
            k += 1
        End While
    End If
End Sub
Private Function ConvertFieldType(ByVal fts As String) As FieldType
    select Case fts
        case "?" : Return FieldType.Read_Only
        case "!" : Return FieldType.Hidden
    end select
    ' Any other first character, or none, means Editable.
    Return FieldType.Editable
End Function
Friend Function GetValueText(ByRef f As Field) As String
    If f.Valid Then
        ' Mid is 1-based, matching ValueFieldStart.
        Return Mid(Me.Lines(f.LineNo), f.ValueFieldStart, f.ValueFieldLength)
    Else
        Return ""
    End If
End Function
Friend Sub SetValueText(ByRef f As Field, ByRef s As String)
    If f.Valid Then
        ' The Mid statement replaces in place and never changes the line's length: shorter
        ' text is padded with spaces, longer text is cut to ValueFieldLength.
        Mid(Me.Lines(f.LineNo), f.ValueFieldStart, f.ValueFieldLength) = s.PadRight(f.ValueFieldLength)
        Me.Changed = True
    End If
End Sub
Friend Function GetScalingText(ByVal channel As Int16, ByVal fieldpair As Int16) As String
    ' Follows a shadow one level only; the shadow channel's own ShadowChannel is not looked
    ' at.
    Dim shadowchannel As Int16 = Me.ScalingFields(channel, fieldpair).ShadowChannel
    If shadowchannel >= 0 Then
        Return Me.GetValueText(Me.ScalingFields(shadowchannel, fieldpair))
    Else
        Return Me.GetValueText(Me.ScalingFields(channel, fieldpair))
    End If
End Function
''' <summary>
''' Makes room for lines up to lastline: blank lines fill the gap, and the "!" end line (all that an
''' empty notepad holds) moves after them, so that it stays last.
''' </summary>
Friend Sub Lengthen(ByVal lastline As Int16)
    Dim ended As Boolean = Me.Count > 0 AndAlso Me.Lines(Me.Count) = "!"
    If Me.Count - If(ended, 1, 0) >= lastline Then Exit Sub
    For l As Integer = Me.Count + If(ended, 0, 1) To lastline
        Me.Lines(l) = ""
    Next
    Me.Count = lastline
    If ended Then
        Me.Count += 1S
        Me.Lines(Me.Count) = "!"
    End If
End Sub
Friend Sub CopyTo(ByRef newnp As NotepadClass)
    ' Replaying through Add reparses every field in the copy rather than copying the field
    ' tables.
    newnp.Clear()
    For l As Integer = 1 To Me.Count
        newnp.Add(Me.Lines(l))
    Next
End Sub
''' <summary>
''' Lines hold prompt\value pairs split by backslashes; a leading ? marks read-only and !
''' hidden, and the marker is stripped. Example: "Name:\?AB12\" from 1 gives prompt "Name:",
''' ValueFieldStart 8, length 4, and leaves fieldstart at 13. Returns False for a hidden or
''' empty prompt or value, but still advances fieldstart and fills npf.
''' </summary>
Friend Function GetFieldPair(ByVal linenumber As Int16, ByRef fieldstart As Int16, ByRef npf As Field) As Boolean
    'Given the notepad and a starting position within the supplied line, return the field pair; Assumes valid linenumber
    Dim line As String = Me.Lines(linenumber)
    npf.LineNo = linenumber
    npf.PromptField = Mid(line, fieldstart)
    Dim promptlength As Int16 = InStr(npf.PromptField, "\") - 1
    If promptlength >= 0 Then
        npf.PromptField = Left(npf.PromptField, promptlength)
    Else
        promptlength = Len(npf.PromptField)
    End If
    npf.PromptFieldType = Me.ConvertFieldType(Left(npf.PromptField, 1))
    If npf.PromptFieldType = FieldType.Hidden Or npf.PromptFieldType = FieldType.Read_Only Then
        npf.PromptField = Mid(npf.PromptField, 2)
    End If
    ' promptlength still counts the type marker, so this steps over marker, prompt and
    ' backslash. It always adds at least one, which is what ends the callers' loops.
    fieldstart += promptlength + 1      'Move beyond end of field value to start of the next field
    If fieldstart <= Len(line) Then
        Dim valuestart As String = Mid(line, fieldstart)
        npf.ValueFieldLength = InStr(valuestart, "\") - 1
        If npf.ValueFieldLength >= 0 Then
            valuestart = Left(valuestart, npf.ValueFieldLength)
        Else
            npf.ValueFieldLength = Len(valuestart)
        End If
        npf.ValueFieldStart = fieldstart
        npf.ValueFieldType = Me.ConvertFieldType(Left(valuestart, 1))
        If npf.ValueFieldType = FieldType.Hidden Or npf.ValueFieldType = FieldType.Read_Only Then
            npf.ValueFieldStart += 1
            npf.ValueFieldLength -= 1   'Value start moved right one but not problem if length now zero)
        End If
        fieldstart = npf.ValueFieldStart + npf.ValueFieldLength + 1    'Move beyond end of field value to start of the next field
    Else
        npf.ValueFieldLength = 0
    End If
    If npf.PromptFieldType = FieldType.Hidden Or promptlength = 0 Or npf.ValueFieldType = FieldType.Hidden Or npf.ValueFieldLength = 0 Then
        Return False
    Else
        Return True
    End If
End Function
End Class
