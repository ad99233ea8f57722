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

        <Fact>
        Public Sub InfoPageShowsTheTextOfItsHtml()
            Using f As New Global.EvleLin.View_HtmlFile()
                f.txt = "<html><head><style>p {color:red}</style></head><body><h1>תנאי שימוש</h1><p>סעיף 1 &amp; 2</p></body></html>"
                f.Show()
                Application.DoEvents()
                Assert.Equal("תנאי שימוש" & vbNewLine & "סעיף 1 & 2", f.TextView.Text)
            End Using
        End Sub

        ''' <summary>Answers the first dialog of that name to open, from inside its modal loop.</summary>
        Private Shared Sub WhenShown(formName As String, act As Action(Of Form))
            Dim t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.Name = formName AndAlso f.Visible Then
                                           t.Stop()
                                           act(f)
                                           Exit For
                                       End If
                                   Next
                               End Sub
            t.Start()
        End Sub

        ' The next two need the stand-in server (stubs/Server/start.sh) and its seeded account 1001.

        <Fact>
        Public Sub WeighingRecordSavedIsListed()
            Dim was = Global.EvleLin.Declares.UsrInfo.UserID
            Global.EvleLin.Declares.UsrInfo.UserID = "1001"
            Try
                Dim driver = "נהג " & Guid.NewGuid().ToString("N").Substring(0, 8)
                Dim msg As String = ""
                Using f As New Global.EvleLin.NewShkila()
                    f.Show()
                    f.CustName.Text = "לקוח שקילה"
                    f.DriverName.Text = driver
                    f.QTW.Value = 12500
                    WhenShown("MetroSetMessageBox", Sub(box)
                                                        msg = box.Controls.Find("MessageText", True)(0).Text
                                                        box.DialogResult = DialogResult.OK
                                                    End Sub)
                    f.MetroSetButton1.PerformClick()
                End Using

                ' As List_Shkila lists them.
                Dim listed = Global.EvleLin.Declares.wsxi.W_WeightReportGet("1001", driver, "", 0, "ASMID", "")
                Assert.Single(listed)
                Assert.Equal(12500.0, listed(0).QTW)
                Assert.EndsWith(": " & listed(0).AsmID, msg)
            Finally
                Global.EvleLin.Declares.UsrInfo.UserID = was
            End Try
        End Sub

        <Fact>
        Public Sub OrderPdfIsProducedAndDownloaded()
            Dim ws = Global.EvleLin.Declares.wsxi
            Dim order As New Global.EvleLin.ws.Order With {.UserID = "1001", .CustID = 1, .CustName = "לקוח", .Atar = "אתר", .meskkal = 6.66,
                .Rows = {New Global.EvleLin.ws.OrderRows With {.RowID = 1, .SID = 1, .koter = 12, .qtw = 3, .lnth = 2.5, .meshkalall = 6.66, .PARMS = {}}}}
            Dim rowId = ws.W_TBL_users_Orders_InsertOrder("1001", Convert.ToBase64String(Encoding.UTF8.GetBytes(JsonConvert.SerializeObject(order))), 0)

            ' As PrintHealper.PrintOrder does for an order (Typ 0).
            Dim f1 = ws.PreparePDFtoPrint("1001", rowId, "R_Order_Full", 1, 1, "")
            Dim local = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".pdf")
            Global.EvleLin.Funcs.DownloadFile(Global.EvleLin.Declares.SitePath & "/DATA/TMP/" & f1, local)
            Try
                Assert.StartsWith("%PDF-", File.ReadAllText(local, Encoding.ASCII))
                Assert.NotNull(Global.PdfiumViewer.PdfDocument.Load(local))
                ' Another account's order gives no file.
                Assert.Equal("", ws.PreparePDFtoPrint("999999", rowId, "R_Order_Full", 1, 1, ""))
            Finally
                File.Delete(local)
            End Try
        End Sub

    End Class

End Namespace
