Imports System.IO

''' <summary>
''' Logs in through W_CheckUserLogin (account number, user name, password and this machine's id,
''' each Enc'd with a key sent beside them). On success it fills the session (UsrInfo, the gateway
''' key, CompanyInfo, the local data folder and the translation table) and closes with Tag "OK",
''' which AppContext needs to open the main window. Any other close ends the program.
''' </summary>
Public Class Login

    Private Sub Login_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MetroSetTile1.Text = TrnsLN("כניסה למערכת", LN)
        Me.Text = MetroSetTile1.Text & ", " & TrnsLN("גרסה", LN) & ": " & Application.ProductVersion
        Label1.Text = TrnsLN("מספר חשבון", LN)
        Label2.Text = TrnsLN("שם משתמש", LN)
        Label3.Text = TrnsLN("סיסמה", LN)
        MetroSetButton1.Text = TrnsLN("כניסה", LN)
        MetroDefaultSetButton1.Text = TrnsLN("יציאה", LN)
        MetroSetLink1.Text = TrnsLN("שכחתי סיסמה", LN)
        MetroSetLink2.Text = TrnsLN("משתמש חדש - הרשמה", LN)
        MetroSetLink3.Text = TrnsLN("לקוח קיים - הזנת מפתח תוכנה", LN)
    End Sub

    Private Sub Login_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        MetroSetTextBox3.Focus()
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        If DoLogin() Then
            Me.Tag = "OK"
            Me.Close()
        End If
    End Sub

    Private Sub MetroSetTextBox2_KeyUp(sender As Object, e As KeyEventArgs) Handles MetroSetTextBox2.KeyUp
        If e.KeyData = Keys.Enter Then MetroSetButton1_Click(sender, e)
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' True when the server let the user in and the session is set up. A refusal shows the
    ''' server's reason (its Err text) and leaves the window open.
    ''' </summary>
    Public Function DoLogin() As Boolean
        For Each box As MetroSet_UI.Controls.MetroSetTextBox In {MetroSetTextBox3, MetroSetTextBox1, MetroSetTextBox2}
            If box.Text.Trim = "" Then
                box.BorderColor = Color.Red
                box.Focus()
                Return False
            End If
            box.BorderColor = Color.FromArgb(155, 155, 155)
        Next
        If Not ValidateNumbersCharsOnly(MetroSetTextBox3.Text.Trim) Then
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("מספר חשבון אינו תקין", LN), TrnsLN("כניסה למערכת", LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            MetroSetTextBox3.Focus()
            Return False
        End If

        Dim User As ws.W_LoginIfno
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim rndkey As String = Guid.NewGuid.ToString
            User = wsxi.W_CheckUserLogin(Enc(MetroSetTextBox3.Text.Trim, rndkey), Enc(MetroSetTextBox1.Text.Trim, rndkey), Enc(MetroSetTextBox2.Text, rndkey), Enc(System_Serial, rndkey), rndkey,
                                         My.Computer.Info.OSFullName, Environment.MachineName, 0, Application.ProductVersion, Application.StartupPath)
        Catch ex As Exception
            LOG_Err("Login", "DoLogin", ex.Message, "")
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("אין תקשורת עם השרת", LN) & vbCrLf & ex.Message, TrnsLN("כניסה למערכת", LN), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            Me.Cursor = Cursors.Default
        End Try

        If User Is Nothing OrElse GetIStr(User.Err, False) <> "" Then
            Dim reason As String = If(User Is Nothing, "", User.Err)
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN(reason, LN), TrnsLN("כניסה למערכת", LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            MetroSetTextBox2.Focus()
            Return False
        End If

        UsrInfo = User
        StartSession()
        Return True
    End Function

    ''' <summary>
    ''' What the rest of the program reads after the login: the gateway key, the company, the VAT rate, the data
    ''' folder of this workstation (permissionChecker asks for another one when it isn't writable)
    ''' and the translation table when it is already on the machine.
    ''' </summary>
    Private Sub StartSession()
        Try
            authkey = GatewayClient_Json.GetAuthKey()
            _cachedAuthKey = If(authkey, "")
        Catch ex As Exception
            _cachedAuthKey = ""
        End Try

        Try
            Dim ci As ws.TBL_users_Company_info = wsxi.W_TBL_users_Company_Get(UsrInfo.UserID)
            If ci IsNot Nothing Then CompanyInfo = ci
        Catch ex As Exception
            LOG_Err("Login", "W_TBL_users_Company_Get", ex.Message, "")
        End Try
        If CompanyInfo.InvoCompany Is Nothing Then CompanyInfo.InvoCompany = ""

        ' The VAT rate the order sums add (AppConfig, through the gateway).
        Try
            Dim dtVat As DataTable = getvat()
            If dtVat IsNot Nothing AndAlso dtVat.Rows.Count > 0 Then vat = GetInum(dtVat.Rows(0)("vat"))
        Catch ex As Exception
            LOG_Err("Login", "getvat", ex.Message, "")
        End Try

        permissionChecker.checkwritepremission()

        ' A file written under another machine id doesn't decrypt; the texts then stay Hebrew until
        ' the shape database is downloaded again.
        Try
            If File.Exists(LocalDataPath & "\TBL_LANG.sfx") Then
                TBL_LANG = GetTableFromJsonFile("TBL_LANG")
            End If
        Catch ex As Exception
            LOG_Err("Login", "TBL_LANG", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' The account number typed here is the account the next windows work on.
    ''' </summary>
    Private Function AccountTyped() As Boolean
        If MetroSetTextBox3.Text.Trim = "" OrElse Not ValidateNumbersCharsOnly(MetroSetTextBox3.Text.Trim) Then
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("נא הקלד מספר חשבון", LN), TrnsLN("כניסה למערכת", LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            MetroSetTextBox3.Focus()
            Return False
        End If
        UsrInfo.UserID = MetroSetTextBox3.Text.Trim
        Return True
    End Function

    Private Sub MetroSetLink1_Click(sender As Object, e As EventArgs) Handles MetroSetLink1.Click
        If Not AccountTyped() Then Exit Sub
        Dim fp As New ForgetPassword
        fp.Usx = MetroSetTextBox3.Text.Trim
        fp.ShowDialog()
        fp.Dispose()
    End Sub

    Private Sub MetroSetLink2_Click(sender As Object, e As EventArgs) Handles MetroSetLink2.Click
        Dim rg As New RegisterNewUser
        rg.ShowDialog()
        If rg.NewUserID > 0 Then
            MetroSetTextBox3.Text = CStr(rg.NewUserID)
            MetroSetTextBox1.Text = rg.MetroSetTextBox1.Text
            MetroSetTextBox2.Focus()
        End If
        rg.Dispose()
    End Sub

    ''' <summary>
    ''' An existing customer's software key: the server answers the account number it belongs to,
    ''' or the reason it refuses the key.
    ''' </summary>
    Private Sub MetroSetLink3_Click(sender As Object, e As EventArgs) Handles MetroSetLink3.Click
        Dim sk As New UpdateSoftwareKeyForExistedCustomer
        sk.ShowDialog()
        If sk.DialogResult = DialogResult.OK Then
            Try
                Dim ser As String = Guid.NewGuid.ToString
                Dim ans As String = wsxi.W_CheckUserKey(Enc(sk.KEY.Text.Trim, ser), ser)
                If ans <> "" AndAlso IsNumeric(ans) Then
                    MetroSetTextBox3.Text = ans
                    MetroSetTextBox1.Focus()
                Else
                    MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN(If(ans = "", "מפתח תוכנה אינו תקין", ans), LN), TrnsLN("מפתח תוכנה", LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Catch ex As Exception
                LOG_Err("Login", "W_CheckUserKey", ex.Message, "")
                MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("מפתח תוכנה אינו תקין", LN), TrnsLN("מפתח תוכנה", LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
        End If
        sk.Dispose()
    End Sub

End Class
