Imports EvleLin.ws
Public Class EditShapeParameters
    Dim dr_shape_tmp As DataRow
    Dim imageOriginal As Image
    Dim imageAfterDraw As Image
    ''' <summary>
    ''' Parameters of the loaded shape in ORDR order. LoadParams fills it; the list, the drawing,
    ''' mouse placement and saving all read it.
    ''' </summary>
    Dim PARMS() As OrderRowsItems
    ''' <summary>
    ''' Name of the parameter last picked in the list. DRW_MouseClick moves every parameter whose
    ''' ParamName equals it.
    ''' </summary>
    Dim HolderParam As String = ""
    Dim c As Ctl_ListView_List_Customers_Item_PARM
    Private Sub ItemClicked(sender As Object, e As EventArgs)
        ' Looks up the clicked item by its control name, which LoadToFlowCTL sets as item1, item2
        ' and so on.
        c = Me.FL.Controls(sender.Name)
        HolderParam = c.pn.Text
        Me.Ctl_LabelBorder1.Text = c.pn.Text
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        tz()
    End Sub
    Sub tz()
        ' Doubles single quotes so the typed number cannot break the DataTable filter expression.
        ' When no shape matches, the text is selected so the user can type it again.
        If TBL_Shapes.Select("NID='" & Tzora.Text.Replace("'", "''") & "'", "", DataViewRowState.CurrentRows).Length = 0 Then
            Tzora.SelectAll()
            Tzora.Focus()
        Else
            Tzora.BorderColor = Color.FromArgb(65, 177, 225)
            ' Runs the same filter again and takes the first matching row.
            dr_shape_tmp = TBL_Shapes.Select("NID='" & Tzora.Text.Replace("'", "''") & "'", "", DataViewRowState.CurrentRows)(0)
            LoadShape()
        End If
    End Sub
    Sub LoadShape(Optional isFromEdit As Boolean = False, Optional fromDups As Boolean = False)
        ' Keeps the previous picture so it is disposed only after DRW has been given its
        ' replacement.
        Dim oldImage As Image = imageAfterDraw
        Try
            ' A bad or missing picture leaves no image shown, and the parameters still load.
            Dim bytes As Byte() = Convert.FromBase64String(dr_shape_tmp("IMG"))
            imageOriginal = Image.FromStream(New IO.MemoryStream(bytes))
            ' The original stays unmarked, and every redraw starts from a fresh clone of it.
            imageAfterDraw = imageOriginal.Clone()
            DRW.Image = imageAfterDraw
        Catch ex As Exception
            imageOriginal = Nothing
            imageAfterDraw = Nothing
            DRW.Image = Nothing
        End Try
        If oldImage IsNot Nothing Then oldImage.Dispose()
        LoadParams(isFromEdit, fromDups)
    End Sub
    Private Sub LoadParams(Optional isFromEdit As Boolean = False, Optional fromDups As Boolean = False)
        ' Counts the matching rows first to size PARMS. The filled rows then come back sorted by
        ' ORDR, then SID.
        Dim k As Integer = TBL_Shape_Parameters.Select("SID='" & dr_shape_tmp("NID") & "'", "", DataViewRowState.CurrentRows).Length
        If k <> 0 Then
            ReDim PARMS(k - 1)
            Dim i As Integer = 0
            For Each dr As DataRow In TBL_Shape_Parameters.Select("SID='" & dr_shape_tmp("NID") & "'", "ORDR,SID", DataViewRowState.CurrentRows)
                Dim parm As New OrderRowsItems
                parm.bold = CInt(dr("bold"))
                parm.IsToShow = CInt(dr("IsToShow"))
                parm.L = CInt(dr("L"))
                ' num is the 1-based position in the sorted list, not the stored ORDR value.
                parm.num = i + 1
                parm.ORDR = CInt(dr("ORDR"))
                parm.ParamCount = CDbl(dr("ParamCount"))
                parm.ParamName = CStr(dr("ParamName"))
                ' PRM starts at 0, so DrawPARMs draws the parameter name instead of a value.
                parm.PRM = 0
                parm.T = CInt(dr("T"))

                parm.xColor = CStr(dr("xColor"))
                PARMS(i) = parm
                i = i + 1
            Next
        Else
            ' With no parameters, PARMS becomes an empty array rather than Nothing, and the old
            ' list items are removed because LoadToFlowCTL will not run.
            PARMS = New OrderRowsItems() {}
            FL.Controls.Clear()
        End If
        ' The Integer length converts to Boolean, so this is true for any nonzero count.
        If PARMS.Length Then
            LoadToFlowCTL()
            DrawPARMs()
        End If
        FL.Focus()
        ' Focuses the first item when FL holds one.
        If FL.Controls.Count > 0 Then
            Dim CTLPARM As Ctl_ListView_List_Customers_Item_PARM = FL.Controls(0)
            CTLPARM.PRM.Focus()
        End If
    End Sub
    Sub LoadToFlowCTL()
        FL.Controls.Clear()
        For Each u In PARMS
            Dim CTLPARM As New Ctl_ListView_List_Customers_Item_PARM
            With CTLPARM
                .num.Text = u.num
                .pn.Text = u.ParamName
                .ct.Text = u.ParamCount
                .PRM.Text = u.PRM
                ' "item" & (Count + 1) is evaluated before the Add, which gives item1 for the
                ' first control.
                .Name = "item" & FL.Controls.Count + 1
                .Margin = New Padding(0)
                .Anchor = AnchorStyles.Top Or AnchorStyles.Left
                ' Leaves room for a vertical scrollbar so items do not overflow sideways.
                .Width = FL.Width - SystemInformation.VerticalScrollBarWidth

            End With
            AddHandler CTLPARM.PboxClick, AddressOf ItemClicked
            FL.Controls.Add(CTLPARM)
        Next
    End Sub
    Sub DrawPARMs()
        ' Without a decoded picture there is nothing to draw on, though positions are still kept
        ' in PARMS.
        If imageOriginal Is Nothing Then Exit Sub
        Dim oldImage As Image = imageAfterDraw
        imageAfterDraw = imageOriginal.Clone()
        For Each u In PARMS
            Dim ForColor As String = "BLUE"
            ' Blue is used when no colour is stored. A name that Color.FromName does not recognise
            ' yields a colour with all ARGB components zero.
            If u.xColor <> "" Then
                ForColor = u.xColor
            End If
            Dim ParamText As String = u.ParamName
            Dim isBold As FontStyle = FontStyle.Regular
            If u.bold = 1 Then
                isBold = FontStyle.Bold
            End If
            Dim c As Color = Color.FromName(ForColor)
            Dim f As New Font("Tahoma", 16, isBold)
            Dim sb As SolidBrush = New SolidBrush(c)
            ' A nonzero PRM is drawn in place of the name.
            If u.PRM <> 0 Then
                ParamText = u.PRM
            End If
            Dim p As New Pen(Color.Gray, 1)
            Dim g As Graphics = Graphics.FromImage(imageAfterDraw)
            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
            ' L and T are pixel coordinates on the image, measured from the top-left corner.
            g.DrawString(ParamText, f, sb, u.L, u.T)
            g.Dispose()
            f.Dispose()
            sb.Dispose()
            p.Dispose()
        Next

        DRW.Image = imageAfterDraw
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

    Private Sub DRW_MouseClick(sender As Object, e As MouseEventArgs) Handles DRW.MouseClick
        For Each u In PARMS
            If u.ParamName = HolderParam Then
                ' Halves the click position before storing it. A click at (300, 120) gives L = 150
                ' and T = 60. The picture is redrawn for each matching parameter.
                u.T = e.Y / 2
                u.L = e.X / 2
                DrawPARMs()
            End If

        Next
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' PARMS is Nothing until a shape has been loaded.
        If PARMS Is Nothing Then Exit Sub
        Dim ar(PARMS.Length - 1) As ShapelistParameters
        Dim i As Integer = 0
        For Each u As OrderRowsItems In PARMS
            Dim shapeParam As New ShapelistParameters
            shapeParam.ParamName = u.ParamName
            ' The SID comes from the current text of Tzora.
            shapeParam.SID = Tzora.Text
            shapeParam.T = u.T
            shapeParam.L = u.L
            ar(i) = shapeParam
            i = i + 1
        Next
        ' Only ParamName, SID, T and L are sent to the web service.
        wsxi.W_UpdateParamSttings(ar)
        ' Moves on to the next shape number and loads it. CDbl throws if the text is not numeric.
        Tzora.Text = CDbl(Tzora.Text) + 1
        tz()
    End Sub

    Private Sub DRW_Click(sender As Object, e As EventArgs) Handles DRW.Click

    End Sub

    Private Sub FL_Paint(sender As Object, e As PaintEventArgs) Handles FL.Paint

    End Sub
End Class
