' Form that lists shape groups and, when one is picked, fills a second list view with the matching
' rows of TBL_Shapes. Load builds dt_grp, which may start with a favorites group (ID -10) and
' always ends with an all-shapes group (ID -1000). Shown then selects the first group and calls
' LoadShapes. LoadShapes yields through Application.DoEvents, so a newer call can start mid-fill;
' a generation counter makes the older fill stop. When isFromOrder is set, clicking a shape
' returns its NID in SelectedDRW with DialogResult OK.
Imports MetroSet_UI.Forms

Public Class List_shapesByGroups
    Dim dt_grp As New DataTable
    Dim Shapes As New DataTable
    Dim dt_fav As New DataTable
    ''' <summary>
    ''' Row filter built in Load from the user's favorites, e.g. TzoraID 5 and 9 give "(NID=5) or
    ''' (NID=9)".
    ''' </summary>
    Dim FavTxt As String = ""
    Dim h As Integer = 150
    Dim w As Integer = 300
    Dim xIndex As Integer = 0
    ''' <summary>
    ''' Incremented on every LoadShapes call so an earlier, still-running fill can tell it has been
    ''' superseded.
    ''' </summary>
    Dim loadGen As Integer = 0
    Dim tmp_dr As DataRow
    ''' <summary>
    ''' Set by the caller before showing the form.
    ''' </summary>
    Public isFromOrder As Boolean = False
    Public isFrmFav As Boolean = False
    Public SelectedDRW As Long = 0


    Private Sub MetroDefaultSetButton2_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton2.Click
        Close()
    End Sub

    Private Sub List_shapesByGroups_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Raises SelectedIndexChanged, which calls LoadShapes; dt_grp has no rows yet, so that
        ' call returns at once.
        MetroSetComboBox1.SelectedIndex = 1
        If isFrmFav = True Then
            dt_grp = TBL_Shapes_Groups.Copy
        Else
            dt_fav = get_DS_TBL_users_Employees_Shapes_Favorite_By_UserID(Declares.UsrInfo.UserID, Declares.UsrInfo.EmployeeID)
            ' Clone copies only the schema, so the favorites row is added first and the real
            ' groups are merged after it.
            dt_grp = TBL_Shapes_Groups.Clone
            If dt_fav.Rows.Count <> 0 Then
                dt_grp.Rows.Add(-10, TrnsLN("מועדפים שלי", LN))
                dt_grp.Merge(TBL_Shapes_Groups.Copy)
                For Each it As DataRow In dt_fav.Rows
                    If FavTxt <> "" Then FavTxt &= " or "
                    FavTxt &= "(NID=" & it("TzoraID") & ")"
                Next
            Else
                dt_grp = TBL_Shapes_Groups.Copy
            End If
        End If

        ' Added after all other groups, so it is always the last item.
        dt_grp.Rows.Add(-1000, TrnsLN("כל המאגר", LN))

        For Each rwg As DataRow In dt_grp.Rows
            ' Items are added in dt_grp row order, so a list index is also a dt_grp row index.
            Ctl_ListView_ShapesGroup1.Add(CLng(rwg("ID")), CStr(rwg("Uname")))
        Next
    End Sub

    Private Sub Ctl_ListView_ShapesGroup1_ItemClick(sender As Object, Index As Integer) Handles Ctl_ListView_ShapesGroup1.ItemClick
        xIndex = Index
        LoadShapes(Index)
    End Sub

    ''' <summary>
    ''' Works from xIndex rather than indx, so callers set xIndex before calling.
    ''' </summary>
    Sub LoadShapes(indx As Integer)
        If dt_grp.Rows.Count = 0 Then Exit Sub
        loadGen += 1
        Dim myGen As Integer = loadGen
        Panel6.BringToFront()
        VisualProgressIndicator1.Refresh()
        Panel6.Visible = True
        Label1.Text = TrnsLN("התאזר בסבלנות, טוען צורות ...", LN)
        ' Lets the overlay and label paint before the fill starts.
        Application.DoEvents()
        MetroSetTile2.Text = CStr(dt_grp.Rows(xIndex)("Uname"))
        MetroSetTile2.Refresh()


        Shapes = TBL_Shapes.Clone
        Select Case dt_grp.Rows(xIndex)("ID")
            Case -1000  'All
                Shapes.Merge(TBL_Shapes.Copy)
            Case -10  'Fav
                ' The match is checked first because CopyToDataTable throws on an empty row set.
                If TBL_Shapes.Select(FavTxt, "", DataViewRowState.CurrentRows).Length <> 0 Then
                    Shapes.Merge(TBL_Shapes.Select(FavTxt, "", DataViewRowState.CurrentRows).CopyToDataTable.Copy)
                Else
                    Shapes = TBL_Shapes.Clone
                End If
            Case Else
                If TBL_Shapes.Select("tblGroup='" & dt_grp.Rows(xIndex)("ID") & "'", "", DataViewRowState.CurrentRows).Length <> 0 Then
                    Shapes.Merge(TBL_Shapes.Select("tblGroup='" & dt_grp.Rows(xIndex)("ID") & "'", "", DataViewRowState.CurrentRows).CopyToDataTable.Copy)
                Else
                    Shapes = TBL_Shapes.Clone
                End If
        End Select
        ' Appends the count, e.g. a group name followed by " - 12".
        MetroSetTile2.Text = MetroSetTile2.Text & " - " & Shapes.Rows.Count
        MetroSetTile2.Refresh()
        Ctl_ListView_Shapes1.Clear()
        Dim iCount As Integer = 0
        For Each rws As DataRow In Shapes.Rows
            iCount += 1
            Label1.Text = TrnsLN("התאזר בסבלנות, טוען", LN) & " (" & Shapes.Rows.Count & " / " & iCount & ") " & TrnsLN("צורות ...", LN)
            Ctl_ListView_Shapes1.Add(rws, h, w)
            Application.DoEvents()
            ' A newer call has raised loadGen during DoEvents, so this fill stops and leaves the
            ' overlay to that call.
            If myGen <> loadGen Then Exit Sub
        Next
        Panel6.Visible = False
    End Sub

    Private Sub Ctl_ListView_Shapes1_ItemClick(sender As Object, Index As Integer) Handles Ctl_ListView_Shapes1.ItemClick
        If isFromOrder Then
            ' Index is the row position in Shapes, since items were added in Shapes row order.
            SelectedDRW = CLng(Shapes.Rows(Index)("NID"))
            DialogResult = DialogResult.OK
            Close()
        End If
    End Sub

    Private Sub MetroSetComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MetroSetComboBox1.SelectedIndexChanged
        ' Index 2 gives 300 by 150, the same as the field defaults.
        Select Case MetroSetComboBox1.SelectedIndex
            Case 0
                w = 150
                h = 75
            Case 1
                w = 200
                h = 100
            Case 2
                w = 300
                h = 150
        End Select
        LoadShapes(xIndex)
    End Sub

    Private Sub Panel6_SizeChanged(sender As Object, e As EventArgs) Handles Panel6.SizeChanged
        VisualProgressIndicator1.Location = getCenterLocation(Panel6, VisualProgressIndicator1, 0, 0)
        Label1.Location = getCenterLocation(Panel6, Label1, 0, 100)
    End Sub

    Public Function getCenterLocation(mainCtl As System.Windows.Forms.Control, centeredCtl As System.Windows.Forms.Control, addtoW As Integer, addtoH As Integer) As Point
        ' A 400-wide panel and a 100-wide control give X = 150, plus addtoW.
        Dim Xcenter As Integer = CInt((mainCtl.Width - centeredCtl.Width) / 2 + addtoW)
        Dim Ycenter As Integer = CInt((mainCtl.Height - centeredCtl.Height) / 2 + addtoH)
        Return New Point(Xcenter, Ycenter)
    End Function

    Private Sub List_shapesByGroups_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Ctl_ListView_ShapesGroup1.SelectItem(0)
        xIndex = 0
        LoadShapes(0)
    End Sub

    Private Sub Ctl_ListView_ShapesGroup1_Load(sender As Object, e As EventArgs) Handles Ctl_ListView_ShapesGroup1.Load
    End Sub
End Class
