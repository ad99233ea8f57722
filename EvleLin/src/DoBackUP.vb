''' <summary>
''' Fetches the current user's backup from a web service, serializes it to JSON, passes it through
''' Enc with a fixed key and writes it to LocalDataPath as a dated .sfb file. It then offers to copy
''' that file to a location the user picks. The main button handler runs the whole flow in order,
''' advancing a progress bar and pumping messages between steps so the form repaints. deleteFile
''' clears a same-named file before the write.
''' </summary>
Public Class DoBackUP

    Dim c As String = ""

    ''' <summary>
    ''' Fixed second argument to Enc for the backup content, whereas the user ID is encoded with
    ''' System_Serial.
    ''' </summary>
    Dim BackupEncString As String = "MiledexBackup"

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Private Sub MetroDefaultSetButton2_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton2.Click
        Me.Close()
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click


        ' Never re-enabled, since the handler ends by closing the form.
        MetroSetButton1.Enabled = False
        VisualProgressIndicator2.Visible = True

        ' The five increments below take the bar from 0 to exactly this Maximum, so adding a step
        ' means raising this count too.
        MetroSetProgressBar1.Maximum = 5
        MetroSetProgressBar1.Value = 0

        Dim backup As EvleLin.ws.BK = wsxi.W_Getbackup(Enc(CStr(UsrInfo.UserID), System_Serial), System_Serial)

        MetroSetProgressBar1.Value += 1 : Application.DoEvents()

        MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        Dim backupJson As String = Newtonsoft.Json.JsonConvert.SerializeObject(backup)

        MetroSetProgressBar1.Value += 1 : Application.DoEvents()

        ' Year is padded to four digits and month and day to two (month 3 becomes 03), so a second
        ' backup on the same day reuses the name and replaces the earlier file.
        Dim FileName As String = "BK_" & addZ(CStr(DatePart(DateInterval.Year, Date.Now)), 4, "0", False, True) & addZ(CStr(DatePart(DateInterval.Month, Date.Now)), 2, "0", False, True) & addZ(CStr(DatePart(DateInterval.Day, Date.Now)), 2, "0", False, True) & ".sfb"

        deleteFile(LocalDataPath & FileName)

        MetroSetProgressBar1.Value += 1 : Application.DoEvents()

        WritenewFile(LocalDataPath & FileName, Enc(backupJson, BackupEncString))

        MetroSetProgressBar1.Value += 1 : Application.DoEvents()

        VisualProgressIndicator2.Visible = False

        MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("גיבוי בוצע בהצלחה", LN) & vbNewLine &
                                                  TrnsLN("בחר מיקום לשמירת קובץ", LN),
                                                    TrnsLN("בסיס נתונים", LN), MessageBoxButtons.OK,
                                                MessageBoxIcon.Information)

        ' The copy is offered only if the write actually produced the file.
        If IO.File.Exists(LocalDataPath & FileName) Then
            Dim sv As New SaveFileDialog
            sv.FileName = FileName
            sv.Filter = "Miledex Back-Up File (*.sfb*)|*.sfb"
            If sv.ShowDialog = DialogResult.OK Then
                Try
                    ' Overwrites the chosen target; a failed copy is reported and the local file is
                    ' kept.
                    IO.File.Copy(LocalDataPath & FileName, sv.FileName, True)
                Catch ex As Exception
                    MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, ex.Message,
                                                    TrnsLN("בסיס נתונים", LN), MessageBoxButtons.OK,
                                                MessageBoxIcon.Error)
                End Try
            End If
        End If

        Me.Close()

    End Sub

    Public Sub deleteFile(pathx As String)

        If IO.File.Exists(pathx) Then
            Try
                IO.File.Delete(pathx)
            Catch ex As Exception
                ' Only an access-denied failure is retried with elevation; any other delete failure
                ' is ignored.
                If TypeOf ex Is UnauthorizedAccessException Then

                    Dim eps As New DeleteWithElevatedPowerShell
                    eps.StartElevatedDelete(pathx)


                End If
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Panel3 is raised on load and hidden once the form is shown, so it covers the form only while
    ''' it first appears.
    ''' </summary>
    Private Sub UpdateShapesManually_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Panel3.BringToFront()
    End Sub

    Private Sub UpdateShapesManually_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Panel3.Visible = False
    End Sub
End Class
