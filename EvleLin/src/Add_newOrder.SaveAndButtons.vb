' Saves an order from this form and handles the list and button events that edit its rows. dosave
' checks the customer, the name box and the rows, builds an order from the form's fields and the
' totals that RecalculateSums leaves, and sends it to the web service as Base64 JSON. On success
' it can print tags and an order report. On failure it writes the same payload to a local
' TmpOrders file. The row handlers change the shared Rows array and then call
' RecalculateSums(False), so the totals stay in step with the rows.
Imports MetroSet_UI.Forms

Imports System.IO
Imports System.Text
Imports Newtonsoft.Json

Partial Public Class Add_newOrder
    Inherits System.Windows.Forms.Form

    Public Sub dosave()

        ' Each failed check adds one line of text to str and marks its field with a red border, so
        ' all problems are shown together in one message.
        Dim str As String = ""

        '''''''''''''''''''בדיקת קיום לקוח בכרטסת
        Dim tmpcust As ws.Customer = Nothing
        If (Tcust.Text = "") Then
            str &= "לא נבחר כרטסת לקוח פרויקט" & vbNewLine
            Tcust.BorderColor = Color.Red
            Tcust.Refresh()
        Else

            ' The typed customer number is looked up through the web service with the encrypted
            ' user ID, and only the first match is used.
            Dim customers() As ws.Customer = wsxi.W_TBL_users_customers_get(Enc(UsrInfo.UserID, ser), ser, Tcust.Text, "", "", Top, "", "", 0)

            If Not customers.Length = 0 Then
                tmpcust = customers(0)

                If (tmpcust Is Nothing) Then
                    str &= "מס' לקוח שהוקלד אינו קיים במאגר" & vbNewLine
                    Tcust.BorderColor = Color.Red
                    Tcust.Refresh()
                Else
                    Tcust.BorderColor = Color.FromArgb(65, 177, 225)
                End If
            Else
                str &= "מס' לקוח שהוקלד אינו קיים במאגר" & vbNewLine
                Tcust.BorderColor = Color.Red
                Tcust.Refresh()
            End If
        End If

        If TCustName.Text = "" Then
            str &= "תיבת לקוח / פרויקט ריקה" & vbNewLine
            TCustName.BorderColor = Color.Red
            TCustName.Refresh()
        Else
            TCustName.BorderColor = Color.FromArgb(65, 177, 225)
            TCustName.Refresh()
        End If

        If Rows.Length = 0 Then
            str &= "לא הוספת שורות להזמנה / לרשימת הברזל" & vbNewLine
        End If

        ' If any check failed, the sub returns here before anything is built or sent, and the form
        ' stays open.
        If Not (str = "") Then
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, "נתגלו השגיאות הבאות, נא תקן" & vbNewLine & str, "נתונים חסרים / שגויים", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        '''''''''''''''''changed customers
        If Not (tmpcust.CustID = cust.CustID) Then
            cust = tmpcust
            loadCust()
        End If
        '''''''''''''''''changed customer name
        If Not (cust.CustName = TCustName.Text) Then
            Dim answer = MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, "?שם לקוח בכרטסת אינו זהה לשם שהוקלד, לאפשר זאת", "נתונים חסרים / שגויים", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            Select Case (answer)
                Case (MsgBoxResult.Yes)
                    cust.CustName = TCustName.Text

                Case Else

            End Select
        End If


        ' The totals must be refreshed before the sum fields are read into the order below, or it
        ' would carry values from an earlier calculation.
        RecalculateSums(True)

        Dim ord As New ws.Order
        ord.Rows = Rows
        ord.UserID = UsrInfo.UserID

        ord.Atar = Tatar.Text

        ord.avodahetuchSum = sumSumHetoch
        ord.avodakefufSum = sumSumkefuf
        ord.avodamshkalhituch = avodamshkalhituch
        ord.avodamshkalKifuf = avodamshkalKifuf
        ord.avodayehedot = avodayehedot
        ord.avodaYehedotSum = sumSumYehedot

        ord.CountOrderRowItems = Rows.Length

        ord.CustID = cust.CustID
        ord.CustName = TCustName.Text
        ord.Kesher = TKesher.Text
        ord.Lnth = Lnth
        ord.MeshkalandPhat = sumandPhat
        ord.meskkal = summeshkalall
        ord.MihirFor1TON = DefaultMihirFor1TON
        ord.mihirFor1TONHituch = DefaultmihirFor1TONHituch
        ord.mihirForyeheda = DefaultmihirForyeheda
        ord.mihirFor1TONKifuf = DefaultmihirFor1TONKifuf
        ord.Notes = Tnotes.Text
        ord.OrderDate = FormatDateTime(DateTime.Now, DateFormat.ShortDate)
        ord.OrderLastUpdated = FormatDateTime(DateTime.Now, DateFormat.ShortDate)
        ' The delivery date keeps a two-digit month, while the day is not padded.
        ord.OrderMEshloah = Format(Convert.ToDateTime(Taspaka.Value), "MM/d/yyyy")
        ord.Phat = DefaultPhat
        ord.PhatMeshkal = sumPhat
        ord.EmployeeID = EMPID

        ' A colour must be selected; with no SelectedItem this call would throw.
        ord.PitkitColor = Tcolor.SelectedItem.ToString

        ' A nonzero UID means an existing order is being updated: its RowID and OrderID are
        ' reused, and EmployeeID is replaced by the logged-in user's.
        If Not (UID = 0) Then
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
        ord.UCustID = cust.ID

        ord.Yehedot = Yehedot

        ord.SumAll_vat = sumXXmeshkalallAndAvoda_vat
        ord.SumAllAndVat = sumXXmeshkalallAndAvodaAndvat
        ord.Vat = vat


        ' The order is serialized to JSON, encoded as UTF-8 bytes and then as Base64; the same
        ' b64Content string is sent here and written to disk if the save fails.
        Dim jsContent = JsonConvert.SerializeObject(ord)
        Dim byteContent = Encoding.UTF8.GetBytes(jsContent)
        Dim b64Content = Convert.ToBase64String(byteContent)
        Dim res As String = wsxi.W_TBL_users_Orders_InsertOrder(UsrInfo.UserID, b64Content, 0)
        ' A result that GetInum turns into anything other than zero counts as saved, and res then
        ' serves as the identifier for reloading and printing.
        If (Funcs.GetInum(res, False) <> 0) Then
            If MetroSetSwitch2.Switched Then


                ' Demo users only get a warning, and no tag dialog is shown.
                If UsrInfo.IsDemo = 1 Then
                    MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, "לא תוכל להדפיס פתקיות בגרסת דמו", "הדגמה בלבד", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    Dim cancel As Boolean = False
                    Dim tagPrint As New PitkitPrint
                    tagPrint.ShowDialog()
                    If tagPrint.DialogResult = DialogResult.OK Then

                        ' The order is read back from the service rather than taken from ord, so
                        ' the printers get the stored version.
                        Dim lorder As ws.Order = wsxi.W_TBL_users_Order_get(res, CompanyInfo.HzmnaOrder)
                        ' When the user asked to choose rows, closing the row picker with anything
                        ' but OK sets cancel, and nothing is printed.
                        If tagPrint.SelectRows Then
                            Dim rowPicker As New List_OrderRows
                            rowPicker.Lorder = lorder
                            rowPicker.ShowDialog()
                            If rowPicker.DialogResult = DialogResult.OK Then
                                lorder = rowPicker.Lorder
                            Else
                                cancel = True
                            End If
                            rowPicker.Dispose()
                        End If

                        If Not cancel = True Then

                            Dim strPrinterinfo As String = tagPrint.cboInstalledPrinters.SelectedItem.ToString
                            Dim PaperSource As String = tagPrint.cboPaperSource.SelectedIndex
                            Dim PitkitFormatVal As Integer = tagPrint.MetroSetComboBox1.SelectedIndex
                            ' A disabled format box forces -1, which matches no Case, so the tag
                            ' dialog ends without printing.
                            If Not tagPrint.MetroSetComboBox1.Enabled Then PitkitFormatVal = -1

                            Select Case PitkitFormatVal
                                Case 0 'pitkit8x154format1 2 in 1
                                    Dim prnpitkit As New PRN_Pitkit
                                    prnpitkit.PrePareDB_pitkit8format1(lorder, strPrinterinfo, PaperSource, "", False)
                                Case 1 'pitkit8x154 2 in 1
                                    Dim prnpitkit As New PRN_Pitkit
                                    prnpitkit.PrePareDB_pitkit8(lorder, strPrinterinfo, PaperSource, "", False)
                                Case 2 'pitkit16x154 4 in 1
                                    Dim prnpitkit As New PRN_Pitkit
                                    prnpitkit.PrePareDB_pitkit16(lorder, strPrinterinfo, PaperSource, "", False)
                                Case 3 'pitkit16x154or130 4 in 1 / 32 rows 3.5" 1.37" list
                                    Dim prnpitkit As New PRN_Pitkit
                                    prnpitkit.PrePareDB_pitkit16p2(lorder, strPrinterinfo, PaperSource, "", False)
                                Case 4 'pitkit100x154
                                    Dim prnpitkit As New PRN_Pitkit
                                    prnpitkit.PrePareDB_pitkit100x154(lorder, strPrinterinfo, PaperSource, "", False)

                            End Select
                        End If

                    End If
                    tagPrint.Dispose()
                End If


            End If

            ' The report switch is checked separately from the tag switch, so either one, both or
            ' neither may print.
            If MetroSetSwitch1.Switched Then
                Dim reportSelector As New Order_ReportSelector
                reportSelector.ShowDialog()
                If reportSelector.DialogResult = DialogResult.OK Then
                    Call PrintOrder(Me, res, reportSelector.FileName, UID, 1, 0, "", "")
                End If
                reportSelector.Dispose()


            End If

        Else
            ' When the save fails, the user is warned, and the encoded order is then kept locally
            ' so that it is not lost.
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, "נא בדוק חיבור אינטרנט" & vbNewLine & "אם הבעייה לא נפתרה פנה לתמיכה", "בעייה בשמירת ההזמנה", MessageBoxButtons.OK, MessageBoxIcon.Error)
            If Not Directory.Exists(LocalDataPath & "\TmpOrders") Then
                Directory.CreateDirectory(LocalDataPath & "\TmpOrders")
            End If
            ' The file name is made from the current year, month, day, hour, minute and second,
            ' each passed through addZ with a width of 4 or 2 and a "0" fill, plus a .Brz
            ' extension.
            Dim nameFile As String = addZ(DatePart(DateInterval.Year, Date.Now), 4, "0", False, True) & addZ(DatePart(DateInterval.Month, Date.Now), 2, "0", False, True) & addZ(DatePart(DateInterval.Day, Date.Now), 2, "0", False, True) & addZ(DatePart(DateInterval.Hour, Date.Now), 2, "0", False, True) & addZ(DatePart(DateInterval.Minute, Date.Now), 2, "0", False, True) & addZ(DatePart(DateInterval.Second, Date.Now), 2, "0", False, True) & ".Brz"
            ' A file with the same name, made by another save in the same second, is deleted
            ' first; only an access-denied error falls back to the elevated delete, and other
            ' errors are caught and ignored.
            If (File.Exists(LocalDataPath & "\TmpOrders\" & nameFile)) Then
                Try
                    File.Delete(LocalDataPath & "\TmpOrders\" & nameFile)
                Catch ex As Exception
                    If TypeOf ex Is UnauthorizedAccessException Then
                        Dim de As New DeleteWithElevatedPowerShell
                        de.StartElevatedDelete(LocalDataPath & "\TmpOrders\" & nameFile)
                    End If
                End Try
            End If
            ' The order is kept in the same form an order file has (Orders > Open reads it back).
            Funcs.WritenewFile(LocalDataPath & "\TmpOrders\" & nameFile, b64Content)

        End If

        ' The form is disposed after both the saved and the failed branches, but not after a
        ' validation exit.
        MyBase.Dispose()
    End Sub


    Private Sub Ctl_ListView_List_OrderRows1_onItemRemoved(ByVal sender As Object, ByVal rowToDelete As ws.OrderRows) Handles Ctl_ListView_List_OrderRows1.onItemRemoved
        ' newRows starts empty, and each kept row grows it by one. With RowIDs 1, 2 and 3,
        ' removing 2 leaves 1 and 3; every row sharing that RowID is dropped.
        Dim newRows(-1) As ws.OrderRows
        For Each row In Rows
            If Not (row.RowID = rowToDelete.RowID) Then
                ReDim Preserve newRows(newRows.Length)
                newRows(newRows.Length - 1) = row
            End If
        Next
        Rows = newRows
        RecalculateSums(False)
    End Sub

    ''' <summary>
    ''' Opt 1 edits the row, Opt 2 deletes it and Opt 3 duplicates it; each is found by matching
    ''' RowID against the shared Rows array.
    ''' </summary>
    Private Sub Ctl_ListView_List_OrderRows1_onMenuOptionSelected(ByVal sender As Object, ByVal e As EventArgs, ByVal item As String, ByVal rowToDelete As ws.OrderRows, ByVal Opt As Integer) Handles Ctl_ListView_List_OrderRows1.onMenuOptionSelected
        Select Case Opt
            Case 1

                Dim editIndex As Integer = 0
                Dim i As Integer = 0
                ' If no row matches, editIndex stays 0; if several match, the last one wins.
                For Each row In Rows
                    If (row.RowID = rowToDelete.RowID) Then
                        editIndex = i
                    End If
                    i = i + 1
                Next

                EditRow(editIndex, rowToDelete, item)

            Case 2

                Dim newRows(-1) As ws.OrderRows
                For Each row In Rows
                    If Not (row.RowID = rowToDelete.RowID) Then
                        ReDim Preserve newRows(newRows.Length)
                        newRows(newRows.Length - 1) = row
                    End If
                Next
                Rows = newRows
                ' This path removes the item from the list control itself, which the onItemRemoved
                ' handler does not do.
                Ctl_ListView_List_OrderRows1.Remove(item)

                RecalculateSums(False)

            Case 3
                '''''''''''''''''''''''''''''''''''''''''Duplicate
                Dim row_index As Integer = 0
                Dim i As Integer = 0
                For Each row In Rows
                    If (row.RowID = rowToDelete.RowID) Then
                        row_index = i
                    End If
                    i = i + 1
                Next

                ' Duplicate gets the clicked row object directly; the index found above is not
                ' passed to it.
                Duplicate(rowToDelete)


        End Select
    End Sub


    Private Sub Ctl_buttonBorder7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Ctl_buttonBorder7.Click
        Call AddNewRow()
    End Sub


    Private Sub Ctl_buttonBorder2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ctl_buttonBorder2.Click
        Call ShowNotAvailable()
    End Sub

    ''' <summary>
    ''' A new, unshown 600×500 form serves only as the owner of the message box and is disposed
    ''' right after it.
    ''' </summary>
    Sub ShowNotAvailable()
        Dim noticeOwner As New Form
        noticeOwner.Height = 500
        noticeOwner.Width = 600
        MetroSet_UI.Forms.MetroSetMessageBox.Show(noticeOwner, "פונקצה זו אינה זמינה כעת", "השוואת גרסאות", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        noticeOwner.Dispose()
    End Sub

    Private Sub Ctl_buttonBorder5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ctl_buttonBorder5.Click
        Call ShowNotAvailable()
    End Sub

    Private Sub Ctl_buttonBorder8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ctl_buttonBorder8.Click
        Call ShowNotAvailable()
    End Sub

    Private Sub Ctl_buttonBorder6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ctl_buttonBorder6.Click
        ' The check uses Temp_Rows, but the rows added come from the dialog's own Rows array.
        If Not (Temp_Rows.Length = 0) Then


            Dim storedRowsDialog As New Add_newOrder_List_Rows_Temp
            storedRowsDialog.ShowDialog()
            If storedRowsDialog.DialogResult = DialogResult.OK Then
                If Not storedRowsDialog.Rows.Length = 0 Then
                    For Each row In storedRowsDialog.Rows
                        ' maxID is computed again for every stored row, so rows added earlier in
                        ' this loop count too; two stored rows added after RowIDs 1, 2 and 4 get 5
                        ' and 6.
                        Dim maxID As Integer = 0
                        For Each r In Rows
                            If r.RowID > maxID Then maxID = r.RowID
                        Next
                        ReDim Preserve Rows(Rows.Length)
                        ' The ID is one above the highest existing RowID. With rows 1, 2 and 4
                        ' already, the next row gets RowID 5.
                        row.RowID = maxID + 1
                        Rows(Rows.Length - 1) = row
                        ' The row is shown in the list with the default per-ton rate divided by
                        ' 1000.
                        Ctl_ListView_List_OrderRows1.Add(row, DefaultMihirFor1TON / 1000, False)
                    Next
                    ' The totals are recalculated once, after all the stored rows have been
                    ' appended.
                    RecalculateSums(False)
                End If
            End If
            storedRowsDialog.Dispose()
        Else
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, "לא שמרת שורות בזיכרון להציג", "הודעה", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub


End Class
