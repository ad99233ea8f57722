''' <summary>
''' A dialog form that lets the user pick a folder and checks that the application can write to it.
''' The two buttons close the form with OK or Cancel. Clicking the text box opens a folder picker,
''' which probes the chosen folder with a temporary file and shades the box green or pink. After a
''' failed check the picker reopens until a writable folder is chosen or the picker is cancelled.
''' The chosen path is left in the text box.
''' </summary>
Public Class ChangePath

    ''' <summary>
    ''' Setting DialogResult before Close makes ShowDialog return Cancel.
    ''' </summary>
    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' OK is returned whatever the text box holds, even an unwritable path.
    ''' </summary>
    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub MetroSetTextBox3_TextChanged(sender As Object, e As EventArgs) Handles MetroSetTextBox3.TextChanged

    End Sub

    Private Sub MetroSetTextBox3_Click(sender As Object, e As EventArgs) Handles MetroSetTextBox3.Click

' Jump target for the retry at the end of this handler.
SelectAgain:
        ' Create new FolderBrowserDialog instance to avoid invalid references
        Using dlg As New FolderBrowserDialog()
            dlg.Description = "Select a folder that the application can write to"
            dlg.ShowNewFolderButton = True

            ' Set initial path if exists
            If System.IO.Directory.Exists(MetroSetTextBox3.Text) Then
                dlg.SelectedPath = MetroSetTextBox3.Text
            End If

            Dim result As DialogResult = dlg.ShowDialog()

            If result = DialogResult.OK Then
                Dim selectedPath As String = dlg.SelectedPath

                ' Check folder write permissions
                Dim errorReason As String = String.Empty
                Dim canWrite As Boolean = CanWriteToFolder(selectedPath, errorReason)

                If canWrite Then
                    MetroSetTextBox3.Text = selectedPath
                    MetroSetTextBox3.BackColor = Color.LightGreen
                    MessageBox.Show("Folder is writable:" & Environment.NewLine & selectedPath, "Folder Check", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Returning inside Using still disposes the dialog and ends the retry loop.
                    Return
                Else
                    ' The rejected path is kept, so the reopened picker starts at that folder.
                    MetroSetTextBox3.Text = selectedPath
                    MetroSetTextBox3.BackColor = Color.MistyRose
                    MessageBox.Show("You CANNOT write to this folder:" & Environment.NewLine & selectedPath & Environment.NewLine & Environment.NewLine & "Reason: " & errorReason, "Write Permission Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                Return
            End If

        End Using

        ' This is reached only after a failed check, and each pass creates a fresh dialog.
        GoTo SelectAgain
    End Sub

    ''' <summary>
    ''' Returns True only if a temporary file can be both created and deleted. errorReason is set on
    ''' every path and is empty on success.
    ''' </summary>
    Private Function CanWriteToFolder(folderPath As String, ByRef errorReason As String) As Boolean
        Try
            ' Check if folder exists
            If Not System.IO.Directory.Exists(folderPath) Then
                errorReason = "The folder does not exist."
                Return False
            End If

            ' Attempt to create and delete a temporary file to verify write access
            Dim testFilePath As String = System.IO.Path.Combine(folderPath, "test_write_" & Guid.NewGuid().ToString() & ".tmp")
            System.IO.File.WriteAllText(testFilePath, "test")
            System.IO.File.Delete(testFilePath)

            errorReason = String.Empty
            Return True

            ' No write permission
        Catch ex As System.UnauthorizedAccessException
            errorReason = "Access denied. The application does not have permission to write to this folder." & Environment.NewLine & ex.Message
            Return False
        Catch ex As System.IO.PathTooLongException
            errorReason = "The folder path is too long." & Environment.NewLine & ex.Message
            Return False
        Catch ex As System.IO.DirectoryNotFoundException
            errorReason = "The folder could not be found." & Environment.NewLine & ex.Message
            Return False
        Catch ex As System.IO.IOException
            ' General I/O error (could be cloud folder not connected, disk read-only, USB removed, etc.)
            errorReason = "I/O error while writing to the folder. It might be read-only, on a disconnected drive, or used by another process." & Environment.NewLine & ex.Message
            Return False
        Catch ex As Exception
            errorReason = "Unexpected error while testing write permission." & Environment.NewLine & ex.Message
            Return False
        End Try
    End Function

End Class
