''' <summary>
''' Reads customers and recent orders from an older SQL Server database through SQLConnect.DS and
''' SQLStringConn, shows a summary of it, and on button click converts the rows into ws.Customer and
''' ws.Order objects. It saves JSON copies under LocalDataPath and sends the data through wsxi. The
''' three public fields must be set before the form is shown, since Shown calls LoadSummary, which
''' returns at once when SQLserver is empty. The import reads four tables up front, then filters
''' items and parameters per order in memory with DataTable.Select, drawing parameter labels on a
''' shape image decoded from TBL_Shapes. PR1 tracks overall stages, PR2 tracks the current loop, and
''' Application.DoEvents keeps the form repainting during the synchronous work.
''' </summary>
Public Class Import_From_old_Miledex
    ''' <summary>
    ''' Connection string for every SQLConnect.DS call; SQLserver and SQLCat are only displayed,
    ''' except that SQLCat also filters the file-size query.
    ''' </summary>
    Public SQLStringConn As String = ""
    Public SQLserver As String = ""
    Public SQLCat As String = ""

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub

    Private Sub Import_From_old_Miledex_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        LoadSummary()
    End Sub
    ''' <summary>
    ''' Builds a label/value table (columns T and V) and binds it to DataGridView1; each query has
    ''' its own Try, so a failing query only drops its rows from the summary instead of stopping it.
    ''' </summary>
    Public Sub LoadSummary()
        If SQLserver = "" Then Return
        Dim tb As New DataTable
        tb.Columns.Add("T", GetType(String))
        tb.Columns.Add("V", GetType(String))
        tb.TableName = "TB"
        tb.Rows.Add(
            TrnsLN("שרת", LN),
            SQLserver
            )

        tb.Rows.Add(
           TrnsLN("קטלוג", LN),
           SQLCat
           )


        ' Starts as an empty table so the file loop below has nothing to iterate if the query
        ' throws.
        Dim tbdb As New DataTable
        Try
            ' size in sys.master_files counts 8 KB pages, so multiplying by 8 gives kilobytes,
            ' e.g. 128 pages show as 1024; single quotes in the catalog name are doubled to keep
            ' it inside the literal.
            tbdb = SQLConnect.DS(" SELECT DB_NAME(database_id) AS DBName,Name AS Logical_Name, Physical_Name,(size*8) SizeKB
                                    FROM sys.master_files
                                    WHERE DB_NAME(database_id) = '" & Replace(SQLCat, "'", "''") & "'", "", SQLStringConn)
        Catch ex As Exception
        End Try
        Try
            For Each row As DataRow In tbdb.Rows
                tb.Rows.Add(TrnsLN("קובץ", LN) & " " & row.Item("Logical_Name"),
                            row.Item("SizeKB"))
            Next
        Catch ex As Exception

        End Try

        Try
            ' COUNT always returns one row, so Rows(0) exists when the query succeeds.
            tbdb = SQLConnect.DS("select count(ID) as X from Customers", "", SQLStringConn)
            tb.Rows.Add(TrnsLN("לקוחות", LN),
            tbdb.Rows(0)("X"))
        Catch ex As Exception

        End Try
        Try
            ' Counts orders added from midnight of the picked date onward, the same filter the
            ' import uses, so the number matches what would be imported.
            tbdb = SQLConnect.DS("select count(ID) as X from HZMNOT  where DateAdd>='" & Format(Convert.ToDateTime(DateTimePicker1.Value), "MM/d/yyyy") & " 00:00:00'", "", SQLStringConn)
            tb.Rows.Add(TrnsLN("הזמנות", LN),
           tbdb.Rows(0)("X"))
        Catch ex As Exception
        End Try

        ' Automatic columns are off so the designer's first two columns are kept and mapped to T
        ' and V; DataMember matches the TableName set above.
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.RowHeadersVisible = False
        DataGridView1.DataMember = "TB"
        DataGridView1.DataSource = tb
        DataGridView1.Columns(0).DataPropertyName = tb.Columns("T").ColumnName
        DataGridView1.Columns(1).DataPropertyName = tb.Columns("V").ColumnName
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect

    End Sub

    ''' <summary>
    ''' Runs the whole import on the UI thread; the four initial reads have no Try, so a failed read
    ''' ends the handler before anything is written.
    ''' </summary>
    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        ' Upper bound -1 gives empty arrays, so serialization and the service calls receive an
        ' empty array when no rows exist.
        Dim cust(-1) As ws.Customer
        Dim ord(-1) As ws.Order
        ' Eight steps: four table reads, the customer loop, two around the customer file write,
        ' and the final order file.
        PR1.Maximum = 8
        PR1.Value = 0
        Dim tbdb = SQLConnect.DS("select * from Customers", "", SQLStringConn)
        PR1.Value += 1
        Application.DoEvents()
        Dim tbord As DataTable = SQLConnect.DS("select * from HZMNOT where DateAdd>='" & Format(Convert.ToDateTime(DateTimePicker1.Value), "MM/d/yyyy") & " 00:00:00'", "", SQLStringConn)
        PR1.Value += 1
        Application.DoEvents()
        ' Items and their parameters are loaded in full once and filtered per order below instead
        ' of querying per order.
        Dim tbP = SQLConnect.DS("select * from Hzmna_Items", "", SQLStringConn)
        PR1.Value += 1
        Application.DoEvents()
        Dim tbPD = SQLConnect.DS("select * from Hzmna_Items_Param", "", SQLStringConn)
        PR1.Value += 1
        Application.DoEvents()
        If tbdb.Rows.Count <> 0 Then
            PR2.Maximum = tbdb.Rows.Count
            PR2.Value = 0
            ' Sized exactly to the row count; i fills the slots in row order.
            ReDim cust(tbdb.Rows.Count - 1)
            Dim i As Integer = 0
            For Each row As DataRow In tbdb.Rows
                Dim c As New ws.Customer
                ' Only CID, Cname and Phat come from the source; every other field gets a fixed
                ' default of zero, empty text, today's date or a fixed type label.
                c.CustID = row("CID")
                c.CustName = row("Cname")
                c.Phat = row("Phat")
                c.CountOrders = 0
                c.CustType = "לקוח"
                c.Email = ""
                c.LastOrder = Date.Today
                c.MihirFor1TON = 0
                c.mihirFor1TONHituch = 0
                c.mihirFor1TONKifuf = 0
                c.mihirForyeheda = 0
                c.mo1 = ""
                c.DateAdd = Date.Today
                c.SumShekels = 0
                c.SumTons = 0
                c.ID = 0
                cust(i) = c
                i += 1
                PR2.Value += 1
                Application.DoEvents()
            Next
        End If
        PR1.Value += 1
        Application.DoEvents()


        PR1.Value += 1
        Application.DoEvents()
        ' The customer file is deleted and rewritten as UTF-8 JSON before the service call, so it
        ' exists even if the call throws.
        Dim custsJson As String = Newtonsoft.Json.JsonConvert.SerializeObject(cust)
        deleteFile(LocalDataPath & "\sCusts.sfx")
        IO.File.WriteAllText(LocalDataPath & "\sCusts.sfx", custsJson, System.Text.Encoding.UTF8)
        PR1.Value += 1
        Application.DoEvents()
        ' All customers go in one call keyed by the current user.
        wsxi.W_TBL_users_ImportCustomers(UsrInfo.UserID, cust)
        ' Each order has its own Try, so one failing order is logged and the loop continues with
        ' the next.
        If tbord.Rows.Count <> 0 Then
            PR2.Maximum = tbord.Rows.Count
            PR2.Value = 0
            ReDim ord(tbord.Rows.Count - 1)
            Dim i As Integer = 0
            For Each row As DataRow In tbord.Rows
                Try
                    Lx1.Text = TrnsLN("הזמנה מס'", LN) & " " & GetInum(row("HZmnaID"), False)
                    ' i advances only for orders that finished, so the counter shows completed
                    ' orders out of the total.
                    Lx2.Text = i & "/" & tbord.Rows.Count
                    Application.DoEvents()
                    Dim o As New ws.Order
                    o.Atar = GetIStr(row("ATAR"), False)
                    o.avodahetuchSum = 0
                    o.avodakefufSum = 0
                    o.avodaYehedotSum = 0
                    o.SumAll = 0
                    o.SumAllAndVat = 0
                    o.SumAll_vat = 0
                    o.SumForAvoda = 0
                    o.SumForMishkal = 0
                    o.Vat = 0
                    o.CustID = GetInum(row("CustID"), False)
                    Dim custName As String = ""
                    Try
                        ' Looks the name up in the customer table already loaded; with no matching
                        ' CID, indexing (0) throws and the name stays empty.
                        custName = tbdb.Select("CID=" & row("CustID"), "", DataViewRowState.CurrentRows)(0)("Cname")
                    Catch ex As Exception

                    End Try
                    o.CustName = custName
                    o.EmployeeID = UsrInfo.EmployeeID
                    o.Kesher = GetIStr(row("xContactPerson"), False)
                    o.Notes = GetIStr(row("xNOTES"), False)
                    o.OrderID = GetInum(row("HZmnaID"), False)
                    ' Dates become month/day/year text, e.g. month 3 and day 7 give "03/7/" plus
                    ' the year; a missing date falls back to today, and the last-updated value
                    ' copies the order date.
                    If GetIStr(row("DateAdd"), False) <> "" Then
                        o.OrderDate = Format(Convert.ToDateTime(row("DateAdd")), "MM/d/yyyy")
                        o.OrderLastUpdated = o.OrderDate
                    Else
                        o.OrderDate = Format(Convert.ToDateTime(Date.Today), "MM/d/yyyy")
                        o.OrderLastUpdated = o.OrderDate
                    End If
                    If GetIStr(row("DateToPublish"), False) <> "" Then
                        o.OrderMEshloah = Format(Convert.ToDateTime(row("DateToPublish")), "MM/d/yyyy")
                    Else
                        o.OrderMEshloah = Format(Convert.ToDateTime(Date.Today), "MM/d/yyyy")
                    End If
                    o.PitkitColor = GetIStr(row("xColor"), False)
                    o.RowID = 0
                    o.SapakOrderNum = ""
                    o.UserID = UsrInfo.UserID


                    Dim CountRows As Integer = 0

                    Dim rws(-1) As ws.OrderRows
                    ' Sized with the same filter the loop uses, so CountRows never exceeds the
                    ' array bounds; rows with draw 0 are excluded.
                    ReDim rws(tbP.Select("HZmnaID=" & o.OrderID & " and draw<>0", "", DataViewRowState.CurrentRows).Length - 1)


                    For Each rows As DataRow In tbP.Select("HZmnaID=" & o.OrderID & " and draw<>0", "", DataViewRowState.CurrentRows)
                        Dim r As New ws.OrderRows
                        r.koter = GetInum(rows("Koter"), False)
                        r.lnth = GetInum(rows("Length"), False)
                        r.lnthall = GetInum(rows("LALL"), False)
                        r.meshkal = GetInum(rows("Meshkal"), False)
                        r.meshkalall = GetInum(rows("LMESH"), False)
                        r.qtw = GetInum(rows("QTW"), False)
                        r.RagelRatich = GetInum(rows("TP"), False)
                        r.RowID = GetInum(rows("MesparRatz"), False)
                        r.SID = GetInum(rows("draw"), False)
                        r.Sogbarzel = GetInum(rows("Ptype"), False)
                        r.SumHetoch = 0
                        r.Sumkefuf = 0
                        r.SumYehedot = 0
                        r.ZehuiBarzel = GetIStr(rows("Pname"), False)

                        ' Parameters belong to an item by order ID and row number, the MesparRatz
                        ' value held in r.RowID.
                        Dim prms = tbPD.Select("HZmnaID=" & o.OrderID & " and RowNumber=" & r.RowID & "", "", DataViewRowState.CurrentRows)
                        Dim p(-1) As ws.OrderRowsItems
                        Dim ic As Integer = 0
                        For Each pr As DataRow In prms
                            ' Set when TBL_Shape_Parameters has no entry for this SID and name;
                            ' such parameters are left out of p.
                            Dim err As Boolean = False


                            Dim PRMX As New ws.OrderRowsItems
                            PRMX.RowID = r.RowID
                            PRMX.ParamCount = GetInum(pr("ParamCount"), False)
                            PRMX.ParamName = GetIStr(pr("ParamName"), False)
                            PRMX.PRM = GetInum(pr("IRM"), False)
                            PRMX.SID = GetInum(pr("SID"), False)
                            PRMX.num = GetInum(pr("RowNumber"), False)
                            Try
                                Dim tbprm = Declares.TBL_Shape_Parameters.Select("SID=" & PRMX.SID & " and ParamName='" & Replace(PRMX.ParamName, "'", "''") & "'", "", DataViewRowState.CurrentRows)(0)
                                PRMX.bold = tbprm("bold")
                                PRMX.IsToShow = 1
                                PRMX.L = tbprm("L")
                                PRMX.ORDR = tbprm("ORDR")
                                PRMX.T = tbprm("T")
                                PRMX.xColor = tbprm("xColor")
                            Catch ex As Exception
                                err = True
                            End Try
                            If Not err Then
                                ' Grows p by one and appends, keeping ic equal to the new last
                                ' index.
                                ReDim Preserve p(p.Length)
                                p(ic) = PRMX
                                ic += 1
                            End If
                        Next
                        r.PARMS = p

                        ' Finds the shape whose NID equals the item's draw value; with no match,
                        ' indexing throws and the whole order goes to the catch and is logged.
                        Dim tbsh As DataRow = TBL_Shapes.Select("NID='" & r.SID & "'", "", DataViewRowState.CurrentRows)(0)

                        ' The IMG column holds the shape picture as base64 text.
                        Dim btimage() As Byte = Convert.FromBase64String(tbsh("IMG"))
                        Dim ms As New IO.MemoryStream(btimage)
                        Dim img1 As Image = Image.FromStream(ms)

                        For Each PRM As ws.OrderRowsItems In r.PARMS
                            ' Uses BLUE when the parameter has no color; Color.FromName expects a
                            ' known color name.
                            Dim colr As String = "BLUE"
                            If PRM.xColor <> "" Then
                                colr = PRM.xColor
                            End If
                            Dim txt = PRM.ParamName
                            Dim FS As FontStyle = FontStyle.Regular
                            If PRM.bold = 1 Then FS = FontStyle.Bold
                            Dim c = Color.FromName(colr)
                            Dim f = New Font("Tahoma", 16, FS)
                            Dim b = New SolidBrush(c)
                            ' A non-zero PRM value is drawn instead of the parameter name, at
                            ' pixel offset L, T in 16-point Tahoma.
                            If PRM.PRM <> 0 Then
                                txt = PRM.PRM
                            End If
                            ' Graphics, font and brush are created and disposed for each
                            ' parameter, so nothing is held between labels.
                            Dim iGraph As Graphics = Graphics.FromImage(img1)
                            iGraph.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
                            iGraph.DrawString(txt, f, b, PRM.L, PRM.T)
                            iGraph.Dispose()
                            f.Dispose()
                            b.Dispose()

                        Next
                        ' The image and its stream are released once every label is drawn.
                        img1.Dispose()
                        ms.Dispose()
                        r.IMG = ""
                        rws(CountRows) = r
                        CountRows += 1
                    Next
                    o.UCustID = 0
                    o.avodamshkalhituch = 0
                    o.avodamshkalKifuf = 0
                    o.avodayehedot = 0
                    o.Lnth = 0
                    o.MeshkalandPhat = 0
                    o.meskkal = 0
                    o.PhatMeshkal = 0
                    o.Yehedot = 0
                    o.MihirFor1TON = 0
                    o.mihirFor1TONHituch = 0
                    o.mihirFor1TONKifuf = 0
                    o.mihirForyeheda = 0
                    o.Phat = 0

                    o.Rows = rws
                    ' Equals the number of item rows built for this order.
                    o.CountOrderRowItems = o.Rows.Count

                    ' The order travels as base64 of its UTF-8 JSON, one service call per order.
                    Dim bin_js As String = Newtonsoft.Json.JsonConvert.SerializeObject(o)
                    Dim bin_bt As Byte() = System.Text.Encoding.UTF8.GetBytes(bin_js)

                    Dim bin_bs64 As String = Convert.ToBase64String(bin_bt)

                    wsxi.W_TBL_users_Orders_ImportOrder(UsrInfo.UserID, bin_bs64)

                    ' Stored only after the send succeeded; a failed order leaves its slot empty.
                    ord(i) = o

                    i += 1
                    PR2.Value += 1
                    Application.DoEvents()
                Catch ex As Exception
                    ' The log entry carries the order ID; PR2 is not advanced for a failed order.
                    LOG_Err("MetroSetButton1_Click", "Import:" & GetInum(row("HZmnaID"), False), ex.Message, "")


                End Try

            Next
        End If
        ' Failures writing the orders file are ignored, and the success message still shows.
        Try
            Dim ordersJson As String = Newtonsoft.Json.JsonConvert.SerializeObject(ord)
            deleteFile(LocalDataPath & "\sOrders.sfx")
            IO.File.WriteAllText(LocalDataPath & "\sOrders.sfx", ordersJson, System.Text.Encoding.UTF8)
        Catch ex As Exception

        End Try

        PR1.Value += 1
        Application.DoEvents()

        MetroSet_UI.Forms.MetroSetMessageBox.Show(
            Me, TrnsLN("תהליך קליטת חומר מברזלית ישנה הסתיים בהצלחה", LN),
            TrnsLN("פעולה הסתיימה", LN),
            MessageBoxButtons.OK,
            MessageBoxIcon.Information
                )


        ' The form is disposed after the user closes the message.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Removes an existing file so callers can write a fresh copy; errors other than access denied
    ''' are swallowed, so a later write to the path can still fail.
    ''' </summary>
    Public Sub deleteFile(ByVal pathx As String)


        If IO.File.Exists(pathx) Then

            Try
                IO.File.Delete(pathx)
            Catch ex As Exception
                ' Only an access-denied failure triggers the elevated delete.
                If TypeOf ex Is UnauthorizedAccessException Then
                    Dim DLTP As New DeleteWithElevatedPowerShell
                    DLTP.StartElevatedDelete(pathx)

                End If

            End Try

        End If


    End Sub

End Class
