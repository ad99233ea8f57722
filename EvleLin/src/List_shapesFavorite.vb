' Shows the current user's favorite shapes in a list view and lets the user add or remove
' favorites. On Shown, the favorite rows are fetched into dt_fav and WriteSQLString turns their
' TzoraID values into an OR filter held in FavTxt. Setting the size combo then triggers
' LoadShapes, which copies the matching rows of Declares.TBL_Shapes into Shapes and fills the
' list. The add and remove handlers keep dt_fav, FavTxt, Shapes and the list view in step and
' persist each change through the storage routines.
Imports EvleLin.XMLHelperClass
Imports MetroSet_UI
Imports VisualPlus.Enumerators
Public Class List_shapesFavorite
    Private Sub MetroDefaultSetButton2_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton2.Click
        Me.Close()
    End Sub

    Dim dt_fav As DataTable = New DataTable
    Dim FavTxt As String = ""
    ''' <summary>
    ''' Appends to FavTxt without resetting it, so callers clear FavTxt first. For TzoraID values 5
    ''' and 9 it yields "(NID=5) or (NID=9)". An empty dt_fav leaves FavTxt unchanged.
    ''' </summary>
    Public Sub WriteSQLString()

        If dt_fav.Rows.Count <> 0 Then
            Dim dr As DataRow
            For Each dr In dt_fav.Rows
                If FavTxt <> "" Then
                    FavTxt = FavTxt & " or "
                End If
                FavTxt = FavTxt & "(NID=" & dr("TzoraID") & ")"
            Next
        End If

    End Sub
    Private Sub List_shapesFavorite_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Ctl_ListView_ShapesGroup1_ItemClick(sender As Object, Index As Integer)
        xIndex = Index
        LoadShapes()
    End Sub
    Dim Shapes As DataTable = New DataTable
    Public Sub LoadShapes()
        Me.Panel6.BringToFront()
        Me.VisualProgressIndicator1.Refresh()
        Me.Panel6.Visible = True
        Me.Label1.Text = TrnsLN("התאזר בסבלנות, טוען צורות ...", LN)
        ' DoEvents lets the overlay panel and label paint before the long loading loop starts.
        Application.DoEvents()
        ' Clone copies only the schema, so Shapes starts empty. With an empty FavTxt it stays
        ' empty and the tile shows 0.
        Shapes = Declares.TBL_Shapes.Clone

        If FavTxt <> "" Then
            ' The length check comes first because CopyToDataTable throws on an empty sequence.
            If Declares.TBL_Shapes.Select(Me.FavTxt, "", System.Data.DataViewRowState.CurrentRows).Length <> 0 Then
                Me.Shapes.Merge(Declares.TBL_Shapes.Select(Me.FavTxt, "", System.Data.DataViewRowState.CurrentRows).CopyToDataTable.Copy)
            Else
                Me.Shapes = Declares.TBL_Shapes.Clone
            End If
        End If
        Me.MetroSetTile2.Text = TrnsLN("צורות מועדפים", LN) & " - " & Shapes.Rows.Count
        Me.MetroSetTile2.Refresh()
        Me.Ctl_ListView_Shapes1.Clear()
        Dim i As Integer = 0
        Dim dr As DataRow
        ' DoEvents inside the loop lets user input through, so these controls are disabled while
        ' loading. The Finally block re-enables them even if Add throws.
        Me.MetroSetComboBox1.Enabled = False
        Me.Button1.Enabled = False
        Me.Button2.Enabled = False
        Try
            For Each dr In Me.Shapes.Rows
                i += 1
                ' Shows the total first and the position second, e.g. "(12 / 3)" for the third of
                ' twelve shapes.
                Me.Label1.Text = TrnsLN("התאזר בסבלנות, טוען", LN) & " (" & Me.Shapes.Rows.Count & " / " & i & ") " & TrnsLN("צורות ...", LN)
                Me.Ctl_ListView_Shapes1.Add(dr, h, w)
                System.Windows.Forms.Application.DoEvents()
            Next
        Finally
            Me.MetroSetComboBox1.Enabled = True
            Me.Button1.Enabled = True
            Me.Button2.Enabled = True
        End Try
        Me.Panel6.Visible = False
    End Sub
    Dim h As Integer = 150
    Dim w As Integer = 300
    Dim xIndex As Integer = 0


    Private Sub Ctl_ListView_Shapes1_ItemClick(sender As Object, Index As Integer) Handles Ctl_ListView_Shapes1.ItemClick
        Cindx = Index
        ' Index is used directly as a row index into Shapes, which relies on the list view order
        ' matching the Shapes row order.
        Me.SelectedDRW = Me.Shapes.Rows(Index).Item("NID")
        Me.Button2.Text = TrnsLN("מחק צורה", LN) & " " & Me.SelectedDRW
    End Sub

    Private Sub MetroSetComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MetroSetComboBox1.SelectedIndexChanged
        ' Indexes 0, 1 and 2 map to 150x75, 200x100 and 300x150. Any other index keeps the
        ' previous size, and the list is reloaded either way.
        Select Case Me.MetroSetComboBox1.SelectedIndex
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
        LoadShapes()
    End Sub
    Private Sub Panel6_SizeChanged(sender As Object, e As EventArgs) Handles Panel6.SizeChanged
        Me.VisualProgressIndicator1.Location = getCenterLocation(Me.Panel6, Me.VisualProgressIndicator1, 0, 0)
        Me.Label1.Location = getCenterLocation(Me.Panel6, Me.Label1, 0, 100)
    End Sub
    Public Function getCenterLocation(ByVal mainCtl As System.Windows.Forms.Control, ByVal centeredCtl As System.Windows.Forms.Control, ByVal addtoW As Integer, ByVal addtoH As Integer) As Point
        ' "/" yields a Double that is rounded on assignment to Integer. A panel 401 wide and a
        ' control 100 wide give 150.5, which rounds to 150, plus addtoW.
        Dim x As Integer = ((mainCtl.Width - centeredCtl.Width) / 2) + addtoW
        Dim y As Integer = ((mainCtl.Height - centeredCtl.Height) / 2) + addtoH
        Return New Point(x, y)
    End Function
    Dim tmp_dr As DataRow
    Public isFromOrder As Boolean = False

    Private Sub List_shapesFavorite_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Order matters: dt_fav and FavTxt must be ready before setting SelectedIndex, whose
        ' change event calls LoadShapes at 200x100.
        dt_fav = get_DS_TBL_users_Employees_Shapes_Favorite_By_UserID(Declares.UsrInfo.UserID, Declares.UsrInfo.EmployeeID)
        WriteSQLString()
        Me.MetroSetComboBox1.SelectedIndex = 1
    End Sub

    Public SelectedDRW As Long = 0
    Dim Cindx As Integer = -1
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim frm As New List_shapesByGroups
        frm.isFromOrder = True
        frm.isFrmFav = True
        frm.ShowDialog()
        If frm.DialogResult = DialogResult.OK Then
            ' Rejects a shape already in dt_fav, so the same id is never stored or listed twice.
            If dt_fav.Select("TzoraID=" & frm.SelectedDRW, "", System.Data.DataViewRowState.CurrentRows).Length <> 0 Then
                MsgBox(TrnsLN("צורה שבחרת קיימת במאגר מועדפים", LN))
            Else
                ' A single value fills the first column of the new row.
                dt_fav.Rows.Add(frm.SelectedDRW)
                set_EX_TBL_users_Employees_Shapes_Favorite80("'" & Declares.UsrInfo.UserID & "'", "'" & Declares.UsrInfo.EmployeeID & "'", "'" & frm.SelectedDRW & "'")
                Me.Shapes.Merge(Declares.TBL_Shapes.Select("NID=" & frm.SelectedDRW, "", System.Data.DataViewRowState.CurrentRows).CopyToDataTable.Copy)
                Dim dr As DataRow = Declares.TBL_Shapes.Select("NID=" & frm.SelectedDRW, "", System.Data.DataViewRowState.CurrentRows)(0)
                Me.Ctl_ListView_Shapes1.Add(dr, h, w)
                ' Extends FavTxt in the same format as WriteSQLString, so a later reload from a
                ' size change includes the new shape.
                If FavTxt <> "" Then
                    FavTxt = FavTxt & " or "
                End If
                FavTxt = FavTxt & "(NID=" & frm.SelectedDRW & ")"
                Application.DoEvents()
            End If
        End If
        frm.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Me.SelectedDRW <> 0 Then
            ' Removes the favorite from storage, then from dt_fav, Shapes and the list view at the
            ' index saved by the last item click.
            set_EX_TBL_users_Employees_Shapes_Favorite81(CStr(Me.SelectedDRW), Declares.UsrInfo.UserID, CStr(Declares.UsrInfo.EmployeeID))
            Dim r As DataRow = Me.dt_fav.Select("TzoraID=" & Me.SelectedDRW, "", System.Data.DataViewRowState.CurrentRows)(0)
            Me.dt_fav.Rows.Remove(r)


            Dim dr As DataRow = Me.Shapes.Select("NID=" & Me.SelectedDRW, "", System.Data.DataViewRowState.CurrentRows)(0)
            Me.Shapes.Rows.Remove(dr)
            Me.Ctl_ListView_Shapes1.Remove(Me.Cindx)
            ' Resetting to 0 makes a second click show the prompt instead of deleting again.
            Me.SelectedDRW = 0
            ' The removed OR term is not cut out of the string; FavTxt is cleared and rebuilt from
            ' the remaining dt_fav rows.
            FavTxt = ""
            WriteSQLString()

            Application.DoEvents()
        Else
            MsgBox(TrnsLN("בחר צורה למחיקה", LN))
        End If
    End Sub
End Class
