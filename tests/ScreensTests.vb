Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Resources
Imports System.Windows.Forms
Imports EvleLin.Declares

Namespace EvleLin.Tests

    ''' <summary>
    ''' The screens that open from the main window's menu (StartUP): each opens
    ''' with its layout and captions from its .resx. Needs the stand-in server (stubs/Server) with
    ''' the seeded account 1001 (admin / demo1234), as the Load of several screens asks it.
    ''' </summary>
    <Collection("WinForms")>
    Public Class ScreensTests

        ''' <summary>
        ''' The screens the menu handlers open.
        ''' </summary>
        Private Shared ReadOnly MenuScreens As Type() = {
            GetType(Add_newOrder_DGV), GetType(List_orders_DG), GetType(List_orders_Inbox), GetType(List_orders_Sapaka),
            GetType(NewShkila), GetType(List_Shkila), GetType(Klonas_edit), GetType(Klonas_edit_Klonases_List),
            GetType(Klonas_edit_saved_klinas), GetType(Klonas_edit_LoadFromIDkey), GetType(Elements_main),
            GetType(Add_customer), GetType(List_Customers_DG), GetType(Add_sapak), GetType(List_Sapak), GetType(List_eshor_rpt),
            GetType(Products_list), GetType(List_shapesByGroups), GetType(List_shapesFavorite), GetType(List_shapes_Usage), GetType(List_EmployeeActivity),
            GetType(REP_orders), GetType(UpdateShapesManually), GetType(DoBackUP), GetType(Import_From_old_Miledex),
            GetType(List_Rows_Temp), GetType(Config_main), GetType(List_kifufhetuch), GetType(View_HtmlFile), GetType(List_Kotarim),
            GetType(changeLanguage), GetType(PaymentList), GetType(RegisterNewUser), GetType(UpdateCreditCard),
            GetType(Android_Devices_List), GetType(Manage_Users), GetType(List_Invoices), GetType(ChangePassword), GetType(aboutapp), GetType(Admin_contact_show),
            GetType(EditShapeParameters), GetType(AddNewShape), GetType(UpdateShapePictures)}

        Private Shared Sub SignIn()
            Dim dataDir As String = Path.Combine(Path.GetTempPath(), "evlelin-screens-tests-" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(dataDir)
            System_Serial = "evlelin-tests-workstation"
            UsrInfo = New ws.W_LoginIfno With {.UserID = "1001"}
            _cachedAuthKey = ""
            permissionChecker.changePth(dataDir, System_Serial)
            Using lg As New Login
                lg.Show()
                lg.MetroSetTextBox3.Text = "1001"
                lg.MetroSetTextBox1.Text = "admin"
                lg.MetroSetTextBox2.Text = "demo1234"
                Assert.True(lg.DoLogin())
            End Using
        End Sub

        ''' <summary>The names the form's .resx gives a caption (what ApplyResources sets), with the form's own as "$this".</summary>
        Private Shared Function CaptionNames(t As Type) As List(Of String)
            If Not t.Assembly.GetManifestResourceNames().Contains(t.FullName & ".resources") Then Return New List(Of String)
            Dim rs As ResourceSet = New ComponentResourceManager(t).GetResourceSet(CultureInfo.InvariantCulture, True, True)
            Return rs.Cast(Of DictionaryEntry)().Where(Function(d) CStr(d.Key).EndsWith(".Text") AndAlso TypeOf d.Value Is String AndAlso CStr(d.Value) <> "").
                Select(Function(d) CStr(d.Key).Substring(0, CStr(d.Key).Length - 5)).ToList()
        End Function

        Private Shared Function Member(f As Form, name As String) As Object
            If name = "$this" Then Return f
            Dim p As PropertyInfo = f.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
            Return If(p Is Nothing, Nothing, p.GetValue(f))
        End Function

        ''' <summary>Visible controls with no size, or (not docked, in a fixed container) reaching out of their container.</summary>
        Private Shared Sub LayoutFaults(c As Control, faults As List(Of String))
            Dim fixedBox As Boolean = Not (TypeOf c Is FlowLayoutPanel OrElse TypeOf c Is TableLayoutPanel OrElse TypeOf c Is DataGridView OrElse
                (TypeOf c Is ScrollableControl AndAlso CType(c, ScrollableControl).AutoScroll))
            For Each k As Control In c.Controls
                If Not k.Visible Then Continue For
                If k.Width <= 0 OrElse k.Height <= 0 Then faults.Add(k.Name & " has no size")
                If fixedBox AndAlso k.Dock = DockStyle.None AndAlso
                    (k.Left < -2 OrElse k.Top < -2 OrElse k.Right > c.ClientSize.Width + 2 OrElse k.Bottom > c.ClientSize.Height + 2) Then
                    faults.Add(k.Name & " " & k.Bounds.ToString() & " is cut off by " & c.Name & " " & c.ClientSize.ToString())
                End If
                LayoutFaults(k, faults)
            Next
        End Sub

        <Fact>
        Public Sub EveryScreenOfTheMainMenuOpensWithItsLayoutAndCaptions()
            SignIn()
            Dim faults As New List(Of String)
            ' Message boxes a screen's Load or Shown raises (no rows yet, ...) are answered.
            Using t As New Timer With {.Interval = 100}
                AddHandler t.Tick, Sub()
                                       For Each m As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           If m.Modal AndAlso m.Visible Then m.DialogResult = DialogResult.Cancel
                                       Next
                                   End Sub
                t.Start()
                ' The shape tables the start-up loads (StartUP.SheckDB), which the shape and charge screens list.
                Using u As New UpdateShapesManually
                    u.Show()
                    u.UpD()
                End Using
                For Each ft As Type In MenuScreens
                    Try
                        Using f As Form = CType(Activator.CreateInstance(ft), Form)
                            f.Show()
                            Application.DoEvents()
                            Dim found As New List(Of String)
                            LayoutFaults(f, found)
                            For Each name As String In CaptionNames(ft)
                                Dim m As Object = Member(f, name)
                                Dim text As String = If(TypeOf m Is Control, CType(m, Control).Text, If(TypeOf m Is ToolStripItem, CType(m, ToolStripItem).Text, "?"))
                                If String.IsNullOrEmpty(text) Then found.Add(name & " has no caption")
                            Next
                            faults.AddRange(found.Select(Function(s) ft.Name & ": " & s))
                            f.Close()
                        End Using
                    Catch ex As Exception
                        faults.Add(ft.Name & ": " & ex.GetType().Name & " " & ex.Message)
                    End Try
                Next
            End Using
            Assert.True(faults.Count = 0, String.Join(vbLf, faults))
        End Sub

        <Fact>
        Public Sub EveryItemOfTheMainMenuHasACaption()
            Using main As New StartUP
                Dim items As New List(Of ToolStripItem)
                Dim add As Action(Of ToolStripItemCollection) = Sub(c)
                                                                    For Each it As ToolStripItem In c
                                                                        If TypeOf it Is ToolStripSeparator Then Continue For
                                                                        items.Add(it)
                                                                        If TypeOf it Is ToolStripDropDownItem Then add(CType(it, ToolStripDropDownItem).DropDownItems)
                                                                    Next
                                                                End Sub
                add(main.ToolStrip1.Items)
                Assert.True(items.Count > 80)
                Assert.Empty(items.Where(Function(i) String.IsNullOrWhiteSpace(i.Text)).Select(Function(i) i.Name))
            End Using
        End Sub

    End Class

End Namespace
