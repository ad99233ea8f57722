' Renders one order row as a 970×81 PNG strip and returns its bytes, with the layout chosen by the
' LN language code. For "he" or "ar" the strip runs right to left. Rows whose SID is 998 draw a
' picture built from the DRW998 resource through LoadPrm, while other rows decode their picture
' from the Base64 text in Row.IMG. For "en" the other rows' layout is mirrored left to right.
' Labels go through Funcs.TrnsLN with LN, and lengths, weights and prices go through
' Funcs.formatCurr. The weight price is Mfor1Ton times Row.meshkalall, and any unmatched LN value
' returns Nothing.
Partial Public Class Add_newOrder_DGV
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns PNG bytes of the strip. It returns Nothing when LN matches none of the cases, or
    ''' when drawing a non-998 row under he/ar throws. Mfor1Ton is used only for the weight-price
    ''' figure. For SID 998 under he/ar, a ZehuiBarzel without '|' or a failure in LoadPrm reaches
    ''' the caller, since that branch has no handler.
    ''' </summary>
    Public Function DrawImg(ByVal Row As ws.OrderRows, ByVal Mfor1Ton As Double) As Byte()
        ' LN is lowercased, so "HE" or "En" also match. The he and ar codes share one
        ' right-to-left layout.
        Select Case LCase(LN)
            Case "he", "ar"
                ' A SID 998 row always leaves this block by returning or by throwing, so the code
                ' after End If runs only for other SID values.
                If Row.SID = 998 Then
                    ' ZehuiBarzel must contain at least one '|'. The text before it becomes the
                    ' identifier, and the text after it becomes Strctr, which is passed to LoadPrm
                    ' and drawn in the top box. For "abc | xyz" the trimmed parts are "abc" and
                    ' "xyz". With no '|', index 1 throws.
                    Dim identifier As String = Trim(Row.ZehuiBarzel.Split("|")(0))
                    Dim Strctr As String = Trim(Row.ZehuiBarzel.Split("|")(1))
                    Dim cageText As String = ""

                    ' The DRW998 resource is the base picture. LoadPrm receives it together with
                    ' Strctr, and its result replaces img2 before saving.
                    Dim img2 As Image = My.Resources.DRW998
                    Using Drw As New IO.MemoryStream
                        img2 = LoadPrm(img2, Strctr)
                        ' The image returned by LoadPrm is written as PNG and read back into
                        ' prmimg, which is the image actually drawn into the shape box.
                        img2.Save(Drw, Imaging.ImageFormat.Png)
                        Dim Img2Arr As Byte() = Drw.ToArray

                        Dim prmimg As Image = Image.FromStream(New IO.MemoryStream(Img2Arr))

                        ' Strip layout: the row number takes x 921–968, the shape box x 755–920,
                        ' and the text lines run leftward from x 750. Prices and their labels fill
                        ' x 10–215, left of the divider at x 218.
                        Dim outputImage As New Bitmap(970, 81)
                        Dim rect4 As New Rectangle(550, 5, 100, 21)
                        ' With DirectionRightToLeft, Near alignment means the right edge of a
                        ' cell. So the cells set to Near below keep their text against the right
                        ' side, and each value chain grows leftward.
                        Dim sf4 As New StringFormat With {.Alignment = StringAlignment.Center, .FormatFlags = StringFormatFlags.DirectionRightToLeft}
                        Dim f4 As New Font("Microsoft Sans Serif", 14, FontStyle.Bold)
                        Dim b4 As New SolidBrush(Color.Black)
                        Dim pen As New Pen(Color.FromArgb(65, 177, 225), 1)
                        Dim prmrct As New Rectangle(755, 5, 165, 71)
                        ' rect4 and sf4 are reused for every cell. Each DrawString uses whatever
                        ' rectangle and alignment are current at that moment, so moving an
                        ' assignment moves the text that follows it.
                        Using g = Graphics.FromImage(outputImage)
                            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
                            rect4 = New Rectangle(921, 5, 47, 23)
                            ' The row number is drawn in 14-point bold black. All other labels and
                            ' values use Arial 13 in gray, except the identifier in the pen's blue
                            ' and the quantity in 17-point black.
                            g.DrawString(Row.RowID, f4, b4, rect4, sf4)
                            g.DrawImage(prmimg, 755, 5, 165, 71)
                            g.DrawRectangle(pen, prmrct)
                            rect4 = New Rectangle(700, 5, 50, 23)
                            g.DrawString(Funcs.TrnsLN("עיבוד", LN) & ":", New Font("Arial", 13), New SolidBrush(Color.Gray), rect4, sf4)
                            ' A RagelRatich value of 1 selects the first label. Any other value,
                            ' including 0, selects the second.
                            If Row.RagelRatich = 1 Then
                                cageText = Funcs.TrnsLN("רגיל", LN)
                            Else
                                cageText = Funcs.TrnsLN("רתיך", LN)
                            End If
                            rect4 = New Rectangle(655, 5, 45, 23)
                            g.DrawString(cageText, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), rect4, sf4)
                            sf4.Alignment = StringAlignment.Near
                            rect4 = New Rectangle(610, 5, 45, 23)
                            g.DrawString(Funcs.TrnsLN("זיהוי", LN) & ":", New Font("Arial", 13), New SolidBrush(Color.Gray), rect4, sf4)
                            rect4 = New Rectangle(390, 5, 220, 23)
                            g.DrawString(identifier, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.FromArgb(65, 177, 225)), rect4, sf4)
                            ' dx starts at x 655, the left edge of the cell holding the
                            ' RagelRatich text, minus that text's measured bold width. The
                            ' second-line values then line up under it. For a 40-pixel text dx is
                            ' 615. Assigning the Single result to an Integer rounds it to whole
                            ' pixels.
                            Dim sz As SizeF = g.MeasureString(cageText, New Font("Arial", 13, FontStyle.Bold))
                            Dim dx As Integer = 655 - sz.Width
                            rect4 = New Rectangle(700, 28, 50, 23)
                            g.DrawString(Funcs.TrnsLN("אורך", LN) & ":", New Font("Arial", 13), New SolidBrush(Color.Gray), rect4, sf4)
                            cageText = Funcs.formatCurr(Row.lnth, 2, True, 2, "מ'")
                            sz = g.MeasureString(cageText, New Font("Arial", 13))
                            sf4.Alignment = StringAlignment.Center
                            ' The length value cell is exactly as wide as its measured text and
                            ' ends at the first dx, so centring it keeps the number flush with
                            ' that edge.
                            rect4 = New Rectangle(dx, 28, sz.Width, 23)
                            g.DrawString(cageText, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), rect4, sf4)
                            cageText = Funcs.TrnsLN("משקל", LN) & ":"
                            sz = g.MeasureString(cageText, New Font("Arial", 13))
                            ' Each next segment on the second line is placed left of the previous
                            ' one by subtracting its own measured width from dx.
                            dx -= sz.Width
                            rect4 = New Rectangle(dx, 28, sz.Width, 23)
                            sf4.Alignment = StringAlignment.Near
                            g.DrawString(cageText, New Font("Arial", 13), New SolidBrush(Color.Gray), rect4, sf4)
                            cageText = Funcs.formatCurr(Row.meshkal, 2, True, 2, "ק''ג")
                            sz = g.MeasureString(cageText, New Font("Arial", 13, FontStyle.Bold))
                            ' The weight value gets 30 extra pixels: its cell starts 30 pixels
                            ' further left and is 30 wider. Near alignment still keeps the text
                            ' against the weight label. From dx 560 with a 70-pixel value, dx
                            ' becomes 460 and the cell spans 460–560.
                            dx = dx - sz.Width - 30
                            rect4 = New Rectangle(dx, 28, sz.Width + 30, 23)
                            g.DrawString(cageText, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), rect4, sf4)

                            cageText = Funcs.TrnsLN("אורך ∑", LN) & ":"
                            sz = g.MeasureString(cageText, New Font("Arial", 13))
                            ' The third line is anchored at x 750 and does not follow the second
                            ' line's dx. The label cell ends at 750 and is 5 pixels wider than its
                            ' text. For an 80-pixel label the cell starts at 665; a 60-pixel
                            ' length total then moves dx to 600.
                            dx = 750 - (sz.Width + 5)
                            rect4 = New Rectangle(750 - (sz.Width + 5), 51, sz.Width + 5, 23)
                            sf4.Alignment = StringAlignment.Near
                            g.DrawString(cageText, New Font("Arial", 13), New SolidBrush(Color.Gray), rect4, sf4)
                            cageText = Funcs.formatCurr(Row.lnthall, 0, True, 2, Funcs.TrnsLN("מ'", LN))
                            sz = g.MeasureString(cageText, New Font("Arial", 13, FontStyle.Bold))
                            dx = dx - sz.Width - 5
                            rect4 = New Rectangle(dx, 51, sz.Width + 5, 23)
                            g.DrawString(cageText, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), rect4, sf4)

                            cageText = Funcs.TrnsLN("משקל ∑", LN) & ":"
                            sz = g.MeasureString(cageText, New Font("Arial", 13))
                            ' The weight-total label keeps a 3-pixel gap instead of the 5 used for
                            ' values, and its value follows further left in the same way.
                            dx = dx - sz.Width - 3
                            rect4 = New Rectangle(dx, 51, sz.Width + 3, 23)
                            g.DrawString(cageText, New Font("Arial", 13), New SolidBrush(Color.Gray), rect4, sf4)
                            cageText = Funcs.formatCurr(Row.meshkalall, 0, True, 2, Funcs.TrnsLN("ק''ג", LN))
                            sz = g.MeasureString(cageText, New Font("Arial", 13, FontStyle.Bold))
                            dx = dx - sz.Width - 5
                            rect4 = New Rectangle(dx, 51, sz.Width + 5, 23)
                            g.DrawString(cageText, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), rect4, sf4)

                            'price
                            Dim Sm As Double = (Mfor1Ton * Row.meshkalall)
                            ' Sm is Mfor1Ton multiplied by Row.meshkalall. With 3.2 and 1500 it is
                            ' 4800. It is used both in the first price cell and in the total
                            ' below.
                            cageText = Funcs.formatCurr(Sm, 0, True, 2, Funcs.TrnsLN("₪", LN))
                            sz = g.MeasureString(cageText, New Font("Arial", 13, FontStyle.Bold))
                            ' The price column uses fixed 110-pixel cells at x 10, on y 5, 28 and
                            ' 51. These cells are independent of the dx chain used for the text
                            ' lines.
                            dx = 10
                            rect4 = New Rectangle(dx, 5, 110, 23)
                            g.DrawString(cageText, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), rect4, sf4)

                            cageText = Funcs.formatCurr(Sm, 0, True, 2, Funcs.TrnsLN("₪", LN))
                            sz = g.MeasureString(cageText, New Font("Arial", 13, FontStyle.Bold))
                            dx = 10
                            rect4 = New Rectangle(dx, 5, 110, 23)
                            g.DrawString(cageText, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), rect4, sf4)

                            ' The second price cell is the sum of SumHetoch, Sumkefuf and
                            ' SumYehedot. With 100, 50 and 25 it shows 175.
                            cageText = Funcs.formatCurr(Row.SumHetoch + Row.Sumkefuf + Row.SumYehedot, 0, True, 2, Funcs.TrnsLN("₪", LN))
                            sz = g.MeasureString(cageText, New Font("Arial", 13, FontStyle.Bold))
                            dx = 10
                            rect4 = New Rectangle(dx, 28, 110, 23)
                            g.DrawString(cageText, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), rect4, sf4)

                            ' The total cell adds Sm to that sum: 4800 + 175 = 4975 with the
                            ' figures above. It is not measured first, because its cell width is
                            ' fixed.
                            cageText = Funcs.formatCurr(Sm + Row.SumHetoch + Row.Sumkefuf + Row.SumYehedot, 0, True, 2, Funcs.TrnsLN("₪", LN))
                            dx = 10
                            rect4 = New Rectangle(dx, 51, 110, 23)
                            g.DrawString(cageText, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), rect4, sf4)

                            ' Price labels sit in 95-pixel cells at x 120, between the price
                            ' values and the divider at x 218, on the same three lines as the
                            ' values.
                            cageText = Funcs.TrnsLN("מחיר משקל", LN) & ":"
                            dx = 120
                            rect4 = New Rectangle(dx, 5, 95, 23)
                            g.DrawString(cageText, New Font("Arial", 13), New SolidBrush(Color.Gray), rect4, sf4)

                            cageText = Funcs.TrnsLN("מחיר עבודה", LN) & ":"
                            dx = 120
                            rect4 = New Rectangle(dx, 28, 95, 23)
                            g.DrawString(cageText, New Font("Arial", 13), New SolidBrush(Color.Gray), rect4, sf4)

                            cageText = Funcs.TrnsLN("מחיר סה''כ", LN) & ":"
                            dx = 120
                            rect4 = New Rectangle(dx, 51, 95, 23)
                            g.DrawString(cageText, New Font("Arial", 13), New SolidBrush(Color.Gray), rect4, sf4)

                            ' From here text is centred both horizontally and vertically. Strctr
                            ' fills a framed 160-pixel box at the top of the area right of the
                            ' divider. This row has no checkbox column.
                            sf4.Alignment = StringAlignment.Center
                            sf4.LineAlignment = StringAlignment.Center
                            dx = 120
                            rect4 = New Rectangle(223, 5, 160, 23)
                            g.DrawString(Strctr, New Font("Arial", 13), New SolidBrush(Color.Gray), rect4, sf4)
                            g.DrawRectangle(pen, rect4)
                            g.DrawLine(pen, 218, 7, 218, 74)
                            ' The quantity is drawn large in a framed 100×37 box starting at y 28,
                            ' which is directly below the Strctr box that ends there.
                            cageText = Row.qtw
                            sf4.Alignment = StringAlignment.Center
                            sf4.LineAlignment = StringAlignment.Center
                            dx = 120
                            rect4 = New Rectangle(251, 28, 100, 37)
                            g.DrawString(cageText, New Font("Arial", 17, FontStyle.Bold), New SolidBrush(Color.Black), rect4, sf4)
                            g.DrawRectangle(pen, rect4)
                            pen = New Pen(Color.FromArgb(65, 177, 225), 1)
                            ' A full-width line on the last pixel row, y 80, closes the strip.
                            g.DrawLine(pen, 0, 80, 970, 80)
                            g.Dispose()
                            ' The encoded PNG bytes are the method's result; the Bitmap itself is
                            ' not handed back.
                            Using ms As New IO.MemoryStream()
                                outputImage.Save(ms, Imaging.ImageFormat.Png)
                                Return ms.ToArray
                            End Using
                        End Using
                    End Using
                End If

                ' Reached only when SID is not 998.
                Dim rowText = ""
                ' Any exception in this block is caught by the empty handler, after which the
                ' method returns Nothing. This covers bad Base64 in IMG, an unreadable image, or a
                ' failing TrnsLN or formatCurr call.
                Try
                    rowText = ""
                    ' Row.IMG must be Base64 text of an image that Image.FromStream can read, or empty: a row
                    ' whose picture is not stored with the order (an element row) gets an empty shape frame.
                    Dim Img2Arr As Byte() = Convert.FromBase64String(Row.IMG)

                    Dim prmimg As Image = If(Img2Arr.Length = 0, New Bitmap(1, 1), Image.FromStream(New IO.MemoryStream(Img2Arr)))

                    ' Same strip size and right-to-left cell grid as the SID 998 drawing. Here the
                    ' whole ZehuiBarzel is the identifier, and the second line starts with koter
                    ' in fixed cells.
                    Dim outputImage As New Bitmap(970, 81)
                    Dim rect4 As New Rectangle(550, 5, 100, 21)
                    Dim sf4 As New StringFormat With {.Alignment = StringAlignment.Center, .FormatFlags = StringFormatFlags.DirectionRightToLeft}
                    Dim f4 As New Font("Microsoft Sans Serif", 14, FontStyle.Bold)
                    Dim b4 As New SolidBrush(Color.Black)
                    Dim pen As New Pen(Color.FromArgb(65, 177, 225), 1)
                    Dim prmrct As New Rectangle(755, 5, 165, 71)
                    Using g = Graphics.FromImage(outputImage)
                        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
                        rect4 = New Rectangle(921, 5, 47, 23)
                        g.DrawString(Row.RowID, f4, b4, rect4, sf4)
                        g.DrawImage(prmimg, 755, 5, 165, 71)
                        g.DrawRectangle(pen, prmrct)
                        rect4 = New Rectangle(700, 5, 50, 23)
                        g.DrawString(Funcs.TrnsLN("עיבוד", LN) & ":", New Font("Arial", 13), New SolidBrush(Color.Gray), rect4, sf4)
                        If Row.RagelRatich = 1 Then
                            rowText = Funcs.TrnsLN("רגיל", LN)
                        Else
                            rowText = Funcs.TrnsLN("רתיך", LN)
                        End If
                        rect4 = New Rectangle(655, 5, 45, 23)
                        g.DrawString(rowText, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), rect4, sf4)
                        sf4.Alignment = StringAlignment.Near
                        rect4 = New Rectangle(610, 5, 45, 23)
                        g.DrawString(Funcs.TrnsLN("זיהוי", LN) & ":", New Font("Arial", 13), New SolidBrush(Color.Gray), rect4, sf4)
                        rect4 = New Rectangle(390, 5, 220, 23)
                        ' ZehuiBarzel is drawn whole here, without splitting on '|'.
                        g.DrawString(Row.ZehuiBarzel, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.FromArgb(65, 177, 225)), rect4, sf4)


                        rect4 = New Rectangle(700, 28, 50, 23)
                        g.DrawString(Funcs.TrnsLN("קוטר", LN) & ":", New Font("Arial", 13), New SolidBrush(Color.Gray), rect4, sf4)
                        sf4.Alignment = StringAlignment.Center
                        rect4 = New Rectangle(655, 28, 45, 23)
                        ' koter is drawn as given, without formatCurr, centred in the 45-pixel
                        ' cell at x 655.
                        g.DrawString(Row.koter, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), rect4, sf4)
                        rect4 = New Rectangle(610, 28, 45, 23)
                        sf4.Alignment = StringAlignment.Near
                        g.DrawString(Funcs.TrnsLN("אורך", LN) & ":", New Font("Arial", 13), New SolidBrush(Color.Gray), rect4, sf4)

                        rowText = Funcs.formatCurr(Row.lnth, 2, True, 2, Funcs.TrnsLN("מ'", LN))
                        Dim sz As SizeF = g.MeasureString(rowText, New Font("Arial", 13, FontStyle.Bold))
                        ' Here the chain begins at x 610, the left edge of the length label, so
                        ' the length value sits just left of that label. A 50-pixel value gives dx
                        ' 560. The weight label and the 30-pixel-padded weight value follow
                        ' leftward as in the 998 drawing.
                        Dim dx As Integer = 610 - sz.Width
                        rect4 = New Rectangle(dx, 28, sz.Width, 23)
                        g.DrawString(rowText, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), rect4, sf4)
                        rowText = Funcs.TrnsLN("משקל", LN) & ":"
                        sz = g.MeasureString(rowText, New Font("Arial", 13))
                        dx -= sz.Width
                        rect4 = New Rectangle(dx, 28, sz.Width, 23)
                        sf4.Alignment = StringAlignment.Near
                        g.DrawString(rowText, New Font("Arial", 13), New SolidBrush(Color.Gray), rect4, sf4)
                        rowText = Funcs.formatCurr(Row.meshkal, 2, True, 2, Funcs.TrnsLN("ק''ג", LN))
                        sz = g.MeasureString(rowText, New Font("Arial", 13, FontStyle.Bold))
                        dx = dx - sz.Width - 30
                        rect4 = New Rectangle(dx, 28, sz.Width + 30, 23)
                        g.DrawString(rowText, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), rect4, sf4)

                        rowText = Funcs.TrnsLN("סה''כ אורך", LN) & ":"
                        sz = g.MeasureString(rowText, New Font("Arial", 13))
                        ' The third line is anchored at x 750 with the label cell exactly as wide
                        ' as its text, with no 5-pixel padding. The totals then chain leftward
                        ' with gaps of 5 and 3.
                        dx = 750 - (sz.Width)
                        rect4 = New Rectangle(750 - (sz.Width), 51, sz.Width, 23)
                        sf4.Alignment = StringAlignment.Near
                        g.DrawString(rowText, New Font("Arial", 13), New SolidBrush(Color.Gray), rect4, sf4)
                        rowText = Funcs.formatCurr(Row.lnthall, 0, True, 2, Funcs.TrnsLN("מ'", LN))
                        sz = g.MeasureString(rowText, New Font("Arial", 13, FontStyle.Bold))
                        dx = dx - sz.Width - 5
                        rect4 = New Rectangle(dx, 51, sz.Width + 5, 23)
                        g.DrawString(rowText, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), rect4, sf4)

                        rowText = Funcs.TrnsLN("סה''כ משקל", LN) & ":"
                        sz = g.MeasureString(rowText, New Font("Arial", 13))
                        dx = dx - sz.Width - 3
                        rect4 = New Rectangle(dx, 51, sz.Width + 3, 23)
                        g.DrawString(rowText, New Font("Arial", 13), New SolidBrush(Color.Gray), rect4, sf4)
                        rowText = Funcs.formatCurr(Row.meshkalall, 0, True, 2, Funcs.TrnsLN("ק''ג", LN))
                        sz = g.MeasureString(rowText, New Font("Arial", 13, FontStyle.Bold))
                        dx = dx - sz.Width - 5
                        rect4 = New Rectangle(dx, 51, sz.Width + 5, 23)
                        g.DrawString(rowText, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), rect4, sf4)

                        'price
                        Dim Sm As Double = (Mfor1Ton * Row.meshkalall)
                        ' The same three price figures are used: the Mfor1Ton × meshkalall weight
                        ' price, the SumHetoch + Sumkefuf + SumYehedot sum, and their total, in
                        ' fixed cells at x 10.
                        rowText = Funcs.formatCurr(Sm, 0, True, 2, Funcs.TrnsLN("₪", LN))
                        sz = g.MeasureString(rowText, New Font("Arial", 13, FontStyle.Bold))
                        dx = 10
                        rect4 = New Rectangle(dx, 5, 110, 23)
                        g.DrawString(rowText, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), rect4, sf4)

                        rowText = Funcs.formatCurr(Row.SumHetoch + Row.Sumkefuf + Row.SumYehedot, 0, True, 2, Funcs.TrnsLN("₪", LN))
                        sz = g.MeasureString(rowText, New Font("Arial", 13, FontStyle.Bold))
                        dx = 10
                        rect4 = New Rectangle(dx, 28, 110, 23)
                        g.DrawString(rowText, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), rect4, sf4)

                        rowText = Funcs.formatCurr(Sm + Row.SumHetoch + Row.Sumkefuf + Row.SumYehedot, 0, True, 2, Funcs.TrnsLN("₪", LN))
                        dx = 10
                        rect4 = New Rectangle(dx, 51, 110, 23)
                        g.DrawString(rowText, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), rect4, sf4)

                        rowText = Funcs.TrnsLN("מחיר משקל", LN) & ":"
                        dx = 120
                        rect4 = New Rectangle(dx, 5, 95, 23)
                        g.DrawString(rowText, New Font("Arial", 13), New SolidBrush(Color.Gray), rect4, sf4)

                        rowText = Funcs.TrnsLN("מחיר עבודה", LN) & ":"
                        dx = 120
                        rect4 = New Rectangle(dx, 28, 95, 23)
                        g.DrawString(rowText, New Font("Arial", 13), New SolidBrush(Color.Gray), rect4, sf4)

                        rowText = Funcs.TrnsLN("מחיר סה''כ", LN) & ":"
                        dx = 120
                        rect4 = New Rectangle(dx, 51, 95, 23)
                        g.DrawString(rowText, New Font("Arial", 13), New SolidBrush(Color.Gray), rect4, sf4)


                        ' The divider at x 218 separates the price block from the checkbox column
                        ' and the quantity box.
                        g.DrawLine(pen, 218, 7, 218, 74)
                        ' Each flag is checked for a nonzero value. kefuf, Hetoch and Yehedot pick
                        ' the checked or unchecked resource, drawn at y 7, 30 and 53, beside the
                        ' three price lines.
                        If Row.kefuf <> 0 Then
                            g.DrawImage(My.Resources.checked, 222, 7, 22, 22)
                        Else
                            g.DrawImage(My.Resources.unchecked, 222, 7, 22, 22)
                        End If
                        If Row.Hetoch <> 0 Then
                            g.DrawImage(My.Resources.checked, 222, 30, 22, 22)
                        Else
                            g.DrawImage(My.Resources.unchecked, 222, 30, 22, 22)
                        End If
                        If Row.Yehedot <> 0 Then
                            g.DrawImage(My.Resources.checked, 222, 53, 22, 22)
                        Else
                            g.DrawImage(My.Resources.unchecked, 222, 53, 22, 22)
                        End If
                        rowText = Row.qtw
                        sf4.Alignment = StringAlignment.Center
                        sf4.LineAlignment = StringAlignment.Center
                        dx = 120
                        ' The quantity box sits at y 22, centred in the 81-pixel height, because
                        ' no Strctr box occupies the top here.
                        rect4 = New Rectangle(251, 22, 100, 37)
                        g.DrawString(rowText, New Font("Arial", 17, FontStyle.Bold), New SolidBrush(Color.Black), rect4, sf4)
                        g.DrawRectangle(pen, rect4)
                        pen = New Pen(Color.FromArgb(65, 177, 225), 1)
                        g.DrawLine(pen, 0, 80, 970, 80)
                        g.Dispose()
                        ' The result is the PNG encoding of the finished strip.
                        Using ms As New IO.MemoryStream()
                            outputImage.Save(ms, Imaging.ImageFormat.Png)
                            Return ms.ToArray
                        End Using
                    End Using
                Catch ex As Exception

                End Try

            ' The en layout mirrors the right-to-left one. The row number and shape are on the
            ' left, text lines flow rightward from x 220, and prices are at the right edge.
            Case "en"
                Dim rowText = ""
                ' This path has no Try, so a malformed IMG or unreadable image throws to the
                ' caller; an empty one gets an empty shape frame.
                Dim Img2Arr As Byte() = Convert.FromBase64String(Row.IMG)

                Dim prmimg As Image = If(Img2Arr.Length = 0, New Bitmap(1, 1), Image.FromStream(New IO.MemoryStream(Img2Arr)))

                Dim outputImage As New Bitmap(970, 81)
                Dim rect4 As New Rectangle(550, 5, 100, 21)
                ' Without DirectionRightToLeft, Near alignment means the left edge of each cell in
                ' this branch.
                Dim sf4 As New StringFormat With {.Alignment = StringAlignment.Center}
                Dim f4 As New Font("Microsoft Sans Serif", 14, FontStyle.Bold)
                Dim b4 As New SolidBrush(Color.Black)
                Dim pen As New Pen(Color.FromArgb(65, 177, 225), 1)
                Dim prmrct As New Rectangle(755, 5, 165, 71)
                Using g = Graphics.FromImage(outputImage)
                    g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
                    ' The row number takes the first 47 pixels, and the shape box spans x 50–215.
                    rect4 = New Rectangle(2, 5, 47, 23)
                    g.DrawString(Row.RowID, f4, b4, rect4, sf4)
                    prmrct = New Rectangle(50, 5, 165, 71)
                    g.DrawImage(prmimg, 50, 5, 165, 71)
                    g.DrawRectangle(pen, prmrct)
                    Dim f As New Font("Arial", 13, FontStyle.Bold)
                    Dim sz = TextRenderer.MeasureText(rowText, f)
                    Dim posx As Integer = 0
                    ' posx tracks the next free x on the current line. Each cell is exactly as
                    ' wide as TextRenderer.MeasureText reports, and posx advances by that width.
                    ' With a 70-pixel label, the RagelRatich text starts at 290.
                    rowText = Funcs.TrnsLN("עיבוד", LN) & ":"
                    f = New Font("Arial", 13)
                    sz = TextRenderer.MeasureText(rowText, f)
                    rect4 = New Rectangle(220, 5, sz.Width, 23)
                    posx = 220 + sz.Width
                    g.DrawString(rowText, f, New SolidBrush(Color.Gray), rect4, sf4)
                    If Row.RagelRatich = 1 Then
                        rowText = Funcs.TrnsLN("רגיל", LN)
                    Else
                        rowText = Funcs.TrnsLN("רתיך", LN)
                    End If
                    f = New Font("Arial", 13, FontStyle.Bold)
                    sz = TextRenderer.MeasureText(rowText, f)
                    rect4 = New Rectangle(posx, 5, sz.Width, 23)
                    posx += sz.Width
                    g.DrawString(rowText, f, New SolidBrush(Color.Gray), rect4, sf4)
                    sf4.Alignment = StringAlignment.Near
                    rowText = Funcs.TrnsLN("זיהוי", LN) & ":"
                    f = New Font("Arial", 13)
                    sz = TextRenderer.MeasureText(rowText, f)
                    rect4 = New Rectangle(posx, 5, sz.Width, 23)
                    posx += sz.Width
                    g.DrawString(rowText, f, New SolidBrush(Color.Gray), rect4, sf4)
                    rowText = Row.ZehuiBarzel
                    f = New Font("Arial", 13, FontStyle.Bold)
                    sz = TextRenderer.MeasureText(rowText, f)
                    rect4 = New Rectangle(posx, 5, sz.Width, 23)
                    posx += sz.Width
                    g.DrawString(rowText, f, New SolidBrush(Color.FromArgb(65, 177, 225)), rect4, sf4)

                    ' The second line restarts at x 220.
                    posx = 220
                    rowText = Funcs.TrnsLN("קוטר", LN) & ":"
                    f = New Font("Arial", 13)
                    sz = TextRenderer.MeasureText(rowText, f)
                    rect4 = New Rectangle(posx, 28, sz.Width, 23)
                    ' The koter and length labels advance posx by 7 fewer pixels than their width,
                    ' so the value overlaps the end of the label cell. A 50-pixel label puts koter
                    ' at 263.
                    posx += (sz.Width) - 7
                    g.DrawString(rowText, f, New SolidBrush(Color.Gray), rect4, sf4)
                    rowText = Row.koter
                    f = New Font("Arial", 13, FontStyle.Bold)
                    sz = TextRenderer.MeasureText(rowText, f)
                    ' koter is centred in a cell of its own measured width. Alignment goes back to
                    ' Near before the next label.
                    sf4.Alignment = StringAlignment.Center
                    rect4 = New Rectangle(posx, 28, sz.Width, 23)
                    g.DrawString(Row.koter, f, New SolidBrush(Color.Gray), rect4, sf4)
                    posx += sz.Width
                    rowText = Funcs.TrnsLN("אורך", LN) & ":"
                    f = New Font("Arial", 13)
                    sz = TextRenderer.MeasureText(rowText, f)
                    rect4 = New Rectangle(posx, 28, sz.Width, 23)
                    posx += (sz.Width) - 7
                    sf4.Alignment = StringAlignment.Near
                    g.DrawString(rowText, f, New SolidBrush(Color.Gray), rect4, sf4)
                    rowText = Funcs.formatCurr(Row.lnth, 2, True, 2, Funcs.TrnsLN("מ'", LN))
                    f = New Font("Arial", 13, FontStyle.Bold)
                    sz = TextRenderer.MeasureText(rowText, f)
                    rect4 = New Rectangle(posx, 28, sz.Width, 23)
                    posx += sz.Width
                    g.DrawString(rowText, f, New SolidBrush(Color.Gray), rect4, sf4)

                    rowText = Funcs.TrnsLN("משקל", LN) & ":"
                    f = New Font("Arial", 13)
                    sz = TextRenderer.MeasureText(rowText, f)
                    rect4 = New Rectangle(posx, 28, sz.Width, 23)
                    posx += sz.Width
                    sf4.Alignment = StringAlignment.Near
                    g.DrawString(rowText, f, New SolidBrush(Color.Gray), rect4, sf4)
                    rowText = Funcs.formatCurr(Row.meshkal, 2, True, 2, Funcs.TrnsLN("ק''ג", LN))
                    f = New Font("Arial", 13, FontStyle.Bold)
                    sz = TextRenderer.MeasureText(rowText, f)
                    rect4 = New Rectangle(posx, 28, sz.Width, 23)
                    posx += sz.Width
                    g.DrawString(rowText, f, New SolidBrush(Color.Gray), rect4, sf4)
                    ' The third line also restarts at x 220. Its label and value pairs advance by
                    ' their full widths, with no 7-pixel overlap.
                    posx = 220

                    rowText = Funcs.TrnsLN("סה''כ אורך", LN) & ":"
                    f = New Font("Arial", 13)
                    sz = TextRenderer.MeasureText(rowText, f)
                    rect4 = New Rectangle(posx, 51, sz.Width, 23)
                    posx += sz.Width
                    sf4.Alignment = StringAlignment.Near
                    g.DrawString(rowText, f, New SolidBrush(Color.Gray), rect4, sf4)
                    rowText = Funcs.formatCurr(Row.lnthall, 0, True, 2, Funcs.TrnsLN("מ'", LN))
                    f = New Font("Arial", 13, FontStyle.Bold)
                    sz = TextRenderer.MeasureText(rowText, f)
                    rect4 = New Rectangle(posx, 51, sz.Width, 23)
                    posx += sz.Width
                    g.DrawString(rowText, f, New SolidBrush(Color.Gray), rect4, sf4)

                    rowText = Funcs.TrnsLN("סה''כ משקל", LN) & ":"
                    f = New Font("Arial", 13)
                    sz = TextRenderer.MeasureText(rowText, f)
                    rect4 = New Rectangle(posx, 51, sz.Width, 23)
                    posx += sz.Width
                    g.DrawString(rowText, f, New SolidBrush(Color.Gray), rect4, sf4)
                    rowText = Funcs.formatCurr(Row.meshkalall, 0, True, 2, Funcs.TrnsLN("ק''ג", LN))
                    f = New Font("Arial", 13, FontStyle.Bold)
                    sz = TextRenderer.MeasureText(rowText, f)
                    rect4 = New Rectangle(posx, 51, sz.Width, 23)
                    posx += sz.Width
                    g.DrawString(rowText, f, New SolidBrush(Color.Gray), rect4, sf4)
                    ' sm uses the same formula as the right-to-left branches. The three price
                    ' values go in fixed 110-pixel cells at x 850, on y 5, 28 and 51.
                    Dim sm As Double = (Mfor1Ton * Row.meshkalall)
                    posx = 850
                    rowText = Funcs.formatCurr(sm, 0, True, 2, Funcs.TrnsLN("₪", LN))
                    f = New Font("Arial", 13, FontStyle.Bold)
                    sz = TextRenderer.MeasureText(rowText, f)
                    rect4 = New Rectangle(posx, 5, 110, 23)
                    g.DrawString(rowText, f, New SolidBrush(Color.Gray), rect4, sf4)
                    rowText = Funcs.formatCurr(Row.SumHetoch + Row.Sumkefuf + Row.SumYehedot, 0, True, 2, Funcs.TrnsLN("₪", LN))
                    f = New Font("Arial", 13, FontStyle.Bold)
                    sz = TextRenderer.MeasureText(rowText, f)
                    rect4 = New Rectangle(posx, 28, 110, 23)
                    g.DrawString(rowText, f, New SolidBrush(Color.Gray), rect4, sf4)
                    rowText = Funcs.formatCurr(sm + Row.SumHetoch + Row.Sumkefuf + Row.SumYehedot, 0, True, 2, Funcs.TrnsLN("₪", LN))
                    rect4 = New Rectangle(posx, 51, 110, 23)
                    g.DrawString(rowText, New Font("Arial", 13, FontStyle.Bold), New SolidBrush(Color.Gray), rect4, sf4)
                    ' Price labels sit in 105-pixel cells at x 745, directly left of their values.
                    rowText = Funcs.TrnsLN("מחיר משקל", LN) & ":"
                    posx = 745
                    rect4 = New Rectangle(posx, 5, 105, 23)
                    g.DrawString(rowText, New Font("Arial", 13), New SolidBrush(Color.Gray), rect4, sf4)

                    rowText = Funcs.TrnsLN("מחיר עבודה", LN) & ":"
                    posx = 745
                    rect4 = New Rectangle(posx, 28, 105, 23)
                    g.DrawString(rowText, New Font("Arial", 13), New SolidBrush(Color.Gray), rect4, sf4)

                    rowText = Funcs.TrnsLN("מחיר סה''כ", LN) & ":"
                    posx = 745
                    rect4 = New Rectangle(posx, 51, 105, 23)
                    g.DrawString(rowText, New Font("Arial", 13), New SolidBrush(Color.Gray), rect4, sf4)
                    ' The divider at x 743 mirrors the one at x 218. The checkbox column at x 719
                    ' and the quantity box at x 617–717 sit left of it.
                    g.DrawLine(pen, 743, 7, 743, 74)
                    posx = 719
                    If Row.kefuf <> 0 Then
                        g.DrawImage(My.Resources.checked, posx, 7, 22, 22)
                    Else
                        g.DrawImage(My.Resources.unchecked, posx, 7, 22, 22)
                    End If
                    If Row.Hetoch <> 0 Then
                        g.DrawImage(My.Resources.checked, posx, 30, 22, 22)
                    Else
                        g.DrawImage(My.Resources.unchecked, posx, 30, 22, 22)
                    End If
                    If Row.Yehedot <> 0 Then
                        g.DrawImage(My.Resources.checked, posx, 53, 22, 22)
                    Else
                        g.DrawImage(My.Resources.unchecked, posx, 53, 22, 22)
                    End If

                    ' The quantity is centred in a framed 100×37 box at y 22, as in the
                    ' right-to-left layout.
                    rowText = Row.qtw
                    sf4.Alignment = StringAlignment.Center
                    sf4.LineAlignment = StringAlignment.Center
                    rect4 = New Rectangle(617, 22, 100, 37)
                    g.DrawString(rowText, New Font("Arial", 17, FontStyle.Bold), New SolidBrush(Color.Black), rect4, sf4)
                    g.DrawRectangle(pen, rect4)
                    pen = New Pen(Color.FromArgb(65, 177, 225), 1)
                    g.DrawLine(pen, 0, 80, 970, 80)
                    g.Dispose()
                    ' The result is the PNG encoding of the finished strip.
                    Using ms As New IO.MemoryStream()
                        outputImage.Save(ms, Imaging.ImageFormat.Png)
                        Return ms.ToArray
                    End Using
                End Using
        End Select
        ' Reached for any LN other than he, ar or en, and after an exception caught in the non-998
        ' he/ar branch.
        Return Nothing
    End Function
End Class
