Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO
Imports GatewayClient
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Partial Public Class Add_newOrder_DGV
    Inherits System.Windows.Forms.Form

#Region "On Row Click Menus"
    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        inxd = e.RowIndex
    End Sub
    Sub menuActions(opt As Integer, Optional isKlonas As Boolean = False, Optional isElement As Boolean = False)

        Dim MyR = Rows(inxd)
        Select Case opt
            Case 1
                'edit row
                Dim MR As New ws.OrderRows
                Dim rowIndex = 0
                Dim mi As Integer = 0
                For Each RS In Rows
                    If RS.RowID = MyR.RowID Then
                        rowIndex = mi
                        MR = RS
                    End If
                    mi += 1
                Next
                If MR.SID = 998 Then
                    If Not CheckKlonassPermission(Me) Then
                        Exit Sub
                    End If
                    Dim rx_json As String = JsonConvert.SerializeObject(MR)
                    loadKlonas(rx_json, rowIndex, inxd) 'special edit case
                ElseIf MR.SID = 990 Then
                    If Not CheckKlonassPermission(Me) Then
                        Exit Sub
                    End If
                    Dim rx_json As String = JsonConvert.SerializeObject(MR)
                    loadelement990(rx_json, rowIndex, inxd)
                Else
                    EditRow(rowIndex, MyR, inxd)
                End If
                Exit Select
            Case 2
                If Not deleteRow(inxd, MyR.RowID) Then Exit Select
                If isKlonas Then
                    Dim serNum = Trim(MyR.ZehuiBarzel.Split("|")(1))
                    commands.Add(New ExCommand("EX_TBL_users_Orders_Klonas78", gtKV("ser", serNum)))

                End If
                If isElement Then
                    Dim serNum = Trim(MyR.ZehuiBarzel.Split("|")(1))
                    SQcommands.set_EX_TBL_users_Orders_Elements(serNum)

                End If
                RecalculateSums(False)
                Exit Select
            Case 3
                'duplicate
                Duplicate(MyR)
                Exit Select
        End Select

    End Sub
    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        Dim frmMenu As New Menu_NewOrder_Row_Selected()
        frmMenu.ShowDialog()
        If frmMenu.DialogResult = DialogResult.OK Then
            menuActions(frmMenu.Opt)
        End If

        frmMenu.Dispose()
    End Sub
    Public Function JsonArrayToDataTable(json As String) As DataTable
        Dim jsonArray As JArray = JArray.Parse(json)
        Dim dt As New DataTable()
        For Each jsonObj As JObject In jsonArray.Children(Of JObject)()
            For Each prop As JProperty In jsonObj.Properties()
                If Not dt.Columns.Contains(prop.Name) Then
                    dt.Columns.Add(prop.Name, GetType(String))
                End If
            Next
        Next
        For Each jsonObj As JObject In jsonArray.Children(Of JObject)()
            Dim row As DataRow = dt.NewRow()
            For Each col As DataColumn In dt.Columns
                Dim token As JToken = jsonObj(col.ColumnName)
                If token Is Nothing OrElse token.Type = JTokenType.Null Then
                    row(col.ColumnName) = DBNull.Value
                ElseIf token.Type = JTokenType.Object OrElse token.Type = JTokenType.Array Then
                    row(col.ColumnName) = token.ToString(Formatting.None)
                Else
                    row(col.ColumnName) = token.ToString()
                End If
            Next
            dt.Rows.Add(row)
        Next
        Return dt
    End Function
    Function deleteRow(index As Integer, RowID As Integer) As Boolean
        Dim answer = MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("בטוח שברצונך למחוק שורה מס'", LN) & " " & RowID & " " & "?", TrnsLN("אישור מחיקה", LN), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)
        Select Case answer
            Case vbYes
                Try
                    ' Serialize the Rows object to JSON, convert to a DataTable
                    Dim json = JsonConvert.SerializeObject(Rows)
                    Dim rowsTable = JsonArrayToDataTable(json)
                    ' Use the DataTable.Select method to retrieve the desired row
                    ' and the DataRow.Delete method to delete it
                    Dim the_row As DataRow = rowsTable.Select("RowID='" & RowID & "'", "", DataViewRowState.CurrentRows)(0)
                    the_row.Delete()
                    rowsTable.AcceptChanges()
                    ' Loop through the remaining rows of the DataTable and update their RowID values
                    Dim newRowID As Integer = 1
                    For Each row As DataRow In rowsTable.Rows
                        row("RowID") = newRowID
                        newRowID += 1
                    Next
                    json = JsonConvert.SerializeObject(rowsTable)
                    json = JsonFixers.NormalizeParmsToken(json)
                    Rows = JsonConvert.DeserializeObject(Of ws.OrderRows())(json)
                    For Each w In Rows
                        If w.SID <> 998 AndAlso w.SID <> 990 Then
                            For Each p In w.PARMS
                                p.RowID = w.RowID
                            Next

                        End If
                    Next
                    DG.Rows(index).Delete()
                    deleteRow = True
                    WritelocalTmp()
                Catch ex As Exception
                    MsgBox("בעייה במחיקת שורה: " & vbNewLine + ex.Message)

                End Try

        End Select


    End Function
#End Region

    Private Sub Tcust_LostFocus(sender As Object, e As EventArgs) Handles Tcust.LostFocus
        LoadGrpx(0)
    End Sub
    Private Sub MetroSetComboBox1_SelectedIndexChanged_2(sender As Object, e As EventArgs) Handles MetroSetComboBox1.SelectedIndexChanged
        Try
            Dim selRow = CType(MetroSetComboBox1.SelectedItem, DataRowView)
            Select Case CInt(selRow("ID"))
                Case -1
                    Dim frm As New Tool_writeLine()
                    frm.ShowDialog()
                    If frm.DialogResult = DialogResult.OK Then
                        Dim ln = frm.wLN
                        If ln <> "" Then
                            Dim DT_chk = SQcommands.get_DS_TBL_users_customers_groups_UCG(UsrInfo.UserID, Tcust.Text, "N'" & Str_hndlr(ln) & "'")
                            If DT_chk.Rows.Count Then
                                MsgBox("קבוצה זו קיימת עבור לקוח/פרויקט זה")
                            Else
                                Dim GID = Guid.NewGuid.ToString
                                SQcommands.set_EX_TBL_users_customers_groups79(UsrInfo.UserID, Tcust.Text, "N'" & Str_hndlr(ln) & "'", "N'" & Str_hndlr(GID) & "'")
                                Dim groupId As String = SQcommands.get_DS_TBL_users_customers_groups_By_iser("N'" & GID & "'").Rows(0)("ID")
                                LoadGrpx(groupId)
                            End If
                        End If
                    Else
                        MetroSetComboBox1.SelectedValue = 0
                    End If
                    frm.Dispose()
                    Exit Select
                Case 0
                    Exit Select
            End Select
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        AddNewRow()
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click

        If Not CheckKlonassPermission(Me) Then
            Exit Sub
        End If
        loadKlonas()
    End Sub

    Sub loadKlonas(Optional rx_json As String = "", Optional RowToMinipulate As Integer = 0, Optional inxd As String = "")
        Try

            Dim MyRwID As Integer = 1
            If Rows.Length Then
                MyRwID = Rows(Rows.Length - 1).RowID + 1
            End If

            Dim _frmKlns As New Klonas_edit
            _frmKlns.RowId = MyRwID
            _frmKlns.Button2.Enabled = True
            If rx_json <> "" Then
                Dim R As ws.OrderRows = JsonConvert.DeserializeObject(Of ws.OrderRows)(rx_json)
                Dim ID_UNIQ = Trim(R.ZehuiBarzel.Split("|")(1))
                ' An edited row keeps its number; its name is shown without the "N. " the row adds.
                _frmKlns.RowId = R.RowID
                _frmKlns.UID = ID_UNIQ
                If GetInum(ord.OrderID, False) <> 0 Then
                    _frmKlns.orderIDx = ord.OrderID
                End If
                _frmKlns.cnt_places.Value = R.qtw
                _frmKlns.TextBox1.Text = Trim(Mid(R.ZehuiBarzel.Split("|")(0), InStr(R.ZehuiBarzel, ". ") + 2))
            End If
            _frmKlns.ShowDialog()

            If _frmKlns.DialogResult = DialogResult.OK Then

                '------------------------------------------------------------------
                Dim e_Row As New ws.OrderRows
                e_Row.xlifttyp = "S"
                e_Row.RowID = _frmKlns.RowId
                e_Row.SID = 998
                e_Row.BarzelTeken = "S500W"
                e_Row.koter = 10
                e_Row.qtw = _frmKlns.cnt_places.Value

                e_Row.lnth = _frmKlns.lnthYeh / 100
                e_Row.lnthall = e_Row.qtw * e_Row.lnth
                e_Row.meshkal = _frmKlns.MeshkalYeh
                e_Row.meshkalall = e_Row.meshkal * e_Row.qtw


                e_Row.RagelRatich = 2
                e_Row.Sogbarzel = 2

                e_Row.SumHetoch = 0
                e_Row.Hetoch = 0

                e_Row.kefuf = 0
                e_Row.Sumkefuf = 0

                e_Row.SumYehedot = 0


                e_Row.ZehuiBarzel = e_Row.RowID & ". " & _frmKlns.TextBox1.Text & " | " & _frmKlns.UID
                e_Row.sel = 0


                Dim meshkalfot1mX = getmihirformishkal(e_Row.koter, e_Row.SID, e_Row.Sogbarzel) / 1000
                e_Row.summishkal = meshkalfot1mX * e_Row.meshkalall


                ''''....GET ROW_IMG....
                Dim imgStream As MemoryStream = New MemoryStream()
                Dim RTL_Img As Image = My.Resources.DRW998
                RTL_Img = LoadPrm(RTL_Img, _frmKlns.UID)
                RTL_Img.Save(imgStream, ImageFormat.Png)
                Dim byteArray() As Byte = imgStream.ToArray()
                Dim IMG64 = Convert.ToBase64String(byteArray)
                '..............................

                e_Row.IMG = IMG64


                If _frmKlns.IsEdit = False Then
                    ReDim Preserve Rows(Rows.Length)
                    Rows(Rows.Length - 1) = e_Row
                    NormalizeRowIds(Rows)
                    WritelocalTmp()
                    CalcSumsAll()
                    DG_ADD(e_Row, meshkalfot1mX, False)
                Else
                    Rows(RowToMinipulate) = e_Row
                    NormalizeRowIds(Rows)
                    WritelocalTmp()

                    RecalculateSums(False)
                    DG_UPD(Rows(RowToMinipulate), meshkalfot1mX, inxd)
                End If

            End If

            _frmKlns.Dispose()

        Catch ex As Exception
            MsgBox("Err:" + ex.Message)
        End Try
    End Sub

    Function LoadPrm(img As Bitmap, txt As String) As Bitmap
        Try

            Dim ClrP = "BLUE"
            Dim L As Long = 100
            Dim T As Long = 110



            Dim Font_Size_prm = 18
            Dim FontStyleprm As FontStyle = FontStyle.Bold

            Dim prmColor As Color = Color.FromName(ClrP)
            Using gfx As Graphics = Graphics.FromImage(img)
                ' שיפור מתיחות פנימי - ברביעיות זכוכית
                gfx.SmoothingMode = SmoothingMode.AntiAlias
                gfx.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit

                ' הגדרת הפונט והצבע
                Using prmFont As New Font("Arial", Font_Size_prm, FontStyleprm)
                    Dim textSize As SizeF = gfx.MeasureString(txt, prmFont)

                    ' --- חישוב מסגרת רקע + טקסט ---
                    Dim paddingX As Integer = 6
                    Dim paddingY As Integer = 3

                    Dim rectX As Single = CType(L - 15, Single) - paddingX
                    Dim rectY As Single = CType(T, Single) - paddingY
                    Dim rectWidth As Single = textSize.Width + paddingX * 2
                    Dim rectHeight As Single = textSize.Height + paddingY * 2

                    Dim bgRect As New RectangleF(rectX, rectY, rectWidth, rectHeight)

                    ' צביעת רקע לבן
                    Using bgBrush As New SolidBrush(Color.White)
                        gfx.FillRectangle(bgBrush, bgRect)
                    End Using

                    ' ציור מסגרת בצבע ClrP
                    Using borderPen As New Pen(prmColor, 2)
                        gfx.DrawRectangle(borderPen, Rectangle.Round(bgRect))
                    End Using

                    ' ציור הטקסט בפועל
                    Using prmBrush As New SolidBrush(prmColor)
                        gfx.DrawString(txt, prmFont, prmBrush, CType(L - 15, Single), T)
                    End Using

                End Using
            End Using
            Return img
        Catch
            Return img
        End Try

    End Function

    Private Sub DataGridView1_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDown
        If e.Button = MouseButtons.Right Then
            If e.RowIndex >= 0 Then

                DataGridView1.ClearSelection()
                DataGridView1.Rows(e.RowIndex).Selected = True
                DataGridView1.CurrentCell = DataGridView1.Rows(e.RowIndex).Cells(0)

                inxd = e.RowIndex
                Dim MyR = Rows(inxd)
                Select Case MyR.SID
                    Case 998
                        ContextMenuStrip2.Show(Cursor.Position)

                    Case 990
                        ContextMenuStrip4.Show(Cursor.Position)
                    Case Else
                        ContextMenuStrip3.Show(Cursor.Position)
                End Select

            End If

        End If
    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        menuActions(1)
    End Sub

    Private Sub ToolStripMenuItem11_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem11.Click
        menuActions(1)
    End Sub

    Private Sub ToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem10.Click
        menuActions(2)
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        menuActions(3)
    End Sub

    Private Sub ToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem9.Click
        menuActions(2, True) 'Klonas
    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click

        Dim MyR = Rows(inxd)

        Dim serNum = Trim(MyR.ZehuiBarzel.Split("|")(1))

        Dim kls = SQcommands.get_DS_TBL_users_Orders_Klonas_ser32("N'" & Str_hndlr(serNum) & "'")
        If kls.Rows.Count Then
            Dim DR = kls.Rows(0)
            Dim imgz = ImageFromDataRow(DR, "Img_frt_image")
            Dim frm As New FrmImageViewer()
            frm.ImageCanvas1.ImageBitmap = imgz
            frm.ShowDialog()

        End If
    End Sub
    Public Function ImageFromDataRow(dr As DataRow, fieldName As String) As Image
        If dr Is Nothing OrElse dr.IsNull(fieldName) Then Return Nothing
        Dim data() As Byte = DirectCast(dr(fieldName), Byte())
        Using ms As New IO.MemoryStream(data)
            Using loaded As Image = Image.FromStream(ms)
                Return New Bitmap(loaded)
            End Using
        End Using
    End Function
    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click
        Dim MyR = Rows(inxd)
        Dim serNum = Trim(MyR.ZehuiBarzel.Split("|")(1))

        Dim kls = SQcommands.get_DS_TBL_users_Orders_Klonas_ser32("N'" & Str_hndlr(serNum) & "'")
        If kls.Rows.Count Then
            Dim DR = kls.Rows(0)
            Dim imgz = ImageFromDataRow(DR, "Img_top_image")
            Dim frm As New FrmImageViewer()
            frm.ImageCanvas1.ImageBitmap = imgz
            frm.ShowDialog()

        End If
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        Dim MyR = Rows(inxd)
        Dim serNum = Trim(MyR.ZehuiBarzel.Split("|")(1))

        Dim kls = SQcommands.get_DS_TBL_users_Orders_Klonas_Img_3d_base64("N'" & Str_hndlr(serNum) & "'")
        If kls.Rows.Count Then
            Dim DR = kls.Rows(0)
            Dim imgz = ImageFromDataRow(DR, "Img_3d_base64")
            Dim frm As New FrmImageViewer()
            frm.ImageCanvas1.ImageBitmap = imgz
            frm.ShowDialog()

        End If
    End Sub

    Private Sub ToolStripMenuItem13_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem13.Click
        Dim newmsh As New Add_newOrder_mesh_add()
        newmsh.ShowDialog()
        If newmsh.DialogResult = DialogResult.OK Then
            Dim RowID As Integer = 0
            If Rows.Length Then
                RowID = Rows(Rows.Length - 1).RowID + 1
            End If
            Dim MyRoww = New ws.OrderRows()
            MyRoww.xlifttyp = "S"
            MyRoww.RowID = RowID
            MyRoww.SID = 116
            MyRoww.BarzelTeken = "S500W"
            MyRoww.koter = newmsh.koter.Text
            MyRoww.qtw = newmsh.cnt_places.Value

            Dim lnthpnl As Double = 0
            Dim Lpnl As Long = 0
            Dim Hpnl As Long = 0
            Dim Barsz As Long = 0
            Select Case newmsh.MetroSetComboBox2.SelectedIndex
                Case 0 'standart
                    Hpnl = 600
                    Barsz = 250
                    Select Case newmsh.MetroSetComboBox1.SelectedIndex
                        Case 0
                            Lpnl = 10
                        Case 1
                            Lpnl = 15
                        Case 2
                            Lpnl = 20
                        Case 3
                            Lpnl = 25
                        Case 4
                            Lpnl = 30

                    End Select

                    Dim BelehT As Double = Hpnl / Lpnl
                    Dim BelehRoh As Double = Barsz / Lpnl
                    BelehT = Math.Ceiling(BelehT)
                    BelehRoh = Math.Ceiling(BelehRoh)
                    Dim MihirHom As Double = (BelehT * Barsz) + (BelehRoh * Hpnl)
                    lnthpnl = MihirHom / 100
                Case 1 'ludi

            End Select


            MyRoww.lnth = lnthpnl
            MyRoww.lnthall = MyRoww.qtw * MyRoww.lnth
            MyRoww.meshkal = MyRoww.lnth * GetMeshkalfot1MLong(newmsh.MetroSetComboBox3.SelectedIndex + 1, newmsh.koter.Text)
            MyRoww.meshkalall = MyRoww.meshkal * MyRoww.qtw

            MyRoww.RagelRatich = 1
            MyRoww.Sogbarzel = newmsh.MetroSetComboBox3.SelectedIndex + 1

            MyRoww.SumHetoch = 0
            MyRoww.Hetoch = 0

            MyRoww.kefuf = 0
            MyRoww.Sumkefuf = 0

            MyRoww.SumYehedot = 0


            MyRoww.ZehuiBarzel = "ברזל רשת סטנדרט"
            MyRoww.sel = 0
            Dim meshkalfot1mX = getmihirformishkal(MyRoww.koter, MyRoww.SID, MyRoww.Sogbarzel) / 1000
            MyRoww.summishkal = meshkalfot1mX * MyRoww.meshkalall

            Dim imgStream As MemoryStream = New MemoryStream()

            Dim RowImg As Image = getRowMototImage(Lpnl, Hpnl, Barsz)

            RowImg.Save(imgStream, ImageFormat.Png)
            Dim byteArray() As Byte = imgStream.ToArray()
            MyRoww.IMG = Convert.ToBase64String(byteArray)

            Dim jsonString = "[{""RowID"":1,""SID"":116,""num"":1,""ParamCount"":1.0,""ParamName"":""A01"",""PRM"":20.0,""T"":19,""L"":185,""xColor"":""BLUE"",""bold"":0,""ORDR"":1001,""IsToShow"":1},{""RowID"":1,""SID"":116,""num"":2,""ParamCount"":1.0,""ParamName"":""A02"",""PRM"":20.0,""T"":48,""L"":158,""xColor"":""BLUE"",""bold"":0,""ORDR"":1002,""IsToShow"":1},{""RowID"":1,""SID"":116,""num"":3,""ParamCount"":1.0,""ParamName"":""B01"",""PRM"":250.0,""T"":50,""L"":8,""xColor"":""BLACK"",""bold"":0,""ORDR"":1003,""IsToShow"":1},{""RowID"":1,""SID"":116,""num"":4,""ParamCount"":1.0,""ParamName"":""B02"",""PRM"":600.0,""T"":126,""L"":106,""xColor"":""BLACK"",""bold"":0,""ORDR"":1004,""IsToShow"":1}]"
            Dim PRMSz = JsonConvert.DeserializeObject(Of ws.OrderRowsItems())(jsonString)


            For Each d In PRMSz
                d.RowID = RowID
                Select Case d.ParamName
                    Case "A01"
                        d.PRM = Lpnl
                    Case "A02"
                        d.PRM = Lpnl
                    Case "B01"
                        d.PRM = Barsz
                    Case "B02"
                        d.PRM = Hpnl
                End Select

            Next
            MyRoww.PARMS = PRMSz

            ReDim Preserve Rows(Rows.Length)
            Rows(Rows.Length - 1) = MyRoww
            NormalizeRowIds(Rows)
            WritelocalTmp()
            CalcSumsAll()
            DG_ADD(MyRoww, meshkalfot1mX, False)

        End If
        newmsh.Dispose()
    End Sub
    Function getRowMototImage(a As Long, b1 As Long, b2 As Long) As Bitmap
        Dim shape = TBL_Shapes.Select("NID='116'", "", DataViewRowState.CurrentRows)(0)
        Dim imageBytes = Convert.FromBase64String(shape("IMG"))
        Dim shapeImage As Bitmap = Image.FromStream(New MemoryStream(imageBytes))
        shapeImage = LoadPrmx(shapeImage, a, "A01", 116)
        shapeImage = LoadPrmx(shapeImage, a, "A02", 116)
        shapeImage = LoadPrmx(shapeImage, b1, "B01", 116)
        shapeImage = LoadPrmx(shapeImage, b2, "B02", 116)
        Return shapeImage

    End Function
    Function LoadPrmx(img As Bitmap, txt As String, parmname As String, drw As Long) As Bitmap
        Try
            Dim paramRow = TBL_Shape_Parameters.Select("SID=" & drw & " and ParamName='" & parmname & "'", "", DataViewRowState.CurrentRows)(0)
            Dim ClrP As String = paramRow("xColor")
            Dim L As Long = 0
            Dim T As Long = 0

            L = paramRow("L")
            T = paramRow("T")

            Dim Font_Size_prm = 20
            Dim FontStyleprm As FontStyle = FontStyle.Regular
            If ClrP = "" Then
                ClrP = "black"
                FontStyleprm = FontStyle.Bold
            End If
            If ClrP = "red" Then
                Font_Size_prm = 16
            End If
            Dim prmColor As Color = Color.FromName(ClrP)
            Dim prmFont As New Font("arial", Font_Size_prm, FontStyleprm)
            Dim prmBrush As SolidBrush = New SolidBrush(prmColor)
            Dim oGraphic As Graphics = Graphics.FromImage(img)
            oGraphic.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
            oGraphic.DrawString(txt, prmFont, prmBrush, L - 10, T)
            oGraphic.Dispose()
            Return img
        Catch ex As Exception
            Return img
        End Try
    End Function
End Class
