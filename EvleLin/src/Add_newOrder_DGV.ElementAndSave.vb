' Handles adding element rows to an order and saving the order. loadelement990 opens the element
' editor, either empty or filled from a row's JSON. On OK it turns the editor's result into an
' order row of kind 990, which is appended to Rows or replaces an entry; row ids are then
' renumbered, the local temp copy is written, sums are recalculated and the grid is updated.
' dosaveAsync checks the form, builds an order from Rows and the form's totals and sends it to the
' web service as Base64 JSON. It then links element and Klonas rows to the returned order id and
' offers printing, or writes the payload to a local file when no id comes back. Both paths expect
' a row's ZehuiBarzel text to have the form "N. name | UID".
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.IO
Imports System.Security.Policy
Imports System.Text
Imports System.Threading
Imports System.Timers
Imports System.Web.Services
Imports Microsoft.Win32
Imports MetroSet_UI
Imports MetroSet_UI.Forms
Imports Newtonsoft.Json
Imports VisualPlus.Toolkit.Controls.Data

Partial Public Class Add_newOrder_DGV
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds a new element row: no JSON is passed, so the editor opens with the default element JSON
    ''' and the next free row id.
    ''' </summary>
    Private Sub ToolStripMenuItem17_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem17.Click
        If Not CheckKlonassPermission(Me) Then Exit Sub

        loadelement990()

    End Sub
    ''' <summary>
    ''' Opens the element editor for a new row (rx_json empty) or for an existing row given as
    ''' serialized OrderRows JSON. The editor's IsEdit, not rx_json, decides whether the result
    ''' replaces a row or is appended. When it replaces, RowToMinipulate must be a valid index into
    ''' Rows, and inxd is passed on to DG_UPD.
    ''' </summary>
    Public Sub loadelement990(Optional rx_json As String = "", Optional ByVal RowToMinipulate As Integer = 0, Optional ByVal inxd As String = "")

        Dim i% = 1
        ' The next id is the last row's RowID plus 1, or 1 for an empty array. Rows must not be
        ' Nothing.
        If Rows.Length <> 0 Then
            i = Rows(Rows.Length - 1).RowID + 1
        End If
        Dim ele990 As New Elements_main


        If rx_json <> "" Then


            Dim x As ws.OrderRows = JsonConvert.DeserializeObject(Of ws.OrderRows)(rx_json)


            Dim UID As String
            ' ZehuiBarzel is split on "|", and the trimmed part after it is the element UID, so
            ' the text must contain "|".
            UID = Trim(x.ZehuiBarzel.Split("|")(1))
            ele990.UID = UID
            ' The order number label is filled only when GetInum accepts the form's current order
            ' id.
            If GetInum(ord.OrderID, False) Then
                ele990.Label7.Text = ord.OrderID
            End If

            ele990.cnt_places.Value = x.qtw

            ' An edited row keeps its number; its name is shown without the "N. " the row adds.
            i = x.RowID
            ' Example: for "3. Beam A | X1", part 0 is "3. Beam A ", InStr finds ". " at 2, Mid
            ' from 4 gives "Beam A ", and Trim leaves "Beam A".
            ele990.TextBox1.Text = Trim(Mid(x.ZehuiBarzel.Split("|")(0), InStr(x.ZehuiBarzel, ". ") + 2))


            ' The stored element design for this UID is reloaded. With no stored record the editor
            ' starts from the default jelement990 JSON, and ElementID is not set.
            Dim elementTable As DataTable = get_DS_TBL_users_Orders_Elements_By_ser(UID)
            If elementTable.Rows.Count <> 0 Then
                ele990.ElementID = elementTable.Rows(0)("ID")
                ele990._jsonText = elementTable.Rows(0)("Jsontxt")
            Else
                ele990._jsonText = jelement990
            End If
        Else

            ele990._jsonText = jelement990
        End If
        ' RowId is the next free id for a new row or the row's own id when editing; it becomes
        ' RA.RowID and the prefix of ZehuiBarzel.
        ele990.RowId = i

        ele990.ShowDialog()

        ' Any result other than OK leaves Rows untouched; the editor is disposed either way.
        If ele990.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim RA As New ws.OrderRows
            Dim mihirformishkalsum As Double


            With RA
                .xlifttyp = "S"
                .RowID = ele990.RowId
                .SID = 990
                .BarzelTeken = "S500W"
                .koter = 10
                .qtw = ele990.cnt_places.Value
                ' The editor's bar length is divided by 1000: 2500 with qtw 4 gives lnth 2.5 and
                ' lnthall 10.
                .lnth = ele990.ElementBarsLength / 1000
                .lnthall = .qtw * .lnth
                .meshkal = ele990.ElementTotalWeight

                ' Weight for all pieces: meshkal 12.5 with qtw 4 gives meshkalall 50.
                .meshkalall = .meshkal * .qtw

                .RagelRatich = 2
                .Sogbarzel = 2
                .SumHetoch = 0
                .Hetoch = 0
                .kefuf = 0
                .Sumkefuf = 0

                .SumYehedot = 0
                ' Builds the "RowID. name | UID" text that loadelement990 and dosaveAsync split on
                ' "|" to recover the UID, e.g. "3. Beam A | X1".
                .ZehuiBarzel = .RowID & ". " & ele990.TextBox1.Text & " | " & ele990.UID
                .sel = 0
                ' The value from getmihirformishkal is divided by 1000 and multiplied by the total
                ' weight: 3000 and meshkalall 50 give 3 × 50 = 150 for summishkal. The same factor
                ' is passed to DG_ADD and DG_UPD.
                mihirformishkalsum = (getmihirformishkal(.koter, .SID, .Sogbarzel)) / 1000
                .summishkal = mihirformishkalsum * .meshkalall

                Dim ms As New IO.MemoryStream
                Dim elementImage = ele990.IMGs



                ' LoadPrm gets the editor image and the UID, and the image it returns is what gets
                ' stored, encoded as PNG and kept as Base64 in IMG.
                elementImage = LoadPrm(elementImage, ele990.UID)

                elementImage.Save(ms, Imaging.ImageFormat.Png)

                Dim img As Byte() = ms.ToArray


                .IMG = Convert.ToBase64String(img)

            End With
            If Not ele990.IsEdit Then


                ' ReDim Preserve with the current length as the new upper bound grows the array by
                ' one slot, and that slot takes the new row.
                ReDim Preserve Rows(Rows.Length)
                Rows(Rows.Length - 1) = RA


                ' Row ids are renumbered, the temp copy is written and totals are recomputed
                ' before DG_ADD adds the grid row.
                NormalizeRowIds(Rows)

                WritelocalTmp()
                CalcSumsAll()
                DG_ADD(RA, mihirformishkalsum, False)
            Else
                Rows(RowToMinipulate) = RA

                NormalizeRowIds(Rows)
                WritelocalTmp()


                ' The edit path recomputes through RecalculateSums(False) instead of CalcSumsAll,
                ' and DG_UPD updates the grid entry identified by inxd.
                RecalculateSums(False)

                DG_UPD(Rows(RowToMinipulate), mihirformishkalsum, inxd)


            End If

        End If
        ele990.Dispose()

    End Sub
    Private Sub ToolStripMenuItem18_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem18.Click
        If Not CheckKlonassPermission(Me) Then Exit Sub


    End Sub

    Private Sub ToolStripMenuItem16_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem16.Click
        If Not CheckKlonassPermission(Me) Then Exit Sub


    End Sub

    Private Sub ToolStripMenuItem15_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem15.Click
        If Not CheckKlonassPermission(Me) Then Exit Sub


    End Sub

    Private Sub ToolStripMenuItem14_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem14.Click
        If Not CheckKlonassPermission(Me) Then Exit Sub


    End Sub

    Private Sub ToolStripMenuItem20_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem20.Click
        ' Calls menuActions with code 1 and both flags False; the item below passes code 2 with
        ' the second flag True.
        menuActions(1, False, False)

    End Sub
    Private Sub ToolStripMenuItem24_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem24.Click
        menuActions(2, False, True)
    End Sub

    ''' <summary>
    ''' Checks the form, saves the order through the web service, then optionally prints. Errors are
    ''' collected into one message so the user sees them all at once, and any error stops the save
    ''' before anything is sent. After the service call the form is disposed, whether the order was
    ''' saved remotely or locally.
    ''' </summary>
    Public Async Sub dosaveAsync()
        Dim errstr As String = ""
        Dim cust As ws.Customer = Nothing

        If Tcust.Text = "" Then
            errstr &= TrnsLN("לא נבחר כרטסת לקוח פרויקט", LN) & vbCrLf
            Tcust.BorderColor = Color.Red
            Tcust.Refresh()
        Else
            ' The customer number is looked up through the web service. An empty result, or a
            ' Nothing first entry, counts as an unknown customer and marks the box red.
            Dim custList = wsxi.W_TBL_users_customers_get(Enc(UsrInfo.UserID, ser), ser, Tcust.Text, "", "", Top, "", "", 0)
            If custList.Length <> 0 Then

                cust = custList(0)
                If cust Is Nothing Then
                    errstr &= TrnsLN("מס' לקוח שהוקלד אינו קיים במאגר", LN) & vbCrLf
                    Tcust.BorderColor = Color.Red
                    Tcust.Refresh()
                Else
                    Tcust.BorderColor = Color.FromArgb(65, 177, 225)
                End If
            Else
                errstr &= TrnsLN("מס' לקוח שהוקלד אינו קיים במאגר", LN) & vbCrLf
                Tcust.BorderColor = Color.Red
                Tcust.Refresh()

            End If

        End If

        If TCustName.Text = "" Then
            errstr &= TrnsLN("תיבת לקוח / פרויקט ריקה", LN) & vbCrLf
            TCustName.BorderColor = Color.Red
            TCustName.Refresh()
        Else
            TCustName.BorderColor = Color.FromArgb(65, 177, 225)
            TCustName.Refresh()

        End If

        ' Budget and supplier checks apply only to non-admin users, and only when the company
        ' setting is 1. The budget check is also skipped while its combo is disabled.
        If UsrInfo.IsAdmin = 0 Then
            If CompanyInfo.PreventSavingOrderWithoutBudgetID = 1 Then
                If MetroSetComboBox2.Enabled Then
                    If MetroSetComboBox2.SelectedValue = 0 Then errstr &= TrnsLN("חובה סעיף תקציבי לפני שמירת הזמנה נא הקלד סעיף תקציבי ודאג שיהיה נכון", LN) & vbCrLf

                End If
            End If
        End If
        If UsrInfo.IsAdmin = 0 Then

            If CompanyInfo.PreventSavingOrderWithoutSapak = 1 Then
                If mihironid = 0 Then errstr &= TrnsLN("חובה לבחור ספק לפני שמירת הזמנה לחץ על מחירון ואז בחר ספק רצוי", LN) & vbCrLf
            End If

        End If

        If Rows.Length = 0 Then errstr &= TrnsLN("לא הוספת שורות להזמנה / לרשימת הברזל", LN) & vbCrLf

        '=================Show errors================
        If errstr <> "" Then

            MetroSetMessageBox.Show(Me, TrnsLN("נתגלו השגיאות הבאות, נא תקן", LN) & vbCrLf & errstr, TrnsLN("נתונים חסרים / שגויים", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        '============================================

        If cust.CustID <> Me.cust.CustID Then
            Me.cust = cust

            Me.loadCust()
        End If

        ' Only Yes copies the typed name onto the customer; ord.CustName is taken from the text
        ' box in either case.
        If Me.cust.CustName <> TCustName.Text Then
            Dim answer = MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("?שם לקוח בכרטסת אינו זהה לשם שהוקלד, לאפשר זאת", LN), TrnsLN("נתונים חסרים / שגויים", LN), MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            Select Case answer
                Case MsgBoxResult.Yes
                    Me.cust.CustName = TCustName.Text

            End Select
        End If

        Dim waitForm As New wrk

        ' The wait dialog runs its modal loop on a task thread while this thread goes on, after a
        ' 2-second pause.
        Task.Factory.StartNew(Sub() waitForm.ShowDialog())
        Threading.Thread.Sleep(2000)

        ' Ids and sums are refreshed right before the totals below are copied into the order.
        NormalizeRowIds(Rows)
        RecalculateSums(True)

        ' The preview images are dropped from copies of the rows before the payload is built; the
        ' form's rows, which the rows in memory may hold too, keep theirs.
        Dim SaveRows = JsonConvert.DeserializeObject(Of ws.OrderRows())(JsonConvert.SerializeObject(Rows))
        For Each x As ws.OrderRows In SaveRows
            x.IMG = ""

        Next
        Dim ord As New ws.Order


        ord.Rows = SaveRows
        ord.UserID = UsrInfo.UserID
        ord.Atar = Tatar.Text
        ord.GrpID = MetroSetComboBox1.SelectedValue
        ord.avodahetuchSum = sumSumHetoch
        ord.avodakefufSum = sumSumkefuf

        ord.avodamshkalhituch = avodamshkalhituch
        ord.avodamshkalKifuf = avodamshkalKifuf

        ord.avodayehedot = avodayehedot
        ord.avodaYehedotSum = sumSumYehedot
        ' CountOrderRowItems uses Rows.Length, which equals the number of SaveRows.
        ord.CountOrderRowItems = Rows.Length
        ord.CustID = Me.cust.CustID
        ord.CustName = TCustName.Text
        ord.Kesher = TKesher.Text
        ord.Lnth = Lnth
        ord.MeshkalandPhat = meshandphat
        ord.meskkal = summeshkalall

        ord.MihirFor1TON = DefaultMihirFor1TON
        ord.mihirFor1TONHituch = DefaultmihirFor1TONHituch
        ord.mihirForyeheda = DefaultmihirForyeheda
        ord.mihirFor1TONKifuf = DefaultmihirFor1TONKifuf

        ord.Notes = Tnotes.Text

        ord.OrderDate = FormatDateTime(DateTime.Now, DateFormat.ShortDate)
        ord.OrderLastUpdated = FormatDateTime(DateTime.Now, DateFormat.ShortDate)

        ord.OrderMEshloah = Format(Convert.ToDateTime(Taspaka.Value), "MM/d/yyyy")
        ord.Phat = getphat()
        ord.PhatMeshkal = Math.Round(phmeshkal, 3)

        ord.EmployeeID = EMPID
        ord.PitkitColor = Tcolor.SelectedItem.ToString
        ' A non-zero UID marks an existing order: its row id and the order number from the label
        ' are sent, and the employee becomes the current user's instead of EMPID. Zero sends RowID
        ' 0 for a new order.
        If UID <> 0 Then
            ord.RowID = UID
            ord.OrderID = Ctl_LabelBorder2.Text
            ord.EmployeeID = UsrInfo.EmployeeID
        Else
            ord.RowID = 0

        End If


        ord.SapakOrderNum = TSapakOrderNum.Text
        ord.SumAll = sumXXmeshkalallAndAvoda
        ord.SumForAvoda = sumXXavoda
        ord.SumForMishkal = sumXXmeshkalall
        ord.UCustID = Me.cust.ID

        ord.Yehedot = Yehedot

        ord.SumAll_vat = sumXXmeshkalallAndAvoda_vat

        ord.SumAllAndVat = sumXXmeshkalallAndAvodaAndvat

        ord.Vat = Declares.vat
        ord.mihironID = mihironid

        ord.BudgetID = MetroSetComboBox2.SelectedValue

        ' The order is sent as Base64 of its UTF-8 JSON, and this same string is what the local
        ' fallback file stores.
        Dim orderJson = JsonConvert.SerializeObject(ord)
        Dim orderBytes As Byte() = Encoding.UTF8.GetBytes(orderJson)
        Dim orderBase64 = Convert.ToBase64String(orderBytes)
        Dim st = wsxi.W_TBL_users_Orders_InsertOrder(UsrInfo.UserID, orderBase64, 0)

        ' This loop and the commands run only when the service returned a valid order id in st.
        If GetInum(st, False) Then
            For Each x As ws.OrderRows In ord.Rows

                ' A Klonas row's UID is passed as an N'...' SQL literal with single quotes
                ' doubled, while element rows pass the raw UID. Both calls use the new order id
                ' st.
                If x.SID = 998 Then ''Klonass
                    Dim UID As String
                    UID = Trim(x.ZehuiBarzel.Split("|")(1))
                    set_EX_TBL_users_Orders_Klonas_By_ser(st, "N'" & UID.Replace("'", "''") & "'")

                ElseIf x.SID = 990 Then 'Element990
                    Dim UID As String
                    UID = Trim(x.ZehuiBarzel.Split("|")(1))
                    set_EX_UPD_TBL_users_Orders_Elements_By_ser(st, UID)
                End If
            Next

            ' commands is run in one call, and only when it has entries.
            If commands.Count <> 0 Then
                ExecuteMultipleEXcommands(commands)

            End If
        End If

        ' Runs whether or not the service returned an order id.
        Declares.wsxi.Update_Last_Grp_Used_By_Employee(UsrInfo.UserID, UsrInfo.EmployeeID, Me.cust.CustID, MetroSetComboBox1.SelectedValue)

        ' The wait dialog is closed on its own thread, the one running its modal loop, so that
        ' ShowDialog returns there and enables the other windows again.
        waitForm.Invoke(New MethodInvoker(Sub() waitForm.Close()))

        ' Printing and DeleteTemp happen only for a saved order. Otherwise the user is warned and
        ' the payload is written to a local file.
        If GetInum(st, False) Then
            '===============================PRINT================================================
            If MetroSetSwitch2.Switched Then
                ' Demo accounts get a warning and no printing.
                If UsrInfo.IsDemo = 1 Then

                    MetroSetMessageBox.Show(Me, TrnsLN("לא תוכל להדפיס פתקיות בגרסת דמו", LN), TrnsLN("הדגמה בלבד", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else

                    Dim userCancel As Boolean = False
                    Dim print As New PitkitPrint

                    print.ShowDialog()

                    If print.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        ' The order is read back from the service by its new id, so printing uses
                        ' the stored version.
                        Dim savedOrder = Declares.wsxi.W_TBL_users_Order_get(st, Declares.CompanyInfo.HzmnaOrder)


                        ' With SelectRows the user narrows the rows, and cancelling that picker
                        ' cancels printing.
                        If print.SelectRows Then
                            Dim rowPicker As New List_OrderRows
                            rowPicker.Lorder = savedOrder
                            rowPicker.ShowDialog()
                            If rowPicker.DialogResult = System.Windows.Forms.DialogResult.OK Then
                                savedOrder = rowPicker.Lorder

                            Else
                                userCancel = True
                            End If
                            rowPicker.Dispose()
                        End If

                        If Not userCancel Then
                            Dim printerName As String = print.cboInstalledPrinters.SelectedItem.ToString
                            Dim CboPaperSourceSelectedIndex As String = print.cboPaperSource.SelectedIndex

                            Dim idx As Integer = print.MetroSetComboBox1.SelectedIndex
                            ' A disabled format combo sets idx to -1, which matches no case, so
                            ' nothing is printed; indexes 0 to 5 each pick one PRN_Pitkit layout.
                            If Not print.MetroSetComboBox1.Enabled Then idx = -1
                            Select Case idx
                            Case 0
                                Dim pr = New PRN_Pitkit
                                pr.PrePareDB_pitkit8format1(savedOrder, printerName, CboPaperSourceSelectedIndex, "", False)

                            Case 1
                                Dim pr = New PRN_Pitkit
                                pr.PrePareDB_pitkit8(savedOrder, printerName, CboPaperSourceSelectedIndex, "", False)

                            Case 2
                                Dim pr = New PRN_Pitkit
                                pr.PrePareDB_pitkit16(savedOrder, printerName, CboPaperSourceSelectedIndex, "", False)

                            Case 3
                                Dim pr = New PRN_Pitkit
                                pr.PrePareDB_pitkit16p2(savedOrder, printerName, CboPaperSourceSelectedIndex, "", False)

                            Case 4
                                Dim pr = New PRN_Pitkit


                                pr.PrePareDB_pitkit100x154(savedOrder, printerName, CboPaperSourceSelectedIndex, "", False)
                            Case 5
                                Dim pr = New PRN_Pitkit


                                pr.PrePareDB_pitkit8_5(savedOrder, printerName, CboPaperSourceSelectedIndex, "", False)
                            End Select
                        End If
                    End If


                    print.Dispose()

                End If

            End If

            '========================================================================
            '===============================PRINT ORDER================================================
            If MetroSetSwitch1.Switched Then


                Dim reportSelector As New Order_ReportSelector


                reportSelector.ShowDialog()
                If reportSelector.DialogResult = System.Windows.Forms.DialogResult.OK Then
                    ' This is the method's only Await: the report is printed for the new order id,
                    ' with UID passed through.
                    Await PrintHealper.PrintOrder(Me, st, reportSelector.FileName, UID, 1, 0, "", "")


                End If
                reportSelector.Dispose()
            End If
            ' DeleteTemp runs after every successful save, even if nothing was printed.
            DeleteTemp()

            '================================================================================================


        Else
            MetroSetMessageBox.Show(Me, TrnsLN("נא בדוק חיבור אינטרנט", LN) & vbCrLf & TrnsLN("אם הבעייה לא נפתרה פנה לתמיכה", LN), TrnsLN("בעייה בשמירת ההזמנה", LN), MessageBoxButtons.OK, MessageBoxIcon.Error)


            If Not Directory.Exists(LocalDataPath & "\TmpOrders") Then Directory.CreateDirectory(LocalDataPath & "\TmpOrders")
            ' The file name joins the current year, month, day, hour, minute and second, each
            ' passed to addZ with width 4 or 2 and fill "0", and ends in ".Brz".
            Dim orderFileName = addZ(DatePart(DateInterval.Year, Date.Now), 4, "0", False, True) & addZ(DatePart(DateInterval.Month, Date.Now), 2, "0", False, True) & addZ(DatePart(DateInterval.Day, Date.Now), 2, "0", False, True) & addZ(DatePart(DateInterval.Hour, Date.Now), 2, "0", False, True) & addZ(DatePart(DateInterval.Minute, Date.Now), 2, "0", False, True) & addZ(DatePart(DateInterval.Second, Date.Now), 2, "0", False, True) & ".Brz"

            ' A file left by a save in the same second is deleted first, so the new file takes its
            ' place.
            If System.IO.File.Exists(LocalDataPath & "\TmpOrders\" & orderFileName) Then
                Try
                    System.IO.File.Delete(LocalDataPath & "\TmpOrders\" & orderFileName)
                Catch ex As Exception
                    ' Elevated deletion is tried only for an access-denied failure.
                    ' Other failures are ignored.
                    If TypeOf ex Is UnauthorizedAccessException Then
                        Dim ep As New DeleteWithElevatedPowerShell
                        ep.Delete(LocalDataPath & "\TmpOrders\" & orderFileName)

                    End If

                End Try
            End If
            ' The order is kept in the same form an order file has (Orders > Open reads it back).
            Funcs.WritenewFile(LocalDataPath & "\TmpOrders\" & orderFileName, orderBase64)


        End If

        ' Disposing closes the form after both the remote and the local save; a validation error
        ' exits earlier and leaves it open.
        Me.Dispose()


    End Sub
End Class
