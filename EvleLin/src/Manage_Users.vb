Imports Newtonsoft.Json
Public Class Manage_Users
    Dim Rows() As ws.TBL_users_Employees_Get
    ''' <summary>
    ''' A new GUID string is made for each form instance. It is the ser value passed to
    ''' Func_Security.Enc/Dec and to the web-service calls, so a value encrypted in this form goes
    ''' with the same ser throughout.
    ''' </summary>
    Dim ser As String = Guid.NewGuid().ToString()
    ''' <summary>
    ''' Set only in Manage_Users_Load, so the quota check in MetroSetButton1_Click compares against
    ''' the employee count read when the form opened.
    ''' </summary>
    Private CntEmp As Integer = 0

    ''' <summary>
    ''' Closes the form without further action.
    ''' </summary>
    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks the subscription quota, shows the employee dialog, saves the new employee through the
    ''' service, and then emails the new user their details.
    ''' </summary>
    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        Dim ok2add As Boolean = False
        ' The unlimited terminal subscription type skips the quota check entirely; any other
        ' subscription type is limited by CountOfAllowedWorkstations.
        If UsrInfo.MamoiType <> "מנוי טרמינל - ללא הגבלה" Then
            Dim canAdd As Integer
            ' For example, 5 allowed and CntEmp 3 gives 2, so adding is allowed; 5 and 5 gives 0,
            ' so the warning is shown and no dialog opens.
            canAdd = (UsrInfo.CountOfAllowedWorkstations - CntEmp)
            If canAdd > 0 Then
                ok2add = True
            Else
                ' The warning is three translated lines joined with CRLF, with a translated
                ' caption.
                MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, (TrnsLN("הגעת למגבולת המשתמשים שרכשת", LN) + vbCrLf) +
                                                                  (TrnsLN("אם תרצה להוסיף עוד משתמשים או עמדות", LN) + vbCrLf) +
                                                                  (TrnsLN("נא בצע רכישה קודם", LN)) _
                                                          , TrnsLN("סיווג מנוי", LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            ok2add = True
        End If
        If ok2add Then
            Dim newusr As New Add_Update_Employee
            newusr.ShowDialog()
            If newusr.DialogResult = DialogResult.OK Then
                Dim row As New ws.TBL_users_Employees_Get
                ' Only the account UserID and the password are encrypted with ser before saving;
                ' the name, email and username go as typed.
                row.UserID = Func_Security.Enc(UsrInfo.UserID, ser)
                row.Email = newusr.email.Text
                row.EmpName = newusr.uname.Text
                row.EmpUserName = newusr.usr.Text
                row.EmpPassword = Func_Security.Enc(newusr.pass.Text, ser)
                ' Users added here always get IsAdmin 0.
                row.IsAdmin = 0
                ' The dialog switches map to 1 when on and 0 when off, for both ActivateIsolation
                ' and Isactive.
                If newusr.MetroSetSwitch2.Switched = True Then
                    row.ActivateIsolation = 1
                Else
                    row.ActivateIsolation = 0
                End If

                If newusr.MetroSetSwitch1.Switched = True Then
                    row.Isactive = 1
                Else
                    row.Isactive = 0
                End If

                'ws_calls
                row.ID = 0
                ' The row is sent with ID 0. The edit path sends the row's existing ID through the
                ' same call instead.
                Dim ID As Long
                ID = wsxi.W_TBL_users_Employees_add_Update(row, ser)
                ' A return of -1 means the username already exists, so nothing is emailed or added
                ' to the list.
                If ID = -1 Then
                    MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("משתמש קיים נא בחר משתמש אחר", LN), TrnsLN("בעייה בשמירת משתמש", LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    ' The clear password from the dialog is passed separately, because
                    ' row.EmpPassword now holds the encrypted form.
                    SendEmail_forUser(row, newusr.pass.Text)
                    ' The server-returned ID and today's date are set only after a successful
                    ' save, before the row is shown.
                    row.ID = ID
                    row.dateadd = Today
                    FL.Add(row, True)
                End If


            End If


            ' The dialog is disposed after its fields have been read, since a form shown with
            ' ShowDialog is not disposed on close.
            newusr.Dispose()

        End If

    End Sub
    ''' <summary>
    ''' Builds an Email_env whose body is a marker string and whose Params pair each brace
    ''' placeholder with its value, serializes it to JSON and sends it through ws.STSVS.SendEmail.
    ''' It is called after both adding and editing a user.
    ''' </summary>
    Public Sub SendEmail_forUser(ByVal Usr As ws.TBL_users_Employees_Get, ByVal clearPass As String)
        ' An employee with no email address gets no message.
        If Usr.Email = "" Then Exit Sub
        Dim myWS As New ws.STSVS

        Dim Email As New Email_env
        Email.toAddress = Usr.Email
        Email.subject = "פרטי גישה למערכת ברזלית"
        Email.body = "@NewUserToCurrentAccount"
        ' prms starts empty, because an upper bound of -1 gives length 0. Each ReDim Preserve
        ' grows it by one and the new parameter goes in the last slot, so the first grows it from
        ' 0 to 1 and writes index 0.
        Dim prms(-1) As Email_env_params
        Dim prm As Email_env_params
        prm = New Email_env_params
        prm.ParamName = "{UserName}"
        prm.ParamData = Usr.EmpName
        ReDim Preserve prms(prms.Length)
        prms(prms.Length - 1) = prm

        prm = New Email_env_params
        prm.ParamName = "{AccountNum}"
        prm.ParamData = UsrInfo.UserID
        ReDim Preserve prms(prms.Length)
        prms(prms.Length - 1) = prm

        prm = New Email_env_params
        prm.ParamName = "{UserID}"
        prm.ParamData = Usr.EmpUserName
        ReDim Preserve prms(prms.Length)
        prms(prms.Length - 1) = prm

        prm = New Email_env_params
        prm.ParamName = "{UserPassword}"
        prm.ParamData = clearPass
        ReDim Preserve prms(prms.Length)
        prms(prms.Length - 1) = prm

        prm = New Email_env_params
        prm.ParamName = "{AccountName}"
        prm.ParamData = CompanyInfo.InvoCompany
        ReDim Preserve prms(prms.Length)
        prms(prms.Length - 1) = prm

        ' The account admin's contact details fill the three contact placeholders; if the query
        ' returns no rows, they are sent as empty strings.
        Dim dt As DataTable = SQcommands.get_DS_TBL_users_Admin_Contact_By_UserID(UsrInfo.UserID)
        Dim n$ = ""
        Dim mo$ = ""
        Dim mail$ = ""
        If dt.Rows.Count <> 0 Then
            n = GetIStr(dt.Rows(0).Item("AdminName"), False)
            mail = GetIStr(dt.Rows(0).Item("Admin_Email"), False)
            mo = GetIStr(dt.Rows(0).Item("Admin_Tel"), False)

        End If

        prm = New Email_env_params
        prm.ParamName = "{ContactPerson_name}"
        prm.ParamData = n
        ReDim Preserve prms(prms.Length)
        prms(prms.Length - 1) = prm

        prm = New Email_env_params
        prm.ParamName = "{ContactPerson_Mo}"
        prm.ParamData = mo
        ReDim Preserve prms(prms.Length)
        prms(prms.Length - 1) = prm

        prm = New Email_env_params
        prm.ParamName = "{ContactPerson_Email}"
        prm.ParamData = mail
        ReDim Preserve prms(prms.Length)
        prms(prms.Length - 1) = prm

        Email.Params = prms

        ' Dates in the JSON are written as UTC in a fixed ISO format with milliseconds.
        Dim showOptions As New JsonSerializerSettings()
        showOptions.DateFormatHandling = DateFormatHandling.IsoDateFormat
        showOptions.DateTimeZoneHandling = DateTimeZoneHandling.Utc
        showOptions.DateParseHandling = DateParseHandling.DateTimeOffset
        showOptions.DateFormatString = "yyyy-MM-dd'T'HH:mm:ss.fff'Z'" 'use this property to define your custom format

        Dim jsonString As String = JsonConvert.SerializeObject(Email, showOptions)
        Dim rslt As Boolean = myWS.SendEmail(UsrInfo.UserID, jsonString)

    End Sub

    ''' <summary>
    ''' Reads the employee count, fills the quota labels, fetches the employee rows, and then lists
    ''' them through loaddata, which needs Rows to be assigned first.
    ''' </summary>
    Private Sub Manage_Users_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CntEmp = wsxi.W_TBL_users_Employees_GetCount(UsrInfo.UserID)
        If UsrInfo.MamoiType <> "מנוי טרמינל - ללא הגבלה" Then
            ' L1 shows the allowed count, Label1 the used count and Label2 the remainder, as in
            ' the add check.
            L1.Text = UsrInfo.CountOfAllowedWorkstations
            Label1.Text = CntEmp
            Label2.Text = (UsrInfo.CountOfAllowedWorkstations - CntEmp)
        Else
            ' Unlimited subscriptions show only the translated subscription name in Label3 instead
            ' of the counts.
            Label3.Visible = True
            Label3.Text = TrnsLN("מנוי טרמינל - ללא הגבלה", LN)
        End If
        ' The UserID is encrypted with ser, and the same ser is passed alongside it.
        Rows = wsxi.W_TBL_users_Employees_Get(Func_Security.Enc(UsrInfo.UserID, ser), ser)
        loaddata()

    End Sub
    ''' <summary>
    ''' Adds each fetched row except the signed-in employee's own record (matched on EmployeeID), so
    ''' that record does not appear in the list.
    ''' </summary>
    Public Sub loaddata()
        ' An empty result adds nothing.
        If Rows.Length <> 0 Then
            For Each row In Rows
                If row.ID <> UsrInfo.EmployeeID Then
                    FL.Add(row, True)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Opt 1 edits the selected employee and Opt 2 opens the customer association dialog for it;
    ''' any other value does nothing.
    ''' </summary>
    Private Sub FL_onMenuOptionSelected(ByVal sender As Object, ByVal e As EventArgs, ByVal item As String, ByVal rowToDelete As ws.TBL_users_Employees_Get, ByVal Opt As Integer) Handles FL.onMenuOptionSelected
        Select Case Opt
            Case 1
                Dim newusr As New Add_Update_Employee
                newusr.uname.Text = rowToDelete.EmpName
                newusr.email.Text = rowToDelete.Email
                newusr.usr.Text = rowToDelete.EmpUserName
                If rowToDelete.ActivateIsolation = 1 Then
                    newusr.MetroSetSwitch2.Switched = True
                Else
                    newusr.MetroSetSwitch2.Switched = False
                End If
                If rowToDelete.Isactive = 1 Then
                    newusr.MetroSetSwitch1.Switched = True
                Else
                    newusr.MetroSetSwitch1.Switched = False
                End If

                ' The username field is locked during editing, so the value copied back from it
                ' below is the existing one.
                newusr.usr.Enabled = False
                ' The stored password is decrypted with ser to prefill the dialog.
                newusr.pass.Text = Func_Security.Dec(rowToDelete.EmpPassword, ser)
                newusr.MetroSetButton1.Text = TrnsLN("עדכן", LN)

                newusr.ShowDialog()
                If newusr.DialogResult = DialogResult.OK Then
                    rowToDelete.Email = newusr.email.Text
                    rowToDelete.EmpName = newusr.uname.Text
                    rowToDelete.EmpUserName = newusr.usr.Text
                    ' The possibly changed password is re-encrypted with this form's ser before
                    ' saving.
                    rowToDelete.EmpPassword = Func_Security.Enc(newusr.pass.Text, ser)

                    If newusr.MetroSetSwitch1.Switched = True Then
                        rowToDelete.Isactive = 1
                    Else
                        rowToDelete.Isactive = 0
                    End If
                    If newusr.MetroSetSwitch2.Switched = True Then
                        rowToDelete.ActivateIsolation = 1
                    Else
                        rowToDelete.ActivateIsolation = 0
                    End If


                    wsxi.W_TBL_users_Employees_add_Update(rowToDelete, ser)
                    ' An email with the current clear password is sent after every confirmed edit,
                    ' not only when the password changes.
                    SendEmail_forUser(rowToDelete, newusr.pass.Text)

                    ' Finds the list item control by the name given in item inside FL's first
                    ' child control, then refreshes it with the updated row.
                    Dim it As Ctl_ListView_List_Employees_Item = FL.Controls.Item(0).Controls(item)
                    it.row = rowToDelete
                    it.populatedata()

                End If
                newusr.Dispose()
            Case 2
                Dim addcst As Manage_Users_asocate_custs
                addcst = New Manage_Users_asocate_custs
                ' The association dialog gets the selected employee's ID.
                addcst.EmployeeID = rowToDelete.ID
                addcst.ShowDialog()
                addcst.Dispose()
        End Select


    End Sub
End Class
