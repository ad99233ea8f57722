' Lets the user confirm how much of each order line was delivered and save that confirmation. Load
' limits the height, fills the supplier autocomplete and, when cid is nonzero, fills the header
' fields and item rows of a saved confirmation. LoadDt then builds DG, the table behind the grid's
' single image column. Shown adds one DG row per ord row through DG_ADD, which renders each line
' as a PNG with DrawImg. Hovering a row shows BX over it and loads the row's quantity into QT;
' QT_KeyUp passes typed quantities to DG_UPD, which redraws the row and updates MS and DF before
' CalcSums refreshes the totals. The save button packs DG and the header fields into JSON, sends
' it to W_AddTM and can print the result.
Imports System.IO
Imports System.Text.RegularExpressions
Imports MetroSet_UI.Forms
Imports Newtonsoft.Json

Public Class Edit_Eshor
    ''' <summary>
    ''' Copied unchanged into the saved confirmation's OrderUid and not read anywhere else here.
    ''' </summary>
    Public OrderUid As Long = 0
    ''' <summary>
    ''' Zero opens a new confirmation. Any other value makes Load read the header from cid_tbl and
    ''' the items by cid, makes Shown take quantities from those items, and is sent as the saved
    ''' record's ID.
    ''' </summary>
    Public cid As Long = 0
    ''' <summary>
    ''' Read only when cid is nonzero, so a caller editing a confirmation must set it before the
    ''' form loads. Its ApprovalName, DeliveryASM, sapakname, DeliveryDate and DeliveryQtw fill the
    ''' header controls.
    ''' </summary>
    Public cid_tbl As DataRow
    ''' <summary>
    ''' Item rows of the confirmation being edited. Shown looks each one up by RowID to take its
    ''' QtwApproved; the table stays empty for a new confirmation.
    ''' </summary>
    Public cid_tbl_items As DataTable = New DataTable
    Private dt As DataTable = New DataTable
    ''' <summary>
    ''' Order whose Rows are listed. LoadDt, Shown, QT_KeyUp and the save all read it, so it must be
    ''' set before the form loads. Position i in ord.Rows is the DG row with Index i and the grid
    ''' row at i.
    ''' </summary>
    Public ord As ws.Order
    ''' <summary>
    ''' Backing table of the grid, with one row per ord row: Index, RowID, the rendered PNG, the
    ''' quantity shown (QT) and that quantity's MS and DF. Its columns are created by LoadDt.
    ''' </summary>
    Private DG As DataTable = New DataTable("TBL")
    ''' <summary>
    ''' Filled in Load with the suppliers returned for the current user; their SapakName values
    ''' become sapakname's autocomplete list.
    ''' </summary>
    Private dt_sapak As DataTable = New DataTable("TBL")
    Public AutocompleteRange_dt_sapak() As String
    ''' <summary>
    ''' Index of the grid row last hovered, -1 before any. QT_KeyUp edits that row of ord and DG, so
    ''' a typed quantity applies to the row under BX.
    ''' </summary>
    Private rold As Integer = -1
    Dim CurrRowIndex As Integer = 0
    Dim rowID As Long = 0
    Private ur As Integer
    ''' <summary>
    ''' Sums MS over DG, divides it by 1000 and shows it in Ctl_LabelBorder2. It then shows
    ''' Ctl_TextBoxBorder3's number minus that total in Ctl_LabelBorder3. For MS values 1200 and
    ''' 1300 the total is 2.5, and a typed 3 leaves 0.5. Errors are swallowed, so a call made before
    ''' LoadDt has added the MS column leaves both labels unchanged.
    ''' </summary>
    Public Sub CalcSums()
        Try
            Dim tsum As Double = Funcs.GetInum(DG.Compute("SUM(MS)", ""), False)
            If tsum = 0 Then
            Else
                tsum /= 1000
            End If
            Ctl_LabelBorder2.Text = Funcs.formatCurr(tsum, 2, True, 2, Funcs.TrnsLN("ט'", LN))
            Ctl_LabelBorder3.Text = Funcs.formatCurr(Funcs.GetInum(Ctl_TextBoxBorder3.Text, False) - tsum, 2, True, 2, Funcs.TrnsLN("ט'", LN))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Redraws DG row rowLine for a new quantity and recomputes its figures: MS = meshkal × qt and
    ''' DF = meshkalall − MS. With meshkal 12.5, qt 4 and meshkalall 100, MS is 50 and DF is 50.
    ''' rowLine is a number as text that must be a DG index. A bad index or a drawing error is
    ''' swallowed, and CalcSums still runs afterwards.
    ''' </summary>
    Public Sub DG_UPD(Row As ws.OrderRows, Mfor1Ton As Double, rowLine As String, qt As Double)
        Try
            Dim i As Integer = Funcs.GetInum(rowLine, False)
            Dim ms As Double = Row.meshkal * qt
            Dim img = DrawImg(Row, Mfor1Ton, qt)

            ' DG row i is the same order line as ord.Rows(i) because Shown appends rows in ord
            ' order.
            Dim r = DG.Rows(i)
            r("RowData") = img
            r("QT") = qt
            r("MS") = ms
            r("DF") = Row.meshkalall - ms
        Catch ex As Exception
        End Try
        CalcSums()
    End Sub
    ''' <summary>
    ''' Appends one order line to DG, and so to the bound grid. A Qt of -1 stands for the line's
    ''' full qtw; Shown passes it for a new confirmation, and other values are shown as given. With
    ''' the default doNotScrool True the selection is left alone; False selects the new row's first
    ''' cell, which brings it into view.
    ''' </summary>
    Public Sub DG_ADD(Row As ws.OrderRows, Mfor1Ton As Double, Optional doNotScrool As Boolean = True, Optional Qt As Double = -1)
        If Qt = -1 Then Qt = Row.qtw
        Dim img = DrawImg(Row, Mfor1Ton, Qt)
        ' Index is set to the row's position, and the save loop finds rows by it. MS and DF are
        ' those of the quantity shown, as DG_UPD computes them (an edited approval opens with its own).
        DG.Rows.Add(DG.Rows.Count, Row.RowID, img, Qt, Row.meshkal * Qt, Row.meshkalall - Row.meshkal * Qt)

        ' The grid is bound to DG, so the newest DG row is its last grid row. The height 81
        ' matches the height of the PNG that DrawImg renders.
        Dim r = DataGridView1.Rows(DG.Rows.Count - 1)
        r.Height = 81
        If doNotScrool Then
        Else
            DataGridView1.ClearSelection()
            DataGridView1.CurrentCell = DataGridView1.Rows(DG.Rows.Count - 1).Cells(0)
        End If
        r.Dispose()

    End Sub
    ''' <summary>
    ''' Renders one order line as a 970x81 PNG. Any exception returns Nothing, and so does any LN
    ''' other than ar, he or en. A row with an empty IMG (an element row, whose picture is not stored with
    ''' the order) gets an empty shape frame.
    ''' </summary>
    Function DrawImg(Row As ws.OrderRows, Mfor1Ton As Double, qt As Double) As Byte()
        Try

            ' The layouts differ by language. ar and he put the row number and shape picture on
            ' the right and draw text right to left. en moves the row number and picture to the
            ' left edge and adds three price lines at the right.
            Select Case LCase(LN)
                Case "ar", "he"
                    Dim rg As String = ""
                    Dim bytes = Convert.FromBase64String(Row.IMG)
                    Dim image As Image = If(bytes.Length = 0, New Bitmap(1, 1), System.Drawing.Image.FromStream(New MemoryStream(bytes)))
                    Dim BitMap = New Bitmap(970, 81) ' define width and height
                    Dim TxtLoc As Rectangle = New Rectangle(550, 5, 100, 21)
                    Dim strFormat = New StringFormat() ' It will allow you to set text alignment
                    strFormat.Alignment = StringAlignment.Center
                    ' The right-to-left flag makes each label read in order inside its rectangle,
                    ' and it stays set for every later string in this branch.
                    strFormat.FormatFlags = StringFormatFlags.DirectionRightToLeft
                    Dim font As Font = New Font("Microsoft Sans Serif", 14, FontStyle.Bold)
                    Dim fontBrush As SolidBrush = New SolidBrush(Color.Black)
                    Dim borderPen As Pen = New Pen(Color.FromArgb(65, 177, 225), 1)
                    Dim noteLoc As Rectangle = New Rectangle(755, 5, 165, 71)

                    Dim grp = Graphics.FromImage(BitMap)
                    grp.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
                    TxtLoc = New Rectangle(921, 5, 47, 23)
                    grp.DrawString(Row.RowID, font, fontBrush, TxtLoc, strFormat)
                    grp.DrawImage(image, 755, 5, 165, 71) 'width=165 height=71
                    grp.DrawRectangle(borderPen, noteLoc)
                    TxtLoc = New Rectangle(700, 5, 50, 23)
                    grp.DrawString(Funcs.TrnsLN("עיבוד", LN) & ":", New Font("Arial", 13), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    ' עיבוד
                    If Row.RagelRatich = 1 Then
                        rg = Funcs.TrnsLN("רגיל", LN)
                    Else
                        rg = Funcs.TrnsLN("רתיך", LN)
                    End If
                    TxtLoc = New Rectangle(655, 5, 45, 23)
                    grp.DrawString(rg, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    strFormat.Alignment = StringAlignment.Near
                    TxtLoc = New Rectangle(610, 5, 45, 23)
                    grp.DrawString(Funcs.TrnsLN("זיהוי", LN) & ":", New Font("Arial", 13), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    TxtLoc = New Rectangle(390, 5, 220, 23)
                    grp.DrawString(Row.ZehuiBarzel, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.FromArgb(65, 177, 225)), TxtLoc, strFormat)
                    ' קוטר
                    TxtLoc = New Rectangle(700, 28, 50, 23)
                    grp.DrawString(Funcs.TrnsLN("קוטר", LN) & ":", New Font("Arial", 13), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    strFormat.Alignment = StringAlignment.Center
                    TxtLoc = New Rectangle(655, 28, 45, 23)
                    grp.DrawString(Row.koter, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    ' אורך
                    TxtLoc = New Rectangle(610, 28, 45, 23)
                    strFormat.Alignment = StringAlignment.Near
                    grp.DrawString(Funcs.TrnsLN("אורך", LN) & ":", New Font("Arial", 13), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    rg = Funcs.formatCurr(Row.lnth, 2, True, 2, Funcs.TrnsLN("מ'", LN))
                    Dim stringSize = grp.MeasureString(rg, New Font("Arial", 13, FontStyle.Bold))
                    ' The second text line is laid out leftwards from x = 610, each measured
                    ' string placed left of the previous one. If the length text measures 60 px it
                    ' spans 550–610, a 50 px label then spans 500–550, and a 70 px weight with its
                    ' 30 px gap spans 400–500.
                    Dim locx As Integer = 610 - stringSize.Width
                    TxtLoc = New Rectangle(locx, 28, stringSize.Width, 23)
                    grp.DrawString(rg, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    ' משקל
                    rg = Funcs.TrnsLN("משקל", LN) & ":"
                    stringSize = grp.MeasureString(rg, New Font("Arial", 13))
                    locx -= stringSize.Width
                    TxtLoc = New Rectangle(locx, 28, stringSize.Width, 23)
                    strFormat.Alignment = StringAlignment.Near
                    grp.DrawString(rg, New Font("Arial", 13), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    rg = Funcs.formatCurr(Row.meshkal, 2, True, 2, Funcs.TrnsLN("ק''ג", LN))
                    stringSize = grp.MeasureString(rg, New Font("Arial", 13, FontStyle.Bold))
                    locx = locx - stringSize.Width - 30
                    TxtLoc = New Rectangle(locx, 28, stringSize.Width + 30, 23)
                    grp.DrawString(rg, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    ' אורך
                    rg = Funcs.TrnsLN("סה''כ אורך", LN) & ":"
                    stringSize = grp.MeasureString(rg, New Font("Arial", 13))
                    ' The totals line restarts its anchor at 750, just left of the shape frame,
                    ' and packs leftwards with gaps of 5 and 3 pixels between the pieces.
                    locx = 750 - stringSize.Width
                    TxtLoc = New Rectangle(locx, 51, stringSize.Width, 23)
                    strFormat.Alignment = StringAlignment.Near
                    grp.DrawString(rg, New Font("Arial", 13), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    rg = Funcs.formatCurr(Row.lnthall, 0, True, 2, Funcs.TrnsLN("מ'", LN))
                    stringSize = grp.MeasureString(rg, New Font("Arial", 13, FontStyle.Bold))
                    locx = locx - stringSize.Width - 5
                    TxtLoc = New Rectangle(locx, 51, stringSize.Width + 5, 23)
                    grp.DrawString(rg, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    ' משקל
                    rg = Funcs.TrnsLN("סה''כ משקל", LN) & ":"
                    stringSize = grp.MeasureString(rg, New Font("Arial", 13))
                    locx = locx - stringSize.Width - 3
                    TxtLoc = New Rectangle(locx, 51, stringSize.Width + 3, 23)
                    grp.DrawString(rg, New Font("Arial", 13), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    rg = Funcs.formatCurr(Row.meshkalall, 0, True, 2, Funcs.TrnsLN("ק''ג", LN))
                    stringSize = grp.MeasureString(rg, New Font("Arial", 13, FontStyle.Bold))
                    locx = locx - stringSize.Width - 5
                    TxtLoc = New Rectangle(locx, 51, stringSize.Width + 5, 23)
                    grp.DrawString(rg, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    Dim mtchr As Double = (Mfor1Ton * Row.meshkalall)

                    borderPen = New Pen(Color.FromArgb(65, 177, 225), 1)
                    grp.DrawLine(borderPen, 218, 7, 218, 74)

                    ' Three ticks at x = 222, on rows y = 7, 30 and 53, show kefuf, Hetoch and
                    ' Yehedot. A value of 0 draws the unchecked resource and any other value draws
                    ' the checked one.
                    If Row.kefuf = 0 Then
                        grp.DrawImage(My.Resources.unchecked, 222, 7, 22, 22)
                    Else
                        grp.DrawImage(My.Resources.checked, 222, 7, 22, 22)
                    End If
                    If Row.Hetoch = 0 Then
                        grp.DrawImage(My.Resources.unchecked, 222, 30, 22, 22)
                    Else
                        grp.DrawImage(My.Resources.checked, 222, 30, 22, 22)
                    End If
                    If Row.Yehedot = 0 Then
                        grp.DrawImage(My.Resources.unchecked, 222, 53, 22, 22)
                    Else
                        grp.DrawImage(My.Resources.checked, 222, 53, 22, 22)
                    End If
                    ' The right box shows the line's qtw and the left box shows the qt passed in,
                    ' so one picture carries both the ordered quantity and the quantity being
                    ' confirmed.
                    rg = Row.qtw
                    strFormat.Alignment = StringAlignment.Center
                    strFormat.LineAlignment = StringAlignment.Center
                    locx = 120

                    TxtLoc = New Rectangle(251, 22, 100, 37)
                    grp.DrawString(rg, New Font("Arial", 17, FontStyle.Bold), New SolidBrush(Color.Black), TxtLoc, strFormat)
                    grp.DrawRectangle(borderPen, TxtLoc)


                    rg = qt
                    strFormat.Alignment = StringAlignment.Center
                    strFormat.LineAlignment = StringAlignment.Center
                    locx = 20

                    TxtLoc = New Rectangle(30, 22, 100, 37)
                    grp.DrawString(rg, New Font("Arial", 17, FontStyle.Bold), New SolidBrush(Color.Black), TxtLoc, strFormat)
                    grp.DrawRectangle(borderPen, TxtLoc)

                    borderPen = New Pen(Color.FromArgb(65, 177, 225), 1)
                    grp.DrawLine(borderPen, 0, 80, 970, 80)


                    ' The Graphics object is released before the save so all drawing is in the
                    ' bitmap. These PNG bytes are what DG stores in RowData and what
                    ' CellMouseEnter decodes again.
                    grp.Dispose()
                    Dim ms = New MemoryStream
                    BitMap.Save(ms, Imaging.ImageFormat.Png)
                    Return ms.ToArray
                Case "en"
                    Dim rg As String = ""
                    Dim bytes = Convert.FromBase64String(Row.IMG)
                    Dim image As Image = If(bytes.Length = 0, New Bitmap(1, 1), System.Drawing.Image.FromStream(New MemoryStream(bytes)))
                    Dim BitMap = New Bitmap(970, 81) ' define width and height
                    Dim TxtLoc As Rectangle = New Rectangle(550, 5, 100, 21)
                    Dim strFormat = New StringFormat() ' It will allow you to set text alignment
                    strFormat.Alignment = StringAlignment.Center
                    Dim font As Font = New Font("Microsoft Sans Serif", 14, FontStyle.Bold)
                    Dim fontBrush As SolidBrush = New SolidBrush(Color.Black)
                    Dim borderPen As Pen = New Pen(Color.FromArgb(65, 177, 225), 1)
                    Dim noteLoc As Rectangle = New Rectangle(755, 5, 165, 71)

                    Dim grp = Graphics.FromImage(BitMap)
                    grp.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
                    ' In this layout the row number takes the first 47 pixels and the shape
                    ' picture follows at x = 50.
                    TxtLoc = New Rectangle(2, 5, 47, 23)
                    grp.DrawString(Row.RowID, font, fontBrush, TxtLoc, strFormat)
                    grp.DrawImage(image, 50, 5, 165, 71) 'width=165 height=71

                    grp.DrawRectangle(borderPen, noteLoc)
                    ' עיבוד
                    TxtLoc = New Rectangle(220, 5, 50, 23)
                    grp.DrawString(Funcs.TrnsLN("עיבוד", LN) & ":", New Font("Arial", 13), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    If Row.RagelRatich = 1 Then
                        rg = Funcs.TrnsLN("רגיל", LN)
                    Else
                        rg = Funcs.TrnsLN("רתיך", LN)
                    End If
                    TxtLoc = New Rectangle(270, 5, 45, 23)
                    grp.DrawString(rg, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    strFormat.Alignment = StringAlignment.Near
                    TxtLoc = New Rectangle(315, 5, 45, 23)
                    grp.DrawString(Funcs.TrnsLN("זיהוי", LN) & ":", New Font("Arial", 13), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    TxtLoc = New Rectangle(360, 5, 220, 23)
                    grp.DrawString(Row.ZehuiBarzel, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.FromArgb(65, 177, 225)), TxtLoc, strFormat)
                    ' קוטר
                    TxtLoc = New Rectangle(220, 28, 50, 23)
                    grp.DrawString(Funcs.TrnsLN("קוטר", LN) & ":", New Font("Arial", 13), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    strFormat.Alignment = StringAlignment.Center
                    TxtLoc = New Rectangle(270, 28, 45, 23)
                    grp.DrawString(Row.koter, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    ' אורך
                    TxtLoc = New Rectangle(315, 28, 45, 23)
                    strFormat.Alignment = StringAlignment.Near
                    grp.DrawString(Funcs.TrnsLN("אורך", LN) & ":", New Font("Arial", 13), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    rg = Funcs.formatCurr(Row.lnth, 2, True, 2, Funcs.TrnsLN("מ'", LN))
                    Dim stringSize = grp.MeasureString(rg, New Font("Arial", 13, FontStyle.Bold))
                    Dim locx As Integer = 610 - stringSize.Width
                    TxtLoc = New Rectangle(locx, 28, stringSize.Width, 23)
                    grp.DrawString(rg, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    ' משקל
                    rg = Funcs.TrnsLN("משקל", LN) & ":"
                    stringSize = grp.MeasureString(rg, New Font("Arial", 13))
                    locx -= stringSize.Width
                    TxtLoc = New Rectangle(locx, 28, stringSize.Width, 23)
                    strFormat.Alignment = StringAlignment.Near
                    grp.DrawString(rg, New Font("Arial", 13), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    rg = Funcs.formatCurr(Row.meshkal, 2, True, 2, Funcs.TrnsLN("ק''ג", LN))
                    stringSize = grp.MeasureString(rg, New Font("Arial", 13, FontStyle.Bold))
                    locx = locx - stringSize.Width - 30
                    TxtLoc = New Rectangle(locx, 28, stringSize.Width + 30, 23)
                    grp.DrawString(rg, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    ' אורך
                    rg = Funcs.TrnsLN("סה''כ אורך", LN) & ":"
                    stringSize = grp.MeasureString(rg, New Font("Arial", 13))
                    locx = 750 - stringSize.Width
                    TxtLoc = New Rectangle(locx, 51, stringSize.Width, 23)
                    strFormat.Alignment = StringAlignment.Near
                    grp.DrawString(rg, New Font("Arial", 13), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    rg = Funcs.formatCurr(Row.lnthall, 0, True, 2, Funcs.TrnsLN("מ'", LN))
                    stringSize = grp.MeasureString(rg, New Font("Arial", 13, FontStyle.Bold))
                    locx = locx - stringSize.Width - 5
                    TxtLoc = New Rectangle(locx, 51, stringSize.Width + 5, 23)
                    grp.DrawString(rg, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    ' משקל
                    rg = Funcs.TrnsLN("סה''כ משקל", LN) & ":"
                    stringSize = grp.MeasureString(rg, New Font("Arial", 13))
                    locx = locx - stringSize.Width - 3
                    TxtLoc = New Rectangle(locx, 51, stringSize.Width + 3, 23)
                    grp.DrawString(rg, New Font("Arial", 13), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    rg = Funcs.formatCurr(Row.meshkalall, 0, True, 2, Funcs.TrnsLN("ק''ג", LN))
                    stringSize = grp.MeasureString(rg, New Font("Arial", 13, FontStyle.Bold))
                    locx = locx - stringSize.Width - 5
                    TxtLoc = New Rectangle(locx, 51, stringSize.Width + 5, 23)
                    grp.DrawString(rg, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    ' עלות חומר גלם
                    Dim mtchr As Double = (Mfor1Ton * Row.meshkalall)
                    rg = Funcs.formatCurr(mtchr, 0, True, 2, Funcs.TrnsLN("₪", LN))
                    stringSize = grp.MeasureString(rg, New Font("Arial", 13, FontStyle.Bold))
                    locx = 850
                    TxtLoc = New Rectangle(locx, 5, 110, 23)
                    grp.DrawString(rg, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    'עלות עיבוד חומר גלם
                    rg = Funcs.formatCurr(Row.SumHetoch + Row.Sumkefuf + Row.SumYehedot, 0, True, 2, Funcs.TrnsLN("₪", LN))
                    stringSize = grp.MeasureString(rg, New Font("Arial", 13, FontStyle.Bold))
                    locx = 850
                    TxtLoc = New Rectangle(locx, 28, 110, 23)
                    grp.DrawString(rg, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    ' סה"כ עלות ללא מע"מ
                    rg = Funcs.formatCurr(mtchr + Row.SumHetoch + Row.Sumkefuf + Row.SumYehedot, 0, True, 2, Funcs.TrnsLN("₪", LN))
                    locx = 850
                    TxtLoc = New Rectangle(locx, 51, 110, 23)
                    grp.DrawString(rg, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), TxtLoc, strFormat)

                    ' מחיר משקל 
                    rg = Funcs.TrnsLN("מחיר משקל", LN) & ":"
                    ' The labels of the three price lines sit between 745 and 850, next to the
                    ' values drawn from x = 850.
                    locx = 745
                    TxtLoc = New Rectangle(locx, 5, 105, 23)
                    grp.DrawString(rg, New Font("Arial", 13), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    ' מחיר  עבודה
                    rg = Funcs.TrnsLN("מחיר עבודה", LN) & ":"
                    locx = 745
                    TxtLoc = New Rectangle(locx, 28, 105, 23)
                    grp.DrawString(rg, New Font("Arial", 13), New SolidBrush(Color.Gray), TxtLoc, strFormat)
                    ' מחיר סה"כ

                    rg = Funcs.TrnsLN("מחיר סה''כ", LN) & ":"
                    locx = 745
                    TxtLoc = New Rectangle(locx, 51, 105, 23)
                    grp.DrawString(rg, New Font("Arial", 13), New SolidBrush(Color.Gray), TxtLoc, strFormat)

                    borderPen = New Pen(Color.FromArgb(65, 177, 225), 1)
                    grp.DrawLine(borderPen, 752, 7, 752, 74)

                    ' In this layout the kefuf, Hetoch and Yehedot ticks move to x = 726 and
                    ' follow the same zero/nonzero rule.
                    If Row.kefuf = 0 Then
                        grp.DrawImage(My.Resources.unchecked, 726, 7, 22, 22)
                    Else
                        grp.DrawImage(My.Resources.checked, 726, 7, 22, 22)
                    End If
                    If Row.Hetoch = 0 Then
                        grp.DrawImage(My.Resources.unchecked, 726, 30, 22, 22)
                    Else
                        grp.DrawImage(My.Resources.checked, 726, 30, 22, 22)
                    End If
                    If Row.Yehedot = 0 Then
                        grp.DrawImage(My.Resources.unchecked, 726, 53, 22, 22)
                    Else
                        grp.DrawImage(My.Resources.checked, 726, 53, 22, 22)
                    End If
                    rg = Row.qtw
                    strFormat.Alignment = StringAlignment.Center
                    strFormat.LineAlignment = StringAlignment.Center
                    locx = 120

                    TxtLoc = New Rectangle(251, 22, 100, 37)
                    grp.DrawString(rg, New Font("Arial", 17, FontStyle.Bold), New SolidBrush(Color.Black), TxtLoc, strFormat)
                    grp.DrawRectangle(borderPen, TxtLoc)
                    borderPen = New Pen(Color.FromArgb(65, 177, 225), 1)
                    grp.DrawLine(borderPen, 0, 80, 970, 80)
                    grp.Dispose()
                    Dim ms = New MemoryStream
                    BitMap.Save(ms, Imaging.ImageFormat.Png)
                    Return ms.ToArray

            End Select
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Acts only when the pointer reaches a row other than rold, so moving across cells of the same
    ''' row does nothing. It records the row in rold for QT_KeyUp and selects it. It then moves BX
    ''' onto column 0's displayed rectangle at the row height of 81, copies DG's quantity into QT
    ''' with its text selected, and gives BX the row's PNG as background over a faint green.
    ''' </summary>
    Private Sub DataGridView1_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter
        If rold = e.RowIndex Then
        Else

            rold = e.RowIndex
            Dim fx = DataGridView1.GetCellDisplayRectangle(0, e.RowIndex, True)
            Console.WriteLine("fx.X: " & fx.X & " | fx.Y: " & fx.Y)
            DataGridView1.Rows(e.RowIndex).Selected = True
            BX.Top = fx.Y + 0
            BX.Left = fx.X + 0
            BX.Height = 81
            ' DataTable column lookup ignores case, so "qt" reads the QT column. Assigning QT.Text
            ' also runs QT_TextChanged's filter.
            QT.Text = DG.Rows(rold).Item("qt")
            QT.SelectAll()
            Dim ms As New MemoryStream(CType(DG.Rows(rold).Item("RowData"), Byte()))
            Dim img = Image.FromStream(ms)
            BX.BackColor = Color.FromArgb(25, Color.Green)
            BX.BackgroundImage = img
            BX.Width = fx.Width
            BX.Visible = True
        End If
    End Sub

    Private Sub DataGridView1_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellMouseLeave
        ' BX is hidden only when the row being left is not rold. Leaving the hovered row itself,
        ' as when the pointer moves onto BX, keeps BX shown.
        If rold = e.RowIndex Then
        Else
            BX.Visible = False
        End If
    End Sub
    Private Sub DataGridView1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles DataGridView1.Scroll
        ' BX was placed from the row's position before scrolling, so it is hidden rather than left
        ' over the wrong row.
        BX.Visible = False
    End Sub

    ''' <summary>
    ''' Fills the grid after Load, when LoadDt has created DG's columns and, when editing,
    ''' cid_tbl_items is loaded. For a new confirmation (cid 0) each line shows its full qtw. When
    ''' editing, each line shows the QtwApproved stored for its RowID, or 0 if there is none.
    ''' DoEvents lets the grid repaint as rows arrive, and CalcSums totals once at the end.
    ''' </summary>
    Private Sub Edit_Eshor_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        For Each Row In ord.Rows
            Dim qt As Double = -1
            If cid = 0 Then
            Else
                qt = 0
                If cid_tbl_items.Rows.Count = 0 Then
                Else
                    Dim qtr = cid_tbl_items.Select("RowID=" & Row.RowID)
                    If qtr.Length = 0 Then
                    Else
                        qt = qtr(0).Item("QtwApproved")
                    End If
                End If

            End If
            DG_ADD(Row, 0, True, qt)
            Application.DoEvents()
        Next
        CalcSums()
    End Sub

    ''' <summary>
    ''' Must run exactly once before any DG_ADD. The column order here is the argument order of
    ''' DG.Rows.Add in DG_ADD, and Index is the column the save loop uses to find rows.
    ''' </summary>
    Public Sub LoadDt()
        DG.Columns.Add("Index", GetType(Integer))
        DG.Columns.Add("RowID", GetType(Integer))
        DG.Columns.Add("RowData", GetType(Byte()))
        DG.Columns.Add("QT", GetType(Double))
        DG.Columns.Add("MS", GetType(Double))
        DG.Columns.Add("DF", GetType(Double))
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.RowHeadersVisible = False

        ' The single grid column is the image column, bound to the PNG bytes in RowData (named before the
        ' grid is bound: Mono binds a column by the name it has then).
        DataGridView1.Columns(0).DataPropertyName = DG.Columns("RowData").ColumnName
        DataGridView1.DataMember = "TBL"
        DataGridView1.DataSource = DG

        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.MultiSelect = False
        ' The header shows the order ID and the number of order lines.
        Ctl_LabelBorder1.Text = ord.OrderID
        CNT.Text = ord.Rows.Length
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        ' Close ends the dialog so its owner is enabled again (Mono leaves the owner disabled when a modal form is disposed here).
        Close()
    End Sub
    Private Sub Ctl_buttonBorder1_Click(sender As Object, e As EventArgs)
        LoadDt()
    End Sub
    Private Sub DataGridView1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If DataGridView1.CurrentCell Is Nothing Then
            CurrRowIndex = -1
            ur = 0
        Else
            Try
                CurrRowIndex = DataGridView1.CurrentCell.RowIndex
                rowID = DataGridView1.Rows(CurrRowIndex).Cells(0).Value
                ur = dt.Select("ASMID=" & rowID)(0).Item("ID")
            Catch ex As Exception
            End Try
        End If

    End Sub
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
        If DataGridView1.CurrentCell Is Nothing Then
            CurrRowIndex = -1
            ur = 0
        Else
            CurrRowIndex = DataGridView1.CurrentCell.RowIndex
            rowID = DataGridView1.Rows(CurrRowIndex).Cells(0).Value
            ur = dt.Select("ASMID=" & rowID)(0).Item("ID")
            PrintOrder(Me, ur, "R_HZMN001_ShkilaID", rowID, 1, 1, "", "")
        End If
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        If ur = 0 Then
        Else
            PrintOrder(Me, ur, "R_HZMN001_ShkilaID", rowID, 1, 1, "", "")
        End If
    End Sub

    ''' <summary>
    ''' Runs before Shown. It keeps the form at least 100 px shorter than the MDI parent's client
    ''' area: with a client height of 800, a 750-high form becomes 700 and a 600-high one is left as
    ''' it is. Without an MdiParent the lookup throws, and the Try leaves the height unchanged.
    ''' </summary>
    Private Sub Edit_Eshor_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Dim h1 As Integer = Height
            Dim h2 As Integer = MdiParent.ClientSize.Height - 100
            If h2 > h1 Then
            Else
                Height = h2
            End If
        Catch ex As Exception
        End Try

        dt_sapak = SQcommands.get_DS_TBL_users_delivery_Approvals_SapakName(UsrInfo.UserID)
        AutocompleteRange_dt_sapak = (From row As DataRow In dt_sapak.Rows Select CType(row("SapakName"), String)).ToArray
        sapakname.AutoCompleteCustomSource.AddRange(AutocompleteRange_dt_sapak)
        Ctl_TextBoxBorder2.Text = UsrInfo.EmployeeName
        ' When editing, header fields come from cid_tbl and items come from the database by cid.
        ' Setting Ctl_TextBoxBorder3 runs its TextChanged handler and CalcSums, whose error is
        ' swallowed because DG has no MS column until LoadDt below.
        If cid = 0 Then
        Else
            cid_tbl_items = SQcommands.get_DS_TBL_users_delivery_Approvals_Items_ucst(cid)
            Ctl_TextBoxBorder2.Text = cid_tbl.Item("ApprovalName")
            Ctl_TextBoxBorder1.Text = cid_tbl.Item("DeliveryASM")
            sapakname.Text = cid_tbl.Item("sapakname")
            Taspaka.Text = cid_tbl.Item("DeliveryDate")
            Ctl_TextBoxBorder3.Text = cid_tbl.Item("DeliveryQtw")
        End If

        LoadDt()
    End Sub

    ''' <summary>
    ''' BX covers the hovered row, so clicking it sends typing to QT with its text selected; the
    ''' next keys replace the quantity.
    ''' </summary>
    Private Sub BX_Click(sender As Object, e As EventArgs) Handles BX.Click
        QT.SelectAll()
        QT.Focus()
    End Sub
    Private Sub QT_TextChanged(sender As Object, e As EventArgs) Handles QT.TextChanged
        ' Removes everything except digits and dots, which also cleans pasted text that KeyPress
        ' never sees. Assigning the result raises TextChanged again, but by then the text is
        ' already clean.
        Dim reg As New Regex("[^\d.]")
        QT.Text = reg.Replace(QT.Text, "")
    End Sub
    Private Sub QT_KeyPress(sender As Object, e As KeyPressEventArgs) Handles QT.KeyPress
        ' Digits, control keys such as Backspace, and dots pass; any other key is dropped. Several
        ' dots can still be typed, and QT_KeyUp ignores text that IsNumeric rejects.
        If Char.IsNumber(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = "." Then
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Applies the typed quantity to row rold on key release, capped at the line's qtw. With qtw
    ''' 10, typing 12 puts 10 back into QT and redraws with 10, while typing 7 redraws with 7. Text
    ''' that IsNumeric rejects, including empty text, changes nothing.
    ''' </summary>
    Private Sub QT_KeyUp(sender As Object, e As KeyEventArgs) Handles QT.KeyUp
        If IsNumeric(QT.Text) Then
            Dim mqt As Double = ord.Rows(rold).qtw
            If Funcs.GetInum(QT.Text, False) > mqt Then
                QT.Text = mqt
                DG_UPD(ord.Rows(rold), 0, rold, mqt)
                QT.SelectAll()
                QT.Focus()
            Else
                DG_UPD(ord.Rows(rold), 0, rold, QT.Text)

            End If
        End If
    End Sub

    ''' <summary>
    ''' For the delivered quantity, non-digits are stripped and CalcSums redraws the balance label
    ''' on every change.
    ''' </summary>
    Private Sub Ctl_TextBoxBorder3_TextChanged(sender As Object, e As EventArgs) Handles Ctl_TextBoxBorder3.TextChanged
        Dim reg As New Regex("[^\d.]")
        Ctl_TextBoxBorder3.Text = reg.Replace(Ctl_TextBoxBorder3.Text, "")
        CalcSums()
    End Sub

    Private Sub Ctl_TextBoxBorder3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Ctl_TextBoxBorder3.KeyPress
        If Char.IsNumber(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = "." Then
        Else
            e.Handled = True
            Return
        End If

        ' A second dot is refused: with "2.5" already typed, another "." is dropped.
        If e.KeyChar = "." Then
            If Funcs.InstanceCount(Ctl_TextBoxBorder3.Text, ".") > 0 Then
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Saves only when checkInput passes. It builds the header from the form fields, one item per
    ''' ord row and totals from DG, then posts the JSON to W_AddTM. On a non-empty reply it
    ''' optionally prints, then closes with DialogResult.OK.
    ''' </summary>
    Private Async Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        If checkInput() Then

            Dim dlv As New delivery_Approvals
            dlv.ApprovalName = Ctl_TextBoxBorder2.Text
            dlv.DeliveryASM = Ctl_TextBoxBorder1.Text
            ' The date is sent as text in month/day/year form, wrapped in single quotes.
            dlv.DeliveryDate = "'" & Format(Convert.ToDateTime(Taspaka.Value), "MM/d/yyyy") & "'"
            ' A cid of 0 marks a new confirmation; otherwise the ID of the one being edited is
            ' sent.
            dlv.ID = cid
            dlv.OrderID = ord.OrderID
            dlv.OrderUid = OrderUid
            dlv.SapakName = sapakname.Text

            Dim dlvItms() As delivery_Approvals_Items = {}
            Dim i As Integer = 0
            ' ord row i is paired with the DG row whose Index is i, so quantities edited in the
            ' grid land on the right line. Each item carries meshkal as meshkalyeheda, the ordered
            ' qtw, the quantity shown as QtwApproved, and DF as Diff.
            For Each Row In ord.Rows
                Dim dr = New delivery_Approvals_Items
                Dim r = DG.Select("Index=" & i)(0)
                dr.DeliviryID = 0
                dr.ID = 0
                dr.meshkalyeheda = Row.meshkal
                dr.Qtw = Row.qtw
                dr.QtwApproved = Funcs.GetInum(r("QT"), False)
                dr.RowID = Row.RowID
                dr.Diff = Funcs.GetInum(r("DF"), False)

                ' ReDim Preserve grows the array by one slot per line and keeps earlier items, so
                ' the new item goes into the last slot.
                ReDim Preserve dlvItms(0 To dlvItms.Length)
                dlvItms(dlvItms.Length - 1) = dr
                i += 1
            Next

            ' This is the same total CalcSums shows, the sum of MS divided by 1000. Diff is the
            ' delivered quantity minus it, so 3 delivered against 2.5 gives 0.5.
            Dim t As Double = Funcs.GetInum(DG.Compute("SUM(MS)", ""), False)
            If t = 0 Then
            Else
                t /= 1000
            End If
            dlv.Rows = dlvItms
            dlv.OrderQtw = t
            dlv.DeliveryQtw = Funcs.GetInum(Ctl_TextBoxBorder3.Text, False)
            dlv.Diff = dlv.DeliveryQtw - dlv.OrderQtw
            Dim dlvJson = JsonConvert.SerializeObject(dlv)
            Dim txreturn As String = wsxi.W_AddTM(UsrInfo.UserID, dlvJson)
            ' An empty reply means nothing was saved: a warning is shown and the dialog stays open
            ' with its data so the user can try again.
            If txreturn = "" Then
                MetroSetMessageBox.Show(Me, Funcs.TrnsLN("אישור תעודת משלוח לא נשמרה נא נסה במועד אחר", LN), Funcs.TrnsLN("אישור פעולה", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            If MetroSetSwitch1.Switched Then
                ' The returned text is used as the ID of the saved confirmation for printing.
                ' Awaited, so the output menu comes up over this dialog before it closes.
                Await PrintOrder(Me, txreturn, "TudatMeshloah_Eshor", CLng(txreturn), 1, 0, "", txreturn)
            End If

            ' DialogResult OK tells the caller that a confirmation was saved.
            DialogResult = DialogResult.OK
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Checks all four fields without stopping at the first failure, so every invalid field turns
    ''' red in one pass and valid ones return to grey. sapakname, Ctl_TextBoxBorder2 and
    ''' Ctl_TextBoxBorder1 need at least three characters, and Ctl_TextBoxBorder3 must hold a
    ''' nonzero number. Returns True only when all four pass; each Invalidate repaints the border in
    ''' its new colour.
    ''' </summary>
    Public Function checkInput() As Boolean
        checkInput = True
        If sapakname.Text.Length < 3 Then
            sapakname.BorderColor = Color.Red
            sapakname.Invalidate()
            checkInput = False
        Else
            sapakname.BorderColor = Color.FromArgb(155, 155, 155)
            sapakname.Invalidate()
        End If
        If Ctl_TextBoxBorder2.Text.Length < 3 Then
            Ctl_TextBoxBorder2.BorderColor = Color.Red
            Ctl_TextBoxBorder2.Invalidate()
            checkInput = False
        Else
            Ctl_TextBoxBorder2.BorderColor = Color.FromArgb(155, 155, 155)
            Ctl_TextBoxBorder2.Invalidate()
        End If
        If Ctl_TextBoxBorder1.Text.Length < 3 Then
            Ctl_TextBoxBorder1.BorderColor = Color.Red
            Ctl_TextBoxBorder1.Invalidate()
            checkInput = False
        Else
            Ctl_TextBoxBorder1.BorderColor = Color.FromArgb(155, 155, 155)
            Ctl_TextBoxBorder1.Invalidate()
        End If
        If Funcs.GetInum(Ctl_TextBoxBorder3.Text, False) = 0 Then
            Ctl_TextBoxBorder3.BorderColor = Color.Red
            Ctl_TextBoxBorder3.Invalidate()
            checkInput = False
        Else
            Ctl_TextBoxBorder3.BorderColor = Color.FromArgb(155, 155, 155)
            Ctl_TextBoxBorder3.Invalidate()
        End If
    End Function
End Class
