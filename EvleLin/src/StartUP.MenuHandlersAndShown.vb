' Holds the menu click handlers and the Shown handler of the main MDI window. Most handlers check
' UsrInfo flags (IsDemo, IsAdmin) or CheckKlonassPermission first, then create a form, set
' MdiParent to Me so it opens inside this window, and show it. A few open top-level or modal forms
' instead. The config import handler reads server settings from an XML file, builds a SQL
' connection string, checks the Config table and passes the string to an import form. The Shown
' handler runs startup work in a fixed order and ends with an update check that runs off the UI
' thread.
Imports System
Imports System.IO
Imports System.Net.Mail
Imports ClosedXML
Imports ClosedXML.Excel
Imports System.Data.SqlClient
Imports System.IO.Compression
Imports Newtonsoft.Json
Imports System.Web.Services
Imports PdfiumViewer
Imports System.Drawing.Printing
Imports System.Deployment.Application
Imports VisualPlus
Imports Newtonsoft
Imports System.Threading

Partial Public Class StartUP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Importing needs a non-demo user who is also an admin. The demo test is the outer one, so a
    ''' demo admin sees the demo message rather than the admin message.
    ''' </summary>
    Private Sub ToolStripMenuItem48_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem48.Click
        If UsrInfo.IsDemo = 0 Then

            If UsrInfo.IsAdmin = 1 Then
                Dim oFile As New OpenFileDialog

                oFile.Filter = "Miledex Config File (*.CFG*)|*.CFG"

                If oFile.ShowDialog = Windows.Forms.DialogResult.OK Then

                    Try

                        ' A file that no longer exists falls through with no message.
                        If System.IO.File.Exists(oFile.FileName) = True Then

                            Dim ds As New DataSet

                            ' ReadXml infers its tables from the file. A file with no recognizable
                            ' rows gives zero tables, and the handler then ends silently.
                            ds.ReadXml(oFile.FileName)
                            If ds.Tables.Count = 0 Then
                                Exit Sub
                            End If
                            Dim dt As DataTable = ds.Tables(0)

                            ' Only the first row of the first table is read. A missing column or
                            ' an empty table throws, and the Catch below shows the exception text.
                            Dim SQLSvr As String = dt.Rows(0)("SQLSvr")
                            Dim SQLcat As String = dt.Rows(0)("SQLcat")
                            Dim SQLUsr As String = dt.Rows(0)("SQLUsr")
                            Dim SQLpass As String = dt.Rows(0)("SQLpass")

                            ' The connection string is built from the four file values in a fixed
                            ' key order, with a packet size of 4096 and persist security info
                            ' turned off.
                            Dim SQLStringConnstr = "packet size=4096;user id=" & SQLUsr & ";pwd=" & SQLpass & ";data source=" & SQLSvr & ";persist security info=False;initial catalog=" & SQLcat
                            MsgBox("server:" & SQLStringConnstr)

                            ' The catalog name is bracket-quoted, with any ']' doubled, so a name
                            ' like a]b becomes [a]]b]. The query succeeds only if that database
                            ' has a Config table, and the file counts as valid only if that table
                            ' has at least one row.
                            Dim dt2 = SQLConnect.DS("Use [" & Replace(SQLcat, "]", "]]") & "]; select CustID from Config", "", SQLStringConnstr)
                            If dt2.Rows.Count <> 0 Then
                                ' The import form gets the full connection string and also the
                                ' server and catalog separately. Its tile shows the server name,
                                ' and it opens as an MDI child.
                                Dim M As New Import_From_old_Miledex
                                M.SQLStringConn = SQLStringConnstr
                                M.SQLserver = SQLSvr
                                M.SQLCat = SQLcat

                                M.MetroSetTile1.Text = TrnsLN("ייבוא חומר מברזלית ישנה, שרת", LN) & ": " & SQLSvr
                                M.MetroSetTile1.Refresh()
                                M.MdiParent = Me
                                M.Show()

                            Else
                                ' Shown when the Config table exists but has no rows. BSQLER is
                                ' added to the message as it stands.
                                MetroSet_UI.Forms.MetroSetMessageBox.Show(Me.p, TrnsLN("קובץ שבחרת אינו קובץ הגדרות zalraro", LN) & vbCrLf & BSQLER, TrnsLN("שגיאת נתונים", LN), MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If

                        End If
                    Catch ex As Exception
                        MetroSet_UI.Forms.MetroSetMessageBox.Show(Me.p, TrnsLN("שגיאת נתונים", LN) & vbCrLf & ex.Message, TrnsLN("שגיאת נתונים", LN), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

                Else
                    ' This branch runs when the file dialog is cancelled, and simply ends the
                    ' handler.
                    Exit Sub

                End If


            Else
                MetroSet_UI.Forms.MetroSetMessageBox.Show(Me.p, TrnsLN("פונקציה זו חסומה לשימושך", LN) & vbCrLf & TrnsLN("רק אדמנסטראטור יש לו הרשאות לטופס זה", LN), TrnsLN("הרשאות", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub

            End If
        Else
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me.p, TrnsLN("פונקציה זו אינה זמינה במצב נסיון", LN), TrnsLN("הרשאות", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

    End Sub

    Private Sub ToolStripMenuItem49_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem49.Click

        Dim frm As New Form3
        frm.Show()

    End Sub

    Private Sub ToolStripMenuItem50_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem50.Click
        If UsrInfo.IsAdmin = 1 Then
            Dim frm As New Android_Devices_List
            frm.MdiParent = Me
            frm.Show()


        Else
            ShowAdminMsg(p)

        End If

    End Sub

    ''' <summary>
    ''' Non-admins are blocked only when the company setting AllowUserToopenOrdersForDelivery is 0.
    ''' Admins always get through, and so do non-admins when the setting is anything else.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        If UsrInfo.IsAdmin = 0 Then
            If CompanyInfo.AllowUserToopenOrdersForDelivery = 0 Then
                Dim MsgTitle As String = "הרשאות גישה"
                Dim MsgStr As String = "אינך יכול לגשת להזמנות ממתינות לאספקה" & vbCrLf & "במידה ואתה רואה שזה טעות נא פנה למנהל מערכת שלך"
                ' The message style uses the accent colour RGB (192, 64, 0) with size 14, while
                ' the update notice below uses (65, 177, 225).
                Dim MsgStyle = ModernMsgBoxStyle.FromAppTheme(Color.FromArgb(&HC0, &H40, 0), Nothing, 14)
                ModernMsgBox.Show(Me, MsgTitle, MsgStr, ModernMsgBox.MsgKind.Information, ModernMsgBox.MsgButtons.OK, MsgStyle)
                Exit Sub
            End If

        End If
        Dim Lst As New List_orders_Sapaka
        Lst.MdiParent = Me
        Lst.Show()

    End Sub

    Private Sub ToolStripMenuItem27_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem27.Click

        If UsrInfo.IsAdmin = 1 Then
            Dim frm As New Add_sapak
            frm.MdiParent = Me
            frm.Show()
        Else
            ShowAdminMsg(p)

        End If
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        If UsrInfo.IsAdmin = 1 Then
            Dim Lst As New List_Sapak

            Lst.MdiParent = Me
            Lst.Show()

        Else
            ShowAdminMsg(p)

        End If
    End Sub


    Private Sub ToolStripMenuItem52_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem52.Click
        If UsrInfo.IsAdmin = 1 Then

            Dim Lst As New List_Kotarim
            Lst.MdiParent = Me
            Lst.Show()


        Else
            ShowAdminMsg(p)

        End If
    End Sub
    ''' <summary>
    ''' The manual is fetched from SitePath plus a fixed relative path and saved where the user
    ''' chooses. Any exception from DownloadFile is caught and ignored.
    ''' </summary>
    Private Sub FToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FToolStripMenuItem.Click
        Dim s As New SaveFileDialog
        Dim FileUrl As String = SitePath & "/DATA/Files/Miledex_online_manual_01.pdf"
        s.FileName = "Miledex_online_manual_01.pdf"

        s.Filter = "Portable Document File (*.pdf*)|*.pdf"

        If s.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                DownloadFile(FileUrl, s.FileName)
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub FdToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FdToolStripMenuItem.Click
        MetroSet_UI.Forms.MetroSetMessageBox.Show(Me.p, "Arabic User Manual is not available", "System Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

    End Sub
    Private Sub EnglishToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnglishToolStripMenuItem.Click
        MetroSet_UI.Forms.MetroSetMessageBox.Show(Me.p, "English User Manual is not available", "System Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

    End Sub

    Private Sub ToolStripMenuItem54_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem54.Click
        Dim f As New Form2
        f.MdiParent = Me
        f.Show()
    End Sub


    Private Sub ToolStripMenuItem55_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem55.Click
        Dim Lst As New List_eshor_rpt
        Lst.MdiParent = Me
        Lst.Show()
    End Sub

    ''' <summary>
    ''' Opened modally with ShowDialog, unlike most lists here, so the main form waits until it
    ''' closes and no MDI parent is set.
    ''' </summary>
    Private Sub ToolStripMenuItem56_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem56.Click
        Dim Lst As New List_shapesFavorite
        Lst.ShowDialog()

    End Sub


    Private Sub ToolStripMenuItem57_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem57.Click
        If UsrInfo.IsAdmin = 1 Then
            Dim Lst As New List_kifufhetuch

            Lst.MdiParent = Me
            Lst.Show()


        Else
            ShowAdminMsg(p)

        End If


    End Sub


    Private Sub ToolStripMenuItem17_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem17.Click
        Dim Lst As New REP_orders
        Lst.MdiParent = Me
        Lst.Show()

    End Sub

    Private Sub ToolStripMenuItem58_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem58.Click
        ' Called here with True. The Shown handler calls it with False, and only when the registry
        ' setting allows it.
        Me.checkAdminContact(True)
    End Sub

    Private Sub ToolStripMenuItem59_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem59.Click
        Dim frm As New Form6
        frm.Show()


    End Sub

    Private Sub ToolStripMenuItem60_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem60.Click

        Dim klo As New Klonas_edit
        klo.Show()
    End Sub

    Private Sub ToolStripMenuItem61_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem61.Click
        Dim frm As New Form4
        frm.Show()
    End Sub

    Private Sub ToolStripMenuItem62_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem62.Click
        Dim frm As New Form8
        frm.Show()
    End Sub

    Private Sub ToolStripMenuItem63_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem63.Click
        Dim frm As New Form7
        frm.Show()
    End Sub

    Private Sub ToolStripMenuItem64_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem64.Click
        Dim frm As New Form100
        frm.Show()
    End Sub

    Private Sub ToolStripMenuItem65_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem65.Click
        ' CheckKlonassPermission receives this form and returns False to stop the handler. The
        ' handlers below use the same guard.
        If Not CheckKlonassPermission(Me) Then Exit Sub
        Dim Klonases As New Klonas_edit
        Klonases.MdiParent = Me
        Klonases.Show()
    End Sub

    Private Sub ToolStripMenuItem67_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem67.Click
        If Not CheckKlonassPermission(Me) Then Exit Sub

        ' Two queries supply the user's saved entries. The second result is merged in only when it
        ' has rows, and merging a copy leaves dtusrAll itself unchanged.
        Dim dtusr = SQcommands.get_DS_TBL_users_Employees_saved_Klonas67(UsrInfo.UserID, UsrInfo.EmployeeID)
        Dim dtusrAll = SQcommands.get_DS_TBL_users_Employees_saved_Klonas_By_UserID(UsrInfo.UserID, UsrInfo.EmployeeID, 1)
        If dtusrAll.Rows.Count <> 0 Then
            dtusr.Merge(dtusrAll.Copy)
        End If

        ' The message appears only when both queries returned no rows combined.
        If dtusr.Rows.Count = 0 Then

            MsgBox("אין קלונסאות שמורות במאגר")
            Exit Sub
        End If
        ' The saved-entries form gets a copy of the merged table and has Button2 hidden. It is
        ' shown modally and then disposed explicitly, because a form shown with ShowDialog is not
        ' disposed when it closes.
        Dim frm As New Klonas_edit_saved_klinas
        frm.Button2.Visible = False
        frm.Dt_user = dtusr.Copy
        frm.ShowDialog()
        If frm.DialogResult = DialogResult.OK Then
        End If
        frm.Dispose()

    End Sub

    Private Sub ToolStripMenuItem66_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem66.Click
        If Not CheckKlonassPermission(Me) Then Exit Sub

        Dim Klonases As New Klonas_edit_Klonases_List
        Klonases.MdiParent = Me
        Klonases.Show()


    End Sub

    Private Sub ToolStripMenuItem69_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem69.Click

        Try
            ' Opens the video link with the shell's default handler. A failure to start is caught
            ' and ignored.
            System.Diagnostics.Process.Start("https://www.youtube.com/watch?v=6Ko04VT63fE")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ToolStripMenuItem70_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem70.Click
        If Not CheckKlonassPermission(Me) Then Exit Sub

        Dim Scnd As New Elements_main
        Scnd.MdiParent = Me
        Scnd.Show()

    End Sub

    Private Sub ToolStripMenuItem71_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem71.Click
        If Not CheckKlonassPermission(Me) Then Exit Sub
    End Sub

    Private Sub ToolStripMenuItem72_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem72.Click
        If Not CheckKlonassPermission(Me) Then Exit Sub
    End Sub

    Private Sub ToolStripMenuItem73_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem73.Click
        If Not CheckKlonassPermission(Me) Then Exit Sub
    End Sub

    Private Sub ToolStripMenuItem74_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem74.Click
        If Not CheckKlonassPermission(Me) Then Exit Sub
    End Sub


    Private Sub ToolStripMenuItem51_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem51.Click

        ' Only a Yes answer goes on. After that, an informational notice is shown, and then
        ' Update_products_in_orders opens as a top-level form whatever the notice said.
        Dim result As DialogResult = ModernMsgBox.Show(Me, "עדכון חדש", "קיים עדכון חדש לתוכנה האם לבצע עדכון כעת?", ModernMsgBox.MsgKind.Warning, ModernMsgBox.MsgButtons.YesNo)
        If result <> DialogResult.Yes Then
            Exit Sub
        End If
        Dim MsgTitle As String = "עדכון חדש"
        Dim MsgStr As String = "ישנו עדכון חדש לתוכנה" & vbCrLf & "שים לב אתה לא יכול לבצע עדכון לתוכנה בעצמך בסביבת השרתים" & vbCrLf & "נא פנה למחלקת IT אצלכם ובקש שיבצעו עדכון לתוכנה" & vbCrLf & "שים לב עדכונים הנם דבר חשוב מאוד לשמירה על תקינות פעולת התוכנה"
        Dim MsgStyle = ModernMsgBoxStyle.FromAppTheme(Color.FromArgb(65, 177, 225), Nothing, 14)
        ModernMsgBox.Show(Me, MsgTitle, MsgStr, ModernMsgBox.MsgKind.Information, ModernMsgBox.MsgButtons.OK, MsgStyle)


        Dim frm As New Update_products_in_orders
        frm.Show()

    End Sub

    Private Sub ToolStripMenuItem76_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem76.Click
        ' Admins pass. Any other value leads to the admin-only message.
        If UsrInfo.IsAdmin = 0 Then
            ShowAdminMsg(p)
            Exit Sub
        End If
        Dim List_Products As New Products_list
        List_Products.MdiParent = Me
        List_Products.Show()

    End Sub

    ''' <summary>
    ''' Declared Async Sub because it is an event handler. It has to be Sub to match the event, and
    ''' awaiting at the end keeps the window responsive during the update check.
    ''' </summary>
    Private Async Sub StartUP_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Monthly paying subscribers skip the expiry check. Other users are warned when Tokef is
        ' earlier than today plus 30 days, or plus 3 days for demo users. For example, a Tokef 20
        ' days away is below 30, so a regular user is warned, but it is not below 3, so a demo
        ' user is not.
        If Not (UsrInfo.MamoiType = "מנוי בתשלום חודשי") Then
            Dim WarningStart As Integer = 30
            If UsrInfo.IsDemo = 1 Then
                WarningStart = 3
            End If
            If UsrInfo.Tokef < Date.Today.AddDays(WarningStart) Then
                Dim msgstr As String = TrnsLN("תוקף המנוי שלך יפוג ב-", LN) & FormatDateTime(UsrInfo.Tokef, DateFormat.ShortDate) & vbCrLf & " " & TrnsLN("נא עדכן נתוני המנוי או חדש את תוקף המנוי כדי להמנע מחסימה", LN)
                ' The warning text is logged through wsxi.W_LogAcx with the user, employee and
                ' machine name before it is shown, so the log entry exists even if the dialog is
                ' dismissed at once.
                wsxi.W_LogAcx(UsrInfo.UserID, UsrInfo.EmployeeID, 16, msgstr, Environment.MachineName)
                MetroSet_UI.Forms.MetroSetMessageBox.Show(Me.p, msgstr, TrnsLN("תוקף המנוי שלך", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        End If

        Me.WindowState = FormWindowState.Maximized

        ' The three checks share one Try. An exception in SheckDB therefore skips CheckSystemMsg
        ' and CheckDemoUser, and the exception itself is discarded.
        Try
            SheckDB()
            CheckSystemMsg()
            CheckDemoUser()
        Catch ex As Exception

        End Try

        Dim showAdminContact As String = ""

        ' LoadregHKCU fills showAdminContact by reference from the per-user ShowAdminContact
        ' setting. Only the exact value "1" triggers the contact check.
        LoadregHKCU("ShowAdminContact", "1", showAdminContact)

        If showAdminContact = "1" Then
            Me.checkAdminContact(False)
        End If

        ' Install or update logging runs on a thread-pool task that is never awaited. It does not
        ' delay startup, and its exceptions are not seen here.
        Task.Run(Sub()
                     Func_Security.LogInstallOrUpdate()
                 End Sub)

        ' checkser runs on the UI thread before the early exit below, so it runs on every machine.
        Me.checkser()

        ' On a machine with this exact name, the handler stops before the update check.
        If Environment.MachineName = "X100" Then
            Exit Sub
        End If

        ' Awaiting returns control to the message loop while the check runs. The code after each
        ' Await continues on the UI thread.
        Await CheckUpdates_NoUiFreezeAsync()

    End Sub


    ''' <summary>
    ''' The OS check runs on the UI thread first, and its result is captured so the background
    ''' lambda and the later test use the same value. CheckUpdateMSI_Background then runs on the
    ''' thread pool, and its UpdateCheckResult comes back here.
    ''' </summary>
    Private Async Function CheckUpdates_NoUiFreezeAsync() As Task

        Dim isWindowsWorkstationCase As Boolean = OsUseCaseDetect.IsWindowsWorkstation()

        Dim result As UpdateCheckResult = Await System.Threading.Tasks.Task.Run(Function() Me.CheckUpdateMSI_Background(isWindowsWorkstationCase))

        ' The server update message appears only on machines not detected as Windows workstations,
        ' and only when an update exists. IsMandatory is passed through to decide how it is
        ' presented. On workstations nothing is shown from here.
        If (Not isWindowsWorkstationCase) AndAlso result.HasUpdate Then
            ShowServerUpdateMessage(result.IsMandatory)
        End If
    End Function

End Class
