' Implements a small black-ink paint form that draws freehand strokes, lines, rectangles and
' ellipses onto a white bitmap shown in picCanvas. MouseDown records the start point, MouseMove
' either paints freehand strokes straight into the bitmap or updates previewEndPoint for Paint to
' draw on top, and MouseUp commits the shape into the bitmap. Each committed line is stored in
' lineSegments so later lines can start exactly on an existing endpoint, and a red dot marks that
' endpoint while hovering in line mode. A line's end can also snap to 10-degree angles when the
' guide checkbox is visible and checked. The bitmap and lineSegments are always reset together, on
' Clear or on resize.
Imports System.Drawing.Drawing2D

Public Class Form6

    ' ---------------------------
    '  ツールの種類
    ' ---------------------------
    Private Enum DrawTool
        None = 0
        Freehand
        Line
        Rectangle
        Ellipse
    End Enum

    Private currentTool As DrawTool = DrawTool.Freehand

    ' ドラッグ中かどうか
    Private isDrawing As Boolean = False

    ' ドラッグ開始点／ひとつ前の点（フリーハンド用）
    Private startPoint As Point
    ''' <summary>
    ''' Used only by the freehand tool: each drag move draws from lastPoint to the mouse and then
    ''' advances lastPoint, so the stroke is a chain of short segments.
    ''' </summary>
    Private lastPoint As Point

    ' プレビュー用（ドラッグ中の終点）
    Private previewEndPoint As Point

    ' 実体のキャンバス
    Private canvasBitmap As Bitmap

    ' --- 直線セグメントの情報と、端点スナップ用 ---
    Private Structure LineSegment
        Public StartPoint As Point
        Public EndPoint As Point
    End Structure

    ''' <summary>
    ''' Holds only lines committed with the Line tool. TrySnapToExistingEndpoint searches these
    ''' endpoints, and the list is cleared whenever the canvas is blanked so it never points at
    ''' erased lines.
    ''' </summary>
    Private lineSegments As New List(Of LineSegment)

    ' 既存の端点にスナップさせる「半径」
    Private Const SNAP_ENDPOINT_RADIUS As Integer = 10

    ' 「このマウス位置はスナップ対象の頂点です」と示すオーバーレイ用フラグ
    Private hoverSnapActive As Boolean = False
    ''' <summary>
    ''' Meaningful only while hoverSnapActive is True; otherwise it may hold a stale position.
    ''' </summary>
    Private hoverSnapPoint As Point

    ' ---------------------------
    '  初期化
    ' ---------------------------
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        InitCanvas()

        ' 太さのデフォルト
        numThickness.Value = 2

        ' 線のときだけ「ガイドにスナップ」を表示したいので、
        ' デフォルト（フリーハンド）では非表示にしておく
        chkAlignGuides.Visible = False
        ' The checkbox's visibility is part of the snap condition in MouseMove and MouseUp, so
        ' hiding it alone already turns angle snapping off.
        chkAlignGuides.Checked = False  ' デフォルトは OFF
    End Sub

    Private Sub InitCanvas()
        ' A zero-sized Bitmap cannot be created, so a collapsed control keeps the old canvas.
        If picCanvas.Width <= 0 OrElse picCanvas.Height <= 0 Then Exit Sub

        Dim oldBitmap As Bitmap = canvasBitmap
        ' The previous drawing is discarded, not copied, so resizing erases everything.
        canvasBitmap = New Bitmap(picCanvas.Width, picCanvas.Height)
        Using g = Graphics.FromImage(canvasBitmap)
            g.Clear(Color.White)
        End Using

        picCanvas.Image = canvasBitmap
        ' The old bitmap is disposed only after picCanvas.Image points at the new one, so the
        ' control never shows a disposed image.
        If oldBitmap IsNot Nothing Then oldBitmap.Dispose()

        ' キャンバスが変わるので、直線一覧もクリア
        lineSegments.Clear()
        hoverSnapActive = False
    End Sub

    Private Sub picCanvas_Resize(sender As Object, e As EventArgs) Handles picCanvas.Resize
        ' Resize can fire before the handle exists during form setup; Load calls InitCanvas itself
        ' in that case.
        If Me.IsHandleCreated Then
            If picCanvas.Width > 0 AndAlso picCanvas.Height > 0 Then
                InitCanvas()
            End If
        End If
    End Sub

    ' --- ツールボタン ---
    ' ガイドチェックボックスを隠してデフォルト状態にする
    Private Sub HideAlignGuides()
        chkAlignGuides.Visible = False
        ' Clearing Checked here means returning to the Line tool always shows the guide box
        ' unchecked.
        chkAlignGuides.Checked = False
    End Sub

    Private Sub btnFree_Click(sender As Object, e As EventArgs) Handles btnFree.Click
        currentTool = DrawTool.Freehand
        ' フリーハンドのときは「ガイドにスナップ」を非表示にする
        HideAlignGuides()
    End Sub

    Private Sub btnLine_Click(sender As Object, e As EventArgs) Handles btnLine.Click
        ' Checked is left as is, because leaving line mode through the other buttons has already
        ' cleared it.
        currentTool = DrawTool.Line
        ' 線モードのときだけ「ガイドにスナップ」を表示
        chkAlignGuides.Visible = True
    End Sub

    Private Sub btnRect_Click(sender As Object, e As EventArgs) Handles btnRect.Click
        currentTool = DrawTool.Rectangle
        ' ガイド機能は直線用なので非表示
        HideAlignGuides()
    End Sub

    Private Sub btnCircle_Click(sender As Object, e As EventArgs) Handles btnCircle.Click
        currentTool = DrawTool.Ellipse
        ' ガイド機能は直線用なので非表示
        HideAlignGuides()
    End Sub

    ' --- Clear: 真っ白にする ---
    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ' Unlike InitCanvas, this blanks the existing bitmap in place, so its size and
        ' picCanvas.Image stay the same.
        Using g = Graphics.FromImage(canvasBitmap)
            g.Clear(Color.White)
        End Using

        ' 描き直しなので直線一覧はリセット
        lineSegments.Clear()
        hoverSnapActive = False

        picCanvas.Invalidate()
    End Sub

    ' ---------------------------
    '  マウスイベント
    ' ---------------------------
    Private Sub picCanvas_MouseDown(sender As Object, e As MouseEventArgs) Handles picCanvas.MouseDown
        ' Only the left button starts a drag; other buttons leave isDrawing False, so MouseUp
        ' ignores them.
        If e.Button = MouseButtons.Left Then
            isDrawing = True

            ' スナップのハイライトはリセット
            hoverSnapActive = False

            Dim pt = e.Location

            ' 直線モードなら、既存の端点を掴めるようにスナップ
            If currentTool = DrawTool.Line Then
                Dim snapped As Boolean
                ' The start of a new line jumps to an existing endpoint within 10 px so the lines
                ' meet exactly; the snapped flag is not needed here.
                pt = TrySnapToExistingEndpoint(e.Location, snapped)
            End If

            startPoint = pt
            lastPoint = pt
            previewEndPoint = pt
        End If
    End Sub

    Private Sub picCanvas_MouseMove(sender As Object, e As MouseEventArgs) Handles picCanvas.MouseMove
        ' ① まだ描いてない（プレビュー中）
        If Not isDrawing Then
            If currentTool = DrawTool.Line Then
                Dim snapped As Boolean
                ' While hovering, this finds the endpoint a MouseDown here would grab, so the red
                ' marker shows what will happen.
                Dim tmp = TrySnapToExistingEndpoint(e.Location, snapped)

                ' ★ スナップ候補が見つかったときだけ ON
                hoverSnapActive = snapped
                If snapped Then
                    hoverSnapPoint = tmp
                End If
            Else
                hoverSnapActive = False
            End If

            ' プレビュー再描画
            picCanvas.Invalidate()
            ' Every hover move repaints, even for tools without a marker, which also clears a
            ' marker left over from line mode.
            Exit Sub
        End If

        ' ② ここから下は「ドラッグ中」の処理
        Dim thickness = CInt(numThickness.Value)

        ' ドラッグ中はスナップチェックをしない
        hoverSnapActive = False

        Select Case currentTool

            Case DrawTool.Freehand
                Using g = Graphics.FromImage(canvasBitmap)
                    g.SmoothingMode = SmoothingMode.AntiAlias
                    Using pen As New Pen(Color.Black, thickness)
                        ' Round caps fill the joints between consecutive short segments so the
                        ' stroke has no notches at corners.
                        pen.StartCap = LineCap.Round
                        pen.EndCap = LineCap.Round
                        g.DrawLine(pen, lastPoint, e.Location)
                    End Using
                End Using
                lastPoint = e.Location
                picCanvas.Invalidate()

            Case DrawTool.Line
                ' 直線：ここでのプレビュー終点を計算
                Dim endPt = e.Location

                ' チェックされているときだけガイドにスナップ（終点側）
                If chkAlignGuides.Visible AndAlso chkAlignGuides.Checked Then
                    ' Only the end of the line snaps to angle guides; existing-endpoint snapping
                    ' applies only to the start.
                    endPt = SnapPointToGuides(startPoint, endPt)
                End If

                previewEndPoint = endPt
                picCanvas.Invalidate()

            Case DrawTool.Rectangle, DrawTool.Ellipse
                previewEndPoint = e.Location
                picCanvas.Invalidate()

        End Select
    End Sub

    Private Sub picCanvas_MouseUp(sender As Object, e As MouseEventArgs) Handles picCanvas.MouseUp
        ' Covers a MouseUp without a left-button MouseDown, such as a right-click.
        If Not isDrawing Then Exit Sub

        isDrawing = False

        Dim thickness = CInt(numThickness.Value)

        ' Freehand strokes were already written into the bitmap during MouseMove, so there is
        ' nothing to commit.
        If currentTool <> DrawTool.Freehand Then
            ' 確定時の終点
            Dim finalEnd = previewEndPoint

            ' 線の場合は最後にももう一度スナップ計算（保険）
            If currentTool = DrawTool.Line Then
                If chkAlignGuides.Visible AndAlso chkAlignGuides.Checked Then
                    ' If the mouse never moved, previewEndPoint still equals startPoint, and the
                    ' zero-length check returns it unchanged.
                    finalEnd = SnapPointToGuides(startPoint, finalEnd)
                End If
            End If

            Using g = Graphics.FromImage(canvasBitmap)
                g.SmoothingMode = SmoothingMode.AntiAlias
                DrawShape(g, currentTool, startPoint, finalEnd, thickness)
            End Using

            ' --- 直線の場合は、その確定線分を記録（他の線から吸い付く対象にする） ---
            If currentTool = DrawTool.Line Then
                ' A click without dragging records a segment whose two endpoints are the same
                ' point.
                Dim seg As New LineSegment()
                seg.StartPoint = startPoint
                seg.EndPoint = finalEnd
                lineSegments.Add(seg)
            End If

            picCanvas.Invalidate()
        End If
    End Sub

    ' ---------------------------
    '  描画（Paintイベント）
    ' ---------------------------
    Private Sub picCanvas_Paint(sender As Object, e As PaintEventArgs) Handles picCanvas.Paint
        ' Paint draws over picCanvas.Image without changing the bitmap, so the preview and the
        ' marker disappear on the next repaint.
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias

        ' 図形プレビュー
        If isDrawing AndAlso currentTool <> DrawTool.Freehand Then
            DrawShape(e.Graphics,
                      currentTool,
                      startPoint,
                      previewEndPoint,
                      CInt(numThickness.Value))
        End If

        ' スナップ対象の頂点に赤丸を描く（「吸い付きます」マーク）
        If currentTool = DrawTool.Line AndAlso hoverSnapActive Then
            ' The circle is centred on the snap point: for (100, 50) and r = 5 it fills the 10×10
            ' box at (95, 45).
            Dim r As Integer = 5

            ' 塗りつぶし赤丸
            Using b As New SolidBrush(Color.Red)
                e.Graphics.FillEllipse(b,
                           hoverSnapPoint.X - r, hoverSnapPoint.Y - r,
                           2 * r, 2 * r)
            End Using

            ' 黒い縁
            Using p As New Pen(Color.Black, 1)
                e.Graphics.DrawEllipse(p,
                           hoverSnapPoint.X - r, hoverSnapPoint.Y - r,
                           2 * r, 2 * r)
            End Using
        End If
    End Sub

    ' ---------------------------
    '  図形描画
    ' ---------------------------
    Private Sub DrawShape(g As Graphics,
                          tool As DrawTool,
                          p1 As Point,
                          p2 As Point,
                          thickness As Integer)

        Dim rect = MakeRectangle(p1, p2)

        ' 黒一色で描く
        Using pen As New Pen(Color.Black, thickness)
            ' The Freehand case falls through here and draws nothing.
            Select Case tool
                Case DrawTool.Line
                    g.DrawLine(pen, p1, p2)

                Case DrawTool.Rectangle
                    g.DrawRectangle(pen, rect)

                Case DrawTool.Ellipse
                    g.DrawEllipse(pen, rect)
            End Select
        End Using
    End Sub

    ' 2点から矩形を作る
    Private Function MakeRectangle(p1 As Point, p2 As Point) As Rectangle
        ' Normalising the corner lets a drag in any direction work: p1 (50, 80) and p2 (20, 30)
        ' give (20, 30) with width 30 and height 50.
        Dim x As Integer = Math.Min(p1.X, p2.X)
        Dim y As Integer = Math.Min(p1.Y, p2.Y)
        Dim w As Integer = Math.Abs(p1.X - p2.X)
        Dim h As Integer = Math.Abs(p1.Y - p2.Y)
        Return New Rectangle(x, y, w, h)
    End Function

    ' ---------------------------
    '  角度スナップ（ガイドに吸わせる処理）
    ' ---------------------------
    Private Function SnapPointToGuides(start As Point, [end] As Point) As Point
        ' Screen Y grows downward, so positive angles run clockwise. For example, start (0, 0) and
        ' end (100, 20) give about 11.3°, which rounds to 10°; the length is about 101.98, so the
        ' result is (100, 18).
        Dim dx As Double = [end].X - start.X
        Dim dy As Double = [end].Y - start.Y

        ' 長さ 0 ならそのまま返す
        If dx = 0 AndAlso dy = 0 Then
            Return [end]
        End If

        ' 角度（ラジアン）
        Dim rad As Double = Math.Atan2(dy, dx)

        ' 0〜360度に正規化
        Dim deg As Double = rad * 180.0 / Math.PI
        ' This maps Atan2's range of -180 to 180 onto 0 to 360.
        If deg < 0 Then deg += 360.0

        ' 10度刻みにスナップ
        Dim snappedDeg = Math.Round(deg / 10.0) * 10.0
        If snappedDeg >= 360.0 Then
            ' 355° rounds to 360°, which is folded back to 0° because both mean the same
            ' direction.
            snappedDeg -= 360.0
        End If

        ' 元々の長さはそのまま使い、角度だけスナップした位置を終点にする
        Dim dist As Double = Math.Sqrt(dx * dx + dy * dy)
        Dim snappedRad = snappedDeg * Math.PI / 180.0
        Dim newDx = dist * Math.Cos(snappedRad)
        Dim newDy = dist * Math.Sin(snappedRad)

        ' CInt rounds to the nearest integer, so the result can sit up to half a pixel off the
        ' exact snapped angle.
        Dim newX = start.X + CInt(newDx)
        Dim newY = start.Y + CInt(newDy)

        Return New Point(newX, newY)
    End Function

    ' ---------------------------
    '  端点スナップ（他の直線の頂点に吸い付かせる）
    ' ---------------------------
    ' 戻り値：スナップした端点（なければ元の位置）
    ' snapped：スナップできたかどうか
    Private Function TrySnapToExistingEndpoint(pos As Point, ByRef snapped As Boolean) As Point
        snapped = False

        Dim best As Point = pos
        ' Squared distances avoid square roots. Starting at radius squared (100) accepts only
        ' endpoints within 10 px, and lowering it on each hit keeps the nearest one.
        Dim bestDist2 As Integer = SNAP_ENDPOINT_RADIUS * SNAP_ENDPOINT_RADIUS

        For Each seg In lineSegments
            ' 始点
            Dim dx As Integer = seg.StartPoint.X - pos.X
            Dim dy As Integer = seg.StartPoint.Y - pos.Y
            Dim d2 As Integer = dx * dx + dy * dy
            ' Using <= means that, on equal distances, the endpoint checked later wins, such as
            ' two lines sharing a vertex.
            If d2 <= bestDist2 Then
                bestDist2 = d2
                best = seg.StartPoint
                snapped = True
            End If

            ' 終点
            dx = seg.EndPoint.X - pos.X
            dy = seg.EndPoint.Y - pos.Y
            d2 = dx * dx + dy * dy
            If d2 <= bestDist2 Then
                bestDist2 = d2
                best = seg.EndPoint
                snapped = True
            End If
        Next

        Return best
    End Function

End Class
