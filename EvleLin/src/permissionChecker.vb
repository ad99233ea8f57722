' Settles which folder holds the program's local data and confirms that it is writable.
' checkwritepremission chooses a path: either the caller's, or the one stored per workstation
' serial and read through getpath, or the common application data folder. It then recreates a
' marker file there, and either saves the path with changePth or falls back to selectfolder.
' selectfolder shows a dialog and calls checkwritepremission again with the chosen path, so the
' two repeat until a folder passes or the user cancels.
Imports System.IO

Public Module permissionChecker

    Public Sub checkwritepremission(Optional ByVal pth As String = "")
        Try
            Dim flgok As Boolean = False
            Dim FlgosaveNewPth As Boolean = False
            ' An empty argument means look up the stored path; a path that came from the database
            ' is not saved again, but a default or caller-given path is.
            If pth = "" Then
                LocalDataPath = getpath(System_Serial)
                If LocalDataPath = "" Then
                    ' Strips the version text from the common data path so that the same folder is
                    ' used across product versions.
                    LocalDataPath = Application.CommonAppDataPath.Replace(Application.ProductVersion, "")
                    FlgosaveNewPth = True
                End If
            Else
                LocalDataPath = pth
                FlgosaveNewPth = True
            End If

            ' The old marker file is deleted first; if access is denied, an elevated PowerShell
            ' delete is tried and its result becomes flgok.
            If File.Exists(LocalDataPath & "\ctf.sfx") Then
                Try
                    File.Delete(LocalDataPath & "\ctf.sfx")
                Catch ex As Exception
                    If TypeOf ex Is UnauthorizedAccessException Then
                        Dim pwSH As New DeleteWithElevatedPowerShell
                        flgok = pwSH.StartElevatedDelete(LocalDataPath & "\ctf.sfx")
                    End If
                End Try
            End If
            ' If the elevated delete reported success, the write test is skipped; otherwise,
            ' writing the marker file decides whether the folder is usable.
            If flgok = False Then

                flgok = Funcs.WritenewFile(LocalDataPath & "\ctf.sfx", LocalDataPath)

            End If

            If flgok = False Then
                selectfolder()
            Else
                If FlgosaveNewPth = True Then
                    changePth(LocalDataPath, System_Serial)
                End If
            End If
        Catch ex As Exception
            ' Any error shows its message and then opens the folder picker, which can call this
            ' method again.
            MsgBox(ex.Message)
            selectfolder()
        End Try
    End Sub

    Public Sub selectfolder()

        Dim CP As New ChangePath
        CP.ShowDialog()
        If CP.DialogResult = DialogResult.OK Then
            ' Only an OK result re-runs the check with the chosen path; a cancel leaves
            ' LocalDataPath at the folder that failed.
            checkwritepremission(CP.MetroSetTextBox3.Text)
        End If
        CP.Dispose()

    End Sub

    Public Function getpath(ByVal Sys_Serial As String)
        Dim strJs As String

        strJs = JsonBuilders_forSQLcommandsTemplate.BuildActionJson(
            "DS",
            "DS_TBL_users_windows_Workstations_pth_By_Wrkstation",
        New KeyValuePair(Of String, String)("Wrkstation", "N'" & Funcs.Str_hndlr(Sys_Serial) & "'")
        )
        Dim DT As DataTable = Funcs.xDS_template(strJs)
        ' Returning an empty string when no row exists for the serial makes checkwritepremission
        ' fall back to the default folder.
        If DT.Rows.Count = 0 Then
            Return ""
        Else
            Return Funcs.GetIStr(DT.Rows(0)("Pth"), False)
        End If
    End Function

    Public Sub changePth(ByVal pth As String, ByVal Sys_Serial As String)
        ' Two commands run in order for the workstation serial: the first is keyed by the serial
        ' alone, and the second receives the serial together with the new path.
        Call SQcommands.set_EX_TBL_users_windows_Workstations_pth82("N'" & Funcs.Str_hndlr(System_Serial) & "'")
        Call SQcommands.set_EX_TBL_users_windows_Workstations_pth84("N'" & Funcs.Str_hndlr(System_Serial) & "'", "N'" & Funcs.Str_hndlr(pth) & "'")
    End Sub

End Module
