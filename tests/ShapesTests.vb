Imports System.Data
Imports System.Windows.Forms
Imports EvleLin

Namespace EvleLin.Tests

    ''' <summary>Shape jobs through the program's own forms; needs the stand-in server (stubs/Server/start.sh) as signed in to account 1001.</summary>
    <Collection("WinForms")>
    Public Class ShapesTests
        Implements IDisposable

        Private ReadOnly dataDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "shapes-" & Guid.NewGuid().ToString("N"))

        ' The globals a login sets.
        Public Sub New()
            IO.Directory.CreateDirectory(dataDir)
            Declares.LocalDataPath = dataDir
            Declares.System_Serial = "TEST-WORKSTATION"
            Declares.UsrInfo = New ws.W_LoginIfno With {.UserID = 1001, .EmployeeID = "1", .IsAdmin = 1}
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            IO.Directory.Delete(dataDir, True)
        End Sub

        ''' <summary>Runs the action, answering every dialog it opens with the given step.</summary>
        Private Shared Sub Answering(dialogStep As Action(Of Form), action As Action)
            Using t As New Timer With {.Interval = 200}
                AddHandler t.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           If f.Modal Then dialogStep(f)
                                       Next
                                   End Sub
                t.Start()
                action()
            End Using
        End Sub

        Friend Shared Sub Download()
            Using frm As New UpdateShapesManually()
                frm.Show()
                Answering(Sub(f) f.DialogResult = DialogResult.OK, AddressOf frm.UpD)
            End Using
        End Sub

        <Fact>
        Public Sub DownloadFillsTheLocalTablesAndSurvivesARestart()
            Download()
            Dim served = New ws.STSVS().TBL_Shapes_get("TEST-WORKSTATION").Length
            Assert.Equal(served, Declares.TBL_Shapes.Rows.Count)

            Declares.TBL_Shapes = New DataTable : Declares.TBL_LANG = New DataTable : Declares.TBL_Shape_Parameters = New DataTable
            Call New UpdateShapesManually().UpdateTBLS()

            Assert.Equal(served, Declares.TBL_Shapes.Rows.Count)
            Assert.NotEmpty(Declares.TBL_Shape_Parameters.Select("SID=2 and IsToShow=1"))
            Assert.Equal("Customer", Funcs.TrnsLN("לקוח", "en"))
            Assert.Equal(New ws.STSVS().W_CheckForShapeVersion(),
                         Func_Security.Dec(IO.File.ReadAllText(dataDir & "\ShapeVersion.sfx"), "TEST-WORKSTATION"))
        End Sub

        <Fact>
        Public Sub AFavouriteAddedIsListed()
            Download()
            Try
                Using fav As New List_shapesFavorite()
                    fav.Show()
                    ' The catalogue picker opens; shape 3 is chosen in it.
                    Answering(Sub(f)
                                  Dim pick = TryCast(f, List_shapesByGroups)
                                  If pick Is Nothing Then Return
                                  pick.SelectedDRW = 3
                                  pick.DialogResult = DialogResult.OK
                              End Sub, AddressOf fav.Button1.PerformClick)
                End Using
                Using fav As New List_shapesFavorite()
                    fav.Show()
                    Application.DoEvents()
                    Assert.EndsWith(" - 1", fav.MetroSetTile2.Text)
                End Using
            Finally
                SQcommands.set_EX_TBL_users_Employees_Shapes_Favorite81("3", "1001", "1")
            End Try
        End Sub

        <Fact>
        Public Sub ADiametersWeightChangeReachesTheRowCalculation()
            Download()
            Try
                Using lst As New List_Kotarim()
                    lst.Show()
                    Application.DoEvents()
                    Dim dt = CType(lst.DataGridView1.DataSource, DataTable)
                    dt.Select("Koter=12")(0)("M") = 0.9
                    lst.MetroSetButton1.PerformClick()
                End Using
                ' Read back from the files, as at the next start.
                Call New UpdateShapesManually().UpdateTBLS()
                Assert.Equal(0.9, Funcs.GetMeshkalfot1MLong(1, 12))
                Assert.Equal(0.617, Funcs.GetMeshkalfot1MLong(1, 10))
                Assert.Contains(New ws.STSVS().TBL_TYP_Kotarim_getUser("TEST-WORKSTATION", 1001), Function(k) k.Barzeltyp = 1 AndAlso k.Koter = 12 AndAlso k.Meshkal = 0.9)
            Finally
                Dim g = Guid.NewGuid().ToString()
                Call New ws.STSVS().W_UpdateKoparimForCustomer(Func_Security.Enc("1001", g), g, "[]")
            End Try
        End Sub

        ' The account's stored charge flags are removed again after a test that saves some.
        Private Shared Sub ClearAccountChargeFlags()
            SQcommands.ExecuteMultipleEXcommands(New List(Of GatewayClient.ExCommand) From {
                New GatewayClient.ExCommand("EX_TBL_users_DRW_CFG111", {GatewayClient.gtKV("UserID", "'1001'")})})
        End Sub

        <Fact>
        Public Sub AChargeFlagChangeIsSavedForTheAccount()
            Download()
            Try
                Using lst As New List_kifufhetuch()
                    lst.Show()
                    Application.DoEvents()
                    CType(lst.DataGridView1.DataSource, DataTable).Select("DRWID=2")(0)("K") = False
                    lst.MetroSetButton1.PerformClick()
                End Using
                Assert.Equal(0, CInt(Declares.TBL_DRW_CFG.Select("DRWID=2")(0)("KF")))
                Dim saved = SQcommands.get_DS_TBL_users_DRW_CFG69("1001")
                Assert.Equal(1, saved.Rows.Count)
                Assert.Equal(2, CInt(saved.Rows(0)("DRWID")))
                ' Laid over the shared table at the next start.
                Call New UpdateShapesManually().UpdateTBLS()
                Assert.Equal(0, CInt(Declares.TBL_DRW_CFG.Select("DRWID=2")(0)("KF")))
            Finally
                ClearAccountChargeFlags()
            End Try
        End Sub

        <Fact>
        Public Sub AChargeFlagChangeInTheFirstRowIsSaved()
            Download()
            Try
                Using lst As New List_kifufhetuch()
                    lst.Show()
                    Application.DoEvents()
                    ' Clicked in the row that is selected when the list opens.
                    lst.DataGridView1.Rows(0).Cells("H").Value = False
                    lst.MetroSetButton1.PerformClick()
                End Using
                Assert.Equal(0, CInt(SQcommands.get_DS_TBL_users_DRW_CFG69("1001").Select("DRWID=1")(0)("KT")))
            Finally
                ClearAccountChargeFlags()
            End Try
        End Sub

        <Fact>
        Public Sub AChargeFlagChangeTheServerDidNotTakeIsNotKeptLocally()
            Download()
            Dim url = GetType(GatewayClient_Json).GetField("GatewayBaseUrl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
            Dim served = url.GetValue(Nothing)
            Using lst As New List_kifufhetuch()
                lst.Show()
                Application.DoEvents()
                CType(lst.DataGridView1.DataSource, DataTable).Select("DRWID=2")(0)("K") = False
                url.SetValue(Nothing, "http://127.0.0.1:9/Miledex")
                Try
                    Answering(Sub(f) f.DialogResult = DialogResult.OK, AddressOf lst.MetroSetButton1.PerformClick)
                Finally
                    url.SetValue(Nothing, served)
                End Try
                Assert.NotEqual(0, CInt(Declares.TBL_DRW_CFG.Select("DRWID=2")(0)("KF")))
                ' The choice stays on screen, to be saved again.
                Assert.False(CBool(CType(lst.DataGridView1.DataSource, DataTable).Select("DRWID=2")(0)("K")))
            End Using
            Call New UpdateShapesManually().UpdateTBLS()
            Assert.NotEqual(0, CInt(Declares.TBL_DRW_CFG.Select("DRWID=2")(0)("KF")))
        End Sub

        <Fact>
        Public Sub AChargeFlagOfAShapeNoLongerServedLeavesTheOtherFlagsApplied()
            Download()
            ' The account's flags as List_kifufhetuch stores them; the first names a shape the server no longer sends.
            Dim flags = Declares.TBL_DRW_CFG.Clone()
            flags.ImportRow(Declares.TBL_DRW_CFG.Select("DRWID=2")(0))
            flags.ImportRow(Declares.TBL_DRW_CFG.Select("DRWID=2")(0))
            flags.Rows(0)("DRWID") = 999999
            flags.Rows(1)("KF") = 0
            Funcs.WritenewFile(dataDir & "\TBL_users_DRW_CFG.sfx", Func_Security.Enc(Newtonsoft.Json.JsonConvert.SerializeObject(flags), "TEST-WORKSTATION"))

            Call New UpdateShapesManually().UpdateTBLS()
            Assert.Equal(0, CInt(Declares.TBL_DRW_CFG.Select("DRWID=2")(0)("KF")))
            Assert.Empty(Declares.TBL_DRW_CFG.Select("DRWID=999999"))
        End Sub

        ''' <summary>Order rows of the shape counted in the usage list (0 when the list has no such shape).</summary>
        Private Shared Function UsageRows(sid As Integer) As Integer
            Using lst As New List_shapes_Usage()
                lst.Show()
                Application.DoEvents()
                Return lst.FL.flpListBox.Controls.Cast(Of Ctl_ListView_List_ShapeList_byUsage_Item)().
                    Where(Function(i) i.row.SID = sid).Select(Function(i) i.row.cntID).FirstOrDefault()
            End Using
        End Function

        <Fact>
        Public Sub UsageCountsFollowSavedOrders()
            Download()
            Dim before = UsageRows(4)
            ' Saved as the order editor saves (Add_newOrder_DGV): Base64 of the order's JSON.
            Dim ord As New ws.Order With {.Rows = {New ws.OrderRows With {.RowID = 1, .SID = 4, .qtw = 2, .PARMS = {}},
                                                   New ws.OrderRows With {.RowID = 2, .SID = 4, .qtw = 5, .PARMS = {}}}}
            Declares.wsxi.W_TBL_users_Orders_InsertOrder("1001", Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(Newtonsoft.Json.JsonConvert.SerializeObject(ord))), 0)

            Assert.Equal(before + 2, UsageRows(4))
        End Sub

        <Fact>
        Public Sub AShapesPictureClickedInTheUsageListSelectsIt()
            Download()
            Dim ord As New ws.Order With {.Rows = {New ws.OrderRows With {.RowID = 1, .SID = 4, .qtw = 2, .PARMS = {}}}}
            Declares.wsxi.W_TBL_users_Orders_InsertOrder("1001", Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(Newtonsoft.Json.JsonConvert.SerializeObject(ord))), 0)
            Using lst As New List_shapes_Usage()
                lst.Show()
                Application.DoEvents()
                Dim item = lst.FL.flpListBox.Controls.Cast(Of Ctl_ListView_List_ShapeList_byUsage_Item)().First(Function(i) i.row.SID = 4)
                Dim clicked = False
                AddHandler item.PboxClick, Sub() clicked = True
                GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                    Invoke(item.IMG, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
                Assert.True(item.Selected)
                Assert.True(clicked)
            End Using
        End Sub

        <Fact>
        Public Sub UpdatingFromTheMenuLeavesTheMainWindowUsable()
            Using main As New Form()
                main.Show()
                Using frm As New UpdateShapesManually()
                    ' "Update now" once, then the message that the update is done.
                    Dim clicked = False
                    Answering(Sub(f)
                                  If f IsNot frm Then
                                      f.DialogResult = DialogResult.OK
                                  ElseIf Not clicked Then
                                      clicked = True
                                      frm.BeginInvoke(New Action(AddressOf frm.MetroSetButton1.PerformClick))
                                  End If
                              End Sub, Sub() frm.ShowDialog(main))
                End Using
                Assert.True(main.Enabled)
                Assert.True(IO.File.Exists(dataDir & "\ShapeVersion.sfx"))
            End Using
        End Sub

    End Class

End Namespace
