Imports System.IO

Public Class FileMover
    ''' <summary>
    ''' Never throws; moves, per-file failures and general problems all go into one returned list,
    ''' in processing order.
    ''' </summary>
    Public Shared Function MoveFiles(ByVal OldPth As String, ByVal NewPth As String) As List(Of String)
        Dim errLst As New List(Of String)
        Try
            ' Check if the source directory exists
            If Not Directory.Exists(OldPth) Then
                errLst.Add("Source folder does not exist: " & OldPth)
                Return errLst
            End If

            ' Create the destination directory if it doesn't exist
            If Not Directory.Exists(NewPth) Then
                Directory.CreateDirectory(NewPth)
            End If

            ' Get all files in the source directory
            Dim files = Directory.GetFiles(OldPth)
            ' Only top-level files count; subfolders are never moved.
            If files.Length = 0 Then
                errLst.Add("No files found in: " & OldPth)
                Return errLst
            End If

            For Each filePath In files
                ' A failure here is recorded and the loop goes on with the next file.
                Try
                    Dim fileName = Path.GetFileName(filePath)
                    Dim destPath = Path.Combine(NewPth, fileName)

                    ' A file that is already at its destination path is left where it is
                    If String.Equals(Path.GetFullPath(filePath), Path.GetFullPath(destPath), StringComparison.OrdinalIgnoreCase) Then
                        errLst.Add("Skipped (already in destination): " & fileName)
                        Continue For
                    End If

                    ' Handle overwrite: delete existing file in destination if it exists
                    If File.Exists(destPath) Then
                        ' File.Move on .NET Framework throws if the destination exists, so the old
                        ' copy is deleted first.
                        File.Delete(destPath)
                    End If

                    ' Move file
                    File.Move(filePath, destPath)

                    ' Log the moved file
                    errLst.Add("Moved: " & fileName)

                Catch ex As Exception
                    errLst.Add("Failed to move " & Path.GetFileName(filePath) & ": " & ex.Message)
                End Try
            Next

        Catch ex As Exception
            errLst.Add("General error: " & ex.Message)
        End Try
        Return errLst
    End Function
End Class
