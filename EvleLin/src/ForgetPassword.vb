' Runs a two-step password-recovery dialog. In the first step, the user picks a lookup mode and
' types a user name or a phone number, and an employee record is searched within the account held
' in Usx. In the second step, the user retypes the record's email address, which is shown partly
' masked. A match calls SendEmail_forUser, which builds a list of placeholder values and posts it
' as JSON to the web service. The eml and employeeRow fields carry the found record from the first
' click of MetroSetButton1 to the second.
Imports Newtonsoft.Json

Public Class ForgetPassword
    ''' <summary>
    ''' Account id set by the caller before the lookup runs; it is pasted into the SQL filter and
    ''' converted with CLng in SendEmail_forUser, so it must hold a numeric value.
    ''' </summary>
    Public Usx As String = ""
    ''' <summary>
    ''' Email found in step one, compared against the retyped address in step two.
    ''' </summary>
    Dim eml As String = ""
    ''' <summary>
    ''' Set only when the found record has an email, so step two never sees it unset.
    ''' </summary>
    Dim employeeRow As DataRow

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub

    Private Sub ForgetPassword_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Setting index 0 raises SelectedIndexChanged, which fills the prompt label before the
        ' user types.
        MetroSetComboBox1.SelectedIndex = 0
        MetroSetTextBox3.Focus()
    End Sub

    Private Sub MetroSetComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MetroSetComboBox1.SelectedIndexChanged
        ' The label text is reused inside the error messages of the lookup step.
        Select Case MetroSetComboBox1.SelectedIndex
            Case 0
                MetroSetLabel4.Text = "הקלד משתמש"
                Exit Select
            Case 1
                MetroSetLabel4.Text = "הקלד טלפון"
                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' Returns to step one; eml and employeeRow keep their values until the next lookup replaces
    ''' them.
    ''' </summary>
    Private Sub MetroSetButton2_Click(sender As Object, e As EventArgs) Handles MetroSetButton2.Click
        GroupBox1.Visible = True
        GroupBox2.Visible = False
        MetroSetButton2.Visible = False
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        ' One button serves both steps, and the visible group decides which step runs.
        If GroupBox1.Visible Then
            ' Requires at least four characters before querying.
            If MetroSetTextBox3.Text.ToString.Length > 3 Then
                Dim addtoSql = " where TBL_users_Employees.UserID=" + Usx + " and "
                Select Case MetroSetComboBox1.SelectedIndex
                    Case 0
                        addtoSql &= "TBL_users_Employees.EmpUserName=N'" + Str_hndlr(MetroSetTextBox3.Text) + "'"
                    Case 1
                        addtoSql &= "TBL_users_Employees.Mo=N'" + Str_hndlr(MetroSetTextBox3.Text) + "'"
                End Select
                ' Only the first returned row is used if several match.
                Dim DT = SQcommands.get_DS_TBL_users_Employees37(addtoSql)
                If DT.Rows.Count = 0 Then
                    MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("משתמש", LN) + " " + MetroSetLabel4.Text + " " + TrnsLN("לא קיים", LN), TrnsLN("משתמש לא קיים", LN), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    MetroSetLabel4.Focus()
                    Application.DoEvents()
                Else
                    Dim DR = DT.Rows(0)
                    eml = GetIStr(DR!Email, False)
                    If GetIStr(eml, False) = "" Then
                        MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("לא קיים במערכת דוא""ל עבור משתמש שבחרת, לא ניתן להמשיך", LN), TrnsLN("משתמש לא קיים", LN), MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.Close()
                    Else
                        employeeRow = DR
                        MetroSetLabel5.Text = GetIStr(DR!EmpName, False)
                        ' Keeps the first two and last four characters, so "abcdefgh" (length 8)
                        ' gives Mid(1,2)="ab" and Mid(5,4)="efgh", which shows as "ab****efgh".
                        MetroSetLabel2.Text = Mid(eml, 1, 2) + "****" + Mid(eml, eml.Length - 3, 4)
                        GroupBox1.Visible = False
                        GroupBox2.Visible = True
                        MetroSetButton2.Visible = True
                    End If
                End If
            Else
                MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("נא הקלד", LN) + " " + MetroSetLabel4.Text, TrnsLN("לא הוקלד", LN) + " " + MetroSetLabel4.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else

            ' Plain string equality, so the typed address must match in case and spacing.
            If eml = Ctl_TextBoxBorder1.Text Then
                SendEmail_forUser(employeeRow)
                MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("נשלח אליך מייל עם פרטי גישה למערכת ברזלית בדוא""ל", LN), TrnsLN("דוא""ל נשלח", LN), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Close()
            Else
                MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("דוא""ל שהוקלד אינו זהה לזה שנמצא במערכת", LN), TrnsLN("משתמש לא קיים", LN), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Fills an Email_env from the employee row and the account's admin contact, then sends it
    ''' through the web service.
    ''' </summary>
    Public Sub SendEmail_forUser(dr As DataRow)
        Dim service As New ws.STSVS
        Dim oEmail As New Email_env
        oEmail.toAddress = GetIStr(dr!Email, False)
        oEmail.subject = "פרטי גישה למערכת ברזלית"
        ' The body is a fixed token, and the actual values travel separately as placeholder/value
        ' pairs in Params.
        oEmail.body = "@NewUserToCurrentAccount"


        ' The array starts empty, and each ReDim Preserve to upper bound Length grows it by one
        ' slot, which the next line fills, giving eight entries by the end.
        Dim param(-1) As Email_env_params
        Dim op As New Email_env_params
        op.ParamName = "{UserName}"
        op.ParamData = GetIStr(dr!EmpName, False)
        ReDim Preserve param(param.Length)
        param(param.Length - 1) = op
        op = New Email_env_params
        op.ParamName = "{AccountNum}"
        op.ParamData = GetIStr(dr!UserID, False)
        ReDim Preserve param(param.Length)
        param(param.Length - 1) = op
        op = New Email_env_params
        op.ParamName = "{UserID}"
        op.ParamData = GetIStr(dr!EmpUserName, False)
        ReDim Preserve param(param.Length)
        param(param.Length - 1) = op
        op = New Email_env_params
        op.ParamName = "{UserPassword}"
        op.ParamData = GetIStr(dr!EmpPassword, False)
        ReDim Preserve param(param.Length)
        param(param.Length - 1) = op

        ' This placeholder always gets a fixed text instead of row data.
        op = New Email_env_params
        op.ParamName = "{AccountName}"
        op.ParamData = "*** מידע חסוי ***"
        ReDim Preserve param(param.Length)
        param(param.Length - 1) = op

        ' When the account has no contact row, the three contact placeholders are sent as empty
        ' strings.
        Dim DT_Contact = SQcommands.get_DS_TBL_users_Admin_Contact_By_UserID(CLng(Usx))
        Dim ContactPerson_name As String = ""
        Dim ContactPerson_Email As String = ""
        Dim ContactPerson_Mo As String = ""
        If DT_Contact.Rows.Count <> 0 Then
            ContactPerson_name = GetIStr(DT_Contact.Rows(0)!AdminName, False)
            ContactPerson_Email = GetIStr(DT_Contact.Rows(0)!Admin_Email, False)
            ContactPerson_Mo = GetIStr(DT_Contact.Rows(0)!Admin_Tel, False)
        End If

        op = New Email_env_params
        op.ParamName = "{ContactPerson_name}"
        op.ParamData = ContactPerson_name
        ReDim Preserve param(param.Length)
        param(param.Length - 1) = op

        op = New Email_env_params
        op.ParamName = "{ContactPerson_Mo}"
        op.ParamData = ContactPerson_Mo
        ReDim Preserve param(param.Length)
        param(param.Length - 1) = op

        op = New Email_env_params
        op.ParamName = "{ContactPerson_Email}"
        op.ParamData = ContactPerson_Email
        ReDim Preserve param(param.Length)
        param(param.Length - 1) = op

        oEmail.Params = param
        ' These date settings only affect date-typed members of the serialized object.
        Dim jsonSerializerSettings As New JsonSerializerSettings With {
            .DateFormatHandling = DateFormatHandling.IsoDateFormat,
            .DateTimeZoneHandling = DateTimeZoneHandling.Utc,
            .DateParseHandling = DateParseHandling.DateTimeOffset,
            .DateFormatString = "yyyy-MM-dd'T'HH:mm:ss.fff'Z'"
        }
        Dim jsonString = Newtonsoft.Json.JsonConvert.SerializeObject(oEmail, jsonSerializerSettings)

        ' The call is identified by the logged-in user's id from UsrInfo, not by the recovered
        ' employee's id.
        service.SendEmail(CStr(UsrInfo.UserID), jsonString)
    End Sub


End Class
