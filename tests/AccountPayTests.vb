Imports System.Windows.Forms
Imports System.IO

Namespace EvleLin.Tests

    ''' <summary>Buying and invoices (PaymentList, Payment, List_Invoices) against the stand-in server; see AccountTests.</summary>
    <Collection("WinForms")>
    Public Class AccountPayTests

        ''' <summary>Opens the price list and picks the row of that type with the given option (1 card, 2 PayPal).</summary>
        Private Shared Sub Pick(typ As Integer, opt As Integer, ParamArray dialogs As Tuple(Of String, Action(Of Form))())
            Using f As New Global.EvleLin.PaymentList()
                f.Show()
                Application.DoEvents()
                Dim item = f.FL.flpListBox.Controls.OfType(Of Global.EvleLin.Ctl_ListView_List_Payments_item)().First(Function(i) i.row.typ = typ)
                If dialogs.Length > 0 Then AccountTests.Answer(dialogs)
                AccountTests.Click(If(opt = 1, CType(item.Button1, Control), item.Button2))
            End Using
        End Sub

        ''' <summary>Fills the card and pays; a declined charge leaves the dialog open, so it is cancelled after its message.</summary>
        Private Shared Function PayByCard(said As List(Of String), approved As Boolean) As Tuple(Of String, Action(Of Form))
            Return AccountTests.Step("Payment", Sub(d)
                                         Dim p = CType(d, Global.EvleLin.Payment)
                                         p.MetroSetTextBox3.Text = "ישראל ישראלי" : p.MetroSetTextBox4.Text = "123456782"
                                         p.MetroSetTextBox5.Text = "4580000000000000" : p.MetroSetTextBox1.Text = "12/30" : p.MetroSetTextBox2.Text = "123"
                                         p.MetroSetCheckBox1.Checked = True
                                         Dim answer = AccountTests.Step("MetroSetMessageBox", Sub(b)
                                                                                       said.Add(b.Controls("MessageText").Text)
                                                                                       b.DialogResult = DialogResult.OK
                                                                                       If Not approved Then p.DialogResult = DialogResult.Cancel
                                                                                   End Sub)
                                         If approved Then AccountTests.Answer(answer, AccountTests.Msg(said)) Else AccountTests.Answer(answer)
                                         AccountTests.Click(p.MetroSetButton1)
                                     End Sub)
        End Function

        <Fact>
        Public Sub ADeclinedCardBuysNothing()
            AccountTests.PaidAdmin()
            Dim tokef = Global.EvleLin.Declares.UsrInfo.Tokef
            Dim said As New List(Of String)
            Pick(6, 1, PayByCard(said, False))
            Assert.StartsWith(Global.EvleLin.Funcs.TrnsLN("כרטיס אשראי שהזנת לא עבר", "he"), said.Single())
            AccountTests.PaidAdmin()
            Assert.Equal(tokef, Global.EvleLin.Declares.UsrInfo.Tokef)
        End Sub

        <Fact>
        Public Sub AnApprovedCardRenewsForAYearWritesTheInvoiceAndItDownloadsAsPdf()
            AccountTests.PaidAdmin()
            Dim tokef = Global.EvleLin.Declares.UsrInfo.Tokef
            AccountTests.ApproveNextCharge()
            Dim said As New List(Of String)
            Pick(6, 1, PayByCard(said, True))
            Assert.Equal(2, said.Count)
            ' PaymentList logged in again: the new expiry comes from the server.
            Assert.Equal(tokef.AddYears(1), Global.EvleLin.Declares.UsrInfo.Tokef)

            Global.EvleLin.Declares.UsrInfo.IsDemo = 0
            Global.EvleLin.Declares.LocalDataPath = Path.Combine(Path.GetTempPath(), "acc-" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(Global.EvleLin.Declares.LocalDataPath)
            Using f As New Global.EvleLin.List_Invoices()
                f.Show()
                Application.DoEvents()
                Dim item = f.FL.flpListBox.Controls.OfType(Of Global.EvleLin.Ctl_ListView_List_Invoice_item)().First()
                AccountTests.Click(item.Button1)
                Dim pdf = Global.EvleLin.Declares.LocalDataPath & "\Download\" & item.row.vASM & ".pdf"
                Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(File.ReadAllBytes(pdf), 0, 4))
                Dim k = Guid.NewGuid().ToString()
                Dim price = Global.EvleLin.Declares.wsxi.W_GetPaymentListByUserID(Global.EvleLin.Func_Security.Enc("1001", k), "מנוי רב משתמשים", k).First(Function(r) r.typ = 6).SumToPay
                Assert.Equal(price, item.row.vSumAll, 2)
            End Using
            For Each v In Application.OpenForms.OfType(Of Global.EvleLin.PdfViewer)().ToList()
                v.Close()
            Next
        End Sub

        <Fact>
        Public Sub PayPalRecordsAnOpenLinkAndStaysUnpaid()
            AccountTests.PaidAdmin()
            Pick(7, 2)
            Dim r = Global.EvleLin.SQcommands.get_DS_TBL_users_Recipt_Paypal53("1001").Rows(0)
            Assert.Equal("Open Payment Link", r("Statustext"))
            Assert.Equal(0, CInt(r("StatusID")))
            Assert.True(IsDBNull(r("PaypalID")))
        End Sub

    End Class

End Namespace
