Imports System.Data
Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports EvleLin.ws

Namespace EvleLin.Tests

    ''' <summary>
    ''' The order editor (Add_newOrder_DGV): the pricing its sums rest on and the jobs of its grid,
    ''' through the form's own members and buttons.
    ''' </summary>
    <Collection("WinForms")>
    Public Class OrderEditorTests

        ''' <summary>
        ''' Company defaults: 5% waste, 3000 a ton of bar, 400 a ton for bending, 200 for cutting, 2
        ''' a piece; 17% VAT. Shape 1 is bent and cut (no cutting at the stock length 12), shape 2 is
        ''' charged by the piece.
        ''' </summary>
        Private Shared Function NewEditor() As Global.EvleLin.Add_newOrder_DGV
            Global.EvleLin.Declares.CompanyInfo = New TBL_users_Company_info With {.DefaultPhat = 5, .DefaultMihirFor1TON = 3000,
                .DefaultmihirFor1TONKifuf = 400, .DefaultmihirFor1TONHituch = 200, .DefaultmihirForyeheda = 2}
            Global.EvleLin.Declares.UsrInfo = New W_LoginIfno With {.UserID = "1", .EmployeeID = 1, .IsDemo = 0, .IsAdmin = 1}
            Global.EvleLin.Declares.vat = 17
            ' A folder of its own, so no order kept by an earlier run is found.
            Global.EvleLin.Declares.LocalDataPath = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(Global.EvleLin.Declares.LocalDataPath)
            Dim cfg As New DataTable
            cfg.Columns.Add("DRWID", GetType(String))
            cfg.Columns.Add("KF", GetType(Integer))
            cfg.Columns.Add("KT", GetType(Integer))
            cfg.Columns.Add("AD", GetType(Integer))
            cfg.Columns.Add("LMT", GetType(String))
            cfg.Rows.Add("1", 1, 1, 0, "12")
            cfg.Rows.Add("2", 0, 0, 1, "")
            Global.EvleLin.Declares.TBL_DRW_CFG = cfg
            Return New Global.EvleLin.Add_newOrder_DGV
        End Function

        Private Shared Function Row(id As Long, sid As Long, koter As Double, lnth As Double, qtw As Double, kg As Double) As OrderRows
            Dim png As String
            Using bmp As New Bitmap(20, 10), ms As New MemoryStream
                bmp.Save(ms, Imaging.ImageFormat.Png)
                png = Convert.ToBase64String(ms.ToArray)
            End Using
            Return New OrderRows With {.RowID = id, .SID = sid, .koter = koter, .lnth = lnth, .qtw = qtw, .lnthall = lnth * qtw,
                .meshkal = kg / qtw, .meshkalall = kg, .Sogbarzel = 2, .RagelRatich = 1, .BarzelTeken = "S500W", .xlifttyp = "S",
                .ZehuiBarzel = "", .IMG = png, .PARMS = {}}
        End Function

        <Fact>
        Public Sub SumsPriceWeightWorkWasteAndVat()
            Using f = NewEditor()
                f.Rows = {Row(1, 1, 12, 6, 10, 1000), Row(2, 1, 12, 12, 5, 500), Row(3, 2, 8, 1, 4, 200)}
                f.RecalculateSums(True)

                ' Weight 3000 a ton; bending 400 and cutting 200 a ton where the shape has them,
                ' but no cutting at the stock length; 2 a piece for shape 2.
                Assert.Equal({3000.0, 1500.0, 600.0}, f.Rows.Select(Function(r) r.summishkal).ToArray)
                Assert.Equal({400.0, 200.0, 0.0}, f.Rows.Select(Function(r) r.Sumkefuf).ToArray)
                Assert.Equal({200.0, 0.0, 0.0}, f.Rows.Select(Function(r) r.SumHetoch).ToArray)
                Assert.Equal({0.0, 0.0, 8.0}, f.Rows.Select(Function(r) r.SumYehedot).ToArray)

                ' 1.7 t plus 5% waste; the waste is priced like the bar: 5100 * 1.05 + 808 work,
                ' then 17% VAT.
                Dim shekel = Global.EvleLin.Funcs.TrnsLN("₪", "he")
                Assert.Equal(Global.EvleLin.Funcs.formatCurr(1.785, 3, True, 2, Global.EvleLin.Funcs.TrnsLN("ט'", "he")), f.lsumandPhat.Text)
                Assert.Equal(Global.EvleLin.Funcs.formatCurr(5355, 2, True, 2, shekel), f.lsumXXmeshkalall.Text)
                Assert.Equal(Global.EvleLin.Funcs.formatCurr(808, 2, True, 2, shekel), f.lsumXXavoda.Text)
                Assert.Equal(Global.EvleLin.Funcs.formatCurr(6163 * 1.17, 2, True, 2, shekel), f.lsumXXmeshkalallAndAvodaAndvat.Text)
                Assert.Equal("3", f.LNc.Text)
            End Using
        End Sub

        <Fact>
        Public Sub SupplierPriceListPricesByDiameterShapeAndGroup()
            Using f = NewEditor()
                ' The price list as getmihiron leaves it (the stand-in server's W_GetSapakCard is
                ' not reached here): 12 mm at 2800 a ton, bending 500; shape 7 at 4000 a ton with
                ' bending 10% of that; group 3 at 1.5 a piece; 3% waste.
                Dim sapak As New Sapak With {.ID = 9, .phat = 3,
                    .KoterRows = {New KoterItems With {.Koter = 12, .val = 2800, .typ = 1}, New KoterItems With {.Koter = 12, .val = 500, .typ = 2}},
                    .YehedaRows = {New YehedaItems With {.yeheda = 3, .val = 1.5}},
                    .SIDItems = {New SIDItem With {.SID = 7, .Valton = 4000, .percentKefuf = 10}}}
                Dim shapes As New DataTable
                shapes.Columns.Add("NID", GetType(String))
                shapes.Columns.Add("tblGroup", GetType(Integer))
                shapes.Rows.Add("1", 3)
                Global.EvleLin.Declares.TBL_Shapes = shapes
                SetField(f, "mihironid", 9L)
                f.sapak = sapak
                Dim koter As New DataTable
                koter.Columns.Add("Koter", GetType(Double)) : koter.Columns.Add("val", GetType(Double)) : koter.Columns.Add("typ", GetType(Integer))
                For Each k In sapak.KoterRows : koter.Rows.Add(k.Koter, k.val, k.typ) : Next
                SetField(f, "dt_Mihiron_koter", koter)
                Dim yeh As New DataTable
                yeh.Columns.Add("yeheda", GetType(Integer)) : yeh.Columns.Add("val", GetType(Double))
                yeh.Rows.Add(3, 1.5)
                SetField(f, "dt_Mihiron_yeheda", yeh)
                Dim sid As DataTable = Newtonsoft.Json.JsonConvert.DeserializeObject(Of DataTable)(Newtonsoft.Json.JsonConvert.SerializeObject(sapak.SIDItems))
                SetField(f, "dt_Mihiron_SID", sid)

                Assert.Equal(2800.0, f.getmihirformishkal(12, 1, 2))
                Assert.Equal(3000.0, f.getmihirformishkal(16, 1, 2))   ' no price for 16 mm: the default
                Assert.Equal(4000.0, f.getmihirformishkal(12, 7, 2))
                Assert.Equal(500.0, f.getmihirforkifuf(12, 1))
                Assert.Equal(400.0, f.getmihirforkifuf(12, 7))
                Assert.Equal(200.0, f.getmihirforhituch(12, 1))
                Assert.Equal(1.5, f.getmihirforyeheda(1))
                Assert.Equal(3.0, f.getphat())
            End Using
        End Sub

        <Fact>
        Public Sub SaveWithoutCustomerIsRefusedWithTheProgramsMessage()
            Using f = NewEditor()
                f.Show()
                Application.DoEvents()
                Dim said As String = ""
                WhenShown("MetroSetMessageBox", Sub(box)
                                                    said = box.Controls("MessageText").Text
                                                    box.DialogResult = DialogResult.OK
                                                End Sub)
                f.dosaveAsync()
                Assert.Contains(Global.EvleLin.Funcs.TrnsLN("לא נבחר כרטסת לקוח פרויקט", "he"), said)
                Assert.Contains(Global.EvleLin.Funcs.TrnsLN("לא הוספת שורות להזמנה / לרשימת הברזל", "he"), said)
                Assert.False(f.IsDisposed)
            End Using
        End Sub

        <Fact>
        Public Sub MergeDuplicatesLeavesOneGridLinePerRow()
            Using f = NewEditor()
                f.Show()
                Application.DoEvents()
                For Each r In {Row(1, 2, 8, 1, 4, 200), Row(2, 1, 12, 6, 10, 1000), Row(3, 1, 12, 6, 10, 1000), Row(4, 1, 12, 6, 10, 1000)}
                    ReDim Preserve f.Rows(f.Rows.Length)
                    f.Rows(f.Rows.Length - 1) = r
                    f.DG_ADD(r, 3, True)
                Next
                Assert.Equal(4, f.DataGridView1.Rows.Count)

                WhenShown("FrmMergePreview", Sub(p) CType(p, Global.EvleLin.FrmMergePreview).MetroSetButton1.PerformClick())
                f.Ctl_buttonBorder2.PerformClick()

                Assert.Equal(2, f.Rows.Length)
                Assert.Equal(30.0, f.Rows.Single(Function(r) r.SID = 1).qtw)
                Assert.Equal(2, f.DataGridView1.Rows.Count)
                Assert.Equal("2", f.LNc.Text)
            End Using
        End Sub

        ''' <summary>Needs the stand-in server, as ServerTests do.</summary>
        <Fact>
        Public Sub RowMenuDeletesTheRowAndRenumbers()
            Dim site = "אתר " & Guid.NewGuid().ToString("N").Substring(0, 8), klSer = Guid.NewGuid().ToString("N").Substring(0, 8)
            Using f = NewEditor()
                Global.EvleLin.Declares.UsrInfo.UserID = "1001"
                f.Show()
                Application.DoEvents()
                ' An element row and a cage row among shape rows: no parameters; their designs are stored.
                Dim el = Row(2, 990, 10, 2, 1, 50), elSer = Guid.NewGuid().ToString("N").Substring(0, 8)
                el.PARMS = Nothing : el.ZehuiBarzel = "2. el | " & elSer
                Global.EvleLin.SQcommands.set_EX_TBL_users_Orders_Elements_insert("2", "{}", elSer, "990", "1001")
                Dim kl = Row(3, 998, 10, 12, 1, 100)
                kl.PARMS = Nothing : kl.ZehuiBarzel = "3. cage | " & klSer
                Global.EvleLin.SQcommands.set_EX_TBL_users_Orders_Klonas94("3", "2", "1001", "1", "N'{}'", "N'" & klSer & "'")
                Dim last = Row(4, 2, 8, 1, 4, 200)
                last.PARMS = {New OrderRowsItems With {.RowID = 4, .SID = 2, .ParamName = "A", .PRM = 100}}
                For Each r In {Row(1, 1, 12, 6, 10, 1000), el, kl, last}
                    ReDim Preserve f.Rows(f.Rows.Length)
                    f.Rows(f.Rows.Length - 1) = r
                    f.DG_ADD(r, 3, True)
                Next
                ' Every message box is answered with answer (a failure's too, so it can't hold the test).
                Dim answer = DialogResult.Yes
                Using tm As New Timer With {.Interval = 50}
                    AddHandler tm.Tick, Sub()
                                            For Each b In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Name = "MetroSetMessageBox" OrElse x.GetType().Name = "MessageBoxForm").ToList()
                                                b.DialogResult = answer
                                            Next
                                        End Sub
                    tm.Start()
                    ' The row menu's "delete row", on the first row.
                    f.ToolStripMenuItem10.PerformClick()

                    Assert.Equal({990L, 998L, 2L}, f.Rows.Select(Function(r) r.SID).ToArray)
                    Assert.Equal({1L, 2L, 3L}, f.Rows.Select(Function(r) r.RowID).ToArray)
                    Assert.Equal(3L, f.Rows(2).PARMS(0).RowID)
                    Assert.Equal(el.ZehuiBarzel, f.Rows(0).ZehuiBarzel)
                    ' Each line of the grid shows its row, under its new number.
                    Assert.Equal(f.Rows.Select(Function(r) f.DrawImg(r, f.getmihirformishkal(r.koter, r.SID, r.Sogbarzel) / 1000)),
                                 f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(g) CType(g.Cells(0).Value, Byte())))
                    Assert.Equal("3", f.LNc.Text)

                    ' "No" to the element row's and the cage row's menu "delete" keeps the rows and their designs.
                    answer = DialogResult.No
                    f.ToolStripMenuItem24.PerformClick()
                    SetField(f, "inxd", 1)
                    f.ToolStripMenuItem9.PerformClick()
                    Assert.Equal({990L, 998L, 2L}, f.Rows.Select(Function(r) r.SID).ToArray)
                    Assert.Equal(1, Global.EvleLin.SQcommands.get_DS_TBL_users_Orders_Elements_By_ser(elSer).Rows.Count)

                    ' "Yes" to the element row's menu "delete", on the element row, the first.
                    answer = DialogResult.Yes
                    SetField(f, "inxd", 0)
                    f.ToolStripMenuItem24.PerformClick()
                End Using
                Assert.Equal({998L, 2L}, f.Rows.Select(Function(r) r.SID).ToArray)
                Assert.Equal(2, f.DataGridView1.Rows.Count)
                Assert.Equal(0, Global.EvleLin.SQcommands.get_DS_TBL_users_Orders_Elements_By_ser(elSer).Rows.Count)

                f.MetroSetSwitch1.Switched = False
                f.MetroSetSwitch2.Switched = False
                f.Tcust.Text = "100"
                f.checkCustID()
                f.Tatar.Text = site
                f.dosaveAsync()
            End Using
            Dim w = Global.EvleLin.Declares.wsxi
            Dim saved = w.W_TBL_users_Order_get(CStr(w.W_TBL_users_Orders_getn("1001", site, "", "", 0, "", "").Single().ID), "")
            Assert.Equal({998L, 2L}, saved.Rows.Select(Function(r) r.SID).ToArray)
            Assert.Equal(2L, saved.Rows(1).RowID)
            Assert.Equal(2L, saved.Rows(1).PARMS(0).RowID)
            Assert.Equal(1, Global.EvleLin.SQcommands.get_DS_TBL_users_Orders_Klonas_By_ser("N'" & klSer & "'").Rows.Count)
        End Sub

        <Fact>
        Public Sub RowsKeptInMemoryAreInsertedIntoTheOrder()
            Dim saved = Global.EvleLin.Declares.Temp_Rows
            Try
                Using f = NewEditor()
                    f.Show()
                    Application.DoEvents()
                    ' With them an element row of a saved order: no parameters and no picture.
                    Dim el = Row(3, 990, 10, 2.5, 1, 50)
                    el.PARMS = Nothing : el.IMG = "" : el.ZehuiBarzel = "3. el | abcd1234"
                    Global.EvleLin.Declares.Temp_Rows = {Row(5, 1, 12, 6, 10, 1000), Row(9, 2, 8, 1, 4, 200), el}
                    WhenShown("Add_newOrder_List_Rows_Temp", Sub(p) CType(p, Global.EvleLin.Add_newOrder_List_Rows_Temp).MetroSetButton1.PerformClick())
                    f.Ctl_buttonBorder6.PerformClick()

                    Assert.Equal({1L, 2L, 3L}, f.Rows.Select(Function(r) r.RowID).ToArray)
                    Assert.Equal(3, f.DataGridView1.Rows.Count)
                    ' Priced as rows added by hand are.
                    Assert.Equal(400.0, f.Rows(0).Sumkefuf)
                    Assert.Equal(8.0, f.Rows(1).SumYehedot)
                End Using
            Finally
                Global.EvleLin.Declares.Temp_Rows = saved
            End Try
        End Sub

        <Fact>
        Public Sub NewRowFromTheRowDialogIsWeighedAndPriced()
            Using f = NewEditor()
                ' Shape 1 (length = the sum of its A sides times their counts) with A01 once and
                ' A02 twice; 12 mm bar of type 2 weighs 0.888 kg/m.
                Dim shapes As New DataTable
                shapes.Columns.Add("NID", GetType(String)) : shapes.Columns.Add("IMG", GetType(String))
                shapes.Columns.Add("tblGroup", GetType(Integer)) : shapes.Columns.Add("MathMaticFunction1", GetType(Integer))
                shapes.Rows.Add("1", Row(1, 1, 1, 1, 1, 1).IMG, 1, 0)
                Global.EvleLin.Declares.TBL_Shapes = shapes
                Dim prm As New DataTable
                For Each c In {"SID", "L", "T", "bold", "ORDR", "IsToShow"} : prm.Columns.Add(c, GetType(Integer)) : Next
                prm.Columns.Add("ParamName", GetType(String)) : prm.Columns.Add("xColor", GetType(String)) : prm.Columns.Add("ParamCount", GetType(Double))
                prm.Rows.Add(1, 5, 5, 0, 1, 1, "A01", "BLUE", 1)
                prm.Rows.Add(1, 5, 30, 0, 2, 1, "A02", "BLUE", 2)
                Global.EvleLin.Declares.TBL_Shape_Parameters = prm
                Dim kot As New DataTable
                kot.Columns.Add("Barzeltyp", GetType(String)) : kot.Columns.Add("Koter", GetType(String)) : kot.Columns.Add("Meshkal", GetType(Double))
                kot.Rows.Add("2", "12", 0.888)
                Global.EvleLin.Declares.TBL_TYP_Kotarim = kot
                f.Show()
                Application.DoEvents()

                WhenShown("Add_newOrder_Row", Sub(d)
                                                  Dim r = CType(d, Global.EvleLin.Add_newOrder_Row)
                                                  r.koter.Text = "12" : r.SubKoter()
                                                  ' The quantity from a measurement: 9 m at 1 m spacing is 10 bars.
                                                  WhenShown("Add_newOrder_MesurmentForQtw", Sub(m)
                                                                                                Dim q = CType(m, Global.EvleLin.Add_newOrder_MesurmentForQtw)
                                                                                                q.L.Text = "900" : q.P.Text = "100"
                                                                                                q.MetroSetButton1.PerformClick()
                                                                                            End Sub)
                                                  r.OpenMEsurment()
                                                  r.Tzora.Text = "1" : r.SubTzora()
                                                  CType(r.FL.Controls(0), Global.EvleLin.Ctl_ListView_List_Customers_Item_PARM).PRM.Text = "300"
                                                  r.UpdateDrawing(1)
                                                  CType(r.FL.Controls(1), Global.EvleLin.Ctl_ListView_List_Customers_Item_PARM).PRM.Text = "150"
                                                  r.UpdateDrawing(2)
                                                  r.Dosave()
                                              End Sub)
                f.Ctl_buttonBorder7.PerformClick()

                ' 3 + 2 x 1.5 = 6 m a piece, 60 m, 53.28 kg; bar 3000, bending 400, cutting 200 a ton.
                Dim added = f.Rows.Single()
                Assert.Equal(6.0, added.lnth, 6)
                Assert.Equal(53.28, added.meshkalall, 6)
                Assert.Equal(159.84, added.summishkal, 6)
                Assert.Equal(21.312, added.Sumkefuf, 6)
                Assert.Equal(10.656, added.SumHetoch, 6)
                Assert.Equal(1, f.DataGridView1.Rows.Count)

                ' The row menu's "duplicate row": the copy, with 5 pieces, becomes row 2.
                WhenShown("Add_newOrder_Row", Sub(d)
                                                  Dim r = CType(d, Global.EvleLin.Add_newOrder_Row)
                                                  r.qtw.Text = "5"
                                                  r.Dosave()
                                              End Sub)
                f.ToolStripMenuItem4.PerformClick()
                Assert.Equal(2, f.Rows.Length)
                Assert.Equal(2L, f.Rows(1).RowID)
                Assert.Equal(26.64, f.Rows(1).meshkalall, 6)
                Assert.Equal(10.656, f.Rows(1).Sumkefuf, 6)
                Assert.Equal(2, f.DataGridView1.Rows.Count)
            End Using
        End Sub

        <Fact>
        Public Sub RowDialogMeasuresTheOneSidedSpikedMeshAndTheSpiralCage()
            Dim kot As New DataTable
            kot.Columns.Add("Barzeltyp", GetType(String)) : kot.Columns.Add("Koter", GetType(String)) : kot.Columns.Add("Meshkal", GetType(Double))
            kot.Rows.Add("2", "12", 0.888) : kot.Rows.Add("2", "8", 0.395)
            Global.EvleLin.Declares.TBL_TYP_Kotarim = kot
            ' Three pieces of 12 mm bar of the shape, its parameters typed in the order given.
            Dim measure = Function(sid As Integer, prms As String()) As OrderRows
                              Dim shapes As New DataTable
                              shapes.Columns.Add("NID", GetType(String)) : shapes.Columns.Add("IMG", GetType(String))
                              shapes.Columns.Add("tblGroup", GetType(Integer)) : shapes.Columns.Add("MathMaticFunction1", GetType(Integer))
                              shapes.Rows.Add(CStr(sid), Row(1, 1, 1, 1, 1, 1).IMG, 1, sid)
                              Global.EvleLin.Declares.TBL_Shapes = shapes
                              Dim prm As New DataTable
                              For Each c In {"SID", "L", "T", "bold", "ORDR", "IsToShow"} : prm.Columns.Add(c, GetType(Integer)) : Next
                              prm.Columns.Add("ParamName", GetType(String)) : prm.Columns.Add("xColor", GetType(String)) : prm.Columns.Add("ParamCount", GetType(Double))
                              For i = 0 To prms.Length - 1 : prm.Rows.Add(sid, 5, 5, 0, i + 1, 1, prms(i).Split("="c)(0), "BLUE", 1) : Next
                              Global.EvleLin.Declares.TBL_Shape_Parameters = prm
                              Using r As New Global.EvleLin.Add_newOrder_Row
                                  r.Show()
                                  Application.DoEvents()
                                  r.koter.Text = "12" : r.SubKoter()
                                  r.qtw.Text = "3"
                                  r.Tzora.Text = CStr(sid) : r.SubTzora()
                                  For i = 0 To prms.Length - 1
                                      CType(r.FL.Controls(i), Global.EvleLin.Ctl_ListView_List_Customers_Item_PARM).PRM.Text = prms(i).Split("="c)(1)
                                      r.UpdateDrawing(i + 1)
                                  Next
                                  r.DoCalc()
                                  Return r.Row
                              End Using
                          End Function

            ' A 300 x 220 mesh of 20 x 25 squares with a 20 cm spike strip along B02: 12 bars of
            ' 220 and 10 of 300 = 56.4 m a piece.
            Dim mesh = measure(4, {"A01=20", "A02=25", "A03=20", "B01=300", "B02=220"})
            Assert.Equal(56.4, mesh.lnth, 6)
            Assert.Equal(56.4 * 3 * 0.888, mesh.meshkalall, 6)

            ' A cage of four 3 m bars, a spiral of 20 turns of 30 cm (8 mm) and a ring every 50 cm
            ' (6 rings of 8 mm): 12 + 18.85 + 5.65 m a piece.
            Dim cage = measure(500, {"A01=300", "C01=4", "R01=30", "B1=15", "X01=300", "S01=2", "K01=8", "HK1=8", "HL1=50"})
            Assert.Equal(3 * (12 + 3.14159265 * 30 * 26 / 100), cage.lnthall, 6)
        End Sub

        <Fact>
        Public Sub StandardMeshRowFromTheAddRowMenu()
            Using f = NewEditor()
                Dim png = Row(1, 1, 1, 1, 1, 1).IMG
                Dim shapes As New DataTable
                shapes.Columns.Add("NID", GetType(String)) : shapes.Columns.Add("IMG", GetType(String)) : shapes.Columns.Add("tblGroup", GetType(Integer))
                shapes.Rows.Add("116", png, 1)
                Global.EvleLin.Declares.TBL_Shapes = shapes
                Dim prm As New DataTable
                prm.Columns.Add("SID", GetType(Integer)) : prm.Columns.Add("ParamName", GetType(String))
                prm.Columns.Add("L", GetType(Integer)) : prm.Columns.Add("T", GetType(Integer)) : prm.Columns.Add("xColor", GetType(String))
                For Each p In {"A01", "A02", "B01", "B02"} : prm.Rows.Add(116, p, 5, 5, "BLUE") : Next
                Global.EvleLin.Declares.TBL_Shape_Parameters = prm
                Dim kot As New DataTable
                kot.Columns.Add("Barzeltyp", GetType(String)) : kot.Columns.Add("Koter", GetType(String)) : kot.Columns.Add("Meshkal", GetType(Double))
                kot.Rows.Add("2", "8", 0.395)
                Global.EvleLin.Declares.TBL_TYP_Kotarim = kot
                f.Show()
                Application.DoEvents()

                WhenShown("Add_newOrder_mesh_add", Sub(d)
                                                       Dim m = CType(d, Global.EvleLin.Add_newOrder_mesh_add)
                                                       m.koter.Text = "8"
                                                       m.cnt_places.Value = 3
                                                       m.Button2.PerformClick()
                                                   End Sub)
                f.ToolStripMenuItem13.PerformClick()

                ' A 600 x 250 panel of 20 cm squares: 30 bars of 250 and 13 of 600 = 153 m, 0.395 kg/m.
                Dim mesh = f.Rows.Single()
                Assert.Equal(116L, mesh.SID)
                Assert.Equal(153.0, mesh.lnth, 6)
                Assert.Equal(153 * 0.395 * 3, mesh.meshkalall, 6)
                Assert.Equal(3 * mesh.meshkalall, mesh.summishkal, 6)
                Assert.Equal(1, f.DataGridView1.Rows.Count)
            End Using
        End Sub

        <Fact>
        Public Sub AnalysisByDiameterSumsLengthWeightAndQuantity()
            Using f = NewEditor()
                f.Show()
                Application.DoEvents()
                f.Rows = {Row(1, 1, 12, 6, 10, 1000), Row(2, 1, 12, 12, 5, 500), Row(3, 2, 8, 1, 4, 200)}
                Dim seen As DataTable = Nothing
                WhenShown("Add_NewOrder_ByKoter", Sub(d)
                                                      seen = CType(d, Global.EvleLin.Add_NewOrder_ByKoter).dt_koter
                                                      CType(d, Global.EvleLin.Add_NewOrder_ByKoter).MetroDefaultSetButton1.PerformClick()
                                                  End Sub)
                f.Ctl_buttonBorder8.PerformClick()
                ' Its close button leaves the order editor usable.
                Dim xplat = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI")
                Assert.True(CBool(xplat.GetMethod("IsEnabled", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Static).Invoke(Nothing, {f.Handle})))

                Dim d12 = seen.Select("Koter=12")(0)
                Assert.Equal(2, seen.Rows.Count)
                Assert.Equal(120.0, CDbl(d12("L")))
                Assert.Equal(1500.0, CDbl(d12("M")))
                Assert.Equal(15.0, CDbl(d12("Q")))
            End Using
        End Sub

        <Fact>
        Public Sub OrderFileOpensAsANewOrderWithItsRowsPriced()
            Using f = NewEditor()
                ' As Orders > Open hands over a .Brz order (StartUP.ToolStripMenuItem47_Click).
                f.ord = New Order With {.OrderID = 77, .Atar = "אתר", .Phat = 5, .MihirFor1TON = 3000, .mihirFor1TONKifuf = 400,
                    .mihirFor1TONHituch = 200, .mihirForyeheda = 2, .PitkitColor = "כחול", .OrderDate = Date.Today.ToShortDateString,
                    .Rows = {Row(1, 1, 12, 6, 10, 1000), Row(2, 2, 8, 1, 4, 200)}}
                f.LoadOnlyRows = 1
                f.Show()
                Application.DoEvents()

                Assert.Equal(2, f.DataGridView1.Rows.Count)
                Assert.Equal("77", f.TSapakOrderNum.Text)
                Assert.Equal("אתר", f.Tatar.Text)
                ' Its tag colour is kept, not the new order's white.
                Assert.Equal(1, f.Tcolor.SelectedIndex)
                Assert.Equal(Global.EvleLin.Funcs.formatCurr(3600 * 1.05 + 608, 2, True, 2, Global.EvleLin.Funcs.TrnsLN("₪", "he")), f.lsumXXmeshkalallAndAvoda.Text)
            End Using
        End Sub

        ''' <summary>Needs the stand-in server (stubs/Server/start.sh; CI starts it), as ServerTests do.</summary>
        <Fact>
        Public Sub OrderForASeededCustomerIsSavedAndReopened()
            Dim saved As Order = Nothing, savedTotal As String
            Dim site = "אתר " & Guid.NewGuid().ToString("N").Substring(0, 8)
            ' The program runs in its language's culture, where the day comes first.
            Dim culture = Threading.Thread.CurrentThread.CurrentCulture
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("he-IL")
            Try
            Using f = NewEditor()
                Global.EvleLin.Declares.UsrInfo.UserID = "1001"
                f.Show()
                Application.DoEvents()
                f.MetroSetSwitch1.Switched = False
                f.MetroSetSwitch2.Switched = False
                ' Customer 100 of the demo account brings its prices: 3% waste, 3500 a ton, bending 400.
                f.Tcust.Text = "100"
                f.checkCustID()
                Assert.Equal("לקוח הדגמה", f.TCustName.Text)
                f.Tatar.Text = site
                ' An element row (SID 990) as well: its picture is drawn by the designer and not stored with the order.
                Dim element = Row(3, 990, 10, 2, 1, 50)
                element.ZehuiBarzel = "3. el | " & Guid.NewGuid().ToString("N").Substring(0, 8)
                For Each r In {Row(1, 1, 12, 6, 10, 1000), Row(2, 2, 8, 1, 4, 200), element}
                    ReDim Preserve f.Rows(f.Rows.Length)
                    f.Rows(f.Rows.Length - 1) = r
                    f.DG_ADD(r, 3.5, True)
                Next
                f.RecalculateSums(False)
                savedTotal = f.lsumXXmeshkalallAndAvodaAndvat.Text
                f.Taspaka.Value = New Date(2026, 12, 20)
                ' Another window open meanwhile, as the main window is in the program.
                Dim other As New Form With {.ShowInTaskbar = False}
                other.Show()
                f.dosaveAsync()
                Assert.True(f.IsDisposed)
                ' The wait window shown while saving has let the other windows be used again.
                Dim xplat = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI")
                Assert.True(CBool(xplat.GetMethod("IsEnabled", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Static).Invoke(Nothing, {other.Handle})))
                other.Dispose()
            End Using

            ' The account's order with this site, as the orders list finds it.
            Dim w = Global.EvleLin.Declares.wsxi
            saved = w.W_TBL_users_Order_get(CStr(w.W_TBL_users_Orders_getn("1001", site, "", "", 0, "", "").Single().ID), "")
            Assert.Equal("לקוח הדגמה", saved.CustName)
            Assert.Equal(3, saved.Rows.Length)
            Assert.Equal(1000 * 0.4, saved.Rows(0).Sumkefuf)
            Assert.NotEqual("", saved.Rows(0).IMG)

            Using f = NewEditor()
                Global.EvleLin.Declares.UsrInfo.UserID = "1001"
                f.UID = CInt(saved.RowID)
                f.OrderID = CLng(saved.OrderID)
                f.ord = saved
                f.Show()
                Application.DoEvents()
                Assert.Equal(New Date(2026, 12, 20), f.Taspaka.Value.Date)
                Assert.Equal("100", f.Tcust.Text)
                Assert.Equal(3, f.DataGridView1.Rows.Count)
                ' The grid paints every row, the element row too.
                Assert.IsAssignableFrom(Of Image)(f.DataGridView1.Rows(2).Cells(0).FormattedValue)
                Assert.Equal(savedTotal, f.lsumXXmeshkalallAndAvodaAndvat.Text)
            End Using
            Finally
                Threading.Thread.CurrentThread.CurrentCulture = culture
            End Try
        End Sub

        ''' <summary>
        ''' The row-list order editor (Add_newOrder): a save the service answers without an order number keeps the
        ''' order in an order file. Needs the stand-in server, as ServerTests do.
        ''' </summary>
        <Fact>
        Public Sub RowListEditorKeepsTheOrderInAFileWhenTheSaveFails()
            NewEditor().Dispose()
            Dim site = "site " & Guid.NewGuid().ToString("N").Substring(0, 8)
            Dim w = Global.EvleLin.Declares.wsxi, realUrl = w.Url
            Dim t As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            t.Start()
            Dim failingUrl = "http://127.0.0.1:" & CType(t.LocalEndpoint, Net.IPEndPoint).Port & "/"
            t.Stop()
            Dim started = Date.Now
            Using l As New Net.HttpListener
                ' A service that answers the save with no order number.
                l.Prefixes.Add(failingUrl)
                l.Start()
                l.BeginGetContext(Sub(ar)
                                      Dim c = l.EndGetContext(ar)
                                      Dim b = System.Text.Encoding.UTF8.GetBytes("<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" &
                                          "<W_TBL_users_Orders_InsertOrderResponse xmlns=""http://orders.service.example/""><W_TBL_users_Orders_InsertOrderResult />" &
                                          "</W_TBL_users_Orders_InsertOrderResponse></soap:Body></soap:Envelope>")
                                      c.Response.ContentType = "text/xml; charset=utf-8"
                                      c.Response.OutputStream.Write(b, 0, b.Length)
                                      c.Response.Close()
                                  End Sub, Nothing)
                Try
                    Using f As New Global.EvleLin.Add_newOrder
                        Global.EvleLin.Declares.UsrInfo.UserID = "1001"
                        f.Show()
                        Application.DoEvents()
                        f.MetroSetSwitch1.Switched = False
                        f.MetroSetSwitch2.Switched = False
                        f.Tcust.Text = "100"
                        f.checkCustID()
                        f.TCustName.Text = "Other name"
                        f.Tatar.Text = site
                        f.Rows = {Row(1, 1, 12, 6, 10, 1000)}
                        ' The save goes to that service once the name question is answered; the failure message is acknowledged.
                        WhenShown("MetroSetMessageBox", Sub(q)
                                                            w.Url = failingUrl
                                                            q.DialogResult = DialogResult.Yes
                                                            WhenShown("MetroSetMessageBox", Sub(m) m.DialogResult = DialogResult.OK)
                                                        End Sub)
                        f.dosave()
                        Assert.True(f.IsDisposed)
                    End Using
                Finally
                    w.Url = realUrl
                End Try
            End Using
            ' The order file is named by the time of the save (yyyyMMddHHmmss.Brz) and holds the order as Orders > Open reads it.
            Dim kept = Enumerable.Range(0, CInt((Date.Now - started).TotalSeconds) + 2).
                Select(Function(s) Global.EvleLin.Declares.LocalDataPath & "\TmpOrders\" & started.AddSeconds(s).ToString("yyyyMMddHHmmss") & ".Brz").
                Where(Function(p) File.Exists(p)).Single()
            Dim ord = Newtonsoft.Json.JsonConvert.DeserializeObject(Of Order)(System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(File.ReadAllText(kept))))
            Assert.Equal(site, ord.Atar)
            Assert.Equal(1000.0, ord.Rows.Single().meshkalall)
        End Sub

        ''' <summary>Needs the stand-in server, as ServerTests do.</summary>
        <Fact>
        Public Sub PricingDialogAppliesTheSeededSuppliersPriceList()
            Using f = NewEditor()
                Global.EvleLin.Declares.UsrInfo.UserID = "1001"
                f.Show()
                Application.DoEvents()
                f.Rows = {Row(1, 1, 12, 6, 10, 1000), Row(2, 2, 8, 1, 4, 200)}
                WhenShown("Add_newOrder_miheron", Sub(d)
                                                      Dim m = CType(d, Global.EvleLin.Add_newOrder_miheron)
                                                      m.MetroSetComboBox2.SelectedIndex = 0
                                                      m.MetroSetButton1.PerformClick()
                                                  End Sub)
                f.Ctl_buttonBorder3.PerformClick()

                ' "ספק הדגמה": 12 mm at 3200 a ton and bending 450, 8 mm at 3300, 4% waste.
                Assert.Equal(3200.0, f.Rows(0).summishkal, 6)
                Assert.Equal(450.0, f.Rows(0).Sumkefuf, 6)
                Assert.Equal(660.0, f.Rows(1).summishkal, 6)
                Assert.Equal(4.0, f.getphat())
            End Using
        End Sub

        ''' <summary>Needs the stand-in server, as ServerTests do.</summary>
        <Fact>
        Public Sub NewCustomerGroupIsAddedFromTheGroupList()
            Using f = NewEditor()
                Global.EvleLin.Declares.UsrInfo.UserID = "1001"
                f.Show()
                Application.DoEvents()
                f.Tcust.Text = "100"
                f.LoadGrpx(0)
                Dim name = "קומה " & Guid.NewGuid().ToString("N").Substring(0, 6)
                WhenShown("Tool_writeLine", Sub(d)
                                                Dim t = CType(d, Global.EvleLin.Tool_writeLine)
                                                t.T1.Text = name
                                                t.MetroSetButton1.PerformClick()
                                            End Sub)
                ' The last entry of the list is "new group".
                f.MetroSetComboBox1.SelectedIndex = f.MetroSetComboBox1.Items.Count - 1

                Assert.Equal(name, CType(f.MetroSetComboBox1.SelectedItem, DataRowView)("Uname"))
                Assert.True(CLng(f.MetroSetComboBox1.SelectedValue) > 0)
            End Using
        End Sub

        Private Shared Sub SetField(o As Object, name As String, value As Object)
            o.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(o, value)
        End Sub

    End Class

End Namespace
