''' <summary>
''' Opens a new account at the server (W_Register_New_User: a trial account with its first admin
''' user), or, from a demo account (StartUP.OpenBuyForm, isFromDemo), buys the chosen plan: the
''' plan is paid through the Payment form and only a paid purchase is recorded (W_UpdateFromDemo),
''' after which the program starts again to log in.
''' </summary>
Public Class RegisterNewUser

    Public isFromDemo As Boolean = False
    Public UserID As String = ""

    ''' <summary>
    ''' The account number the server gave a new registration (0 until then).
    ''' </summary>
    Public NewUserID As Long = 0

    Private Sub RegisterNewUser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MetroSetTile1.Text = If(isFromDemo, TrnsLN("רכישת התוכנה", LN), TrnsLN("הרשמה למערכת", LN))
        Me.Text = MetroSetTile1.Text
        Label1.Text = TrnsLN("שם איש קשר", LN)
        Label2.Text = TrnsLN("שם החברה", LN)
        Label3.Text = TrnsLN("טלפון נייד", LN)
        Label4.Text = TrnsLN("דוא""ל", LN)
        Label5.Text = TrnsLN("סוג מנוי", LN)
        Label6.Text = TrnsLN("שם מלא", LN)
        Label7.Text = TrnsLN("שם משתמש", LN)
        Label8.Text = TrnsLN("סיסמה", LN)
        Label9.Text = TrnsLN("אימות סיסמה", LN)
        MetroSetButton1.Text = If(isFromDemo, TrnsLN("לתשלום", LN), TrnsLN("הרשמה", LN))
        MetroDefaultSetButton1.Text = TrnsLN("ביטול", LN)
        For i As Integer = 0 To MetroSetComboBox1.Items.Count - 1
            MetroSetComboBox1.Items(i) = TrnsLN(CStr(MetroSetComboBox1.Items(i)), LN)
        Next
        If isFromDemo Then
            ' A demo account buys a paid plan; its users stay as they are.
            MetroSetTextBox1.Enabled = False
            MetroSetTextBox2.Enabled = False
            MetroSetTextBox6.Enabled = False
        ElseIf MetroSetComboBox1.SelectedIndex < 0 Then
            MetroSetComboBox1.SelectedIndex = 0
        End If
    End Sub

    Private Function Required(box As Control) As Boolean
        If box.Text.Trim = "" Then
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("נא מלא את כל השדות", LN), TrnsLN("נתונים חסרים", LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            box.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        For Each box As Control In New Control() {MetroSetTextBox3, Ctl_TextBoxBorder1, Ctl_TextBoxBorder2, MetroSetTextBox1, MetroSetTextBox2}
            If Not Required(box) Then Exit Sub
        Next
        If Not Ctl_TextBoxBorder2.Text.Contains("@") Then
            Ctl_TextBoxBorder2.BorderColor = Color.Red
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("כתובת דוא""ל אינה תקינה", LN), TrnsLN("נתונים חסרים", LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MetroSetTextBox2.Text <> MetroSetTextBox6.Text Then
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("סיסמה סיסמה חדשה ואימות סיסמה אינם זהים", LN), TrnsLN("שגיאת אבטחה", LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            MetroSetTextBox6.Focus()
            Exit Sub
        End If
        If isFromDemo AndAlso MetroSetComboBox1.SelectedIndex < 1 Then
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("נא בחר סוג מנוי לרכישה", LN), TrnsLN("סוג מנוי", LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim nu As New ws.W_NewUSer
        nu.UserID = CLng(GetInum(UserID, False))
        nu.username = MetroSetTextBox3.Text.Trim
        nu.CompanyName = MetroSetTextBox5.Text.Trim
        nu.mo1 = Ctl_TextBoxBorder1.Text.Trim
        nu.Email = Ctl_TextBoxBorder2.Text.Trim
        nu.MamoiType = PlanNames(Math.Max(MetroSetComboBox1.SelectedIndex, 0))
        nu.EmpName = If(MetroSetTextBox4.Text.Trim = "", nu.username, MetroSetTextBox4.Text.Trim)
        nu.EmployeeUser = MetroSetTextBox1.Text.Trim
        nu.Pass = MetroSetTextBox2.Text
        nu.WrkSta = System_Serial

        Try
            If isFromDemo Then
                Buy(nu)
            Else
                Dim id As Long = wsxi.W_Register_New_User(nu)
                If id > 0 Then
                    NewUserID = id
                    MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("החשבון נפתח בהצלחה", LN) & vbCrLf & TrnsLN("מספר החשבון שלך", LN) & ": " & id, TrnsLN("הרשמה למערכת", LN), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                ElseIf id = -1 Then
                    MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("משתמש כבר קיים", LN), TrnsLN("הרשמה למערכת", LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("ההרשמה נכשלה, נא פנה לתמיכה", LN), TrnsLN("הרשמה למערכת", LN), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Catch ex As Exception
            LOG_Err("RegisterNewUser", "MetroSetButton1_Click", ex.Message, "")
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, ex.Message, TrnsLN("שגיאה", LN), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The plan's price comes from the server's payment list for that plan; the purchase is
    ''' recorded only after the Payment form reports a successful charge.
    ''' </summary>
    Private Sub Buy(nu As ws.W_NewUSer)
        Dim ser As String = Guid.NewGuid.ToString
        Dim plans() As ws.Payment_list = wsxi.W_GetPaymentListByUserID(Enc(UserID, ser), nu.MamoiType, ser)
        If plans Is Nothing OrElse plans.Length = 0 OrElse plans(0) Is Nothing OrElse plans(0).SumToPay = 0 Then
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("לא נמצא מחיר עבור סוג המנוי, נא פנה לתמיכה", LN), TrnsLN("רכישת התוכנה", LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim payForm As New Payment
        payForm.SumToPay = plans(0).SumToPay * ((vat / 100) + 1)
        payForm.plan = nu.MamoiType
        payForm.UserID = nu.UserID
        payForm.Mo1 = nu.mo1
        payForm.wusr = nu
        payForm.ShowDialog()
        Dim paid As Boolean = (payForm.DialogResult = DialogResult.OK)
        payForm.Dispose()
        If Not paid Then Exit Sub

        wsxi.W_UpdateFromDemo(nu)
        MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("הרכישה בוצעה בהצלחה", LN) & vbCrLf & TrnsLN("עליך להתחבר מחדש למערכת", LN), TrnsLN("רכישת התוכנה", LN), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Application.Restart()
    End Sub

    ''' <summary>
    ''' The plans of MetroSetComboBox1, by index: 0 the trial, then the paid plans.
    ''' </summary>
    Private ReadOnly PlanNames() As String = {"מנוי נסיון", "מנוי רגיל עמדה אחת", "מנוי רב משתמשים", "מנוי טרמינל - ללא הגבלה"}

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub

End Class
