' Renders a fixed test layout with System.Drawing.Printing and shows it in a preview dialog.
' Print_Test builds a PrintDocument for a named printer and attaches Print_title_handler to its
' PrintPage event while the preview is open. The page handler keeps its place in the class fields
' count and i between PrintPage calls, so each page continues where the previous one stopped.
' getFontstyle and getstringformat turn short keywords into the font styles and right-to-left
' layouts that the drawing code uses.
Imports System.Drawing.Printing

Public Class PrintDocHandler
    ''' <summary>
    ''' Running number of rows drawn across all pages of one job. Print_title_handler stops once it
    ''' passes 300, then resets it to 0.
    ''' </summary>
    Dim count As Integer = 0
    ''' <summary>
    ''' Row index within the current page, from 0 to 50. It sets each row's vertical position and
    ''' wraps to 0 when a page fills.
    ''' </summary>
    Dim i As Integer = 0
    Sub New()

    End Sub
    ''' <summary>
    ''' Shows the document in a PdocPreview dialog for the given printer. The paper source is an
    ''' index into that printer's paper sources. Any exception during setup or preview is caught and
    ''' dropped, so the call returns without a message.
    ''' </summary>
    Sub Print_Test(ByVal printername As String, printerpapersource As String, Optional ByVal DocumentName As String = "", Optional ByVal optionA As String = "")
        Try
            ' An empty paper source becomes the value "-1", which keeps the printer's default
            ' paper source.
            If printerpapersource = "" Then printerpapersource = "-1"
            Using pdoc As New PrintDocument With {.DocumentName = DocumentName}
                With pdoc
                    .PrinterSettings.PrinterName = printername
                    ' The string is converted implicitly to an integer index into PaperSources. It
                    ' must therefore hold a number inside that printer's list, or the call ends in
                    ' the Catch block.
                    If Not printerpapersource = "-1" Then .DefaultPageSettings.PaperSource = .PrinterSettings.PaperSources(printerpapersource)

                    ' StandardPrintController renders without the status dialog that PrintDocument
                    ' shows by default.
                    Dim printcontroller As New StandardPrintController
                    .PrintController = printcontroller
                    .PrinterSettings.PrintRange = PrintRange.AllPages

                    ' The preview control raises PrintPage on pdoc to draw its pages, so the
                    ' handler must be attached before ShowDialog.
                    AddHandler .PrintPage, AddressOf Print_title_handler
                    Using preview As New PdocPreview
                        preview.PrintPreviewControl1.Document = pdoc
                        preview.ShowDialog()
                    End Using
                    RemoveHandler .PrintPage, AddressOf Print_title_handler
                End With
            End Using
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Draws one header block. It has a gray box at x 10 to 110 and y 5 to 35 with a centered code,
    ''' two bold labels to its right, a black rule at y 50, and a label and value pair below it. All
    ''' positions are fixed pixel offsets from tbX and tbY, both 0 here, and widths come from
    ''' borderline (400).
    ''' </summary>
    Private Sub Print_body_handler(ByVal sender As System.Object, ByVal args As PrintPageEventArgs)
        Dim rectg As New Rectangle(0, 0, 0, 0)
        Dim tx As String = ""
        Dim ty As Integer = 0
        Dim td As Integer = 10
        Dim ly As Integer = 0
        Dim paperwidth As Integer = 800
        Dim paperheight As Integer = 1130
        Dim borderline As Integer = 400
        Dim borderline2 As Integer = 284
        Dim qrcodesize As Integer = 0
        Dim tbX As Integer = 0
        Dim tbY As Integer = 0
        With args
            Dim pen As New Pen(Color.Gray, 1)
            'Code to print boxes for second part ie orderline
            'column-2
            rectg = New Rectangle(tbX + 10, tbY + 5, 100, 30)
            args.Graphics.DrawRectangle(pen, rectg)
            Dim font As New Font("arial", 15, getFontstyle("BOLD"))
            tx = "998899"
            args.Graphics.DrawString(tx, font, Brushes.Black, rectg, getstringformat("CENTER", True))


            font = New Font("arial", 14, getFontstyle("BOLD"))
            ' Labels start at x 110 and are borderline - 115 = 285 wide, so they end at x 395, 5
            ' short of the 400 border.
            rectg = New Rectangle(110, tbY + 5, (borderline - 115), 20)
            args.Graphics.DrawString("לקlkfkljgk;dsj;וח: ", font, Brushes.Black, rectg, getstringformat("RIGHT", True))
            font = New Font("arial", 14, getFontstyle("BOLD"))
            rectg = New Rectangle(110, tbY + 25, (borderline - 115), 20)
            args.Graphics.DrawString("אתר: ", font, Brushes.Black, rectg, getstringformat("RIGHT", True))
            pen = New Pen(Color.Black, 1)
            Dim pstart As New Point(tbX + 10, tbY + 50)
            ' The rule runs from x 10 to borderline - 10 = 390, matching the margins of the labels
            ' above it.
            Dim pend As New Point(borderline - 10, tbY + 50)
            args.Graphics.DrawLine(pen, pstart, pend)

            'totextful font size
            font = New Font("arial", 14, getFontstyle("REGULAR"))
            ' The label sits in the last 100 pixels before the border: x 300, width 95, ending at
            ' 395.
            rectg = New Rectangle(borderline - 100, tbY + 55, 95, 20)
            args.Graphics.DrawString("זיהוי ברזל:", font, Brushes.Black, rectg, getstringformat("RIGHT", True))

            ' The value box starts 250 left of the border, at x 150, and is 145 wide. It ends at
            ' 295, just left of the label at 300.
            rectg = New Rectangle(borderline - 250, tbY + 55, 145, 20)

            font = New Font("arial", 14, getFontstyle("BOLD"))

            args.Graphics.DrawString("סתם שורה", font, Brushes.Black, rectg, getstringformat("RIGHT", True))

        End With

    End Sub
    ''' <summary>
    ''' Prints numbered rows, 51 per page. i is the row index within the page and count is the
    ''' running total. Page 1 holds rows 1..51 and count ends at 51. Five full pages bring count to
    ''' 255, and the sixth page prints 46 rows before count reaches 301 and the loop ends with
    ''' HasMorePages False. After the last page, count and i are set back to 0.
    ''' </summary>
    Private Sub Print_title_handler(ByVal sender As System.Object, ByVal args As PrintPageEventArgs)
        Dim rectg As New Rectangle(0, 0, 0, 0)
        Dim rectg2 As New Rectangle(0, 0, 0, 0)
        Dim tx As String = ""
        Dim ty As Integer = 0
        Dim tx1 As String = ""
        Dim tx2 As String = ""
        Dim td As Integer = 10
        Dim ly As Integer = 0
        Dim paperwidth As Integer = 800
        Dim paperheight As Integer = 1130
        Dim borderline As Integer = 400
        Dim borderline2 As Integer = 284
        Dim qrcodesize As Integer = 0
        Dim soff As Integer = 0
        Dim off As Integer = 280
        Dim ty1 As Integer = 0
        Dim tbX As Integer = 0
        Dim tbY As Integer = 0
        With args
            Dim pen As Pen
            'only text prints
            Dim font As Font
            font = New Font("arial", 14, getFontstyle("BOLD"))
            ly = 0
            pen = New Pen(Color.Gray, 1)
            Dim thrshd As Single = 10.0F
            While count <= 300
                ' Each row is 20 high and sits at y = 20 * (i + 1). The first row is at 20 and the
                ' 51st, with i = 50, is at 1020.
                rectg = New Rectangle(110, 20 * (1 + i), (borderline - 115), 20)
                ' The printed number is i + 1, so numbering restarts at 1 on every page while
                ' count keeps the overall total.
                args.Graphics.DrawString("שורה מס: " & ((1 + i)), font, Brushes.Black, rectg, getstringformat("RIGHT", True))
                thrshd = thrshd + 20.0F
                count += 1 'increment count
                ' HasMorePages is cleared on every ordinary row, so the last page ends the job
                ' once the While test fails. Only the wrap branch asks for another page.
                If i < 50 Then
                    i += 1
                    args.HasMorePages = False
                Else
                    ' Returning right after the 51st row leaves count unchanged, so the next
                    ' PrintPage call resumes from that total.
                    i = 0
                    args.HasMorePages = True
                    font.Dispose()
                    pen.Dispose()
                    Exit Sub
                End If

            End While
            font.Dispose()
            pen.Dispose()
            ' Resetting the shared fields lets the next document printed through this instance
            ' start again from row 1.
            count = 0
            i = 0
        End With
    End Sub
    ''' <summary>
    ''' Maps a keyword, in any letter case, to a FontStyle; both strikeout spellings are accepted.
    ''' An unknown word reaches the end without a Return, so the function yields the default
    ''' FontStyle value 0, which is Regular.
    ''' </summary>
    Function getFontstyle(ByVal str As String) As FontStyle
        Dim result As New FontStyle
        Select Case UCase(str)
            Case "BOLD"
                Return FontStyle.Bold
            Case "ITALIC"
                Return FontStyle.Italic
            Case "REGULAR"
                Return FontStyle.Regular
            Case "UNDERLINE"
                Return FontStyle.Underline
            Case "STRIKEOUT", "STRILEOUT"
                Return FontStyle.Strikeout
            Case Else

        End Select
    End Function
    ''' <summary>
    ''' Builds a StringFormat from an alignment keyword. With rtl set, Near is the right edge, so
    ''' "RIGHT" maps to Near and "LEFT" maps to Far. Any other keyword keeps the default alignment.
    ''' Vertical direction is added when isver is True.
    ''' </summary>
    Function getstringformat(ByVal str As String, ByVal rtl As Boolean, Optional ByVal isver As Boolean = False) As StringFormat
        Dim strformat As New StringFormat
        Select Case UCase(str)
            Case "CENTER"
                strformat.Alignment = StringAlignment.Center
                strformat.LineAlignment = StringAlignment.Center
            Case "RIGHT"
                strformat.Alignment = StringAlignment.Near
                strformat.LineAlignment = StringAlignment.Near
            Case "LEFT"
                strformat.Alignment = StringAlignment.Far
                strformat.LineAlignment = StringAlignment.Far
        End Select
        If rtl Then
            strformat.FormatFlags = StringFormatFlags.DirectionRightToLeft
            If isver = True Then
                ' The two flags are separate bits, so adding DirectionVertical to
                ' DirectionRightToLeft gives the same value as combining them with Or.
                strformat.FormatFlags += StringFormatFlags.DirectionVertical
            End If

        Else
            If isver = True Then
                strformat.FormatFlags = StringFormatFlags.DirectionVertical
            End If

        End If
        Return strformat
    End Function
End Class
