Imports System.Data
Imports System.Reflection
Imports System.Windows.Forms
Imports Newtonsoft.Json
Imports EvleLin

Namespace EvleLin.Tests

    ''' <summary>Suppliers with their price lists and the export-product catalogue; needs the stand-in server (stubs/Server/start.sh).</summary>
    <Collection("WinForms")>
    Public Class SapakTests

        ''' <summary>What a login and the start-up shape load leave behind for these screens.</summary>
        Public Sub New()
            Declares.UsrInfo.UserID = "1001"
            Declares.UsrInfo.IsAdmin = 1
            Declares.TBL_TYP_Kotarim = JsonConvert.DeserializeObject(Of DataTable)(JsonConvert.SerializeObject(Declares.wsxi.TBL_TYP_Kotarim_get("TEST")))
            Declares.TBL_Shapes_Groups = JsonConvert.DeserializeObject(Of DataTable)(JsonConvert.SerializeObject(Declares.wsxi.TBL_Shapes_Groups("1001", "")))
        End Sub

        Private Shared Function Field(Of T)(o As Object, name As String) As T
            Return CType(o.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o), T)
        End Function

        ''' <summary>Runs click while answering each message box that opens with answer; returns their captions.</summary>
        Private Shared Function Answering(answer As DialogResult, click As Action) As List(Of String)
            Dim seen As New List(Of String)
            Using tm As New Timer With {.Interval = 100}
                AddHandler tm.Tick, Sub()
                                        For Each b In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Name = "MetroSetMessageBox" OrElse x.GetType().Name = "MessageBoxForm").ToList()
                                            seen.Add(b.Text)
                                            b.DialogResult = answer
                                        Next
                                    End Sub
                tm.Start()
                click()
            End Using
            Return seen
        End Function

        ''' <summary>Types the values into the grid's last line from its first shown column on, ending each cell with Tab.</summary>
        Private Shared Sub TypeInLastRow(g As DataGridView, ParamArray values() As String)
            g.CurrentCell = g(g.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.Visible).Index, g.Rows.Count - 1)
            For Each v In values
                g.BeginEdit(True)
                g.EditingControl.Text = v
                GetType(DataGridView).GetMethod("ProcessDialogKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(g, {Keys.Tab})
            Next
        End Sub

        <Fact>
        Public Sub SupplierSavedWithPriceRowsComesBackListedAndOffered()
            Dim name = "ספק " & Guid.NewGuid().ToString("N").Substring(0, 6)
            Using f As New Add_sapak
                f.Show()
                f.MetroSetTextBox3.Text = name
                Field(Of DataTable)(f, "Kot1t").Rows(0)("V") = 3100
                ' Prices by shape are typed into the grid's last line: two on the new card, a third beside them when it is opened again.
                TypeInLastRow(f.DataGridView1, "1", "ישר", "2900")
                TypeInLastRow(f.DataGridView1, "2", "כפוף", "3300")
                f.MetroSetButton1.PerformClick()
                Assert.True(f.IsDisposed)
            End Using

            Dim id As Long
            Using l As New List_Sapak
                l.Show()
                Dim row = l.DataGridView1.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(2).Value) = name)
                id = CLng(Field(Of DataTable)(l, "dt").Select("sapaknum=" & row.Cells(0).Value)(0)("ID"))
            End Using

            Using g As New Add_sapak With {.UID = id}
                g.Show()
                Assert.Equal(name, g.MetroSetTextBox3.Text)
                Assert.Equal(3100.0, CDbl(Field(Of DataTable)(g, "Kot1t").Rows(0)("V")))
                Assert.Equal("ישר", CStr(g.DataGridView1.Rows(0).Cells(1).Value))
                Assert.Equal(2900.0, CDbl(g.DataGridView1.Rows(0).Cells(2).Value))
                TypeInLastRow(g.DataGridView1, "3", "חישוק", "3500")
                g.MetroSetButton1.PerformClick()
                Assert.Equal(DialogResult.OK, g.DialogResult)
            End Using
            Dim ser = Guid.NewGuid().ToString()
            Dim card = Declares.wsxi.W_GetSapakCard(Func_Security.Enc(Declares.UsrInfo.UserID, ser), ser, id, 0)
            Assert.Contains(card.KoterRows, Function(k) k.typ = 1 AndAlso k.val = 3100)
            Assert.Equal({"ישר", "כפוף", "חישוק"}, card.SIDItems.Select(Function(r) r.Uname))
            Assert.Equal({2900.0, 3300.0, 3500.0}, card.SIDItems.Select(Function(r) CDbl(r.Valton)))

            Using m As New Add_newOrder_miheron
                m.Show()
                Assert.Contains(DirectCast(m.MetroSetComboBox2.DataSource, DataTable).Rows.Cast(Of DataRow), Function(r) CStr(r("Uname")) = name)
            End Using
        End Sub

        <Fact>
        Public Sub SupplierWithoutANameIsRefused()
            Dim before = Declares.wsxi.W_getsapakim(Func_Security.Enc(Declares.UsrInfo.UserID, "k"), "k")
            Using f As New Add_sapak
                f.Show()
                Dim captions = Answering(DialogResult.OK, Sub() f.MetroSetButton1.PerformClick())
                Assert.Equal({"השלם נתונים חסרים"}, captions)
                Assert.False(f.IsDisposed)
            End Using
            Assert.Equal(before, Declares.wsxi.W_getsapakim(Func_Security.Enc(Declares.UsrInfo.UserID, "k"), "k"))
        End Sub

        <Fact>
        Public Sub SupplierWithAnIncompletePriceRowIsToldOnlyOfThatRow()
            Using f As New Add_sapak
                f.Show()
                f.MetroSetTextBox3.Text = "ספק חלקי"
                ' A debt pasted with its currency sign keeps its number.
                f.Ctl_TextBoxBorder4.Text = "₪1500.5"
                Assert.Equal("1500.5", f.Ctl_TextBoxBorder4.Text)
                TypeInLastRow(f.DataGridView1, "1")
                Dim captions = Answering(DialogResult.OK, Sub() f.MetroSetButton1.PerformClick())
                Assert.Equal({"השלם נתונים חסרים"}, captions)
                Assert.False(f.IsDisposed)
            End Using
        End Sub

        <Fact>
        Public Sub ProductCodeSavedIsListed()
            Dim code = "P" & Guid.NewGuid().ToString("N").Substring(0, 6)
            ' Products are typed into the grid's last line, each cell ended with Tab: two in one visit, then a third and a fourth beside them.
            ' The first of each visit gets its unit chosen by name, and Tab goes on from it to the next row's code.
            For Each typed In {({code & "1", "רשת", "יחידה", code & "2", "רשת"}), ({code & "3", "רשת", "אורך", code & "4", "רשת"})}
                Using f As New Products_list
                    f.Show()
                    TypeInLastRow(f.DG, typed)
                    f.DG.CurrentRow.Cells("ProIds").Value = "27,29"
                    Answering(DialogResult.Yes, Sub() f.Button2.PerformClick())
                    Assert.Contains(DirectCast(f.DG.DataSource, DataTable).Rows.Cast(Of DataRow), Function(r) r("UserProID").ToString = typed(3) AndAlso CInt(r("ID")) > 0)
                End Using
            Next
            Dim saved = SQcommands.get_DS_TBL_users_ProDuct_exportTable_By_UserID("1001").Select("UserProID like '" & code & "%'", "UserProID")
            Assert.Equal({code & "1", code & "2", code & "3", code & "4"}, saved.Select(Function(r) CStr(r("UserProID"))))
            Assert.Equal({2, 1, 3, 1}, saved.Select(Function(r) CInt(r("UnitID"))))
            Assert.Equal("27,29", CStr(saved(3)("ProIds")))
        End Sub

        <Fact>
        Public Sub ProductDeletedAndUnitChangedStayAfterReopening()
            Dim code = "D" & Guid.NewGuid().ToString("N").Substring(0, 6)
            SQcommands.ExecuteMultipleEXcommands({1, 2}.Select(Function(i) New GatewayClient.ExCommand("EX_Insert_TBL_users_ProDuct_exportTable143",
                GatewayClient.gtKV("UserProID", "N'" & code & i & "'"), GatewayClient.gtKV("ProDescription", "N''"), GatewayClient.gtKV("UnitID", i),
                GatewayClient.gtKV("ProIds", "N''"), GatewayClient.gtKV("UserID", 1001))))
            Dim rowOf = Function(f As Products_list, c As String) f.DG.Rows.Cast(Of DataGridViewRow).SingleOrDefault(Function(r) r.Cells("UserProID").Value.ToString = c)
            Using f As New Products_list
                f.Show()
                ' The second product's unit, shown by name, is chosen anew in its drop-down, which starts on it; the first product
                ' is picked and deleted with the row button.
                Dim unit = rowOf(f, code & "2").Cells("UnitID")
                Assert.Equal("יחידה", unit.FormattedValue)
                f.DG.CurrentCell = unit
                f.DG.BeginEdit(True)
                Assert.Equal("יחידה", f.DG.EditingControl.Text)
                f.DG.EditingControl.Text = "אורך"
                f.DG.CurrentCell = rowOf(f, code & "1").Cells("UserProID")
                GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.DG, {New DataGridViewCellEventArgs(f.DG.CurrentCell.ColumnIndex, f.DG.CurrentCell.RowIndex)})
                f.Button4.PerformClick()
                Assert.Null(rowOf(f, code & "1"))
                Assert.Equal("", f.DG.Rows(f.DG.Rows.Count - 1).Cells("UserProID").Value.ToString)
                Answering(DialogResult.Yes, Sub() f.Button2.PerformClick())
            End Using
            Using f As New Products_list
                f.Show()
                Assert.Null(rowOf(f, code & "1"))
                Assert.Equal("אורך", rowOf(f, code & "2").Cells("UnitID").FormattedValue)
            End Using
        End Sub

        <Fact>
        Public Sub ProductsTickedInThePickerStayTickedWhenTheListIsSorted()
            Using f As New Products_list_PickBarz_List
                f.Show()
                ' Two products ticked with a double-click, then the list sorted by name.
                For Each id In {2, 27}
                    Dim row = f.DG.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells("ID").Value) = id)
                    GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.DG, {New DataGridViewCellEventArgs(1, row.Index)})
                Next
                f.DG.Sort(f.DG.Columns("ProName"), System.ComponentModel.ListSortDirection.Descending)
                f.Button2.PerformClick()
                Assert.Equal({2, 27}, f.cResult.Split(","c).Select(Function(s) CInt(s)).OrderBy(Function(i) i))
            End Using
        End Sub

        <Fact>
        Public Sub ProductsStayStoredWhenTheListCouldNotBeRead()
            Dim code = "K" & Guid.NewGuid().ToString("N").Substring(0, 6)
            SQcommands.ExecuteMultipleEXcommands({New GatewayClient.ExCommand("EX_Insert_TBL_users_ProDuct_exportTable143",
                GatewayClient.gtKV("UserProID", "N'" & code & "'"), GatewayClient.gtKV("ProDescription", "N''"), GatewayClient.gtKV("UnitID", 1),
                GatewayClient.gtKV("ProIds", "N''"), GatewayClient.gtKV("UserID", 1001))})
            ' The gateway can't be reached while the screen opens; it answers again by the time the user saves.
            Dim url = GetType(GatewayClient_Json).GetField("GatewayBaseUrl", BindingFlags.NonPublic Or BindingFlags.Static)
            Dim served = url.GetValue(Nothing)
            Using f As New Products_list
                url.SetValue(Nothing, "http://127.0.0.1:9/Miledex")
                Try
                    Answering(DialogResult.OK, Sub() f.Show())
                Finally
                    url.SetValue(Nothing, served)
                End Try
                Answering(DialogResult.Yes, Sub() f.Button2.PerformClick())
            End Using
            Assert.Single(SQcommands.get_DS_TBL_users_ProDuct_exportTable_By_UserID("1001").Select("UserProID='" & code & "'"))
        End Sub

    End Class

End Namespace
