Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Windows.Forms
Imports Newtonsoft.Json

Namespace EvleLin.Tests

    <Collection("WinForms")>
    Public Class MiscTests

        <Fact>
        Public Sub AboutShowsTheProgramsNameAndVersion()
            Dim asm As Assembly = GetType(Global.EvleLin.aboutapp).Assembly
            Using f As New Global.EvleLin.aboutapp()
                f.Show()
                ' The title, or the assembly's name where it carries no title.
                Dim title As String = asm.GetCustomAttribute(Of AssemblyTitleAttribute)()?.Title
                Assert.Equal(If(String.IsNullOrEmpty(title), asm.GetName().Name, title), f.LblName.Text)
                Assert.Contains(asm.GetName().Version.ToString(), f.LblVersion.Text)
            End Using
        End Sub

        ''' <summary>A left-button drag on the picture viewer's canvas (FrmImageViewer), in view pixels.</summary>
        Private Shared Sub Drag(c As Global.EvleLin.ImageCanvas_Pro, x0 As Integer, y0 As Integer, x1 As Integer, y1 As Integer)
            For Each ev In {Tuple.Create("OnMouseDown", x0, y0), Tuple.Create("OnMouseMove", x1, y1), Tuple.Create("OnMouseUp", x1, y1)}
                GetType(Global.EvleLin.ImageCanvas_Pro).GetMethod(ev.Item1, BindingFlags.NonPublic Or BindingFlags.Instance).
                    Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, ev.Item2, ev.Item3, 0)})
            Next
        End Sub

        ''' <summary>Whether the saved picture shows the green of a drawn shape at this image pixel (or beside it).</summary>
        Private Shared Function Drawn(c As Global.EvleLin.ImageCanvas_Pro, x As Integer, y As Integer) As Boolean
            Using b = c.RenderComposite()
                Return Enumerable.Range(x - 1, 3).Any(Function(i) CInt(b.GetPixel(i, y).G) - b.GetPixel(i, y).R > 60)
            End Using
        End Function

        <Fact>
        Public Sub PictureViewerUndoRemovesAShapeForGoodAndKeepsARotatedShapeInPlace()
            Dim white As New Drawing.Bitmap(100, 50)
            Using g = Drawing.Graphics.FromImage(white)
                g.Clear(Drawing.Color.White)
            End Using
            ' A 200x100 canvas shows the 100x50 picture at twice its size.
            Using c As New Global.EvleLin.ImageCanvas_Pro With {.Size = New Drawing.Size(200, 100), .ImageBitmap = white}
                ' A rectangle from (10,10) to (30,30), undone: Delete and Undo don't bring it back.
                c.Mode = Global.EvleLin.ImageCanvas_Pro.ToolMode.Rect
                Drag(c, 20, 20, 60, 60)
                c.Undo()
                c.DeleteSelected()
                c.Undo()
                Assert.False(Drawn(c, 10, 20))

                ' Drawn again and moved 20 to the right, then the picture turns clockwise: Undo leaves the
                ' rectangle where the turn put it, (20,30) to (40,50).
                Drag(c, 20, 20, 60, 60)
                c.Mode = Global.EvleLin.ImageCanvas_Pro.ToolMode.SelectTool
                Drag(c, 40, 40, 80, 40)
                c.Rotate90(True)
                c.Undo()
                Assert.True(Drawn(c, 20, 40))
            End Using
        End Sub

        <Fact>
        Public Sub PictureViewerLineFollowsTheHandleItIsResizedBy()
            Dim white As New Drawing.Bitmap(100, 50)
            Using g = Drawing.Graphics.FromImage(white)
                g.Clear(Drawing.Color.White)
            End Using
            Using c As New Global.EvleLin.ImageCanvas_Pro With {.Size = New Drawing.Size(200, 100), .ImageBitmap = white}
                ' A line from (10,10) to (30,30), its lower right handle dragged to (40,40).
                c.Mode = Global.EvleLin.ImageCanvas_Pro.ToolMode.Line
                Drag(c, 20, 20, 60, 60)
                c.Mode = Global.EvleLin.ImageCanvas_Pro.ToolMode.SelectTool
                Drag(c, 60, 60, 80, 80)
                Assert.True(Drawn(c, 36, 36))
            End Using
        End Sub

        ' The tests below need the stand-in server (stubs/Server/start.sh) and its seeded account 1001.

        <Fact>
        Public Sub InfoPageShowsTheTextOfTheSitesPage()
            Using f As New Global.EvleLin.View_HtmlFile()
                ' The terms page of the main menu (StartUP ToolStripMenuItem33).
                f.URL = Global.EvleLin.Declares.SitePath & "/data/files/Hskemwin.htm"
                f.Show()
                Application.DoEvents()
                Assert.StartsWith("תנאי שימוש" & vbNewLine, f.TextView.Text)
                Assert.DoesNotContain("<", f.TextView.Text)
            End Using
        End Sub

        <Fact>
        Public Sub CompanySettingsAreSavedAndKept()
            Dim was = Global.EvleLin.Declares.UsrInfo.UserID
            Global.EvleLin.Declares.UsrInfo.UserID = "1001"
            Dim before = Global.EvleLin.Declares.wsxi.W_TBL_users_Company_Get("1001"), ci = Global.EvleLin.Declares.CompanyInfo
            Try
                Dim title = "חברה " & Guid.NewGuid().ToString("N").Substring(0, 8)
                Using f As New Global.EvleLin.Config_main()
                    f.Show()
                    f.Title_company.Text = title
                    f.SplitStrightBarzelCut.Switched = True
                    WhenShown("MetroSetMessageBox", Sub(box) box.DialogResult = DialogResult.OK)
                    f.MetroSetButton1.PerformClick()
                End Using
                Dim saved = Global.EvleLin.Declares.wsxi.W_TBL_users_Company_Get("1001")
                Assert.Equal(title, saved.Title_company)
                Assert.Equal(1, saved.SplitStrightBarzelCut)
                Assert.Equal(before.InvoCompany, saved.InvoCompany)
                Assert.Equal(title, Global.EvleLin.Declares.CompanyInfo.Title_company)
            Finally
                Global.EvleLin.Declares.wsxi.W_TBL_users_Company_Update("1001", before)
                Global.EvleLin.Declares.CompanyInfo = ci
                Global.EvleLin.Declares.UsrInfo.UserID = was
            End Try
        End Sub

        <Fact>
        Public Sub WeighingRecordSavedIsListed()
            Dim was = Global.EvleLin.Declares.UsrInfo
            Global.EvleLin.Declares.UsrInfo = New Global.EvleLin.ws.W_LoginIfno With {.UserID = "1001", .EmployeeID = 1, .IsDemo = 0}
            Global.EvleLin.Declares.LocalDataPath = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
            Try
                Dim driver = "נהג " & Guid.NewGuid().ToString("N").Substring(0, 8), other = "Avi " & Guid.NewGuid().ToString("N").Substring(0, 8)
                Dim msg As String = ""
                For Each d In {other, driver}
                    Using f As New Global.EvleLin.NewShkila()
                        f.Show()
                        f.CustName.Text = "לקוח שקילה"
                        f.DriverName.Text = d
                        f.QTW.Value = 12500
                        WhenShown("MetroSetMessageBox", Sub(box)
                                                            msg = box.Controls.Find("MessageText", True)(0).Text
                                                            box.DialogResult = DialogResult.OK
                                                        End Sub)
                        f.MetroSetButton1.PerformClick()
                    End Using
                Next

                Using l As New Global.EvleLin.List_Shkila()
                    l.MetroSetTextBox3.Text = driver
                    l.Show()
                    Application.DoEvents()
                    Assert.Equal("1", l.CNT.Text)
                    Dim listed = CType(l.DataGridView1.Rows(0).DataBoundItem, Global.EvleLin.ws.WeightReport)
                    Assert.Equal(12500.0, listed.QTW)
                    Assert.EndsWith(": " & listed.AsmID, msg)

                    ' A search reloads the list, and its current weighing is the one printed.
                    l.MetroSetTextBox3.Text = other
                    l.Ctl_buttonBorder1.PerformClick()
                    Assert.Equal("1", l.CNT.Text)
                    listed = CType(l.DataGridView1.Rows(0).DataBoundItem, Global.EvleLin.ws.WeightReport)
                    Assert.Equal(other, listed.DriverName)
                    WhenShown("Menu_SelectOutput", Sub(m) CType(m, Global.EvleLin.Menu_SelectOutput).MetroSetButton2.PerformClick())
                    Dim open = Application.OpenForms.OfType(Of Global.EvleLin.PdfViewer)().ToList()
                    l.Button1.PerformClick()
                    Dim viewer As Global.EvleLin.PdfViewer = Nothing, until = Date.Now.AddSeconds(30)
                    While viewer Is Nothing AndAlso Date.Now < until
                        Application.DoEvents()
                        viewer = Application.OpenForms.OfType(Of Global.EvleLin.PdfViewer)().Except(open).FirstOrDefault()
                    End While
                    Assert.StartsWith(listed.ID & ".pdf" & Environment.NewLine, viewer.PdfViewer1.Text)
                    viewer.Close()

                    l.MetroSetTextBox3.Text = "zzz9"
                    l.Ctl_buttonBorder1.PerformClick()
                    Assert.Equal("0", l.CNT.Text)
                    l.Ctl_buttonBorder2.PerformClick()
                    Assert.Equal(Global.EvleLin.Declares.wsxi.W_WeightReportGet("1001", "", "", 0, "ASMID", "").Length.ToString(), l.CNT.Text)
                End Using
            Finally
                Global.EvleLin.Declares.UsrInfo = was
            End Try
        End Sub

        <Fact>
        Public Sub OrdersReportFindsAnOrderBySearch()
            Dim was = Global.EvleLin.Declares.UsrInfo.UserID
            Global.EvleLin.Declares.UsrInfo.UserID = "1001"
            Try
                Dim site = "אתר " & Guid.NewGuid().ToString("N").Substring(0, 8)
                Dim order As New Global.EvleLin.ws.Order With {.UserID = "1001", .CustID = 100, .CustName = "לקוח", .Atar = site, .Rows = {}}
                Dim rowId = Global.EvleLin.Declares.wsxi.W_TBL_users_Orders_InsertOrder("1001", Convert.ToBase64String(Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(order))), 0)
                Using f As New Global.EvleLin.REP_orders()
                    f.Show()
                    Application.DoEvents()
                    f.MetroSetTextBox3.Text = site
                    f.MetroSetButton1.PerformClick()
                    Assert.Equal("1", f.CNT.Text)
                    Assert.Equal(CLng(rowId), f.DataGridView1.Rows(0).Cells("ID").Value)
                End Using
            Finally
                Global.EvleLin.Declares.UsrInfo.UserID = was
            End Try
        End Sub

    End Class

End Namespace
