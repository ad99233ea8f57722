Imports System.IO
Imports System.Windows.Forms
Imports EvleLin

Namespace EvleLin.Tests

    ''' <summary>
    ''' The Tools menu's backup and old-database import. Needs the stand-in server (stubs/Server/start.sh) with its
    ''' seeded accounts 1001 (customer 100) and 1002.
    ''' </summary>
    <Collection("WinForms")>
    Public Class ToolsTests

        Public Sub New()
            Declares.System_Serial = "tools-test-station"
            Declares.UsrInfo.UserID = "1001"
            Declares.UsrInfo.EmployeeID = "1"
            Declares.UsrInfo.IsAdmin = 1
            Declares.UsrInfo.IsDemo = 0
        End Sub

        ''' <summary>Runs act on the first visible form that matches, once it shows (inside the modal loop that shows it).</summary>
        Friend Shared Sub OnDialog(match As Func(Of Form, Boolean), act As Action(Of Form))
            Dim t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso match(x))
                                   If f Is Nothing Then Return
                                   t.Stop()
                                   t.Dispose()
                                   act(f)
                               End Sub
            t.Start()
        End Sub

        <Fact>
        Public Sub BackupFileDecryptsToTheAccountsCustomersAndOrders()
            Declares.LocalDataPath = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
            Directory.CreateDirectory(Declares.LocalDataPath)
            Dim f As New DoBackUP
            f.Show()
            ' The success message, then the dialog to save a copy elsewhere (cancelled: the file stays in the data folder).
            OnDialog(Function(x) x.Name = "MetroSetMessageBox",
                     Sub(b)
                         OnDialog(Function(x) x.Name <> "MetroSetMessageBox" AndAlso Not TypeOf x Is DoBackUP, Sub(d) d.DialogResult = DialogResult.Cancel)
                         b.DialogResult = DialogResult.OK
                     End Sub)
            f.MetroSetButton1.PerformClick()

            Dim file = Directory.GetFiles(Declares.LocalDataPath, "BK_*.sfb").Single()
            Assert.Equal("BK_" & Date.Today.ToString("yyyyMMdd") & ".sfb", Path.GetFileName(file))
            Dim bk = Newtonsoft.Json.JsonConvert.DeserializeObject(Of ws.BK)(Func_Security.Dec(IO.File.ReadAllText(file), "MiledexBackup"))
            Dim orders = Declares.wsxi.W_TBL_users_Orders_getn("1001", "", "", "", 0, "", "")
            Assert.Contains(bk.Customers, Function(c) c.CustID = "100" AndAlso c.CustName = "לקוח הדגמה")
            Assert.Equal(orders.Length, bk.Orders.Length)
        End Sub

        <Fact>
        Public Sub ImportStoresTheCustomersAndTheOrderUnderItsOldNumber()
            Dim num = New Random().Next(500000, 900000)
            Dim custs = {New ws.Customer With {.CustID = CStr(num), .CustName = "לקוח ישן " & num, .CustType = "לקוח", .Phat = 3}}
            Declares.wsxi.W_TBL_users_ImportCustomers("1002", custs)
            ' As Import_From_old_Miledex sends an order: Base64 of its UTF-8 JSON, the old program's number as OrderID.
            Dim o As New ws.Order With {.OrderID = CStr(num), .CustID = num, .CustName = custs(0).CustName, .Atar = "אתר ישן", .UserID = "1002",
                .Rows = {New ws.OrderRows With {.RowID = 1, .SID = 1, .koter = 12, .qtw = 4, .lnth = 6, .PARMS = {}}}}
            Dim send = Function() Declares.wsxi.W_TBL_users_Orders_ImportOrder("1002", Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(Newtonsoft.Json.JsonConvert.SerializeObject(o))))
            Dim id = send()

            Assert.Equal(custs(0).CustName, Declares.wsxi.W_TBL_users_customers_get("1002", "", CStr(num), "", "", 0, "", "", 0).Single().CustName)
            Dim back = Declares.wsxi.W_TBL_users_Order_get(id, "")
            Assert.Equal(CStr(num), back.OrderID)
            Assert.Equal(12.0, back.Rows.Single().koter)
            ' Importing the same order again replaces it.
            Assert.Equal(id, send())
        End Sub

        <Fact>
        Public Sub UnwritableDataFolderAsksForAnotherAndKeepsItForThisWorkstation()
            Declares.System_Serial = "tools-test-" & Guid.NewGuid().ToString("N")
            Dim chosen = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(chosen)
            OnDialog(Function(x) TypeOf x Is ChangePath,
                     Sub(d)
                         Dim cp = CType(d, ChangePath)
                         cp.MetroSetTextBox3.Text = chosen
                         cp.MetroSetButton1.PerformClick()
                     End Sub)
            permissionChecker.checkwritepremission(Path.Combine(chosen, "missing", "folder"))

            Assert.Equal(chosen, Declares.LocalDataPath)
            Assert.Equal(chosen, permissionChecker.getpath(Declares.System_Serial))
        End Sub
    End Class
End Namespace
