Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports EvleLin.Declares

Namespace EvleLin.Tests

    ''' <summary>
    ''' The start of the program against the stand-in server (stubs/Server, seeded account 1001,
    ''' user admin, password demo1234): language, login, forgotten password, registration, the main
    ''' window's start-up, the session re-check and the password change.
    ''' </summary>
    <Collection("WinForms")>
    Public Class StartTests

        Private Const Account As String = "1001", User As String = "admin", Pass As String = "demo1234"
        Private Shared ReadOnly DataDir As String = Path.Combine(Path.GetTempPath(), "evlelin-start-tests-" & Guid.NewGuid().ToString("N"))

        ''' <summary>
        ''' Answers the modal windows a job opens: a WinForms timer ticks inside their modal loops.
        ''' A message box is described as "caption|text"; answer returns True when it dealt with the
        ''' window.
        ''' </summary>
        Private NotInheritable Class Answerer
            Implements IDisposable
            Private ReadOnly timer As New Timer With {.Interval = 150}
            Private ReadOnly done As New HashSet(Of Form)
            Private ReadOnly answer As Func(Of Form, String, Boolean)
            Public ReadOnly Seen As New List(Of String)

            Public Sub New(answer As Func(Of Form, String, Boolean))
                Me.answer = answer
                AddHandler timer.Tick, AddressOf Tick
                timer.Start()
            End Sub

            Private Sub Tick(sender As Object, e As EventArgs)
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If done.Contains(f) OrElse Not f.Visible Then Continue For
                    Dim text As String = f.Name
                    If f.Name = "MetroSetMessageBox" Then text = f.Text & "|" & f.Controls("MessageText").Text
                    done.Add(f)
                    Seen.Add(text)
                    ' Answered from the window's own queue, outside this tick, so the windows the
                    ' answer opens are answered too.
                    Dim w As Form = f
                    f.BeginInvoke(New Action(Sub()
                                                 If Not answer(w, text) Then done.Remove(w) : Seen.Remove(text)
                                             End Sub))
                Next
            End Sub

            Public Sub Dispose() Implements IDisposable.Dispose
                timer.Dispose()
            End Sub
        End Class

        Private Shared Sub Click(c As Control)
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
        End Sub

        Private Shared Sub PumpUntil(done As Func(Of Boolean), Optional seconds As Integer = 60)
            Dim until As Date = Date.Now.AddSeconds(seconds)
            Do Until done() OrElse Date.Now > until
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
        End Sub

        ''' <summary>
        ''' This test machine's id, with its data folder registered for it at the server as
        ''' permissionChecker does, so the login finds it.
        ''' </summary>
        Private Shared Sub ThisWorkstation()
            Directory.CreateDirectory(DataDir)
            System_Serial = "evlelin-tests-workstation"
            UsrInfo = New ws.W_LoginIfno With {.UserID = Account}
            _cachedAuthKey = ""
            permissionChecker.changePth(DataDir, System_Serial)
        End Sub

        Private Shared Function LoginWith(lg As Login, acc As String, usr As String, pwd As String) As Boolean
            lg.MetroSetTextBox3.Text = acc
            lg.MetroSetTextBox1.Text = usr
            lg.MetroSetTextBox2.Text = pwd
            lg.MetroSetButton1.PerformClick()
            Return CStr(lg.Tag) = "OK"
        End Function

        Private Shared Sub SignIn(Optional usr As String = User, Optional pwd As String = Pass)
            ThisWorkstation()
            Using ans As New Answerer(Function(f, t) DoClose(f)), lg As New Login
                lg.Show()
                Assert.True(LoginWith(lg, Account, usr, pwd))
            End Using
        End Sub

        <Fact>
        Public Sub FirstRunStoresTheChosenLanguagesWhereProgramMainReadsThem()
            Dim oldLang As String = "", oldRep As String = ""
            MDL_registery.LoadLanguageHKCU(oldLang, oldRep)
            Try
                Using ls As New Lang_Selector
                    ls.Show()
                    ls.MetroSetComboBox1.SelectedIndex = 2
                    ls.MetroSetComboBox2.SelectedIndex = 1
                    ls.MetroSetButton1.PerformClick()
                End Using
                Dim lang As String = "", rep As String = ""
                MDL_registery.LoadLanguageHKCU(lang, rep)
                Assert.Equal("en", lang)
                Assert.Equal("ar", rep)
            Finally
                MDL_registery.SaveLanguageHKCU(oldLang, oldRep)
            End Try
        End Sub

        <Fact>
        Public Sub LoginRefusesAWrongPasswordWithTheServersReasonAndLetsTheUserIn()
            ThisWorkstation()
            Using ans As New Answerer(Function(f, t) f.Name = "MetroSetMessageBox" AndAlso DoClose(f)), lg As New Login
                lg.Show()
                Assert.False(LoginWith(lg, Account, User, "wrong"))
                Assert.Contains("כניסה למערכת|שם משתמש או סיסמה שגויים", ans.Seen)

                ' Enter in the password box logs in as the button does.
                lg.MetroSetTextBox2.Text = Pass
                GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).
                    Invoke(lg.MetroSetTextBox2.Controls.OfType(Of TextBox)().Single(), {New KeyEventArgs(Keys.Enter)})
                Assert.Equal("OK", CStr(lg.Tag))
            End Using
            Assert.Equal(Account, UsrInfo.UserID)
            Assert.Equal(User, UsrInfo.EmployeeUser)
            ' The seeded account is an unpaid demo, and stays one.
            Assert.Equal(1, UsrInfo.IsDemo)
            Assert.NotEqual("", CompanyInfo.InvoCompany)
            Assert.Equal(DataDir, LocalDataPath)
            Assert.NotEqual("", _cachedAuthKey)
            ' The VAT rate the order sums add comes from the server's AppConfig.
            Assert.Equal(18.0, vat)
        End Sub

        Private Shared Function DoClose(f As Form, Optional result As DialogResult = DialogResult.OK) As Boolean
            f.DialogResult = result
            Return True
        End Function

        <Fact>
        Public Sub ForgottenPasswordMailsTheAccessDetailsToTheUsersAddress()
            ThisWorkstation()
            Dim outbox As String = Path.Combine(If(Environment.GetEnvironmentVariable("EVLELIN_SERVER_RUN"), "/tmp/evlelin-server"), "outbox")
            Dim before As Date = Date.Now.AddSeconds(-1)
            Using ans As New Answerer(Function(f, t)
                                          Dim fp = TryCast(f, ForgetPassword)
                                          If fp Is Nothing Then Return DoClose(f)
                                          fp.MetroSetTextBox3.Text = User
                                          fp.MetroSetButton1.PerformClick()
                                          fp.Ctl_TextBoxBorder1.Text = "admin@example.com"
                                          fp.MetroSetButton1.PerformClick()
                                          Return True
                                      End Function), lg As New Login
                lg.Show()
                lg.MetroSetTextBox3.Text = Account
                Click(lg.MetroSetLink1)
                Assert.Contains(ans.Seen, Function(s) s.StartsWith("דוא""ל נשלח|"))
            End Using
            Dim mail = New DirectoryInfo(outbox).GetFiles("*.eml").Where(Function(m) m.LastWriteTime >= before).
                Select(Function(m) File.ReadAllText(m.FullName)).Single(Function(m) m.Contains("To: admin@example.com"))
            Assert.Contains(Pass, mail)
        End Sub

        <Fact>
        Public Sub RegisteringOpensANewTrialAccountTheLoginThenLetsIn()
            ThisWorkstation()
            Dim email As String = "new" & Guid.NewGuid.ToString("N").Substring(0, 8) & "@example.com"
            Using ans As New Answerer(Function(f, t)
                                          Dim rg = TryCast(f, RegisterNewUser)
                                          If rg Is Nothing Then Return DoClose(f)
                                          rg.MetroSetTextBox3.Text = "לקוח חדש"
                                          rg.MetroSetTextBox5.Text = "חברה חדשה"
                                          rg.Ctl_TextBoxBorder1.Text = "0501234567"
                                          rg.Ctl_TextBoxBorder2.Text = email
                                          rg.MetroSetTextBox1.Text = "boss"
                                          rg.MetroSetTextBox2.Text = "pw12345"
                                          rg.MetroSetTextBox6.Text = "pw12345"
                                          rg.MetroSetButton1.PerformClick()
                                          Return True
                                      End Function), lg As New Login
                lg.Show()
                Click(lg.MetroSetLink2)
                Assert.Contains(ans.Seen, Function(s) s.StartsWith("הרשמה למערכת|החשבון נפתח בהצלחה"))
                Assert.True(CLng(lg.MetroSetTextBox3.Text) > CLng(Account))
                Assert.Equal("boss", lg.MetroSetTextBox1.Text)
                Assert.True(LoginWith(lg, lg.MetroSetTextBox3.Text, "boss", "pw12345"))
            End Using
            Assert.Equal(1, UsrInfo.IsDemo)
            Assert.Equal("חברה חדשה", CompanyInfo.InvoCompany)
        End Sub

        <Fact>
        Public Sub MainWindowStartUpWarnsDownloadsTheShapesShowsTheMessagesAndTheAdminContact()
            ' The seeded employee with a system message of its own (seed.start.sql).
            SignIn("starter", "start1234")
            ' A subscription ending tomorrow, as the login answer would carry it.
            UsrInfo.Tokef = Date.Today.AddDays(1)
            MDL_registery.SaveregHKCU("ShowAdminContact", "1")
            File.Delete(LocalDataPath & "\ShapeVersion.sfx")
            LastShapeVersionOnWorkStation = ""
            Using ans As New Answerer(Function(f, t)
                                          If TypeOf f Is UpdateShapesManually Then
                                              CType(f, UpdateShapesManually).MetroSetButton1.PerformClick()
                                          ElseIf TypeOf f Is Admin_contact_show Then
                                              CType(f, Admin_contact_show).MetroDefaultSetButton1.PerformClick()
                                          ElseIf TypeOf f Is System_msg Then
                                              f.Close()
                                          Else
                                              Return DoClose(f, If(t.Contains("האם תרצה להוריד כעת?"), DialogResult.Yes, If(t.StartsWith("?מנוי דמו"), DialogResult.No, DialogResult.OK)))
                                          End If
                                          Return True
                                      End Function),
                  main As New StartUP
                main.Show()
                PumpUntil(Function() ans.Seen.Contains("Admin_contact_show"))

                Assert.Contains(ans.Seen, Function(s) s.StartsWith("תוקף המנוי שלך|"))
                Assert.Contains(ans.Seen, Function(s) s.StartsWith("בסיס נתונים|אין בסיס נתונים בעמדה זו"))
                Assert.True(File.Exists(LocalDataPath & "\ShapeVersion.sfx"))
                Assert.NotEqual(0, TBL_Shapes.Rows.Count)
                Assert.Contains("System_msg", ans.Seen)
                Assert.Contains(ans.Seen, Function(s) s.StartsWith("?מנוי דמו - מעוניין לרכוש|"))
                Assert.Equal("רכישת התוכנה", main.ToolStripMenuItem43.Text)
                Assert.StartsWith(Account & " - ", main.Cu.Text)
            End Using
        End Sub

        <Fact>
        Public Sub SessionIsCheckedEveryTenMinutesAndEndsWhenTheServerRefusesIt()
            SignIn()
            Using ans As New Answerer(Function(f, t) DoClose(f))
                Dim main As New StartUP
                main.Show()
                Assert.Equal(600000, main.T10.Interval)
                Assert.True(main.T10.Enabled)
                ' The password was changed elsewhere: the next check is refused.
                UsrInfo.Pass = "changed-elsewhere"
                GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.T10, {EventArgs.Empty})
                PumpUntil(Function() main.IsDisposed, 30)
                Assert.True(main.IsDisposed)
            End Using
            Application.DoEvents()
            Assert.Contains("Application Exit", File.ReadAllText(LocalDataPath & "\Err_log.txt"))
        End Sub

        <Fact>
        Public Sub ChangePasswordSetsTheNewPasswordAtTheServer()
            SignIn()
            Dim ChangeTo = Sub(oldPw As String, newPw As String)
                               Using ans As New Answerer(Function(f, t) DoClose(f)), cp As New ChangePassword
                                   cp.Show()
                                   cp.pold.Text = oldPw
                                   cp.pnew.Text = newPw
                                   cp.pnew1.Text = newPw
                                   cp.MetroSetButton1.PerformClick()
                                   Assert.Contains("מערכת אבטחה|סיסמה שונתה בהצלחה" & vbNewLine & "עליך להתחבר מחדש למערכת", ans.Seen)
                               End Using
                               Application.DoEvents()
                           End Sub
            ChangeTo(Pass, "demo5678")
            Try
                Using ans As New Answerer(Function(f, t) DoClose(f)), lg As New Login
                    lg.Show()
                    Assert.False(LoginWith(lg, Account, User, Pass))
                    Assert.True(LoginWith(lg, Account, User, "demo5678"))
                End Using
            Finally
                ChangeTo("demo5678", Pass)
            End Try
        End Sub

    End Class

End Namespace
