' Checks for application updates in the background and reports back on the form's UI thread.
' checkUpdateapp reads the user's update settings. It then either only announces an available
' update, or downloads and stages one while driving ToolStripProgressBar1 and afterwards offers to
' exit. Every UI change goes through BeginInvoke because the work runs on a thread-pool task. A
' separate menu handler asks for a key and prints an order for it.
Imports MetroSet_UI.Forms
Imports Microsoft.Web.WebView2.Core
Imports PdfiumViewer
Imports VisualPlus.Enumerators
Imports VisualPlus.Toolkit.Dialogs

Partial Public Class StartUP
    Inherits System.Windows.Forms.Form

    Private Structure UpdateCheckResult
        Public HasUpdate As Boolean
        Public IsMandatory As Boolean
    End Structure

    Public Sub checkUpdateapp()
        ' Runs off the UI thread so the caller returns at once; the empty Catch means any failure,
        ' such as a database or conversion error, ends the whole check silently.
        Task.Run(Async Function()
                     Try
                         Dim stageUpdate As Boolean = False
                         Dim notifyIfAvailable As Boolean = False
                         Dim dt As DataTable = SQcommands.set_EX_TBL_users_Updates_config(UsrInfo.UserID)
                         If dt.Rows.Count <> 0 Then
                             Dim row As DataRow = dt.Rows(0)
                             ' Only the first row counts. For example, IsToDoUpdateOnLoad 0 with
                             ' IfUpdateAvailableShowMsg 1 means notify without staging, while
                             ' IsToDoUpdateOnLoad 1 means stage and never notify; a missing row
                             ' also leads to staging.
                             If CInt(row("IsToDoUpdateOnLoad")) = 0 Then notifyIfAvailable = CInt(row("IfUpdateAvailableShowMsg")) = 1 Else stageUpdate = True
                         Else
                             stageUpdate = True
                         End If

                         If notifyIfAvailable Then
                             Dim HasUpdate As Boolean = Await Updates.HasUpdateAsync()
                             If HasUpdate Then
                                 Dim title As String = "עדכון חדש"
                                 Dim msg As String = "ישנו עדכון חדש לתוכנה" & vbNewLine &
                                                     "שים לב אתה לא יכול לבצע עדכון לתוכנה בעצמך בסביבת השרתים" & vbNewLine &
                                                     "נא פנה למחלקת IT אצלכם ובקש שיבצעו עדכון לתוכנה" & vbNewLine &
                                                     "שים לב עדכונים הנם דבר חשוב מאוד לשמירה על תקינות פעולת התוכנה"
                                 ' On this path the user only sees a fixed notice and nothing is
                                 ' downloaded.
                                 Me.BeginInvoke(Sub()
                                                    ModernMsgBox.Show(Me, title, msg)
                                                End Sub)
                             End If
                         End If

                         If stageUpdate Then
                             Dim progress As IProgress(Of Integer) = Nothing
                             ' The Progress is created inside the UI callback so it captures the
                             ' UI synchronization context, and its reports then update the bar on
                             ' that thread.
                             Me.BeginInvoke(Sub()
                                                ToolStripProgressBar1.Visible = True
                                                progress = New Progress(Of Integer)(Sub(p) ToolStripProgressBar1.Value = p)
                                            End Sub)
                             ' BeginInvoke returns before its callback runs, so this polls every
                             ' 10 ms until the callback has assigned progress.
                             Do While progress Is Nothing
                                 Await Task.Delay(10)
                             Loop

                             Dim staged As Boolean = False
                             Try
                                 staged = Await Updates.CheckAndStageUpdateAsync(progress)
                             Finally
                                 ' Hides the bar whether staging returned True, returned False or
                                 ' threw.
                                 Me.BeginInvoke(Sub()
                                                    ToolStripProgressBar1.Visible = False
                                                End Sub)
                             End Try

                             If staged Then
                                 Me.BeginInvoke(Sub()
                                                    Dim style As ModernMsgBoxStyle = ModernMsgBoxStyle.FromAppTheme(Color.FromArgb(65, 177, 225), Nothing, 14.0F)
                                                    Dim title As String = "עדכון חדש"
                                                    Dim msg As String = "העדכון הורד בהצלחה. תרצה להתקין כעת?"
                                                    Dim result As DialogResult = ModernMsgBox.Show(Me, title, msg, ModernMsgBox.MsgKind.Question, ModernMsgBox.MsgButtons.YesNo, style)
                                                    ' Yes closes the application; No keeps it running
                                                    ' with the update already staged.
                                                    If result = DialogResult.Yes Then Application.Exit()
                                                End Sub)
                             End If
                         End If
                     Catch
                     End Try
                 End Function)
    End Sub

    Private Async Sub ToolStripMenuItem68_ClickAsync(sender As Object, e As EventArgs) Handles ToolStripMenuItem68.Click
        Dim frm As New Klonas_edit_LoadFromIDkey()
        frm.ShowDialog()
        If frm.DialogResult = Windows.Forms.DialogResult.OK Then

            ' The typed key becomes the order identifier, and the remaining arguments are fixed
            ' values.
            Dim uid As String = frm.uidkey.Text
            Await PrintHealper.PrintOrder(Me, uid, "", 0L, 1, 2, "", "")
        End If
        ' The dialog is disposed only after uidkey has been read, because its controls are still
        ' used after ShowDialog returns.
        frm.Dispose()
    End Sub
End Class
