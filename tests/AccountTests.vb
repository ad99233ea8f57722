Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

Namespace EvleLin.Tests

    ''' <summary>
    ''' The account screens against the stand-in server (stubs/Server/start.sh) on 127.0.0.1:18080. They sit behind the
    ''' demo and plan checks: each test's own call makes the stand-in's unpaid account 1001 a paid admin on the client.
    ''' </summary>
    <Collection("WinForms")>
    Public Class AccountTests

        Friend Shared Sub PaidAdmin()
            Dim k = Guid.NewGuid().ToString()
            Dim c As New Global.EvleLin.Crypto(k)
            Dim u = New Global.EvleLin.ws.STSVS().W_CheckUserLogin(c.EncryptData("1001"), c.EncryptData("admin"), c.EncryptData("demo1234"),
                c.EncryptData("TEST-ACCOUNT"), k, "Linux", "ci", 0, "1.0", "/tmp")
            Assert.Equal("", u.Err)
            u.IsDemo = 0
            Global.EvleLin.Declares.UsrInfo = u
            Global.EvleLin.Declares.System_Serial = "TEST-ACCOUNT"
            Global.EvleLin.Declares.CompanyInfo = Global.EvleLin.Declares.wsxi.W_TBL_users_Company_Get("1001")
            Global.EvleLin.Declares.vat = 18
        End Sub

        ''' <summary>Answers the dialogs as they open, in order: each step waits for the next form of its name.</summary>
        Friend Shared Sub Answer(ParamArray steps As Tuple(Of String, Action(Of Form))())
            Dim i = 0, waited = 0
            Dim t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   Dim f = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Name = steps(i).Item1 AndAlso x.Visible)
                                   waited += 1
                                   If f Is Nothing AndAlso waited > 400 Then
                                       ' 20 s without the awaited dialog: an unexpected message box is closed, so the test fails instead of hanging.
                                       t.Dispose()
                                       For Each b In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Name = "MetroSetMessageBox").ToList()
                                           b.DialogResult = DialogResult.OK
                                       Next
                                   End If
                                   If f Is Nothing Then Return
                                   waited = 0
                                   t.Stop()
                                   steps(i).Item2.Invoke(f)
                                   i += 1
                                   If i < steps.Length Then t.Start() Else t.Dispose()
                               End Sub
            t.Start()
        End Sub

        Friend Shared Function [Step](name As String, act As Action(Of Form)) As Tuple(Of String, Action(Of Form))
            Return Tuple.Create(name, act)
        End Function

        ''' <summary>A message box step that keeps its text.</summary>
        Friend Shared Function Msg(said As List(Of String)) As Tuple(Of String, Action(Of Form))
            Return [Step]("MetroSetMessageBox", Sub(b)
                                                    said.Add(b.Controls("MessageText").Text)
                                                    b.DialogResult = DialogResult.OK
                                                End Sub)
        End Function

        Friend Shared Sub Click(c As Control)
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
        End Sub

        Private Shared Function He(s As String) As String
            Return Global.EvleLin.Funcs.TrnsLN(s, "he")
        End Function

        Private Shared Function Items(f As Global.EvleLin.Manage_Users) As List(Of Global.EvleLin.Ctl_ListView_List_Employees_Item)
            Return f.FL.flpListBox.Controls.OfType(Of Global.EvleLin.Ctl_ListView_List_Employees_Item)().ToList()
        End Function

        Private Shared Function FillEmployee(name As String, user As String) As Tuple(Of String, Action(Of Form))
            Return [Step]("Add_Update_Employee", Sub(d)
                                                     Dim e = CType(d, Global.EvleLin.Add_Update_Employee)
                                                     e.uname.Text = name : e.usr.Text = user : e.pass.Text = "pw1234" : e.email.Text = user & "@example.com"
                                                     e.MetroSetSwitch1.Switched = True
                                                     Click(e.MetroSetButton1)
                                                 End Sub)
        End Function

        <Fact>
        Public Sub ManageUsersAddsAUserMailsItsAccessEditsItAndRefusesATakenName()
            PaidAdmin()
            Global.EvleLin.Declares.UsrInfo.CountOfAllowedWorkstations = 100
            Dim user = "u" & Guid.NewGuid().ToString("N").Substring(0, 8)
            Dim outbox = Path.Combine(If(Environment.GetEnvironmentVariable("EVLELIN_SERVER_RUN"), "/tmp/evlelin-server"), "outbox")
            Dim mails = If(Directory.Exists(outbox), Directory.GetFiles(outbox, "*.eml").Length, 0)
            Using f As New Global.EvleLin.Manage_Users()
                f.Show()
                Application.DoEvents()
                Dim before = Items(f).Count
                Answer(FillEmployee("עובד חדש", user))
                Click(f.MetroSetButton1)
                Assert.Equal(before + 1, Items(f).Count)
                Assert.Contains(New Global.EvleLin.ws.STSVS().W_TBL_users_Employees_Get("1001", ""), Function(r) r.EmpUserName = user)
                Assert.Equal(mails + 1, Directory.GetFiles(outbox, "*.eml").Length)

                ' Edit: the user is switched off.
                Dim item = Items(f).Last()
                Answer([Step]("Add_Update_Employee", Sub(d)
                                                         Dim e = CType(d, Global.EvleLin.Add_Update_Employee)
                                                         Assert.Equal(user, e.usr.Text)
                                                         e.MetroSetSwitch1.Switched = False
                                                         Click(e.MetroSetButton1)
                                                     End Sub))
                Click(item.Button1)
                Assert.Equal(0, New Global.EvleLin.ws.STSVS().W_TBL_users_Employees_Get("1001", "").Single(Function(r) r.EmpUserName = user).Isactive)

                Dim said As New List(Of String)
                Answer(FillEmployee("אחר", user), Msg(said))
                Click(f.MetroSetButton1)
                Assert.Equal(He("משתמש קיים נא בחר משתמש אחר"), said.Single())
                Assert.Equal(before + 1, Items(f).Count)
            End Using
        End Sub

        <Fact>
        Public Sub ManageUsersRefusesAUserBeyondThePlansSeats()
            PaidAdmin()
            Global.EvleLin.Declares.UsrInfo.CountOfAllowedWorkstations = Global.EvleLin.Declares.wsxi.W_TBL_users_Employees_GetCount("1001")
            Using f As New Global.EvleLin.Manage_Users()
                f.Show()
                Application.DoEvents()
                Dim said As New List(Of String)
                Answer(Msg(said))
                Click(f.MetroSetButton1)
                Assert.StartsWith(He("הגעת למגבולת המשתמשים שרכשת"), said.Single())
                Assert.False(Application.OpenForms.OfType(Of Global.EvleLin.Add_Update_Employee)().Any())
            End Using
        End Sub

        <Fact>
        Public Sub AssignedProjectsShowTheirNumberAndNameAndComeBackTicked()
            PaidAdmin()
            Dim k = Guid.NewGuid().ToString()
            Dim name = "פרויקט " & k.Substring(0, 6)
            Dim num = CStr(Global.EvleLin.Declares.wsxi.W_AddUpdate_newCustomer(Global.EvleLin.Func_Security.Enc("1001", k), k, 0, name, "פרויקט", "", "", 0, 0, 0, 0, 0, 1, 0, 0, 0))
            Using f As New Global.EvleLin.Manage_Users()
                f.Show()
                Application.DoEvents()
                Dim item = Items(f).Single(Function(i) i.row.EmpUserName = "starter")
                ' Each visit finds the new project's row by the number and name it shows.
                Dim selfDisposed As Boolean, ticked As New List(Of Boolean)
                Dim visit = Sub(last As Boolean)
                                Dim assign = [Step]("Manage_Users_asocate_custs",
                                    Sub(d)
                                        Application.DoEvents()
                                        Dim a = CType(d, Global.EvleLin.Manage_Users_asocate_custs)
                                        Dim row = a.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CStr(r.Cells(0).FormattedValue) = num AndAlso CStr(r.Cells(1).FormattedValue) = name)
                                        ticked.Add(CBool(row.Cells(2).Value))
                                        If last Then Click(a.MetroDefaultSetButton1) : Return
                                        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(a.DataGridView1, {New DataGridViewCellEventArgs(2, row.Index)})
                                        WhenShown("MetroSetMessageBox", Sub(b) b.DialogResult = DialogResult.OK)
                                        Click(a.MetroSetButton1)
                                        selfDisposed = a.IsDisposed
                                    End Sub)
                                Answer(assign)
                                Click(item.Button2)
                            End Sub
                visit(False)
                ' Saved, it closes without disposing itself (under Mono that would leave the user list disabled).
                Assert.False(selfDisposed)
                visit(True)
                Assert.Equal({False, True}, ticked)
            End Using
        End Sub

        <Fact>
        Public Sub CardFormKeepsDigitsOnlyAndTheServerRefusesABadCard()
            PaidAdmin()
            Using f As New Global.EvleLin.UpdateCreditCard()
                f.Show()
                f.MetroSetTextBox5.Text = "4580-0000 0000 0000"
                Assert.Equal("4580000000000000", f.MetroSetTextBox5.Text)
            End Using
            ' What StartUP's own menu code sends for the card.
            Dim k = "he" & Guid.NewGuid().ToString()
            Dim card As New Global.EvleLin.ClassArrays.PaymentInfoCredit With {.UserID = 1001, .CriditCardName = "ישראל ישראלי", .OwnerZehut = "123456782",
                .CriditNum = "4580000000000001", .CriditExpire = Date.Today.AddYears(2).ToString("MMyy"), .CSSV = "123"}
            Dim send = Function() Global.EvleLin.Declares.wsxi.W_UpdatePaymeniInfo(
                Global.EvleLin.Func_Security.Enc(Newtonsoft.Json.JsonConvert.SerializeObject(card), k), k)
            Assert.False(IsNumeric(send()))
            card.CriditNum = "4580000000000000"
            Assert.True(IsNumeric(send()))
            Dim stored = Global.EvleLin.Func_Security.Dec(Global.EvleLin.Declares.wsxi.W_GetPaymeniInfo(Global.EvleLin.Func_Security.Enc("1001", k), k), k)
            Assert.Equal("****0000", Newtonsoft.Json.JsonConvert.DeserializeObject(Of Global.EvleLin.ClassArrays.PaymentInfoCredit)(stored).cardMask)
        End Sub

        ''' <summary>The test's own call: the stand-in's billing approves the next card charge of this device.</summary>
        Friend Shared Sub ApproveNextCharge()
            Global.EvleLin.Funcs.xEx_template(Global.EvleLin.JsonBuilders_forSQLcommandsTemplate.BuildActionJson("EX", "EX_Test_card_approval",
                New KeyValuePair(Of String, String)("DeviceID", "'" & Global.EvleLin.Declares.System_Serial & "'")))
        End Sub

        <Fact>
        Public Sub AndroidDevicesListShowsTheAccountsCoupons()
            PaidAdmin()
            Dim k = Guid.NewGuid().ToString()
            Dim uid = Global.EvleLin.Func_Security.Enc("1001", k)
            Dim w = Global.EvleLin.Declares.wsxi
            ' Without a paid charge no coupon is given; after one, the list shows it.
            Assert.False(w.W_AddAndroidKopoun(uid, k, 360, 365, "קופון אנדרויד שנתי"))
            ApproveNextCharge()
            Assert.Equal("1", w.W_DoPaymentByCreditCard(Global.EvleLin.Declares.System_Serial, 1001, "", "", 0, 1).Statusx)
            Assert.True(w.W_AddAndroidKopoun(uid, k, 360, 365, "קופון אנדרויד שנתי"))
            Using f As New Global.EvleLin.Android_Devices_List()
                f.Show()
                Application.DoEvents()
                Dim n = w.W_AndroidKopounList(uid, k, 0).Length
                Assert.True(n > 0)
                Assert.Equal(CStr(n), f.CNT.Text)
                Assert.Equal(n, f.Ctl_ListView_List_AndroidDevices1.flpListBox.Controls.Count)
            End Using
        End Sub

    End Class

End Namespace
