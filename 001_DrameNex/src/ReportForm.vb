Imports System.IO

''' <summary>
''' Help > Snapshot and Help > Report Issue (main window and Terminal).
''' Snapshot: Basefile is the state file DumpState has just written; the window the user was
''' working in is captured to an image saved beside it, and both are shown.
''' Report Issue: the user describes the issue; the report (with the state from DumpState) is saved
''' to a text file, and can be handed to the mail client. Nothing is sent by the program itself.
''' </summary>
Public Class ReportForm
    Friend Enum ReportType
        Snapshot
        ReportIssue
    End Enum
    ''' <summary>
    ''' Set before the form is shown; Load uses it to pick the snapshot layout or the issue-report
    ''' layout.
    ''' </summary>
    Friend ReportMode As ReportType = ReportType.Snapshot
    ''' <summary>
    ''' Path of the state file from DumpState. It is empty when none was written, and ComposeReport
    ''' may fill it in later.
    ''' </summary>
    Friend Basefile As String = ""

    ''' <summary>
    ''' Empty when no image was saved; FolderOfReport skips empty paths.
    ''' </summary>
    Private ImageFile As String = ""
    ''' <summary>
    ''' Set only after a report has been written, which is how EmailButton_Click knows a file
    ''' exists.
    ''' </summary>
    Private ReportFile As String = ""

    Private Sub ReportForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim snapshot As Boolean = (ReportMode = ReportType.Snapshot)
        SnapshotPictureBox.Visible = snapshot
        IssuePanel.Visible = Not snapshot
        SaveButton.Visible = Not snapshot
        EmailButton.Visible = Not snapshot
        If snapshot Then
            Text = My.Application.Info.ProductName & " - Snapshot"
            ' The caller's window is still the active one while this form loads.
            Dim target As Form = Form.ActiveForm
            ' Falls back to the main window when no form is active or only this form is.
            If target Is Nothing OrElse target Is Me Then target = Form1a.MyForm1
            Dim bmp As Bitmap = CaptureWindow(target)
            If bmp IsNot Nothing Then
                ' The image goes beside the state file, with the same name and a .png extension.
                ' Without a state file it gets a time-stamped name in the exceptions folder.
                ImageFile = If(Basefile <> "", Path.ChangeExtension(Basefile, ".png"), _
                               Path.Combine(Options.CurrentOptions.ExceptionsFileDir, "Snapshot " & Now.ToString("yyyyMMdd HHmmss") & ".png"))
                Try
                    bmp.Save(ImageFile, System.Drawing.Imaging.ImageFormat.Png)
                Catch ex As Exception
                    ' A failed save leaves the image on screen, and the label reports that it
                    ' could not be saved.
                    ImageFile = ""
                End Try
                ' Shown even when saving failed; the picture box's image is disposed in
                ' FormClosed.
                SnapshotPictureBox.Image = bmp
            End If
            InfoLabel.Text = If(Basefile <> "", "State saved to " & Basefile & vbCrLf, "") & _
                             If(ImageFile <> "", "Window image saved to " & ImageFile, "The window image could not be saved.")
        Else
            Text = My.Application.Info.ProductName & " - Report Issue"
            InfoLabel.Text = "Describe the issue, then save the report to a file and send it to your supplier, " & _
                             "or use E-mail to start a message in your mail program and attach the saved report."
        End If
        ' Enabled only when one of the three files exists on disk.
        OpenFolderButton.Enabled = (FolderOfReport() <> "")
    End Sub

    ''' <summary>
    ''' The window's image as on screen; without a window, the whole screen.
    ''' </summary>
    Private Function CaptureWindow(ByVal target As Form) As Bitmap
        ' A missing or hidden window falls back to the bounds of the primary screen.
        Dim bounds As Rectangle = If(target IsNot Nothing AndAlso target.Visible, target.Bounds, Screen.PrimaryScreen.Bounds)
        ' An empty size gives no bitmap, where the Bitmap constructor would throw.
        If bounds.Width <= 0 OrElse bounds.Height <= 0 Then Return Nothing
        Dim bmp As New Bitmap(bounds.Width, bounds.Height)
        Try
            Using g As Graphics = Graphics.FromImage(bmp)
                ' Copies the pixels as they are on screen, so anything covering the window appears
                ' too.
                g.CopyFromScreen(bounds.Location, Point.Empty, bounds.Size)
            End Using
        Catch ex As Exception
            ' Where the screen cannot be read, the window draws itself.
            Try
                target.DrawToBitmap(bmp, New Rectangle(Point.Empty, bounds.Size))
            Catch ex2 As Exception
                ' Also when there is no window to draw (target is Nothing).
                bmp.Dispose()
                Return Nothing
            End Try
        End Try
        ' The caller owns the bitmap and must dispose it.
        Return bmp
    End Function

    Private Function FolderOfReport() As String
        ' The first existing file wins: the saved report, then the image, then the state file.
        For Each f As String In {ReportFile, ImageFile, Basefile}
            If f <> "" AndAlso File.Exists(f) Then Return Path.GetDirectoryName(f)
        Next
        Return ""
    End Function

    Private Function ComposeReport() As String
        Dim report As New System.Text.StringBuilder
        With My.Application.Info
            report.AppendLine(.ProductName & " issue report")
            report.AppendLine("Version: " & .Version.ToString)
        End With
        ' The date and time when the report is composed, not when the state was dumped.
        report.AppendLine("Date: " & Now.ToString("yyyy-MM-dd HH:mm:ss"))
        report.AppendLine("OS: " & Environment.OSVersion.ToString)
        report.AppendLine("From: " & NameTextBox.Text)
        report.AppendLine()
        report.AppendLine(DescriptionTextBox.Text)
        If IncludeStateCheckBox.Checked Then
            ' The state is taken when the report is made, so it matches what the user describes.
            If Basefile = "" OrElse Not File.Exists(Basefile) Then Basefile = Subroutines.DumpState(Nothing)
            report.AppendLine()
            report.AppendLine("---------- STATE (" & Basefile & ") ----------")
            Try
                ' The state file is appended unchanged; if it cannot be read, the report says so
                ' instead.
                report.Append(File.ReadAllText(Basefile))
            Catch ex As Exception
                report.AppendLine("State file could not be read: " & ex.Message)
            End Try
        End If
        Return report.ToString
    End Function

    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        ' A description of whitespace alone counts as no description.
        If DescriptionTextBox.Text.Trim = "" Then
            MsgBox("Please describe the issue first.", MsgBoxStyle.Exclamation)
            DescriptionTextBox.Focus()
            Exit Sub
        End If
        Using dlg As New SaveFileDialog
            dlg.Title = My.Application.Info.ProductName & " - Save Issue Report"
            dlg.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
            dlg.InitialDirectory = Options.CurrentOptions.ExceptionsFileDir
            dlg.FileName = "Issue Report " & Now.ToString("yyyyMMdd HHmmss") & ".txt"
            ' Cancelling the dialog leaves ReportFile and the label as they were.
            If dlg.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then Exit Sub
            Try
                File.WriteAllText(dlg.FileName, ComposeReport())
                ' Recorded only after the write has succeeded.
                ReportFile = dlg.FileName
                InfoLabel.Text = "Report saved to " & ReportFile
                OpenFolderButton.Enabled = True
            Catch ex As Exception
                MsgBox("Unable to save the report." & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End Using
    End Sub

    Private Sub EmailButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailButton.Click
        If ReportFile = "" Then
            MsgBox("Save the report first, so that it can be attached to the message.", MsgBoxStyle.Information)
            ' Runs the save flow at once. ReportFile is still empty afterwards if the user
            ' cancelled or the write failed.
            SaveButton.PerformClick()
            If ReportFile = "" Then Exit Sub
        End If
        Dim body As String = DescriptionTextBox.Text & vbCrLf & vbCrLf & "Report file (please attach): " & ReportFile
        ' No recipient is given, so the user chooses one in the mail program. EscapeDataString
        ' percent-encodes spaces and line breaks, so the whole body survives in the URI. The file
        ' itself is not attached; the body names it.
        Dim mailto As String = "mailto:?subject=" & Uri.EscapeDataString(My.Application.Info.ProductName & " issue report") & _
                               "&body=" & Uri.EscapeDataString(body)
        Try
            OpenOnDesktop(mailto)
        Catch ex As Exception
            MsgBox("Unable to start the mail program." & vbCrLf & "Please send " & ReportFile & " by other means." & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub OpenFolderButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFolderButton.Click
        Dim folder As String = FolderOfReport()
        If folder = "" Then Exit Sub
        Try
            OpenOnDesktop(folder)
        Catch ex As Exception
            MsgBox("Unable to open " & folder & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub Close_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Close_Button.Click
        Close()
    End Sub

    Private Sub ReportForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The captured bitmap is disposed here.
        If SnapshotPictureBox.Image IsNot Nothing Then SnapshotPictureBox.Image.Dispose()
    End Sub
End Class
