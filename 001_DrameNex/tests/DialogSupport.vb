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
End Module
