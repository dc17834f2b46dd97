''' <summary>
''' Answers the modal dialogs and message boxes that a job opens: the action runs from the UI loop while the
''' dialog is shown, as a user's clicks would.
''' </summary>
Friend Module DialogSupport

    Private ReadOnly Pending As New List(Of Timer)

    ''' <summary>Drops the answers no dialog took (a test that failed before its dialog opened).</summary>
    Friend Sub CancelPendingAnswers()
        For Each tm In Pending
            tm.Dispose()
        Next
        Pending.Clear()
    End Sub

    ''' <summary>Runs act on the next visible form of type T.</summary>
    Friend Sub WhenDialogOpens(Of T As Form)(act As Action(Of T))
        Dim tm As New Timer With {.Interval = 20}
        AddHandler tm.Tick, Sub()
                                For Each fm As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    If TypeOf fm Is T AndAlso fm.Visible AndAlso IsLoaded(fm) Then
                                        tm.Stop()
                                        Pending.Remove(tm)
                                        tm.Dispose()
                                        act(DirectCast(fm, T))
                                        Return
                                    End If
                                Next
                            End Sub
        Pending.Add(tm)
        tm.Start()
    End Sub

    ''' <summary>Answers the next message box with result, handing its text to seen.</summary>
    Friend Sub WhenMessageBoxOpens(result As DialogResult, Optional seen As Action(Of String) = Nothing)
        Dim tm As New Timer With {.Interval = 20}
        AddHandler tm.Tick, Sub()
                                For Each fm As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    If fm.GetType().Name = "MessageBoxForm" AndAlso fm.Visible Then
                                        tm.Stop()
                                        Pending.Remove(tm)
                                        tm.Dispose()
                                        If seen IsNot Nothing Then seen(MessageText(fm))
                                        fm.DialogResult = result
                                        Return
                                    End If
                                Next
                            End Sub
        Pending.Add(tm)
        tm.Start()
    End Sub

    Private Watch As Timer

    ''' <summary>
    ''' Closes a message box that no test answers (with Cancel, after 500 rounds of 20 ms), so that the test fails on
    ''' its asserts instead of hanging the run. The text goes to the test output.
    ''' </summary>
    Friend Sub WatchUnansweredMessageBoxes(start As Boolean)
        If Watch IsNot Nothing Then Watch.Dispose()
        Watch = Nothing
        If Not start Then Return
        Dim seen As New Dictionary(Of Form, Integer)
        Watch = New Timer With {.Interval = 20}
        AddHandler Watch.Tick, Sub()
                                   For Each fm As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If fm.GetType().Name = "MessageBoxForm" AndAlso fm.Visible Then
                                           Dim n As Integer
                                           seen.TryGetValue(fm, n)
                                           seen(fm) = n + 1
                                           If n + 1 = 500 Then
                                               Console.Error.WriteLine("Unanswered message box closed: " & MessageText(fm))
                                               fm.DialogResult = DialogResult.Cancel
                                           End If
                                       End If
                                   Next
                               End Sub
        Watch.Start()
    End Sub

    ' Under Mono a dialog can show before its Load has run.
    Private ReadOnly LoadedField As Reflection.FieldInfo = GetType(Form).GetField("is_loaded", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)

    Private Function IsLoaded(fm As Form) As Boolean
        Return LoadedField Is Nothing OrElse CBool(LoadedField.GetValue(fm))
    End Function

    Private Function MessageText(fm As Form) As String
        Dim fld = fm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(fld Is Nothing, fm.Text, CStr(fld.GetValue(fm)))
    End Function

    ''' <summary>The first failure inside a dialog that WhenOpens answered.</summary>
    Friend DialogFault As Exception

    ''' <summary>WhenDialogOpens, but a failure inside the dialog closes it and is thrown by ThrowDialogFault.</summary>
    Friend Sub WhenOpens(Of T As Form)(act As Action(Of T))
        DialogFault = Nothing
        WhenDialogOpens(Of T)(Sub(d)
                                  ' under Mono a dialog can show before its Load has run: wait for it
                                  Dim loaded = GetType(Form).GetField("is_loaded", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                  If loaded IsNot Nothing AndAlso Not CBool(loaded.GetValue(d)) Then
                                      WhenOpens(act)
                                      Return
                                  End If
                                  Try
                                      act(d)
                                  Catch ex As Exception
                                      If DialogFault Is Nothing Then DialogFault = ex
                                      d.Close()
                                  End Try
                              End Sub)
    End Sub

    Friend Sub ThrowDialogFault()
        If DialogFault IsNot Nothing Then Throw New Exception("in the dialog: " & DialogFault.ToString, DialogFault)
    End Sub

    ''' <summary>Opens the context menu on the control as a right click does (Mono's Show(control, point) leaves SourceControl unset).</summary>
    Friend Sub OpenContextMenu(menu As ContextMenuStrip, c As Control)
        Dim setSource = GetType(ContextMenuStrip).GetMethod("SetSourceControl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If setSource IsNot Nothing Then setSource.Invoke(menu, New Object() {c})
        menu.Show(c, New Drawing.Point(2, 2))
        Pump(3)
    End Sub

    ''' <summary>Runs act on the UI loop once cond holds (used inside modal dialogs); after a bound of rounds, runs it anyway.</summary>
    Friend Sub WhenTrue(cond As Func(Of Boolean), act As Action)
        Dim tm As New Timer With {.Interval = 20}
        Dim ticks As Integer = 0
        AddHandler tm.Tick, Sub()
                                ticks += 1
                                If cond() OrElse ticks > 3000 Then
                                    tm.Stop()
                                    tm.Dispose()
                                    act()
                                End If
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>Answers the next (Mono) file dialog with a full path.</summary>
    Friend Sub WhenFileDialogOpens(file As String)
        Dim bf = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim tm As New Timer With {.Interval = 20}
        AddHandler tm.Tick, Sub()
                                For Each fm As Form In Application.OpenForms
                                    If fm.GetType().Name = "DialogForm" AndAlso fm.Visible Then
                                        Dim dlg = GetType(CommonDialog).Assembly.GetType("System.Windows.Forms.CommonDialog+DialogForm").GetField("owner", bf).GetValue(fm)
                                        If TypeOf dlg IsNot FileDialog Then Continue For
                                        tm.Stop()
                                        tm.Dispose()
                                        CType(GetType(FileDialog).GetField("fileNameComboBox", bf).GetValue(dlg), ComboBox).Text = file
                                        CType(GetType(FileDialog).GetField("openSaveButton", bf).GetValue(dlg), Button).PerformClick()
                                        Return
                                    End If
                                Next
                            End Sub
        tm.Start()
    End Sub
End Module
