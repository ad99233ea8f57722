' Menu click handlers and two polling timers of the main MDI form StartUP. Most handlers first
' check UsrInfo flags (IsDemo, then IsAdmin). They then open a child form with MdiParent set to
' this form, show a modal dialog, or show a warning through MetroSetMessageBox, and their
' user-facing texts pass through TrnsLN with LN. Two timer-and-worker pairs run in the background.
' T10 starts DoCheckAuth, which checks the login again against the web service and exits the
' application when the service reports an error; T_chk_net starts wrk_chkNet, which polls the
' connection state and disables or re-enables the other open forms when that state changes. Each
' worker passes its result to its completion handler through shared fields (Tmpstat, netstatus,
' netstatusold), and the IsBusy checks keep a worker from being started again while it is still
' running.
Imports MetroSet_UI
Imports MetroSet_UI.Forms
Imports System.Text
Imports System.IO
Imports MetroSet_UI.Design
Imports MetroSet_UI.Childs
Imports MetroSet_UI.Controls
Imports MetroSet_UI.Animation
Imports MetroSet_UI.Extensions
Imports MetroSet_UI.Enums
Imports ClosedXML.Excel
Imports System.Runtime.InteropServices

Partial Public Class StartUP
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the payment-plans page in a modal View_HtmlFile whose tile caption copies this menu
    ''' item's text.
    ''' </summary>
    Private Sub ToolStripMenuItem36_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem36.Click
        Dim vh As New View_HtmlFile
        vh.MetroSetTile1.Text = ToolStripMenuItem36.Text
        vh.MetroSetTile1.Refresh()
        Dim htmlPage = "paymentPlans.htm"
        ' The page is picked by comparing LN, upper-cased, with "AR". For "ar" or "AR" the URL
        ' ends in AR_paymentPlans.htm, and for any other value it ends in paymentPlans.htm; both
        ' are under SitePath & "/data/files/".
        If UCase(LN) = "AR" Then
            htmlPage = "AR_paymentPlans.htm"
        End If
        vh.URL = SitePath & "/data/files/" & htmlPage
        vh.ShowDialog()
    End Sub
    Private Sub ToolStripMenuItem37_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem37.Click
        ' The empty Catch also swallows any failure raised inside UpdateFromDeploymentServer, such
        ' as a deployment server that cannot be reached, so the click then ends with no message at
        ' all.
        Try
            If My.Application.IsNetworkDeployed Then
                UpdateFromDeploymentServer()
            Else
                Dim msg = TrnsLN("גרסת התוכנה שברשותך הותקנה מדיסק", LN) & vbCrLf
                msg = msg & TrnsLN("יש לעדכן תוכנה ע''י דיסק בלבד", LN) & vbCrLf
                msg = msg & TrnsLN("עדכונים אוטומטיים ע''י שרת התקנה מורחק מיועד להתקנות רשת בלבד", LN)
                MsgBox(msg, vbRtlReading + vbCritical + vbQuestion + vbMsgBoxRight, TrnsLN("שרת התקנה ועדכונים", LN))
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The ClickOnce update of a network-deployed copy. It stands apart from the menu handler, so
    ''' the handler runs (and shows its message) where the ClickOnce types are missing, as on Mono.
    ''' </summary>
    Private Sub UpdateFromDeploymentServer()
        ' Only this first CheckForDetailedUpdate answer decides the branch; each later call below
        ' asks the deployment server again.
        If My.Application.Deployment.CheckForDetailedUpdate().UpdateAvailable Then

            Dim newVersion As String = String.Empty
            newVersion = My.Application.Deployment.CheckForDetailedUpdate().AvailableVersion.ToString
            Dim msg As String
            msg = TrnsLN("קיים עידכון חדש למערכת", LN) & vbCrLf
            msg = msg & TrnsLN("גרסה נוכחית", LN) & ": " & My.Application.Deployment.CurrentVersion.ToString & vbCrLf
            msg = msg & TrnsLN("גרסת עדכון", LN) & ": " & newVersion & vbCrLf
            msg = msg & TrnsLN("האם להוריד ולהתקין עדכון?", LN)
            Dim ask = MsgBox(msg, vbRtlReading + vbYesNo + vbCritical + vbQuestion + vbMsgBoxRight, TrnsLN("שרת התקנה ועדכונים", LN))
            Select Case ask
                Case vbYes
                    ' The size shown is UpdateSizeBytes / 1024, so 3,145,728 bytes gives 3072,
                    ' which is passed to formatCurr with the arguments 2, True and 4.
                    msg = TrnsLN("שים לב!! המערכת תוריד עדכון חדש שגודלו", LN) & " (" & formatCurr((My.Application.Deployment.CheckForDetailedUpdate.UpdateSizeBytes / 1024), 2, True, 4) & ")" & " " & TrnsLN("ותתקין את העדכון ברקע, תוך כדי עבודה", LN) & vbCrLf
                    msg = msg & TrnsLN("באפשרותך להמשיך עבודה בינתיים", LN)
                    MsgBox(msg, vbRtlReading + vbCritical + vbQuestion + vbMsgBoxRight, TrnsLN("שרת התקנה ועדכונים", LN))
                    ' Update() returns True only when a new version was installed, and only then
                    ' do the restart message and Application.Restart follow. If it throws, the
                    ' exception reaches the Catch in the menu handler.
                    If My.Application.Deployment.Update() Then
                        msg = TrnsLN("הותקנה עידכון חדש למערכת", LN) & vbCrLf
                        msg = msg & TrnsLN("התוכנה תבצע אתחול כעת", LN)
                        MsgBox(msg, vbRtlReading + vbCritical + vbQuestion + vbMsgBoxRight, TrnsLN("שרת התקנה ועדכונים", LN))
                        Application.Restart()
                    End If
            End Select

        Else
            Dim msg = TrnsLN("המערכת שברשותך הנה העדכנית ביותר, אין לך צורך בעדכונים", LN)
            MsgBox(msg, vbRtlReading + vbCritical + vbQuestion + vbMsgBoxRight, TrnsLN("שרת התקנה ועדכונים", LN))
        End If
    End Sub
    Private Sub ToolStripMenuItem14_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem14.Click
        ShowNotAvailable()
    End Sub
    ''' <summary>
    ''' A throwaway 600x500 Form serves only as the owner passed to MetroSetMessageBox and is never
    ''' shown itself.
    ''' </summary>
    Sub ShowNotAvailable()
        Dim f As New Form
        f.Height = 500
        f.Width = 600
        Forms.MetroSetMessageBox.Show(f, TrnsLN("פונקצה זו אינה זמינה כעת", LN), TrnsLN("השוואת גרסאות", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub
    Private Sub ToolStripMenuItem21_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem21.Click
        ' The demo check comes before the admin check, so a demo admin still gets the trial
        ' message, while a non-demo non-admin gets the admin-only warning.
        If UsrInfo.IsDemo = 0 Then
            If UsrInfo.IsAdmin = 1 Then
                Dim fb As New List_Invoices
                fb.MdiParent = Me
                fb.Show()
            Else
                Forms.MetroSetMessageBox.Show(p, TrnsLN("פונקציה זו חסומה לשימושך", LN) & vbCrLf & TrnsLN("רק אדמנסטראטור יש לו הרשאות לטופס זה", LN), TrnsLN("הרשאות", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            Forms.MetroSetMessageBox.Show(p, TrnsLN("פונקציה זו אינה זמינה במצב נסיון", LN), TrnsLN("הרשאות", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    Private Sub ToolStripMenuItem22_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem22.Click
        ShowNotAvailable()
    End Sub

    Private Sub ToolStripMenuItem24_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem24.Click

    End Sub

    Private Sub ToolStripMenuItem23_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem23.Click
        Try
            ' Opens an external web page in the default browser; a failure of Process.Start, such
            ' as no program registered for the link, is ignored silently.
            System.Diagnostics.Process.Start("https://youtu.be/vFGT6U5CQAU")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItem25_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem25.Click

    End Sub

    Private Sub ToolStripMenuItem28_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem28.Click
        Dim vh As New View_HtmlFile
        vh.MetroSetTile1.Text = ToolStripMenuItem28.Text
        vh.MetroSetTile1.Refresh()
        ' This page gets a fixed dialog width of 700, which the payment-plans dialog does not set.
        vh.Width = 700
        vh.URL = SitePath & "/data/files/StandardReshet.htm"
        vh.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem13_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem13.Click
        ' User management passes three gates in order: the user is not in demo, MamoiType is not
        ' the single-station subscription string, and IsAdmin is 1.
        If UsrInfo.IsDemo = 0 Then
            ' The comparison is exact, so any MamoiType spelled differently from this literal goes
            ' on to the admin check.
            If UsrInfo.MamoiType = "מנוי רגיל עמדה אחת" Then
                Forms.MetroSetMessageBox.Show(p, TrnsLN("מנוי מסוג [מנוי רגיל עמדה אחת] אינו יכול לנהל משתמשים", LN), TrnsLN("סיווג מנוי", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                If UsrInfo.IsAdmin = 1 Then
                    Dim fb As New Manage_Users
                    fb.MdiParent = Me
                    fb.Show()
                Else
                    Forms.MetroSetMessageBox.Show(p, TrnsLN("רק משתמש מסוג מנהל יכול לנהל משתמשים", LN), TrnsLN("הרשאות", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        Else
            Forms.MetroSetMessageBox.Show(p, TrnsLN("פונקציה זו אינה זמינה במצב נסיון", LN), TrnsLN("הרשאות", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click
        ' Opens with no demo or admin check, unlike the invoice and user-management screens.
        Dim fb As New List_shapes_Usage
        fb.MdiParent = Me
        fb.Show()
    End Sub

    Private Sub ToolStripMenuItem11_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem11.Click
        ' Backup is admin-only but, unlike several other items, has no demo check.
        If UsrInfo.IsAdmin = 1 Then
            Dim bu As New DoBackUP
            bu.ShowDialog()
        Else
            Forms.MetroSetMessageBox.Show(p, TrnsLN("פונקציה זו חסומה לשימושך", LN) & vbCrLf & TrnsLN("רק אדמנסטראטור יש לו הרשאות לטופס זה", LN), TrnsLN("הרשאות", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub ToolStripMenuItem38_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem38.Click
        If UsrInfo.IsDemo = 0 Then
            If UsrInfo.IsAdmin = 1 Then
                ' The key is LN followed by a fresh GUID. The same key encrypts the request,
                ' travels with it to the service, decrypts the reply and encrypts the later
                ' update, so every call made by one click shares it.
                Dim rndkey As String = LN & Guid.NewGuid.ToString
                Dim tmpse As String = wsxi.W_GetPaymeniInfo(Enc(UsrInfo.UserID, rndkey), rndkey)
                ' An empty reply means no payment method is stored, and the Else branch starts
                ' from a blank card form. A non-empty reply is decrypted with Dec and deserialized
                ' into PaymentInfoCredit so that its cardMask can be shown.
                If tmpse <> "" Then
                    tmpse = Dec(tmpse, rndkey)
                    Dim tmpXx As ClassArrays.PaymentInfoCredit = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ClassArrays.PaymentInfoCredit)(tmpse)
                    Dim tmpa = Forms.MetroSetMessageBox.Show(p, TrnsLN("קיים אמצעי תשלום במערכת", LN) & vbCrLf &
                                                                TrnsLN("כרטיס", LN) & ": " & tmpXx.cardMask & vbCrLf &
                                                                TrnsLN("האם תרצה לעדכן אחד חדש?", LN), TrnsLN("אמצעי תשלום", LN), MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                    Select Case tmpa
                        Case vbYes
                            Dim UpdateCr As New UpdateCreditCard
                            ' The dialog receives the stored record through CardInfo before it
                            ' opens.
                            UpdateCr.CardInfo = tmpXx
                            UpdateCr.ShowDialog()
                            If UpdateCr.DialogResult = Windows.Forms.DialogResult.OK Then
                                ' The text boxes map to fields as follows: 3 to CriditCardName, 4
                                ' to OwnerZehut, 5 to CriditNum, 1 to CriditExpire and 2 to CSSV.
                                ' The new-card branch uses the same mapping, so both places must
                                ' change together if the form changes.
                                tmpXx.CriditCardName = UpdateCr.MetroSetTextBox3.Text
                                tmpXx.OwnerZehut = UpdateCr.MetroSetTextBox4.Text
                                tmpXx.CriditNum = UpdateCr.MetroSetTextBox5.Text
                                tmpXx.CriditExpire = UpdateCr.MetroSetTextBox1.Text
                                tmpXx.CSSV = UpdateCr.MetroSetTextBox2.Text
                                tmpXx.SumToPay = 0
                                ' Here UserID is the value deserialized from the service; only the
                                ' new-card branch sets UserID from UsrInfo.
                                Dim tmp1 As String = wsxi.W_UpdatePaymeniInfo(Enc(Newtonsoft.Json.JsonConvert.SerializeObject(tmpXx), rndkey), rndkey)
                                ' A numeric reply counts as success and shows nothing. Any other
                                ' reply, including an empty one, shows the invalid-card warning.
                                If IsNumeric(tmp1) Then
                                Else
                                    Forms.MetroSetMessageBox.Show(p, TrnsLN("פרטי כרטיס אשראי שהוזנו אינם נכונים", LN), TrnsLN("שגיאה", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                End If
                            End If
                            ' The dialog is disposed whatever its DialogResult was, after its text
                            ' boxes have been read.
                            UpdateCr.Dispose()
                        Case vbNo
                    End Select
                Else
                    Dim UpdateCr As New UpdateCreditCard
                    UpdateCr.ShowDialog()
                    If UpdateCr.DialogResult = Windows.Forms.DialogResult.OK Then
                        Dim tmpXx As New ClassArrays.PaymentInfoCredit
                        tmpXx.CriditCardName = UpdateCr.MetroSetTextBox3.Text
                        tmpXx.OwnerZehut = UpdateCr.MetroSetTextBox4.Text
                        tmpXx.CriditNum = UpdateCr.MetroSetTextBox5.Text
                        tmpXx.CriditExpire = UpdateCr.MetroSetTextBox1.Text
                        tmpXx.CSSV = UpdateCr.MetroSetTextBox2.Text
                        ' A new record has no UserID yet, so it is taken from UsrInfo.
                        tmpXx.UserID = UsrInfo.UserID
                        tmpXx.SumToPay = 0
                        Dim tmp1 As String = wsxi.W_UpdatePaymeniInfo(Enc(Newtonsoft.Json.JsonConvert.SerializeObject(tmpXx), rndkey), rndkey)
                        If IsNumeric(tmp1) Then
                        Else
                            Forms.MetroSetMessageBox.Show(p, TrnsLN("פרטי כרטיס אשראי שהוזנו אינם נכונים", LN), TrnsLN("שגיאה", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    End If
                    UpdateCr.Dispose()
                End If

            Else
                Forms.MetroSetMessageBox.Show(p, TrnsLN("פונקציה זו חסומה לשימושך", LN) & vbCrLf & TrnsLN("רק אדמנסטראטור יש לו הרשאות לטופס זה", LN), TrnsLN("הרשאות", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            Forms.MetroSetMessageBox.Show(p, TrnsLN("פונקציה זו אינה זמינה במצב נסיון", LN), TrnsLN("הרשאות", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub ToolStripMenuItem39_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem39.Click
        Dim fb As New List_orders_Inbox
        fb.MdiParent = Me
        fb.Show()
    End Sub

    Private Sub ToolStripMenuItem15_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem15.Click
        If UsrInfo.IsAdmin = 1 Then
        Else
            Forms.MetroSetMessageBox.Show(p, TrnsLN("פונקציה זו חסומה לשימושך", LN) & vbCrLf & TrnsLN("רק אדמנסטראטור יש לו הרשאות לטופס זה", LN), TrnsLN("הרשאות", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub ToolStripMenuItem41_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem41.Click
        ' When Temp_Rows is empty, only an information message appears; otherwise List_Rows_Temp
        ' opens as a modal dialog and is disposed after it closes.
        If Temp_Rows.Length <> 0 Then
            Dim frm As New List_Rows_Temp
            frm.MetroSetTile1.Text = TrnsLN("שורות בזיכרון", LN)
            frm.MetroSetTile1.Refresh()
            frm.ShowDialog()
            frm.Dispose()
        Else
            Forms.MetroSetMessageBox.Show(p, TrnsLN("לא שמרת שורות בזיכרון להציג", LN), TrnsLN("הודעה", LN), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub T10_Tick(sender As Object, e As EventArgs) Handles T10.Tick
        ' A tick is skipped while the previous check is still running, so slow service calls never
        ' overlap.
        If DoCheckAuth.IsBusy = False Then
            DoCheckAuth.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Runs on a worker thread and hands its results to RunWorkerCompleted through the fields
    ''' Tmpstat and _cachedAuthKey rather than through e.Result.
    ''' </summary>
    Private Sub DoCheckAuth_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles DoCheckAuth.DoWork

        Try
            ' Tmpstat is cleared first so that only this run's error can trigger an exit. If the
            ' service call throws before Err is copied, Tmpstat stays empty and the application
            ' keeps running.
            Tmpstat = ""
            Dim User As New ws.W_LoginIfno
            ' Unlike the payment handler, this key is a bare GUID with no LN prefix. It encrypts
            ' the user ID, employee user, password and System_Serial, while the OS name, machine
            ' name, version and startup path are sent as plain values.
            Dim rndkey As String = Guid.NewGuid.ToString
            User = wsxi.W_CheckUserLogin(Enc(UsrInfo.UserID, rndkey), Enc(UsrInfo.EmployeeUser, rndkey), Enc(UsrInfo.Pass, rndkey), Enc(System_Serial, rndkey), rndkey,
                                 My.Computer.Info.OSFullName, Environment.MachineName, 0, Application.ProductVersion, Application.StartupPath)
            Tmpstat = User.Err

            ' If(authkey, "") turns Nothing into an empty string. An exception in GetAuthKey also
            ' empties _cachedAuthKey but leaves the Err already copied into Tmpstat.
            authkey = GatewayClient_Json.GetAuthKey()
            _cachedAuthKey = If(authkey, "")
        Catch ex As Exception
            _cachedAuthKey = ""
        End Try

    End Sub


    Private Sub DoCheckAuth_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles DoCheckAuth.RunWorkerCompleted
        ' Runs on the UI thread. Any non-empty Tmpstat is logged through LOG_Err and then closes
        ' the whole application.
        If Tmpstat <> "" Then
            LOG_Err("DoCheckAuth_RunWorkerCompleted", "Application Exit", Tmpstat)
            Application.Exit()
        End If
    End Sub

    Private Sub T_chk_net_Tick(sender As Object, e As EventArgs) Handles T_chk_net.Tick
        If wrk_chkNet.IsBusy = False Then
            wrk_chkNet.RunWorkerAsync()
        End If
    End Sub

    Private Sub wrk_chkNet_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles wrk_chkNet.DoWork
        ' The result of InternetGetConnectedState with the InternetConnectionIsConfigured flag is
        ' stored in the shared field netstatus for the completion handler.
        netstatus = InternetGetConnectedState(InternetConnectionIsConfigured, 0)
    End Sub

    Private Sub wrk_chkNet_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles wrk_chkNet.RunWorkerCompleted
        ' The handler acts only on a change. Going from 1 to 0 disables the forms once, and
        ' further ticks that still read 0 do nothing until the state changes again.
        If netstatus <> netstatusold Then
            Select Case netstatus
                Case 0
                    xNet.Text = TrnsLN("התנתקת מהאינטרנט", LN)
                    xNet.Image = My.Resources.con0
                    xNet.ForeColor = Color.DarkRed
                    For Each frm As Form In Application.OpenForms
                        ' Every open form except the one named "StartUP" is disabled, so the main
                        ' form and its xNet status label stay usable while the connection is down.
                        If frm.Name <> "StartUP" Then frm.Enabled = False
                    Next
                Case 1
                    xNet.Text = TrnsLN("מחובר לאינטרנט", LN)
                    xNet.ForeColor = Color.DarkBlue
                    xNet.Image = My.Resources.con1
                    For Each frm As Form In Application.OpenForms
                        ' On reconnect every other open form is enabled, whatever its Enabled
                        ' state was before the disconnect.
                        If frm.Name <> "StartUP" Then frm.Enabled = True
                    Next
            End Select
            netstatusold = netstatus
        End If
    End Sub

    Private Sub ToolStripMenuItem43_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem43.Click
        ' A demo user is sent to the purchase form instead of the payment list.
        If UsrInfo.IsDemo = 0 Then
            Dim fb As New PaymentList
            fb.MdiParent = Me
            fb.Show()
        Else
            OpenBuyForm()
        End If
    End Sub
    ''' <summary>
    ''' Moves a trial user to RegisterNewUser with isFromDemo set to True and the form pre-filled
    ''' from UsrInfo: username, UserID, mo1, Email, EmployeeUser, and Pass in both password boxes,
    ''' with combo entry 1 preselected.
    ''' </summary>
    Public Sub OpenBuyForm()
        Dim fb As New RegisterNewUser
        fb.isFromDemo = True
        fb.MetroSetTextBox3.Text = UsrInfo.username
        fb.UserID = UsrInfo.UserID
        fb.Ctl_TextBoxBorder1.Text = UsrInfo.mo1
        fb.Ctl_TextBoxBorder2.Text = UsrInfo.Email

        fb.MetroSetTextBox1.Text = UsrInfo.EmployeeUser
        fb.MetroSetTextBox2.Text = UsrInfo.Pass
        fb.MetroSetTextBox6.Text = UsrInfo.Pass
        fb.MetroSetComboBox1.SelectedIndex = 1
        fb.Show()
        ' The new form is shown modeless and this main form is then disposed, so a caller must not
        ' use StartUP after this returns.
        Me.Dispose()

    End Sub

    Private Sub ToolStripMenuItem44_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem44.Click
        ' For admins only, downloads a PDF from SitePath into a file chosen in a save dialog whose
        ' filter allows only *.pdf. Download errors are ignored silently.
        If UsrInfo.IsAdmin = 1 Then
            Dim sf As New System.Windows.Forms.SaveFileDialog()
            Dim srcURL As String = SitePath & "/DATA/Files/Tzorot.pdf"
            sf.FileName = TrnsLN("קובץ צורות ברזלית", LN) & ".pdf"
            sf.Filter = "Portable Document File (*.pdf*)|*.pdf"
            If sf.ShowDialog() = DialogResult.OK Then
                Try
                    DownloadFile(srcURL, sf.FileName)
                Catch ex As Exception

                End Try
            End If
        Else
            ' Non-admins get the shared message from ShowAdminMsg instead.
            ShowAdminMsg(p)
        End If
    End Sub

    Private Sub ToolStripMenuItem16_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem16.Click
        Dim frm As New List_EmployeeActivity
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub ToolStripMenuItem34_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem34.Click
        ShowNotAvailable()
    End Sub

    Private Sub ToolStripMenuItem42_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem42.Click
        Try
            ' Opens an external download page in the default browser; failures are ignored.
            System.Diagnostics.Process.Start("https://get.adobe.com/reader/")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItem45_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem45.Click
        Dim frm As New changeLanguage
        frm.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem31_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem31.Click
        Dim frm As New NewShkila
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub ToolStripMenuItem32_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem32.Click
        Dim frm As New List_Shkila
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub ToolStripMenuItem47_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem47.Click
        ' Imports an order saved as a .Brz file and opens it in a new order form.
        Dim ofil As New OpenFileDialog

        ofil.Filter = "Miledex Order File (*.Brz*)|*.Brz"
        If ofil.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                If IO.File.Exists(ofil.FileName) Then
                    ' The file holds Base64 text that decodes to UTF-8 JSON for ws.Order. Bad
                    ' Base64 or bad JSON lands in the empty Catch, so the import then fails with
                    ' no message.
                    Dim tmps As String = IO.File.ReadAllText(ofil.FileName)
                    Dim ToRet As String = ""
                    Dim comByte() As Byte = Convert.FromBase64String(tmps)
                    ToRet = System.Text.Encoding.UTF8.GetString(comByte)
                    Dim x As ws.Order = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ws.Order)(ToRet)
                    ' RowID is reset to 0, the ship date becomes today's date formatted as
                    ' "MM/d/yyyy", and EmployeeID becomes the current user's ID, so the imported
                    ' order is not tied to its source record.
                    x.RowID = 0
                    x.OrderMEshloah = Format(Convert.ToDateTime(Date.Today), "MM/d/yyyy")
                    x.EmployeeID = UsrInfo.EmployeeID
                    Dim canOpen As Boolean = True
                    If UsrInfo.IsDemo = 1 Then
                        ' A demo user may import at most five rows: a file with 6 rows is refused,
                        ' while one with 5 rows passes.
                        If x.Rows.Length > 5 Then
                            Forms.MetroSetMessageBox.Show(p, TrnsLN("במשתמש נסיון לא תוכל לקלוט קובץ עם יותר מ-5 שורות", LN), TrnsLN("הרשאות", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            canOpen = False
                        End If
                    End If
                    If canOpen Then
                        ' checkOrdersDemo must also return True, or the order-limit message
                        ' appears; CheckTzorot(Me) must then return True before the form opens.
                        If checkOrdersDemo() Then
                            If CheckTzorot(Me) Then
                                Dim pf As New Add_newOrder_DGV
                                ' The order form receives the decoded order through ord, with
                                ' LoadOnlyRows set to 1 and OrderID copied from the file.
                                pf.LoadOnlyRows = 1
                                pf.ord = x
                                pf.OrderID = x.OrderID
                                pf.MdiParent = Me
                                pf.Show()
                            End If
                        Else
                            MsgBox(TrnsLN("הגעת למגבולת ההזמנות שאתה יכול לייצר במנוי נסיון", LN))
                        End If
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub ToolStripMenuItem30_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem30.Click
        ' The old-data import has the same two gates as the invoice list: not demo first, then
        ' admin.
        If UsrInfo.IsDemo = 0 Then
            If UsrInfo.IsAdmin = 1 Then
                Dim SQLserver As String = My.Settings.OldDbServer
                Dim SQLcat As String = "BAR2010"
                Dim SQLUSR As String = "<SQL_USER>"
                Dim SQLpass As String = "<SQL_PASSWORD>"
                ' Builds a SQL Server connection string with packet size 4096, a SQL login given
                ' by user id and pwd, the server from My.Settings.OldDbServer, catalog BAR2010 and
                ' persist security info False. The import form receives both the full string and
                ' its server and catalog parts, and its tile shows the server name.
                Dim ss As String = "packet size=4096;user id=" & SQLUSR & ";pwd=" & SQLpass & ";data source=" & SQLserver & ";persist security info=False;initial catalog=" & SQLcat
                Dim frmImport As New Import_From_old_Miledex
                frmImport.SQLStringConn = ss
                frmImport.SQLserver = SQLserver
                frmImport.SQLCat = SQLcat
                frmImport.MetroSetTile1.Text = TrnsLN("ייבוא חומר מברזלית ישנה, שרת", LN) & ": " & SQLserver
                frmImport.MetroSetTile1.Refresh()
                frmImport.MdiParent = Me
                frmImport.Show()
            Else
                MetroSetMessageBox.Show(p, TrnsLN("פונקציה זו חסומה לשימושך", LN) & vbCrLf & TrnsLN("רק אדמנסטראטור יש לו הרשאות לטופס זה", LN), TrnsLN("הרשאות", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            MetroSetMessageBox.Show(p, TrnsLN("פונקציה זו אינה זמינה במצב נסיון", LN), TrnsLN("הרשאות", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

End Class
