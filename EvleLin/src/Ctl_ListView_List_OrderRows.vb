Imports EvleLin.ws

Public Class Ctl_ListView_List_OrderRows
    '----------------------------
    ' Events
    '----------------------------
    Event ItemClick(ByVal sender As Object, ByVal Index As Integer)

    Event onItemRemoved(ByVal sender As Object, ByVal rowToDelete As OrderRows)
    Event onMenuOptionSelected(ByVal sender As Object, ByVal e As System.EventArgs, ByVal item As String, ByVal rowToDelete As OrderRows, ByVal Opt As Integer)


    '----------------------------
    ' Private Variables
    '----------------------------
    Private mLastSelected As Ctl_ListView_List_OrderRows_Item = Nothing

    Sub UpdateRow(ByVal Row As ws.OrderRows, ByVal DefaultMihirFor1TON As Double, ByVal RowName As String)
        Try
            Dim item As Ctl_ListView_List_OrderRows_Item = flpListBox.Controls(RowName)

            item.DefaultMihirFor1TON = DefaultMihirFor1TON
            item.row = Row
            item.populatedata()

        Catch ex As Exception

        End Try


    End Sub
    Sub UpdateRow(ByVal Row As ws.OrderRows, ByVal DefaultMihirFor1TON As Double, ByVal RowIndex As Integer)
        Dim item As Ctl_ListView_List_OrderRows_Item = flpListBox.Controls(RowIndex)

        item.DefaultMihirFor1TON = DefaultMihirFor1TON
        item.row = Row
        item.populatedata()
    End Sub

    '----------------------------
    ' Public Functions
    '----------------------------
    Sub Add(ByVal Row As ws.OrderRows, ByVal DefaultMihirFor1TON As Double, Optional ByVal DoNotScrool As Boolean = False)
        ' Create the item and add it to the local object list
        Dim item As Ctl_ListView_List_OrderRows_Item = New Ctl_ListView_List_OrderRows_Item

        With item
            .IndexID = flpListBox.Controls.Count
            .DefaultMihirFor1TON = DefaultMihirFor1TON
            .row = Row
            .Name = "item" & (flpListBox.Controls.Count + 1)
            .populatedata()

            .Margin = New System.Windows.Forms.Padding(0)
        End With

        AddHandler item.SelectionChanged, AddressOf SelectionChanged
        AddHandler item.Click, AddressOf ItemClicked
        AddHandler item.PboxClick, AddressOf ItemClicked
        AddHandler item.RemoveByIndex, AddressOf RemoveByIndex
        AddHandler item.MenuOptionSelected, AddressOf MenuOptionSelected

        flpListBox.Controls.Add(item)

        SetupAnchors()

        If DoNotScrool = False Then
            Dim scrollPosition As Integer = flpListBox.VerticalScroll.Value + flpListBox.VerticalScroll.SmallChange * 30
            flpListBox.AutoScrollPosition = New System.Drawing.Point(0, scrollPosition)

        End If


    End Sub
    Sub Remove(ByVal Index As Integer)
        Dim item As Ctl_ListView_List_OrderRows_Item = flpListBox.Controls(Index)
        Remove(item.Name)
    End Sub
    Sub Remove(ByVal name As String)
        Dim item As Ctl_ListView_List_OrderRows_Item = flpListBox.Controls(name)

        flpListBox.Controls.Remove(item)

        RemoveHandler item.SelectionChanged, AddressOf SelectionChanged
        RemoveHandler item.Click, AddressOf ItemClicked
        RemoveHandler item.RemoveByIndex, AddressOf RemoveByIndex


        item.Dispose()
        SetupAnchors()
    End Sub
    Sub Clear()
        Do Until flpListBox.Controls.Count = 0
            Dim item As Ctl_ListView_List_OrderRows_Item = flpListBox.Controls(0)
            flpListBox.Controls.Remove(item)
            RemoveHandler item.SelectionChanged, AddressOf SelectionChanged
            RemoveHandler item.Click, AddressOf ItemClicked
            RemoveHandler item.PboxClick, AddressOf ItemClicked
            RemoveHandler item.RemoveByIndex, AddressOf RemoveByIndex
            item.Dispose()
        Loop
        mLastSelected = Nothing

    End Sub

    ReadOnly Property Count() As Integer
        Get
            Count = flpListBox.Controls.Count
        End Get
    End Property

    '----------------------------
    ' Private Functions
    '----------------------------
    Private Sub SetupAnchors()
        If flpListBox.Controls.Count > 0 Then
            For i As Integer = 0 To flpListBox.Controls.Count - 1
                With flpListBox.Controls.Item(i)
                    If i = 0 Then
                        .Anchor = AnchorStyles.Top Or AnchorStyles.Left
                        .Width = flpListBox.Width - SystemInformation.VerticalScrollBarWidth
                    Else
                        .Anchor = AnchorStyles.Left Or AnchorStyles.Right
                    End If
                End With
            Next
        End If

    End Sub

    Private Sub flpListBox_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles flpListBox.Resize
        If flpListBox.Controls.Count <> 0 Then
            flpListBox.Controls.Item(0).Width = flpListBox.Width - SystemInformation.VerticalScrollBarWidth
        End If

    End Sub

    Private Sub SelectionChanged(ByVal sender As Object)
        If Not mLastSelected Is Nothing Then
            mLastSelected.Selected = False
        End If
        mLastSelected = sender
    End Sub

    Private Sub ItemClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent ItemClick(Me, flpListBox.Controls.IndexOfKey(sender.name))
    End Sub
    Private Sub MenuOptionSelected(ByVal sender As Object, ByVal e As System.EventArgs, ByVal item As String, ByVal rowToDelete As OrderRows, ByVal Opt As Integer)
        RaiseEvent onMenuOptionSelected(sender, e, item, rowToDelete, Opt)
    End Sub
    Private Sub RemoveByIndex(ByVal sender As Object, ByVal e As System.EventArgs, ByVal item As String, ByVal rowToDelete As OrderRows)

        Me.Remove(item)
        RaiseEvent onItemRemoved(Me, rowToDelete)

    End Sub
End Class
