Imports System.IO
Imports System.Data.OleDb
Imports System.Data
Imports Newtonsoft.Json
Imports System.Threading
Imports System.Threading.Tasks
Imports System.Web
Imports EvleLin.Declares

Partial Public Class StartUP
    Inherits System.Windows.Forms.Form

    Dim WithEvents bg As New System.ComponentModel.BackgroundWorker With {.WorkerReportsProgress = True, .WorkerSupportsCancellation = True}

    Private Sub bg_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bg.DoWork
        Dim dta = SQcommands.get_DS_TBL_users_Admin_Contact_By_UserID(UsrInfo.UserID)
        Dim Sws As New ws.STSVS

        Dim rowsDone As Integer = 0
        For Each r As DataRow In employeesToMail.Rows
            If bg.CancellationPending Then
                e.Cancel = True
                Exit For
            Else
                If GetIStr(r("Email"), False) <> "" Then

                    Dim mail As New Email_env
                    mail.toAddress = r("Email")
                    mail.subject = "פרטי גישה למערכת ברזלית"
                    mail.body = "@UpdateAdminInfo"
                    If AdminEmail <> "" Then mail.SenderBounceAddress = AdminEmail
                    Dim mailParams() As Email_env_params = {}
                    Dim mailParam As Email_env_params
                    mailParam = New Email_env_params
                    mailParam.ParamName = "{AccountName}"
                    mailParam.ParamData = CompanyInfo.InvoCompany
                    ReDim Preserve mailParams(mailParams.Length)
                    mailParams(mailParams.Length - 1) = mailParam

                    mailParam = New Email_env_params
                    mailParam.ParamName = "{UserName}"
                    mailParam.ParamData = r("EmpName")
                    ReDim Preserve mailParams(mailParams.Length)
                    mailParams(mailParams.Length - 1) = mailParam

                    Dim ContactPerson_name As String = "", ContactPerson_Email As String = "", ContactPerson_Tel As String = ""
                    If dta.Rows.Count <> 0 Then
                        ContactPerson_name = GetIStr(dta.Rows(0)("AdminName"), False)
                        ContactPerson_Email = GetIStr(dta.Rows(0)("Admin_Email"), False)
                        ContactPerson_Tel = GetIStr(dta.Rows(0)("Admin_Tel"), False)
                    End If


                    mailParam = New Email_env_params
                    mailParam.ParamName = "{ContactPerson_name}"
                    mailParam.ParamData = ContactPerson_name
                    ReDim Preserve mailParams(mailParams.Length)
                    mailParams(mailParams.Length - 1) = mailParam


                    mailParam = New Email_env_params
                    mailParam.ParamName = "{ContactPerson_Mo}"
                    mailParam.ParamData = ContactPerson_Tel
                    ReDim Preserve mailParams(mailParams.Length)

                    mailParams(mailParams.Length - 1) = mailParam

                    mailParam = New Email_env_params
                    mailParam.ParamName = "{ContactPerson_Email}"
                    mailParam.ParamData = ContactPerson_Email
                    ReDim Preserve mailParams(mailParams.Length)
                    mailParams(mailParams.Length - 1) = mailParam

                    mail.Params = mailParams

                    Dim sset As New JsonSerializerSettings
                    sset.DateFormatHandling = DateFormatHandling.IsoDateFormat
                    sset.DateTimeZoneHandling = DateTimeZoneHandling.Utc
                    sset.DateParseHandling = DateParseHandling.DateTimeOffset
                    sset.DateFormatString = "yyyy-MM-dd'T'HH:mm:ss.fff'Z'"
                    Dim s As String = JsonConvert.SerializeObject(mail, sset)

                    Dim rs As Boolean = Sws.SendEmail(UsrInfo.UserID, s)

                    Console.WriteLine(s)
                End If
            End If
            rowsDone = rowsDone + 1
            Thread.Sleep(50)
            bg.ReportProgress(rowsDone)
        Next
    End Sub
    Public Sub sendadminContactoall(dtx As DataTable)
        If dtx.Rows.Count <> 0 Then
            employeesToMail = dtx.Copy
            pf = New ProgressBarFormvb
            pf.Init(dtx.Rows.Count)
            pf.Show(Me)
            If Not bg.IsBusy Then
                bg.RunWorkerAsync()
            End If
        End If



    End Sub
    Public Sub ChangeAdminContact(AdminName As String, Admin_Email As String, Admin_Tel As String, cID As Integer)
        Dim Admin_contact_edit As New Admin_contact_edit
        With Admin_contact_edit
            .AdminName.Text = AdminName
            .Admin_Email.Text = Admin_Email
            .Admin_Tel.Text = Admin_Tel
            .ShowDialog()


            If .DialogResult = Windows.Forms.DialogResult.OK Then
                If cID = 0 Then
                    SQcommands.set_EX_TBL_users_Admin_Contact114("'" & UsrInfo.UserID & "'", "N'" & Funcs.Str_hndlr(.AdminName.Text) & "'", "N'" & Funcs.Str_hndlr(.Admin_Email.Text) & "'", "N'" & Funcs.Str_hndlr(.Admin_Tel.Text) & "'")
                Else
                    SQcommands.set_EX_TBL_users_Admin_Contact115("N'" & Funcs.Str_hndlr(.AdminName.Text) & "'", "N'" & Funcs.Str_hndlr(.Admin_Email.Text) & "'", "N'" & Funcs.Str_hndlr(.Admin_Tel.Text) & "'", cID)

                End If

                If .MetroSetSwitch1.Switched = True Then
                    Dim dtx = SQcommands.get_DS_TBL_users_Employees65(UsrInfo.UserID, UsrInfo.EmployeeID)
                    If dtx.Rows.Count <> 0 Then
                        AdminEmail = .Admin_Email.Text
                        sendadminContactoall(dtx)
                    End If


                End If

            End If
        End With

        Admin_contact_edit.Dispose()
    End Sub
    Private Sub ToolStripMenuItem18_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem18.Click
        Dim frm As New aboutapp
        frm.MdiParent = Me
        frm.Show()
    End Sub
    Private Sub StartUP_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' When Application.Exit is what closes this window, the exit is already under way (Mono
        ' raises FormClosing again from inside it).
        If e.CloseReason = CloseReason.ApplicationExitCall Then Return
        Try
            Application.Exit()
        Catch ex As Exception

        End Try


    End Sub
    Private Sub ShowServerUpdateMessage(isMandatory As Boolean)

        If isMandatory Then

            Dim title = "עדכון חדש - מחייב"
            Dim msg = "ישנו עדכון חדש לתוכנה" & vbCrLf &
              "שים לב אתה לא יכול לבצע עדכון לתוכנה בעצמך בסביבת השרתים" & vbCrLf &
              "נא פנה למחלקת IT אצלכם ובקש שיבצעו עדכון לתוכנה" & vbCrLf &
              "עדכון זה חובה לבצע מכיוון שצויין שהוא מנדטורי" & vbCrLf &
              "עדכון מנדטורי = מתקן תקלה/באג שעלול לפגוע בחישוב התוכנה ופעילותה בכלל" & vbCrLf &
              "אם אתה מנהל (אדמן / IT) לחץ על OK להתקין אם לא לחץ ביטול התוכנה תסגר "

            Dim s = ModernMsgBoxStyle.FromAppTheme(
                Color.Pink, Nothing, 14.0F)
            Select Case ModernMsgBox.Show(Me, title, msg, ModernMsgBox.MsgKind.Information, ModernMsgBox.MsgButtons.OKCancel, s)

                Case Windows.Forms.DialogResult.OK
                    LunchUpdaterMSI()
                Case Windows.Forms.DialogResult.Cancel
                    SafeRequestExit()
            End Select
        Else
            Dim title = "עדכון חדש"
            Dim msg = "ישנו עדכון חדש לתוכנה" & vbCrLf &
              "שים לב אתה לא יכול לבצע עדכון לתוכנה בעצמך בסביבת השרתים" & vbCrLf &
              "נא פנה למחלקת IT אצלכם ובקש שיבצעו עדכון לתוכנה" & vbCrLf &
              "שים לב עדכונים הנם דבר חשוב מאוד לשמירה על תקינות פעולת התוכנה" & vbCrLf &
              "אם אתה מנהל (אדמן / IT) לחץ על OK להתקין אם לא לחץ ביטול לכניסה לתוכנה "

            Dim s = ModernMsgBoxStyle.FromAppTheme(
                Color.FromArgb(65, 177, 225), Nothing, 14.0F)
            Select Case ModernMsgBox.Show(Me, title, msg, ModernMsgBox.MsgKind.Information, ModernMsgBox.MsgButtons.OKCancel, s)

                Case Windows.Forms.DialogResult.OK
                    LunchUpdaterMSI()
                Case Windows.Forms.DialogResult.Cancel

            End Select
        End If

    End Sub


    Private Function CheckUpdateMSI_Background(isWorkstation As Boolean) As UpdateCheckResult

        Dim result As New UpdateCheckResult With {
    .HasUpdate = False,
    .IsMandatory = False
}

        Try
            Dim check = GatewaySoftwareClient.CheckForUpdatesGetOnly(
        My.Settings.UpdateBaseUrl, Nothing, 15000)

            If check Is Nothing Then Return result
            If Not check.Ok Then Return result

            Dim currentVersion As String =
        My.Application.Info.Version.ToString()

            If Not String.Equals(currentVersion,
                         check.LatestVersion, StringComparison.OrdinalIgnoreCase) Then

                If isWorkstation Then


                    Dim si As New ProcessStartInfo()
                    si.FileName = "QuabeZo.exe"
                    si.Arguments = "/current=" & currentVersion & " /userId=" & UsrInfo.UserID & " /computerName=" & System.Environment.MachineName & " /pth=" & Process.GetCurrentProcess().MainModule.FileName
                    si.UseShellExecute = True

                    Process.Start(si)
                    SafeRequestExit()
                Else
                    result.HasUpdate = True
                    result.IsMandatory = check.IsMandatory
                End If



            End If

        Catch ex As Exception
            ' התעלם כי הרקע
        End Try

        Return result

    End Function

    Private Sub SafeRequestExit()

        If Me.IsHandleCreated AndAlso Me.InvokeRequired Then
            Me.BeginInvoke(New Action(AddressOf SafeRequestExit))
            Return
        End If

        Application.Exit()
    End Sub
    Public Sub LunchUpdaterMSI()
        Dim currentVersion As String = My.Application.Info.Version.ToString()
        Dim si As New ProcessStartInfo()
        si.FileName = "MeldeNo.exe"
        si.Arguments = "/current=" & currentVersion & " /userId=" & UsrInfo.UserID & " /computerName=" & System.Environment.MachineName
        si.UseShellExecute = True

        Process.Start(si)

        Application.Exit()
    End Sub
    Public Sub checkUpdateMSI(isWorkstation As Boolean, ByRef HasUpdate As Boolean, ByRef IsMandatory As Boolean)

        Dim check = GatewaySoftwareClient.CheckForUpdatesGetOnly(My.Settings.UpdateBaseUrl, Nothing, 15000)

        If check.Ok Then
            Dim currentVersion As String = My.Application.Info.Version.ToString()

            If currentVersion <> check.LatestVersion Then
                ' יש עדכון חדש!
                If isWorkstation Then
                    Dim si As New ProcessStartInfo()
                    si.FileName = "QuabeZo.exe"
                    si.Arguments = "/current=" & currentVersion & " /userId=" & UsrInfo.UserID & " /computerName=" & System.Environment.MachineName
                    si.UseShellExecute = True

                    Process.Start(si)
                    Application.Exit()
                Else
                    HasUpdate = True
                    IsMandatory = check.IsMandatory
                End If


            End If
        End If
    End Sub
    Public Sub checkser()
        System.Threading.Tasks.Task.Run(Sub()
                                            Try
                                                Dim newSerial = HardwareIdentityEngine.GetStableMachineId()

                                                If System_Serial <> newSerial Then
                                                    System_Serial = newSerial
                                                    RegStore.SaveValue("MachineId", newSerial)

                                                End If

                                            Catch
                                            End Try
                                        End Sub)

    End Sub
    Public Sub CheckDemoUser()
        If UsrInfo.IsDemo = 1 Then

            ToolStripMenuItem43.Text = TrnsLN("רכישת התוכנה", LN)
            Dim result = _
          MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, _
                                                       TrnsLN("?הנך מתחבר כלקוח נסיון האם תרצה לרכוש את התוכנה", LN) & vbCrLf _
                                                     & TrnsLN("באפשרותך לגשת לטופס רכישה ע''י תפריט החשבון שלי --> רכישת התוכנה", LN), TrnsLN("?מנוי דמו - מעוניין לרכוש", LN), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            Select Case result
                Case vbYes
                    OpenBuyForm()
            End Select
        End If
    End Sub
    Public Sub CheckSystemMsg()
        Try
            Dim StartMsg As Boolean = True
            Dim MSG = Declares.wsxi.W_SystemMseges(Enc(UsrInfo.UserID, ser), ser, UsrInfo.EmployeeID)
            If MSG.Length <> 0 Then
                If MSG.Length > 1 Then
                    If MSG(0) Is Nothing Then StartMsg = False

                End If
                If StartMsg = True Then
                    Dim Msgf As New System_msg
                    Msgf.Msg = MSG
                    Msgf.ShowDialog()
                End If
            End If

        Catch ex As Exception
            LOG_Err("StartUP", "CheckSystemMsg", ex.Message, "")
        End Try
    End Sub

    Private Sub checkPDF()

    End Sub
    Private Sub checkUpdate()

        Try
            If My.Application.IsNetworkDeployed = True Then
                If My.Application.Deployment.CheckForDetailedUpdate.UpdateAvailable = True Then
                    Dim msg As String = ""
                    Dim NewVersionAvailable As String = String.Empty
                    NewVersionAvailable = My.Application.Deployment.CheckForDetailedUpdate.AvailableVersion.ToString

                    msg = TrnsLN("קיים עידכון חדש למערכת", LN) & vbCrLf & TrnsLN("גרסה נוכחית", LN) & ": " & My.Application.Deployment.CurrentVersion.ToString & vbCrLf &
                            TrnsLN("גרסת עדכון", LN) & ": " & NewVersionAvailable & vbCrLf & TrnsLN("האם להוריד ולהתקין עדכון?", LN)

                    Dim answer = MsgBox(msg, MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.MsgBoxRtlReading, TrnsLN("שרת התקנה ועדכונים", LN))
                    Select Case answer
                        Case MsgBoxResult.Yes
                            msg = TrnsLN("שים לב!! המערכת תוריד עדכון חדש שגודלו", LN) & " (" & formatCurr(My.Application.Deployment.CheckForDetailedUpdate.UpdateSizeBytes / 1024, 2, True, 4, "") & ")" & TrnsLN(" ותתקין את העדכון ברקע, תוך כדי עבודה", LN) & vbCrLf & TrnsLN("באפשרותך להמשיך עבודה בינתיים", LN)
                            MsgBox(msg, MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.MsgBoxRtlReading, TrnsLN("שרת התקנה ועדכונים", LN))

                            If My.Application.Deployment.Update Then
                                msg = TrnsLN("הותקנה עידכון חדש למערכת", LN) & vbCrLf & TrnsLN("התוכנה תבצע אתחול כעת", LN)
                                MsgBox(msg, MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxRight + MsgBoxStyle.MsgBoxRtlReading, TrnsLN("שרת התקנה ועדכונים", LN))
                                Application.Restart()
                            End If

                    End Select

                End If
            End If
        Catch ex As Exception
            LOG_Err("StartUP", "checkUpdate", ex.Message, "")
        End Try
    End Sub
    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click
        Dim frm As New List_Customers_DG()
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        If UsrInfo.IsAdmin = 0 Then
            If CompanyInfo.AllowUserToAddNewProject = 0 Then
                Dim DesktopAlertStyle = ModernMsgBoxStyle.FromAppTheme(
                      Color.FromArgb(192, 64, 0), Nothing, 14.0F)

                ModernMsgBox.Show(Me, "הרשאות גישה", "אינך יכול להוסיף פרויקט/לקוח חדש" & vbCrLf & "במידה ואתה רואה שזה טעות נא פנה למנהל מערכת שלך", ModernMsgBox.MsgKind.Information, ModernMsgBox.MsgButtons.OK, DesktopAlertStyle)
                Exit Sub
            End If

        End If
        Dim frm As New Add_customer
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        If LastShapeVersionOnWorkStation <> "" Then
            If checkOrdersDemo() Then
                Dim frm As New Add_newOrder_DGV
                frm.MdiParent = Me
                frm.Show()
            Else
                MsgBox(TrnsLN("הגעת למגבולת ההזמנות שאתה יכול לייצר במנוי נסיון", LN))
            End If


        Else
            Dim result = _
            MetroSet_UI.Forms.MetroSetMessageBox.Show(p, _
                                                         TrnsLN("אין בסיס נתונים בעמדה זו", LN) & vbCrLf _
                                                       & TrnsLN("האם תרצה להוריד כעת?", LN), TrnsLN("בסיס נתונים", LN), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            Select Case result
                Case vbYes
                    UpdateShapes()
            End Select

        End If
    End Sub

    Private Sub ToolStripMenuItem19_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem19.Click
        Try
            Process.Start(IWebSite)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        Dim frm As New List_orders_DG
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub ToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem10.Click
        UpdateShapes()
    End Sub
    Public Sub UpdateShapes()
        Dim UpD As New UpdateShapesManually
        UpD.ShowDialog()

    End Sub
    Public Sub SheckDB()
        Try
            If IO.File.Exists(LocalDataPath & "\ShapeVersion.sfx") Then
                LastShapeVersionOnWorkStation = Dec(File.ReadAllText(LocalDataPath & "\ShapeVersion.sfx"), System_Serial)

            End If
        Catch ex As Exception
            LOG_Err("StartUP", "SheckDB1", ex.Message, "")
        End Try

        If LastShapeVersionOnWorkStation = "" Then
            Dim result = _
            MetroSet_UI.Forms.MetroSetMessageBox.Show(p, _
                                                         TrnsLN("אין בסיס נתונים בעמדה זו", LN) & vbCrLf _
                                                       & TrnsLN("האם תרצה להוריד כעת?", LN), TrnsLN("בסיס נתונים", LN), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
            Select Case result
                Case vbYes
                    UpdateShapes()
            End Select

        Else
            Try
                Dim LastShapeVersion = wsxi.W_CheckForShapeVersion()
                If GetInum(LastShapeVersionOnWorkStation, False) < GetInum(LastShapeVersion, False) Then
                    Dim UpD As New UpdateShapesManually
                    UpD.MdiParent = Me
                    UpD.Show()
                    UpD.UpD()
                    UpD.Dispose()
                Else

                    TBL_TYP_Kotarim = GetTableFromJsonFile("TBL_TYP_KotarimUsr")
                    If TBL_TYP_Kotarim.Rows.Count = 0 Then TBL_TYP_Kotarim = GetTableFromJsonFile("TBL_TYP_Kotarim")
                    TBL_Shapes = GetTableFromJsonFile("TBL_Shapes")
                    TBL_Shape_Parameters = GetTableFromJsonFile("TBL_Shape_Parameters")
                    TBL_Shapes_Groups = GetTableFromJsonFile("TBL_Shapes_Groups")
                    TBL_DRW_CFG = GetTableFromJsonFile("TBL_DRW_CFG")
                    TBL_DRW_CFG_Original = TBL_DRW_CFG.Copy

                    TBL_users_DRW_CFG = GetTableFromJsonFile("TBL_users_DRW_CFG")
                    Try
                        If TBL_users_DRW_CFG.Rows.Count <> 0 Then
                            For Each r As DataRow In TBL_users_DRW_CFG.Rows
                                Dim dtx = TBL_DRW_CFG.Select("DRWID=" & r("DRWID"), "", DataViewRowState.CurrentRows)
                                If dtx.Length = 0 Then Continue For
                                dtx(0).Delete()
                                TBL_DRW_CFG.Rows.Add(r.ItemArray)
                            Next
                        End If

                    Catch ex As Exception

                    End Try


                    If TBL_LANG.Rows.Count <> 0 Then
                        TBL_LANG = GetTableFromJsonFile("TBL_LANG")

                    End If
                    Trns_DB()
                End If
            Catch ex As Exception
                LOG_Err("StartUP", "SheckDB2", ex.Message, "")
            End Try

        End If
    End Sub

    Private Sub ToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem9.Click

        Dim F As New List_shapesByGroups
        F.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem12_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem12.Click
        If UsrInfo.IsAdmin = 1 Then

            Dim F As New Config_main
            F.ShowDialog()
        Else
            adminFuncs.ShowAdminMsg(p)
        End If

    End Sub

    Private Sub ToolStripMenuItem20_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem20.Click
        Dim F As New ChangePassword
        F.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem26_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem26.Click
        Try
            For Each prog As Process In Process.GetProcesses()
                If prog.ProcessName.ToLower = "teamviewer" Then
                    prog.Kill()
                End If
            Next
        Catch ex As Exception

        End Try

        Process.Start(Application.StartupPath() & "\TeamViewerQS_he-idctnaewmy.exe")

        Me.WindowState = FormWindowState.Minimized



    End Sub

    Private Sub ToolStripMenuItem33_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem33.Click
        Dim html As New View_HtmlFile
        html.MetroSetTile1.Text = ToolStripMenuItem33.Text
        html.MetroSetTile1.Refresh()

        html.URL = SitePath & "/data/files/Hskemwin.htm"
        html.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem35_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem35.Click
        Dim html As New View_HtmlFile
        html.MetroSetTile1.Text = ToolStripMenuItem35.Text
        html.MetroSetTile1.Refresh()
        Dim HTMLPage As String = "paybybank.htm"
        If UCase(LN) = "AR" Then
            HTMLPage = "AR_paybybank.htm"

        End If
        html.URL = SitePath & "/data/files/" & HTMLPage
        html.ShowDialog()


    End Sub

End Class
