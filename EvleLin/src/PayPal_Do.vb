' Creates a PayPal payment for an amount and currency, ties it to a receipt record for the current
' user, and opens the approval page in the default browser. A receipt record is first written
' through SQcommands with the status text "Open Payment Link". The ID from the first row read back
' for the user then becomes the PayPal invoice number, so the write must come before the payment
' is built. After the API creates the payment, its id is stored on that record and returned to the
' caller.
Imports PayPal.Api

Module PayPal_Do

    ''' <summary>
    ''' The return type is undeclared, so the result comes back as an Object holding payment.id; the
    ''' id is returned even when the link check below fails.
    ''' </summary>
    Function PayPalPay(ByVal Sm As Double, ByVal cur As String, ByVal DescriptionIs As String)
        Dim MypayID As String = ""
        Dim link As String = ""
        Dim configMap = ConfigManager.Instance.GetProperties()
        ' An OAuth token is fetched from the PayPal configuration on every call, before any
        ' database write, so a credential failure throws without creating a receipt record.
        Dim accessToken = New OAuthTokenCredential(configMap).GetAccessToken()

        Dim apiContext As APIContext = New APIContext(accessToken)

        ' Arguments are passed as ready-made SQL literals: the currency has its single quotes
        ' doubled, the amount is quoted, and the status is an N'' Unicode string.
        Call SQcommands.set_EX_TBL_users_Recipt_Paypal90(
        "'" & Replace(cur, "'", "''") & "'",
        "'" & Declares.UsrInfo.UserID & "'",
        "'" & Sm & "'",
        "0",
        "N'Open Payment Link'")

        ' The first row's ID links this payment to the receipt record; if no row comes back,
        ' Rows(0) throws.
        Dim MyresltId As Long = SQcommands.get_DS_TBL_users_Recipt_Paypal53(Declares.UsrInfo.UserID).Rows(0)("ID")

        Dim payment As PayPal.Api.Payment

        Dim payment_ As New PayPal.Api.Payment With {
            .intent = "order",
            .payer = New Payer() With {.payment_method = "paypal"}}

        Dim TransList_objectt As New List(Of Transaction)

        ' Total, subtotal and item price use the same two-decimal format with no digit grouping,
        ' so Sm = 1234.5 gives "1234.50" in all three, which agree with zero tax and shipping and
        ' a quantity of 1.
        Dim transaction As New Transaction With {.description = DescriptionIs,
                                                 .invoice_number = MyresltId & "",
                                                                   .amount = New Amount With {
                                                                  .currency = cur & "",
                                                                   .total = FormatNumber(Sm, 2, TriState.False, TriState.False, TriState.False),
            .details = New Details With {
                    .tax = "0",
                    .shipping = "0",
                   .subtotal = FormatNumber(Sm, 2, TriState.False, TriState.False, TriState.False)}
                                          },
                                           .item_list = New ItemList() With {
                                            .items = New List(Of Item) From {
                                                 New Item With {
                                                   .name = DescriptionIs,
                                                   .currency = cur & "",
                                                   .price = FormatNumber(Sm, 2, TriState.False, TriState.False, TriState.False),
                                                   .quantity = "1",
                                                   .sku = "sku"}
                                             }
                                         }
}

        TransList_objectt.Add(transaction)

        payment_.transactions = TransList_objectt

        payment_.redirect_urls = New RedirectUrls() With {
             .return_url = "http://payments.example/PayPalConfirm.aspx",
            .cancel_url = "http://google.com"
        }

        ' Create a payment using a APIContext

        payment = payment.Create(apiContext, payment_)

        link = payment.id

        ' The approval URL is read from the second link, which assumes the response lists exactly
        ' three links in that order; otherwise nothing is stored and no browser opens.
        If payment.links.Count = 3 Then
            Dim redirectUrl = payment.links(1).href
            Dim Myid As Long = Declares.UsrInfo.UserID
            ' Writes the PayPal payment id, with quotes doubled, onto the receipt record chosen
            ' above.
            Call SQcommands.set_EX_TBL_users_Recipt_Paypal89("N'" & Replace(payment.id, "'", "''") & "'", MyresltId)
            Process.Start(redirectUrl)
        End If

        Return link

    End Function

End Module
