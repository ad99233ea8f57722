Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Windows.Forms
Imports Newtonsoft.Json
Imports EvleLin.ws

Namespace EvleLin.Tests

    ''' <summary>
    ''' Printing: order tags (PRN_Pitkit), the order document through the output menu, and the employee
    ''' activity log. They need the stand-in server (stubs/Server/start.sh) and its seeded account 1001.
    ''' </summary>
    <Collection("WinForms")>
    Public Class PrintTests

        Private Shared ReadOnly Ws As STSVS = Global.EvleLin.Declares.wsxi

        ''' <summary>Stores an order of account 1001 as the order editor does; answers its row id.</summary>
        Private Shared Function SaveOrder(ParamArray rows As OrderRows()) As String
            Dim order As New Order With {.UserID = "1001", .CustID = 100, .CustName = "לקוח", .Atar = "אתר", .Rows = rows}
            Return Ws.W_TBL_users_Orders_InsertOrder("1001", Convert.ToBase64String(Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(order))), 0)
        End Function

        Private Shared Function Row(id As Long, sid As Long, qtw As Double) As OrderRows
            Return New OrderRows With {.RowID = id, .SID = sid, .koter = 12, .qtw = qtw, .lnth = 2, .meshkalall = 5, .PARMS = {}}
        End Function

        Private Shared Function Field(Of T)(o As Object, name As String) As T
            Return CType(o.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o), T)
        End Function

        <Fact>
        Public Sub TagCardsOfASavedOrderArePairedTwoToARow()
            Global.EvleLin.Declares.CompanyInfo = New TBL_users_Company_info With {.DefaultIsToPrintKlonasCountCards = "1"}
            ' Row 2 is a cage (SID 500-507): with the company's card-count setting it gets one card per piece.
            Dim st = SaveOrder(Row(1, 1, 4), Row(2, 503, 2))
            Dim saved = Ws.W_TBL_users_Order_get(st, "")

            Dim pr As New Global.EvleLin.PRN_Pitkit
            ' No printer has that name: the user is told so, once.
            Dim told = 0
            Using tm As New Timer With {.Interval = 50}
                AddHandler tm.Tick, Sub()
                                        For Each b In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType().Name = "MessageBoxForm" AndAlso x.Visible).ToList()
                                            told += 1
                                            b.Close()
                                        Next
                                    End Sub
                tm.Start()
                pr.PrePareDB_pitkit8(saved, "no such printer", "-1")
            End Using
            Assert.Equal(1, told)

            Dim cards = Field(Of DataTable)(pr, "dt")
            Assert.Equal(2, cards.Rows.Count)
            Assert.Equal(1L, JsonConvert.DeserializeObject(Of OrderRows)(CStr(cards.Rows(0)("S1"))).RowID)
            Assert.Equal(2L, JsonConvert.DeserializeObject(Of OrderRows)(CStr(cards.Rows(0)("S2"))).RowID)
            Assert.Equal(2L, JsonConvert.DeserializeObject(Of OrderRows)(CStr(cards.Rows(1)("S1"))).RowID)
            Assert.Equal("", cards.Rows(1)("S2"))
            ' The cards carry the saved order's own header.
            Assert.Equal(saved.OrderID, Field(Of Order)(pr, "orderIs").OrderID)
        End Sub

        <Fact>
        Public Sub OrderDocumentIsDownloadedAndShown()
            Global.EvleLin.Declares.UsrInfo = New W_LoginIfno With {.UserID = "1001", .EmployeeID = 1, .IsDemo = 0}
            Global.EvleLin.Declares.LN_rep = "he"
            Global.EvleLin.Declares.LocalDataPath = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
            Dim st = SaveOrder(Row(1, 1, 4))

            ' The output menu: 2 is view.
            WhenShown("Menu_SelectOutput", Sub(m) CType(m, Global.EvleLin.Menu_SelectOutput).MetroSetButton2.PerformClick())
            Dim job = Global.EvleLin.PrintHealper.PrintOrder(Nothing, st, "R_Order_Full", 0, 1, 0, "order" & st)
            While Not job.IsCompleted
                Application.DoEvents()
            End While
            job.Wait()

            Dim file = Path.Combine(Global.EvleLin.Declares.LocalDataPath, "Download", "order" & st & ".pdf")
            Assert.StartsWith("%PDF-", IO.File.ReadAllText(file, Encoding.ASCII))
            Dim viewer = Application.OpenForms.OfType(Of Global.EvleLin.PdfViewer).Single()
            Assert.NotNull(viewer.PdfViewer1.Document)
            viewer.Close()
        End Sub

        <Fact>
        Public Sub ActivityLogFiltersByEmployeeAndDates()
            Global.EvleLin.Declares.UsrInfo = New W_LoginIfno With {.UserID = "1001", .EmployeeID = 1}
            Dim mine = "פעולה " & Guid.NewGuid().ToString("N"), other = "פעולה " & Guid.NewGuid().ToString("N")
            Ws.W_LogAcx("1001", 1, 16, mine, "pc1")
            Ws.W_LogAcx("1001", 777, 16, other, "pc2")

            Using f As New Global.EvleLin.List_EmployeeActivity
                Dim listed = Function() f.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(5).Value)).ToList()
                f.Show()
                Application.DoEvents()
                Assert.Contains(mine, listed())
                Assert.Contains(other, listed())

                f.EMP.SelectedValue = 1L
                Application.DoEvents()
                Assert.Contains(mine, listed())
                Assert.DoesNotContain(other, listed())

                f.xfr.Value = Date.Today.AddDays(-3)
                f.xto.Value = Date.Today.AddDays(-1)
                Application.DoEvents()
                Assert.Empty(listed())
            End Using
        End Sub

    End Class

End Namespace
