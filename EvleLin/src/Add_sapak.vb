''' <summary>
''' Edits one sapak card: Load builds the lookup tables, and when UID is nonzero it fetches the card
''' from wsxi.W_GetSapakCard and fills the controls and tables from it. Three buttons each pass one
''' of Kot1t, Kot1tk or Kot1th to an Add_sapak_ton dialog, tagged typ 1, 2 or 3, and a fourth passes
''' yeh to Add_sapak_yehedot; each dialog's table is kept only when it returns OK. Save runs
''' checkInput, copies the controls and all four tables plus the shape-price grid into the sapak
''' object, and sends it to wsxi.W_AddUpdSapak. The ser token is made once per form and is used for
''' both web calls.
''' </summary>
Public Class Add_sapak
    Dim Kot As New DataTable
    ''' <summary>
    ''' Made once per form instance and passed twice to each web call: as the key for Enc and as its
    ''' own argument.
    ''' </summary>
    Dim ser As String = LN & System.Guid.NewGuid.ToString
    ''' <summary>
    ''' Kot1t, Kot1tk and Kot1th start as identical copies from Load; on save their rows go out as
    ''' KoterItems with typ 1, 2 and 3 respectively, and on load typ routes values back the same
    ''' way.
    ''' </summary>
    Dim Kot1t As New DataTable
    Dim Kot1tk As New DataTable
    Dim Kot1th As New DataTable
    Dim yeh As New DataTable
    ''' <summary>
    ''' Zero means a new card. Nonzero loads that card, becomes sapak.ID on save, and makes the
    ''' close paths use Close instead of Dispose.
    ''' </summary>
    Public UID As Long = 0
    Public sapak As New ws.Sapak
    ''' <summary>
    ''' Bound to DataGridView1. Its rows become SIDItems on save, and it is replaced wholesale when
    ''' a loaded card has SIDItems.
    ''' </summary>
    Dim dtShapePrices As New DataTable
    ''' <summary>
    ''' Returns False if the name box has fewer than 3 characters or any grid row is incomplete, and
    ''' repaints both. A row with all eight cells empty is ignored. Any other row needs cells 0 and
    ''' 1 and at least one of cells 2 to 7. Example: cell 0 "A", cell 1 5, the rest empty gives a
    ''' pink row, cn = 1, the message, and False.
    ''' </summary>
    Function checkInput() As Boolean
        Dim ret As Boolean = True
        ' Invalidate forces the custom text box to repaint with the new border colour.
        If MetroSetTextBox3.Text.Length < 3 Then
            MetroSetTextBox3.BorderColor = System.Drawing.Color.Red
            MetroSetTextBox3.Invalidate()
            ret = False
        Else
            MetroSetTextBox3.BorderColor = Color.FromArgb(155, 155, 155)
            MetroSetTextBox3.Invalidate()
        End If
        Dim cn As Integer = 0
        For Each row In DataGridView1.Rows
            ' Fully empty rows, such as the blank typing row Load appends, are skipped and keep
            ' their current colour.
            If GetIStr(row.Cells(0).value, False) = "" And GetIStr(row.Cells(1).value, False) = "" And
               GetIStr(row.Cells(2).value, False) = "" And GetIStr(row.Cells(3).value, False) = "" And
               GetIStr(row.Cells(4).value, False) = "" And GetIStr(row.Cells(5).value, False) = "" And
               GetIStr(row.Cells(6).value, False) = "" And GetIStr(row.Cells(7).value, False) = "" Then
            Else
                If GetIStr(row.Cells(0).value, False) = "" Or GetIStr(row.Cells(1).value, False) = "" Then
                    row.DefaultCellStyle.BackColor = Color.FromArgb(255, 218, 230)
                    cn += 1
                Else
                    If GetIStr(row.Cells(2).value, False) = "" And GetIStr(row.Cells(3).value, False) = "" And
                   GetIStr(row.Cells(4).value, False) = "" And GetIStr(row.Cells(5).value, False) = "" And
                   GetIStr(row.Cells(6).value, False) = "" And GetIStr(row.Cells(7).value, False) = "" Then
                        row.DefaultCellStyle.BackColor = Color.FromArgb(255, 218, 230)
                        cn += 1
                    Else
                        row.DefaultCellStyle.BackColor = Color.White
                    End If
                End If
            End If
        Next
        ' One message covers all bad rows; the pink backgrounds show which rows they are.
        If cn <> 0 Then
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("רשומות בטבלת ספיסיפקצית מחירון לפי צורה שגויות", LN) & vbCrLf & TrnsLN("השורות השגויות סומנו באדום", LN), TrnsLN("השלם נתונים חסרים", LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ret = False
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Saves the card. Nothing is sent unless checkInput passes, and the form closes only when the
    ''' server returns an empty error string.
    ''' </summary>
    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        'בקרות
        If checkInput() = False Then
            ' checkInput has already shown the grid message if rows were bad, so a short name and
            ' bad rows produce two messages in turn.
            If MetroSetTextBox3.Text.Length < 3 Then MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("הקלד לפחות 3 תווים בתאור כרטסת", LN), TrnsLN("השלם נתונים חסרים", LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Text fields are converted with GetInum using 0 as its second argument before they are
        ' assigned to the numeric members.
        sapak.SapakNum = Ctl_TextBoxBorder5.Text
        sapak.sog = MetroSetComboBox1.Text
        sapak.Email = Ctl_TextBoxBorder2.Text
        sapak.Hovala = GetInum(Ctl_TextBoxBorder4.Text, 0)
        sapak.LintCMToCalcAsUnitCM = GetInum(Ctl_TextBoxBorder3.Text, 0)
        sapak.LintCMToCalcAsUnitCMMoney = GetInum(cxr.Text, 0)
        sapak.Mo1 = Ctl_TextBoxBorder1.Text

        sapak.phat = GetInum(DefaultPhat.Text, 0)

        sapak.Uname = MetroSetTextBox3.Text
        sapak.dateadd = Date.Now()
        ' A new card is sent with ID 0. An edited card keeps the ID it was loaded with.
        sapak.ID = UID

        ' Each array starts empty and grows by one slot per row through ReDim Preserve. With no
        ' rows, an empty array is sent rather than Nothing.
        Dim arr() As ws.KoterItems = {}
        Dim itm As ws.KoterItems
        ' Every Koter row is sent, including those still at the zero V that Load assigned.
        For Each Row As DataRow In Kot1t.Rows
            itm = New ws.KoterItems
            itm.Koter = Row("K")
            itm.val = Row("V")
            itm.typ = 1
            ReDim Preserve arr(arr.Length)
            arr(arr.Length - 1) = itm
        Next

        For Each Row As DataRow In Kot1tk.Rows
            itm = New ws.KoterItems
            itm.Koter = Row("K")
            itm.val = Row("V")
            itm.typ = 2
            ReDim Preserve arr(arr.Length)
            arr(arr.Length - 1) = itm
        Next

        For Each Row As DataRow In Kot1th.Rows
            itm = New ws.KoterItems
            itm.Koter = Row("K")
            itm.val = Row("V")
            itm.typ = 3
            ReDim Preserve arr(arr.Length)
            arr(arr.Length - 1) = itm
        Next

        sapak.KoterRows = arr

        Dim arry() As ws.YehedaItems = {}
        Dim ity As ws.YehedaItems
        ' The V column was added at load without values, so rows never set come out however
        ' GetInum treats a DBNull with 0.
        For Each Row As DataRow In yeh.Rows
            ity = New ws.YehedaItems
            ity.yeheda = Row("ID")
            ity.val = GetInum(Row("V"), 0)
            ReDim Preserve arry(arry.Length)
            arry(arry.Length - 1) = ity
        Next
        sapak.YehedaRows = arry

        Dim arrysid() As ws.SIDItem = {}
        Dim itysid As ws.SIDItem
        For Each Row As DataRow In dtShapePrices.Rows
            ' A row without a shape number is the blank row left for typing (checkInput lets no other through).
            If GetIStr(Row("SID"), False) = "" Then Continue For
            itysid = New ws.SIDItem
            itysid.Uname = GetIStr(Row("Uname"), 0)
            itysid.SID = GetInum(Row("SID"), 0)
            itysid.Valton = GetInum(Row("Valton"), 0)
            itysid.percentKefuf = GetInum(Row("percentKefuf"), 0)
            itysid.percentHituch = GetInum(Row("percentHituch"), 0)
            itysid.valkefuf = GetInum(Row("valkefuf"), 0)
            itysid.valhetuch = GetInum(Row("valhetuch"), 0)
            itysid.yeheda = GetInum(Row("yeheda"), 0)
            ReDim Preserve arrysid(arrysid.Length)
            arrysid(arrysid.Length - 1) = itysid
        Next
        sapak.SIDItems = arrysid

        ' The return value is an error text; an empty string means the save succeeded.
        Dim saveError As String = wsxi.W_AddUpdSapak(Enc(UsrInfo.UserID, ser), ser, sapak)
        If saveError = "" Then
            ' A new-card form is disposed outright. An edited card reports OK through DialogResult
            ' so its caller can react.
            If UID = 0 Then
                Me.Dispose()
            Else
                Me.DialogResult = DialogResult.OK
                Me.Close()
            End If
        Else
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, saveError, TrnsLN("שגיאה בשמירת נתונים", LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Opens the typ 1 editor on Kot1t. The field is swapped for the dialog's table only on OK.
    ''' </summary>
    Private Sub MetroDefaultSetButton3_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton3.Click
        Dim f As New Add_sapak_ton
        f.typ = 1
        f.Text = MetroDefaultSetButton3.Text
        f.MetroSetTile1.Text = f.Text
        f.MetroSetTile1.Refresh()
        f.dt = Kot1t
        f.ShowDialog()
        If f.DialogResult = DialogResult.OK Then
            Kot1t = f.dt
        End If
        f.Dispose()
    End Sub

    ''' <summary>
    ''' The shape-price columns must exist before any load, because a card without SIDItems keeps
    ''' this empty table bound to the grid.
    ''' </summary>
    Private Sub Add_sapak_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dtShapePrices.Columns.Add("Uname", GetType(String))
        dtShapePrices.Columns.Add("SID", GetType(Integer))
        dtShapePrices.Columns.Add("Valton", GetType(Double))
        dtShapePrices.Columns.Add("percentHituch", GetType(Double))
        dtShapePrices.Columns.Add("percentKefuf", GetType(Double))
        dtShapePrices.Columns.Add("valkefuf", GetType(Double))
        dtShapePrices.Columns.Add("valhetuch", GetType(Double))
        dtShapePrices.Columns.Add("yeheda", GetType(Double))
        MetroSetLabel8.ForeColor = Color.Red

        ' Each Koter row gets K and M copied from Koter and Meshkal, and V set to 0 ready for
        ' entry.
        Kot = TBL_TYP_Kotarim.Copy
        Kot.TableName = "TBL"
        Kot.Columns.Add("K", GetType(Double))
        Kot.Columns.Add("M", GetType(Double))
        Kot.Columns.Add("V", GetType(Double))
        For Each row As DataRow In Kot.Rows
            row("k") = row("Koter")
            row("M") = row("Meshkal")
            row("V") = 0
        Next

        ' Keeps the first row seen for each k value. Example: two source rows with Koter 10 leave
        ' one row.
        Dim dt As DataTable = Kot.Clone()
        For Each row As DataRow In Kot.Rows
            If dt.Select("k=" & row("k"), "", DataViewRowState.CurrentRows).Length = 0 Then
                dt.Rows.Add(row.ItemArray)
            End If
        Next
        ' Sorted by k. CopyToDataTable throws on an empty selection, so TBL_TYP_Kotarim needs at
        ' least one row.
        Kot1t = dt.Select("", "k", DataViewRowState.CurrentRows).CopyToDataTable
        ' Copy gives the three typ tables separate rows, so editing one leaves the others
        ' unchanged.
        Kot1tk = Kot1t.Copy
        Kot1th = Kot1t.Copy

        yeh = TBL_Shapes_Groups.Copy
        yeh.Columns.Add("V", GetType(Double))

        ' Index 0 is the default type; a loaded card may switch it to 1 below.
        MetroSetComboBox1.SelectedIndex = 0
        If UID <> 0 Then
            'טען כרטסת
            Dim s As ws.Sapak = wsxi.W_GetSapakCard(Enc(UsrInfo.UserID, ser), ser, UID, 0)
            ' ID 0 in the reply means no card came back, and the form stays in its blank state.
            If s.ID <> 0 Then
                Ctl_TextBoxBorder5.Text = s.SapakNum
                ' The card number is locked while an existing card is edited.
                Ctl_TextBoxBorder5.Enabled = False

                MetroSetTextBox3.Text = s.Uname
                Ctl_TextBoxBorder1.Text = s.Mo1
                Ctl_TextBoxBorder2.Text = s.Email
                ' sog is compared with the translated label, and any other value selects index 1.
                If s.sog = TrnsLN("ספק", LN) Then
                    MetroSetComboBox1.SelectedIndex = 0
                Else
                    MetroSetComboBox1.SelectedIndex = 1
                End If

                DefaultPhat.Text = s.phat
                Ctl_TextBoxBorder3.Text = s.LintCMToCalcAsUnitCM
                cxr.Text = GetInum(s.LintCMToCalcAsUnitCMMoney, 0)
                Ctl_TextBoxBorder4.Text = GetInum(s.Hovala, 0)

                MetroSetButton1.Text = TrnsLN("עדכן", LN)


                ' Each returned yeheda must exist as an ID in yeh, because indexing the Select
                ' result with (0) throws on no match.
                If s.YehedaRows.Length <> 0 Then
                    For Each it As ws.YehedaItems In s.YehedaRows
                        yeh.Select("ID='" & it.yeheda & "'", "", DataViewRowState.CurrentRows)(0)("V") = it.val
                    Next
                End If


                If s.KoterRows.Length <> 0 Then
                    For Each it As ws.KoterItems In s.KoterRows
                        ' typ picks the table: 1 is Kot1t, 2 is Kot1tk, 3 is Kot1th; any other typ
                        ' is ignored. As with yeh, each Koter must already exist in that table.
                        Select Case it.typ
                            Case 1
                                Kot1t.Select("k=" & it.Koter, "", DataViewRowState.CurrentRows)(0)("V") = it.val
                            Case 2
                                Kot1tk.Select("k=" & it.Koter, "", DataViewRowState.CurrentRows)(0)("V") = it.val
                            Case 3
                                Kot1th.Select("k=" & it.Koter, "", DataViewRowState.CurrentRows)(0)("V") = it.val
                        End Select
                    Next
                End If

                If s.SIDItems.Length <> 0 Then
                    ' The JSON round trip turns the SIDItem array into a DataTable whose columns
                    ' come from SIDItem's serialized properties. This replaces the table built at
                    ' the top of Load.
                    Dim jsonSorceTBL As String = Newtonsoft.Json.JsonConvert.SerializeObject(s.SIDItems)
                    dtShapePrices = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataTable)(jsonSorceTBL)


                End If

            End If
        End If

        ' Grid columns come from the designer, and checkInput reads them by cell index 0 to 7.
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.DataMember = "TBL"
        DataGridView1.DataSource = dtShapePrices
        TypeInBlankLastRow(DataGridView1)
        ' Appends the blank typing row. checkInput ignores it while it is fully empty, and save
        ' skips it because SID is empty.
        dtShapePrices.Rows.Add()
    End Sub

    Private Sub MetroDefaultSetButton4_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton4.Click
        Dim f As New Add_sapak_ton
        f.typ = 2
        f.Text = MetroDefaultSetButton4.Text
        f.MetroSetTile1.Text = f.Text
        f.MetroSetTile1.Refresh()
        f.dt = Kot1tk
        f.ShowDialog()
        If f.DialogResult = DialogResult.OK Then
            Kot1tk = f.dt
        End If
        f.Dispose()
    End Sub

    Private Sub MetroDefaultSetButton2_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton2.Click
        Dim f As New Add_sapak_ton
        f.typ = 3
        f.Text = MetroDefaultSetButton2.Text
        f.MetroSetTile1.Text = f.Text
        f.MetroSetTile1.Refresh()
        f.dt = Kot1th
        f.ShowDialog()
        If f.DialogResult = DialogResult.OK Then
            Kot1th = f.dt
        End If
        f.Dispose()
    End Sub

    Private Sub MetroDefaultSetButton5_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton5.Click
        Dim f As New Add_sapak_yehedot
        f.Text = MetroDefaultSetButton5.Text
        f.MetroSetTile1.Text = f.Text
        f.MetroSetTile1.Refresh()
        f.dt = yeh
        f.ShowDialog()
        If f.DialogResult = DialogResult.OK Then
            yeh = f.dt
        End If
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Only digits and control keys such as Backspace get through. The TextChanged handler strips
    ''' non-digits that arrive by paste.
    ''' </summary>
    Private Sub DefaultPhat_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DefaultPhat.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub DefaultPhat_TextChanged(sender As Object, e As EventArgs) Handles DefaultPhat.TextChanged
        Dim regex As New System.Text.RegularExpressions.Regex("[^\d]")
        DefaultPhat.Text = regex.Replace(DefaultPhat.Text, "")
    End Sub

    Private Sub Ctl_TextBoxBorder3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Ctl_TextBoxBorder3.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub Ctl_TextBoxBorder3_TextChanged(sender As Object, e As EventArgs) Handles Ctl_TextBoxBorder3.TextChanged
        Dim regex As New System.Text.RegularExpressions.Regex("[^\d]")
        Ctl_TextBoxBorder3.Text = regex.Replace(Ctl_TextBoxBorder3.Text, "")
    End Sub

    ''' <summary>
    ''' Allows digits, control keys and one dot. A second dot is blocked while the text already
    ''' contains one.
    ''' </summary>
    Private Sub Ctl_TextBoxBorder4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Ctl_TextBoxBorder4.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        Else
            If e.KeyChar = "." Then
                If InstanceCount(Ctl_TextBoxBorder4.Text, ".") > 0 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pasted text is reduced to digits and dots.
    ''' </summary>
    Private Sub Ctl_TextBoxBorder4_TextChanged(sender As Object, e As EventArgs) Handles Ctl_TextBoxBorder4.TextChanged
        Dim regex As New System.Text.RegularExpressions.Regex("[^\d.]")
        Ctl_TextBoxBorder4.Text = regex.Replace(Ctl_TextBoxBorder4.Text, "")
    End Sub

    ''' <summary>
    ''' Same digits-and-dots filtering as Ctl_TextBoxBorder4, here for the value saved as
    ''' LintCMToCalcAsUnitCMMoney.
    ''' </summary>
    Private Sub cxr_TextChanged(sender As Object, e As EventArgs) Handles cxr.TextChanged
        Dim regex As New System.Text.RegularExpressions.Regex("[^\d.]")
        cxr.Text = regex.Replace(cxr.Text, "")
    End Sub

    Private Sub cxr_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cxr.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        Else
            If e.KeyChar = "." Then
                If InstanceCount(cxr.Text, ".") > 0 Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancel follows the same rule as a successful save: Dispose for a new card, Close for an
    ''' edited one. It sets no DialogResult here.
    ''' </summary>
    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        If UID = 0 Then
            Me.Dispose()
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Recolours grid rows with the same test as checkInput but without skipping fully empty rows,
    ''' so the blank typing row also turns pink. It shows no message and does not save.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'בקרות
        Dim cn As Integer = 0
        For Each row In DataGridView1.Rows
            If GetIStr(row.Cells(0).value, False) = "" Or GetIStr(row.Cells(1).value, False) = "" Then
                row.DefaultCellStyle.BackColor = Color.FromArgb(255, 218, 230)
                cn += 1
            Else
                If GetIStr(row.Cells(2).value, False) = "" And GetIStr(row.Cells(3).value, False) = "" And
               GetIStr(row.Cells(4).value, False) = "" And GetIStr(row.Cells(5).value, False) = "" And
               GetIStr(row.Cells(6).value, False) = "" And GetIStr(row.Cells(7).value, False) = "" Then
                    row.DefaultCellStyle.BackColor = Color.FromArgb(255, 218, 230)
                    cn += 1
                Else
                    row.DefaultCellStyle.BackColor = Color.White
                End If
            End If
        Next
    End Sub
End Class
