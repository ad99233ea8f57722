Imports System.Data
Imports System.Windows.Forms

Namespace EvleLin.Tests

    ''' <summary>
    ''' The cage and element designers. They sit behind the module licence: each test that designs
    ''' sets the licence itself (a paid, licensed account), the last one checks that the stand-in's
    ''' unlicensed account gets the buy alert. The saving tests need the stand-in server
    ''' (stubs/Server/start.sh) on 127.0.0.1:18080.
    ''' </summary>
    <Collection("WinForms")>
    Public Class KlonasTests

        ' Weight of one metre of ribbed bar (type 2) by diameter: d²/162 kg.
        Private Shared Sub LoadBarWeights()
            Dim t As New DataTable
            t.Columns.Add("Barzeltyp", GetType(Integer))
            t.Columns.Add("Koter", GetType(Double))
            t.Columns.Add("Meshkal", GetType(Double))
            For Each r In {New Object() {2, 8.0, 0.395}, New Object() {2, 10.0, 0.617}, New Object() {2, 14.0, 1.208}, New Object() {2, 18.0, 2.0}}
                t.Rows.Add(r)
            Next
            Global.EvleLin.Declares.TBL_TYP_Kotarim = t
        End Sub

        ' The test's own call: a paid account licensed for the module, as the stand-in's account 1001.
        Private Shared Sub LicensedAccount()
            Global.EvleLin.Declares.UsrInfo.UserID = "1001"
            Global.EvleLin.Declares.UsrInfo.EmployeeID = 1
            Global.EvleLin.Declares.UsrInfo.IsDemo = 0
            Global.EvleLin.adminFuncs.IsCheckKlonassPermission = True
            Assert.True(Global.EvleLin.adminFuncs.CheckKlonassPermission(Nothing))
            LoadBarWeights()
        End Sub

        Private Shared Function OpenCage() As Global.EvleLin.Klonas_edit
            Dim f As New Global.EvleLin.Klonas_edit With {.RowId = 3}
            f.Show()
            Application.DoEvents()
            Return f
        End Function

        <Fact>
        Public Sub ANewCageWeighsWhatItsSectionsWeighAndIsDrawn()
            LicensedAccount()
            Using f = OpenCage()
                ' The default cage: spiral 125.35 m of ф8, ten 12 m bars ф10, seven rings ф10 of Ø60,
                ' plus the stored extension 23.2, lifting lugs 0.519 and two omega pipes' supports 0.918 each.
                Dim expected As Double = 125.34984 * 0.395 + 10 * 12 * 0.617 + 7 * 1.88496 * 0.617 + 23.2 + 0.5190932 + 2 * 0.917834008
                Assert.Equal(expected, f.MeshkalYeh, 3)
                Assert.Equal(1200.0, f.lnthYeh, 3)
                Assert.Equal(expected, f.klonas_Json.c_meshkal_y, 3)
                f.cnt_places.Value = 3
                Assert.Equal(3 * expected, f.klonas_Json.c_meshkal_all, 3)
                Assert.NotNull(f.P_frt.Image)
                Assert.NotNull(f.P_top.Image)
                ' The top view wrote the bars' angles back: ten bars, 36° apart.
                Assert.Equal("0, 36, 72, 108, 144, 180, 216, 252, 288, 324", f.klonas_Json.motot(0).deg)
                ' The automatic notes follow the design until the user types his own.
                Assert.Contains("(10) מוטות", f.notes_txt.Text)
                f.klonas_Json.motot(0).qtw = 8
                f.RedrawAll()
                Assert.Contains("(8) מוטות", f.notes_txt.Text)
                f.notes_txt.Text = "my notes"
                f.klonas_Json.motot(0).qtw = 6
                f.RedrawAll()
                Assert.Equal("my notes", f.notes_txt.Text)
            End Using
        End Sub

        ''' <summary>A new order editor, shown, with the company's price per ton and a data folder of its own.</summary>
        Private Shared Function OrderEditor() As Global.EvleLin.Add_newOrder_DGV
            Global.EvleLin.Declares.CompanyInfo = New Global.EvleLin.ws.TBL_users_Company_info With {.DefaultMihirFor1TON = 3000}
            Global.EvleLin.Declares.TBL_DRW_CFG = New DataTable
            Global.EvleLin.Declares.TBL_DRW_CFG.Columns.Add("DRWID")
            Global.EvleLin.Declares.LocalDataPath = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
            IO.Directory.CreateDirectory(Global.EvleLin.Declares.LocalDataPath)
            Dim o As New Global.EvleLin.Add_newOrder_DGV
            o.Show()
            Application.DoEvents()
            Return o
        End Function

        <Fact>
        Public Sub ASavedCageIsStoredUnderItsKeyForTheOrderRow()
            LicensedAccount()
            Using f = OpenCage()
                f.TextBox1.Text = "קלונס בדיקה"
                ' The order grid opens the designer with its save button enabled.
                f.Button2.Enabled = True
                f.Button2.PerformClick()
                Assert.Equal(DialogResult.OK, f.DialogResult)
                Assert.Equal(8, f.UID.Length)
                Assert.False(f.IsEdit)

                Dim dt = Global.EvleLin.SQcommands.get_DS_TBL_users_Orders_Klonas_By_ser("N'" & f.UID & "'")
                Dim k = Global.EvleLin.Klonas_edit.DeserializeKlonas(CStr(dt.Rows(0)("JsonData")))
                Assert.Equal("קלונס בדיקה", k.ZehuiBarzel)
                Assert.Equal(f.MeshkalYeh, k.c_meshkal_y, 3)
                Assert.NotNull(k.Img_frt)

                ' Opened again from its order row, the stored cage comes back for editing; its stored notes,
                ' the automatic text of its design, go on following the design.
                Using g As New Global.EvleLin.Klonas_edit With {.UID = f.UID}
                    g.Show()
                    Application.DoEvents()
                    Assert.True(g.IsEdit)
                    Assert.Equal(f.MeshkalYeh, g.MeshkalYeh, 3)
                    g.klonas_Json.motot(0).qtw = 8
                    g.RedrawAll()
                    Assert.Contains("(8) מוטות", g.notes_txt.Text)
                End Using
            End Using

            ' From the order grid: two cages added, the first is row 1; edited, it keeps its number, its name
            ' and the notes the user typed, and its front view shows its picture.
            Using o = OrderEditor()
                For Each n In {"Lib cage L4", "second"}
                    WhenShown("Klonas_edit", Sub(d)
                                                 CType(d, Global.EvleLin.Klonas_edit).TextBox1.Text = n
                                                 CType(d, Global.EvleLin.Klonas_edit).notes_txt.Text = "ORDER NOTE K1"
                                                 CType(d, Global.EvleLin.Klonas_edit).Button2.PerformClick()
                                             End Sub)
                    o.ToolStripMenuItem2.PerformClick()
                Next
                Dim first = o.Rows(0).ZehuiBarzel, notes As String = ""
                Assert.StartsWith("1. Lib cage L4 | ", first)
                WhenShown("Klonas_edit", Sub(d)
                                             notes = CType(d, Global.EvleLin.Klonas_edit).notes_txt.Text
                                             CType(d, Global.EvleLin.Klonas_edit).Button2.PerformClick()
                                         End Sub)
                o.ToolStripMenuItem7.PerformClick()
                Assert.Equal("ORDER NOTE K1", notes)
                Assert.Equal(first, o.Rows(0).ZehuiBarzel)
                Assert.Equal(1L, o.Rows(0).RowID)
                Dim pic As Drawing.Image = Nothing
                WhenShown("FrmImageViewer", Sub(v)
                                                pic = CType(v, Global.EvleLin.FrmImageViewer).ImageCanvas1.ImageBitmap
                                                v.Close()
                                            End Sub)
                o.ToolStripMenuItem6.PerformClick()
                Assert.NotNull(pic)
            End Using
        End Sub

        Private Shared Function OpenLibrary() As Global.EvleLin.Klonas_edit_saved_klinas
            Dim lb As New Global.EvleLin.Klonas_edit_saved_klinas With {.Dt_user = Global.EvleLin.SQcommands.get_DS_TBL_users_Employees_saved_Klonas67("1001", 1)}
            lb.Show()
            Return lb
        End Function

        Private Shared Function LibraryRow(lb As Global.EvleLin.Klonas_edit_saved_klinas, tit As String) As DataGridViewRow
            Return lb.DG.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells("colTit").Value) = tit)
        End Function

        <Fact>
        Public Sub TheLibraryListsASavedDesignAndTheCagesListFiltersByDate()
            LicensedAccount()
            Dim key As String
            Dim name As String = "ספרייה " & Guid.NewGuid().ToString("N").Substring(0, 6), renamed As String = name & " B"
            Using f = OpenCage()
                f.TextBox1.Text = name
                f.notes_txt.Text = "LIB NOTE L1"
                Assert.True(f.SaveToLibrary())
                Dim saved = Global.EvleLin.SQcommands.get_DS_TBL_users_Employees_saved_Klonas67("1001", 1)
                Assert.Contains(saved.Rows.Cast(Of DataRow)(), Function(r) CStr(r("Tit")) = f.TextBox1.Text)

                ' Renamed and shared in the library, both kept when it opens again.
                Using lb = OpenLibrary()
                    Dim row = LibraryRow(lb, f.TextBox1.Text)
                    CType(row.DataBoundItem, DataRowView).Row("Tit") = renamed
                    For Each ev In {Tuple.Create("OnCellEndEdit", "colTit"), Tuple.Create("OnCellContentClick", "colAllow")}
                        GetType(DataGridView).GetMethod(ev.Item1, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                            Invoke(lb.DG, {New DataGridViewCellEventArgs(lb.DG.Columns(ev.Item2).Index, row.Index)})
                    Next
                End Using
                Using lb = OpenLibrary()
                    Assert.Equal(True, LibraryRow(lb, renamed).Cells("colAllow").FormattedValue)
                End Using
                Assert.True(f.SaveCage())
                key = f.UID
            End Using

            ' Picked from the library into a new cage, the design comes with its library name (as renamed there) and
            ' the notes the user typed, which saving keeps.
            Using f = OpenCage()
                Dialogs.WhenShown("Klonas_edit_saved_klinas", Sub(d)
                                                                    Dim lb = DirectCast(d, Global.EvleLin.Klonas_edit_saved_klinas)
                                                                    lb.DG.CurrentCell = lb.DG.Rows.Cast(Of DataGridViewRow)().Last(Function(r) CStr(r.Cells("colTit").Value) = renamed).Cells("colTit")
                                                                    lb.Button2.PerformClick()
                                                                End Sub)
                f.Button4.PerformClick()
                Assert.Equal(renamed, f.TextBox1.Text)
                Assert.True(f.SaveCage())
                Dim dt = Global.EvleLin.SQcommands.get_DS_TBL_users_Orders_Klonas_By_ser("N'" & f.UID & "'")
                Dim k = Global.EvleLin.Klonas_edit.DeserializeKlonas(CStr(dt.Rows(0)("JsonData")))
                Assert.Equal(renamed, k.ZehuiBarzel)
                Assert.Equal("LIB NOTE L1", k.Notes)
            End Using

            Using lst As New Global.EvleLin.Klonas_edit_Klonases_List
                lst.Show()
                Application.DoEvents()
                Dim keys = Function() CType(lst.DG.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("ser"))).ToList()
                Assert.Contains(key, keys())
                lst.DateTimePicker1.Value = Date.Today.AddYears(-2)
                lst.DateTimePicker2.Value = Date.Today.AddYears(-1)
                Application.DoEvents()
                Assert.DoesNotContain(key, keys())
            End Using
        End Sub

        <Fact>
        Public Sub SharingAnotherLibraryDesignKeepsThePickedOne()
            LicensedAccount()
            Using f = OpenCage()
                For Each n In {"A ", "B "}
                    f.TextBox1.Text = "ספרייה " & n & Guid.NewGuid().ToString("N").Substring(0, 6)
                    Assert.True(f.SaveToLibrary())
                Next
            End Using
            ' A click on the first line picks it; a click on the second line's share box leaves it picked.
            Using lb = OpenLibrary()
                Dim click = Sub(row As Integer, col As String)
                                Dim c = lb.DG.GetCellDisplayRectangle(lb.DG.Columns(col).Index, row, False)
                                For Each ev In {"OnMouseDown", "OnMouseUp"}
                                    GetType(DataGridView).GetMethod(ev, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                                        Invoke(lb.DG, {New MouseEventArgs(MouseButtons.Left, 1, c.X + c.Width \ 2, c.Y + c.Height \ 2, 0)})
                                Next
                            End Sub
                click(0, "colTit")
                Dim picked = lb.selectedRow
                Assert.NotEqual(0L, picked)
                click(1, "colAllow")
                Assert.Equal(picked, lb.selectedRow)
            End Using
        End Sub

        ' Types text into a grid cell as the user does: the cell's editor, then the end of the edit.
        Private Shared Sub TypeCell(g As DataGridView, row As Integer, col As String, text As String)
            g.CurrentCell = g.Rows(row).Cells(col)
            g.BeginEdit(True)
            g.EditingControl.Text = text
            g.EndEdit()
        End Sub

        <Fact>
        Public Sub TheOmegaPipesAreEditedWeighedAndStoredWithTheCage()
            LicensedAccount()
            Using f = OpenCage()
                ' The default cage: two pipes of 1200 with seven support places of 0.33 m ф8 each.
                Dim others As Double = f.MeshkalYeh - 2 * 0.917834008
                Dialogs.WhenShown("Klonas_edit_omega", Sub(d)
                                                            Dim o = DirectCast(d, Global.EvleLin.Klonas_edit_omega)
                                                            TypeCell(o.DG, 0, "colQtw", "3")
                                                            TypeCell(o.DG, 0, "colA01", "600")
                                                            o.Button5.PerformClick()
                                                            o.Button1.PerformClick()
                                                        End Sub)
                f.B_omega.PerformClick()
                Dim om = f.klonas_Json.omega(0)
                Assert.Equal(3, om.qtw)
                Assert.Equal(600, om.A01)
                Assert.Equal(8, om.Places.Length)
                Assert.Equal(8 * 0.3319472 * 0.395, om.steelbars_meshall, 4)
                Assert.Equal(others + 3 * om.steelbars_meshall, f.MeshkalYeh, 3)
                Assert.Equal("x3ф3.2L600", f.B_omega_T.Text)

                ' Stored with the cage, and read back when its order row opens it again.
                Assert.True(f.SaveCage())
                Using g As New Global.EvleLin.Klonas_edit With {.UID = f.UID}
                    g.Show()
                    Application.DoEvents()
                    Assert.Equal(3, g.klonas_Json.omega(0).qtw)
                    Assert.Equal(8, g.klonas_Json.omega(0).Places.Length)
                    Assert.Equal(f.MeshkalYeh, g.MeshkalYeh, 3)
                End Using
            End Using
        End Sub

        <Fact>
        Public Sub TheBarsAndRingsKeepTheSteelTypeChosenInTheirGrids()
            LicensedAccount()
            ' A smooth ф10 weighs 0.6 kg/m here, so the cage's weight tells the type of its bars and rings.
            Global.EvleLin.Declares.TBL_TYP_Kotarim.Rows.Add(1, 10.0, 0.6)
            Dim shown As New List(Of Object)
            Dim grid = Function(d As Form) CType(d.Controls.Find("DG", True)(0), DataGridView)
            Using f = OpenCage()
                Dim sections = {Tuple.Create("Klonas_edit_mototBars", f.B_motot), Tuple.Create("Klonas_edit_tabaout", f.B_tabaout)}
                ' The default cage: ten 12 m bars ф10 in one row and seven rings ф10 of Ø60, all ribbed; the row
                ' and the first ring are made smooth in their grids.
                Dim ribbed = f.MeshkalYeh
                For Each s In sections
                    Dialogs.WhenShown(s.Item1, Sub(d)
                                                   shown.Add(grid(d).Rows(0).Cells("barzeltyp").FormattedValue)
                                                   TypeCell(grid(d), 0, "barzeltyp", "חלק")
                                                   CType(d.Controls.Find("Button2", True)(0), Button).PerformClick()
                                               End Sub)
                    s.Item2.PerformClick()
                Next
                Assert.Equal(ribbed - (120 + 1.88496) * (0.617 - 0.6), f.MeshkalYeh, 3)
                Assert.True(f.SaveCage())
                Dim k = Global.EvleLin.Klonas_edit.DeserializeKlonas(CStr(Global.EvleLin.SQcommands.get_DS_TBL_users_Orders_Klonas_By_ser("N'" & f.UID & "'").Rows(0)("JsonData")))
                Assert.Equal({1, 1, 2}, {k.motot(0).barzeltyp, k.tabaout(0).barzeltyp, k.tabaout(1).barzeltyp})

                ' Opened again, each shows its first row's type by name, and a click on its last row's type opens
                ' the drop-down on that row's type.
                For Each s In sections
                    Dialogs.WhenShown(s.Item1, Sub(d)
                                                   Dim c = grid(d).GetCellDisplayRectangle(grid(d).Columns("barzeltyp").Index, grid(d).Rows.Count - 1, False)
                                                   GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                                                       Invoke(grid(d), {New MouseEventArgs(MouseButtons.Left, 1, c.X + 5, c.Y + 5, 0)})
                                                   shown.AddRange({grid(d).Rows(0).Cells("barzeltyp").FormattedValue, grid(d).EditingControl.Text})
                                                   d.Close()
                                               End Sub)
                    s.Item2.PerformClick()
                Next

                ' A ring moved past the spiral's end: OK warns once.
                Dim boxes As New List(Of String)
                Using tm As New Timer With {.Interval = 50}
                    AddHandler tm.Tick, Sub()
                                            For Each b In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
                                                boxes.Add(b.Text)
                                                b.DialogResult = DialogResult.OK
                                            Next
                                        End Sub
                    tm.Start()
                    Dialogs.WhenShown("Klonas_edit_tabaout", Sub(d)
                                                                 TypeCell(grid(d), grid(d).Rows.Count - 1, "psia", "900")
                                                                 boxes.Clear()
                                                                 CType(d.Controls.Find("Button2", True)(0), Button).PerformClick()
                                                                 d.Close()
                                                             End Sub)
                    f.B_tabaout.PerformClick()
                End Using
                Assert.Single(boxes)
            End Using
            Assert.Equal({"מצולע", "מצולע", "חלק", "חלק", "חלק", "מצולע"}, shown)
        End Sub

        <Fact>
        Public Sub AnExtensionOpenedAgainKeepsItsBarTypeAndDiameter()
            LicensedAccount()
            ' Smooth bars come in 8 to 12 here, so a ribbed ф18 extension has a diameter no smooth bar has.
            For Each k In {8.0, 10.0, 12.0}
                Global.EvleLin.Declares.TBL_TYP_Kotarim.Rows.Add(1, k, k * k / 162)
            Next
            Using f = OpenCage()
                f.klonas_Json.araka(0).Profile_bars_type = 2
                Dialogs.WhenShown("Klonas_edit_araka", Sub(d) CType(d.Controls.Find("Button1", True)(0), Button).PerformClick())
                f.B_araka.PerformClick()
                Dim a = f.klonas_Json.araka(0)
                Assert.Equal({2.0, 18.0, 23.2}, {a.Profile_bars_type, a.Profile_bars_koter, Math.Round(a.meshAll, 3)})
            End Using
        End Sub

        <Fact>
        Public Sub ABarPickedFromTheCageShapesAndALengthChangedAreWeighedAndStored()
            LicensedAccount()
            ' The shapes and diameters as the program downloads them from the stand-in.
            Global.EvleLin.Declares.LocalDataPath = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
            IO.Directory.CreateDirectory(Global.EvleLin.Declares.LocalDataPath)
            Global.EvleLin.Declares.System_Serial = "TEST-WORKSTATION"
            ShapesTests.Download()
            Dim click = Sub(c As Control) GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
            Dim seen As New List(Of Object)
            Using f = OpenCage()
                Dim before = f.MeshkalYeh
                ' The default bar (253) has its picture and an open length; the picker shows the cage's shapes, and
                ' 272 is picked as a ribbed ф20 bar of 500 with bends of 30 at both ends and no angle.
                Dialogs.WhenShown("Klonas_edit_mototBars", Sub(d)
                                                               Dim g = CType(d.Controls.Find("DG", True)(0), DataGridView)
                                                               TypeCell(g, 0, "A01", "1000")
                                                               Dialogs.WhenShown("Klonas_edit_motot_shapes", Sub(p) click(p.Controls.Find("FlowLayoutPanel1", True)(0).Controls.Cast(Of Control)().Single(Function(c) CInt(c.Tag) = 272).Controls(0).Controls(0)))
                                                               click(d.Controls.Find("Button3", True)(0))
                                                               For Each c In {"kot|20", "A01|500", "A02|30", "A03|30"}
                                                                   TypeCell(g, 1, c.Split("|"c)(0), c.Split("|"c)(1))
                                                               Next
                                                               seen.AddRange({g.Rows(0).Cells("DRW").Value IsNot Nothing, g.Rows(1).Cells("h1").ReadOnly, g.Rows(1).Cells("meshall").Value})
                                                               click(d.Controls.Find("Button2", True)(0))
                                                           End Sub)
                f.B_motot.PerformClick()
                Assert.Equal({True, True, "13.81kg"}, seen)
                Assert.Equal(before - 10 * 2 * 0.617 + 5.6 * 2.466, f.MeshkalYeh, 3)
                Assert.True(f.SaveCage())
                Dim k = Global.EvleLin.Klonas_edit.DeserializeKlonas(CStr(Global.EvleLin.SQcommands.get_DS_TBL_users_Orders_Klonas_By_ser("N'" & f.UID & "'").Rows(0)("JsonData")))
                Assert.Equal({"253", "1000", "272", "20", "500", "30", "30"},
                             {k.motot(0).DRW, k.motot(0).A01, k.motot(1).DRW, k.motot(1).kot, k.motot(1).A01, k.motot(1).A02, k.motot(1).A03}.Select(Function(v) CStr(v)))
            End Using
        End Sub

        <Fact>
        Public Sub AnElementsBarsAndWeightComeFromItsColumnAndItIsStored()
            LicensedAccount()
            Using f As New Global.EvleLin.Elements_main
                f._jsonText = "{""objects"":[{""type"":""concolumn"",""id"":""cc1"",""bars"":{""length"":4200,""barzeltype"":2,""koter"":14,""qtw"":8}," &
                              """shape"":{""shapetype"":""rectangle"",""barzeltype"":""2"",""koter"":10,""parms"":[800,300],""startat"":500,""psia"":200}}]}"
                f.Show()
                Application.DoEvents()
                Assert.Equal(4200.0, f.ElementBarsLength)
                ' 8 bars of 4.2 m ф14, and a stirrup ф10 of 2 × (0.8 + 0.3) m at 500 mm and then every 200 mm: 19.
                Assert.Equal(8 * 4.2 * 1.208 + 19 * 2.2 * 0.617, f.ElementTotalWeight, 3)
                f.n_barsQtw.Value = 4
                Assert.Equal(4 * 4.2 * 1.208 + 19 * 2.2 * 0.617, f.ElementTotalWeight, 3)

                ' Saved for its order row, and opened again from it by its key.
                Assert.True(f.SaveElement())
                Assert.NotNull(f.IMGs)
                Using g As New Global.EvleLin.Elements_main With {.UID = f.UID}
                    g.Show()
                    Application.DoEvents()
                    Assert.True(g.IsEdit)
                    Assert.Equal(f.ElementID, g.ElementID)
                    Assert.Equal(f.ElementTotalWeight, g.ElementTotalWeight, 3)
                End Using
            End Using

            ' From the order grid: the first element is row 1; edited, it keeps its number and its name.
            Using o = OrderEditor()
                WhenShown("Elements_main", Sub(d)
                                               CType(d, Global.EvleLin.Elements_main).TextBox1.Text = "beam"
                                               CType(d, Global.EvleLin.Elements_main).Button2.PerformClick()
                                           End Sub)
                o.ToolStripMenuItem17.PerformClick()
                Dim first = o.Rows(0).ZehuiBarzel
                Assert.StartsWith("1. beam | ", first)
                WhenShown("Elements_main", Sub(d) CType(d, Global.EvleLin.Elements_main).Button2.PerformClick())
                o.ToolStripMenuItem7.PerformClick()
                Assert.Equal(first, o.Rows(0).ZehuiBarzel)
                Assert.Equal(1L, o.Rows(0).RowID)
            End Using
        End Sub

        <Fact>
        Public Sub TheUnlicensedAccountGetsTheBuyAlert()
            Global.EvleLin.Declares.UsrInfo.UserID = "1001"
            Global.EvleLin.Declares.UsrInfo.IsDemo = 0
            Global.EvleLin.adminFuncs.IsCheckKlonassPermission = False
            Dim shown As Boolean = False
            Using t As New Timer With {.Interval = 200}
                AddHandler t.Tick, Sub()
                                       For Each a In Application.OpenForms.OfType(Of Global.EvleLin.Klonas_BuyAlert)().ToList()
                                           shown = True
                                           a.Close()
                                       Next
                                   End Sub
                t.Start()
                Assert.False(Global.EvleLin.adminFuncs.CheckKlonassPermission(Nothing))
            End Using
            Assert.True(shown)
            Assert.False(Global.EvleLin.adminFuncs.IsCheckKlonassPermission)
        End Sub

    End Class

End Namespace
