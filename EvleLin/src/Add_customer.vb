' A dialog that creates or edits one customer or project record, held in the public cust object.
' Load fills the MetroSetComboBox2 list from W_getsapakim and the group combo from a query by user
' ID. It then either copies cust into the controls (edit mode, CustID nonzero) or fills them with
' CompanyInfo defaults. Save checks the name with checkInput, sends every control value to
' W_AddUpdate_newCustomer, writes the returned ID and values back into cust and closes with OK, so
' the caller reads cust after ShowDialog. handledeffs enables MetroSetPanel2 only while the ID 0
' entry is selected.
Imports MetroSet_UI.Forms
Imports Newtonsoft.Json
Public Class Add_customer
    ''' <summary>
    ''' Callers may fill this before showing the form to edit a record; after an OK close it holds
    ''' the saved values and the ID the service returned.
    ''' </summary>
    Public cust As New ws.Customer
    ''' <summary>
    ''' A new GUID string for each form instance, passed to every service call and used as the
    ''' second argument when encrypting the user ID.
    ''' </summary>
    Dim ser As String = Guid.NewGuid.ToString
    ''' <summary>
    ''' Stays False until Load ends, so SelectedIndexChanged events raised while the combos are
    ''' bound do not run handledeffs early.
    ''' </summary>
    Dim loaded As Boolean = False
    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        If checkInput() Then
            Panel3.BringToFront()
            Panel3.Visible = True
            'save changes
            Dim cid As Long = 0
            ' A cid of 0 is sent for a new record; otherwise the existing ID is passed so the
            ' service updates that record.
            If Not cust.CustID = 0 Then
                cid = cust.CustID
            Else

            End If
            Dim selGrp As Integer = Funcs.GetInum(MetroSetComboBox3.SelectedValue, False)
            ' The service result r becomes cust.CustID below, so a new record gets its assigned ID
            ' here.
            Dim r = wsxi.W_AddUpdate_newCustomer(Func_Security.Enc(UsrInfo.UserID, ser), ser, cid,
                                             MetroSetTextBox3.Text, MetroSetComboBox1.SelectedItem.ToString, Ctl_TextBoxBorder1.Text, Ctl_TextBoxBorder2.Text,
                                             Ctl_NumericUpDownBorder1.Value, Ctl_NumericUpDownBorder2.Value, Ctl_NumericUpDownBorder3.Value,
                                             Ctl_NumericUpDownBorder4.Value, Ctl_NumericUpDownBorder5.Value, UsrInfo.EmployeeID, Ctl_NumericUpDownBorder6.Value, MetroSetComboBox2.SelectedValue, selGrp)
            cust.GRPID = selGrp
            cust.CustID = r
            cust.CustName = MetroSetTextBox3.Text
            cust.mo1 = Ctl_TextBoxBorder1.Text
            cust.Email = Ctl_TextBoxBorder2.Text
            ' Index 0 and 1 map to the two type strings; any other index leaves CustType
            ' unchanged.
            Select Case MetroSetComboBox1.SelectedIndex
                Case 0
                    cust.CustType = "לקוח"
                Case 1
                    cust.CustType = "פרויקט"
            End Select
            cust.Phat = Ctl_NumericUpDownBorder1.Value
            cust.MihirFor1TON = Ctl_NumericUpDownBorder2.Value
            cust.mihirFor1TONKifuf = Ctl_NumericUpDownBorder3.Value
            cust.mihirFor1TONHituch = Ctl_NumericUpDownBorder4.Value
            cust.mihirForyeheda = Ctl_NumericUpDownBorder5.Value
            cust.mihiron = MetroSetComboBox2.SelectedValue
            Panel3.Visible = False
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            'show error message
            MetroSetMessageBox.Show(Me, TrnsLN("לא הקלדת כל הפרטים הדרושים", LN) & vbCrLf &
                                                              TrnsLN("נא חזור לטופס ההרשמה ומלא את הנתונים הדרושים", LN),
                                  TrnsLN("נתונים חסרים / לא נכונים", LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The form stays open so the user can correct the red-bordered name.
            Exit Sub
        End If
    End Sub
    Private Sub Add_customer_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' A missing ID is set to 0 so every later check treats the record as new.
        If cust.CustID Is Nothing Then
            cust.CustID = 0
        End If
        'sapakim
        Dim dtS As New DataTable
        Dim s = wsxi.W_getsapakim(Func_Security.Enc(UsrInfo.UserID, ser), ser)
        ' When the service returns data, an ID 0 row is appended so the default option always
        ' exists alongside the real entries.
        If Not s = "" Then
            'even 1 -> the default
            dtS = JsonConvert.DeserializeObject(Of DataTable)(s)
            dtS.TableName = "TBL"
            Dim nr = dtS.NewRow
            nr("ID") = 0
            nr("Uname") = "-" & TrnsLN("השתמש בברירת מחדל", LN) & "-"
            dtS.Rows.Add(nr)
        End If
        ' An empty result leaves dtS with no columns, so the ID and Uname columns are created
        ' before adding the single default row.
        If dtS.Rows.Count = 0 Then
            'add dummy entry
            dtS.Columns.Add("ID", GetType(Integer))
            dtS.Columns.Add("Uname", GetType(String))
            dtS.Rows.Add("0", "-" & TrnsLN("השתמש בברירת מחדל", LN) & "-")
            MetroSetComboBox2.Enabled = False
        End If
        MetroSetComboBox2.DataSource = dtS
        MetroSetComboBox2.DisplayMember = "Uname"
        MetroSetComboBox2.ValueMember = "ID"
        MetroSetComboBox2.SelectedValue = 0


        ' קבוצות לקוח
        Dim dt = SQcommands.get_DS_TBL_users_customers_GRP_byUserID(UsrInfo.UserID)
        If Not dt.Rows.Count = 0 Then
            MetroSetComboBox3.Enabled = True
            MetroSetComboBox3.DataSource = dt
            MetroSetComboBox3.DisplayMember = "Uname"
            MetroSetComboBox3.ValueMember = "GRPID"
            ' -1 leaves no group selected until an existing record's group is applied below.
            MetroSetComboBox3.SelectedIndex = -1
        Else
            MetroSetComboBox3.Enabled = False
        End If

        If Not cust.CustID = 0 Then
            If MetroSetComboBox3.Enabled Then
                Dim selGrp As Integer = Funcs.GetInum(cust.GRPID, False)
                MetroSetComboBox3.SelectedValue = selGrp
            End If
            MetroSetTextBox3.Text = cust.CustName
            Ctl_TextBoxBorder1.Text = cust.mo1
            Ctl_TextBoxBorder2.Text = cust.Email
            ' Any CustType other than the first string selects index 1.
            If cust.CustType = "לקוח" Then
                MetroSetComboBox1.SelectedIndex = 0
            Else
                MetroSetComboBox1.SelectedIndex = 1
            End If
            Ctl_NumericUpDownBorder1.Value = cust.Phat
            Ctl_NumericUpDownBorder2.Value = cust.MihirFor1TON
            Ctl_NumericUpDownBorder3.Value = cust.mihirFor1TONKifuf
            Ctl_NumericUpDownBorder4.Value = cust.mihirFor1TONHituch
            Ctl_NumericUpDownBorder5.Value = cust.mihirForyeheda
            Ctl_NumericUpDownBorder6.Value = cust.CustID
            MetroSetComboBox2.SelectedValue = cust.mihiron
            MetroSetButton1.Text = TrnsLN("עדכן", LN)
            Label1.Text = TrnsLN("עדכון לקוח / פרויקט", LN)
            ' The ID is shown for an existing record but cannot be changed.
            Ctl_NumericUpDownBorder6.Enabled = False

            ' The group editor button appears only in edit mode, since it needs a saved CustID.
            MetroSetButton2.Visible = True
        Else
            MetroSetComboBox1.SelectedIndex = 0
            Ctl_NumericUpDownBorder1.Value = Funcs.GetInum(CompanyInfo.DefaultPhat, False)
            Ctl_NumericUpDownBorder2.Value = Funcs.GetInum(CompanyInfo.DefaultMihirFor1TON, False)
            Ctl_NumericUpDownBorder3.Value = Funcs.GetInum(CompanyInfo.DefaultmihirFor1TONKifuf, False)
            Ctl_NumericUpDownBorder4.Value = Funcs.GetInum(CompanyInfo.DefaultmihirFor1TONHituch, False)
            Ctl_NumericUpDownBorder5.Value = Funcs.GetInum(CompanyInfo.DefaultmihirForyeheda, False)
            MetroSetButton2.Visible = False
        End If

        ' Called directly here because loaded was still False while the combos were bound.
        handledeffs()
        loaded = True
    End Sub
    Function checkInput() As Boolean
        Dim o As Boolean = True
        ' Names shorter than 3 characters fail; for example "AB" turns the border red and returns
        ' False.
        If MetroSetTextBox3.Text.Length < 3 Then
            MetroSetTextBox3.BorderColor = Color.Red
            MetroSetTextBox3.Invalidate()
            o = False
        Else
            MetroSetTextBox3.BorderColor = Color.FromArgb(155, 155, 155)
            MetroSetTextBox3.Invalidate()
        End If

        Return o
    End Function

    Private Sub MetroSetComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MetroSetComboBox2.SelectedIndexChanged
        If loaded Then
            handledeffs()
        End If
    End Sub
    Sub handledeffs()
        ' Value 0 is the default row added in Load; any other value disables and greys
        ' MetroSetPanel2.
        If MetroSetComboBox2.SelectedValue = 0 Then
            'default for all
            MetroSetPanel2.Enabled = True
            MetroSetPanel2.BackgroundColor = Color.White
        Else
            MetroSetPanel2.Enabled = False
            MetroSetPanel2.BackgroundColor = Color.WhiteSmoke
        End If
        MetroSetPanel2.Refresh()

    End Sub

    Private Sub MetroSetButton2_Click(sender As Object, e As EventArgs) Handles MetroSetButton2.Click
        'invoke GRPs_edit form
        Dim f As New GRPs_edit
        ' Passes the current record's ID to the group editor, which opens modally.
        f.custIDx = CLng(cust.CustID)
        f.ShowDialog()
    End Sub
End Class
