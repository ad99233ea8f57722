' Edits the bar rows ("motot") of a klonas object. On load, each item of klonas_Json.motot is read
' by late binding into a DG row holding a shape number (DRW), bar type, diameter (kot), start
' point, params A01–A03, h1, h2 and quantity (qtw), and read-only length and weight columns are
' computed per row. Each row's Tag holds a RowMeta that caches the params its shape allows; that
' cache drives read-only masking, diagonal painting, Enter navigation and edit cancelling. Most
' change handlers end by chaining UpdateSummaryLabels, ReorderColumns and ApplyParamsMask_AllRows,
' so totals, derived-column order and masks are rebuilt after every edit, add, clone or delete.
' Button2 rebuilds motot from the rows, keeping its array or list type, and closes with OK;
' Button7 closes without writing.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Globalization
Imports System.Drawing.Drawing2D

Public Class Klonas_edit_mototBars

    ''' <summary>
    ''' Index of the row picked by clicking its DRW cell, or -1 when none. CellPainting fills that
    ''' row light blue, and UpdateButtonsForDrwSelection enables Button4 (delete) and Button5
    ''' (clone) only while it is set.
    ''' </summary>
    Private _drwSelectedRowIndex As Integer = -1

#Region "Row metadata (AllowedParams cache) + theming"

    ''' <summary>
    ''' Per-row state kept in DataGridViewRow.Tag. The two colours hold the row's style from before
    ''' the DRW highlight so ClearDrwRowSelection can restore them. AllowedParams is the mask cache:
    ''' Nothing means no mask (all params editable), and an empty set means every param is blocked,
    ''' as IsParamCellBlocked reads it.
    ''' </summary>
    Private Class RowMeta
        ''' <summary>
        ''' Color.Empty doubles as "not captured yet": ApplyDrwRowSelection records originals only
        ''' while both colours are still Empty.
        ''' </summary>
        Public OrigBackColor As Color = Color.Empty
        Public OrigSelectionBackColor As Color = Color.Empty
        Public AllowedParams As HashSet(Of String) = Nothing  ' תקף לשורה הזו
    End Class

    ''' <summary>
    ''' Returns the RowMeta in r.Tag, attaching a new one when absent unless createIfMissing is
    ''' False. Read-only callers (ClearDrwRowSelection, IsParamCellBlocked) pass False so a check
    ''' never adds state. A Tag of any other type counts as absent and is overwritten when creating.
    ''' </summary>
    Private Function GetRowMeta(r As DataGridViewRow, Optional createIfMissing As Boolean = True) As RowMeta
        If r Is Nothing Then Return Nothing
        Dim m = TryCast(r.Tag, RowMeta)
        If m Is Nothing AndAlso createIfMissing Then
            m = New RowMeta()
            r.Tag = m
        End If
        Return m
    End Function
#End Region


    ''' <summary>
    ''' Holds the klonas being edited: Load reads spirala(0) directly and motot through CallByName,
    ''' and Button2 assigns a newly built motot back to it.
    ''' </summary>
    Public klonas_Json As New klonas ' Set by opener
    ''' <summary>
    ''' Length of the current section: lnth + Koz_U + Koz_D of spirala(0), in the same units as the
    ''' params (shown as metres after dividing by 100). CellValidating refuses startpoint + A01
    ''' above it; when it is 0 the check is skipped.
    ''' </summary>
    Public Property TotalklonasLength As Double

    ' Map DRW (number) -> base64 image from TBL_Shapes (NID, IMG_Viw)
    Private Function getShapeimage(drw As String) As String
        ' Looks up the shape with a DataTable.Select filter of "NID=" plus the text and returns
        ' IMG_Viw of the first match as a base64 string. It returns "" when drw is blank or
        ' nothing matches. Text that is not a valid filter operand, or a DBNull image, makes this
        ' throw; GetDrwImageOrNothing catches that and shows no image.
        Dim out As String = ""
        If String.IsNullOrWhiteSpace(drw) Then Return out
        Dim rows = TBL_Shapes.Select("NID=" & drw, "", DataViewRowState.CurrentRows)
        If rows IsNot Nothing AndAlso rows.Length > 0 Then
            out = CStr(rows(0)("IMG_Viw"))
        End If
        Return out
    End Function


    ''' <summary>
    ''' Set while a start-point warning is queued or on screen, so repeated refused validations
    ''' while the user keeps typing raise one message box at a time. It is cleared in the Finally
    ''' after the box closes.
    ''' </summary>
    Private _startA01MsgBusy As Boolean = False

    Dim Shapes As DataTable = TBL_Shapes.Copy


#Region "Form Load & setup"

    ''' <summary>
    ''' Load order matters: the total length is computed first because CellValidating needs it,
    ''' columns must exist before LoadMototFromJson adds rows, and summary, order and masks are
    ''' re-applied once every row is in. Button4 and Button5 start disabled because no DRW row is
    ''' selected yet.
    ''' </summary>
    Private Sub Klonas_edit_mototBars_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Example: lnth 500, Koz_U 40 and Koz_D 40 give 580, and Label1 shows 5.80m in the
            ' current culture's format. Any failure (no spirala entry, a non-numeric value) lands
            ' in the Catch, which sets 0 and so turns the start-point check off.
            TotalklonasLength = CDbl(Me.klonas_Json.spirala(0).lnth) + CDbl(Me.klonas_Json.spirala(0).Koz_U) + CDbl(Me.klonas_Json.spirala(0).Koz_D)
            If Me.Label1 IsNot Nothing Then
                Label1.Text = (TotalklonasLength / 100).ToString("0.00") + "m"
            End If
        Catch
            Me.TotalklonasLength = 0
            If Me.Label1 IsNot Nothing Then
                Label1.Text = "0.00m"
            End If
        End Try

        UpdateButtonsForDrwSelection(False)

        ' Attached with AddHandler rather than Handles, once per Load. The handler blanks zeros,
        ' repaints kot validity and restores DRW images at display time only, without changing
        ' cell values.
        AddHandler DG.CellFormatting, AddressOf DG_CellFormatting_ZeroAsEmpty
        SetupDGColumns()
        LoadMototFromJson()
        UpdateSummaryLabels()
        ReorderColumns()
        ApplyParamsMask_AllRows()
        SetDerivedColumnsGreen()

        ' BeginInvoke queues the styling to run after Load returns and pending messages are
        ' processed, so the green bold style is applied once more after the first layout. The cast
        ' to Action is needed because BeginInvoke takes a Delegate.
        Me.BeginInvoke(CType(Sub()
                                 SetDerivedColumnsGreen()
                                 DG.Refresh()
                             End Sub, Action))

    End Sub

    ''' <summary>
    ''' Rebuilds every column in a fixed order. Numeric text columns carry their decimal count in
    ''' Tag (0 integer, 1 one decimal). CellValidating and CellEndEdit treat a Tag that converts to
    ''' Integer as the mark of a numeric column, so DRW, barzeltyp and the derived columns, which
    ''' have no Tag, skip numeric checks.
    ''' </summary>
    Private Sub SetupDGColumns()
        If DG Is Nothing Then Exit Sub
        ' SuspendLayout is paired with ResumeLayout in the Finally so layout resumes even if
        ' adding a column throws.
        DG.SuspendLayout()
        Try

            DG.AutoGenerateColumns = False
            DG.Columns.Clear()

            ' Behavior
            DG.AllowUserToAddRows = False
            ' Users cannot add rows directly; rows come only from LoadMototFromJson, Button3 and
            ' Button5, so the IsNewRow checks throughout rarely apply. Deleting by keyboard is
            ' allowed alongside Button4.
            DG.AllowUserToDeleteRows = True
            DG.RowHeadersVisible = False
            DG.MultiSelect = False
            DG.SelectionMode = DataGridViewSelectionMode.CellSelect
            ' With EditOnEnter the editor opens whenever a cell becomes current, so the three
            ' EditingControlShowing handlers run on each move and re-attach their key filters.
            DG.EditMode = DataGridViewEditMode.EditOnEnter
            ' Rows are a fixed 50 pixels high with no auto sizing, and the stretched DRW image
            ' fills that height.
            DG.RowTemplate.Height = 50
            DG.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            DG.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None

            ' Default cell style (global)
            With DG.DefaultCellStyle
                .Alignment = DataGridViewContentAlignment.MiddleRight
                .WrapMode = DataGridViewTriState.[False]
                .Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
                .Font = New Font("Segoe UI", 18.5F, FontStyle.Regular)
            End With

            ' Header style
            With DG.ColumnHeadersDefaultCellStyle

                .Alignment = DataGridViewContentAlignment.MiddleCenter
                .Font = New Font("Segoe UI", 16.0F, FontStyle.Bold)
            End With

            ' DRW (image) — ReadOnly so we can intercept double-click and handle images
            Dim colDRW As New DataGridViewImageColumn() With {
                .Name = "DRW",
                .HeaderText = "צורה",
                .ImageLayout = DataGridViewImageCellLayout.Stretch,
                .Width = 100,
                .ReadOnly = True
            }
            ' The DRW column is read-only, so its number is changed only by double-click
            ' (InputBox) or set by Button3. The number itself lives in the cell's Tag, and the
            ' Value holds only the image.
            DG.Columns.Add(colDRW)

            ' barzeltyp (combo)
            Dim colBarzelTyp As New DataGridViewComboBoxColumn() With {
                .CellTemplate = New ValueTextComboCell,
                .Name = "barzeltyp",
                .HeaderText = "סוג",
                .Width = 120,
                .DisplayStyle = DataGridViewComboBoxDisplayStyle.DropDownButton,
                .FlatStyle = FlatStyle.Flat
            }
            colBarzelTyp.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            colBarzelTyp.DefaultCellStyle.WrapMode = DataGridViewTriState.[False]
            colBarzelTyp.DefaultCellStyle.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
            ' The combo's items come from this table. ValueMember is the Integer column, so the
            ' cell Value stored for barzeltyp is 1 or 2, which RecalcDerivedForRow and
            ' ValidateKotForRow read as the bar type.
            Dim dt As New DataTable()
            dt.Columns.Add("Value", GetType(Integer))
            dt.Columns.Add("Text", GetType(String))
            dt.Rows.Add(1, "חלק")
            dt.Rows.Add(2, "מצולע")
            colBarzelTyp.DataSource = dt
            colBarzelTyp.ValueMember = "Value"
            colBarzelTyp.DisplayMember = "Text"
            DG.Columns.Add(colBarzelTyp)

            ' (1) קוטר — 1 decimal
            DG.Columns.Add(MakeNumericTextColumn("kot", "קוטר", 80, 1))

            ' (2) דלג U — 0 decimals
            DG.Columns.Add(MakeNumericTextColumn("startpoint", "דלג U", 90, 0))

            ' (3)-(7) Params — 0 decimals
            DG.Columns.Add(MakeNumericTextColumn("A01", "A01", 70, 0))
            DG.Columns.Add(MakeNumericTextColumn("A02", "A02", 70, 0))
            DG.Columns.Add(MakeNumericTextColumn("A03", "A03", 70, 0))
            DG.Columns.Add(MakeNumericTextColumn("h1", "h1", 70, 0))
            DG.Columns.Add(MakeNumericTextColumn("h2", "h2", 70, 0))

            ' qtw — 0 decimals
            DG.Columns.Add(MakeNumericTextColumn("qtw", "כמות", 70, 0))


            ' derived (ReadOnly)
            Dim lnthCol As New DataGridViewTextBoxColumn() With {
            .Name = "lnth",
            .HeaderText = "אורך ∑",
            .Width = 130,
            .ReadOnly = True,
            .SortMode = DataGridViewColumnSortMode.NotSortable
        }
            ' The derived columns are read-only, unsortable and have no Tag. RecalcDerivedForRow
            ' writes them as text with an "m" or "kg" suffix, which ParseNumberFromCell strips
            ' when totalling.
            lnthCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            lnthCol.DefaultCellStyle.BackColor = Color.LightGray
            DG.Columns.Add(lnthCol)

            Dim meshCol As New DataGridViewTextBoxColumn() With {
            .Name = "mesh",
            .HeaderText = "יח' ∑",
            .Width = 130,
            .ReadOnly = True,
            .SortMode = DataGridViewColumnSortMode.NotSortable
        }
            meshCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            meshCol.DefaultCellStyle.BackColor = Color.LightGray
            DG.Columns.Add(meshCol)

            Dim meshallCol As New DataGridViewTextBoxColumn() With {
            .Name = "meshall",
            .HeaderText = "משקל ∑",
            .Width = 130,
            .ReadOnly = True,
            .SortMode = DataGridViewColumnSortMode.NotSortable
        }
            meshallCol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            meshallCol.DefaultCellStyle.BackColor = Color.LightGray
            DG.Columns.Add(meshallCol)
        Finally
            DG.ResumeLayout()
        End Try

    End Sub

    ''' <summary>
    ''' Builds a centred, unsortable text column whose Tag stores the decimal count. That Tag is the
    ''' only thing that marks a column for numeric validation and normalisation.
    ''' </summary>
    Private Function MakeNumericTextColumn(name As String, header As String, width As Integer, decimals As Integer) As DataGridViewTextBoxColumn
        Dim c As New DataGridViewTextBoxColumn() With {
            .Name = name,
            .HeaderText = header,
            .Width = width,
            .SortMode = DataGridViewColumnSortMode.NotSortable
        }
        c.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        c.Tag = decimals
        Return c
    End Function
#End Region

#Region "Load from JSON (klonas_Json.motot)"

    ''' <summary>
    ''' Rebuilds all rows from klonas_Json.motot. The list is fetched with CallByName, and each
    ''' item's members are read by name through SafeGetString and its wrappers. Any enumerable of
    ''' any item type therefore works, and a missing member reads as "" or 0. If motot is missing or
    ''' not enumerable, DG stays empty.
    ''' </summary>
    Private Sub LoadMototFromJson()
        If DG Is Nothing Then Exit Sub
        ' Clearing first, then refreshing labels, order and masks, leaves zeroed totals even when
        ' the load exits early.
        DG.Rows.Clear()
        UpdateSummaryLabels()
        ReorderColumns()
        ApplyParamsMask_AllRows()

        Dim objMotot As Object = Nothing
        Try
            ' CallByName throws when klonas_Json has no readable motot; that case is treated as
            ' nothing to load.
            objMotot = CallByName(klonas_Json, "motot", CallType.Get)
        Catch
            objMotot = Nothing
        End Try

        Dim ien As System.Collections.IEnumerable = TryCast(objMotot, System.Collections.IEnumerable)
        If ien Is Nothing Then Exit Sub

        For Each item In ien
            Dim idx As Integer = DG.Rows.Add()
            Dim row As DataGridViewRow = DG.Rows(idx)

            ' text/numeric cells using normalized names
            Dim drwText As String = SafeGetString(item, "DRW")
            ' The shape number is read as "DRW" and, when that is empty, again as "drw", since
            ' SafeGetString returns "" for a missing member.
            If drwText = "" Then drwText = SafeGetString(item, "drw")
            If drwText <> "" Then
                ' Rows without a shape number keep a Nothing Tag, which leaves their params
                ' unmasked and makes Button2 skip them on save.
                row.Cells("DRW").Tag = drwText
                ' The image is for display only; it is Nothing when the shape has no usable image.
                row.Cells("DRW").Value = GetDrwImageOrNothing(drwText)
            End If
            row.Cells("barzeltyp").Value = SafeGetInt(item, "barzeltyp")
            ' Missing or unparsable members load as 0, which CellFormatting then shows as blank in
            ' the numeric columns.
            row.Cells("kot").Value = SafeGetDouble(item, "kot")
            row.Cells("startpoint").Value = SafeGetInt(item, "startpoint")

            row.Cells("A01").Value = SafeGetInt(item, "A01")
            row.Cells("A02").Value = SafeGetInt(item, "A02")
            row.Cells("A03").Value = SafeGetInt(item, "A03")
            row.Cells("h1").Value = SafeGetInt(item, "h1")
            row.Cells("h2").Value = SafeGetInt(item, "h2")
            row.Cells("qtw").Value = SafeGetInt(item, "qtw")

            ' Compute derived fields from loaded params
            RecalcDerivedForRow(row)
        Next
        ' Final pass so the last loaded row is masked and every row's derived cells get the green
        ' bold style, which is set per cell.
        ApplyParamsMask_AllRows()
        SetDerivedColumnsGreen()
        DG.Invalidate()
    End Sub

    ' Recalc derived columns from A01..A03 and qtw, including weight using Funcs.GetMeshkalfot1MLong
    Private Sub RecalcDerivedForRow(r As DataGridViewRow)
        ' Example: A01 100, A02 50, A03 30 and qtw 2 give a piece of 1.80 and lnth "3.60m". With a
        ' factor f from GetMeshkalfot1MLong, the mesh cell shows f × 1.80 as "kg" and meshall
        ' shows twice that. Nothing and new rows exit without writing.
        If r Is Nothing OrElse r.IsNewRow Then Exit Sub


        ' Collect values
        Dim A01 As Integer = SafeCellInt(r, "A01")
        Dim A02 As Integer = SafeCellInt(r, "A02")
        Dim A03 As Integer = SafeCellInt(r, "A03")
        Dim qtw As Integer = SafeCellInt(r, "qtw")
        ' A quantity of 0, blank or unparsable counts as 1, the same rule Button2 applies when
        ' saving.
        If qtw <= 0 Then qtw = 1
        Dim kotA As Double = SafeCellDouble(r, "kot") ' diameter
        Dim btype As Integer = SafeCellInt(r, "barzeltyp") ' 1 = smooth, 2 = ribbed

        ' 1) lengths
        Dim lengthM As Double = ((CDbl(A01) + CDbl(A02) + A03) / 100.0) ' to meters
        Dim totLengthM As Double = lengthM * qtw
        ' InvariantCulture fixes "." as the separator so ParseNumberFromCell can read the value
        ' back after stripping the suffix.
        Dim lnthStr As String = totLengthM.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture) + "m"

        ' 2) weight per piece and total
        Dim meshPerM As Double = 0
        ' Weight needs bar type 1 or 2, a positive diameter and a positive length. Otherwise, or
        ' if GetMeshkalfot1MLong throws, the piece weight is 0 and both weight cells show
        ' "0.00kg". The mesh value is that function's result times the piece length in metres.
        If (btype = 1 OrElse btype = 2) AndAlso kotA > 0 AndAlso lengthM > 0 Then
            Try
                meshPerM = Funcs.GetMeshkalfot1MLong(btype, kotA) * lengthM
            Catch
                meshPerM = 0
            End Try
        Else
            meshPerM = 0
        End If
        Dim meshStr As String = meshPerM.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture) + "kg"

        Dim meshAll As Double = meshPerM * qtw
        Dim meshallStr As String = meshAll.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture) + "kg"

        ' write
        If DG.Columns.Contains("lnth") Then r.Cells("lnth").Value = lnthStr
        If DG.Columns.Contains("mesh") Then r.Cells("mesh").Value = meshStr
        If DG.Columns.Contains("meshall") Then r.Cells("meshall").Value = meshallStr
        ' Recalculation ends by refreshing totals, column order and all masks, so callers need not
        ' do it.
        UpdateSummaryLabels()
        ReorderColumns()
        ApplyParamsMask_AllRows()
    End Sub

    ''' <summary>
    ''' Reads a cell as an Integer using InvariantCulture. Nothing, text such as "12.5" or "", and
    ''' an unknown column (Cells throws, caught) all give 0.
    ''' </summary>
    Private Function SafeCellInt(r As DataGridViewRow, colName As String) As Integer
        Try
            If r.Cells(colName) Is Nothing OrElse r.Cells(colName).Value Is Nothing Then Return 0
            Dim s As String = r.Cells(colName).Value.ToString().Trim()
            Dim v As Integer
            If Integer.TryParse(s, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, v) Then Return v
        Catch
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Double counterpart of SafeCellInt with NumberStyles.Float and InvariantCulture, so "12.5"
    ''' reads 12.5 while "12,5" reads 0.
    ''' </summary>
    Private Function SafeCellDouble(r As DataGridViewRow, colName As String) As Double
        Try
            If r.Cells(colName) Is Nothing OrElse r.Cells(colName).Value Is Nothing Then Return 0
            Dim s As String = r.Cells(colName).Value.ToString().Trim()
            Dim v As Double
            If Double.TryParse(s, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, v) Then Return v
        Catch
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Chains getShapeimage, Base64ToImage and ScaleImageQuarter. The decoded image is disposed by
    ''' Using after the copy is made, so the caller owns only the returned bitmap. The result is
    ''' Nothing when there is no base64 text or it does not decode.
    ''' </summary>
    Private Function GetDrwImageOrNothing(drw As String) As System.Drawing.Image
        Dim b64 As String = ""
        Try
            b64 = getShapeimage(drw)
        Catch
            b64 = ""
        End Try
        If String.IsNullOrWhiteSpace(b64) Then
            Return Nothing
        End If
        Dim img As Image = Base64ToImage(b64)
        If img Is Nothing Then Return Nothing
        Using img
            Return ScaleImageQuarter(img)
        End Using
    End Function
    ''' <summary>
    ''' Draws src into a new bitmap of the same pixel size and resolution. Floor on an Integer width
    ''' changes nothing, and Max keeps each side at least 1. The result no longer depends on src, so
    ''' the caller can dispose src.
    ''' </summary>
    Private Function ScaleImageQuarter(src As Image) As Image
        If src Is Nothing Then Return Nothing
        Dim w As Integer = Math.Max(1, CInt(Math.Floor(src.Width)))
        Dim h As Integer = Math.Max(1, CInt(Math.Floor(src.Height)))
        Dim bmp As New Bitmap(w, h)
        bmp.SetResolution(src.HorizontalResolution, src.VerticalResolution)
        Using g As Graphics = Graphics.FromImage(bmp)
            ' SourceCopy writes source pixels, alpha included, instead of blending them onto the
            ' new bitmap's blank pixels.
            g.CompositingMode = Drawing2D.CompositingMode.SourceCopy
            g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
            g.DrawImage(src, New Rectangle(0, 0, w, h))
        End Using
        Return bmp
    End Function

    ''' <summary>
    ''' Decodes base64 into an Image. A "data:" prefix is dropped up to the first comma, and decode
    ''' or image-format errors return Nothing. The Clone is returned so the result outlives the
    ''' stream and the loaded image, both of which the Using blocks dispose.
    ''' </summary>
    Private Function Base64ToImage(b64 As String) As Image
        Try
            Dim s As String = b64.Trim()
            If s.StartsWith("data:", StringComparison.OrdinalIgnoreCase) Then
                Dim commaIdx As Integer = s.IndexOf(","c)
                ' When the comma is the last character the prefix is kept, FromBase64String
                ' throws, and the result is Nothing.
                If commaIdx >= 0 AndAlso commaIdx < s.Length - 1 Then
                    s = s.Substring(commaIdx + 1)
                End If
            End If
            Dim bytes As Byte() = Convert.FromBase64String(s)
            Using ms As New IO.MemoryStream(bytes)
                Using img As Image = Image.FromStream(ms)
                    Return CType(img.Clone(), Image)
                End Using
            End Using
        Catch
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Draws src stretched into a new w by h bitmap with the same quality settings as
    ''' ScaleImageQuarter. A width or height of 0 or less makes the Bitmap constructor throw.
    ''' </summary>
    Private Function ResizeImageHighQuality(src As Image, w As Integer, h As Integer) As Image
        If src Is Nothing Then Return Nothing
        Dim bmp As New Bitmap(w, h)
        bmp.SetResolution(src.HorizontalResolution, src.VerticalResolution)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.CompositingMode = Drawing2D.CompositingMode.SourceCopy
            g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
            g.DrawImage(src, New Rectangle(0, 0, w, h))
        End Using
        Return bmp
    End Function
    ''' <summary>
    ''' Display-time formatting for DG, wired in Load. It repaints kot validity for barzeltyp and
    ''' kot cells, shows zeros as blank in the numeric columns, and supplies a DRW image from the
    ''' Tag when the cell has none. It sets only e.Value, so stored values are unchanged and
    ''' SafeCellInt still reads 0.
    ''' </summary>
    Private Sub DG_CellFormatting_ZeroAsEmpty(sender As Object, e As DataGridViewCellFormattingEventArgs)
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub


        ' 2) Zero as Empty for param columns (and kot)
        Dim colNameForBlank As String = DG.Columns(e.ColumnIndex).Name ' exists on all branches
        ' Re-validate kot on any change related to kot or barzeltyp
        If colNameForBlank = "barzeltyp" Then
            ' CellFormatting runs whenever these cells paint, so this kot check repeats on every
            ' repaint. From the barzeltyp cell, an invalid pair only paints kot.
            ValidateKotForRow(DG.Rows(e.RowIndex), False)
        ElseIf colNameForBlank = "kot" Then
            ValidateKotForRow(DG.Rows(e.RowIndex), False)
        End If

        Select Case colNameForBlank
            ' Example: a qtw of 0 or a kot of "0.0" displays blank, while 5 displays as is. The
            ' text is tried in the current culture first, then InvariantCulture; text that parses
            ' in neither is left unformatted.
            Case "kot", "A01", "A02", "A03", "h1", "h2", "qtw"
                If e.Value IsNot Nothing AndAlso Not (TypeOf e.Value Is DBNull) Then
                    Dim d As Double
                    If Double.TryParse(e.Value.ToString(), Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, d) _
           OrElse Double.TryParse(e.Value.ToString(), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, d) Then
                        If d = 0 Then
                            ' Exiting here is enough because only the DRW column needs the steps
                            ' below.
                            e.Value = ""
                            e.FormattingApplied = True
                            Exit Sub
                        End If
                    End If
                End If
        End Select


        ' 3) Image placeholder last (since we may exit early)
        If colNameForBlank <> "DRW" Then Exit Sub

        Dim r As DataGridViewRow = DG.Rows(e.RowIndex)
        If r Is Nothing Then Exit Sub

        ' A new-row cell with no value shows the addrow resource image; a failure loading it is
        ' ignored.
        If r.IsNewRow Then
            If e.Value Is Nothing Then
                Try
                    e.Value = My.Resources.addrow  ' image placeholder
                    e.FormattingApplied = True
                Catch
                End Try
            End If
            Exit Sub
        End If

        ' When the image is missing but the Tag holds a shape number, a fresh image is built for
        ' this paint only and not stored in the cell, so it is rebuilt on each formatting pass.
        If e.Value Is Nothing OrElse TypeOf e.Value Is DBNull Then
            If r.Cells("DRW").Tag IsNot Nothing Then
                Dim drwText As String = CStr(r.Cells("DRW").Tag)
                Dim img As System.Drawing.Image = GetDrwImageOrNothing(drwText)
                If img IsNot Nothing Then
                    e.Value = img
                    e.FormattingApplied = True
                End If
            End If
        End If
    End Sub


#End Region
#Region "Cell interactions: DRW, enter-commit, key navigation, masks"

    ''' <summary>
    ''' Double-clicking a DRW cell asks for a new shape number. Cancel or blank input (InputBox
    ''' returns "" for both) and non-integers change nothing. Otherwise the Tag gets the integer in
    ''' invariant form (" 007 " becomes "7"), the image is reloaded and the row's mask is rebuilt.
    ''' Values already typed in params the new shape blocks are kept.
    ''' </summary>
    Private Sub DG_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DG.CellDoubleClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        If DG.Columns(e.ColumnIndex).Name <> "DRW" Then Exit Sub

        Dim r As DataGridViewRow = DG.Rows(e.RowIndex)
        ' A new row has no shape to change, so focus goes to editing barzeltyp instead.
        If r Is Nothing OrElse r.IsNewRow Then
            DG.CurrentCell = DG.Rows(e.RowIndex).Cells("barzeltyp")
            DG.BeginEdit(True)
            Exit Sub
        End If
        Dim currentDrw As String = ""
        If r.Cells("DRW").Tag IsNot Nothing Then currentDrw = CStr(r.Cells("DRW").Tag)
        Dim input As String = InputBox("Enter DRW number:", "DRW", currentDrw)
        input = input.Trim()
        If input = "" Then Exit Sub

        Dim newDrw As Integer
        If Not Integer.TryParse(input, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, newDrw) Then
            Exit Sub
        End If

        r.Cells("DRW").Tag = newDrw.ToString(System.Globalization.CultureInfo.InvariantCulture)
        r.Cells("DRW").Value = GetDrwImageOrNothing(newDrw.ToString(System.Globalization.CultureInfo.InvariantCulture))
        ApplyParamsMaskForRow(r)
    End Sub


    ' --- Inline validation: allow empty or valid numbers ---
    Private Sub DG_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DG.CellValidating
        ' Runs before a typed value is committed. Only text columns whose Tag converts to an
        ' Integer are checked, blank text is always accepted, and setting e.Cancel keeps the focus
        ' in the cell. Example: in an integer column "12.5" is refused; in kot (one decimal)
        ' "12.5" passes but "12,5" is refused, since parsing uses InvariantCulture.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

        Dim col = DG.Columns(e.ColumnIndex)
        If col Is Nothing Then Exit Sub

        ' נמרוט בדיוק במה שכתוב ב-Tag בכל עמודה טקסט: Tag = דיוק (0 = שלם, 1 = עשרוני)
        Dim decimals As Integer? = Nothing
        If TypeOf col Is DataGridViewTextBoxColumn AndAlso col.Tag IsNot Nothing Then
            Try
                ' A Tag that does not convert to Integer throws here, and the column is then
                ' treated as non-numeric.
                decimals = CInt(col.Tag)
            Catch
                decimals = Nothing
            End Try
        End If
        If decimals Is Nothing Then Exit Sub

        Dim txt As String = ""
        If e.FormattedValue IsNot Nothing Then txt = e.FormattedValue.ToString()
        txt = txt.Trim()
        If txt = "" Then Exit Sub

        If decimals.Value = 0 Then
            Dim iv As Integer
            If Not Integer.TryParse(txt, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, iv) Then
                e.Cancel = True
                Exit Sub
            End If
        Else
            Dim dv As Double
            If Not Double.TryParse(txt, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, dv) Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Backstop: while typing (before leaving the cell), if startpoint+A01>Total, cancel
        Select Case col.Name
            Case "startpoint", "A01"
                ' The cap applies only when the total length is known (above 0). Example with a
                ' total of 580: startpoint 500 committed and A01 typed as 100 give 600, so the
                ' cell turns pink, the edit is refused and a warning is queued. Typing 80 instead
                ' gives 580, which passes and clears the pink on both cells.
                If TotalklonasLength > 0 Then
                    Dim rEdit As DataGridViewRow = DG.Rows(e.RowIndex)
                    If rEdit IsNot Nothing AndAlso Not rEdit.IsNewRow Then
                        If DG.Columns.Contains("startpoint") AndAlso DG.Columns.Contains("A01") Then
                            Dim sp As Integer = 0
                            Dim a1 As Integer = 0
                            If col.Name = "startpoint" Then
                                ' The typed text is used for the cell being edited and the
                                ' committed Value for the other one. A failed parse leaves 0, so a
                                ' blank partner adds nothing.
                                Integer.TryParse(txt, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, sp)
                                Integer.TryParse(If(rEdit.Cells("A01").Value, "").ToString().Trim(), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, a1)
                            Else
                                Integer.TryParse(If(rEdit.Cells("startpoint").Value, "").ToString().Trim(), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, sp)
                                Integer.TryParse(txt, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, a1)
                            End If

                            Dim overCap As Boolean = ((CDbl(sp) + CDbl(a1)) > TotalklonasLength)
                            Dim pink As Color = Color.LightPink

                            Dim activeCell As DataGridViewCell = rEdit.Cells(col.Name)
                            If overCap Then
                                activeCell.Style.BackColor = pink     ' immediate paint while editing
                                e.Cancel = True                    ' prevent committing invalid value
                                ' The message box is posted with BeginInvoke so it appears after
                                ' validation has returned, and only when none is already pending;
                                ' without the flag each refused attempt would queue another box.
                                If Not _startA01MsgBusy AndAlso DG.IsHandleCreated Then
                                    _startA01MsgBusy = True
                                    DG.BeginInvoke(CType(Sub()
                                                             Try
                                                                 MessageBox.Show(
                                "נקודת התחלה + אורך מוט יותר גדול מקטע הקלונס",
                                "שגיאה", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                             Finally
                                                                 _startA01MsgBusy = False
                                                             End Try
                                                         End Sub, MethodInvoker))
                                End If
                            Else
                                ' Only an exact LightPink is cleared, so MistyRose set by
                                ' ValidateRangesForCell on these cells survives.
                                Dim spCell As DataGridViewCell = rEdit.Cells("startpoint")
                                Dim a01Cell As DataGridViewCell = rEdit.Cells("A01")
                                If spCell IsNot Nothing AndAlso spCell.Style.BackColor = pink Then spCell.Style.BackColor = Color.Empty
                                If a01Cell IsNot Nothing AndAlso a01Cell.Style.BackColor = pink Then a01Cell.Style.BackColor = Color.Empty
                            End If
                        End If
                    End If
                End If
        End Select
    End Sub


    ' normalize the committed value, validate ranges and recalc derived columns
    Private Sub DG_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DG.CellEndEdit
        ' Runs after a value is committed. It rewrites numeric text in a fixed form: integers with
        ' no decimals (" 007" becomes "7") and kot with one decimal ("12.34" becomes "12.3"). It
        ' then re-checks the column's range, refocusing on failure, and recalculates the derived
        ' columns when a column that feeds them changed.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

        Dim col = DG.Columns(e.ColumnIndex)
        ' Only columns given a Tag by MakeNumericTextColumn get past this check, and a Tag that
        ' does not convert to Integer exits just below.
        If col Is Nothing OrElse col.Tag Is Nothing Then Exit Sub

        Dim decimals As Integer
        Try
            decimals = CInt(col.Tag)
        Catch
            Exit Sub
        End Try


        Dim c = DG.Rows(e.RowIndex).Cells(e.ColumnIndex)
        If c Is Nothing Then Exit Sub

        Dim s As String = If(c.Value, "").ToString().Trim()
        ' An emptied cell is not normalised, but the range check and recalc still run for it.

        If decimals = 0 Then
            Dim v As Integer
            ' Text that does not parse is left as typed; CellValidating normally refuses such text
            ' before it reaches here.
            If Integer.TryParse(s, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, v) Then
                c.Value = v.ToString("0", Globalization.CultureInfo.InvariantCulture)
            End If
        Else
            Dim d As Double
            If Double.TryParse(s, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then
                c.Value = d.ToString("0.0", Globalization.CultureInfo.InvariantCulture)

            End If
        End If

        Dim colName = DG.Columns(e.ColumnIndex).Name

        ' focusIfInvalid is True here, so an out-of-range value sends the user back into the cell.
        ValidateRangesForCell(e.RowIndex, colName, True)

        ' startpoint, h1 and h2 do not feed length or weight, so they skip the recalculation.
        Select Case colName
            Case "A01", "A02", "A03", "kot", "barzeltyp", "qtw"
                RecalcDerivedForRow(DG.Rows(e.RowIndex))
        End Select
    End Sub

    ''' <summary>
    ''' Reads a member by name with late binding. Nothing, a missing member or any exception gives
    ''' "", which SafeGetInt and SafeGetDouble then turn into 0.
    ''' </summary>
    Private Function SafeGetString(obj As Object, propName As String) As String
        If obj Is Nothing Then Return ""
        Try
            Dim v = CallByName(obj, propName, CallType.Get)
            If v Is Nothing Then Return ""
            Return v.ToString()
        Catch
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Parses with InvariantCulture integer rules, so "12" gives 12 while "12.0" or "" give 0.
    ''' </summary>
    Private Function SafeGetInt(obj As Object, propName As String) As Integer
        Dim s = SafeGetString(obj, propName)
        Dim i As Integer
        If Integer.TryParse(s, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, i) Then Return i
        Return 0
    End Function

    ''' <summary>
    ''' Parses with NumberStyles.Float and InvariantCulture; unparsable text gives 0.
    ''' </summary>
    Private Function SafeGetDouble(obj As Object, propName As String) As Double
        Dim s = SafeGetString(obj, propName)
        Dim d As Double
        If Double.TryParse(s, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then Return d
        Return 0
    End Function
    ''' <summary>
    ''' Converts a cell value to Double with the current culture's default parsing. Nothing, DBNull,
    ''' blank and unparsable text give 0.
    ''' </summary>
    Private Function CellToDouble(val As Object) As Double
        If val Is Nothing OrElse val Is DBNull.Value Then Return 0
        Dim s As String = val.ToString().Trim()
        If s = "" Then Return 0
        Dim d As Double
        If Double.TryParse(s, d) Then Return d
        Return 0
    End Function

    ''' <summary>
    ''' Integer counterpart of CellToDouble, with the same fallbacks to 0.
    ''' </summary>
    Private Function CellToInt(val As Object) As Integer
        If val Is Nothing OrElse val Is DBNull.Value Then Return 0
        Dim s As String = val.ToString().Trim()
        If s = "" Then Return 0
        Dim i As Integer
        If Integer.TryParse(s, i) Then Return i
        Return 0
    End Function

    ''' <summary>
    ''' Stores "" for a zero and the Double otherwise, after checking the column exists.
    ''' </summary>
    Private Sub SetZeroAsEmpty(r As DataGridViewRow, colName As String, value As Double)
        If Not DG.Columns.Contains(colName) Then Exit Sub
        If value = 0 Then
            r.Cells(colName).Value = ""
        Else
            r.Cells(colName).Value = value
        End If
    End Sub

    ' Validate kot against Funcs.CheckBarzelType(barzeltype, kot)
    ' If invalid: paint the cell and optionally move focus to kot (for editing)
    Private Sub ValidateKotForRow(r As DataGridViewRow, Optional focusIfInvalid As Boolean = False)
        ' Parses bar type and diameter with the current culture's default rules; unparsable values
        ' stay 0 and are passed to CheckBarzelType as such. A valid pair resets kot to DG's
        ' default background, and an invalid one paints it MistyRose.
        If r Is Nothing OrElse r.IsNewRow Then Exit Sub
        If DG Is Nothing Then Exit Sub
        If Not DG.Columns.Contains("barzeltyp") OrElse Not DG.Columns.Contains("kot") Then Exit Sub

        Dim bt As Integer = 0
        Dim kv As Double = 0
        Integer.TryParse(If(r.Cells("barzeltyp").Value, "").ToString(), bt)
        Double.TryParse(If(r.Cells("kot").Value, "").ToString(), kv)
        Dim ok As Boolean = True
        Try
            ok = Funcs.CheckBarzelType(bt, kv)
        Catch
            ok = True  ' fail-open to input
        End Try

        Dim kotCell As DataGridViewCell = r.Cells("kot")
        If ok Then

            ' Resetting to the default background also removes any colour another check left on
            ' kot.
            kotCell.Style.BackColor = DG.DefaultCellStyle.BackColor
        Else


            kotCell.Style.BackColor = Color.MistyRose

            ' Focus is moved with BeginInvoke after the current event returns, since changing
            ' CurrentCell from inside a DataGridView event can raise a reentrancy
            ' InvalidOperationException.
            If focusIfInvalid AndAlso DG.IsHandleCreated Then
                DG.BeginInvoke(CType(Sub()
                                         Try
                                             If DG.CurrentCell IsNot kotCell Then DG.CurrentCell = kotCell
                                             DG.BeginEdit(True)
                                         Catch
                                         End Try
                                     End Sub, MethodInvoker))
            End If
        End If
    End Sub


    ''' <summary>
    ''' Commits and ends the edit as soon as the current cell becomes dirty, whatever the column
    ''' type, so a combo choice reaches the cell Value and CellEndEdit at once.
    ''' </summary>
    Private Sub DG_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DG.CurrentCellDirtyStateChanged
        ' Ensure combo box selection triggers an immediate commit
        If DG.IsCurrentCellDirty Then
            DG.CommitEdit(DataGridViewDataErrorContexts.Commit)
            DG.EndEdit()
        End If
    End Sub

    ''' <summary>
    ''' DataGridView reuses its editing controls, so the handler is removed before being added to
    ''' avoid stacking one subscription per edit.
    ''' </summary>
    Private Sub DG_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DG.EditingControlShowing
        ' Existing logic for 'barzeltyp' combo
        If DG.CurrentCell Is Nothing Then Exit Sub
        Dim colName As String = DG.Columns(DG.CurrentCell.ColumnIndex).Name
        If colName = "barzeltyp" Then
            Dim combo As DataGridViewComboBoxEditingControl = TryCast(e.Control, DataGridViewComboBoxEditingControl)
            If combo IsNot Nothing Then

                RemoveHandler combo.SelectionChangeCommitted, AddressOf Barzeltyp_SelectionCommitted
                AddHandler combo.SelectionChangeCommitted, AddressOf Barzeltyp_SelectionCommitted
            End If
        End If
    End Sub

    ''' <summary>
    ''' Commits when the user picks an item from the open list; errors while ending the edit are
    ''' ignored.
    ''' </summary>
    Private Sub Barzeltyp_SelectionCommitted(sender As Object, e As EventArgs)
        Try
            DG.CommitEdit(DataGridViewDataErrorContexts.Commit)
            DG.EndEdit()
        Catch
        End Try
    End Sub
#End Region

#Region "Enter navigation"

    ''' <summary>
    ''' Handles Enter when DG has focus without an open editor. When HandleEnterNavigation reports
    ''' it moved, the key is suppressed so DG's own Enter behaviour does not also run.
    ''' </summary>
    Private Sub DG_KeyDown(sender As Object, e As KeyEventArgs) Handles DG.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If HandleEnterNavigation() Then
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' One of three EditingControlShowing handlers. It hooks Enter on the editor of the numeric
    ''' columns and unhooks it otherwise, removing first because the editor control is reused
    ''' between cells.
    ''' </summary>
    Private Sub DG_EditingControlShowing_Nav(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DG.EditingControlShowing
        ' Handle ENTER on the active editor textbox for navigable cells
        If DG.CurrentCell Is Nothing Then Exit Sub
        Dim colName As String = DG.Columns(DG.CurrentCell.ColumnIndex).Name
        If colName = "kot" OrElse colName = "startpoint" OrElse colName = "A01" OrElse colName = "A02" OrElse colName = "A03" OrElse colName = "h1" OrElse colName = "h2" OrElse colName = "qtw" Then

            RemoveHandler e.Control.KeyDown, AddressOf NavEditControl_KeyDown
            AddHandler e.Control.KeyDown, AddressOf NavEditControl_KeyDown
        Else
            RemoveHandler e.Control.KeyDown, AddressOf NavEditControl_KeyDown
        End If
    End Sub

    ''' <summary>
    ''' Same Enter handling as DG_KeyDown, for key presses that reach the open editor.
    ''' </summary>
    Private Sub NavEditControl_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If HandleEnterNavigation() Then
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Intercepts Enter at form level before DG or its editor see it, so the custom navigation runs
    ''' even while an editor is open. Returning True stops further processing; when
    ''' HandleEnterNavigation returns False or throws, normal processing continues.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Enter Then
            Try

                If DG IsNot Nothing AndAlso (DG.Focused OrElse TypeOf Me.ActiveControl Is DataGridView OrElse TypeOf Me.ActiveControl Is DataGridViewTextBoxEditingControl OrElse TypeOf Me.ActiveControl Is DataGridViewComboBoxEditingControl) Then
                    If HandleEnterNavigation() Then Return True
                End If
            Catch
            End Try
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ' Enter: qtw moves to the next row's kot; params move in order, skipping blocked ones
    Private Function HandleEnterNavigation() As Boolean

        ' Returns True when it handled Enter. It commits the edit, refreshes the row's mask, then
        ' picks a target: from qtw, the next row's kot; from a param, the next allowed entry in
        ' path; from any other column, the next visible column by ColumnIndex (not DisplayIndex).
        ' Example: in A01 with a shape allowing only A01 and h1, A02 and A03 are blocked, so Enter
        ' goes to h1.
        If DG Is Nothing OrElse DG.CurrentCell Is Nothing Then Return False
        Dim rowIndex As Integer = DG.CurrentCell.RowIndex
        If rowIndex < 0 OrElse rowIndex >= DG.Rows.Count Then Return False
        If DG.Rows(rowIndex).IsNewRow Then Return False


        Dim currentName As String = DG.Columns(DG.CurrentCell.ColumnIndex).Name
        Try
            ' Committing first lets CellEndEdit normalise and recalculate before the mask refresh
            ' and the move; failures are ignored so navigation still proceeds.
            DG.CommitEdit(DataGridViewDataErrorContexts.Commit)
            DG.EndEdit()
        Catch
        End Try


        Try
            ApplyParamsMaskForRow(DG.Rows(rowIndex))
        Catch
        End Try


        If String.Equals(currentName, "qtw", StringComparison.OrdinalIgnoreCase) Then

            ' Skips any new row. On the last real row no target exists, but True is still
            ' returned, so Enter does nothing.
            Dim nr = rowIndex + 1
            While nr < DG.Rows.Count AndAlso DG.Rows(nr).IsNewRow
                nr += 1
            End While

            If nr < DG.Rows.Count AndAlso Not DG.Rows(nr).IsNewRow AndAlso DG.Columns.Contains("kot") Then
                MoveToCell(nr, "kot")
                Return True
            Else

                Return True
            End If
        End If


        Dim path = New String() {"A01", "A02", "A03", "h1", "h2", "qtw"}
        Dim curIdx As Integer = Array.FindIndex(path, Function(s) String.Equals(s, currentName, StringComparison.OrdinalIgnoreCase))

        If curIdx = -1 Then

            ' From startpoint the next column is A01, which is not checked against the mask here;
            ' if it is blocked, DG_CellEnter_ParamMask redirects the focus.
            Dim targetCol2 As Integer = DG.CurrentCell.ColumnIndex + 1
            While targetCol2 < DG.Columns.Count AndAlso Not DG.Columns(targetCol2).Visible
                targetCol2 += 1
            End While
            If targetCol2 < DG.Columns.Count Then
                MoveToCell(rowIndex, DG.Columns(targetCol2).Name)
                Return True
            End If
            Return False
        End If


        ' qtw is the last entry in path, so from h1 or h2 the loop reaches qtw unless it is
        ' missing or hidden. Each step skips absent, hidden or blocked columns.
        For k As Integer = curIdx + 1 To path.Length - 1
            Dim nextName = path(k)
            If Not DG.Columns.Contains(nextName) Then Continue For
            If Not DG.Columns(nextName).Visible Then Continue For
            ' pass blocked parameters
            If nextName = "A01" OrElse nextName = "A02" OrElse nextName = "A03" OrElse nextName = "h1" OrElse nextName = "h2" Then
                If IsParamCellBlocked(DG.Rows(rowIndex), nextName) Then Continue For
            End If
            MoveToCell(rowIndex, nextName)
            Return True
        Next

        ' If after h1/h2 (no allowed next field) – jump to qtw
        If DG.Columns.Contains("qtw") AndAlso DG.Columns("qtw").Visible Then
            MoveToCell(rowIndex, "qtw")
            Return True
        End If
        ' Enter is reported as handled even when no target was found, so it never falls through to
        ' DG's default move.
        Return True
    End Function
    ''' <summary>
    ''' Makes a cell current and opens its editor. Once DG has a handle, the move is posted with
    ''' BeginInvoke so it runs after the current key or edit event finishes; before that it runs
    ''' inline. Failures are ignored.
    ''' </summary>
    Private Sub MoveToCell(rowIndex As Integer, colName As String)
        If rowIndex < 0 OrElse rowIndex >= DG.Rows.Count Then Exit Sub
        If Not DG.Columns.Contains(colName) Then Exit Sub
        Dim target As DataGridViewCell = DG.Rows(rowIndex).Cells(colName)
        If DG.IsHandleCreated Then
            DG.BeginInvoke(CType(Sub()
                                     Try

                                         DG.CurrentCell = target
                                         DG.BeginEdit(True)
                                     Catch
                                     End Try
                                 End Sub, MethodInvoker))
        Else
            Try
                DG.CurrentCell = target
                DG.BeginEdit(True)
            Catch
            End Try
        End If
    End Sub

#End Region

#Region "DRW row selection"

    ''' <summary>
    ''' Highlights the row whose DRW cell was clicked. Any earlier highlight is cleared first; an
    ''' out-of-range or new row leaves nothing selected and refreshes totals, order and masks.
    ''' Otherwise the row's own colours are stored in its RowMeta the first time, the row is painted
    ''' light blue, and Buttons 4 and 5 are enabled.
    ''' </summary>
    Private Sub ApplyDrwRowSelection(rowIndex As Integer)
        If _drwSelectedRowIndex >= 0 AndAlso _drwSelectedRowIndex < DG.Rows.Count Then ClearDrwRowSelection()

        If rowIndex < 0 OrElse rowIndex >= DG.Rows.Count Then
            _drwSelectedRowIndex = -1
            UpdateButtonsForDrwSelection(False)
            SetDerivedColumnsGreen()
            UpdateSummaryLabels()
            ReorderColumns()
            ApplyParamsMask_AllRows()
            Exit Sub
        End If

        Dim r As DataGridViewRow = DG.Rows(rowIndex)
        If r Is Nothing OrElse r.IsNewRow Then
            _drwSelectedRowIndex = -1
            UpdateButtonsForDrwSelection(False)
            SetDerivedColumnsGreen()
            UpdateSummaryLabels()
            ReorderColumns()
            ApplyParamsMask_AllRows()
            Exit Sub
        End If

        _drwSelectedRowIndex = rowIndex
        Dim meta As RowMeta = GetRowMeta(r, True)
        ' Originals are recorded only while both stored colours are Empty. If the row's own
        ' colours were Empty, they are recorded again next time, which restores to the same Empty.
        If meta IsNot Nothing AndAlso meta.OrigBackColor = Color.Empty AndAlso meta.OrigSelectionBackColor = Color.Empty Then
            meta.OrigBackColor = r.DefaultCellStyle.BackColor
            meta.OrigSelectionBackColor = r.DefaultCellStyle.SelectionBackColor
        End If
        r.DefaultCellStyle.BackColor = Color.LightBlue
        r.DefaultCellStyle.SelectionBackColor = Color.LightBlue
        DG.ClearSelection()
        r.Selected = True
        UpdateButtonsForDrwSelection(True)
    End Sub

    ''' <summary>
    ''' Restores the highlighted row's saved colours (or Empty when none were saved), resets the
    ''' index, disables Buttons 4 and 5 and refreshes styles, totals, order and masks. An index
    ''' already out of range, for example after rows were cleared, only resets the index and the
    ''' buttons.
    ''' </summary>
    Private Sub ClearDrwRowSelection()
        If _drwSelectedRowIndex < 0 OrElse _drwSelectedRowIndex >= DG.Rows.Count Then
            _drwSelectedRowIndex = -1
            UpdateButtonsForDrwSelection(False)
            Exit Sub
        End If

        Dim r As DataGridViewRow = DG.Rows(_drwSelectedRowIndex)
        If r IsNot Nothing AndAlso Not r.IsNewRow Then
            Dim meta As RowMeta = GetRowMeta(r, False)
            If meta IsNot Nothing AndAlso meta.OrigBackColor <> Color.Empty Then
                r.DefaultCellStyle.BackColor = meta.OrigBackColor
            Else
                r.DefaultCellStyle.BackColor = Color.Empty
            End If
            If meta IsNot Nothing AndAlso meta.OrigSelectionBackColor <> Color.Empty Then
                r.DefaultCellStyle.SelectionBackColor = meta.OrigSelectionBackColor
            Else
                r.DefaultCellStyle.SelectionBackColor = Color.Empty
            End If
        End If

        _drwSelectedRowIndex = -1
        UpdateButtonsForDrwSelection(False)
        DG.ClearSelection()
        SetDerivedColumnsGreen()
        UpdateSummaryLabels()
        ReorderColumns()
        ApplyParamsMask_AllRows()
    End Sub

    ''' <summary>
    ''' Button4 (delete) and Button5 (clone) act on the DRW-selected row, so they are toggled
    ''' together.
    ''' </summary>
    Private Sub UpdateButtonsForDrwSelection(enabled As Boolean)
        If Button4 IsNot Nothing Then Button4.Enabled = enabled
        If Button5 IsNot Nothing Then Button5.Enabled = enabled
    End Sub

    ''' <summary>
    ''' The hand cursor marks DRW cells, which respond to a click (select row) and a double-click
    ''' (change shape).
    ''' </summary>
    Private Sub DG_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DG.CellMouseEnter
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Dim colName As String = DG.Columns(e.ColumnIndex).Name
        If colName = "DRW" Then
            DG.Cursor = Cursors.Hand
        Else
            DG.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub DG_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DG.CellMouseLeave
        DG.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' A click in a DRW cell selects its whole row for delete or clone; a click anywhere else drops
    ''' that selection.
    ''' </summary>
    Private Sub DG_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DG.CellClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Dim colName As String = DG.Columns(e.ColumnIndex).Name
        If colName = "DRW" Then
            DG.ClearSelection()
            DG.Rows(e.RowIndex).Selected = True
            ApplyDrwRowSelection(e.RowIndex)
        Else
            If _drwSelectedRowIndex <> -1 Then ClearDrwRowSelection()
        End If
    End Sub

    ''' <summary>
    ''' Custom painting, with e.Handled set so DG skips its own. Blocked param cells get background,
    ''' border and text plus a gray diagonal from top-right to bottom-left, with no selection or
    ''' focus marks. Every other cell of the DRW-selected row is filled light blue before border,
    ''' text, error icon and focus are drawn. All other cells paint normally.
    ''' </summary>
    Private Sub DG_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DG.CellPainting
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Dim r As DataGridViewRow = DG.Rows(e.RowIndex)
        Dim colName As String = DG.Columns(e.ColumnIndex).Name

        ' IsParamCellBlocked is False for non-param columns and for rows with no cached mask, so
        ' only A01–A03, h1 and h2 can take this branch.
        If IsParamCellBlocked(r, colName) Then
            ' blocked param: gray diagonal line
            e.PaintBackground(e.ClipBounds, False)
            e.Paint(e.ClipBounds, DataGridViewPaintParts.Border Or DataGridViewPaintParts.ContentForeground)
            Using linePen As New Pen(Color.Gray, 2.0F)
                e.Graphics.DrawLine(linePen, e.CellBounds.Right - 1, e.CellBounds.Top + 1, e.CellBounds.Left + 1, e.CellBounds.Bottom - 1)
            End Using
            e.Handled = True
        Else
            If _drwSelectedRowIndex <> e.RowIndex Then Exit Sub
            ' selected DRW row: light blue background
            e.PaintBackground(e.ClipBounds, False)
            Using fillBrush As New SolidBrush(Color.LightBlue)
                e.Graphics.FillRectangle(fillBrush, e.CellBounds)
            End Using
            e.Paint(e.ClipBounds, DataGridViewPaintParts.Border Or DataGridViewPaintParts.ContentForeground Or DataGridViewPaintParts.ErrorIcon Or DataGridViewPaintParts.Focus)
            e.Handled = True
        End If
    End Sub
#End Region

#Region "Number-only keys for numeric columns"

    ''' <summary>
    ''' Third EditingControlShowing handler. Both key filters are removed first because the TextBox
    ''' editor is reused between columns; then digits-only is attached for integer columns, and
    ''' digits plus one separator for kot. The combo editor is not a TextBox, so barzeltyp gets
    ''' neither.
    ''' </summary>
    Private Sub DG_EditingControlShowing_Numeric(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DG.EditingControlShowing
        Dim tb As TextBox = TryCast(e.Control, TextBox)
        If tb Is Nothing Then Exit Sub
        If DG.CurrentCell Is Nothing Then Exit Sub
        Dim colName As String = DG.Columns(DG.CurrentCell.ColumnIndex).Name
        RemoveHandler tb.KeyPress, AddressOf NumericEditControl_KeyPress
        RemoveHandler tb.KeyPress, AddressOf DecimalEditControl_KeyPress

        If colName = "startpoint" OrElse colName = "A01" OrElse colName = "A02" OrElse colName = "A03" OrElse colName = "h1" OrElse colName = "h2" OrElse colName = "qtw" Then
            AddHandler tb.KeyPress, AddressOf NumericEditControl_KeyPress
        ElseIf colName = "kot" Then
            AddHandler tb.KeyPress, AddressOf DecimalEditControl_KeyPress
        End If
    End Sub

    ''' <summary>
    ''' Lets through digits and control characters such as Backspace and Ctrl+V; everything else,
    ''' including '-', is refused. Pasted text is not filtered here, so CellValidating still parses
    ''' the value.
    ''' </summary>
    Private Sub NumericEditControl_KeyPress(sender As Object, e As KeyPressEventArgs)
        If Char.IsControl(e.KeyChar) Then Exit Sub
        If Char.IsDigit(e.KeyChar) Then Exit Sub
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Allows digits, control characters and a single decimal separator. Example: with "12" typed,
    ''' ',' inserts "." giving "12.", and a later '.' or ',' is refused because the text already
    ''' contains one.
    ''' </summary>
    Private Sub DecimalEditControl_KeyPress(sender As Object, e As KeyPressEventArgs)
        If Char.IsControl(e.KeyChar) Then Exit Sub
        If Char.IsDigit(e.KeyChar) Then Exit Sub
        Dim tb As TextBox = TryCast(sender, TextBox)
        If tb Is Nothing Then e.Handled = True : Exit Sub
        ' The invariant decimal separator is the one kept in the text, matching validation; only
        ' its first character is used.
        Dim decSep As Char = Globalization.CultureInfo.InvariantCulture.NumberFormat.NumberDecimalSeparator(0)
        If e.KeyChar = decSep Then
            ' Typing the invariant separator itself is allowed only while the text does not
            ' contain one yet.
            If tb.Text.Contains(decSep) Then e.Handled = True

            Exit Sub
        End If

        ' A '.' or ',' that is not the invariant separator is replaced by it at the caret, so
        ' typing ',' inserts '.'. A second separator is refused.
        If e.KeyChar = "."c OrElse e.KeyChar = ","c Then
            If e.KeyChar <> decSep Then
                If tb.Text.Contains(decSep) Then
                    e.Handled = True
                    Exit Sub
                End If

                Dim pos As Integer = tb.SelectionStart
                tb.SelectedText = decSep.ToString()
                tb.SelectionStart = pos + 1
                e.Handled = True
                Exit Sub
            End If
        End If
        ' Any other character, such as a letter or '-', is refused.
        e.Handled = True
    End Sub
#End Region

#Region "Close action"

    ''' <summary>
    ''' Closes without touching klonas_Json.motot; if the form was shown modally, its opener gets
    ''' DialogResult.Cancel.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Me.Close()
    End Sub
#End Region
#Region "Enforce derived columns color (green, bold) across paint/state"

    ''' <summary>
    ''' Makes mesh, lnth and meshall green and bold at column level and again on every existing
    ''' cell, since a cell's own Style overrides the column default. Rows added after this call get
    ''' only the column style until it runs again. Any exception is ignored.
    ''' </summary>
    Private Sub SetDerivedColumnsGreen()
        Try
            If DG Is Nothing Then Exit Sub
            ' One Font object is shared by the three columns and every cell; its size matches the
            ' 18.5 default set in SetupDGColumns.
            Dim derivedFont As New Font(DG.Font.FontFamily, 18.5F, FontStyle.Bold)

            ' Column-level style
            For Each colName As String In New String() {"mesh", "lnth", "meshall"}
                If DG.Columns.Contains(colName) Then
                    With DG.Columns(colName)
                        .DefaultCellStyle.ForeColor = Color.Green
                        .DefaultCellStyle.Font = derivedFont
                    End With
                End If
            Next

            ' Row-level style (strong override for existing cells)
            For Each row As DataGridViewRow In DG.Rows
                If row Is Nothing OrElse row.IsNewRow Then Continue For

                For Each colName As String In New String() {"mesh", "lnth", "meshall"}
                    If DG.Columns.Contains(colName) Then
                        With row.Cells(colName).Style
                            .ForeColor = Color.Green
                            .Font = derivedFont
                        End With
                    End If
                Next
            Next
            DG.Invalidate()
        Catch
        End Try
    End Sub
#End Region
#Region "Column-aware validation ranges (A01-A03, startpoint: 0..9999; h1/h2: 0..360; qtw: 1..99)"

    ''' <summary>
    ''' Checks one cell against its column's range, paints it MistyRose when out of range and
    ''' optionally refocuses it after the current event. Parsing uses the current culture's default
    ''' rules. Examples: a blank qtw reads 0 and is invalid, an h1 of 400 is invalid, and an A01 of
    ''' 12000 is invalid. Any other column, kot included, is never invalid here, so its background
    ''' is reset to Empty.
    ''' </summary>
    Private Sub ValidateRangesForCell(rowIndex As Integer, colName As String, focusIfInvalid As Boolean)
        If rowIndex < 0 OrElse rowIndex >= DG.Rows.Count Then Exit Sub
        Dim r = DG.Rows(rowIndex)
        If r Is Nothing OrElse r.IsNewRow Then Exit Sub
        If Not DG.Columns.Contains(colName) Then Exit Sub

        Dim c = r.Cells(colName)
        Dim s As String = If(c.Value, "").ToString().Trim()
        Dim invalid As Boolean = False

        If colName = "qtw" Then
            ' 1..99
            Dim q As Integer = 0
            ' Integer.TryParse leaves 0 on failure, so text such as "5x" counts as 0: invalid for
            ' qtw, valid elsewhere.
            If s = "" Then q = 0 Else Integer.TryParse(s, q)
            If q < 1 OrElse q > 99 Then invalid = True

        ElseIf colName = "h1" OrElse colName = "h2" Then
            ' 0..360
            Dim d As Integer = 0
            If s = "" Then d = 0 Else Integer.TryParse(s, d)
            If d > 360 Then invalid = True

        ElseIf (colName = "A01" OrElse colName = "A02" OrElse colName = "A03") OrElse colName = "startpoint" Then
            ' 0..9999
            Dim iv As Integer = 0
            If s = "" Then iv = 0 Else Integer.TryParse(s, iv)
            If iv > 9999 Then invalid = True
        End If

        If invalid Then
            c.Style.BackColor = Color.MistyRose
            If focusIfInvalid AndAlso DG.IsHandleCreated Then
                DG.BeginInvoke(CType(Sub()
                                         Try
                                             DG.CurrentCell = c
                                             DG.BeginEdit(True)
                                         Catch
                                         End Try
                                     End Sub, MethodInvoker))
            End If
        Else
            ' Resetting to Empty also clears the pink from CellValidating and any MistyRose left
            ' by an earlier range failure.
            c.Style.BackColor = Color.Empty
        End If
    End Sub
#End Region

#Region "Buttons: Clear / Delete / Clone"
#Region "Clear rows"


    ''' <summary>
    ''' Removes every row and refreshes. ClearDrwRowSelection then finds the stored index out of
    ''' range and just resets it and disables Buttons 4 and 5.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            DG.Rows.Clear()
            UpdateSummaryLabels()
            ReorderColumns()
            ApplyParamsMask_AllRows()
            ClearDrwRowSelection()
        Catch
        End Try
    End Sub


#End Region
#Region "Delete row (button4)"


    ''' <summary>
    ''' Deletes the DRW-selected row. The index is copied before ClearDrwRowSelection resets it to
    ''' -1, so the highlight is undone before the row goes; errors are ignored.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Works only if a DRW cell is selected in some row


        If _drwSelectedRowIndex < 0 Then Exit Sub
        Try
            Dim idx As Integer = _drwSelectedRowIndex
            ClearDrwRowSelection()
            If idx >= 0 AndAlso idx < DG.Rows.Count AndAlso Not DG.Rows(idx).IsNewRow Then
                DG.Rows.RemoveAt(idx)
                UpdateSummaryLabels()
                ReorderColumns()
                ApplyParamsMask_AllRows()
            End If
        Catch
        End Try
    End Sub
#End Region
#Region "Clone row (button5)"


    ''' <summary>
    ''' Appends a copy of the DRW-selected row at the end. Every cell Value is copied, plus the DRW
    ''' Tag; the image object is shared between both rows rather than duplicated. RowMeta is not
    ''' copied, because the mask is rebuilt for all rows at the end. The source row stays the DRW
    ''' selection while the copy becomes the selected row.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If _drwSelectedRowIndex < 0 Then Exit Sub
        Try
            Dim src As DataGridViewRow = DG.Rows(_drwSelectedRowIndex)
            If src Is Nothing OrElse src.IsNewRow Then Exit Sub
            Dim newIndex As Integer = DG.Rows.Add()
            Dim dst As DataGridViewRow = DG.Rows(newIndex)
            For Each col As DataGridViewColumn In DG.Columns
                If col.Name = "DRW" Then
                    dst.Cells(col.Name).Tag = src.Cells(col.Name).Tag
                    dst.Cells(col.Name).Value = src.Cells(col.Name).Value
                Else
                    dst.Cells(col.Name).Value = src.Cells(col.Name).Value
                End If
            Next
            ' The copy's derived cells are recomputed, and its kot is painted if invalid.
            RecalcDerivedForRow(dst)
            ValidateKotForRow(dst, False)
            DG.ClearSelection()
            dst.Selected = True
            UpdateSummaryLabels()
            ReorderColumns()
            ApplyParamsMask_AllRows()
        Catch
        End Try
    End Sub

#End Region
#End Region
#Region "UpdateSummaryLabels"
    ' -----------------------------
    Private Sub UpdateSummaryLabels()
        ' Always keep columns in requested order and apply param masks
        ReorderColumns()
        ' ReorderColumns also applies all masks, so each call rebuilds masks twice. The method
        ' counts non-new rows into Label3 and sums meshall, mesh and lnth into Label5, Label6 and
        ' Label7, formatted in the current culture. Example: meshall values of "3.20kg" and
        ' "1.10kg" show "4.30kg" in Label5.
        ApplyParamsMask_AllRows()
        Try
            Dim rowsCount As Integer = 0
            Dim sumKg As Double = 0.0
            Dim sumMeshAll As Double = 0.0
            Dim sumLen As Double = 0.0

            For Each r As DataGridViewRow In DG.Rows
                If r Is Nothing OrElse r.IsNewRow Then Continue For
                rowsCount += 1

                sumKg += ParseNumberFromCell(r, "meshall")

                sumMeshAll += ParseNumberFromCell(r, "mesh")

                sumLen += ParseNumberFromCell(r, "lnth")
            Next

            If Label3 IsNot Nothing Then Label3.Text = rowsCount.ToString()
            If Label5 IsNot Nothing Then Label5.Text = sumKg.ToString("0.00") + "kg"
            If Label6 IsNot Nothing Then Label6.Text = sumMeshAll.ToString("0.00") + "kg"

            If Label7 IsNot Nothing Then Label7.Text = sumLen.ToString("0.00") + "m"
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Reads a derived cell as a number by removing its "kg" and "m" suffixes, then parsing in the
    ''' current culture and, failing that, InvariantCulture. Nothing, DBNull, a missing column or
    ''' unparsable text give 0. Example: "3.60m" becomes "3.60".
    ''' </summary>
    Private Function ParseNumberFromCell(r As DataGridViewRow, colName As String) As Double
        If r Is Nothing OrElse Not DG.Columns.Contains(colName) Then Return 0.0
        Dim v = r.Cells(colName).Value
        If v Is Nothing OrElse v Is DBNull.Value Then Return 0.0
        Dim s As String = v.ToString().Trim()
        s = s.Replace("kg", "").Replace("m", "").Trim()
        Dim d As Double
        If Double.TryParse(s, Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, d) _
OrElse Double.TryParse(s, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, d) Then
            Return d
        End If
        Return 0.0
    End Function

    ' --- Keep lnth and meshall right after mesh ---
    Private Sub ReorderColumns()

        ' Puts lnth and meshall in the two display slots after mesh; for example, mesh at 10 puts
        ' lnth at 11 and meshall at 12. Only DisplayIndex changes, so ColumnIndex-based navigation
        ' is unaffected. Masks for all rows are refreshed first.
        ApplyParamsMask_AllRows()
        Try
            If DG Is Nothing Then Exit Sub
            If DG.Columns.Contains("mesh") AndAlso DG.Columns.Contains("lnth") AndAlso DG.Columns.Contains("meshall") Then
                Dim base As Integer = DG.Columns("mesh").DisplayIndex
                DG.Columns("lnth").DisplayIndex = base + 1
                DG.Columns("meshall").DisplayIndex = base + 2
            End If


        Catch
        End Try
    End Sub
#End Region
#Region "Params on DRW - mask params"
    ' ====== Allowed params logic ======
    Private Function ExtractAllowedParams(drw As String) As HashSet(Of String)
        ' Asks Funcs.getparamsforShape which params the shape takes and turns the result, whatever
        ' its type, into a case-insensitive set. An exception or a Nothing result gives an empty
        ' set, which IsParamCellBlocked reads as every param blocked.
        Dim [set] As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Dim raw As Object = Nothing
        Try
            raw = Funcs.getparamsforShape(drw)
        Catch
            Return [set]
        End Try

        ' Trims whitespace and bracket characters, then splits on comma, semicolon, bar, space or
        ' tab. Example: "(A01, A02;h1)" yields A01, A02 and h1; text with no separators is added
        ' whole after trimming.
        Dim addTok As Action(Of String) = Sub(tok)
                                              If tok Is Nothing Then Exit Sub
                                              Dim s As String = tok.Trim()
                                              If s = "" Then Exit Sub

                                              s = s.Trim(" "c, "("c, ")"c, "["c, "]"c, "{"c, "}"c)
                                              If s = "" Then Exit Sub
                                              Dim parts() As String = s.Split(New Char() {","c, ";"c, "|"c, " "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                                              If parts.Length > 1 Then
                                                  For Each p In parts
                                                      Dim t As String = p.Trim().Trim(" "c, "("c, ")"c, "["c, "]"c, "{"c, "}"c)
                                                      If t <> "" Then [set].Add(t)
                                                  Next
                                              Else
                                                  [set].Add(s)
                                              End If
                                          End Sub
        If raw Is Nothing Then Return [set]
        ' String is tested before the generic IEnumerable branch because a String is itself an
        ' enumerable of Char and would otherwise be added one character at a time.
        If TypeOf raw Is String Then
            Dim str As String = CStr(raw)
            addTok(str)

            Return [set]
        End If
        If TypeOf raw Is String() Then
            Dim arr As String() = CType(raw, String())
            For Each t In arr
                addTok(t)
            Next
            Return [set]
        End If

        ' Arrays of Object, like any other enumerable below, add each non-null element's text.
        If TypeOf raw Is Object() Then
            Dim arrO As Object() = CType(raw, Object())
            For Each a In arrO
                If a IsNot Nothing Then addTok(a.ToString())
            Next
            Return [set]
        End If
        ' generic List(Of String)
        If TypeOf raw Is List(Of String) Then

            For Each lt As String In CType(raw, List(Of String))
                addTok(lt)

            Next
            Return [set]

        End If
        Dim en = TryCast(raw, System.Collections.IEnumerable)
        If en IsNot Nothing Then
            For Each o In en
                If o IsNot Nothing Then addTok(o.ToString())
            Next
            Return [set]
        End If
        ' For a result that is not enumerable, its ToString text is tokenised. Only when that adds
        ' nothing is the text searched for each param name by regular expression.
        Dim s2 As String = ""
        Try
            s2 = If(raw, "").ToString()
        Catch
            s2 = ""
        End Try
        addTok(s2)
        If [set].Count = 0 AndAlso s2 <> "" Then
            For Each key In New String() {"A01", "A02", "A03", "h1", "h2"}
                If System.Text.RegularExpressions.Regex.IsMatch(s2, "\\b" & System.Text.RegularExpressions.Regex.Escape(key) & "\\b", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                    [set].Add(key)
                End If
            Next
        End If
        Return [set]
    End Function

    ' Mask the param cells of a row by the params its DRW shape allows
    Private Sub ApplyParamsMaskForRow(r As DataGridViewRow)

        ' Rebuilds one row's mask from the shape number in the DRW Tag. No shape clears the cache
        ' (Nothing) and enables all params. Otherwise the allowed set is fetched again on every
        ' call, cached in RowMeta for painting, navigation and edit checks, and applied to the
        ' cells before the row is repainted.
        If r Is Nothing OrElse r.IsNewRow Then Exit Sub
        If Not DG.Columns.Contains("DRW") Then Exit Sub
        Dim drwVal As Object = r.Cells("DRW").Tag
        Dim drw As String = If(drwVal, "").ToString().Trim()

        Dim meta As RowMeta = GetRowMeta(r, True)
        If drw = "" Then
            If meta IsNot Nothing Then meta.AllowedParams = Nothing
            SetParamCellsEnabled(r, Nothing)
        Else
            Dim allowed As HashSet(Of String) = ExtractAllowedParams(drw)
            If meta IsNot Nothing Then meta.AllowedParams = allowed
            SetParamCellsEnabled(r, allowed)
            DG.InvalidateRow(r.Index)
        End If
    End Sub

    ''' <summary>
    ''' Marks each param cell read-only with gray text when the set lacks it, or editable with
    ''' default text when it is allowed or the set is Nothing. Values already in blocked cells are
    ''' kept and still saved by Button2.
    ''' </summary>
    Private Sub SetParamCellsEnabled(r As DataGridViewRow, allowed As HashSet(Of String))
        Dim paramKeys = New String() {"A01", "A02", "A03", "h1", "h2"}

        For Each key In paramKeys
            If DG.Columns.Contains(key) Then

                Dim cell As DataGridViewCell = r.Cells(key)

                Dim enable As Boolean = If(allowed Is Nothing, True, allowed.Contains(key))
                cell.ReadOnly = Not enable
                If Not enable Then

                    cell.Style.ForeColor = Color.Gray
                Else

                    cell.Style.ForeColor = Color.Empty
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads only the cached set, never the shape source. Non-param columns, new rows and rows
    ''' without a cached set are never blocked. An empty set blocks all five params; otherwise a
    ''' param is blocked when absent from the set, matched case-insensitively.
    ''' </summary>
    Private Function IsParamCellBlocked(r As DataGridViewRow, colName As String) As Boolean
        If r Is Nothing OrElse r.IsNewRow Then Return False
        Dim meta As RowMeta = GetRowMeta(r, False)
        Dim allowed As HashSet(Of String) = If(meta Is Nothing, Nothing, meta.AllowedParams)
        If allowed Is Nothing Then Return False

        If colName <> "A01" AndAlso colName <> "A02" AndAlso colName <> "A03" AndAlso colName <> "h1" AndAlso colName <> "h2" Then
            Return False
        End If
        If allowed.Count = 0 Then Return True
        Return Not allowed.Contains(colName)
    End Function
    ''' <summary>
    ''' Refreshes every real row's mask; any exception stops the pass silently.
    ''' </summary>
    Private Sub ApplyParamsMask_AllRows()
        Try
            For Each r As DataGridViewRow In DG.Rows
                If r Is Nothing OrElse r.IsNewRow Then Continue For
                ' רענון מסכה באשר היא (גם אם הוספו עמודות מאז)
                ApplyParamsMaskForRow(r)
            Next
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' On entering a param cell the mask is refreshed. If the cell is blocked, the focus is moved
    ''' after the event to the first unblocked, writable cell in the listed order. barzeltyp is
    ''' first and is never blocked or read-only, so in practice the focus lands there.
    ''' </summary>
    Private Sub DG_CellEnter_ParamMask(sender As Object, e As DataGridViewCellEventArgs) Handles DG.CellEnter
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Dim r As DataGridViewRow = DG.Rows(e.RowIndex)
        Dim colName As String = DG.Columns(e.ColumnIndex).Name
        ' Ensure masks are applied when focus moves onto a param cell
        If r IsNot Nothing AndAlso Not r.IsNewRow Then
            If colName = "A01" OrElse colName = "A02" OrElse colName = "A03" OrElse colName = "h1" OrElse colName = "h2" Then
                Try
                    ApplyParamsMaskForRow(r)
                Catch
                End Try
            End If
        End If
        ' If user enters a masked cell (e.g., via click), push focus to the first allowed cell
        If IsParamCellBlocked(r, colName) Then
            If DG.IsHandleCreated Then
                DG.BeginInvoke(CType(Sub()
                                         Try

                                             Dim names = New String() {"barzeltyp", "kot", "startpoint", "A01", "A02", "A03", "h1", "h2", "qtw"}
                                             For Each n In names
                                                 If Not DG.Columns.Contains(n) Then Continue For
                                                 If Not IsParamCellBlocked(r, n) AndAlso Not r.Cells(n).ReadOnly Then
                                                     DG.CurrentCell = r.Cells(n)
                                                     Exit For
                                                 End If
                                             Next
                                         Catch
                                         End Try
                                     End Sub, MethodInvoker))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Before a param cell is edited, its mask is refreshed. Editing a blocked cell is cancelled,
    ''' and the focus moves to the row's DRW cell after the event.
    ''' </summary>
    Private Sub DG_CellBeginEdit_ParamMask(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DG.CellBeginEdit
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Dim r As DataGridViewRow = DG.Rows(e.RowIndex)
        Dim colName As String = DG.Columns(e.ColumnIndex).Name
        ' Ensure masks are applied right before editing a param cell
        If r IsNot Nothing AndAlso Not r.IsNewRow Then
            If colName = "A01" OrElse colName = "A02" OrElse colName = "A03" OrElse colName = "h1" OrElse colName = "h2" Then
                Try
                    ApplyParamsMaskForRow(r)
                Catch
                End Try
            End If
        End If
        If IsParamCellBlocked(r, colName) Then
            e.Cancel = True
            If DG.IsHandleCreated Then
                DG.BeginInvoke(CType(Sub()
                                         Try

                                             DG.CurrentCell = DG.Rows(e.RowIndex).Cells("DRW")
                                         Catch
                                         End Try
                                     End Sub, MethodInvoker))
            End If
        End If
    End Sub
#End Region

#Region "Add Motot from Select Form"

    ''' <summary>
    ''' Opens the shape picker modally. On OK with a positive ShapeID, it appends a row with that
    ''' shape number in the DRW Tag, its image, bar type 2 and qtw 1, masks the row and opens kot
    ''' for editing. Derived cells are not computed here, so they stay blank until kot, qtw or a
    ''' length param is edited.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If DG Is Nothing Then Exit Sub

        Using shapesDialog As New Klonas_edit_motot_shapes
            shapesDialog.ShowDialog()
            ' ShowDialog's return value is not used; the dialog's DialogResult property is read
            ' instead, after the dialog has closed but before Using disposes it.
            If shapesDialog.DialogResult <> DialogResult.OK Then Exit Sub


            Dim selectedId As Long = shapesDialog.ShapeID
            If selectedId <= 0 Then Exit Sub

            ' Create new row
            Dim rowIndex As Integer = DG.Rows.Add()
            Dim row As DataGridViewRow = DG.Rows(rowIndex)


            ' Set DRW using Tag (string of id) and set image to Value

            Dim drwText As String = selectedId.ToString(System.Globalization.CultureInfo.InvariantCulture)
            If DG.Columns.Contains("DRW") Then

                row.Cells("DRW").Tag = drwText
                row.Cells("DRW").Value = GetDrwImageOrNothing(drwText)
            End If
            ' Default barzeltyp = 2, qtw = 1

            If DG.Columns.Contains("barzeltyp") Then

                row.Cells("barzeltyp").Value = 2
            End If
            If DG.Columns.Contains("qtw") Then

                row.Cells("qtw").Value = 1
            End If
            ' Apply params mask for this row

            Try
                ApplyParamsMaskForRow(row)
            Catch
            End Try
            ' Put focus on kot
            If DG.Columns.Contains("kot") Then

                If DG.IsHandleCreated Then
                    DG.BeginInvoke(CType(Sub()
                                             Try
                                                 DG.ClearSelection()
                                                 DG.CurrentCell = row.Cells("kot")
                                                 DG.BeginEdit(True)
                                             Catch
                                             End Try
                                         End Sub, MethodInvoker))
                End If
            End If
        End Using

    End Sub
#End Region

#Region "Save - OK → klonas_Json.motot"
    ' ===============================
    ' Save grid into klonas_Json.motot
    ' ===============================
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' Finds the runtime (or declared) type of motot and its element type from an array or a
        ' single generic argument. It then builds a new container of that type, fills it with one
        ' new item per row that has a shape number, and writes it back with CallByName. Existing
        ' items are not reused. Any exception shows its message and keeps the form open.
        Try
            If DG Is Nothing Then Exit Sub

            ' 1 Determine container type of klonas_Json.motot (array/list/empty)
            Dim container As Object = Nothing
            Try
                ' The current value is preferred for its runtime type; the declared property type
                ' is the fallback when motot is Nothing.
                container = CallByName(klonas_Json, "motot", CallType.Get)

            Catch
                container = Nothing
            End Try
            Dim containerType As System.Type = Nothing
            Try
                Dim pi As System.Reflection.PropertyInfo = klonas_Json.GetType().GetProperty("motot")
                If pi IsNot Nothing Then containerType = pi.PropertyType

            Catch
                containerType = Nothing
            End Try

            Dim runtimeType As System.Type = Nothing
            Try
                If container IsNot Nothing Then
                    runtimeType = container.GetType()

                ElseIf containerType IsNot Nothing Then
                    runtimeType = containerType

                End If

            Catch
                runtimeType = Nothing
            End Try

            Dim elemType As System.Type = Nothing
            Try
                If runtimeType IsNot Nothing Then

                    If runtimeType.IsArray Then
                        elemType = runtimeType.GetElementType()

                    ElseIf runtimeType.IsGenericType AndAlso runtimeType.GetGenericArguments().Length = 1 Then
                        elemType = runtimeType.GetGenericArguments()(0)

                    End If

                End If

            Catch
                elemType = Nothing
            End Try

            ' Create container instance/list if missing
            Dim containerObj As Object = Nothing
            ' A fresh instance is built with the parameterless constructor, so the saved
            ' collection holds only the rows, not the old items. Arrays cannot be created this way
            ' and go to the branch below.
            If runtimeType IsNot Nothing AndAlso Not runtimeType.IsArray Then

                Try
                    containerObj = Activator.CreateInstance(runtimeType)

                Catch
                    containerObj = Nothing
                End Try
            End If

            If containerObj Is Nothing Then

                If elemType IsNot Nothing Then

                    Try
                        ' Arrays, and types whose constructor failed, collect into a List(Of
                        ' elemType), falling back to ArrayList; for arrays, the final array is
                        ' built from that list at the end.
                        containerObj = Activator.CreateInstance(GetType(List(Of )).MakeGenericType(elemType))

                    Catch
                        containerObj = New ArrayList()

                    End Try
                Else
                    containerObj = New ArrayList()

                End If
            End If
            Dim listObj As System.Collections.IList = TryCast(containerObj, System.Collections.IList)
            If listObj Is Nothing Then

                listObj = New ArrayList()

            End If

            ' 4 Iterate rows and build new motot items
            For Each row As DataGridViewRow In DG.Rows

                If row Is Nothing OrElse row.IsNewRow Then Continue For

                ' Skip rows without DRW
                Dim drwVal As String = ""
                Try

                    If row.Cells("DRW").Tag IsNot Nothing Then
                        drwVal = CStr(row.Cells("DRW").Tag).Trim()
                    End If
                Catch

                    drwVal = ""
                End Try

                ' Rows with no shape number are not saved.
                If drwVal = "" Then Continue For
                ' Collect cell values (normalized safe readers)
                Dim barzel As Integer = SafeCellInt(row, "barzeltyp")
                Dim kot As Double = SafeCellDouble(row, "kot")
                Dim startpoint As Integer = SafeCellInt(row, "startpoint")
                Dim A01 As Integer = SafeCellInt(row, "A01")
                Dim A02 As Integer = SafeCellInt(row, "A02")
                Dim A03 As Integer = SafeCellInt(row, "A03")
                Dim h1 As Integer = SafeCellInt(row, "h1")
                Dim h2 As Integer = SafeCellInt(row, "h2")
                Dim qtw As Integer = SafeCellInt(row, "qtw")
                ' A quantity of 0, blank or unparsable is saved as 1, matching the display rule.
                If qtw <= 0 Then qtw = 1

                ' Compute length (sum of segments)
                Dim lntUnit As Double = (CDbl(A01) + CDbl(A02) + CDbl(A03))

                ' Create new item and set properties
                Dim newItem As Object
                ' Without an element type the item is a bare Object, which has none of these
                ' members, so every SafeSet below fails quietly and the item is added empty.
                If elemType IsNot Nothing Then
                    newItem = Activator.CreateInstance(elemType)

                Else
                    newItem = New Object()

                End If
                ' Explicit values (avoid relying on Class initializers/deg for math)
                SafeSet(newItem, "meshAll", 0)
                SafeSet(newItem, "mesh", 0)
                SafeSet(newItem, "deg", "")
                SafeSet(newItem, "h2", h2)
                SafeSet(newItem, "h1", h1)
                SafeSet(newItem, "barzeltyp", barzel)
                SafeSet(newItem, "startpoint", startpoint)


                ' DRW is saved as the Tag text, for example "7".
                SafeSet(newItem, "DRW", drwVal)
                SafeSet(newItem, "A01", A01)
                SafeSet(newItem, "A02", A02)
                SafeSet(newItem, "A03", A03)
                SafeSet(newItem, "kot", kot)
                SafeSet(newItem, "lnth", lntUnit)
                SafeSet(newItem, "qtw", qtw)
                listObj.Add(newItem)

            Next
            ' 5 Write back to klonas_Json.motot preserving array/list shape
            If runtimeType IsNot Nothing AndAlso runtimeType.IsArray AndAlso elemType IsNot Nothing Then
                ' For an array property, the collected items are copied into a new array of the
                ' element type. If CopyTo throws, SetValue is tried item by item, and a failure
                ' there reaches the outer Catch.
                Dim arr As Array = Array.CreateInstance(elemType, listObj.Count)
                Try
                    listObj.CopyTo(arr, 0)
                Catch
                    For i As Integer = 0 To listObj.Count - 1
                        arr.SetValue(listObj(i), i)
                    Next
                End Try

                ' Assigning the typed array keeps motot an array; for lists, the collection object
                ' itself is assigned.
                CallByName(klonas_Json, "motot", CallType.[Set], arr)

            Else
                CallByName(klonas_Json, "motot", CallType.[Set], containerObj)

            End If
            ' Close form immediately after save
            Me.DialogResult = DialogResult.OK
            ' DialogResult is set before Close so the opener sees OK.
            Me.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ' Helper: safe set (property/field) via CallByName/variants
    Private Sub SafeSet(target As Object, memberName As String, value As Object)
        ' Assigns a member by name through late binding, first with memberName as given and then
        ' in lower case, e.g. "meshAll" then "meshall". If both fail, the value is dropped without
        ' error.
        If target Is Nothing OrElse String.IsNullOrWhiteSpace(memberName) Then Exit Sub
        Try

            CallByName(target, memberName, CallType.Set, value)
            Exit Sub
        Catch
        End Try
        ' Try lowercase variant
        Try

            CallByName(target, memberName.ToLowerInvariant(), CallType.Set, value)

        Catch

        End Try
    End Sub

#End Region

End Class
