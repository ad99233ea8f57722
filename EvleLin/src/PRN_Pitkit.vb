' Prints one card per ws.Order row in five layouts: a 4x4 grid on landscape A4 in two variants,
' three two-column layouts of up to four bands, and one card per job at 100x154. Each PrePareDB
' method expands rows with ComputeKlonasQtw, keeps the order in orderIs and packs JSON-serialized
' rows into dt, four or two per DataRow. The sheet formats hand dt to print jobs four DataRows at
' a time through dt_pak, and the bound PrintPage handler rebuilds the rows from those fields and
' draws one page. A failed job is reported once per instance by TellPrintFailed while later groups
' still run.
Imports System.Drawing
Imports System.Drawing.Printing
Imports Newtonsoft.Json
Public Class PRN_Pitkit
    ''' <summary>
    ''' The order being printed. Each PrePareDB method sets it before any print call, because
    ''' PrintPageEventArgs carries no order data. The handlers read OrderID, CustID, CustName, Atar,
    ''' SapakOrderNum and OrderMEshloah from here.
    ''' </summary>
    Dim orderIs As ws.Order
    ''' <summary>
    ''' Every card of the order as a JSON string, one column per card position (S1..S4 or S1..S2),
    ''' with "" marking a free position. The PrePareDB methods add these columns themselves. A
    ''' second PrePareDB call on the same instance would add S1 again, which DataTable rejects with
    ''' DuplicateNameException, so an instance serves one order.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' The page being printed: an empty copy of dt's schema that is refilled with at most four
    ''' DataRows before each sheet job and cleared after it. The sheet handlers iterate this table.
    ''' Only the 100x154 handler reads dt instead.
    ''' </summary>
    Dim dt_pak As New DataTable
    ''' <summary>
    ''' Set once a print job of this instance has failed and the user was told, so the later
    ''' batches of the same order don't repeat the message.
    ''' </summary>
    Dim printFailed As Boolean = False
    ''' <summary>
    ''' Only the first failure of the instance shows a message box, with the TrnsLN text and
    ''' ex.Message. Later calls only keep printFailed True. For example, an order that makes three
    ''' pages for a printer that is not installed fails three times, the user sees one box, and the
    ''' remaining batches still run.
    ''' </summary>
    Sub TellPrintFailed(ex As Exception)
        If Not printFailed Then MsgBox(Funcs.TrnsLN("הדפסת הפתקיות נכשלה", Declares.LN) & vbNewLine & ex.Message)
        printFailed = True
    End Sub
    ''' <summary>
    ''' Fills dt four cards per DataRow and prints it four DataRows, that is 16 cards, per job
    ''' through Print_pitkit16p2. For example, 37 rows give nine full DataRows plus a tenth holding
    ''' one card, printed as jobs of 4, 4 and 2 DataRows.
    ''' </summary>
    Sub PrePareDB_pitkit16p2(order As ws.Order, printername As String, printerpapersource As String, Optional optionA As String = "", Optional _IsToPrintSUM As Boolean = False)
        ' ComputeKlonasQtw may replace order.Rows with a longer array, so it runs before the
        ' packing loop reads Rows.Length or iterates the rows.
        order = ComputeKlonasQtw(order)
        ' Stored after expansion so that the handler's order-level text belongs to the same order
        ' whose rows were packed.
        orderIs = order
        ' The handlers look these names up with dtr.Item, so the column names and their order must
        ' match the ones used in Print_pitkit16_handlerp2.
        dt.Columns.Add("S1", GetType(String))
        dt.Columns.Add("S2", GetType(String))
        dt.Columns.Add("S3", GetType(String))
        dt.Columns.Add("S4", GetType(String))
        ' Each variable holds one serialized row until its group of four is written. An unfilled
        ' one stays "", which the handler treats as an empty cell.
        Dim BarzelJSON1 As String = ""
        Dim BarzelJSON2 As String = ""
        Dim BarzelJSON3 As String = ""
        Dim BarzelJSON4 As String = ""

        ' m is the position (0..3) that the current row fills. cnt1 is the row's index in
        ' order.Rows and is used to detect the last row, so that a group left unfinished is still
        ' written.
        Dim m = 0
        Dim cnt1 = 0
        ' Each row is serialized whole, including its Base64 IMG, so one DataTable cell can carry
        ' a complete card as a plain string.
        For Each Row As ws.OrderRows In order.Rows
            Select Case m
                Case 0
                    BarzelJSON1 = JsonConvert.SerializeObject(Row) 'Serialize object into JSON
                    ' This is the last row and the group is not full. The DataRow is written now
                    ' with the later positions still "". For example, one row gives (r0,"","","").
                    If order.Rows.Length - 1 = cnt1 Then
                        dt.Rows.Add(BarzelJSON1, BarzelJSON2, BarzelJSON3, BarzelJSON4)
                        BarzelJSON1 = ""
                        BarzelJSON2 = ""
                        BarzelJSON3 = ""
                        BarzelJSON4 = ""
                    End If
                    m += 1
                Case 1
                    ' This is the second position. If it is the last row, the DataRow goes out
                    ' with S3 and S4 empty. For example, six rows end as (r4,r5,"","").
                    BarzelJSON2 = JsonConvert.SerializeObject(Row) 'Serialize object into JSON
                    If order.Rows.Length - 1 = cnt1 Then
                        dt.Rows.Add(BarzelJSON1, BarzelJSON2, BarzelJSON3, BarzelJSON4)
                        BarzelJSON1 = ""
                        BarzelJSON2 = ""
                        BarzelJSON3 = ""
                        BarzelJSON4 = ""
                    End If
                    m += 1
                Case 2
                    ' This is the third position. For example, seven rows end with (r4,r5,r6,"")
                    ' written here when r6 is reached.
                    BarzelJSON3 = JsonConvert.SerializeObject(Row) 'Serialize object into JSON
                    If order.Rows.Length - 1 = cnt1 Then
                        dt.Rows.Add(BarzelJSON1, BarzelJSON2, BarzelJSON3, BarzelJSON4)
                        BarzelJSON1 = ""
                        BarzelJSON2 = ""
                        BarzelJSON3 = ""
                        BarzelJSON4 = ""
                    End If
                    m += 1
                ' The fourth position completes the group, so it is written without the last-row
                ' test, and m restarts at 0 for the next group. An order with a multiple of four
                ' rows only ever writes from this branch.
                Case 3
                    m += 1
                    BarzelJSON4 = JsonConvert.SerializeObject(Row) 'Serialize object into JSON
                    dt.Rows.Add(BarzelJSON1, BarzelJSON2, BarzelJSON3, BarzelJSON4)
                    ' The reset keeps a later partial group from repeating cards. With six rows
                    ' and no reset, the second DataRow would come out as (r4,r5,r2,r3).
                    BarzelJSON1 = ""
                    BarzelJSON2 = ""
                    BarzelJSON3 = ""
                    BarzelJSON4 = ""
                    m = 0
            End Select
            ' cnt1 is advanced only after the Select, so inside it the test compares the index of
            ' the row just serialized against the last index.
            cnt1 += 1
        Next
        ' An empty order, or one whose rows were all dropped by ComputeKlonasQtw, prints nothing
        ' and shows no message.
        If dt.Rows.Count = 0 Then
        Else
            ' Clone copies the columns but no rows, giving an empty S1..S4 table to collect one
            ' page at a time.
            dt_pak = dt.Clone
            Dim cntz As Integer = 0
            ' cntz is the number of DataRows already in dt_pak before this one. When it reaches 3,
            ' the fourth DataRow has just been added and the page holds its 16 cells.
            For Each dtr As DataRow In dt.Rows
                ' A DataRow belongs to one table, so its values are copied into a new row of
                ' dt_pak through ItemArray rather than adding dtr itself.
                dt_pak.Rows.Add(dtr.ItemArray)
                If cntz = 3 Then
                    ' No handler sets HasMorePages, so each Print call produces exactly one page
                    ' from dt_pak's current content. Pages are therefore cut here, by the batch
                    ' size, and not inside the handler.
                    Print_pitkit16p2(printername, printerpapersource)
                    ' Print has returned by now, because printing with StandardPrintController
                    ' runs synchronously, so clearing cannot remove rows the handler still needs.
                    dt_pak.Clear()
                    cntz = 0
                Else
                    cntz += 1
                End If
            Next
            ' Prints the remaining one to three DataRows. When dt's count is a multiple of four,
            ' dt_pak is already empty here. For example, 8 DataRows print as two batches inside
            ' the loop and nothing here.
            If dt_pak.Rows.Count = 0 Then
            Else
                Print_pitkit16p2(printername, printerpapersource)
                dt_pak.Clear()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same packing and four-DataRow batching as PrePareDB_pitkit16p2, but each batch goes to
    ''' Print_pitkit16, whose handler shows CustID before CustName. Exactly 16 rows make one page
    ''' with every cell filled.
    ''' </summary>
    Sub PrePareDB_pitkit16(order As ws.Order, printername As String, printerpapersource As String, Optional optionA As String = "", Optional _IsToPrintSUM As Boolean = False)
        ' The expansion applies to the order passed in, and orderIs keeps the result, so the
        ' customer and site text matches the packed rows.
        order = ComputeKlonasQtw(order)
        orderIs = order
        ' These names are read back by Print_pitkit16_handler through dtr.Item, one name per grid
        ' column.
        dt.Columns.Add("S1", GetType(String))
        dt.Columns.Add("S2", GetType(String))
        dt.Columns.Add("S3", GetType(String))
        dt.Columns.Add("S4", GetType(String))
        Dim BarzelJSON1 As String = ""
        Dim BarzelJSON2 As String = ""
        Dim BarzelJSON3 As String = ""
        Dim BarzelJSON4 As String = ""

        Dim m = 0
        Dim cnt1 = 0
        ' Rows 0..3 go to S1..S4, and row 4 starts a new DataRow at S1. Across the sheet this
        ' fills columns left to right and rows top to bottom.
        For Each Row As ws.OrderRows In order.Rows
            Select Case m
                Case 0
                    BarzelJSON1 = JsonConvert.SerializeObject(Row) 'Serialize object into JSON
                    ' For example, with a single row cnt1 is 0, which equals Length - 1, so
                    ' (r0,"","","") is written and the card lands in the top-left cell.
                    If order.Rows.Length - 1 = cnt1 Then
                        dt.Rows.Add(BarzelJSON1, BarzelJSON2, BarzelJSON3, BarzelJSON4)
                        BarzelJSON1 = ""
                        BarzelJSON2 = ""
                        BarzelJSON3 = ""
                        BarzelJSON4 = ""
                    End If
                    m += 1
                Case 1
                    BarzelJSON2 = JsonConvert.SerializeObject(Row) 'Serialize object into JSON
                    If order.Rows.Length - 1 = cnt1 Then
                        dt.Rows.Add(BarzelJSON1, BarzelJSON2, BarzelJSON3, BarzelJSON4)
                        BarzelJSON1 = ""
                        BarzelJSON2 = ""
                        BarzelJSON3 = ""
                        BarzelJSON4 = ""
                    End If
                    m += 1
                Case 2
                    ' For example, with three rows r2 arrives here as the last row and the DataRow
                    ' is written as (r0,r1,r2,"").
                    BarzelJSON3 = JsonConvert.SerializeObject(Row) 'Serialize object into JSON
                    If order.Rows.Length - 1 = cnt1 Then
                        dt.Rows.Add(BarzelJSON1, BarzelJSON2, BarzelJSON3, BarzelJSON4)
                        BarzelJSON1 = ""
                        BarzelJSON2 = ""
                        BarzelJSON3 = ""
                        BarzelJSON4 = ""
                    End If
                    m += 1
                Case 3
                    m += 1
                    BarzelJSON4 = JsonConvert.SerializeObject(Row) 'Serialize object into JSON
                    ' A full group is written here whether or not it is the last row, so four rows
                    ' produce one complete DataRow and no partial one.
                    dt.Rows.Add(BarzelJSON1, BarzelJSON2, BarzelJSON3, BarzelJSON4)
                    BarzelJSON1 = ""
                    BarzelJSON2 = ""
                    BarzelJSON3 = ""
                    BarzelJSON4 = ""
                    m = 0
            End Select
            cnt1 += 1
        Next
        ' Nothing is queued for an empty order, so no job and no message appear.
        If dt.Rows.Count = 0 Then
        Else
            dt_pak = dt.Clone
            Dim cntz As Integer = 0
            ' Each DataRow is copied by value into the page table. For example, 16 DataRows print
            ' as four full jobs and leave nothing for the leftover check.
            For Each dtr As DataRow In dt.Rows
                dt_pak.Rows.Add(dtr.ItemArray)
                ' Four DataRows of four cards each make the 16 cells of the handler's 4x4 grid.
                If cntz = 3 Then
                    Print_pitkit16(printername, printerpapersource)
                    dt_pak.Clear()
                    cntz = 0
                Else
                    cntz += 1
                End If
            Next
            ' This runs only when the DataRow count is not a multiple of four. The last page then
            ' carries the remainder, including a partial final DataRow if there is one.
            If dt_pak.Rows.Count = 0 Then
            Else
                Print_pitkit16(printername, printerpapersource)
                dt_pak.Clear()
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the company setting is "1", repeats each row whose SID is 500 to 507 qtw times, so
    ''' every unit gets its own card. Other rows stay once and keep their order. For example, A (SID
    ''' 10) and B (SID 503, qtw 3) become A, B, B, B. A matching row with qtw 0 or less adds nothing
    ''' and drops out. With any other setting the order is returned unchanged.
    ''' </summary>
    Function ComputeKlonasQtw(order As ws.Order) As ws.Order
        ' Only the exact string "1" turns the expansion on.
        If Declares.CompanyInfo.DefaultIsToPrintKlonasCountCards = "1" Then
            ' Declaring the upper bound as -1 gives an empty array of Length 0, so the first ReDim
            ' below creates element 0.
            Dim newrows(-1) As ws.OrderRows
            For Each rowz In order.Rows
                ' The range 500 To 507 includes both ends.
                Select Case rowz.SID
                    Case 500 To 507
                        ' The unchanged rowz is added once per unit, so each repeated card still
                        ' shows the row's full qtw rather than 1.
                        For z As Integer = 0 To rowz.qtw - 1
                            ' Each append grows the array by one. The old Length becomes the new
                            ' upper bound, so the new last index equals the old length.
                            ReDim Preserve newrows(newrows.Length)
                            newrows(newrows.Length - 1) = rowz
                        Next
                        ' Skips the single append below, which would otherwise add one extra copy
                        ' of an expanded row.
                        Continue For
                End Select
                ' Rows outside the SID range are appended once, in their original position.
                ReDim Preserve newrows(newrows.Length)
                newrows(newrows.Length - 1) = rowz
            Next
            ' The new array replaces the order's rows only when the setting is on.
            order.Rows = newrows
        End If
        ' Callers assign the result back before reading Rows, so they get the expanded rows
        ' whether or not the order object was changed in place.
        Return order
    End Function
    ''' <summary>
    ''' Two-card version for the eight-card sheet drawn by Print_pitkit8f2_handler. Rows are paired
    ''' into S1/S2, and four DataRows, that is eight cards, go to each job. For example, 5 rows give
    ''' (r0,r1), (r2,r3), (r4,"") in one job.
    ''' </summary>
    Sub PrePareDB_pitkit8format1(order As ws.Order, printername As String, printerpapersource As String, Optional optionA As String = "", Optional _IsToPrintSUM As Boolean = False)
        ' Expansion comes first, so a row repeated by ComputeKlonasQtw can be split across pairs
        ' and pages like any other row.
        order = ComputeKlonasQtw(order)
        orderIs = order
        ' Two columns only. The eight-card handlers read S1 and S2 and no others.
        dt.Columns.Add("S1", GetType(String))
        dt.Columns.Add("S2", GetType(String))
        Dim BarzelJSON1 As String = ""
        Dim BarzelJSON2 As String = ""

        Dim m = 0
        Dim cnt1 = 0
        ' Pairs are built strictly in row order: rows 0 and 1 share the first band, rows 2 and 3
        ' the second, and so on.
        For Each Row As ws.OrderRows In order.Rows
            ' m alternates between 0 and 1. At 0 the row fills the left card, and at 1 it fills
            ' the right card and completes the pair.
            If m = 0 Then
                BarzelJSON1 = JsonConvert.SerializeObject(Row) 'Serialize object into JSON
                ' With an odd count, the last row is written alone. BarzelJSON2 is "" at that
                ' point because each completed pair cleared it.
                If order.Rows.Length - 1 = cnt1 Then
                    dt.Rows.Add(BarzelJSON1, BarzelJSON2)
                    BarzelJSON1 = ""
                    BarzelJSON2 = ""
                    m = 0
                End If
                m = 1
            Else
                ' The second card of a pair is written here whether or not it is the last row, so
                ' an even count never uses the branch above.
                BarzelJSON2 = JsonConvert.SerializeObject(Row) 'Serialize object into JSON
                dt.Rows.Add(BarzelJSON1, BarzelJSON2)
                BarzelJSON1 = ""
                BarzelJSON2 = ""
                m = 0
            End If
            cnt1 += 1
        Next
        ' An empty order prints nothing.
        If dt.Rows.Count = 0 Then
        Else
            ' The page table gets only the two-column schema.
            dt_pak = dt.Clone
            Dim cntz As Integer = 0
            For Each dtr As DataRow In dt.Rows
                dt_pak.Rows.Add(dtr.ItemArray)
                ' Four DataRows fill the four bands of the eight-card page. A fifth DataRow starts
                ' the next job.
                If cntz = 3 Then
                    Print_pitkit8format1(printername, printerpapersource)
                    dt_pak.Clear()
                    cntz = 0
                Else
                    cntz += 1
                End If
            Next
            ' This carries the remaining one to three bands. For example, 7 rows make 4 DataRows
            ' and one full job, and nothing is left here.
            If dt_pak.Rows.Count = 0 Then
            Else
                Print_pitkit8format1(printername, printerpapersource)
                dt_pak.Clear()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Single-card format. Every row becomes the only content of dt and gets its own job through
    ''' Print_pitkit100x154, with no grouping. For example, 3 rows make 3 jobs in row order, and a
    ''' failure in one does not stop the others.
    ''' </summary>
    Sub PrePareDB_pitkit100x154(order As ws.Order, printername As String, printerpapersource As String, Optional optionA As String = "", Optional _IsToPrintSUM As Boolean = False)
        ' After expansion, a row repeated by ComputeKlonasQtw produces one job per copy.
        order = ComputeKlonasQtw(order)
        orderIs = order
        ' A single column. This format's handler reads dt directly, and dt_pak stays unused on
        ' this path.
        dt.Columns.Add("S1", GetType(String))
        ' Serialization happens inside the loop because each job must see exactly one row.
        For Each Row As ws.OrderRows In order.Rows
            Dim BarzelJSON1 As String = ""
            BarzelJSON1 = JsonConvert.SerializeObject(Row) 'Serialize object into JSON
            ' While Print runs, dt holds only this row. The handler places every row at the same
            ' absolute positions, so a second row would print over the first.
            dt.Rows.Add(BarzelJSON1)
            Print_pitkit100x154(printername, printerpapersource)
            ' Clearing after each job stops the next job from drawing the previous card as well.
            dt.Clear()
        Next
    End Sub
    ''' <summary>
    ''' Same pairing and four-DataRow batching as PrePareDB_pitkit8format1, printed through
    ''' Print_pitkit8, whose handler shows koter, lnth and qtw as separate labelled lines.
    ''' </summary>
    Sub PrePareDB_pitkit8(order As ws.Order, printername As String, printerpapersource As String, Optional optionA As String = "", Optional _IsToPrintSUM As Boolean = False)
        ' The rows are expanded before pairing, so repeated rows take consecutive positions.
        order = ComputeKlonasQtw(order)
        orderIs = order
        ' These two columns must match the names read by Print_pitkit8_handler.
        dt.Columns.Add("S1", GetType(String))
        dt.Columns.Add("S2", GetType(String))
        Dim BarzelJSON1 As String = ""
        Dim BarzelJSON2 As String = ""

        Dim m = 0
        Dim cnt1 = 0
        ' Each row is serialized as it is reached. Its position depends only on m, not on any
        ' field of the row.
        For Each Row As ws.OrderRows In order.Rows
            If m = 0 Then
                BarzelJSON1 = JsonConvert.SerializeObject(Row) 'Serialize object into JSON
                ' For example, with 3 rows, r0 and r1 form the first DataRow in the Else branch,
                ' and r2 meets this test (cnt1 = 2 = Length - 1) and is written as (r2,"").
                If order.Rows.Length - 1 = cnt1 Then
                    dt.Rows.Add(BarzelJSON1, BarzelJSON2)
                    BarzelJSON1 = ""
                    BarzelJSON2 = ""
                    m = 0
                End If
                m = 1
            Else
                ' This completes the pair, and the DataRow is written at once.
                BarzelJSON2 = JsonConvert.SerializeObject(Row) 'Serialize object into JSON
                dt.Rows.Add(BarzelJSON1, BarzelJSON2)
                BarzelJSON1 = ""
                BarzelJSON2 = ""
                m = 0
            End If
            cnt1 += 1
        Next
        ' An empty order makes no job.
        If dt.Rows.Count = 0 Then
        Else
            dt_pak = dt.Clone
            Dim cntz As Integer = 0
            ' For example, 9 rows make 5 DataRows. The loop prints after the fourth (eight cards),
            ' and the fifth (one card) prints below as a second page.
            For Each dtr As DataRow In dt.Rows
                dt_pak.Rows.Add(dtr.ItemArray)
                ' Each page holds at most four bands, which is the band count the handler's
                ' 284-unit steps cover.
                If cntz = 3 Then
                    Print_pitkit8(printername, printerpapersource)
                    dt_pak.Clear()
                    cntz = 0
                Else
                    cntz += 1
                End If
            Next
            ' A remainder exists only when the DataRow count is not a multiple of four.
            If dt_pak.Rows.Count = 0 Then
            Else
                Print_pitkit8(printername, printerpapersource)
                dt_pak.Clear()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Pairs rows like PrePareDB_pitkit8 and feeds Print_pitkit8_5. Its handler also draws the
    ''' row's RowID, SapakOrderNum, OrderMEshloah and meshkal times qtw.
    ''' </summary>
    Sub PrePareDB_pitkit8_5(order As ws.Order, printername As String, printerpapersource As String, Optional optionA As String = "", Optional _IsToPrintSUM As Boolean = False)
        ' Expansion runs before pairing. Each repeated card shows meshkal times the full qtw,
        ' because the copies keep the original qtw.
        order = ComputeKlonasQtw(order)
        orderIs = order
        ' These must be the column names Print_pitkit8_5_handler reads.
        dt.Columns.Add("S1", GetType(String))
        dt.Columns.Add("S2", GetType(String))
        Dim BarzelJSON1 As String = ""
        Dim BarzelJSON2 As String = ""

        Dim m = 0
        Dim cnt1 = 0
        ' The serialized row keeps numeric fields such as meshkal and qtw, which the handler
        ' multiplies after deserializing.
        For Each Row As ws.OrderRows In order.Rows
            If m = 0 Then
                BarzelJSON1 = JsonConvert.SerializeObject(Row) 'Serialize object into JSON
                ' The last row of an odd-count order is written alone and is drawn as the left
                ' card.
                If order.Rows.Length - 1 = cnt1 Then
                    dt.Rows.Add(BarzelJSON1, BarzelJSON2)
                    BarzelJSON1 = ""
                    BarzelJSON2 = ""
                    m = 0
                End If
                m = 1
            Else
                ' The right card closes the pair, and both slots are reset for the next pair.
                BarzelJSON2 = JsonConvert.SerializeObject(Row) 'Serialize object into JSON
                dt.Rows.Add(BarzelJSON1, BarzelJSON2)
                BarzelJSON1 = ""
                BarzelJSON2 = ""
                m = 0
            End If
            cnt1 += 1
        Next
        ' An empty order skips the job entirely.
        If dt.Rows.Count = 0 Then
        Else
            dt_pak = dt.Clone
            Dim cntz As Integer = 0
            ' For example, 16 rows make 8 DataRows and two full pages. The leftover check then
            ' finds dt_pak empty.
            For Each dtr As DataRow In dt.Rows
                dt_pak.Rows.Add(dtr.ItemArray)
                ' The fourth DataRow triggers the job, and the table is emptied right after it.
                If cntz = 3 Then
                    Print_pitkit8_5(printername, printerpapersource)
                    dt_pak.Clear()
                    cntz = 0
                Else
                    cntz += 1
                End If
            Next
            ' Prints whatever remains after the last full page.
            If dt_pak.Rows.Count = 0 Then
            Else
                Print_pitkit8_5(printername, printerpapersource)
                dt_pak.Clear()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Runs one job for the current dt_pak, drawn by Print_pitkit16_handlerp2. It sets landscape,
    ''' the tray unless it is "-1", the first A4 size the printer lists, and
    ''' StandardPrintController.
    ''' </summary>
    Sub Print_pitkit16p2(printername As String, printerpapersource As String, Optional optionA As String = "", Optional _IsToPrintSUM As Boolean = False)
        ' Any exception in printer setup, paper lookup or the PrintPage handler is caught below
        ' and told to the user once per instance; the caller goes on to the next batch. A
        ' printername that names no installed printer ends here too, because Print throws
        ' InvalidPrinterException.
        Try
            ' The document is disposed by the Using block, so a new PrintDocument is built for
            ' every batch.
            Dim ppd As New System.Drawing.Printing.PrintDocument
            ' DocumentName is the name under which the job appears in the print queue.
            ppd.DocumentName = Funcs.TrnsLN("פתקית מחולקת ל-16", Declares.LN)
            Using ppd
                ppd.PrinterSettings.PrinterName = printername
                ' The handler's grid needs 4 x 282 = 1128 units across, which fits the landscape
                ' width but not the portrait width of A4.
                ppd.DefaultPageSettings.Landscape = True
                ' printerpapersource is used as an index into the printer's PaperSources list,
                ' converted from the string. "-1" keeps the printer's default tray. A string that
                ' is not numeric, or an index past the end, throws and is reported.
                If printerpapersource <> "-1" Then ppd.DefaultPageSettings.PaperSource = ppd.PrinterSettings.PaperSources.Item(printerpapersource)
                ' StandardPrintController prints without the progress dialog that PrintDocument
                ' would otherwise show for every batch.
                Dim controller As New StandardPrintController
                ppd.PrintController = controller
                Dim listOfpapar As String = ""
                ' The A4 search stops at the first size whose RawKind equals PaperKind.A4. If none
                ' matches, pap ends as the last size listed. If the printer lists no sizes, pap
                ' stays the new empty PaperSize.
                Dim pap As New PaperSize
                For z = 0 To ppd.PrinterSettings.PaperSizes.Count - 1
                    pap = ppd.PrinterSettings.PaperSizes.Item(z)
                    If pap.RawKind = Printing.PaperKind.A4 Then
                        Exit For
                    Else
                        ' Names of the sizes passed over before A4 is found, one per line.
                        listOfpapar = listOfpapar & pap.PaperName.ToString & vbCrLf
                    End If
                Next
                ' Applied after the search, so the page uses the size found, or the fallback
                ' described above.
                ppd.DefaultPageSettings.PaperSize = pap
                ' The handler is attached just for this job and detached after Print returns, so a
                ' reused document would not draw the page twice.
                AddHandler ppd.PrintPage, AddressOf Print_pitkit16_handlerp2

                ' Raises PrintPage once and returns after the page is spooled. No handler sets
                ' HasMorePages.
                ppd.Print()
                ' Skipped when Print throws. The Using block still disposes the document, so the
                ' handler does not outlive it.
                RemoveHandler Ppd.PrintPage, AddressOf Print_pitkit16_handlerp2
            End Using
        Catch ex As Exception
            TellPrintFailed(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same job setup as Print_pitkit16p2, bound to Print_pitkit16_handler: landscape, the optional
    ''' tray index, the A4 search, no status window, and every exception told to the user.
    ''' </summary>
    Sub Print_pitkit16(printername As String, printerpapersource As String, Optional optionA As String = "", Optional _IsToPrintSUM As Boolean = False)
        Try
            Dim ppd As New System.Drawing.Printing.PrintDocument
            ' Same job name as the p2 variant, so the two 16-card layouts cannot be told apart in
            ' the print queue.
            ppd.DocumentName = Funcs.TrnsLN("פתקית מחולקת ל-16", Declares.LN)
            Using ppd
                ppd.PrinterSettings.PrinterName = printername
                ppd.DefaultPageSettings.Landscape = True
                ' The tray string is handled as in Print_pitkit16p2: "-1" keeps the default, and
                ' any other value selects by index.
                If printerpapersource <> "-1" Then ppd.DefaultPageSettings.PaperSource = ppd.PrinterSettings.PaperSources.Item(printerpapersource)
                Dim controller As New StandardPrintController
                ppd.PrintController = controller
                Dim listOfpapar As String = ""
                Dim pap As New PaperSize
                ' The first A4 entry wins. If none is found, the last listed size is used.
                For z = 0 To ppd.PrinterSettings.PaperSizes.Count - 1
                    pap = ppd.PrinterSettings.PaperSizes.Item(z)
                    If pap.RawKind = Printing.PaperKind.A4 Then
                        Exit For
                    Else
                        listOfpapar = listOfpapar & pap.PaperName.ToString & vbCrLf
                    End If
                Next
                ' The found size replaces the default page size before the handler is attached.
                ppd.DefaultPageSettings.PaperSize = pap
                ' This handler prints CustID with CustName on the customer line.
                AddHandler ppd.PrintPage, AddressOf Print_pitkit16_handler

                ' Failures from setup, the tray index or the handler all land in the Catch below.
                ppd.Print()
                RemoveHandler Ppd.PrintPage, AddressOf Print_pitkit16_handler
            End Using
        Catch ex As Exception
            TellPrintFailed(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Runs one job for the current dt_pak, drawn by Print_pitkit8f2_handler. The page keeps the
    ''' printer's default orientation and paper size. Only the tray (unless "-1") and
    ''' StandardPrintController are set.
    ''' </summary>
    Sub Print_pitkit8format1(printername As String, printerpapersource As String, Optional optionA As String = "", Optional _IsToPrintSUM As Boolean = False)
        Try
            Dim ppd As New System.Drawing.Printing.PrintDocument
            ' All three eight-card formats share this job name.
            ppd.DocumentName = Funcs.TrnsLN("פתקית מחולקת ל-8", Declares.LN)
            Using ppd
                ppd.PrinterSettings.PrinterName = printername
                ' The tray is chosen by index when it is not "-1". A bad value throws and is
                ' reported once through TellPrintFailed.
                If printerpapersource <> "-1" Then ppd.DefaultPageSettings.PaperSource = ppd.PrinterSettings.PaperSources.Item(printerpapersource)
                ' StandardPrintController keeps the progress dialog from appearing for each batch.
                Dim controller As New StandardPrintController
                ppd.PrintController = controller
                ' This handler draws the IMG at 95% with the quantity line under it.
                AddHandler ppd.PrintPage, AddressOf Print_pitkit8f2_handler

                ' Synchronous: dt_pak is cleared by the caller only after this returns.
                ppd.Print()
                RemoveHandler Ppd.PrintPage, AddressOf Print_pitkit8f2_handler
            End Using
        Catch ex As Exception
            TellPrintFailed(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Runs one job for the current dt_pak, drawn by Print_pitkit8_handler. The tray and controller
    ''' are handled like the other eight-card jobs, and the page keeps the printer's default size
    ''' and orientation.
    ''' </summary>
    Sub Print_pitkit8(printername As String, printerpapersource As String, Optional optionA As String = "", Optional _IsToPrintSUM As Boolean = False)
        Try
            Dim ppd As New System.Drawing.Printing.PrintDocument
            ppd.DocumentName = Funcs.TrnsLN("פתקית מחולקת ל-8", Declares.LN)
            Using ppd
                ppd.PrinterSettings.PrinterName = printername
                ' "-1" leaves PaperSource at the printer's default. Any other value must convert
                ' to a valid index.
                If printerpapersource <> "-1" Then ppd.DefaultPageSettings.PaperSource = ppd.PrinterSettings.PaperSources.Item(printerpapersource)
                Dim controller As New StandardPrintController
                ppd.PrintController = controller
                ' Bound only for this job, and removed after Print.
                AddHandler ppd.PrintPage, AddressOf Print_pitkit8_handler

                ' One PrintPage event and one page per call.
                ppd.Print()
                RemoveHandler Ppd.PrintPage, AddressOf Print_pitkit8_handler
            End Using
        Catch ex As Exception
            TellPrintFailed(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Runs one job for the current dt_pak, drawn by Print_pitkit8_5_handler, with the same tray,
    ''' controller and error handling as Print_pitkit8.
    ''' </summary>
    Sub Print_pitkit8_5(printername As String, printerpapersource As String, Optional optionA As String = "", Optional _IsToPrintSUM As Boolean = False)
        Try
            Dim ppd As New System.Drawing.Printing.PrintDocument
            ' Same job name as the other eight-card formats.
            ppd.DocumentName = Funcs.TrnsLN("פתקית מחולקת ל-8", Declares.LN)
            Using ppd
                ppd.PrinterSettings.PrinterName = printername
                If printerpapersource <> "-1" Then ppd.DefaultPageSettings.PaperSource = ppd.PrinterSettings.PaperSources.Item(printerpapersource)
                Dim controller As New StandardPrintController
                ppd.PrintController = controller
                ' This handler adds RowID, SapakOrderNum, the order date and the weight to each
                ' card.
                AddHandler ppd.PrintPage, AddressOf Print_pitkit8_5_handler

                ' An exception from the handler, such as invalid IMG data, surfaces here and is
                ' reported by the Catch.
                ppd.Print()
                RemoveHandler Ppd.PrintPage, AddressOf Print_pitkit8_5_handler
            End Using
        Catch ex As Exception
            TellPrintFailed(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the sheet formats, this sets no paper source, paper size, orientation or print
    ''' controller, so the printer's own defaults decide all of them. An exception is still told to
    ''' the user by the Catch.
    ''' </summary>
    Sub Print_pitkit100x154(printername As String, printerpapersource As String, Optional optionA As String = "", Optional _IsToPrintSUM As Boolean = False)
        Try
            Dim ppd As New System.Drawing.Printing.PrintDocument
            ' This job name sets this format apart from the sheet formats in the queue.
            ppd.DocumentName = Funcs.TrnsLN("רצוף 100*154", Declares.LN)
            Using ppd
                ' An unknown printer name is reported through the Catch when Print runs.
                ppd.PrinterSettings.PrinterName = printername
                ' This handler reads dt, which holds exactly one row while this runs.
                AddHandler ppd.PrintPage, AddressOf Print_pitkit100x154_handler

                ' One page per call, because the handler does not set HasMorePages.
                ppd.Print()
                RemoveHandler Ppd.PrintPage, AddressOf Print_pitkit100x154_handler
            End Using
        Catch ex As Exception
            TellPrintFailed(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Draws the row in dt as a tall card. The header has the OrderID box, customer, site,
    ''' ZehuiBarzel and type, followed by the full-size IMG with BarzelTeken beside it, the quantity
    ''' line, the company line and tel/fax. Two half-size copies of the IMG follow, each with the
    ''' quantity line beside it. Positions are absolute from (50,120) and restart for each row, so
    ''' the caller keeps dt at one row.
    ''' </summary>
    Private Sub Print_pitkit100x154_handler(sender As Object, args As System.Drawing.Printing.PrintPageEventArgs)
        Dim rectf As Rectangle = New Rectangle(0, 0, 0, 0)
        Dim strtel As String = ""
        Dim cntps = 0
        Dim lineleft = 10
        Dim thisy = 0
        Dim maxPictureWidth1 = 380
        Dim maxPictureHeight1 = 623
        ' Loops over dt, but PrePareDB_pitkit100x154 puts only one row in it per job.
        For Each dtr As DataRow In dt.Rows
            Dim bx = 300
            Dim strstartx = 50
            Dim strstarty = 120

            ' Malformed JSON, or a row whose IMG is missing, throws here or below. The exception
            ' ends the job in Print_pitkit100x154's Catch.
            Dim barzel As ws.OrderRows = JsonConvert.DeserializeObject(Of ws.OrderRows)(dtr.Item("S1"))
            Dim p As Pen = New Pen(Color.Black, 1)
            ' OrderID box: 100 by 30 at (60,125), with the text centered inside it.
            Dim tr As New Rectangle(strstartx + 10, strstarty + 5, 100, 30)
            args.Graphics.DrawRectangle(p, tr)
            Dim drawFont As Font = New Font("arial", 15, Me.getFontstyle("BOLD"))
            strtel = orderIs.OrderID
            args.Graphics.DrawString(strtel, drawFont, Brushes.Black, tr, Me.getstringformat("CENTER", True))

            drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
            ' Customer and site lines start at x 160 and are bx - 115 = 185 wide. The RTL format
            ' right-aligns them against x 345.
            rectf = New Rectangle(strstartx + 110, strstarty + 5, bx - 115, 20)
            args.Graphics.DrawString(Funcs.TrnsLN("לקוח", Declares.LN) & ": " & orderIs.CustID & " - " & orderIs.CustName, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
            drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
            rectf = New Rectangle(strstartx + 110, strstarty + 25, bx - 115, 20)
            args.Graphics.DrawString(Funcs.TrnsLN("אתר", Declares.LN) & ": " & orderIs.Atar, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

            p = New Pen(Color.Black, 1)
            Dim pt1 As Point = New Point(strstartx + 10, strstarty + 50)
            Dim pt2 As Point = New Point(strstartx + bx - 10, strstarty + 50)
            ' The separator runs from x 60 to 340 at y 170, under the two header lines.
            args.Graphics.DrawLine(p, pt1, pt2)

            drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
            ' The label sits at x 250 to 345 and its value at x 100 to 245, so under RTL the value
            ' reads after the label.
            rectf = New Rectangle(strstartx + bx - 100, strstarty + 55, 95, 20)
            args.Graphics.DrawString(Funcs.TrnsLN("זיהוי ברזל", Declares.LN) & ":", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

            rectf = New Rectangle(strstartx + bx - 250, strstarty + 55, 145, 20)
            drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
            args.Graphics.DrawString(barzel.ZehuiBarzel, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
            ' From here on, everything is 24 units lower: the type line at y 199 and the image top
            ' at 224 (120 + 24 + 80).
            strstarty += 24
            drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
            rectf = New Rectangle(strstartx + bx - 285, strstarty + 55, 280, 20)
            ' Under the RTL format, a Sogbarzel code without a label in getBarzelSOG leaves only
            ' the label text on this line.
            args.Graphics.DrawString(Funcs.TrnsLN("סוג", Declares.LN) & ": " & Me.getBarzelSOG(barzel.Sogbarzel), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

            Dim byte1() As Byte
            ' IMG holds the picture as Base64. An empty or invalid string throws FormatException
            ' here.
            byte1 = Convert.FromBase64String(barzel.IMG)
            Dim ms = New System.IO.MemoryStream(byte1)
            ' The stream stays open while img is in use, because GDI+ may keep reading from it.
            ' Both are disposed together at the end of the row.
            Dim img As Image = System.Drawing.Image.FromStream(ms)
            Dim width As Integer = img.Width
            Dim height As Integer = img.Height
            ' Drawn at its pixel width and height taken as page units, so the image's pixel size
            ' decides where every later line falls.
            args.Graphics.DrawImage(img, strstartx, strstarty + 80, width, height)

            ' qtw, the ф sign, koter, then L and lnth multiplied by 100, so an lnth of 2.35 goes
            ' to formatCurr as 235. The same string is drawn three times below.
            Dim printquantityAndWeigth As String = barzel.qtw & " ф " & barzel.koter & " L " & Funcs.formatCurr(barzel.lnth * 100, 0, False, 2, "")
            drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
            rectf = New Rectangle(strstartx + bx - 100, strstarty + 80, 95, 20)
            args.Graphics.DrawString(barzel.BarzelTeken, drawFont, Brushes.Black, rectf, Me.getstringformat("CENTER", True))

            ' Placed directly under the image. With a 200-high image, the quantity line is at y
            ' 424, the company line at 449 and tel/fax at 474.
            rectf = New Rectangle(strstartx + 30, strstarty + 80 + height, 300, 21)
            drawFont = New Font("Calibri", 16, Me.getFontstyle("BOLD"))
            args.Graphics.DrawString(printquantityAndWeigth, drawFont, Brushes.Black, rectf, Me.getstringformat("CENTER", False))

            ' The company line carries InvoCompany followed by TEL.
            rectf = New Rectangle(strstartx + 30, strstarty + 80 + height + 25, 300, 20)
            drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
            args.Graphics.DrawString(Declares.CompanyInfo.InvoCompany & " " & Declares.CompanyInfo.TEL, drawFont, Brushes.Black, rectf, Me.getstringformat("CENTER", True))

            rectf = New Rectangle(strstartx + 30, strstarty + 80 + height + 50, 300, 20)
            drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
            ' Builds "tel | fax" from whichever is set. Only TEL gives the tel part, only FAX
            ' gives the fax part, and neither draws nothing.
            Dim TELFAX As String = ""
            If Declares.CompanyInfo.TEL <> "" Then
                TELFAX = Funcs.TrnsLN("טל", Declares.LN) & ": " & Declares.CompanyInfo.TEL
            End If
            If Declares.CompanyInfo.FAX <> "" Then
                If TELFAX <> "" Then TELFAX = TELFAX & " | "
                TELFAX = TELFAX & Funcs.TrnsLN("פקס", Declares.LN) & ": " & Declares.CompanyInfo.FAX
            End If
            ' Skipped when both TEL and FAX are empty, leaving that line blank.
            If TELFAX <> "" Then args.Graphics.DrawString(TELFAX, drawFont, Brushes.Black, rectf, Me.getstringformat("CENTER", True))


            ' An absolute restart using the full image height, since height is halved only on the
            ' next lines. With height 200 the copies start at 503, which is 9 units below the end
            ' of the tel/fax line at 494.
            strstarty = 80 + height + 50 + 30 + 50 + 80 + 13

            ' Half size. VB's / divides in floating point and the result is rounded to Integer, so
            ' a width of 333 gives 166.5, which banker's rounding turns into 166.
            width = img.Width / 100 * 50
            height = img.Height / 100 * 50


            ' The first half-size copy sits at x 220. The quantity text goes in a 150-wide box
            ' from x 60, aligned Far, which with rtl False is its right edge next to the image.
            args.Graphics.DrawImage(img, strstartx + 170, strstarty, width, height)
            rectf = New Rectangle(strstartx + 170, strstarty, width, height)
            rectf = New Rectangle(strstartx + 10, strstarty + 25, 150, 24)
            drawFont = New Font("Calibri", 16, Me.getFontstyle("BOLD"))
            args.Graphics.DrawString(printquantityAndWeigth, drawFont, Brushes.Black, rectf, Me.getstringformat("LEFT", False))


            ' The second copy starts right below the first. With copies 100 high, that is y 603
            ' after 503.
            strstarty = strstarty + height
            args.Graphics.DrawImage(img, strstartx + 170, strstarty, width, height)
            rectf = New Rectangle(strstartx + 170, strstarty, width, height)
            rectf = New Rectangle(strstartx + 10, strstarty + 25, 150, 24)
            drawFont = New Font("Calibri", 16, Me.getFontstyle("BOLD"))
            args.Graphics.DrawString(printquantityAndWeigth, drawFont, Brushes.Black, rectf, Me.getstringformat("LEFT", False))


            ' Released for each row. The image is disposed before the stream it may still read
            ' from.
            img.Dispose()
            ms.Dispose()
        Next

    End Sub
    ''' <summary>
    ''' Draws up to four bands of two cards from dt_pak. The left card starts at x -10 and the right
    ''' at 390. Bands are 289 units apart (bcontenty 284 + 5), at y 0, 289, 578 and 867. Each card
    ''' shows the OrderID box, customer, site, boxed ZehuiBarzel, type, the IMG at 95%, BarzelTeken,
    ''' the quantity line under the image and the company line.
    ''' </summary>
    Private Sub Print_pitkit8f2_handler(sender As Object, args As System.Drawing.Printing.PrintPageEventArgs)
        Dim rectf As Rectangle = New Rectangle(0, 0, 0, 0)
        Dim strtel As String = ""
        Dim cntps = 0
        Dim lineleft = 10
        Dim thisy = 0
        Dim maxPictureWidth1 = 800
        Dim maxPictureHeight1 = 1130

        ' bx is the width of one card column, and it also shifts every right-card coordinate.
        Dim bx = 400
        Dim bcontenty = 284

        Dim cxk = 0
        Dim thisxq = 0
        Dim thisy0 As Integer = 0
        ' The left card's base x is -10. Positions that add thisxq (0) plus 10 land on x 0.
        Dim thisx = -10
        For Each dtr As DataRow In dt_pak.Rows
            ' Empty cells are skipped. From the pairing code, only S2 can be empty, on the last
            ' DataRow of an odd-count order.
            If dtr.Item("S1").ToString <> "" Then
                ' Deserializing restores the full row, including IMG, from the string stored by
                ' the PrePareDB method.
                Dim barzel As ws.OrderRows = JsonConvert.DeserializeObject(Of ws.OrderRows)(dtr.Item("S1"))
                Dim p As Pen = New Pen(Color.Gray, 1)
                ' The OrderID box spans x 0 to 100, with its top 5 units into the band.
                Dim tr As New Rectangle(thisx + thisxq + 10, thisy0 + 5, 100, 30)
                args.Graphics.DrawRectangle(p, tr)
                Dim drawFont As Font = New Font("arial", 15, Me.getFontstyle("BOLD"))
                strtel = orderIs.OrderID
                args.Graphics.DrawString(strtel, drawFont, Brushes.Black, tr, Me.getstringformat("CENTER", True))

                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                ' The customer and site lines span x 100 to 385 and are right-aligned.
                rectf = New Rectangle(thisx + 110, thisy0 + 5, bx - 115, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("לקוח", Declares.LN) & ": " & orderIs.CustID & " - " & orderIs.CustName, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + 110, thisy0 + 25, bx - 115, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("אתר", Declares.LN) & ": " & orderIs.Atar, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                p = New Pen(Color.Black, 1)
                Dim pt1 As Point = New Point(thisx + thisxq + 10, thisy0 + 50)
                Dim pt2 As Point = New Point(thisx + bx - 10, thisy0 + 50)
                args.Graphics.DrawLine(p, pt1, pt2)

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + bx - 100, thisy0 + 55, 95, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("זיהוי ברזל", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + bx - 250, thisy0 + 55, 145, 20)
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.ZehuiBarzel, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                ' Outlines the ZehuiBarzel value rectangle, x 140 to 285, with the black pen.
                args.Graphics.DrawRectangle(p, rectf)

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                ' The label box (135 wide) and the value box (100 wide) both start at x 0.
                ' Right-aligned under RTL, they end at 135 and 100, so the value reads after the
                ' label.
                rectf = New Rectangle(thisx + thisxq + 10, thisy0 + 55, 135, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("סוג", Declares.LN) & ":  ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 12)
                rectf = New Rectangle(thisx + thisxq + 10, thisy0 + 55, 100, 20)
                args.Graphics.DrawString(Me.getBarzelSOG(barzel.Sogbarzel), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                Dim byte1() As Byte
                byte1 = Convert.FromBase64String(barzel.IMG)
                Dim ms = New System.IO.MemoryStream(byte1)
                Dim img As Image = System.Drawing.Image.FromStream(ms)
                ' 95% size. For example, a 300 by 200 image is drawn 285 by 190.
                Dim width As Integer = img.Width / 100 * 95
                Dim height As Integer = img.Height / 100 * 95
                ' Drawn at x 5, 80 units into the band, below the ZehuiBarzel and type line.
                args.Graphics.DrawImage(img, thisx + 15, thisy0 + 80, width, height)

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + bx - 100, thisy0 + 80, 95, 20)
                args.Graphics.DrawString(barzel.BarzelTeken, drawFont, Brushes.Black, rectf, Me.getstringformat("CENTER", True))

                ' The left card writes the diameter sign as ф. The right card below uses ɸ.
                Dim printquantityAndWeigth As String = barzel.qtw & " ф " & barzel.koter & " L " & Funcs.formatCurr(barzel.lnth * 100, 0, False, 2, "")
                ' Follows the scaled image height. With a height of 150, the quantity line is at
                ' band top + 230 and the company line at + 255, inside the 289-unit band.
                rectf = New Rectangle(thisx + 30, thisy0 + 80 + height, 300, 21)
                drawFont = New Font("Calibri", 16, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(printquantityAndWeigth, drawFont, Brushes.Black, rectf, Me.getstringformat("CENTER", False))

                rectf = New Rectangle(thisx + 30, thisy0 + 80 + height + 25, 300, 20)
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(Declares.CompanyInfo.InvoCompany & " " & Declares.CompanyInfo.TEL, drawFont, Brushes.Black, rectf, Me.getstringformat("CENTER", True))

            End If
            ' The right card repeats the layout shifted by bx. Its type line also carries
            ' BarzelTeken, and its quantity and company fonts are 18 and 16.
            If dtr.Item("S2").ToString <> "" Then
                Dim barzel As ws.OrderRows = JsonConvert.DeserializeObject(Of ws.OrderRows)(dtr.Item("S2"))
                Dim p As Pen = New Pen(Color.Gray, 1)
                ' The right card's box spans x 400 to 500.
                Dim tr As New Rectangle(thisx + bx + 10, thisy0 + 5, 100, 30)
                args.Graphics.DrawRectangle(p, tr)
                Dim drawFont As Font = New Font("arial", 15, Me.getFontstyle("BOLD"))
                strtel = orderIs.OrderID
                args.Graphics.DrawString(strtel, drawFont, Brushes.Black, tr, Me.getstringformat("CENTER", True))

                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + bx + 110, thisy0 + 5, bx - 115, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("לקוח", Declares.LN) & ": " & orderIs.CustID & " - " & orderIs.CustName, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + bx + 110, thisy0 + 25, bx - 115, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("אתר", Declares.LN) & ": " & orderIs.Atar, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                p = New Pen(Color.Black, 1)
                Dim pt1 As Point = New Point(thisx + bx + 10, thisy0 + 50)
                Dim pt2 As Point = New Point(thisx + bx + bx - 10, thisy0 + 50)
                args.Graphics.DrawLine(p, pt1, pt2)

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + bx + bx - 100, thisy0 + 55, 95, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("זיהוי ברזל", Declares.LN) & ":", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                rectf = New Rectangle(thisx + bx + bx - 250, thisy0 + 55, 145, 20)
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.ZehuiBarzel, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                args.Graphics.DrawRectangle(p, rectf)

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + bx + thisxq + 10, thisy0 + 55, 135, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("סוג", Declares.LN) & ":  ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 12)
                rectf = New Rectangle(thisx + bx + thisxq + 10, thisy0 + 55, 100, 20)
                ' Shows type and BarzelTeken together in the 100-wide box, right-aligned at x 500.
                args.Graphics.DrawString(Me.getBarzelSOG(barzel.Sogbarzel) & " " & barzel.BarzelTeken, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                Dim byte1() As Byte
                byte1 = Convert.FromBase64String(barzel.IMG)
                Dim ms = New System.IO.MemoryStream(byte1)
                Dim img As Image = System.Drawing.Image.FromStream(ms)
                Dim width As Integer = img.Width / 100 * 95
                Dim height As Integer = img.Height / 100 * 95
                args.Graphics.DrawImage(img, thisx + bx + 10, thisy0 + 80, width, height)

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + bx + bx - 100, thisy0 + 80, 95, 20)
                args.Graphics.DrawString(barzel.BarzelTeken, drawFont, Brushes.Black, rectf, Me.getstringformat("CENTER", True))

                ' Same quantity text as the left card except for the ɸ glyph. lnth is multiplied
                ' by 100 here as well.
                Dim printquantityAndWeigth As String = barzel.qtw & " ɸ " & barzel.koter & " L " & Funcs.formatCurr(barzel.lnth * 100, 0, False, 2, "")
                rectf = New Rectangle(thisx + bx + 30, thisy0 + 80 + height, 300, 21)
                ' The larger font here makes the right card's quantity line taller than the left
                ' card's within the same 21-unit box.
                drawFont = New Font("Calibri", 18, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(printquantityAndWeigth, drawFont, Brushes.Black, rectf, Me.getstringformat("CENTER", False))

                rectf = New Rectangle(thisx + bx + 30, thisy0 + 80 + height + 25, 300, 20)
                drawFont = New Font("arial", 16, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(Declares.CompanyInfo.InvoCompany & " " & Declares.CompanyInfo.TEL, drawFont, Brushes.Black, rectf, Me.getstringformat("CENTER", True))

            End If
            ' cxk counts bands drawn on this page.
            cxk += 1
            ' The band step is bcontenty + 5 = 289 in this handler.
            thisy0 = thisy0 + bcontenty + 5
        Next

    End Sub
    ''' <summary>
    ''' Eight-card sheet with two columns 400 apart and bands every 284 units (y 0, 284, 568, 852).
    ''' The header matches the other formats. koter, lnth (two decimals) and qtw are labelled lines
    ''' on the right of each card, and the IMG at 95% starts 120 below the band top on the left.
    ''' </summary>
    Private Sub Print_pitkit8_handler(sender As Object, args As System.Drawing.Printing.PrintPageEventArgs)
        Dim rectf As Rectangle = New Rectangle(0, 0, 0, 0)
        Dim strtel As String = ""
        Dim cntps = 0
        Dim lineleft = 10
        Dim thisy = 0
        Dim maxPictureWidth1 = 800
        Dim maxPictureHeight1 = 1130

        ' bx is both the column width and the x where the right card begins.
        Dim bx = 400
        Dim bcontenty = 284

        Dim cxk = 0
        ' thisxq is 15, so left-card items that add it start at x 25 or later.
        Dim thisxq = 15
        Dim thisy0 As Integer = 0
        For Each dtr As DataRow In dt_pak.Rows
            ' Only S2 can be empty, on the final DataRow of an odd-count order.
            If dtr.Item("S1").ToString <> "" Then
                Dim barzel As ws.OrderRows = JsonConvert.DeserializeObject(Of ws.OrderRows)(dtr.Item("S1"))
                Dim p As Pen = New Pen(Color.Gray, 1)
                ' The left card uses fixed coordinates with no base x variable, and the right card
                ' adds bx. The box spans x 25 to 125.
                Dim tr As New Rectangle(thisxq + 10, thisy0 + 5, 100, 30)
                args.Graphics.DrawRectangle(p, tr)
                Dim drawFont As Font = New Font("arial", 15, Me.getFontstyle("BOLD"))
                strtel = orderIs.OrderID
                args.Graphics.DrawString(strtel, drawFont, Brushes.Black, tr, Me.getstringformat("CENTER", True))

                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                ' Starts at x 110 with width bx - 115 = 285, right-aligned against x 395.
                rectf = New Rectangle(110, thisy0 + 5, bx - 115, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("לקוח", Declares.LN) & ": " & orderIs.CustID & " - " & orderIs.CustName, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(110, thisy0 + 25, bx - 115, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("אתר", Declares.LN) & ": " & orderIs.Atar, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                p = New Pen(Color.Black, 1)
                ' The separator runs from x 25 to 390 at band top + 50.
                Dim pt1 As Point = New Point(thisxq + 10, thisy0 + 50)
                Dim pt2 As Point = New Point(bx - 10, thisy0 + 50)
                args.Graphics.DrawLine(p, pt1, pt2)

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(bx - 100, thisy0 + 55, 95, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("זיהוי ברזל", Declares.LN) & ":", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(bx - 250, thisy0 + 55, 145, 20)
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.ZehuiBarzel, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                ' Outlines the ZehuiBarzel value box (x 150 to 295).
                args.Graphics.DrawRectangle(p, rectf)

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisxq + 10, thisy0 + 55, 135, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("סוג", Declares.LN) & ":  ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 12)
                ' The value box starts 7 units right of the label's box and is narrower, so under
                ' RTL it ends at x 132 while the label ends at 160.
                rectf = New Rectangle(thisxq + 17, thisy0 + 55, 100, 20)
                args.Graphics.DrawString(Me.getBarzelSOG(barzel.Sogbarzel) & " " & barzel.BarzelTeken, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                Dim byte1() As Byte
                byte1 = Convert.FromBase64String(barzel.IMG)
                Dim ms = New System.IO.MemoryStream(byte1)
                Dim img As Image = System.Drawing.Image.FromStream(ms)
                Dim width As Integer = img.Width / 100 * 95
                Dim height As Integer = img.Height / 100 * 95
                ' The image starts at x 10, 120 into the band, on the left side, while the value
                ' column lies from x 210 to 315.
                args.Graphics.DrawImage(img, 10, thisy0 + 120, width, height)

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(bx - 100, thisy0 + 80, 95, 20)
                ' Labels are at x 300 to 395 and values at 210 to 315, on rows at band top + 80,
                ' 105 and 130.
                args.Graphics.DrawString(Funcs.TrnsLN("קוטר", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(bx - 190, thisy0 + 80, 105, 20)
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.koter, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(bx - 100, thisy0 + 105, 95, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("אורך מ'", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(bx - 190, thisy0 + 105, 105, 20)
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                ' lnth is shown as stored, passed to formatCurr with 2 in the second and fourth
                ' arguments, not multiplied by 100 as in the quantity line of other layouts.
                args.Graphics.DrawString(Funcs.formatCurr(barzel.lnth, 2, False, 2), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(bx - 100, thisy0 + 130, 95, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("כמות:", Declares.LN) & " ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(bx - 190, thisy0 + 130, 105, 20)
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                ' qtw is passed to DrawString, which takes a String, so it is converted
                ' implicitly.
                args.Graphics.DrawString(barzel.qtw, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

            End If
            ' The right card mirrors the left card at x + 400.
            If dtr.Item("S2").ToString <> "" Then
                Dim barzel As ws.OrderRows = JsonConvert.DeserializeObject(Of ws.OrderRows)(dtr.Item("S2"))
                Dim p As Pen = New Pen(Color.Gray, 1)
                ' The right card's box spans x 410 to 510.
                Dim tr As New Rectangle(bx + 10, thisy0 + 5, 100, 30)
                args.Graphics.DrawRectangle(p, tr)
                Dim drawFont As Font = New Font("arial", 15, Me.getFontstyle("BOLD"))
                strtel = orderIs.OrderID
                args.Graphics.DrawString(strtel, drawFont, Brushes.Black, tr, Me.getstringformat("CENTER", True))

                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(bx + 110, thisy0 + 5, bx - 115, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("לקוח", Declares.LN) & ": " & orderIs.CustID & " - " & orderIs.CustName, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(bx + 110, thisy0 + 25, bx - 115, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("אתר", Declares.LN) & ": " & orderIs.Atar, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                p = New Pen(Color.Black, 1)
                Dim pt1 As Point = New Point(bx + 10, thisy0 + 50)
                Dim pt2 As Point = New Point(bx + bx - 10, thisy0 + 50)
                args.Graphics.DrawLine(p, pt1, pt2)

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(bx + bx - 100, thisy0 + 55, 95, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("זיהוי ברזל", Declares.LN) & ":", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(bx + bx - 250, thisy0 + 55, 145, 20)
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.ZehuiBarzel, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                args.Graphics.DrawRectangle(p, rectf)

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(bx + thisxq + 10, thisy0 + 55, 135, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("סוג", Declares.LN) & ":  ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 12)
                rectf = New Rectangle(bx + thisxq + 10, thisy0 + 55, 100, 20)
                args.Graphics.DrawString(Me.getBarzelSOG(barzel.Sogbarzel) & " " & barzel.BarzelTeken, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                Dim byte1() As Byte
                byte1 = Convert.FromBase64String(barzel.IMG)
                Dim ms = New System.IO.MemoryStream(byte1)
                Dim img As Image = System.Drawing.Image.FromStream(ms)
                Dim width As Integer = img.Width / 100 * 95
                Dim height As Integer = img.Height / 100 * 95
                ' The right image starts at x 410, 120 into the band.
                args.Graphics.DrawImage(img, bx + 10, thisy0 + 120, width, height)

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(bx + bx - 100, thisy0 + 80, 95, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("קוטר", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(bx + bx - 190, thisy0 + 80, 105, 20)
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.koter, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(bx + bx - 100, thisy0 + 105, 95, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("אורך מ'", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(bx + bx - 190, thisy0 + 105, 105, 20)
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(Funcs.formatCurr(barzel.lnth, 2, False, 2), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(bx + bx - 100, thisy0 + 130, 95, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("כמות", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(bx + bx - 190, thisy0 + 130, 105, 20)
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.qtw, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

            End If
            cxk += 1
            ' Bands advance by exactly 284 here, with no extra gap.
            thisy0 = thisy0 + bcontenty
        Next

    End Sub
    ''' <summary>
    ''' Like Print_pitkit8_handler, but the header box shows the row's RowID instead of the OrderID.
    ''' Each card adds SapakOrderNum and OrderMEshloah on the left and a fifth labelled line with
    ''' meshkal times qtw.
    ''' </summary>
    Private Sub Print_pitkit8_5_handler(sender As Object, args As System.Drawing.Printing.PrintPageEventArgs)
        Dim rectf As Rectangle = New Rectangle(0, 0, 0, 0)
        Dim strtel As String = ""
        Dim cntps = 0
        Dim lineleft = 10
        Dim thisy = 0
        Dim maxPictureWidth1 = 800
        Dim maxPictureHeight1 = 1136

        Dim bx = 400
        Dim bcontenty = 284

        Dim cxk = 0
        ' thisxq is 15, so the left-card boxes that use it start at x 25 and 29.
        Dim thisxq = 15
        Dim thisy0 As Integer = 0
        For Each dtr As DataRow In dt_pak.Rows
            If dtr.Item("S1").ToString <> "" Then
                Dim barzel As ws.OrderRows = JsonConvert.DeserializeObject(Of ws.OrderRows)(dtr.Item("S1"))
                Dim p As Pen = New Pen(Color.Gray, 1)
                Dim tr As New Rectangle(thisxq + 10, thisy0 + 5, 100, 30)
                args.Graphics.DrawRectangle(p, tr)
                Dim drawFont As Font = New Font("arial", 15, Me.getFontstyle("BOLD"))
                ' Uses the row's own RowID, so cards from one order can be told apart.
                strtel = barzel.RowID
                args.Graphics.DrawString(strtel, drawFont, Brushes.Black, tr, Me.getstringformat("CENTER", True))

                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(110, thisy0 + 5, bx - 115, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("לקוח", Declares.LN) & ": " & orderIs.CustID & " - " & orderIs.CustName, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(110, thisy0 + 25, bx - 115, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("אתר", Declares.LN) & ": " & orderIs.Atar, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                ' The separator runs from x 25 to 390 at band top + 50.
                p = New Pen(Color.Black, 1)
                Dim pt1 As Point = New Point(thisxq + 10, thisy0 + 50)
                Dim pt2 As Point = New Point(bx - 10, thisy0 + 50)
                args.Graphics.DrawLine(p, pt1, pt2)

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(bx - 100, thisy0 + 55, 95, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("זיהוי ברזל", Declares.LN) & ":", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(bx - 250, thisy0 + 55, 145, 20)
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.ZehuiBarzel, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisxq + 10, thisy0 + 55, 135, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("סוג", Declares.LN) & ":  ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 12)
                rectf = New Rectangle(thisxq + 14, thisy0 + 55, 100, 20)
                args.Graphics.DrawString(Me.getBarzelSOG(barzel.Sogbarzel) & " " & barzel.BarzelTeken, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 12)
                ' A 180-wide box from x 29, at band top + 80.
                rectf = New Rectangle(thisxq + 14, thisy0 + 80, 180, 20)
                ' "LEFT" with rtl True means Far under RTL, which puts the text at the left edge
                ' and bottom of the 20-high box.
                args.Graphics.DrawString(orderIs.SapakOrderNum, drawFont, Brushes.Black, rectf, Me.getstringformat("LEFT", True))
                rectf = New Rectangle(thisxq + 14, thisy0 + 100, 180, 20)
                ' ShortDate uses the current culture's short date pattern.
                args.Graphics.DrawString(FormatDateTime(orderIs.OrderMEshloah, DateFormat.ShortDate), drawFont, Brushes.Black, rectf, Me.getstringformat("LEFT", True))

                Dim byte1() As Byte
                byte1 = Convert.FromBase64String(barzel.IMG)
                Dim ms = New System.IO.MemoryStream(byte1)
                Dim img As Image = System.Drawing.Image.FromStream(ms)
                ' 95% size. For example, a 200-wide image is drawn 190 wide.
                Dim width As Integer = img.Width / 100 * 95
                Dim height As Integer = img.Height / 100 * 95
                args.Graphics.DrawImage(img, 10, thisy0 + 120, width, height)

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(bx - 100, thisy0 + 80, 95, 20)
                ' The ф sign is appended to the label after Funcs.TrnsLN, so it is not part of the
                ' text passed in.
                args.Graphics.DrawString(Funcs.TrnsLN("קוטר", Declares.LN) & "ф: ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(bx - 190, thisy0 + 80, 105, 20)
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.koter, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(bx - 100, thisy0 + 105, 95, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("אורך מ'", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(bx - 190, thisy0 + 105, 105, 20)
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(Funcs.formatCurr(barzel.lnth, 2, False, 2), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(bx - 100, thisy0 + 130, 95, 20)
                args.Graphics.DrawString("כמות: ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(bx - 190, thisy0 + 130, 105, 20)
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.qtw, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(bx - 100, thisy0 + 155, 95, 20)
                args.Graphics.DrawString("משקל: ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(bx - 190, thisy0 + 155, 105, 20)
                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                ' Weight of the whole row: meshkal times qtw, for example 1.5 x 4 = 6, passed to
                ' formatCurr with 0 as the second argument and drawn in the regular style.
                args.Graphics.DrawString(Funcs.formatCurr(barzel.meshkal * barzel.qtw, 0, False, 2), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

            End If
            ' The right card mirrors the left card at x + 400.
            If dtr.Item("S2").ToString <> "" Then
                Dim barzel As ws.OrderRows = JsonConvert.DeserializeObject(Of ws.OrderRows)(dtr.Item("S2"))
                Dim p As Pen = New Pen(Color.Gray, 1)
                Dim tr As New Rectangle(bx + 10, thisy0 + 5, 100, 30)
                args.Graphics.DrawRectangle(p, tr)
                Dim drawFont As Font = New Font("arial", 15, Me.getFontstyle("BOLD"))
                ' As on the left card, the box shows RowID.
                strtel = barzel.RowID
                args.Graphics.DrawString(strtel, drawFont, Brushes.Black, tr, Me.getstringformat("CENTER", True))

                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(bx + 110, thisy0 + 5, bx - 115, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("לקוח", Declares.LN) & ": " & orderIs.CustID & " - " & orderIs.CustName, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(bx + 110, thisy0 + 25, bx - 115, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("אתר", Declares.LN) & ": " & orderIs.Atar, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                p = New Pen(Color.Black, 1)
                Dim pt1 As Point = New Point(bx + 10, thisy0 + 50)
                Dim pt2 As Point = New Point(bx + bx - 10, thisy0 + 50)
                args.Graphics.DrawLine(p, pt1, pt2)

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(bx + bx - 100, thisy0 + 55, 95, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("זיהוי ברזל", Declares.LN) & ":", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(bx + bx - 250, thisy0 + 55, 145, 20)
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.ZehuiBarzel, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(bx + thisxq + 10, thisy0 + 55, 135, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("סוג", Declares.LN) & ":  ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 12)
                rectf = New Rectangle(bx + thisxq + 10, thisy0 + 55, 100, 20)
                args.Graphics.DrawString(Me.getBarzelSOG(barzel.Sogbarzel) & " " & barzel.BarzelTeken, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 12)
                rectf = New Rectangle(bx + thisxq + 10, thisy0 + 80, 100, 20)
                ' On the right card SapakOrderNum is right-aligned in a 100-wide box from x 425,
                ' unlike the 180-wide left-aligned box on the left card.
                args.Graphics.DrawString(orderIs.SapakOrderNum, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(bx + thisxq + 10, thisy0 + 100, 100, 20)
                ' The date shares the 100-wide box position, one line lower, aligned to its left
                ' edge.
                args.Graphics.DrawString(FormatDateTime(orderIs.OrderMEshloah, DateFormat.ShortDate), drawFont, Brushes.Black, rectf, Me.getstringformat("LEFT", True))


                Dim byte1() As Byte
                byte1 = Convert.FromBase64String(barzel.IMG)
                Dim ms = New System.IO.MemoryStream(byte1)
                Dim img As Image = System.Drawing.Image.FromStream(ms)
                Dim width As Integer = img.Width / 100 * 95
                Dim height As Integer = img.Height / 100 * 95
                args.Graphics.DrawImage(img, bx + 10, thisy0 + 120, width, height)

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(bx + bx - 100, thisy0 + 80, 95, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("קוטר", Declares.LN) & "ф: ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(bx + bx - 190, thisy0 + 80, 105, 20)
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.koter, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(bx + bx - 100, thisy0 + 105, 95, 20)
                args.Graphics.DrawString(Funcs.TrnsLN("אורך מ'", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(bx + bx - 190, thisy0 + 105, 105, 20)
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(Funcs.formatCurr(barzel.lnth, 2, False, 2), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(bx + bx - 100, thisy0 + 130, 95, 20)
                args.Graphics.DrawString("כמות: ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(bx + bx - 190, thisy0 + 130, 105, 20)
                drawFont = New Font("arial", 14, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.qtw, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(bx + bx - 100, thisy0 + 155, 95, 20)
                args.Graphics.DrawString("משקל: ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(bx + bx - 190, thisy0 + 155, 105, 20)
                drawFont = New Font("arial", 14, Me.getFontstyle("REGULAR"))
                ' Same weight formula as the left card.
                args.Graphics.DrawString(Funcs.formatCurr(barzel.meshkal * barzel.qtw, 0, False, 2), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

            End If
            cxk += 1
            ' Next band, 284 lower.
            thisy0 = thisy0 + bcontenty
        Next

    End Sub
    ''' <summary>
    ''' Draws up to four DataRows of four cards on landscape A4. Cells are w = 282 wide and h = 200
    ''' high, so card k of a DataRow starts at x 282k (0, 282, 564, 846) and DataRow r at y 200r.
    ''' Each card shows the OrderID box, customer name, site, boxed ZehuiBarzel, type, koter, lnth,
    ''' qtw and the IMG at 65%.
    ''' </summary>
    Private Sub Print_pitkit16_handlerp2(sender As Object, args As System.Drawing.Printing.PrintPageEventArgs)
        Dim rectf As Rectangle = New Rectangle(0, 0, 0, 0)
        Dim strtel As String = ""
        Dim cntps = 0
        Dim lineleft = 10
        Dim thisy = 0
        Dim maxPictureWidth1 = 1130
        Dim maxPictureHeight1 = 800


        ' 4 x 282 = 1128 across and 4 x 200 = 800 down, in the page's default units of hundredths
        ' of an inch.
        Dim w = 282
        Dim h = 200
        Dim cx = 0
        Dim cx11 = 0
        Dim cx22 = 0
        ' thisy0 is the top of the current grid row, and it advances by h for each DataRow.
        Dim thisy0 As Integer = 0
        ' Landscape was already set on the document's DefaultPageSettings before Print, and it is
        ' set again on the page's own settings.
        args.PageSettings.Landscape = True
        ' dt_pak holds at most four DataRows, which fill the grid's four rows.
        For Each dtr As DataRow In dt_pak.Rows
            If dtr.Item("S1").ToString <> "" Then
                ' Computed from cx, which moves on after every position whether filled or not, so
                ' a card keeps its column even when an earlier cell is empty.
                Dim thisx = w * cx
                Dim barzel As ws.OrderRows = JsonConvert.DeserializeObject(Of ws.OrderRows)(dtr.Item("S1"))
                Dim p As Pen = New Pen(Color.Gray, 1)
                ' cx11 is 0, so the OrderID box spans x+7 to x+87 at the top of the cell.
                Dim tr As New Rectangle(thisx + cx11 + 7, thisy0 + 7, 80, 20)
                args.Graphics.DrawRectangle(p, tr)
                Dim drawFont As Font = New Font("arial", 13, Me.getFontstyle("BOLD"))
                strtel = orderIs.OrderID
                args.Graphics.DrawString(strtel, drawFont, Brushes.Black, tr, Me.getstringformat("CENTER", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                ' Shows only CustName. The Print_pitkit16_handler variant adds CustID in front of
                ' it.
                rectf = New Rectangle(thisx + 110, thisy0 + 7, w - 118, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("לקוח", Declares.LN) & ": " & orderIs.CustName, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + 110, thisy0 + 22, w - 118, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("אתר", Declares.LN) & ": " & orderIs.Atar, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                p = New Pen(Color.Black, 1)
                ' The separator runs from x+7 to x+277 at y+38, just under the site line.
                Dim pt1 As Point = New Point(thisx + cx11 + 7, thisy0 + 38)
                Dim pt2 As Point = New Point(thisx + w - 5, thisy0 + 38)
                args.Graphics.DrawLine(p, pt1, pt2)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 42, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("זיהוי ברזל", Declares.LN) & ":", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                ' The value box spans x+97 to x+207 and the label x+182 to x+277, so the value
                ' reads after the label under RTL.
                rectf = New Rectangle(thisx + w - 185, thisy0 + 42, 110, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.ZehuiBarzel, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                ' Outlines the ZehuiBarzel value box.
                args.Graphics.DrawRectangle(p, rectf)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + cx11 + 10, thisy0 + 42, 80, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("סוג", Declares.LN) & ":  ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + cx11 + 10, thisy0 + 42, 50, 15)
                args.Graphics.DrawString(Me.getBarzelSOG(barzel.Sogbarzel), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))


                Dim byte1() As Byte
                byte1 = Convert.FromBase64String(barzel.IMG)
                Dim ms = New System.IO.MemoryStream(byte1)
                Dim img As Image = System.Drawing.Image.FromStream(ms)
                ' 65% size. For example, a 200 by 160 image is drawn 130 by 104, from y+92 to
                ' y+196, inside the 200-high cell.
                Dim width As Integer = img.Width / 100 * 65
                Dim height As Integer = img.Height / 100 * 65
                ' The image sits at the cell's left, x+10, below the type line.
                args.Graphics.DrawImage(img, thisx + 10, thisy0 + 92, width, height)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                ' The three value lines, koter, lnth and qtw, are at y+60, 78 and 96, with labels
                ' ending at x+277 and values at x+227.
                rectf = New Rectangle(thisx + w - 100, thisy0 + 60, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("קוטר", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 60, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.koter, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 78, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("אורך מ'", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 78, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(Funcs.formatCurr(barzel.lnth, 2, False, 2), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 96, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("כמות", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 96, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.qtw, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                ' Disposed right after drawing, the image first and then the stream it came from.
                img.Dispose()
                ms.Dispose()
            End If

            ' Moves to the next column even when S1 was empty.
            cx += 1
            If dtr.Item("S2").ToString <> "" Then
                ' Second cell: x = 282 when the DataRow starts at column 0.
                Dim thisx = w * cx
                Dim barzel As ws.OrderRows = JsonConvert.DeserializeObject(Of ws.OrderRows)(dtr.Item("S2"))
                Dim p As Pen = New Pen(Color.Gray, 1)
                Dim tr As New Rectangle(thisx + cx11 + 7, thisy0 + 7, 80, 20)
                args.Graphics.DrawRectangle(p, tr)
                Dim drawFont As Font = New Font("arial", 13, Me.getFontstyle("BOLD"))
                strtel = orderIs.OrderID
                args.Graphics.DrawString(strtel, drawFont, Brushes.Black, tr, Me.getstringformat("CENTER", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + 110, thisy0 + 7, w - 118, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("לקוח", Declares.LN) & ": " & orderIs.CustName, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + 110, thisy0 + 22, w - 118, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("אתר:", Declares.LN) & " " & orderIs.Atar, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                p = New Pen(Color.Black, 1)
                Dim pt1 As Point = New Point(thisx + cx11 + 7, thisy0 + 38)
                Dim pt2 As Point = New Point(thisx + w - 5, thisy0 + 38)
                args.Graphics.DrawLine(p, pt1, pt2)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 42, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("זיהוי ברזל", Declares.LN) & ":", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                rectf = New Rectangle(thisx + w - 185, thisy0 + 42, 110, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.ZehuiBarzel, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                args.Graphics.DrawRectangle(p, rectf)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + cx11 + 10, thisy0 + 42, 80, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("סוג", Declares.LN) & ":  ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + cx11 + 10, thisy0 + 42, 50, 15)
                args.Graphics.DrawString(Me.getBarzelSOG(barzel.Sogbarzel), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))


                Dim byte1() As Byte
                byte1 = Convert.FromBase64String(barzel.IMG)
                Dim ms = New System.IO.MemoryStream(byte1)
                Dim img As Image = System.Drawing.Image.FromStream(ms)
                Dim width As Integer = img.Width / 100 * 65
                Dim height As Integer = img.Height / 100 * 65
                args.Graphics.DrawImage(img, thisx + 10, thisy0 + 92, width, height)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 60, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("קוטר", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 60, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.koter, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 78, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("אורך מ'", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 78, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(Funcs.formatCurr(barzel.lnth, 2, False, 2), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 96, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("כמות", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 96, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.qtw, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                img.Dispose()
                ms.Dispose()


            End If

            ' Third column next, x = 564.
            cx += 1
            If dtr.Item("S3").ToString <> "" Then
                ' The third card's x is computed from the updated cx.
                Dim thisx = w * cx
                Dim barzel As ws.OrderRows = JsonConvert.DeserializeObject(Of ws.OrderRows)(dtr.Item("S3"))
                Dim p As Pen = New Pen(Color.Gray, 1)
                Dim tr As New Rectangle(thisx + cx11 + 7, thisy0 + 7, 80, 20)
                args.Graphics.DrawRectangle(p, tr)
                Dim drawFont As Font = New Font("arial", 13, Me.getFontstyle("BOLD"))
                strtel = orderIs.OrderID
                args.Graphics.DrawString(strtel, drawFont, Brushes.Black, tr, Me.getstringformat("CENTER", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + 110, thisy0 + 7, w - 118, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("לקוח", Declares.LN) & ": " & orderIs.CustName, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + 110, thisy0 + 22, w - 118, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("אתר", Declares.LN) & ": " & orderIs.Atar, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                p = New Pen(Color.Black, 1)
                Dim pt1 As Point = New Point(thisx + cx11 + 7, thisy0 + 38)
                Dim pt2 As Point = New Point(thisx + w - 5, thisy0 + 38)
                args.Graphics.DrawLine(p, pt1, pt2)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 42, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("זיהוי ברזל", Declares.LN) & ":", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                rectf = New Rectangle(thisx + w - 185, thisy0 + 42, 110, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.ZehuiBarzel, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                args.Graphics.DrawRectangle(p, rectf)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + cx11 + 10, thisy0 + 42, 80, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("סוג", Declares.LN) & ":  ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + cx11 + 10, thisy0 + 42, 50, 15)
                args.Graphics.DrawString(Me.getBarzelSOG(barzel.Sogbarzel), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))


                Dim byte1() As Byte
                byte1 = Convert.FromBase64String(barzel.IMG)
                Dim ms = New System.IO.MemoryStream(byte1)
                Dim img As Image = System.Drawing.Image.FromStream(ms)
                Dim width As Integer = img.Width / 100 * 65
                Dim height As Integer = img.Height / 100 * 65
                args.Graphics.DrawImage(img, thisx + 10, thisy0 + 92, width, height)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 60, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("קוטר", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 60, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.koter, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 78, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("אורך מ'", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 78, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(Funcs.formatCurr(barzel.lnth, 2, False, 2), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 96, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("כמות", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 96, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.qtw, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                img.Dispose()
                ms.Dispose()


            End If
            ' Fourth column next, x = 846. The cell ends at 1128.
            cx += 1
            If dtr.Item("S4").ToString <> "" Then
                ' The last cell of the grid row.
                Dim thisx = w * cx
                Dim barzel As ws.OrderRows = JsonConvert.DeserializeObject(Of ws.OrderRows)(dtr.Item("S4"))
                Dim p As Pen = New Pen(Color.Gray, 1)
                Dim tr As New Rectangle(thisx + cx11 + 7, thisy0 + 7, 80, 20)
                args.Graphics.DrawRectangle(p, tr)
                Dim drawFont As Font = New Font("arial", 13, Me.getFontstyle("BOLD"))
                strtel = orderIs.OrderID
                args.Graphics.DrawString(strtel, drawFont, Brushes.Black, tr, Me.getstringformat("CENTER", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + 110, thisy0 + 7, w - 118, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("לקוח", Declares.LN) & ": " & orderIs.CustName, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + 110, thisy0 + 22, w - 118, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("אתר", Declares.LN) & ": " & orderIs.Atar, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                p = New Pen(Color.Black, 1)
                Dim pt1 As Point = New Point(thisx + cx11 + 7, thisy0 + 38)
                Dim pt2 As Point = New Point(thisx + w - 5, thisy0 + 38)
                args.Graphics.DrawLine(p, pt1, pt2)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 42, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("זיהוי ברזל", Declares.LN) & ":", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                rectf = New Rectangle(thisx + w - 185, thisy0 + 42, 110, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.ZehuiBarzel, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                args.Graphics.DrawRectangle(p, rectf)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + cx11 + 10, thisy0 + 42, 80, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("סוג", Declares.LN) & ":  ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + cx11 + 10, thisy0 + 42, 50, 15)
                args.Graphics.DrawString(Me.getBarzelSOG(barzel.Sogbarzel), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))


                Dim byte1() As Byte
                byte1 = Convert.FromBase64String(barzel.IMG)
                Dim ms = New System.IO.MemoryStream(byte1)
                Dim img As Image = System.Drawing.Image.FromStream(ms)
                Dim width As Integer = img.Width / 100 * 65
                Dim height As Integer = img.Height / 100 * 65
                args.Graphics.DrawImage(img, thisx + 10, thisy0 + 92, width, height)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 60, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("קוטר", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 60, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.koter, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 78, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("אורך מ'", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 78, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(Funcs.formatCurr(barzel.lnth, 2, False, 2), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 96, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("כמות", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 96, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.qtw, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                img.Dispose()
                ms.Dispose()


                ' The column resets only after a filled S4. A DataRow with S4 empty can only be
                ' the last one of the order, and each PrintPage call starts cx at 0, so no later
                ' row reads the unreset value.
                cx = 0
            End If
            cx22 += 1
            ' Next grid row, 200 lower. The fourth DataRow starts at y 600 and ends at 800.
            thisy0 = thisy0 + h
        Next

    End Sub
    ''' <summary>
    ''' Same 4x4 grid as Print_pitkit16_handlerp2 (282 by 200 cells, IMG at 65%, koter, lnth and qtw
    ''' on the right), except that the customer line shows CustID, a dash and CustName.
    ''' </summary>
    Private Sub Print_pitkit16_handler(sender As Object, args As System.Drawing.Printing.PrintPageEventArgs)
        Dim rectf As Rectangle = New Rectangle(0, 0, 0, 0)
        Dim strtel As String = ""
        Dim cntps = 0
        Dim lineleft = 10
        Dim thisy = 0
        Dim maxPictureWidth1 = 1130
        Dim maxPictureHeight1 = 800


        ' The cell size sets both the column step (x = 282 x column) and the row step (200 per
        ' DataRow).
        Dim w = 282
        Dim h = 200
        Dim cx = 0
        Dim cx11 = 0
        Dim cx22 = 0
        Dim thisy0 As Integer = 0
        ' The orientation is set again on the page, matching the DefaultPageSettings chosen in
        ' Print_pitkit16.
        args.PageSettings.Landscape = True
        For Each dtr As DataRow In dt_pak.Rows
            If dtr.Item("S1").ToString <> "" Then
                ' For example, the first card of the third DataRow is drawn at (0, 400).
                Dim thisx = w * cx
                Dim barzel As ws.OrderRows = JsonConvert.DeserializeObject(Of ws.OrderRows)(dtr.Item("S1"))
                Dim p As Pen = New Pen(Color.Gray, 1)
                Dim tr As New Rectangle(thisx + cx11 + 7, thisy0 + 7, 80, 20)
                args.Graphics.DrawRectangle(p, tr)
                Dim drawFont As Font = New Font("arial", 13, Me.getFontstyle("BOLD"))
                strtel = orderIs.OrderID
                args.Graphics.DrawString(strtel, drawFont, Brushes.Black, tr, Me.getstringformat("CENTER", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + 110, thisy0 + 7, w - 118, 15)
                ' Both CustID and CustName must fit in the 164-wide line, starting at x+110.
                args.Graphics.DrawString(Funcs.TrnsLN("לקוח", Declares.LN) & ": " & orderIs.CustID & " - " & orderIs.CustName, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + 110, thisy0 + 22, w - 118, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("אתר", Declares.LN) & ": " & orderIs.Atar, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                p = New Pen(Color.Black, 1)
                Dim pt1 As Point = New Point(thisx + cx11 + 7, thisy0 + 38)
                Dim pt2 As Point = New Point(thisx + w - 5, thisy0 + 38)
                args.Graphics.DrawLine(p, pt1, pt2)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 42, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("זיהוי ברזל", Declares.LN) & ":", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                rectf = New Rectangle(thisx + w - 185, thisy0 + 42, 110, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.ZehuiBarzel, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                args.Graphics.DrawRectangle(p, rectf)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + cx11 + 10, thisy0 + 42, 80, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("סוג", Declares.LN) & ":  ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + cx11 + 10, thisy0 + 42, 50, 15)
                args.Graphics.DrawString(Me.getBarzelSOG(barzel.Sogbarzel), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))


                Dim byte1() As Byte
                byte1 = Convert.FromBase64String(barzel.IMG)
                Dim ms = New System.IO.MemoryStream(byte1)
                Dim img As Image = System.Drawing.Image.FromStream(ms)
                ' 65% size. For example, a 300 by 120 image is drawn 195 by 78.
                Dim width As Integer = img.Width / 100 * 65
                Dim height As Integer = img.Height / 100 * 65
                args.Graphics.DrawImage(img, thisx + 10, thisy0 + 92, width, height)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 60, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("קוטר", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 60, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.koter, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 78, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("אורך מ'", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 78, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(Funcs.formatCurr(barzel.lnth, 2, False, 2), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 96, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("כמות", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 96, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.qtw, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                img.Dispose()
                ms.Dispose()
            End If

            ' cx advances for every position, so an empty S1 still leaves S2 in the second column.
            cx += 1
            If dtr.Item("S2").ToString <> "" Then
                Dim thisx = w * cx
                Dim barzel As ws.OrderRows = JsonConvert.DeserializeObject(Of ws.OrderRows)(dtr.Item("S2"))
                Dim p As Pen = New Pen(Color.Gray, 1)
                Dim tr As New Rectangle(thisx + cx11 + 7, thisy0 + 7, 80, 20)
                args.Graphics.DrawRectangle(p, tr)
                Dim drawFont As Font = New Font("arial", 13, Me.getFontstyle("BOLD"))
                strtel = orderIs.OrderID
                args.Graphics.DrawString(strtel, drawFont, Brushes.Black, tr, Me.getstringformat("CENTER", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + 110, thisy0 + 7, w - 118, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("לקוח", Declares.LN) & ": " & orderIs.CustID & " - " & orderIs.CustName, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + 110, thisy0 + 22, w - 118, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("אתר", Declares.LN) & ": " & orderIs.Atar, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                p = New Pen(Color.Black, 1)
                Dim pt1 As Point = New Point(thisx + cx11 + 7, thisy0 + 38)
                Dim pt2 As Point = New Point(thisx + w - 5, thisy0 + 38)
                args.Graphics.DrawLine(p, pt1, pt2)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 42, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("זיהוי ברזל", Declares.LN) & ":", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                rectf = New Rectangle(thisx + w - 185, thisy0 + 42, 110, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.ZehuiBarzel, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                args.Graphics.DrawRectangle(p, rectf)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + cx11 + 10, thisy0 + 42, 80, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("סוג", Declares.LN) & ":  ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + cx11 + 10, thisy0 + 42, 50, 15)
                args.Graphics.DrawString(Me.getBarzelSOG(barzel.Sogbarzel), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))


                Dim byte1() As Byte
                byte1 = Convert.FromBase64String(barzel.IMG)
                Dim ms = New System.IO.MemoryStream(byte1)
                Dim img As Image = System.Drawing.Image.FromStream(ms)
                Dim width As Integer = img.Width / 100 * 65
                Dim height As Integer = img.Height / 100 * 65
                args.Graphics.DrawImage(img, thisx + 10, thisy0 + 92, width, height)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 60, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("קוטר", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 60, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.koter, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 78, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("אורך מ'", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 78, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(Funcs.formatCurr(barzel.lnth, 2, False, 2), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 96, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("כמות", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 96, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.qtw, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                img.Dispose()
                ms.Dispose()


            End If

            ' The third column starts at x 564.
            cx += 1
            If dtr.Item("S3").ToString <> "" Then
                ' x for the third card, computed after the increment above.
                Dim thisx = w * cx
                Dim barzel As ws.OrderRows = JsonConvert.DeserializeObject(Of ws.OrderRows)(dtr.Item("S3"))
                Dim p As Pen = New Pen(Color.Gray, 1)
                Dim tr As New Rectangle(thisx + cx11 + 7, thisy0 + 7, 80, 20)
                args.Graphics.DrawRectangle(p, tr)
                Dim drawFont As Font = New Font("arial", 13, Me.getFontstyle("BOLD"))
                strtel = orderIs.OrderID
                args.Graphics.DrawString(strtel, drawFont, Brushes.Black, tr, Me.getstringformat("CENTER", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + 110, thisy0 + 7, w - 118, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("לקוח", Declares.LN) & ": " & orderIs.CustID & " - " & orderIs.CustName, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + 110, thisy0 + 22, w - 118, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("אתר", Declares.LN) & ": " & orderIs.Atar, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                p = New Pen(Color.Black, 1)
                Dim pt1 As Point = New Point(thisx + cx11 + 7, thisy0 + 38)
                Dim pt2 As Point = New Point(thisx + w - 5, thisy0 + 38)
                args.Graphics.DrawLine(p, pt1, pt2)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 42, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("זיהוי ברזל", Declares.LN) & ":", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                rectf = New Rectangle(thisx + w - 185, thisy0 + 42, 110, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.ZehuiBarzel, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                args.Graphics.DrawRectangle(p, rectf)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + cx11 + 10, thisy0 + 42, 80, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("סוג", Declares.LN) & ":  ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + cx11 + 10, thisy0 + 42, 50, 15)
                args.Graphics.DrawString(Me.getBarzelSOG(barzel.Sogbarzel), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))


                Dim byte1() As Byte
                byte1 = Convert.FromBase64String(barzel.IMG)
                Dim ms = New System.IO.MemoryStream(byte1)
                Dim img As Image = System.Drawing.Image.FromStream(ms)
                Dim width As Integer = img.Width / 100 * 65
                Dim height As Integer = img.Height / 100 * 65
                args.Graphics.DrawImage(img, thisx + 10, thisy0 + 92, width, height)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 60, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("קוטר", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 60, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.koter, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 78, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("אורך מ'", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 78, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(Funcs.formatCurr(barzel.lnth, 2, False, 2), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 96, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("כמות", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 96, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.qtw, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                img.Dispose()
                ms.Dispose()


            End If
            ' The fourth column starts at x 846.
            cx += 1
            If dtr.Item("S4").ToString <> "" Then
                ' The rightmost cell spans x 846 to 1128.
                Dim thisx = w * cx
                Dim barzel As ws.OrderRows = JsonConvert.DeserializeObject(Of ws.OrderRows)(dtr.Item("S4"))
                Dim p As Pen = New Pen(Color.Gray, 1)
                Dim tr As New Rectangle(thisx + cx11 + 7, thisy0 + 7, 80, 20)
                args.Graphics.DrawRectangle(p, tr)
                Dim drawFont As Font = New Font("arial", 13, Me.getFontstyle("BOLD"))
                strtel = orderIs.OrderID
                args.Graphics.DrawString(strtel, drawFont, Brushes.Black, tr, Me.getstringformat("CENTER", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + 110, thisy0 + 7, w - 118, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("לקוח", Declares.LN) & ": " & orderIs.CustID & " - " & orderIs.CustName, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + 110, thisy0 + 22, w - 118, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("אתר", Declares.LN) & ": " & orderIs.Atar, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                p = New Pen(Color.Black, 1)
                Dim pt1 As Point = New Point(thisx + cx11 + 7, thisy0 + 38)
                Dim pt2 As Point = New Point(thisx + w - 5, thisy0 + 38)
                args.Graphics.DrawLine(p, pt1, pt2)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 42, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("זיהוי ברזל", Declares.LN) & ":", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                rectf = New Rectangle(thisx + w - 185, thisy0 + 42, 110, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.ZehuiBarzel, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                args.Graphics.DrawRectangle(p, rectf)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + cx11 + 10, thisy0 + 42, 80, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("סוג", Declares.LN) & ":  ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                rectf = New Rectangle(thisx + cx11 + 10, thisy0 + 42, 50, 15)
                args.Graphics.DrawString(Me.getBarzelSOG(barzel.Sogbarzel), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))


                Dim byte1() As Byte
                byte1 = Convert.FromBase64String(barzel.IMG)
                Dim ms = New System.IO.MemoryStream(byte1)
                Dim img As Image = System.Drawing.Image.FromStream(ms)
                Dim width As Integer = img.Width / 100 * 65
                Dim height As Integer = img.Height / 100 * 65
                args.Graphics.DrawImage(img, thisx + 10, thisy0 + 92, width, height)

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 60, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("קוטר", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 60, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.koter, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 78, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("אורך מ'", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 78, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(Funcs.formatCurr(barzel.lnth, 2, False, 2), drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))

                drawFont = New Font("arial", 11, Me.getFontstyle("REGULAR"))
                rectf = New Rectangle(thisx + w - 100, thisy0 + 96, 95, 15)
                args.Graphics.DrawString(Funcs.TrnsLN("כמות", Declares.LN) & ": ", drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                rectf = New Rectangle(thisx + w - 160, thisy0 + 96, 105, 15)
                drawFont = New Font("arial", 11, Me.getFontstyle("BOLD"))
                args.Graphics.DrawString(barzel.qtw, drawFont, Brushes.Black, rectf, Me.getstringformat("RIGHT", True))
                img.Dispose()
                ms.Dispose()


                ' The reset happens here, inside the S4 branch. Only the final DataRow of an order
                ' can lack S4, and it is the last row drawn.
                cx = 0
            End If
            cx22 += 1
            ' The next DataRow is drawn one cell height (200) lower.
            thisy0 = thisy0 + h
        Next

    End Sub
    ''' <summary>
    ''' Maps a Sogbarzel code to a label through Funcs.TrnsLN. Codes 1 and 2 each have one. Any
    ''' other value, including 0, returns "", so the card shows only the type label.
    ''' </summary>
    Function getBarzelSOG(i As Integer) As String
        Dim txt As String = ""
        ' i comes straight from the row's Sogbarzel, without range checks.
        Select Case i
            Case 1
                txt = Funcs.TrnsLN("עגול", Declares.LN)
            Case 2
                txt = Funcs.TrnsLN("מצולע", Declares.LN)
        End Select
        Return txt
    End Function
    ''' <summary>
    ''' Turns a style name into a FontStyle. The match ignores case because of UCase. A name not
    ''' listed leaves style at its zero value, FontStyle.Regular. Every call in this class passes
    ''' "BOLD" or "REGULAR".
    ''' </summary>
    Function getFontstyle(str As String) As FontStyle
        Dim style As FontStyle
        ' The case keys are compared exactly, after upper-casing the input.
        Select Case UCase(str)
            Case "BOLD"
                style = FontStyle.Bold
            Case "ITALIC"
                style = FontStyle.Italic
            Case "REGULAR"
                style = FontStyle.Regular
            Case "UNDERLINE"
                style = FontStyle.Underline
            Case "STRILEOUT"
                style = FontStyle.Strikeout
        End Select
        Return style
    End Function
    ''' <summary>
    ''' Builds a new StringFormat from an alignment name. CENTER centers on both axes. RIGHT is
    ''' Near/Near and LEFT is Far/Far, which mean right-top and left-bottom only when rtl sets
    ''' DirectionRightToLeft. With rtl False, LEFT puts the text at the right edge and bottom. Any
    ''' other name keeps Near/Near.
    ''' </summary>
    Function getstringformat(str As String, rtl As Boolean, Optional isver As Boolean = False) As StringFormat
        Dim stf As StringFormat = New StringFormat()
        ' The name is upper-cased, so "center" and "CENTER" give the same result.
        Select Case UCase(str)
            Case "CENTER"
                stf.Alignment = StringAlignment.Center
                stf.LineAlignment = StringAlignment.Center
            ' Near is the right edge under DirectionRightToLeft, which every "RIGHT" call in this
            ' class sets.
            Case "RIGHT"
                stf.Alignment = StringAlignment.Near
                stf.LineAlignment = StringAlignment.Near
            ' Far on both axes puts the text at the far edge horizontally and at the bottom
            ' vertically. The box must be taller than the text for the bottom placement to show.
            Case "LEFT"
                stf.Alignment = StringAlignment.Far
                stf.LineAlignment = StringAlignment.Far
        End Select
        ' FormatFlags is assigned, not combined, so RTL replaces any earlier flags on this new
        ' object.
        If rtl = True Then
            stf.FormatFlags = StringFormatFlags.DirectionRightToLeft
            If isver = True Then
                ' Adding 2 turns on DirectionVertical (value 2) next to DirectionRightToLeft
                ' (value 1), giving 3.
                stf.FormatFlags = stf.FormatFlags + 2
            End If
        Else
            If isver = True Then
                ' Vertical text without right-to-left, used when rtl is False and isver is True.
                stf.FormatFlags = StringFormatFlags.DirectionVertical
            End If
        End If
        Return stf
    End Function
End Class
