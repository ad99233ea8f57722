Imports System.Data
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports EvleLin

Namespace EvleLin.Tests

    ''' <summary>
    ''' Rows kept in memory and the start-up update check, which need the order editor and the main window
    ''' (compiled with the whole program). Needs the stand-in server (stubs/Server/start.sh).
    ''' </summary>
    <Collection("WinForms")>
    Public Class ToolsFullTests

        <Fact>
        Public Sub RowsKeptInMemoryComeBackFromTheTempFileAndStartANewOrder()
            Declares.UsrInfo = New ws.W_LoginIfno With {.UserID = "1001", .EmployeeID = 1, .IsDemo = 0, .IsAdmin = 1}
            Declares.CompanyInfo = New ws.TBL_users_Company_info With {.DefaultMihirFor1TON = 3000}
            Declares.LocalDataPath = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(Declares.LocalDataPath)
            Dim cfg As New DataTable
            For Each c In {"DRWID", "LMT"} : cfg.Columns.Add(c, GetType(String)) : Next
            For Each c In {"KF", "KT", "AD"} : cfg.Columns.Add(c, GetType(Integer)) : Next
            cfg.Rows.Add("1", "", 0, 0, 0)
            Declares.TBL_DRW_CFG = cfg
            Declares.TBL_Shapes = New DataTable
            Declares.TBL_Shapes.Columns.Add("NID")
            Declares.TBL_Shapes.Rows.Add("1")
            Dim png As String
            Using bmp As New Drawing.Bitmap(20, 10), ms As New MemoryStream
                bmp.Save(ms, Drawing.Imaging.ImageFormat.Png)
                png = Convert.ToBase64String(ms.ToArray)
            End Using
            Dim row = Function(id As Long, koter As Double) New ws.OrderRows With {.RowID = id, .SID = 1, .koter = koter, .qtw = 2, .lnth = 6,
                .lnthall = 12, .meshkal = 5, .meshkalall = 10, .Sogbarzel = 2, .BarzelTeken = "S500W", .ZehuiBarzel = "", .IMG = png, .PARMS = {}}
            Declares.Temp_Rows = {}

            ' The order editor keeps its rows in the temp file; the next editor opened reads them back as rows in memory.
            Using a As New Add_newOrder_DGV
                a.Rows = {row(1, 10), row(2, 12)}
                a.WritelocalTmp()
            End Using
            Using b As New Add_newOrder_DGV
                b.Show()
                Application.DoEvents()
                ' As that editor's saved order drops the file; the rows stay in memory.
                b.DeleteTemp()
            End Using
            Assert.Equal({10.0, 12.0}, Declares.Temp_Rows.Select(Function(r) r.koter))

            ' Tools → rows in memory: all listed ticked; keep the first only, then start a new order with it.
            Dim l As New List_Rows_Temp
            l.Show()
            Application.DoEvents()
            Dim items = l.FL.Controls(0).Controls.Cast(Of Ctl_ListView_List_OrderRows_Item_select_ForTmp)().ToList()
            Assert.Equal(2, items.Count)
            items(1).ChangeChecked(False)
            l.MetroSetButton2.PerformClick()
            Assert.Equal({10.0}, Declares.Temp_Rows.Select(Function(r) r.koter))

            l.MetroSetButton1.PerformClick()
            Application.DoEvents()
            Dim ed = Application.OpenForms.OfType(Of Add_newOrder_DGV)().Single()
            Assert.Equal({10.0}, ed.Rows.Select(Function(r) r.koter))

            ' That order saved, the rows in memory are listed again with their pictures.
            ed.MetroSetSwitch1.Switched = False
            ed.MetroSetSwitch2.Switched = False
            ed.Tcust.Text = "100"
            ed.checkCustID()
            ed.dosaveAsync()
            Assert.True(ed.IsDisposed)
            Using l2 As New List_Rows_Temp
                l2.Show()
                Application.DoEvents()
                Assert.NotNull(l2.FL.Controls(0).Controls.Cast(Of Ctl_ListView_List_OrderRows_Item_select_ForTmp)().Single().IMG.Image)
            End Using
        End Sub

        <Fact>
        Public Sub StartUpUpdateCheckFindsAnUpdateOnlyWhenTheServerOffersOne()
            Dim dir = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
            Do Until Directory.Exists(Path.Combine(dir.FullName, "stubs", "Server"))
                dir = dir.Parent
            Loop
            Dim updates = If(Environment.GetEnvironmentVariable("EVLELIN_SERVER_UPDATES"), Path.Combine(dir.FullName, "stubs", "Server", "updates"))
            ' The main window's own background check, as a server (non-workstation) start runs it.
            Dim main = Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(StartUP))
            Dim hasUpdate = Function()
                                Dim r = GetType(StartUP).GetMethod("CheckUpdateMSI_Background", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, {False})
                                Return CBool(r.GetType().GetField("HasUpdate").GetValue(r))
                            End Function
            Assert.False(hasUpdate())
            Dim msi = Path.Combine(updates, "EvleLin_99.0.0.0.msi")
            File.WriteAllBytes(msi, {1, 2, 3})
            Try
                Assert.True(hasUpdate())
            Finally
                File.Delete(msi)
            End Try
        End Sub
        <Fact>
        Public Sub ManualUpdateOfACopyNotNetworkDeployedSaysToUpdateFromDisk()
            Dim caption As String = Nothing
            Dim t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.Modal)
                                   If box Is Nothing Then Return
                                   t.Stop()
                                   caption = box.Text
                                   box.Close()
                               End Sub
            t.Start()
            Dim main = Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(StartUP))
            GetType(StartUP).GetMethod("ToolStripMenuItem37_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, {Nothing, EventArgs.Empty})
            Assert.Equal("שרת התקנה ועדכונים", caption)
        End Sub
    End Class
End Namespace
