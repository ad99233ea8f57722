''' <summary>
''' Lets the user pick rows from the shared Temp_Rows array and either start a new order with them
''' or keep only the chosen ones. loadss fills FL with one checkable item per row behind a progress
''' panel, and the form's Shown event calls it. Calc counts the checked items into Label1 whenever
''' an item is clicked. The check-all, uncheck-all and invert buttons act on every item. The two
''' action buttons read the checked rows back from the item controls in display order.
''' </summary>
Public Class List_Rows_Temp
    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub

    Private Sub List_Rows_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Public Sub loadss()
        ' An empty Temp_Rows returns here before FL or L1 are touched, so callers must clear the
        ' list themselves in that case.
        If Temp_Rows.Length = 0 Then Exit Sub
        Panel6.BringToFront()
        Panel6.Visible = True
        ' The refreshes and DoEvents paint the progress panel before the loop below keeps the UI
        ' thread busy.
        VisualProgressIndicator1.Refresh()
        Panel6.Refresh()
        Application.DoEvents()

        FL.Clear()
        Dim Maxx As Integer = Temp_Rows.Length
        Dim mini As Integer = 1
        For Each ro As ws.OrderRows In Temp_Rows
            FL.Add(ro, 0, True)
            ' Shows the total first and then the 1-based index of the row just added, e.g. "3/1",
            ' "3/2", "3/3" for three rows.
            PRGRS.Text = Funcs.TrnsLN("מעבד", LN) & ": " & Maxx & "/" & mini
            mini += 1
            Application.DoEvents()
        Next

        Panel6.Visible = False
        L1.Text = Temp_Rows.Length
    End Sub
    Private Sub List_Rows_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        loadss()
    End Sub

    Private Sub FL_ItemClick(ByVal sender As Object, ByVal Index As Integer) Handles FL.ItemClick
        Calc()
    End Sub
    Public Sub Calc()
        Dim Ch As Integer = 0
        ' Assumes every child of FL's first inner control is a selectable item of this type, since
        ' each one is cast as it is read.
        For Each cc As Ctl_ListView_List_OrderRows_Item_select_ForTmp In FL.Controls(0).Controls
            If cc.Checked = True Then
                Ch += 1
            End If
        Next
        Label1.Text = Ch
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        Dim NewILs As ws.OrderRows() = {}
        Dim Counter As Integer = 0
        For Each cc As Ctl_ListView_List_OrderRows_Item_select_ForTmp In FL.Controls(0).Controls
            If cc.Checked = True Then
                ' Grows the array by one slot for each checked row.
                ReDim Preserve NewILs(Counter)
                NewILs(Counter) = cc.row
                Counter += 1
            End If
        Next
        If Funcs.checkOrdersDemo() = True Then
            ' If CheckTzorot returns False the handler exits here and this form stays open; in
            ' every other path it closes at the end.
            If CheckTzorot(Me) = False Then Exit Sub
            Dim orderForm As New Add_newOrder_DGV
            ' The order form opens inside the open form named "StartUP" and receives the selected
            ' rows.
            orderForm.MdiParent = Application.OpenForms("StartUP")
            orderForm.RowsInMemory = NewILs
            orderForm.Show()
        Else
            MsgBox(Funcs.TrnsLN("הגעת למגבולת ההזמנות שאתה יכול לייצר במנוי נסיון", LN))
        End If

        Me.Close()
    End Sub

    Private Sub MetroDefaultSetButton2_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton2.Click
        For Each cc As Ctl_ListView_List_OrderRows_Item_select_ForTmp In FL.Controls(0).Controls
            cc.ChangeChecked(True)
        Next
    End Sub

    Private Sub MetroDefaultSetButton3_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton3.Click
        For Each cc As Ctl_ListView_List_OrderRows_Item_select_ForTmp In FL.Controls(0).Controls
            cc.ChangeChecked(False)
        Next
    End Sub

    Private Sub MetroDefaultSetButton4_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton4.Click
        For Each cc As Ctl_ListView_List_OrderRows_Item_select_ForTmp In FL.Controls(0).Controls
            If cc.Checked = True Then
                cc.ChangeChecked(False)
            Else
                cc.ChangeChecked(True)
            End If

        Next
    End Sub

    Private Sub MetroSetButton2_Click(sender As Object, e As EventArgs) Handles MetroSetButton2.Click
        Dim NewILs As ws.OrderRows() = {}
        Dim Counter As Integer = 0
        For Each cc As Ctl_ListView_List_OrderRows_Item_select_ForTmp In FL.Controls(0).Controls
            If cc.Checked = True Then
                ReDim Preserve NewILs(Counter)
                NewILs(Counter) = cc.row
                Counter += 1
            End If
        Next
        ' Only the checked rows are kept. An empty result is cleared here because loadss returns
        ' early on empty.
        Temp_Rows = NewILs
        If Temp_Rows.Length = 0 Then
            FL.Clear()
            L1.Text = Temp_Rows.Length
        End If
        loadss()
    End Sub

    Private Sub MetroSetButton3_Click(sender As Object, e As EventArgs) Handles MetroSetButton3.Click
        ' Empties the shared rows before closing.
        Temp_Rows = {}
        Me.Close()
    End Sub
End Class
