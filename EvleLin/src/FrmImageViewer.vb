' Connects the toolbar buttons, numeric boxes, font list and color dialogs to ImageCanvas1. Each
' handler sets a canvas property, such as tool mode, stroke, text or grid, and then asks the
' canvas to repaint. The copy and save actions get a composite bitmap from RenderComposite, hand
' it to the clipboard or a file, and then dispose it. After any view reset, the numeric boxes are
' refreshed from the canvas with floors of 0.1 and 6, and UpdateToggleButtons mirrors the grid and
' snap state as button colors.
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Windows.Forms

Public Class FrmImageViewer
    ' --- Stroke/Text color dialogs ---
    Private ReadOnly _cdStroke As New ColorDialog()
    Private ReadOnly _cdText As New ColorDialog()
    Private Sub FrmImageViewer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ImageCanvas1.Mode = ImageCanvas_Pro.ToolMode.Pan
        ' Starts with a one-to-one scale labelled in pixels.
        ImageCanvas1.PixelsPerUnit = 1.0!
        ImageCanvas1.UnitName = "px"

        ' Runs before the numeric boxes are set, and choosing an index here raises
        ' cmbFont_SelectedIndexChanged, which writes the font name back to the canvas.
        LoadFontList()
        ' Setting Value raises ValueChanged, so this also copies the width back into PenWidth and
        ' ShapeWidth; a PenWidth of 0 would come back as 0.1.
        nudStrokeWidth.Value = CDec(Math.Max(0.1F, ImageCanvas1.PenWidth))
        ' CInt rounds before the floor applies, so a 4.6 px size becomes 5 and then 6.
        nudTextSize.Value = Math.Max(6, CInt(ImageCanvas1.TextFontSizePx))

        ' Makes the grid and snap button colors match the canvas's starting state.
        UpdateToggleButtons()
    End Sub
    ' כפתורי כלים (flpTools)
    Private Sub btnToolSelect_Click(sender As Object, e As EventArgs) Handles btnToolSelect.Click
        ImageCanvas1.Mode = ImageCanvas_Pro.ToolMode.SelectTool
    End Sub
    Private Sub btnToolPan_Click(sender As Object, e As EventArgs) Handles btnToolPan.Click
        ImageCanvas1.Mode = ImageCanvas_Pro.ToolMode.Pan
    End Sub
    Private Sub btnToolPen_Click(sender As Object, e As EventArgs) Handles btnToolPen.Click
        ImageCanvas1.Mode = ImageCanvas_Pro.ToolMode.Pen
    End Sub
    Private Sub btnToolLine_Click(sender As Object, e As EventArgs) Handles btnToolLine.Click
        ImageCanvas1.Mode = ImageCanvas_Pro.ToolMode.Line
    End Sub
    Private Sub btnToolArrow_Click(sender As Object, e As EventArgs) Handles btnToolArrow.Click
        ImageCanvas1.Mode = ImageCanvas_Pro.ToolMode.Arrow
    End Sub
    Private Sub btnToolRect_Click(sender As Object, e As EventArgs) Handles btnToolRect.Click
        ImageCanvas1.Mode = ImageCanvas_Pro.ToolMode.Rect
    End Sub
    Private Sub btnToolEllipse_Click(sender As Object, e As EventArgs) Handles btnToolEllipse.Click
        ImageCanvas1.Mode = ImageCanvas_Pro.ToolMode.Ellipse
    End Sub
    Private Sub btnToolText_Click(sender As Object, e As EventArgs) Handles btnToolText.Click
        ImageCanvas1.Mode = ImageCanvas_Pro.ToolMode.Text
    End Sub
    Private Sub btnToolMeasure_Click(sender As Object, e As EventArgs) Handles btnToolMeasure.Click
        ImageCanvas1.Mode = ImageCanvas_Pro.ToolMode.Measure
    End Sub
    Private Sub btnToolCalibrate_Click(sender As Object, e As EventArgs) Handles btnToolCalibrate.Click
        ImageCanvas1.Mode = ImageCanvas_Pro.ToolMode.Calibrate
    End Sub
    ' פעולות (flpActions)
    Private Sub btnUndo_Click(sender As Object, e As EventArgs) Handles btnUndo.Click
        ImageCanvas1.Undo()
    End Sub
    Private Sub btnRedo_Click(sender As Object, e As EventArgs) Handles btnRedo.Click
        ImageCanvas1.Redo()
    End Sub
    Private Sub btnGrid_Click(sender As Object, e As EventArgs) Handles btnGrid.Click
        ' The flag is flipped first, so the color update and repaint both see the new value.
        ImageCanvas1.ShowGrid = Not ImageCanvas1.ShowGrid
        UpdateToggleButtons()
        ImageCanvas1.Invalidate()
    End Sub
    Private Sub btnSnap_Click(sender As Object, e As EventArgs) Handles btnSnap.Click
        ImageCanvas1.SnapToGrid = Not ImageCanvas1.SnapToGrid
        UpdateToggleButtons()
        ImageCanvas1.Invalidate()
    End Sub
    Private Sub btnFit_Click(sender As Object, e As EventArgs) Handles btnFit.Click
        ImageCanvas1.ResetViewToFit()
        ' סנכרון לתצוגה בסרגל־הפעולות
        nudStrokeWidth.Value = CDec(Math.Max(0.1F, ImageCanvas1.PenWidth))
        nudTextSize.Value = Math.Max(6, CInt(ImageCanvas1.TextFontSizePx))
        ImageCanvas1.Invalidate()
    End Sub
    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        ' Nothing means there is no composite to copy, so the handler exits.
        Dim bmp = ImageCanvas1.RenderComposite()
        If bmp Is Nothing Then Exit Sub
        Try
            Clipboard.SetImage(bmp)
        Finally
            ' The form owns the rendered bitmap and releases it whether SetImage succeeds or
            ' throws.
            bmp.Dispose()
        End Try
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim bmp = ImageCanvas1.RenderComposite()
        If bmp Is Nothing Then Exit Sub
        Try
            Using sfd As New SaveFileDialog()
                sfd.Filter = "PNG Image (*.png)|*.png|JPEG Image (*.jpg)|*.jpg|Bitmap (*.bmp)|*.bmp"
                sfd.FileName = "image.png"
                If sfd.ShowDialog(Me) = DialogResult.OK Then
                    ' The format follows the typed extension, not the chosen filter: "Photo.JPEG"
                    ' gives ".jpeg" and saves as JPEG, while any other extension, or none, falls
                    ' through to PNG.
                    Dim ext = IO.Path.GetExtension(sfd.FileName).ToLowerInvariant()
                    If ext = ".jpg" OrElse ext = ".jpeg" Then
                        bmp.Save(sfd.FileName, Imaging.ImageFormat.Jpeg)
                    ElseIf ext = ".bmp" Then
                        bmp.Save(sfd.FileName, Imaging.ImageFormat.Bmp)
                    Else
                        bmp.Save(sfd.FileName, Imaging.ImageFormat.Png)
                    End If
                End If
            End Using
        Finally
            ' Also runs when the dialog is cancelled, since the bitmap is rendered before it
            ' opens.
            bmp.Dispose()
        End Try
    End Sub
    Private Sub btnRotateCW_Click(sender As Object, e As EventArgs) Handles btnRotateCW.Click
        ' The Boolean picks the direction; True comes from the clockwise button.
        ImageCanvas1.Rotate90(True)
    End Sub
    Private Sub btnRotateCCW_Click(sender As Object, e As EventArgs) Handles btnRotateCCW.Click
        ImageCanvas1.Rotate90(False)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Does the same as the pan tool button.
        ImageCanvas1.Mode = ImageCanvas_Pro.ToolMode.Pan
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ImageCanvas1.Mode = ImageCanvas_Pro.ToolMode.Pen
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ImageCanvas1.Mode = ImageCanvas_Pro.ToolMode.Measure
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Same steps as btnFit_Click.
        ImageCanvas1.ResetViewToFit()
        ' סנכרון לתצוגה בסרגל־הפעולות
        nudStrokeWidth.Value = CDec(Math.Max(0.1F, ImageCanvas1.PenWidth))
        nudTextSize.Value = Math.Max(6, CInt(ImageCanvas1.TextFontSizePx))
        ImageCanvas1.Invalidate()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ImageCanvas1.Rotate90(False)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ImageCanvas1.Rotate90(True)
    End Sub

    Private Sub UpdateToggleButtons()
        ' LightGreen marks an active toggle; otherwise the default control color is restored.
        btnGrid.BackColor = If(ImageCanvas1.ShowGrid, Color.LightGreen, SystemColors.Control)
        btnSnap.BackColor = If(ImageCanvas1.SnapToGrid, Color.LightGreen, SystemColors.Control)
    End Sub
    ''' <summary>
    ''' Rotates a copy rather than the canvas's own bitmap, because RotateFlip changes a bitmap in
    ''' place. The copy is handed to the canvas before the old image is disposed, so the canvas
    ''' never holds a disposed bitmap.
    ''' </summary>
    Private Sub RotateBaseImage(ByVal rft As RotateFlipType)
        If ImageCanvas1.ImageBitmap Is Nothing Then Exit Sub

        Dim oldImg = ImageCanvas1.ImageBitmap

        ' טעינה מחודשת עבור Rotate (Rotate() משנה bitmap)
        Dim newImg As New Bitmap(oldImg)
        ' A 90-degree type swaps the dimensions, so an 800x600 image becomes 600x800.
        newImg.RotateFlip(rft)

        ' החלפה נקייה בתוך הקנבס
        ImageCanvas1.ImageBitmap = newImg

        ' ניקוי משטח הפיגורות הישנות (כיוון שההמרה סיבוב-קצוות)
        ImageCanvas1.ClearAllObjects()

        ' שחרר את הישן
        Try : oldImg.Dispose() : Catch : End Try

        ' התאמה מחודשת לחלון
        ImageCanvas1.ResetViewToFit()
        ' סנכרון ה-UI (סרגל הפעולות)
        nudStrokeWidth.Value = CDec(Math.Max(0.1F, ImageCanvas1.PenWidth))
        nudTextSize.Value = Math.Max(6, CInt(ImageCanvas1.TextFontSizePx))
        ImageCanvas1.Invalidate()
    End Sub
    Private Sub LoadFontList()
        ' Cleared first so a second call does not list every family twice.
        cmbFont.Items.Clear()
        For Each fam As FontFamily In FontFamily.Families
            cmbFont.Items.Add(fam.Name)
        Next
        If cmbFont.Items.Count > 0 Then
            ' בחר גופן ברירת-מחדל אם קיים
            Dim preferred As Integer = cmbFont.Items.IndexOf(ImageCanvas1.TextFontName)
            If preferred >= 0 Then
                cmbFont.SelectedIndex = preferred
            Else
                ' Falls back to the first family and pushes it to the canvas so the list and
                ' canvas agree.
                cmbFont.SelectedIndex = 0
                ImageCanvas1.TextFontName = CStr(cmbFont.SelectedItem)
            End If
        End If
    End Sub
    Private Sub nudStrokeWidth_ValueChanged(sender As Object, e As EventArgs) Handles nudStrokeWidth.ValueChanged
        ' One width drives both freehand pen strokes and shapes.
        Dim w As Single = CSng(nudStrokeWidth.Value)
        ImageCanvas1.PenWidth = w
        ImageCanvas1.ShapeWidth = w
        ImageCanvas1.Invalidate()
    End Sub

    Private Sub btnStrokeColor_Click(sender As Object, e As EventArgs) Handles btnStrokeColor.Click
        ' The dialog opens preset to the current pen color; Cancel leaves both the pen and shape
        ' colors unchanged.
        _cdStroke.Color = ImageCanvas1.PenColor
        If _cdStroke.ShowDialog(Me) = DialogResult.OK Then
            ImageCanvas1.PenColor = _cdStroke.Color
            ImageCanvas1.ShapeColor = _cdStroke.Color
            ImageCanvas1.Invalidate()
        End If
    End Sub

    Private Sub cmbFont_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbFont.SelectedIndexChanged
        ' Guards against a change event that leaves no item selected, such as after the list is
        ' cleared.
        If cmbFont.SelectedItem Is Nothing Then Exit Sub
        ImageCanvas1.TextFontName = CStr(cmbFont.SelectedItem)
        ImageCanvas1.Invalidate()
    End Sub

    Private Sub nudTextSize_ValueChanged(sender As Object, e As EventArgs) Handles nudTextSize.ValueChanged
        ' There is no floor here; the control's own Minimum and Maximum limit the size.
        ImageCanvas1.TextFontSizePx = CSng(nudTextSize.Value)
        ImageCanvas1.Invalidate()
    End Sub

    Private Sub btnTextColor_Click(sender As Object, e As EventArgs) Handles btnTextColor.Click
        ' Opens preset to the current text color; only OK applies the new color and repaints.
        _cdText.Color = ImageCanvas1.TextColor
        If _cdText.ShowDialog(Me) = DialogResult.OK Then
            ImageCanvas1.TextColor = _cdText.Color
            ImageCanvas1.Invalidate()
        End If
    End Sub
End Class
