' Handles the shape-parameter part of an order row. It looks up a shape record, decodes the
' shape's Base64 image, and builds Row.PARMS from TBL_Shape_Parameters. It then shows one editor
' control per parameter in FL and draws the parameter values onto a copy of the image. Control
' runs SubTzora → LoadShape → LoadParams → LoadToFlowCTL and DrawPARMs, and during editing
' NavigateONFL and UpdateDrawing copy each typed value back into Row.PARMS and redraw.
' FL.Controls(i) and Row.PARMS(i) stay parallel by index, and each control is named "item" plus
' its 1-based position so its index can be recovered from the active control's name. imageOriginal
' is never drawn on; every redraw starts from a fresh clone of it.
Imports EvleLin.ws
Imports MetroSet_UI.Forms

Partial Public Class Add_newOrder_Row
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns Meshkal from the first current row of TBL_TYP_Kotarim that matches both barzelType
    ''' and Koter, or 0 when nothing matches. Both values are concatenated into the filter as quoted
    ''' text, so Koter 12 filters on Koter='12'. The same Select runs twice: once to test for a
    ''' match and once to read the row.
    ''' </summary>
    Public Function GetMeshkalfot1MLong(ByVal barzelType As Integer, ByVal Koter As Double) As Double
        Dim retval As Double = 0
        ' A nonzero Length converts to True, so any match enters the branch.
        If TBL_TYP_Kotarim.Select("Barzeltyp='" & barzelType & "' and Koter='" & Koter & "'", "", DataViewRowState.CurrentRows).Length Then
            retval = TBL_TYP_Kotarim.Select("Barzeltyp='" & barzelType & "' and Koter='" & Koter & "'", "", DataViewRowState.CurrentRows)(0).Item("Meshkal")
        End If
        Return retval
    End Function

    ''' <summary>
    ''' Writes parm both into every FL editor whose pn label equals paramName and into every
    ''' Row.PARMS entry with that name, which keeps the screen and the row data in step. param1 is
    ''' not read, and nothing happens while FL holds no controls.
    ''' </summary>
    Public Sub SetParm(ByVal paramName As String, ByVal parm As Integer, Optional ByVal param1 As Integer = 0)

        If FL.Controls.Count <> 0 Then
            For i As Integer = 0 To FL.Controls.Count - 1
                ' The implicit cast relies on FL holding only the parameter item controls that
                ' LoadToFlowCTL adds.
                Dim ctl As Ctl_ListView_List_Customers_Item_PARM = FL.Controls(i)
                If ctl.pn.Text = paramName Then
                    ctl.PRM.Text = parm
                End If
            Next

            For Each Param In Row.PARMS

                If Param.ParamName = paramName Then
                    Param.PRM = parm
                End If
            Next

        End If

    End Sub
    ''' <summary>
    ''' Runs with a parameter box active. For example, with "item3" active, boxNumber is 3, so
    ''' UpdateDrawing stores the third value. FL.Controls(3) is the fourth box, so focus moves one
    ''' box forward. From the last box, every value is checked before DoCalc runs.
    ''' </summary>
    Public Sub NavigateONFL()
        ' Relies on the "item"+position naming from LoadToFlowCTL; the remaining digits convert
        ' implicitly to Integer.
        Dim boxNumber As Integer = Replace(Me.ActiveControl.Name, "item", "")
        UpdateDrawing(boxNumber)

        If FL.Controls.Count > boxNumber Then
            Dim ctl As Ctl_ListView_List_Customers_Item_PARM = FL.Controls(boxNumber)
            ctl.PRM.Focus()
        Else
            ' The first box whose value GetInum reads as 0 takes focus and stops the loop. For the
            ' shape numbers in the first Case, Q01 alone may stay 0. Only when every box passes do
            ' DoCalc, the redraw and the move to zehui happen.
            Dim isOk As Boolean = True
            For Each ctl As Ctl_ListView_List_Customers_Item_PARM In FL.Controls
                Select Case Tzora.Text
                    Case "335", "336", "337", "500", "501", "502", "503", "504", "505", "506", "507"
                        If ctl.pn.Text <> "Q01" And Funcs.GetInum(ctl.PRM.Text, False) = 0 Then
                            isOk = False
                            ctl.PRM.Focus()
                            Exit For
                        End If
                    Case Else
                        If Funcs.GetInum(ctl.PRM.Text, False) = 0 Then
                            isOk = False
                            ctl.PRM.Focus()
                            Exit For
                        End If
                End Select
            Next
            If isOk = True Then
                DoCalc()
                DrawPARMs()
                zehui.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' ControlIndex is 1-based, hence the -1 on both collections. The control's text is parsed into
    ''' the Row.PARMS entry at the same index, and then the whole image is redrawn.
    ''' </summary>
    Public Sub UpdateDrawing(ByVal ControlIndex As Integer)
        Dim ctl As Ctl_ListView_List_Customers_Item_PARM = FL.Controls(ControlIndex - 1)
        Row.PARMS(ControlIndex - 1).PRM = Funcs.GetInum(ctl.PRM.Text, False)
        DrawPARMs()

    End Sub

    ''' <summary>
    ''' Expects dr_shape_tmp to hold the chosen shape row, which SubTzora sets before calling. If
    ''' decoding fails, the exception is swallowed and the previous images stay on screen, but
    ''' Row.IMG still receives the raw IMG text. The form fields are then copied into Row, and
    ''' loading continues in LoadParams.
    ''' </summary>
    Public Sub LoadShape(Optional ByVal isFromEdit As Boolean = False, Optional ByVal fromDups As Boolean = False)
        Try
            Dim imageBytes() As Byte = Convert.FromBase64String(dr_shape_tmp.Item("IMG"))
            Dim ms As New System.IO.MemoryStream(imageBytes)
            ' Image.FromStream needs its stream to stay open for the image's lifetime, so ms is
            ' not closed here.
            imageOriginal = System.Drawing.Image.FromStream(ms)
            ' DrawPARMs only ever draws on clones, so imageOriginal stays clean for the next
            ' redraw.
            imageAfterDraw = imageOriginal.Clone()
            DRW.Image = imageAfterDraw

        Catch ex As Exception

        End Try
        Row.IMG = dr_shape_tmp.Item("IMG")
        Row.koter = CDbl(koter.Text)
        ' An empty or non-numeric quantity falls back to 1 before conversion.
        If qtw.Text = "" Then
            qtw.Text = 1
        Else
            If Not IsNumeric(qtw.Text) Then
                qtw.Text = 1
            End If
        End If
        Row.qtw = CDbl(qtw.Text)
        Row.RagelRatich = CInt(ebud.Text)
        ' A SID of 0 means no shape is set yet. Switching to a different shape clears PARMS so
        ' LoadParams rebuilds them from scratch. Reloading the same shape keeps PARMS, so the
        ' values typed earlier survive.
        If Row.SID = 0 Then
            Row.SID = CLng(Tzora.Text)
        Else
            If Row.SID <> CDbl(Tzora.Text) Then
                Row.PARMS = Nothing
                Row.SID = CLng(Tzora.Text)

            End If
        End If

        Row.Sogbarzel = CInt(sog.Text)
        Row.ZehuiBarzel = zehui.Text
        LoadParams(isFromEdit, fromDups)
    End Sub

    ''' <summary>
    ''' Only a new entry (neither edit nor dups) with a shape builds PARMS from
    ''' TBL_Shape_Parameters, sorted by ORDR. num is the 1-based position in that order. The edit
    ''' and dups paths keep whatever PARMS Row already has.
    ''' </summary>
    Private Sub LoadParams(Optional ByVal isFromEdit As Boolean = False, Optional ByVal fromDups As Boolean = False)
        If isFromEdit = False Then
            If fromDups Then

            Else
                If Row.SID <> 0 Then


                    ' The count is taken first to size the array; the second Select, sorted by
                    ' ORDR, fills it.
                    Dim Amount As Integer = TBL_Shape_Parameters.Select("SID='" & Row.SID & "'", "", DataViewRowState.CurrentRows).Length
                    If Amount Then
                        Dim newParams(Amount - 1) As OrderRowsItems
                        Dim cnt As Integer = 0
                        For Each dr As DataRow In TBL_Shape_Parameters.Select("SID='" & Row.SID & "'", "ORDR", DataViewRowState.CurrentRows)
                            Dim newParam As New OrderRowsItems
                            newParam.bold = dr.Item("bold")
                            newParam.IsToShow = dr.Item("IsToShow")


                            newParam.L = dr.Item("L")
                            newParam.num = cnt + 1
                            newParam.ORDR = dr.Item("ORDR")
                            newParam.ParamCount = dr.Item("ParamCount")
                            newParam.ParamName = dr.Item("ParamName")
                            newParam.PRM = GetParam(dr.Item("ParamName"))

                            newParam.RowID = Me.RowID
                            newParam.SID = Row.SID
                            newParam.T = dr.Item("T")
                            newParam.xColor = dr.Item("xColor")

                            newParams(cnt) = newParam
                            cnt += 1
                        Next
                        Row.PARMS = newParams

                    Else
                        ' A shape with no parameters sends the user back to the shape box.
                        Tzora.SelectAll()
                        Tzora.Focus()
                        Return
                    End If

                End If
            End If
        End If
        ' With no parameters on Row, SubTzora is called with default arguments, which runs the
        ' new-entry shape lookup from Tzora.Text.
        If Row.PARMS Is Nothing Then
            Me.SubTzora()
            Return
        End If

        If Row.PARMS.Length Then

            LoadToFlowCTL()
            DrawPARMs()
        End If
        FL.Focus()
        ' Focus lands on the first parameter box.
        Dim ctl As Ctl_ListView_List_Customers_Item_PARM = FL.Controls(0)
        ctl.PRM.Focus()
    End Sub

    ''' <summary>
    ''' Returns the PRM of the first entry named p as a Long, or 0 when PARMS is Nothing or no entry
    ''' has that name.
    ''' </summary>
    Public Function GetParam(ByVal p As String) As Long
        Dim retval As Long = 0
        If Row.PARMS Is Nothing Then
            Return retval
        End If
        For Each pm As OrderRowsItems In Row.PARMS
            If pm.ParamName = p Then
                retval = pm.PRM
                Exit For
            End If
        Next
        Return retval
    End Function
    ''' <summary>
    ''' Each redraw starts from a fresh clone, so values from earlier draws never pile up. Shapes
    ''' 500–507 get a centred text summary; every other shape has each value drawn at its own L,T
    ''' position.
    ''' </summary>
    Public Sub DrawPARMs()
        imageAfterDraw = imageOriginal.Clone

        Dim SID As Long = Row.SID
        Select Case SID

            Case 500, 501, 502, 503, 504, 505, 506, 507

                Dim HofBal As String = "" 'C01
                Dim Spira As String = "" 'S01
                Dim KisrMorch As String = "" 'K01
                Dim HatabotAHor As String = "" 'R01
                Dim B1 As String = ""
                Dim X01 As String = ""
                Dim B2 As String = ""
                Dim X02 As String = ""
                Dim B3 As String = ""
                Dim X03 As String = ""
                Dim B4 As String = ""
                Dim X04 As String = ""
                Dim hk1 As String = ""
                Dim hl1 As String = ""
                ' Each value is turned into text with ".00" and then ".0" stripped. The order
                ' matters: "12.00" becomes "12", whereas stripping ".0" first would leave "120". A
                ' B value of "0" becomes empty, so its segment is dropped from the second line.
                For Each Param As OrderRowsItems In Row.PARMS
                    Select Case Param.ParamName
                        Case "HL1"
                            hl1 = Param.PRM
                            hl1 = hl1.Replace(".0000", "").Replace(".00", "").Replace(".0", "")
                        Case "HK1"
                            hk1 = Param.PRM
                            hk1 = hk1.Replace(".00", "").Replace(".0", "")
                        Case "X04"
                            X04 = Param.PRM
                            X04 = X04.Replace(".00", "").Replace(".0", "")
                        Case "B4"
                            B4 = Param.PRM
                            B4 = B4.Replace(".00", "").Replace(".0", "")
                            If B4 = "0" Then
                                B4 = ""
                            End If

                        Case "X03"
                            X03 = Param.PRM
                            X03 = X03.Replace(".00", "").Replace(".0", "")
                        Case "B3"
                            B3 = Param.PRM
                            B3 = B3.Replace(".00", "").Replace(".0", "")
                            If B3 = "0" Then
                                B3 = ""
                            End If
                        Case "X02"
                            X02 = Param.PRM
                            X02 = X02.Replace(".00", "").Replace(".0", "")
                        Case "B2"
                            B2 = Param.PRM
                            B2 = B2.Replace(".00", "").Replace(".0", "")
                            If B2 = "0" Then
                                B2 = ""
                            End If
                        Case "X01"
                            X01 = Param.PRM
                            X01 = X01.Replace(".00", "").Replace(".0", "")
                        Case "B1"
                            B1 = Param.PRM
                            B1 = B1.Replace(".00", "").Replace(".0", "")
                            If B1 = "0" Then
                                B1 = ""
                            End If
                        Case "C01"
                            HofBal = Param.PRM
                            HofBal = HofBal.Replace(".00", "").Replace(".0", "")
                        Case "K01"
                            KisrMorch = Param.PRM
                            KisrMorch = KisrMorch.Replace(".00", "").Replace(".0", "")
                        Case "R01"
                            HatabotAHor = Param.PRM
                            HatabotAHor = HatabotAHor.Replace(".00", "").Replace(".0", "")

                        ' A value of 1 selects the first label; any other value selects the
                        ' second.
                        Case "S01"
                            Spira = Param.PRM
                            Spira = Spira.Replace(".00", "").Replace(".0", "")
                            If Spira = "1" Then
                                Spira = "עגול"
                            Else
                                If Spira = "2" Then
                                    Spira = "מצולע"
                                Else
                                    Spira = "מצולע"
                                End If

                            End If
                    End Select
                Next

                Dim fullString As String = ""
                Dim frontColor As String = "BLUE"

                Dim style As System.Drawing.FontStyle = System.Drawing.FontStyle.Regular
                Dim ForeColor As System.Drawing.Color = System.Drawing.Color.FromName(frontColor)
                Dim font As New System.Drawing.Font("Arial", 14, style)
                Dim myBrush As New System.Drawing.SolidBrush(ForeColor)
                ForeColor = System.Drawing.Color.FromName("WHITE")
                Dim myBrush1 As New System.Drawing.SolidBrush(ForeColor)

                ' The first line holds C01, plus a HK1/HL1 pair only when HK1 is present. The
                ' second line holds the S01 label with K01 and R01.
                fullString = "מוטות: " & HofBal

                If hk1 <> "" Then
                    fullString &= " חיזוק " & hk1 & "/" & hl1

                End If
                fullString &= vbCrLf & "ספירלה: " & Spira & " " & KisrMorch & "ממ, קוטר " & HatabotAHor & "סמ"
                Dim format As New StringFormat
                format.Alignment = StringAlignment.Center
                format.LineAlignment = StringAlignment.Center
                Dim g As Graphics = Graphics.FromImage(imageAfterDraw)
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
                Dim x As Integer = imageAfterDraw.Width / 2
                Dim y As Integer = imageAfterDraw.Height / 2
                Dim strSize As SizeF = g.MeasureString(fullString, font)
                ' The white rectangle is centred in a 300×150 area, while the text is centred on
                ' the image's midpoint through the centre alignment; the two line up when the
                ' image is 300×150. For example, text measuring 200×40 gives a rectangle at
                ' (50,55).
                Dim rectX As Integer = (300 - strSize.Width) / 2
                Dim rectY As Integer = (150 - strSize.Height) / 2
                Dim rect As New Rectangle(rectX, rectY, strSize.Width, strSize.Height)
                g.FillRectangle(myBrush1, rect)
                g.DrawString(fullString, font, myBrush, x, y, format)

                fullString = ""

                ' Each non-empty B is listed with its X. With B1=5, X01=20, B2=3 and X02=15, the
                ' line is "|20@5|15@3|", drawn in black and centred at y 136.
                If B1 <> "" Then
                    fullString &= "|" & X01 & "@" & B1 & "|"
                End If
                If B2 <> "" Then
                    fullString &= X02 & "@" & B2 & "|"
                End If
                If B3 <> "" Then
                    fullString &= X03 & "@" & B3 & "|"
                End If
                If B4 <> "" Then
                    fullString &= X04 & "@" & B4 & "|"
                End If
                If fullString <> "" Then
                    ' The blue brush is swapped for black; the Dispose at the end then releases
                    ' whichever brush is current.
                    myBrush.Dispose()
                    myBrush = New System.Drawing.SolidBrush(System.Drawing.Color.Black)
                    g.DrawString(fullString, font, myBrush, x, 136, format)
                End If
                g.Dispose()
                format.Dispose()
                font.Dispose()
                myBrush.Dispose()
                myBrush1.Dispose()
            Case Else
                ' Each parameter is drawn in Tahoma 16, in xColor or blue, and bold when bold is
                ' 1. A nonzero value is shown as is; a zero value shows ParamName in its place.
                For Each Param As OrderRowsItems In Row.PARMS
                    Dim frontColor As String = "BLUE"
                    If Param.xColor <> "" Then
                        frontColor = Param.xColor

                    End If

                    Dim Text As String = Param.ParamName
                    Dim style As System.Drawing.FontStyle = System.Drawing.FontStyle.Regular
                    If Param.bold = 1 Then
                        style = System.Drawing.FontStyle.Bold
                    End If
                    Dim ForeColor As System.Drawing.Color = System.Drawing.Color.FromName(frontColor)
                    Dim font As New System.Drawing.Font("Tahoma", 16, style)
                    Dim myBrush As New System.Drawing.SolidBrush(ForeColor)
                    If Param.PRM Then
                        Text = Param.PRM
                    End If
                    Dim g As Graphics = Graphics.FromImage(imageAfterDraw)
                    g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
                    g.DrawString(Text, font, myBrush, Param.L, Param.T)
                    g.Dispose()
                    font.Dispose()
                    myBrush.Dispose()
                Next
        End Select


        ' The previously shown image is disposed only when it is neither the new image nor
        ' imageOriginal, so the master copy is never freed.
        Dim oldImage As System.Drawing.Image = DRW.Image
        DRW.Image = imageAfterDraw
        If oldImage IsNot Nothing AndAlso oldImage IsNot imageAfterDraw AndAlso oldImage IsNot imageOriginal Then
            oldImage.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Disposing a control removes it from FL.Controls, so the loop runs backwards to keep the
    ''' indices valid. One control is then added per entry of Row.PARMS, in the same order, which
    ''' keeps the index pairing.
    ''' </summary>
    Public Sub LoadToFlowCTL()


        For i As Integer = FL.Controls.Count - 1 To 0 Step -1
            FL.Controls(i).Dispose()
        Next
        FL.Controls.Clear()
        For Each Param As OrderRowsItems In Row.PARMS
            Dim ctl As New Ctl_ListView_List_Customers_Item_PARM
            With ctl
                .num.Text = Param.num
                .pn.Text = Param.ParamName
                .ct.Text = Param.ParamCount
                .PRM.Text = Param.PRM

                ' The count is read before the Add, so the controls are named item1, item2 and so
                ' on.
                .Name = "item" & FL.Controls.Count + 1

                .Margin = New Padding(0)
                .Anchor = AnchorStyles.Top Or AnchorStyles.Left
                ' The width leaves room for the vertical scrollbar.
                .Width = FL.Width - SystemInformation.VerticalScrollBarWidth
            End With

            FL.Controls.Add(ctl)
        Next

    End Sub
    ''' <summary>
    ''' Called once a shape number is in Tzora. LoadFav(0) first hides the favourites button until a
    ''' shape is found. On the edit and dups paths an existing NID is loaded with that flag passed
    ''' on, and an unknown NID does nothing. On the normal path koter and sog must be non-empty and
    ''' nonzero before any lookup happens.
    ''' </summary>
    Public Sub SubTzora(Optional ByVal fromLostFocus As Boolean = False, Optional ByVal fromEdit As Boolean = False, Optional ByVal fromDups As Boolean = False)
        LoadFav(0)
        If fromEdit = True Then
            If TBL_Shapes.Select("NID='" & Tzora.Text & "'", "", DataViewRowState.CurrentRows).Length Then

                Tzora.BorderColor = Color.FromArgb(65, 177, 225)
                dr_shape_tmp = TBL_Shapes.Select("NID='" & Tzora.Text & "'", "", DataViewRowState.CurrentRows)(0)
                LoadShape(fromEdit, False)

                LoadFav(Tzora.Text)
                LoadHlp(Tzora.Text)
            End If

        ElseIf fromDups Then
            If TBL_Shapes.Select("NID='" & Tzora.Text & "'", "", DataViewRowState.CurrentRows).Length Then

                Tzora.BorderColor = Color.FromArgb(65, 177, 225)
                dr_shape_tmp = TBL_Shapes.Select("NID='" & Tzora.Text & "'", "", DataViewRowState.CurrentRows)(0)
                LoadShape(False, fromDups)

                LoadHlp(Tzora.Text)
                LoadFav(Tzora.Text)
            End If

        Else
            ' When both fields are missing, only koter gets focus, because the first check
            ' returns.
            If koter.Text = "" Or sog.Text = "" Or koter.Text = "0" Or sog.Text = "0" Then
                MetroSetMessageBox.Show(Me, TrnsLN("נא מלא את המאפיינים החסרים קודם כמו סוג וקוטר", Declares.LN), TrnsLN("נתונים חסרים", Declares.LN), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                If (koter.Text = "" Or koter.Text = "0") Then
                    koter.Focus()
                    Return
                End If
                If (sog.Text = "" Or sog.Text = "0") Then
                    sog.Focus()
                    Return
                End If
            End If

            ' An empty shape box takes focus back only when the call did not come from its
            ' lost-focus handling; an unknown NID is selected for retyping.
            If Tzora.Text = "" Then
                If fromLostFocus = False Then
                    Tzora.Focus()
                End If

            Else

                If TBL_Shapes.Select("NID='" & Tzora.Text & "'", "", DataViewRowState.CurrentRows).Length Then

                    Tzora.BorderColor = Color.FromArgb(65, 177, 225)
                    dr_shape_tmp = TBL_Shapes.Select("NID='" & Tzora.Text & "'", "", DataViewRowState.CurrentRows)(0)
                    LoadShape()

                    LoadHlp(Tzora.Text)
                    LoadFav(Tzora.Text)

                Else
                    Tzora.SelectAll()
                    Tzora.Focus()
                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' The parameter shadows the Tzora control. A value of 0 hides Button1. Otherwise dt_fav is
    ''' searched by TzoraID: no match, or an empty table, gives star00 with Tag "0", and a match
    ''' gives star01 with Tag "1", each with its own tooltip.
    ''' </summary>
    Public Sub LoadFav(Tzora As Long)
        If Tzora = 0 Then
            Button1.Visible = False
            Exit Sub
        End If
        Button1.Visible = True
        If dt_fav.Rows.Count Then
            If dt_fav.Select("TzoraID=" & Tzora, "", DataViewRowState.CurrentRows).Length = 0 Then
                Button1.Image = My.Resources.star00
                Button1.Tag = "0"
                ToolTip1.SetToolTip(Button1, Funcs.TrnsLN("הוסף צורה למועדפים", Declares.LN))
            Else
                Button1.Image = My.Resources.star01
                Button1.Tag = "1"
                ToolTip1.SetToolTip(Button1, Funcs.TrnsLN("הסר צורה למועדפים", Declares.LN))
            End If
        Else
            Button1.Image = My.Resources.star00
            Button1.Tag = "0"
            ToolTip1.SetToolTip(Button1, Funcs.TrnsLN("הוסף צורה למועדפים", Declares.LN))
        End If

    End Sub
    ''' <summary>
    ''' Shows the help button only for the listed shape numbers, which include 335–337 and 500–507,
    ''' the numbers with special handling elsewhere in this class.
    ''' </summary>
    Public Sub LoadHlp(Tzora As Long)


        Select Case Tzora
            Case 115, 116, 117, 118, 148, 220, 221, 222, 335, 336, 337, 420, 421, 443, 446, 447, 500, 501, 502, 503, 504, 505, 506, 507
                BtnHelp.Visible = True
            Case Else
                BtnHelp.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' An empty quantity takes focus back only when the call did not come from lost-focus handling.
    ''' A value GetInum reads as above 0 moves on to Tzora; zero or unparsable text is selected for
    ''' retyping.
    ''' </summary>
    Public Sub Subqtw(Optional ByVal fromLostFocus As Boolean = False)
        If qtw.Text = "" Then
            If fromLostFocus = False Then
                qtw.Focus()
            End If

        Else


            If Funcs.GetInum(qtw.Text, False) > 0 Then
                Tzora.Focus()
            Else

                qtw.SelectAll()
                qtw.Focus()
            End If


        End If


    End Sub
End Class
