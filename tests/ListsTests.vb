Imports System.Data
Imports System.Windows.Forms
Imports EvleLin

Namespace EvleLin.Tests

    ''' <summary>
    ''' Customers and order lists through their screens. Needs the stand-in server (stubs/Server/start.sh) with its
    ''' seeded accounts 1001 and 1002.
    ''' </summary>
    <Collection("WinForms")>
    Public Class ListsTests

        Public Sub New()
            Declares.UsrInfo.UserID = "1001"
            Declares.UsrInfo.EmployeeID = "1"
            Declares.UsrInfo.EmployeeName = "מנהל"
            Declares.UsrInfo.IsAdmin = 1
        End Sub

        Private Shared Function Unique(prefix As String) As String
            Return prefix & " " & Guid.NewGuid().ToString("N").Substring(0, 8)
        End Function

        Private Shared Function SaveCustomer(f As Add_customer, name As String) As Add_customer
            f.Show()
            f.MetroSetTextBox3.Text = name
            f.MetroSetButton1.PerformClick()
            Return f
        End Function

        Private Shared Function SearchCustomers(text As String) As List_Customers_DG
            Dim l As New List_Customers_DG
            l.Tsrch.Text = text
            l.loaddata()
            Return l
        End Function

        ''' <summary>An order saved as the order editor saves it (Base64 of its JSON), then listed by its site.</summary>
        Private Shared Function SavedOrderList(ByRef atar As String, Optional o As ws.Order = Nothing) As List_orders_DG
            atar = Unique("אתר")
            If o Is Nothing Then o = New ws.Order With {.CustID = 1, .CustName = "לקוח", .Kesher = "איש קשר", .OrderMEshloah = "03/5/2026", .meskkal = 20,
                .Rows = {New ws.OrderRows With {.RowID = 1, .SID = 1, .koter = 10, .qtw = 10, .lnth = 1, .meshkal = 2, .meshkalall = 20, .PARMS = {}}}}
            o.Atar = atar
            Declares.wsxi.W_TBL_users_Orders_InsertOrder(Declares.UsrInfo.UserID, Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(Newtonsoft.Json.JsonConvert.SerializeObject(o))), 0)
            Dim l As New List_orders_DG
            l.Tsrch.Text = atar
            l.loaddata()
            Return l
        End Function

        Private Shared Function Hidden(t As Type, name As String) As Reflection.MethodInfo
            Return t.GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.Instance)
        End Function

        Private Shared Function Item(Of T)(fl As Control, i As Integer) As T
            Return CType(CObj(fl.Controls(0).Controls(i)), T)
        End Function

        <Fact>
        Public Sub CustomerAddedShowsInTheListSearchAndItsCardEditsIt()
            Dim name = Unique("לקוח")
            Dim f As New Add_customer
            f.Show()
            f.MetroSetComboBox3.SelectedIndex = 0
            Dim grp = f.MetroSetComboBox3.SelectedValue
            SaveCustomer(f, name)
            Assert.Equal(DialogResult.OK, f.DialogResult)
            ' An order of 5 t for it: the card sums its tons.
            Declares.wsxi.W_TBL_users_Orders_InsertOrder(Declares.UsrInfo.UserID, Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(
                Newtonsoft.Json.JsonConvert.SerializeObject(New ws.Order With {.CustID = CLng(f.cust.CustID), .CustName = name, .meskkal = 5, .Rows = {}}))), 0)

            Dim l = SearchCustomers(name)
            Assert.Equal(1, l.FL.Count)
            Dim card = Item(Of Ctl_ListView_List_Customers_Item)(l.FL, 0)
            Assert.Equal(name, card.cust.CustName)
            Assert.Equal(5.0, card.cust.SumTons)

            ' The card's edit button opens Add_customer in edit mode, with the customer's group chosen.
            Dim renamed = Unique("פרויקט")
            Dim shownGrp As Object = Nothing
            WhenShown("Add_customer", Sub(d)
                                          shownGrp = CType(d, Add_customer).MetroSetComboBox3.SelectedValue
                                          CType(d, Add_customer).MetroSetTextBox3.Text = renamed
                                          CType(d, Add_customer).MetroSetButton1.PerformClick()
                                      End Sub)
            l.Show()
            card.Panel3.Visible = True
            card.Button1.PerformClick()
            Assert.Equal(grp, shownGrp)
            Assert.Equal(renamed, card.cust.CustName)
            Assert.Equal(1, SearchCustomers(renamed).FL.Count)
            Assert.Equal(0, SearchCustomers(name).FL.Count)
            l.Dispose()
        End Sub

        <Fact>
        Public Sub CustomerOpenedInAnotherLanguageStaysACustomer()
            ' The seeded customer's type is stored in Hebrew; the interface shows English.
            Dim stored = Declares.wsxi.W_TBL_users_customers_get(Declares.UsrInfo.UserID, "", "100", "", "", 0, "", "", 0)(0)
            Dim lang = Declares.LN, tbl = Declares.TBL_LANG
            Try
                Declares.LN = "en"
                Declares.TBL_LANG = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataTable)(Newtonsoft.Json.JsonConvert.SerializeObject({New ws.LANG With {.he = "לקוח", .en = "Customer", .ar = ""}}))
                Using f As New Add_customer With {.cust = stored}
                    f.Show()
                    Assert.Equal(0, f.MetroSetComboBox1.SelectedIndex)
                End Using
            Finally
                Declares.LN = lang
                Declares.TBL_LANG = tbl
            End Try
        End Sub

        <Fact>
        Public Sub CustomerCardNewOrderWithoutTheShapeDataAsksToUpdateIt()
            Dim l = SearchCustomers("")
            l.Show()
            Dim card = Item(Of Ctl_ListView_List_Customers_Item)(l.FL, 0)
            Dim shapes = Declares.TBL_Shapes
            Declares.TBL_Shapes = New DataTable
            Declares.UsrInfo.IsDemo = 0
            Dim owner As IWin32Window = Nothing
            WhenShown("ModernMsgBoxForm", Sub(m)
                                              owner = m.Owner
                                              m.Close()
                                          End Sub)
            card.Panel3.Visible = True
            card.Button3.PerformClick()
            Declares.TBL_Shapes = shapes
            Declares.UsrInfo.IsDemo = 1
            Assert.Same(l, owner)
            l.Dispose()
        End Sub

        <Fact>
        Public Sub CustomerWithoutANameIsRefused()
            Dim msg As String = Nothing
            WhenShown("MetroSetMessageBox", Sub(b)
                                                msg = b.Controls("MessageText").Text
                                                b.Close()
                                            End Sub)
            Dim f = SaveCustomer(New Add_customer, "")
            Assert.Contains("לא הקלדת כל הפרטים הדרושים", msg)
            Assert.NotEqual(DialogResult.OK, f.DialogResult)
            f.Dispose()
        End Sub

        <Fact>
        Public Sub CustomerSubGroupSavedComesBack()
            Dim f = SaveCustomer(New Add_customer, Unique("לקוח"))
            ' Each group is typed into the grid's last line and ended with Enter: two in one visit, then a third beside them.
            Dim enter = Hidden(GetType(DataGridView), "ProcessDialogKey")
            For Each names In {({"קבוצת עבודה", "קומה ב"}), ({"קומה ג"})}
                Dim g As New GRPs_edit With {.custIDx = CLng(f.cust.CustID)}
                g.Show()
                For Each name In names
                    g.DataGridView1.CurrentCell = g.DataGridView1(0, g.DataGridView1.Rows.Count - 1)
                    g.DataGridView1.BeginEdit(True)
                    g.DataGridView1.EditingControl.Text = name
                    enter.Invoke(g.DataGridView1, {Keys.Enter})
                Next
                g.MetroSetButton1.PerformClick()
            Next

            Dim back = SQcommands.get_DS_TBL_users_customers_groups_39("ID", "Uname", Declares.UsrInfo.UserID, f.cust.CustID)
            Assert.Equal({"קבוצת עבודה", "קומה ב", "קומה ג"}, back.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Uname"))))
        End Sub

        <Fact>
        Public Sub SavedOrderIsFoundThenDuplicatedThenDeleted()
            Dim atar As String = Nothing
            Dim l = SavedOrderList(atar)
            Assert.Equal(1, l.FL.Count)
            Dim row = Item(Of Ctl_ListView_List_Orders_Item)(l.FL, 0).row

            ' The trial's order cap is the job of checkOrdersDemo; here the account is taken as paid.
            Declares.UsrInfo.IsDemo = 0
            l.DuplicateOrder(row)
            Assert.Equal(2, l.FL.Count)

            For i = 1 To 2
                WhenShown("MetroSetMessageBox", Sub(b) b.DialogResult = DialogResult.Yes)
                Dim it = Item(Of Ctl_ListView_List_Orders_Item)(l.FL, 0)
                l.DeleteOrder(it.row, it.Name)
            Next
            Assert.Equal(0, l.FL.Count)
            l.loaddata()
            Assert.Equal(0, l.FL.Count)
            Declares.UsrInfo.IsDemo = 1
        End Sub

        <Fact>
        Public Sub SentOrderArrivesInTheOtherAccountsInboxAndAnUnknownAccountIsRefused()
            Dim atar As String = Nothing
            Dim l = SavedOrderList(atar)
            Dim it = Item(Of Ctl_ListView_List_Orders_Item)(l.FL, 0)
            Dim refusal As String = Nothing
            WhenShown("Menu_select_cust", Sub(d)
                                              Dim m = CType(d, Menu_select_cust)
                                              WhenShown("MetroSetMessageBox", Sub(b)
                                                                                  refusal = b.Controls("MessageText").Text
                                                                                  b.Close()
                                                                              End Sub)
                                              m.KEY.Text = "999999"
                                              m.MetroSetButton1.PerformClick()
                                              WhenShown("MetroSetMessageBox", Sub(b) b.Close())
                                              m.KEY.Text = "1002"
                                              m.MetroSetButton1.PerformClick()
                                          End Sub)
            l.DoAction(it.row, 8, it.Name)
            Assert.Contains("מס' לקוח שבחרת אינו קיים", refusal)

            Declares.UsrInfo.UserID = "1002"
            Dim inbox As New List_orders_Inbox
            inbox.loaddata()
            Assert.Contains(inbox.FL.Controls(0).Controls.Cast(Of Ctl_ListView_List_OrdersInbox_Item)(), Function(x) x.row.OrderUid = it.row.ID)
            Declares.UsrInfo.UserID = "1001"
        End Sub

        ''' <summary>Right-click → "edit approval" on approval id once the approvals list called list shows; check runs in the
        ''' editor, which then saves without printing, and the list is closed.</summary>
        Private Shared Sub EditApproval(list As String, id As Long, check As Action(Of Edit_Eshor), Optional first As Action(Of Form) = Nothing)
            WhenShown(list, Sub(d)
                                If first IsNot Nothing Then first(d)
                                Dim g = CType(d.Controls.Find("DataGridView1", True)(0), DataGridView)
                                Dim dt = CType(g.DataSource, DataTable)
                                g.CurrentCell = g.Rows(dt.Rows.IndexOf(dt.Select("ID=" & id)(0))).Cells("DeliveryASM")
                                WhenShown("Edit_Eshor", Sub(e)
                                                            ' Lets its Shown put in the rows first.
                                                            Application.DoEvents()
                                                            check(CType(e, Edit_Eshor))
                                                            CType(e, Edit_Eshor).MetroSetSwitch1.Switched = False
                                                            CType(e, Edit_Eshor).MetroSetButton1.PerformClick()
                                                        End Sub)
                                g.ContextMenuStrip.Items("ToolStripMenuItem2").PerformClick()
                                d.Close()
                            End Sub)
        End Sub

        ''' <summary>Types a quantity in the box of the approval's first row.</summary>
        Private Shared Sub TypeQt(e As Edit_Eshor, typed As String)
            Hidden(GetType(DataGridView), "OnCellMouseEnter").Invoke(e.DataGridView1, {New DataGridViewCellEventArgs(0, 0)})
            e.QT.Text = typed
            Hidden(GetType(Control), "OnKeyUp").Invoke(e.QT, {New KeyEventArgs(Keys.D0)})
        End Sub

        <Fact>
        Public Sub DeliveryApprovalSavedComesBackInTheReport()
            ' The program runs in its language's culture, where the day comes first.
            Dim culture = Threading.Thread.CurrentThread.CurrentCulture
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("he")
            Try
            Dim atar As String = Nothing
            ' Another order of the customer comes first, so the approval's ID is not its own order's.
            Dim other = SavedOrderList(atar)
            Dim l = SavedOrderList(atar)
            Dim row = Item(Of Ctl_ListView_List_Orders_Item)(l.FL, 0).row
            Dim asm = Guid.NewGuid().ToString("N").Substring(0, 8)
            ' A paid account gets the note made for it (a demo one gets the sample).
            Declares.UsrInfo.IsDemo = 0
            Declares.LN_rep = "he"
            Declares.LocalDataPath = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))

            Dim ord = l.GetOrder(row)
            Using bmp As New Drawing.Bitmap(20, 10), ms As New IO.MemoryStream
                bmp.Save(ms, Drawing.Imaging.ImageFormat.Png)
                ord.Rows(0).IMG = Convert.ToBase64String(ms.ToArray)
            End Using
            Dim e As New Edit_Eshor With {.ord = ord, .OrderUid = row.ID}
            Dim menu = False
            WhenShown("Edit_Eshor", Sub(d)
                                        e.sapakname.Text = "ספק בדיקה"
                                        e.Ctl_TextBoxBorder1.Text = asm
                                        e.Ctl_TextBoxBorder3.Text = "0.02"
                                        e.Taspaka.Value = New Date(2026, 12, 19)
                                        ' On the row's quantity box, 6 and then 60 of the 10 ordered: the box falls back to 10, and so must the row.
                                        TypeQt(e, "6")
                                        TypeQt(e, "60")
                                        ' "Print the note after saving" brings up the output menu for the new note: 2 is view.
                                        WhenShown("Menu_SelectOutput", Sub(m)
                                                                           menu = True
                                                                           CType(m, Menu_SelectOutput).MetroSetButton2.PerformClick()
                                                                       End Sub)
                                        e.MetroSetSwitch1.Switched = True
                                        e.MetroSetButton1.PerformClick()
                                    End Sub)
            Using owner As New Form, guard As New Timer With {.Interval = 30000}
                ' A save that doesn't end the dialog fails the test instead of hanging it.
                AddHandler guard.Tick, Sub() e.Close()
                guard.Start()
                owner.Show()
                e.ShowDialog(owner)
                Assert.True(menu)
                Assert.Equal(DialogResult.OK, e.DialogResult)
                ' Saving closes the dialog and leaves its owner usable.
                Assert.True(CBool(Hidden(GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI"), "IsEnabled").Invoke(Nothing, {owner.Handle})))
            End Using

            Dim rpt As New List_eshor_rpt
            rpt.LoadDt()
            Dim dt = CType(rpt.DataGridView1.DataSource, DataTable)
            Assert.Single(dt.Select("DeliveryASM='" & asm & "'"))
            Assert.Equal(CObj(New Date(2026, 12, 19)), dt.Select("DeliveryASM='" & asm & "'")(0)("DeliveryDate"))
            rpt.Dispose()
            Dim id = CLng(dt.Select("DeliveryASM='" & asm & "'")(0)("ID"))
            Dim items = SQcommands.get_DS_TBL_users_delivery_Approvals_Items_ucst(CStr(id))
            Assert.Equal(10.0, CDbl(items.Rows(0)("QtwApproved")))
            ' The note shown is the approval's own, with what it stored (the stand-in's pages are pictures: their text is the PDF's subject).
            Assert.NotEqual(row.ID, id)
            Application.OpenForms.OfType(Of PdfViewer).Single(Function(v) v.PdfViewer1.Text.StartsWith(id & ".pdf")).Close()
            Dim hex = Text.RegularExpressions.Regex.Match(IO.File.ReadAllText(IO.Path.Combine(Declares.LocalDataPath, "Download", id & ".pdf"), Text.Encoding.GetEncoding(28591)), "/Subject <FEFF(\w*)>").Groups(1).Value
            Dim note = Text.Encoding.BigEndianUnicode.GetString(Enumerable.Range(0, hex.Length \ 2).Select(Function(k) Convert.ToByte(hex.Substring(2 * k, 2), 16)).ToArray())
            For Each v In {"ספק: ספק בדיקה", "תעודת משלוח: " & asm, "תאריך: 19/12/2026", "משקל תעודה: 0.020", "הזמנה: " & ord.OrderID, "1 | 10 | 10"}
                Assert.Contains(v, note)
            Next
            Assert.DoesNotContain(atar, note)

            ' Its summary (List_eshor_tm → show summary) prices the approved rows against the product catalogue;
            ' the shape's bend counts come from the local shape table.
            Dim shapes = Declares.TBL_Shapes
            Declares.TBL_Shapes = New DataTable
            Declares.TBL_Shapes.Columns.Add("NID", GetType(Integer)) : Declares.TBL_Shapes.Columns.Add("Kifufim", GetType(Integer)) : Declares.TBL_Shapes.Columns.Add("Kifufim60", GetType(Integer))
            Declares.TBL_Shapes.Rows.Add(1, 0, 0)
            Dim sikum = OrderFuncs.OrderSikumtm(l.GetOrder(row), id)
            Declares.TBL_Shapes = shapes
            Assert.NotEqual(0, sikum.Rows.Count)

            ' Edited from the order's approvals (settings → right-click → edit): it opens with what was stored and
            ' saves a change over it.
            Dim qt = Function(f As Edit_Eshor) CDbl(CType(f.DataGridView1.DataSource, DataTable).Rows(0)("QT"))
            EditApproval("List_eshor_tm", id, Sub(f)
                                                  Assert.Equal(asm, f.Ctl_TextBoxBorder1.Text)
                                                  Assert.Equal("ספק בדיקה", f.sapakname.Text)
                                                  Assert.Equal(New Date(2026, 12, 19), f.Taspaka.Value.Date)
                                                  Assert.Equal(10.0, qt(f))
                                                  TypeQt(f, "4")
                                                  f.Ctl_TextBoxBorder1.Text = asm & "e"
                                              End Sub,
                                              Sub(d)
                                                  ' First a new approval, left unsaved: the whole order is approved, so it has no rows.
                                                  WhenShown("Edit_Eshor", Sub(n)
                                                                              Application.DoEvents()
                                                                              Assert.Equal(0, CType(n, Edit_Eshor).DataGridView1.Rows.Count)
                                                                              n.Close()
                                                                          End Sub)
                                                  CType(d, List_eshor_tm).MetroSetButton2.PerformClick()
                                              End Sub)
            l.DoAction(row, 101, "")
            ' Reopened from the project's approvals, as listed from another order of the customer, it shows the change;
            ' saved as it is, it stays this order's approval with its weights.
            EditApproval("List_eshor_tm_by_Project", id, Sub(f)
                                                             Assert.Equal(asm & "e", f.Ctl_TextBoxBorder1.Text)
                                                             Assert.Equal(4.0, qt(f))
                                                         End Sub)
            other.DoAction(Item(Of Ctl_ListView_List_Orders_Item)(other.FL, 0).row, 201, "")
            Dim saved = Assert.Single(SQcommands.get_DS_TBL_users_delivery_Approvals51(CStr(row.ID)).Rows.Cast(Of DataRow)())
            Assert.Equal(id, CLng(saved("ID")))
            Assert.Equal(0.008, CDbl(saved("OrderQtw")), 6)
            Assert.Equal(4.0, CDbl(Assert.Single(SQcommands.get_DS_TBL_users_delivery_Approvals_Items_ucst(CStr(id)).Rows.Cast(Of DataRow)())("QtwApproved")))
            Finally
                Threading.Thread.CurrentThread.CurrentCulture = culture
                Declares.UsrInfo.IsDemo = 1
            End Try
        End Sub

        ''' <summary>The whole of ord saved as an approval of order uid, without printing; its ID.</summary>
        Private Shared Function ApproveAll(ord As ws.Order, uid As Long) As Long
            Dim e As New Edit_Eshor With {.ord = ord, .OrderUid = uid}
            e.Show()
            Application.DoEvents()
            e.sapakname.Text = "ספק בדיקה"
            e.Ctl_TextBoxBorder1.Text = "ASM"
            e.Ctl_TextBoxBorder3.Text = "0.02"
            e.MetroSetSwitch1.Switched = False
            e.MetroSetButton1.PerformClick()
            Return CLng(SQcommands.get_DS_TBL_users_delivery_Approvals51(CStr(uid)).Rows(0)("ID"))
        End Function

        ''' <summary>Right-click → "show summary" on approval id in the approvals list d.</summary>
        Private Shared Sub ShowSummary(d As Form, id As Long)
            Dim g = CType(d.Controls.Find("DataGridView1", True)(0), DataGridView)
            Dim dt = CType(g.DataSource, DataTable)
            g.CurrentCell = g.Rows(dt.Rows.IndexOf(dt.Select("ID=" & id)(0))).Cells("DeliveryASM")
            g.ContextMenuStrip.Items("הצגסיכוםToolStripMenuItem").PerformClick()
        End Sub

        <Fact>
        Public Sub DeliveryApprovalSummaryIsOfItsOwnOrderAsStored()
            Dim atar As String = Nothing
            Dim other = SavedOrderList(atar)
            Dim l = SavedOrderList(atar)
            Dim row = Item(Of Ctl_ListView_List_Orders_Item)(l.FL, 0).row
            Dim id = ApproveAll(l.GetOrder(row), row.ID)
            ' Bends counted from the shape table.
            Dim units = Declares.CompanyInfo.Calc_unitsBy
            Declares.CompanyInfo.Calc_unitsBy = "1"
            Dim shapes = Declares.TBL_Shapes
            Dim withShape As New DataTable
            withShape.Columns.Add("NID", GetType(Integer)) : withShape.Columns.Add("Kifufim", GetType(Integer)) : withShape.Columns.Add("Kifufim60", GetType(Integer))
            withShape.Rows.Add(1, 0, 0)
            Dim titles As New List(Of String)
            ' The summary's wait dialog, on its own thread, is gone once the summary is over.
            Dim waitGone = Function() Threading.SpinWait.SpinUntil(Function() Not Application.OpenForms.OfType(Of wrk)().Any(Function(w) w.Visible), 5000)
            Dim gone As New List(Of Boolean)
            Dim failed As New List(Of Exception)
            ' From the order's approvals after a new approval left unsaved, and from the project's approvals as listed
            ' from another order of the customer, the summary is of the approval's order; without the shape table it
            ' fails, and its wait dialog is closed all the same.
            Dim summaries = Sub(d As Form)
                                Declares.TBL_Shapes = withShape
                                WhenShown("View_HtmlFile", Sub(v)
                                                               titles.Add(CType(v, View_HtmlFile).MetroSetTile1.Text)
                                                               v.Close()
                                                           End Sub)
                                ShowSummary(d, id)
                                gone.Add(waitGone())
                                Declares.TBL_Shapes = New DataTable
                                failed.Add(Record.Exception(Sub() ShowSummary(d, id)))
                                gone.Add(waitGone())
                                d.Close()
                            End Sub
            WhenShown("List_eshor_tm", Sub(d)
                                           WhenShown("Edit_Eshor", Sub(n) n.Close())
                                           CType(d, List_eshor_tm).MetroSetButton2.PerformClick()
                                           summaries(d)
                                       End Sub)
            l.DoAction(row, 101, "")
            WhenShown("List_eshor_tm_by_Project", summaries)
            other.DoAction(Item(Of Ctl_ListView_List_Orders_Item)(other.FL, 0).row, 201, "")
            Declares.TBL_Shapes = shapes
            Declares.CompanyInfo.Calc_unitsBy = units
            Assert.Equal(2, titles.Count)
            Assert.All(titles, Sub(t) Assert.EndsWith(" " & l.GetOrder(row).OrderID, t))
            Assert.Equal(2, failed.Count)
            Assert.All(failed, Sub(x) Assert.NotNull(x))

            ' An order without rows has no summary, and the wait dialog goes at once.
            Dim empty = SavedOrderList(atar, New ws.Order With {.CustID = 1, .Rows = {}})
            Dim emptyRow = Item(Of Ctl_ListView_List_Orders_Item)(empty.FL, 0).row
            Dim emptyId = ApproveAll(empty.GetOrder(emptyRow), emptyRow.ID)
            WhenShown("List_eshor_tm", Sub(d)
                                           ShowSummary(d, emptyId)
                                           gone.Add(waitGone())
                                           d.Close()
                                       End Sub)
            empty.DoAction(emptyRow, 101, "")
            Assert.Equal({True, True, True, True, True}, gone)
        End Sub

        <Fact>
        Public Sub DeliveryApprovalListsPrintTheChosenApprovalsNote()
            Dim atar As String = Nothing
            Dim l = SavedOrderList(atar)
            Dim row = Item(Of Ctl_ListView_List_Orders_Item)(l.FL, 0).row
            Dim id = ApproveAll(l.GetOrder(row), row.ID)
            Declares.LocalDataPath = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
            Dim printed As New List(Of String)
            ' With the approval chosen, the print button brings up the output menu for its note (then the list is closed).
            For Each list In {"List_eshor_tm", "List_eshor_tm_by_Project"}
                ' A button that prints nothing fails the test instead of hanging it.
                Using guard As New Timer With {.Interval = 20000}
                    WhenShown(list, Sub(d)
                                        AddHandler guard.Tick, Sub() d.Close()
                                        guard.Start()
                                        Dim g = CType(d.Controls.Find("DataGridView1", True)(0), DataGridView)
                                        Dim dt = CType(g.DataSource, DataTable)
                                        g.CurrentCell = g.Rows(dt.Rows.IndexOf(dt.Select("ID=" & id)(0))).Cells("DeliveryASM")
                                        WhenShown("Menu_SelectOutput", Sub(m)
                                                                           printed.Add(list)
                                                                           m.Close()
                                                                           d.Close()
                                                                       End Sub)
                                        CType(d.Controls.Find("Button1", True)(0), Button).PerformClick()
                                    End Sub)
                    l.DoAction(row, If(list = "List_eshor_tm", 101, 201), "")
                End Using
            Next
            Assert.Equal({"List_eshor_tm", "List_eshor_tm_by_Project"}, printed)
        End Sub

        <Fact>
        Public Sub DeliveryApprovalEditedAgainFromTheProjectListOpensWithTheFirstEdit()
            Dim atar As String = Nothing
            Dim l = SavedOrderList(atar)
            Dim row = Item(Of Ctl_ListView_List_Orders_Item)(l.FL, 0).row
            Dim id = ApproveAll(l.GetOrder(row), row.ID)
            Dim seen As New List(Of String)
            ' In one visit to the project's approvals the approval gets a new note number, twice.
            WhenShown("List_eshor_tm_by_Project", Sub(d)
                                                      Dim g = CType(d.Controls.Find("DataGridView1", True)(0), DataGridView)
                                                      For Each asm In {"ASM2", "ASM3"}
                                                          Dim dt = CType(g.DataSource, DataTable)
                                                          g.CurrentCell = g.Rows(dt.Rows.IndexOf(dt.Select("ID=" & id)(0))).Cells("DeliveryASM")
                                                          WhenShown("Edit_Eshor", Sub(e)
                                                                                      Application.DoEvents()
                                                                                      seen.Add(CType(e, Edit_Eshor).Ctl_TextBoxBorder1.Text)
                                                                                      CType(e, Edit_Eshor).Ctl_TextBoxBorder1.Text = asm
                                                                                      CType(e, Edit_Eshor).MetroSetSwitch1.Switched = False
                                                                                      CType(e, Edit_Eshor).MetroSetButton1.PerformClick()
                                                                                  End Sub)
                                                          g.ContextMenuStrip.Items("ToolStripMenuItem2").PerformClick()
                                                      Next
                                                      d.Close()
                                                  End Sub)
            l.DoAction(row, 201, "")
            Assert.Equal({"ASM", "ASM2"}, seen)
            Assert.Equal("ASM3", CStr(SQcommands.get_DS_TBL_users_delivery_Approvals51(CStr(row.ID)).Rows(0)("DeliveryASM")))
        End Sub

        <Fact>
        Public Sub DeliveryApprovalTakesPartOfACageRowBesideAnElementRow()
            ' A cage stored as the cage designer stores it, with its front drawing (red here).
            Dim ser = Guid.NewGuid().ToString("N").Substring(0, 8)
            Using k As New Klonas_edit, frt As New Drawing.Bitmap(20, 10)
                Drawing.Graphics.FromImage(frt).Clear(Drawing.Color.Red)
                Dim c = k.getDefaultKlonas()
                c.Img_frt = frt
                SQcommands.set_EX_TBL_users_Orders_Klonas94("1", "2", "1001", "1", "N'" & Klonas_edit.SerializeKlonas(c).Replace("'", "''") & "'", "N'" & ser & "'")
            End Using
            Declares.wsxi.UpdateImagesToKlonas(ser, 1001)
            Dim atar As String = Nothing
            Dim l = SavedOrderList(atar, New ws.Order With {.CustID = 1, .OrderMEshloah = "03/5/2026", .Rows = {
                New ws.OrderRows With {.RowID = 1, .SID = 998, .qtw = 3, .meshkal = 150, .meshkalall = 450, .ZehuiBarzel = "1. cage | " & ser, .PARMS = {}},
                New ws.OrderRows With {.RowID = 2, .SID = 990, .qtw = 2, .meshkal = 40, .meshkalall = 80, .ZehuiBarzel = "2. beam | " & Guid.NewGuid().ToString("N").Substring(0, 8)}}})
            Dim row = Item(Of Ctl_ListView_List_Orders_Item)(l.FL, 0).row
            Dim e As New Edit_Eshor With {.ord = l.GetOrder(row), .OrderUid = row.ID}
            e.Show()
            Application.DoEvents()
            Assert.All(e.DataGridView1.Rows.Cast(Of DataGridViewRow), Sub(g) Assert.Equal(CType(e.DataGridView1.DataSource, DataTable).Rows(g.Index)("RowData"), g.Cells(0).Value))
            ' The pointer on the element row and then on the cage row, whose picture (the middle of its frame) is its cage's; 1 of its 3 cages.
            For Each i In {1, 0}
                Hidden(GetType(DataGridView), "OnCellMouseEnter").Invoke(e.DataGridView1, {New DataGridViewCellEventArgs(0, i)})
            Next
            Assert.Equal(Drawing.Color.Red.ToArgb(), CType(e.BX.BackgroundImage, Drawing.Bitmap).GetPixel(837, 40).ToArgb())
            e.QT.Text = "1"
            Hidden(GetType(Control), "OnKeyUp").Invoke(e.QT, {New KeyEventArgs(Keys.D1)})
            e.sapakname.Text = "ספק בדיקה"
            e.Ctl_TextBoxBorder1.Text = "ASM"
            e.Ctl_TextBoxBorder3.Text = "0.23"
            e.MetroSetSwitch1.Switched = False
            e.MetroSetButton1.PerformClick()
            Dim items = SQcommands.get_DS_TBL_users_delivery_Approvals_Items_ucst(CStr(SQcommands.get_DS_TBL_users_delivery_Approvals51(CStr(row.ID)).Rows(0)("ID")))
            Assert.Equal({1.0, 2.0}, items.Rows.Cast(Of DataRow)().Select(Function(r) CDbl(r("QtwApproved"))))
        End Sub

        <Fact>
        Public Sub PendingSummaryShowsTheAccountsProductsOfTheOrder()
            ' Three of the account's products: straight 10 mm bars (item 18), the 8 mm mesh of 20 cm squares (item 82), found
            ' from the mesh row's stored parameters, and the lifting lugs (item 172) of the cage row's stored default cage.
            Dim bars = "B" & Guid.NewGuid().ToString("N").Substring(0, 6), mesh = "M" & Guid.NewGuid().ToString("N").Substring(0, 6), lugs = "L" & Guid.NewGuid().ToString("N").Substring(0, 6)
            Dim ids As New Dictionary(Of String, String) From {{bars, "18"}, {mesh, "82"}, {lugs, "172"}}
            SQcommands.ExecuteMultipleEXcommands(ids.Keys.Select(Function(c) New GatewayClient.ExCommand("EX_Insert_TBL_users_ProDuct_exportTable143",
                GatewayClient.gtKV("UserProID", "N'" & c & "'"), GatewayClient.gtKV("ProDescription", "N''"), GatewayClient.gtKV("UnitID", 1),
                GatewayClient.gtKV("ProIds", "N'" & ids(c) & "'"), GatewayClient.gtKV("UserID", 1001))))
            Dim ser = Guid.NewGuid().ToString("N").Substring(0, 8)
            Using k As New Klonas_edit
                SQcommands.set_EX_TBL_users_Orders_Klonas94("3", "2", "1001", "1", "N'" & Newtonsoft.Json.JsonConvert.SerializeObject(k.getDefaultKlonas()).Replace("'", "''") & "'", "N'" & ser & "'")
            End Using
            Dim a = Function(n As String) New ws.OrderRowsItems With {.ParamName = n, .PRM = 20}
            Dim atar As String = Nothing
            Dim l = SavedOrderList(atar, New ws.Order With {.UserID = "1001", .CustID = 1, .Phat = 5, .Rows = {
                New ws.OrderRows With {.RowID = 1, .SID = 1, .Sogbarzel = 1, .koter = 10, .qtw = 10, .meshkal = 2, .meshkalall = 20, .PARMS = {}},
                New ws.OrderRows With {.RowID = 2, .SID = 116, .Sogbarzel = 1, .koter = 8, .qtw = 1, .meshkal = 30, .meshkalall = 30, .PARMS = {a("A01"), a("A02")}},
                New ws.OrderRows With {.RowID = 3, .SID = 998, .qtw = 1, .ZehuiBarzel = "3. cage | " & ser, .PARMS = {}}}})
            Declares.CompanyInfo = Declares.wsxi.W_TBL_users_Company_Get("1001")
            Dim shapes = Declares.TBL_Shapes
            Declares.TBL_Shapes = New DataTable
            Declares.TBL_Shapes.Columns.Add("NID", GetType(Integer)) : Declares.TBL_Shapes.Columns.Add("Kifufim", GetType(Integer)) : Declares.TBL_Shapes.Columns.Add("Kifufim60", GetType(Integer))
            Declares.TBL_Shapes.Rows.Add(1, 0, 0)
            Dim html As String = Nothing
            WhenShown("View_HtmlFile", Sub(v)
                                           html = CType(v, View_HtmlFile).txt
                                           v.Close()
                                       End Sub)
            Dim it = Item(Of Ctl_ListView_List_Orders_Item)(l.FL, 0)
            l.DoAction(it.row, 202, it.Name)
            Declares.TBL_Shapes = shapes
            ' Each with its weight plus 5% waste: 21 kg of bars, 31.5 kg of mesh; the cage's two lugs likewise 2.1.
            For Each c In ids.Keys
                Assert.Contains("<b>" & c & "</b>", html)
            Next
            Assert.Contains("<b>21.00</b>", html)
            Assert.Contains("<b>31.50</b>", html)
            Assert.Contains("<b>2.10</b>", html)
        End Sub

        <Fact>
        Public Sub PendingSummaryCountsACageByItsWidth()
            ' An account product made of item 150, the cage width of 1001 to 1600; the cage row is 1200 wide.
            Dim code = "W" & Guid.NewGuid().ToString("N").Substring(0, 6)
            SQcommands.ExecuteMultipleEXcommands({New GatewayClient.ExCommand("EX_Insert_TBL_users_ProDuct_exportTable143",
                GatewayClient.gtKV("UserProID", "N'" & code & "'"), GatewayClient.gtKV("ProDescription", "N''"), GatewayClient.gtKV("UnitID", 2),
                GatewayClient.gtKV("ProIds", "N'150'"), GatewayClient.gtKV("UserID", 1001))})
            Declares.CompanyInfo = Declares.wsxi.W_TBL_users_Company_Get("1001")
            Dim ord As New ws.Order With {.UserID = "1001", .Rows = {
                New ws.OrderRows With {.RowID = 1, .SID = 500, .qtw = 1, .meshkal = 90, .meshkalall = 90, .PARMS = {New ws.OrderRowsItems With {.ParamName = "A01", .PRM = 1200}}}}}
            Dim sikum = OrderFuncs.OrderSikumbyClientProID(ord)
            Assert.Equal(1.0, CDbl(sikum.Select("ID='" & code & "'").Single()("Amount")))
            ' The order keeps its rows' parameters.
            Assert.Equal(1200.0, ord.Rows(0).PARMS.Single().PRM)
        End Sub

    End Class

End Namespace
