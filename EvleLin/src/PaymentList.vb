' Shows the current user's payable items, and turns the item the user picks into a payment plus
' the server calls that follow it. When the form is first shown, the list is fetched with
' W_GetPaymentListByUserID and rows go to FL: either every fetched row or one fixed renewal row,
' depending on LN. A menu choice on a row arrives in FL_onMenuOptionSelected. Option 1 opens the
' Payment dialog with the VAT-inclusive amount; once the dialog returns OK, it branches on row.typ
' to write an invoice, update the user's parameters and, for some types, reload UsrInfo. Option 2
' hands the row to PayPal_Do instead. Every server call made by one instance of this form shares
' its single ser value, and the Payment dialog's fields are read after ShowDialog returns and
' before the dialog is disposed.
Imports MetroSet_UI.Forms

Public Class PaymentList
    ''' <summary>
    ''' Starts as an empty array rather than Nothing, so Length can be read on it. It is overwritten
    ''' with the server's list in PaymentList_Shown.
    ''' </summary>
    Dim Pay() As ws.Payment_list = {}
    ''' <summary>
    ''' A new GUID string is created once per form instance. It is passed in every server call this
    ''' form makes, both as its own argument and as the second argument to Enc, so all calls from
    ''' one opening of the form share the same value.
    ''' </summary>
    Dim ser As String = System.Guid.NewGuid.ToString
    ''' <summary>
    ''' Closes the form without taking any payment action.
    ''' </summary>
    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs on the form's Shown event, so the list is fetched after the form is first displayed.
    ''' The result decides which rows FL receives.
    ''' </summary>
    Private Sub PaymentList_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The user ID goes through Enc with ser, while MamoiType is sent as it is.
        Pay = wsxi.W_GetPaymentListByUserID(Enc(UsrInfo.UserID, ser), UsrInfo.MamoiType, ser)
        ' With an empty list nothing is added at all, not even the fixed renewal row of the non-HE
        ' branches.
        If Pay.Length <> 0 Then
            Dim Dollar As String = ""

            ' LN is upper-cased before matching, so "he" and "HE" take the same branch.
            Select Case UCase(LN)
                Case "HE"
                    ' Only the HE branch shows the rows that came from the server, each passed to
                    ' FL.Add with True.
                    For Each l As ws.Payment_list In Pay
                        FL.Add(l, True)
                    Next
                ' For AR, and in Case Else, the fetched rows are not shown. Instead one fixed row
                ' is built with SumToPay 1200 and typ 6, which the menu handler routes to the
                ' one-year extension case. The two branches differ only in the PayName text.
                Case "AR"
                    Dim p As New ws.Payment_list
                    p.SumToPay = 1200
                    p.PayName = "تجديد الاشتراك لسنه"
                    p.typ = 6
                    Dollar = "USD"
                    FL.Add(p, True)
                Case Else
                    Dim p As New ws.Payment_list
                    p.SumToPay = 1200
                    p.PayName = "Renew your membership for one year"
                    p.typ = 6
                    Dollar = "USD"
                    FL.Add(p, True)
            End Select
        End If
    End Sub
    Private Sub FL_Load(sender As Object, e As EventArgs) Handles FL.Load

    End Sub
    ''' <summary>
    ''' Handles a menu choice on a row. Opt 1 pays through the Payment dialog and then acts on
    ''' row.typ, Opt 2 pays through PayPal_Do, and any other Opt does nothing. Both options refuse a
    ''' row whose SumToPay is 0 and show a warning instead.
    ''' </summary>
    Private Sub FL_onMenuOptionSelected(sender As Object, e As EventArgs, item As String, ByVal row As ws.Payment_list, Opt As Integer) Handles FL.onMenuOptionSelected
        Select Case Opt
            Case 1
                If row.SumToPay <> 0 Then
                    Dim payForm As New Payment
                    ' The dialog gets the row's amount grossed up by vat percent: with SumToPay
                    ' 1000 and vat 17, 1000 * (17 / 100 + 1) = 1170. The invoice rows built below
                    ' still carry the plain row.SumToPay.
                    payForm.SumToPay = row.SumToPay * ((vat / 100) + 1)
                    payForm.plan = row.PayName
                    payForm.UserID = UsrInfo.UserID
                    payForm.Mo1 = UsrInfo.mo1
                    ' These properties must be set before ShowDialog, which blocks until the
                    ' dialog closes.
                    payForm.MetroDefaultSetButton1.Visible = False
                    payForm.ShowDialog()
                    ' Nothing is written unless the dialog returns OK; any other result skips
                    ' straight to Dispose. Every payForm value read below (cardResponce,
                    ' sumCredit, sumKopoun, KopunType, MetroSetTextBox8) comes from the closed but
                    ' not yet disposed dialog.
                    If payForm.DialogResult = Windows.Forms.DialogResult.OK Then
                        ' Cases 1, 3, 4, 6, 7, 8/9 and 10 each build the same invoice layout. They
                        ' differ in the second row's text and in the calls made after the invoice
                        ' is written.
                        Select Case row.typ
                            Case 1
                                'הוספת מספר עובדים
                                Dim Invo As New ws.W_Invo
                                ' The invoice header takes customer data from UsrInfo and
                                ' CompanyInfo, the accounting text from the row, and the card
                                ' approval number from payForm.cardResponce.
                                Invo.CustID = UsrInfo.IndexitCard
                                Invo.CustName = CompanyInfo.InvoCompany
                                Invo.CustContact = UsrInfo.username
                                Invo.Email = UsrInfo.Email
                                Invo.HP = CompanyInfo.InvoHP
                                Invo.ManoyType = UsrInfo.MamoiType
                                Invo.INVOtextForAccountment = row.PayName
                                Invo.Mo1 = UsrInfo.mo1
                                Invo.Notes = "חשבונית אוטומטית משרת ברזלית"
                                Invo.ReciptASM = payForm.cardResponce.DebitApproveNumber
                                Invo.ReciptText = "תשלום עבור - " & row.PayName
                                Invo.User = ""
                                Invo.Password = ""


                                ' r(1) declares two elements, at indexes 0 and 1: the priced item
                                ' and a zero-priced descriptive line.
                                Dim r(1) As ws.W_InvoRow
                                Dim rr As ws.W_InvoRow

                                ' rr is reused, but each New creates a fresh row object before it
                                ' is filled. So r(0) and r(1) end up holding different objects.
                                rr = New ws.W_InvoRow
                                rr.ProID = 0
                                rr.ProName = row.PayName
                                rr.ProVINS = row.SumToPay 'ככולל מע"מ
                                rr.QTW = 1
                                r(0) = rr

                                rr = New ws.W_InvoRow
                                rr.ProID = 0
                                rr.ProName = "התשלום עבור הוספת משתמש נוסף למנוי"
                                rr.ProVINS = 0 'ככולל מע"מ
                                rr.QTW = 1
                                r(1) = rr

                                ' Invo.Rows holds exactly these two rows unless a KopunType 1
                                ' coupon appends a third.
                                Invo.Rows = r

                                ' A KopunType 1 coupon becomes a negative invoice row. A KopunType
                                ' 2 coupon adds no row here and is recorded as a receipt line
                                ' further down.
                                If payForm.sumKopoun <> 0 Then
                                    Select Case payForm.KopunType
                                        Case 1 'הנחת שירות
                                            ' The coupon sum is treated as VAT-inclusive and
                                            ' reduced to its net value: with sumKopoun 117 and vat
                                            ' 17, 117 / (100 + 17) * 100 = 100.
                                            Dim p As Double = payForm.sumKopoun / (100 + vat) * 100
                                            ' ReDim Preserve with the current Length as the new
                                            ' upper bound grows the array by one and keeps the
                                            ' existing rows. Length 2 becomes 3, and the new slot
                                            ' is index 2.
                                            ReDim Preserve Invo.Rows(Invo.Rows.Length)

                                            Dim rrk As New ws.W_InvoRow
                                            rrk = New ws.W_InvoRow
                                            rrk.ProID = 0
                                            rrk.ProName = "הנחת קופון / שדרוג"
                                            rrk.ProVINS = p
                                            ' A quantity of -1 times the positive net price p
                                            ' makes this row subtract p from the invoice total.
                                            rrk.QTW = -1

                                            ' Length - 1 addresses the slot the ReDim just added.
                                            Invo.Rows(Invo.Rows.Length - 1) = rrk
                                        Case 2 'הנחה כספית
                                    End Select
                                End If

                                ' Receipt lines start empty and are appended one at a time, credit
                                ' first and then a KopunType 2 coupon. The array can therefore end
                                ' with 0, 1 or 2 entries.
                                Dim Recipts() As ws.W_InvoRecipt = {}
                                If payForm.sumCredit <> 0 Then
                                    Dim Pay_1 As New ws.W_InvoRecipt
                                    Pay_1.SM = payForm.sumCredit
                                    Pay_1.Typ = 1 'אשראי
                                    ' The credit receipt line uses the card approval number as its
                                    ' description, the same value stored as ReciptASM on the
                                    ' header.
                                    Pay_1.descr = payForm.cardResponce.DebitApproveNumber

                                    ' Same grow-by-one pattern as for the rows. From length 0 the
                                    ' upper bound becomes 0, giving one slot at index 0.
                                    ReDim Preserve Recipts(Recipts.Length)
                                    Recipts(Recipts.Length - 1) = Pay_1
                                End If

                                ' Only KopunType 2 coupons become a receipt line; a KopunType 1
                                ' coupon was already handled as an invoice row.
                                If payForm.KopunType = 2 Then
                                    If payForm.sumKopoun <> 0 Then
                                        Dim nm As New ws.W_InvoRecipt
                                        nm.SM = payForm.sumKopoun
                                        nm.Typ = 2 'הנחת קופון/שדרוג
                                        ' The coupon receipt line's description is the text of
                                        ' MetroSetTextBox8 on the Payment form.
                                        nm.descr = payForm.MetroSetTextBox8.Text

                                        ReDim Preserve Recipts(Recipts.Length)
                                        Recipts(Recipts.Length - 1) = nm
                                    End If

                                End If
                                ' ReciptRows can be an empty array when neither credit nor a
                                ' KopunType 2 coupon was used.
                                Invo.ReciptRows = Recipts
                                ' The total receipt sum is the coupon sum plus the credit sum,
                                ' whatever the coupon type. For example, sumCredit 1053 and
                                ' sumKopoun 117 give 1170.
                                Invo.ReciptSumAll = payForm.sumKopoun + payForm.sumCredit
                                ' Invo is replaced by what the server returns, so any field the
                                ' server fills in is available to later calls in the same case.
                                Invo = wsxi.W_WriteInvoOnIndexit(Invo, UsrInfo.UserID)
                                ' dsc carries the MetroSetTextBox8 entry only when a coupon sum
                                ' was used; otherwise it stays an empty string. Either way it goes
                                ' through Enc before being sent.
                                Dim dsc As String = ""
                                If payForm.sumKopoun <> 0 Then
                                    dsc = payForm.MetroSetTextBox8.Text
                                End If
                                ' Sends the current Tokef and MamoiType unchanged and 0 as the
                                ' fourth argument. The card response's iser value is sent without
                                ' Enc.
                                wsxi.W_UpdateUserparms(Enc(UsrInfo.UserID, ser), ser, UsrInfo.Tokef, 0, Enc(dsc, ser), payForm.cardResponce.iser, UsrInfo.MamoiType)
                                ' No Try block surrounds these server calls, so an exception from
                                ' any of them ends the handler before this message appears.
                                MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, "תשלום עבור שדרוג מנוי בוצע בהצלחה" & vbCrLf & "אל תשכח להדפיס את החשבונית", "תשלום", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Case 2

                            ' Case 3 repeats the case 1 invoice build. Only the second row's text,
                            ' the W_UpdateUserparms arguments and the UsrInfo reload differ.
                            Case 3
                                'ממנוי רב משתמשים לטרמינלים
                                Dim Invo As New ws.W_Invo
                                Invo.CustID = UsrInfo.IndexitCard
                                Invo.CustName = CompanyInfo.InvoCompany
                                Invo.CustContact = UsrInfo.username
                                Invo.Email = UsrInfo.Email
                                Invo.HP = CompanyInfo.InvoHP
                                Invo.ManoyType = UsrInfo.MamoiType
                                Invo.INVOtextForAccountment = row.PayName
                                Invo.Mo1 = UsrInfo.mo1
                                Invo.Notes = "חשבונית אוטומטית משרת ברזלית"
                                Invo.ReciptASM = payForm.cardResponce.DebitApproveNumber
                                Invo.ReciptText = "תשלום עבור - " & row.PayName
                                Invo.User = ""
                                Invo.Password = ""

                                Dim r(1) As ws.W_InvoRow
                                Dim rr As ws.W_InvoRow

                                rr = New ws.W_InvoRow
                                rr.ProID = 0
                                rr.ProName = row.PayName
                                rr.ProVINS = row.SumToPay 'ככולל מע"מ
                                rr.QTW = 1
                                r(0) = rr

                                rr = New ws.W_InvoRow
                                rr.ProID = 0
                                ' Here the old MamoiType passes through TrnsLN with LN, whereas
                                ' case 4 inserts it unchanged.
                                rr.ProName = "התשלום עבור שדרוג מנוי: " & vbCrLf & "ממנוי - " & TrnsLN(UsrInfo.MamoiType, LN) & vbCrLf & "למנוי - מנוי טרמינל - ללא הגבלה"
                                rr.ProVINS = 0 'ככולל מע"מ
                                rr.QTW = 1
                                r(1) = rr

                                Invo.Rows = r

                                If payForm.sumKopoun <> 0 Then
                                    Select Case payForm.KopunType
                                        Case 1 'הנחת שירות
                                            Dim p As Double = payForm.sumKopoun / (100 + vat) * 100
                                            ReDim Preserve Invo.Rows(Invo.Rows.Length)

                                            Dim rrk As New ws.W_InvoRow
                                            rrk = New ws.W_InvoRow
                                            rrk.ProID = 0
                                            rrk.ProName = "הנחת קופון / שדרוג"
                                            rrk.ProVINS = p
                                            rrk.QTW = -1

                                            Invo.Rows(Invo.Rows.Length - 1) = rrk
                                        Case 2 'הנחה כספית
                                    End Select
                                End If

                                Dim Recipts() As ws.W_InvoRecipt = {}
                                If payForm.sumCredit <> 0 Then
                                    Dim Pay_1 As New ws.W_InvoRecipt
                                    Pay_1.SM = payForm.sumCredit
                                    Pay_1.Typ = 1 'אשראי
                                    Pay_1.descr = payForm.cardResponce.DebitApproveNumber

                                    ReDim Preserve Recipts(Recipts.Length)
                                    Recipts(Recipts.Length - 1) = Pay_1
                                End If

                                If payForm.KopunType = 2 Then
                                    If payForm.sumKopoun <> 0 Then
                                        Dim nm As New ws.W_InvoRecipt
                                        nm.SM = payForm.sumKopoun
                                        nm.Typ = 2 'הנחת קופון/שדרוג
                                        nm.descr = payForm.MetroSetTextBox8.Text

                                        ReDim Preserve Recipts(Recipts.Length)
                                        Recipts(Recipts.Length - 1) = nm
                                    End If

                                End If
                                Invo.ReciptRows = Recipts
                                Invo.ReciptSumAll = payForm.sumKopoun + payForm.sumCredit
                                Invo = wsxi.W_WriteInvoOnIndexit(Invo, UsrInfo.UserID)
                                Dim dsc As String = ""
                                If payForm.sumKopoun <> 0 Then
                                    dsc = payForm.MetroSetTextBox8.Text
                                End If
                                ' Sends -1 as the fourth argument and a fixed label string in
                                ' place of the current MamoiType.
                                wsxi.W_UpdateUserparms(Enc(UsrInfo.UserID, ser), ser, UsrInfo.Tokef, -1, Enc(dsc, ser), payForm.cardResponce.iser, "מנוי טרמינל - ללא הגבלה")

                                ' UsrInfo is replaced by the result of W_CheckUserLogin. The call
                                ' is built from the old UsrInfo's UserID, EmployeeUser and Pass
                                ' plus System_Serial, each through Enc with ser. It runs only
                                ' after the invoice and the parameter update have been sent, and
                                ' the success message waits for it to return.
                                UsrInfo = wsxi.W_CheckUserLogin(Enc(UsrInfo.UserID, ser), Enc(UsrInfo.EmployeeUser, ser), Enc(UsrInfo.Pass, ser), Enc(System_Serial, ser), ser, My.Computer.Info.OSFullName, Environment.MachineName, 0, Application.ProductVersion, Application.StartupPath)

                                MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, "תשלום עבור שדרוג מנוי בוצע בהצלחה" & vbCrLf & "אל תשכח להדפיס את החשבונית", "תשלום", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ' Case 4 follows the same invoice build and the same UsrInfo reload as
                            ' case 3.
                            Case 4
                                'שדרוג למנוי רב משתמשים
                                Dim Invo As New ws.W_Invo
                                Invo.CustID = UsrInfo.IndexitCard
                                Invo.CustName = CompanyInfo.InvoCompany
                                Invo.CustContact = UsrInfo.username
                                Invo.Email = UsrInfo.Email
                                Invo.HP = CompanyInfo.InvoHP
                                Invo.ManoyType = UsrInfo.MamoiType
                                Invo.INVOtextForAccountment = row.PayName
                                Invo.Mo1 = UsrInfo.mo1
                                Invo.Notes = "חשבונית אוטומטית משרת ברזלית"
                                Invo.ReciptASM = payForm.cardResponce.DebitApproveNumber
                                Invo.ReciptText = "תשלום עבור - " & row.PayName
                                Invo.User = ""
                                Invo.Password = ""

                                Dim r(1) As ws.W_InvoRow
                                Dim rr As ws.W_InvoRow

                                rr = New ws.W_InvoRow
                                rr.ProID = 0
                                rr.ProName = row.PayName
                                rr.ProVINS = row.SumToPay 'ככולל מע"מ
                                rr.QTW = 1
                                r(0) = rr

                                rr = New ws.W_InvoRow
                                rr.ProID = 0
                                ' The old MamoiType is inserted into the row text as it is,
                                ' without TrnsLN.
                                rr.ProName = "התשלום עבור שדרוג מנוי: " & vbCrLf & "ממנוי - " & UsrInfo.MamoiType & vbCrLf & "למנוי - מנוי רב משתמשים"
                                rr.ProVINS = 0 'ככולל מע"מ
                                rr.QTW = 1
                                r(1) = rr

                                Invo.Rows = r

                                If payForm.sumKopoun <> 0 Then
                                    Select Case payForm.KopunType
                                        Case 1 'הנחת שירות
                                            Dim p As Double = payForm.sumKopoun / (100 + vat) * 100
                                            ReDim Preserve Invo.Rows(Invo.Rows.Length)

                                            Dim rrk As New ws.W_InvoRow
                                            rrk = New ws.W_InvoRow
                                            rrk.ProID = 0
                                            rrk.ProName = "הנחת קופון / שדרוג"
                                            rrk.ProVINS = p
                                            rrk.QTW = -1

                                            Invo.Rows(Invo.Rows.Length - 1) = rrk
                                        Case 2 'הנחה כספית
                                    End Select
                                End If

                                Dim Recipts() As ws.W_InvoRecipt = {}
                                If payForm.sumCredit <> 0 Then
                                    Dim Pay_1 As New ws.W_InvoRecipt
                                    Pay_1.SM = payForm.sumCredit
                                    Pay_1.Typ = 1 'אשראי
                                    Pay_1.descr = payForm.cardResponce.DebitApproveNumber

                                    ReDim Preserve Recipts(Recipts.Length)
                                    Recipts(Recipts.Length - 1) = Pay_1
                                End If

                                If payForm.KopunType = 2 Then
                                    If payForm.sumKopoun <> 0 Then
                                        Dim nm As New ws.W_InvoRecipt
                                        nm.SM = payForm.sumKopoun
                                        nm.Typ = 2 'הנחת קופון/שדרוג
                                        nm.descr = payForm.MetroSetTextBox8.Text

                                        ReDim Preserve Recipts(Recipts.Length)
                                        Recipts(Recipts.Length - 1) = nm
                                    End If

                                End If
                                Invo.ReciptRows = Recipts
                                Invo.ReciptSumAll = payForm.sumKopoun + payForm.sumCredit
                                Invo = wsxi.W_WriteInvoOnIndexit(Invo, UsrInfo.UserID)
                                Dim dsc As String = ""
                                If payForm.sumKopoun <> 0 Then
                                    dsc = payForm.MetroSetTextBox8.Text
                                End If

                                ' Passes the current UsrInfo.CountOfAllowedWorkstations as the
                                ' fourth argument and a fixed label string as the last.
                                wsxi.W_UpdateUserparms(Enc(UsrInfo.UserID, ser), ser, UsrInfo.Tokef, UsrInfo.CountOfAllowedWorkstations, Enc(dsc, ser), payForm.cardResponce.iser, "מנוי רב משתמשים")
                                UsrInfo = wsxi.W_CheckUserLogin(Enc(UsrInfo.UserID, ser), Enc(UsrInfo.EmployeeUser, ser), Enc(UsrInfo.Pass, ser), Enc(System_Serial, ser), ser, My.Computer.Info.OSFullName, Environment.MachineName, 0, Application.ProductVersion, Application.StartupPath)

                                MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, "תשלום עבור שדרוג מנוי בוצע בהצלחה" & vbCrLf & "אל תשכח להדפיס את החשבונית", "תשלום", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ' Case 5 writes no invoice. It fetches the user's plan record, sets
                            ' CurrentYetra to 0 and sends the whole record back with
                            ' W_UpdatePayPlan.
                            Case 5 'חידוש תוכנית תשלום ליתרה זכות
                                Dim NR As New ws.W_UserPlanx
                                ' NR is replaced by the record returned from W_getUserPlanx, so
                                ' the record sent back is the server's copy with only CurrentYetra
                                ' changed.
                                NR = wsxi.W_getUserPlanx(Enc(UsrInfo.UserID, ser), ser)
                                NR.CurrentYetra = 0
                                Dim suc As Boolean = False
                                suc = wsxi.W_UpdatePayPlan(Enc(UsrInfo.UserID, ser), ser, NR)
                                ' On success a new Login form is shown before this form closes. On
                                ' failure the form is shown again with a warning, and UsrInfo is
                                ' left as it was.
                                If suc Then
                                    Dim Lg As New Login
                                    Lg.Show()
                                    Me.Close()
                                Else
                                    Me.Show()
                                    MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, "בעייה כללית נא פנה לתמיכה בטלפון 030000000", "בעייה בהתחברות", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                End If
                            ' Case 6 extends Tokef by one year. The same Tokef.AddYears(1) value
                            ' goes into the second row's text and into W_UpdateUserparms, while
                            ' UsrInfo.Tokef itself changes only through the reload at the end.
                            Case 6 'חידוש תוקף
                                Dim Invo As New ws.W_Invo
                                Invo.CustID = UsrInfo.IndexitCard
                                Invo.CustName = CompanyInfo.InvoCompany
                                Invo.CustContact = UsrInfo.username
                                Invo.Email = UsrInfo.Email
                                Invo.HP = CompanyInfo.InvoHP
                                Invo.ManoyType = UsrInfo.MamoiType
                                Invo.INVOtextForAccountment = row.PayName
                                Invo.Mo1 = UsrInfo.mo1
                                Invo.Notes = "חשבונית אוטומטית משרת ברזלית"
                                Invo.ReciptASM = payForm.cardResponce.DebitApproveNumber
                                Invo.ReciptText = "תשלום עבור - " & row.PayName
                                Invo.User = ""
                                Invo.Password = ""

                                Dim r(1) As ws.W_InvoRow
                                Dim rr As ws.W_InvoRow

                                rr = New ws.W_InvoRow
                                rr.ProID = 0
                                rr.ProName = row.PayName
                                rr.ProVINS = row.SumToPay 'ככולל מע"מ
                                rr.QTW = 1
                                r(0) = rr

                                rr = New ws.W_InvoRow
                                rr.ProID = 0
                                rr.ProName = "התשלום מכסה עד ליום: " & UsrInfo.Tokef.AddYears(1)
                                rr.ProVINS = 0 'ככולל מע"מ
                                rr.QTW = 1
                                r(1) = rr

                                Invo.Rows = r

                                If payForm.sumKopoun <> 0 Then
                                    Select Case payForm.KopunType
                                        Case 1 'הנחת שירות
                                            Dim p As Double = payForm.sumKopoun / (100 + vat) * 100
                                            ReDim Preserve Invo.Rows(Invo.Rows.Length)

                                            Dim rrk As New ws.W_InvoRow
                                            rrk = New ws.W_InvoRow
                                            rrk.ProID = 0
                                            rrk.ProName = "הנחת קופון / שדרוג"
                                            rrk.ProVINS = p
                                            rrk.QTW = -1

                                            Invo.Rows(Invo.Rows.Length - 1) = rrk
                                        Case 2 'הנחה כספית
                                    End Select
                                End If

                                Dim Recipts() As ws.W_InvoRecipt = {}
                                If payForm.sumCredit <> 0 Then
                                    Dim Pay_1 As New ws.W_InvoRecipt
                                    Pay_1.SM = payForm.sumCredit
                                    Pay_1.Typ = 1 'אשראי
                                    Pay_1.descr = payForm.cardResponce.DebitApproveNumber

                                    ReDim Preserve Recipts(Recipts.Length)
                                    Recipts(Recipts.Length - 1) = Pay_1
                                End If

                                If payForm.KopunType = 2 Then
                                    If payForm.sumKopoun <> 0 Then
                                        Dim nm As New ws.W_InvoRecipt
                                        nm.SM = payForm.sumKopoun
                                        nm.Typ = 2 'הנחת קופון/שדרוג
                                        nm.descr = payForm.MetroSetTextBox8.Text

                                        ReDim Preserve Recipts(Recipts.Length)
                                        Recipts(Recipts.Length - 1) = nm
                                    End If

                                End If
                                Invo.ReciptRows = Recipts
                                Invo.ReciptSumAll = payForm.sumKopoun + payForm.sumCredit
                                Invo = wsxi.W_WriteInvoOnIndexit(Invo, UsrInfo.UserID)
                                Dim dsc As String = ""
                                If payForm.sumKopoun <> 0 Then
                                    dsc = payForm.MetroSetTextBox8.Text
                                End If

                                ' Unlike cases 1 and 7, the date argument here is the extended
                                ' date rather than the current Tokef.
                                wsxi.W_UpdateUserparms(Enc(UsrInfo.UserID, ser), ser, UsrInfo.Tokef.AddYears(1), 0, Enc(dsc, ser), payForm.cardResponce.iser, UsrInfo.MamoiType)
                                ' Reloads UsrInfo as in cases 3 and 4, after the extended date has
                                ' been sent.
                                UsrInfo = wsxi.W_CheckUserLogin(Enc(UsrInfo.UserID, ser), Enc(UsrInfo.EmployeeUser, ser), Enc(UsrInfo.Pass, ser), Enc(System_Serial, ser), ser, My.Computer.Info.OSFullName, Environment.MachineName, 0, Application.ProductVersion, Application.StartupPath)

                                MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, "תשלום עבור הארכת תוקף מנוי בוצע בהצלחה" & vbCrLf & "אל תשכח להדפיס את החשבונית", "תשלום", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ' Case 7 builds the same invoice with a service-call instruction as
                            ' its second row, then registers the service payment.
                            Case 7 'שירות
                                Dim Invo As New ws.W_Invo
                                Invo.CustID = UsrInfo.IndexitCard
                                Invo.CustName = CompanyInfo.InvoCompany
                                Invo.CustContact = UsrInfo.username
                                Invo.Email = UsrInfo.Email
                                Invo.HP = CompanyInfo.InvoHP
                                Invo.ManoyType = UsrInfo.MamoiType
                                Invo.INVOtextForAccountment = row.PayName
                                Invo.Mo1 = UsrInfo.mo1
                                Invo.Notes = "חשבונית אוטומטית משרת ברזלית"
                                Invo.ReciptASM = payForm.cardResponce.DebitApproveNumber
                                Invo.ReciptText = "תשלום עבור - " & row.PayName
                                Invo.User = ""
                                Invo.Password = ""

                                Dim r(1) As ws.W_InvoRow
                                Dim rr As ws.W_InvoRow

                                rr = New ws.W_InvoRow
                                rr.ProID = 0
                                rr.ProName = row.PayName
                                rr.ProVINS = row.SumToPay 'ככולל מע"מ
                                rr.QTW = 1
                                r(0) = rr

                                rr = New ws.W_InvoRow
                                rr.ProID = 0
                                rr.ProName = "נא השלם פתיחת ק-שירות מתפריט עזרה בתוכנה" & vbCrLf & "טכנאי יצור איתך קשר תוך 3 שעות במידה וקריאת השירות נפתחה במסגרת יום העסקים ובהתאם לשעות הפעילות של החברה"
                                rr.ProVINS = 0 'ככולל מע"מ
                                rr.QTW = 1
                                r(1) = rr

                                Invo.Rows = r

                                If payForm.sumKopoun <> 0 Then
                                    Select Case payForm.KopunType
                                        Case 1 'הנחת שירות
                                            Dim p As Double = payForm.sumKopoun / (100 + vat) * 100
                                            ReDim Preserve Invo.Rows(Invo.Rows.Length)

                                            Dim rrk As New ws.W_InvoRow
                                            rrk = New ws.W_InvoRow
                                            rrk.ProID = 0
                                            rrk.ProName = "הנחת קופון / שדרוג"
                                            rrk.ProVINS = p
                                            rrk.QTW = -1

                                            Invo.Rows(Invo.Rows.Length - 1) = rrk
                                        Case 2 'הנחה כספית
                                    End Select
                                End If

                                Dim Recipts() As ws.W_InvoRecipt = {}
                                If payForm.sumCredit <> 0 Then
                                    Dim Pay_1 As New ws.W_InvoRecipt
                                    Pay_1.SM = payForm.sumCredit
                                    Pay_1.Typ = 1 'אשראי
                                    Pay_1.descr = payForm.cardResponce.DebitApproveNumber

                                    ReDim Preserve Recipts(Recipts.Length)
                                    Recipts(Recipts.Length - 1) = Pay_1
                                End If

                                If payForm.KopunType = 2 Then
                                    If payForm.sumKopoun <> 0 Then
                                        Dim nm As New ws.W_InvoRecipt
                                        nm.SM = payForm.sumKopoun
                                        nm.Typ = 2 'הנחת קופון/שדרוג
                                        nm.descr = payForm.MetroSetTextBox8.Text

                                        ReDim Preserve Recipts(Recipts.Length)
                                        Recipts(Recipts.Length - 1) = nm
                                    End If

                                End If
                                Invo.ReciptRows = Recipts
                                Invo.ReciptSumAll = payForm.sumKopoun + payForm.sumCredit
                                Invo = wsxi.W_WriteInvoOnIndexit(Invo, UsrInfo.UserID)
                                ' Uses vASM from the invoice returned on the previous line, so
                                ' this call must come after W_WriteInvoOnIndexit and the
                                ' reassignment of Invo.
                                wsxi.W_AddServicePayment(Enc(UsrInfo.UserID, ser), ser, Invo.vASM)
                                Dim dsc As String = ""
                                If payForm.sumKopoun <> 0 Then
                                    dsc = payForm.MetroSetTextBox8.Text
                                End If
                                ' Parameters are sent with the current Tokef and MamoiType, and
                                ' UsrInfo is not reloaded in this case.
                                wsxi.W_UpdateUserparms(Enc(UsrInfo.UserID, ser), ser, UsrInfo.Tokef, 0, Enc(dsc, ser), payForm.cardResponce.iser, UsrInfo.MamoiType)
                                MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, "תשלום עבור קריאת שירות בוצע בהצלחה" & vbCrLf & "פתח קריאת שירות מתפריט התוכנה בעזרה", "תשלום", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ' typ 8 and 9 share one branch; the only difference between them is
                            ' the Days value worked out after the invoice is written.
                            Case 8, 9 'קופון אנדרויד
                                Dim Invo As New ws.W_Invo
                                Invo.CustID = UsrInfo.IndexitCard
                                Invo.CustName = CompanyInfo.InvoCompany
                                Invo.CustContact = UsrInfo.username
                                Invo.Email = UsrInfo.Email
                                Invo.HP = CompanyInfo.InvoHP
                                Invo.ManoyType = UsrInfo.MamoiType
                                Invo.INVOtextForAccountment = row.PayName
                                Invo.Mo1 = UsrInfo.mo1
                                Invo.Notes = "חשבונית אוטומטית משרת ברזלית"
                                Invo.ReciptASM = payForm.cardResponce.DebitApproveNumber
                                Invo.ReciptText = "תשלום עבור - " & row.PayName
                                Invo.User = ""
                                Invo.Password = ""

                                Dim r(1) As ws.W_InvoRow
                                Dim rr As ws.W_InvoRow

                                rr = New ws.W_InvoRow
                                rr.ProID = 0
                                rr.ProName = row.PayName
                                rr.ProVINS = row.SumToPay 'ככולל מע"מ
                                rr.QTW = 1
                                r(0) = rr

                                rr = New ws.W_InvoRow
                                rr.ProID = 0
                                rr.ProName = "כנס ל-google Play והורד תוכנת ברזלית מובייל בטלפון אנדרויד שלך" & vbCrLf & "לאחר שתפעיל את האפליקציה במכשירך השתמש במס' קופון שהונפק עבורך ברכישה זו"
                                rr.ProVINS = 0 'ככולל מע"מ
                                rr.QTW = 1
                                r(1) = rr

                                Invo.Rows = r

                                If payForm.sumKopoun <> 0 Then
                                    Select Case payForm.KopunType
                                        Case 1 'הנחת שירות
                                            Dim p As Double = payForm.sumKopoun / (100 + vat) * 100
                                            ReDim Preserve Invo.Rows(Invo.Rows.Length)

                                            Dim rrk As New ws.W_InvoRow
                                            rrk = New ws.W_InvoRow
                                            rrk.ProID = 0
                                            rrk.ProName = "הנחת קופון / שדרוג"
                                            rrk.ProVINS = p
                                            rrk.QTW = -1

                                            Invo.Rows(Invo.Rows.Length - 1) = rrk
                                        Case 2 'הנחה כספית
                                    End Select
                                End If

                                Dim Recipts() As ws.W_InvoRecipt = {}
                                If payForm.sumCredit <> 0 Then
                                    Dim Pay_1 As New ws.W_InvoRecipt
                                    Pay_1.SM = payForm.sumCredit
                                    Pay_1.Typ = 1 'אשראי
                                    Pay_1.descr = payForm.cardResponce.DebitApproveNumber

                                    ReDim Preserve Recipts(Recipts.Length)
                                    Recipts(Recipts.Length - 1) = Pay_1
                                End If

                                If payForm.KopunType = 2 Then
                                    If payForm.sumKopoun <> 0 Then
                                        Dim nm As New ws.W_InvoRecipt
                                        nm.SM = payForm.sumKopoun
                                        nm.Typ = 2 'הנחת קופון/שדרוג
                                        nm.descr = payForm.MetroSetTextBox8.Text

                                        ReDim Preserve Recipts(Recipts.Length)
                                        Recipts(Recipts.Length - 1) = nm
                                    End If

                                End If
                                Invo.ReciptRows = Recipts
                                Invo.ReciptSumAll = payForm.sumKopoun + payForm.sumCredit
                                ' Unlike case 7, nothing from the returned invoice is used
                                ' afterwards.
                                Invo = wsxi.W_WriteInvoOnIndexit(Invo, UsrInfo.UserID)
                                Dim dsc As String = ""
                                If payForm.sumKopoun <> 0 Then
                                    dsc = payForm.MetroSetTextBox8.Text
                                End If
                                ' Days is 365 for typ 8 and 180 for typ 9.
                                Dim Days As Integer = 0
                                Select Case row.typ
                                    Case 8 'קופון אנדרויד שנתי
                                        Days = 365
                                    Case 9 'קופון אנדרויד חצי
                                        Days = 180
                                End Select
                                ' Sends the plain row.SumToPay, not the VAT-inclusive amount the
                                ' dialog showed, along with Days and the row name.
                                wsxi.W_AddAndroidKopoun(Enc(UsrInfo.UserID, ser), ser, row.SumToPay, Days, row.PayName)
                                MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, "תשלום עבור " & row.PayName & " בוצע בהצלחה" & vbCrLf & "נא הורד את האפליקציה מ-Google Play והשתמש במס' קופון שהופק עבורך", "תשלום", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            ' typ 10 builds the same invoice with an API gateway description as
                            ' its second row, then runs the same tail as typ 8 and 9.
                            Case 10 'API
                                Dim Invo As New ws.W_Invo
                                Invo.CustID = UsrInfo.IndexitCard
                                Invo.CustName = CompanyInfo.InvoCompany
                                Invo.CustContact = UsrInfo.username
                                Invo.Email = UsrInfo.Email
                                Invo.HP = CompanyInfo.InvoHP
                                Invo.ManoyType = UsrInfo.MamoiType
                                Invo.INVOtextForAccountment = row.PayName
                                Invo.Mo1 = UsrInfo.mo1
                                Invo.Notes = "חשבונית אוטומטית משרת ברזלית"
                                Invo.ReciptASM = payForm.cardResponce.DebitApproveNumber
                                Invo.ReciptText = "תשלום עבור - " & row.PayName
                                Invo.User = ""
                                Invo.Password = ""

                                Dim r(1) As ws.W_InvoRow
                                Dim rr As ws.W_InvoRow

                                rr = New ws.W_InvoRow
                                rr.ProID = 0
                                rr.ProName = row.PayName
                                rr.ProVINS = row.SumToPay 'ככולל מע"מ
                                rr.QTW = 1
                                r(0) = rr

                                rr = New ws.W_InvoRow
                                rr.ProID = 0
                                rr.ProName = "תשלום חד פעמי לפתיחת GATEWAY של ממשק API להעברת תעודות למערכת הנה""ח"
                                rr.ProVINS = 0 'ככולל מע"מ
                                rr.QTW = 1
                                r(1) = rr

                                Invo.Rows = r

                                If payForm.sumKopoun <> 0 Then
                                    Select Case payForm.KopunType
                                        Case 1 'הנחת שירות
                                            Dim p As Double = payForm.sumKopoun / (100 + vat) * 100
                                            ReDim Preserve Invo.Rows(Invo.Rows.Length)

                                            Dim rrk As New ws.W_InvoRow
                                            rrk = New ws.W_InvoRow
                                            rrk.ProID = 0
                                            rrk.ProName = "הנחת קופון / שדרוג"
                                            rrk.ProVINS = p
                                            rrk.QTW = -1

                                            Invo.Rows(Invo.Rows.Length - 1) = rrk
                                        Case 2 'הנחה כספית
                                    End Select
                                End If

                                Dim Recipts() As ws.W_InvoRecipt = {}
                                If payForm.sumCredit <> 0 Then
                                    Dim Pay_1 As New ws.W_InvoRecipt
                                    Pay_1.SM = payForm.sumCredit
                                    Pay_1.Typ = 1 'אשראי
                                    Pay_1.descr = payForm.cardResponce.DebitApproveNumber

                                    ReDim Preserve Recipts(Recipts.Length)
                                    Recipts(Recipts.Length - 1) = Pay_1
                                End If

                                If payForm.KopunType = 2 Then
                                    If payForm.sumKopoun <> 0 Then
                                        Dim nm As New ws.W_InvoRecipt
                                        nm.SM = payForm.sumKopoun
                                        nm.Typ = 2 'הנחת קופון/שדרוג
                                        nm.descr = payForm.MetroSetTextBox8.Text

                                        ReDim Preserve Recipts(Recipts.Length)
                                        Recipts(Recipts.Length - 1) = nm
                                    End If

                                End If
                                Invo.ReciptRows = Recipts
                                Invo.ReciptSumAll = payForm.sumKopoun + payForm.sumCredit
                                Invo = wsxi.W_WriteInvoOnIndexit(Invo, UsrInfo.UserID)
                                Dim dsc As String = ""
                                If payForm.sumKopoun <> 0 Then
                                    dsc = payForm.MetroSetTextBox8.Text
                                End If
                                Dim Days As Integer = 0
                                Select Case row.typ
                                    Case 8 'קופון אנדרויד שנתי
                                        Days = 365
                                    Case 9 'קופון אנדרויד חצי
                                        Days = 180
                                End Select
                                wsxi.W_AddAndroidKopoun(Enc(UsrInfo.UserID, ser), ser, row.SumToPay, Days, row.PayName)
                                ' Only the final message text differs from the typ 8 and 9 branch.
                                MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, "תשלום עבור " & row.PayName & " בוצע בהצלחה" & vbCrLf & "נא מסור את דפי ההסבר להתממשקות מתוך חוברת ההדרכה ליחידת פיתוח של מערכת הנה""ח", "תשלום", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End Select

                    End If
                    ' The dialog is disposed whatever its result, after every read of its fields
                    ' above.
                    payForm.Dispose()
                Else
                    ' A row with SumToPay 0 never opens the dialog.
                    MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, "אין סכום לתשלום בשורה שבחרת", "תשלום", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

            ' Option 2 skips the dialog, the invoice and every server call of option 1, and hands
            ' the row straight to PayPal_Do.PayPalPay.
            Case 2 'PayPal
                If row.SumToPay <> 0 Then
                    Dim Dollar As String = ""

                    ' Currency is ILS when upper-cased LN is HE, and USD for anything else. The
                    ' amount is the plain row.SumToPay with no VAT added, unlike option 1.
                    Select Case UCase(LN)
                        Case "HE"
                            Dollar = "ILS"
                        Case Else
                            Dollar = "USD"
                    End Select
                    PayPal_Do.PayPalPay(row.SumToPay, Dollar, row.PayName)
                Else
                    ' Same zero-amount guard as option 1.
                    MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, "אין סכום לתשלום בשורה שבחרת", "תשלום", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
        End Select
    End Sub

End Class
