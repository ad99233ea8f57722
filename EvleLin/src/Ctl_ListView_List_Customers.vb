Imports EvleLin.ws

Public Class Ctl_ListView_List_Customers
    '----------------------------
    ' Events
    '----------------------------
    Event ItemClick(ByVal sender As Object, ByVal Index As Integer)

    '----------------------------
    ' Private Variables
    '----------------------------
    Private mLastSelected As Ctl_ListView_List_Customers_Item = Nothing

    ''----------------------------
    '' Public Functions
    ''----------------------------
    Sub Add(ByVal cust As ws.Customer, ByVal ShowButtons As Boolean)
        If cust Is Nothing Then
            Exit Sub
        End If
        ' Create the item and add it to the local object list
        Dim item As Ctl_ListView_List_Customers_Item = New Ctl_ListView_List_Customers_Item

        With item
            .cust = cust
            .ID = cust.ID
            .Name = "item" & (flpListBox.Controls.Count + 1)
            .populatedata()
            .Margin = New System.Windows.Forms.Padding(0)
            .ShowButtons = ShowButtons
        End With

        AddHandler item.SelectionChanged, AddressOf SelectionChanged
        AddHandler item.Click, AddressOf ItemClicked
        AddHandler item.PboxClick, AddressOf ItemClicked
        flpListBox.Controls.Add(item)

        SetupAnchors()
    End Sub
    Sub Remove(ByVal Index As Integer)
        Dim item As Ctl_ListView_List_Customers_Item = flpListBox.Controls(Index)
        Remove(item.Name)
    End Sub
    Sub Remove(ByVal name As String)
        Dim item As Ctl_ListView_List_Customers_Item = flpListBox.Controls(name)

        flpListBox.Controls.Remove(item)

        RemoveHandler item.SelectionChanged, AddressOf SelectionChanged
        RemoveHandler item.Click, AddressOf ItemClicked
        RemoveHandler item.PboxClick, AddressOf ItemClicked

        item.Dispose()
        SetupAnchors()
    End Sub
    Sub Clear()
        Try
            Do Until flpListBox.Controls.Count = 0
                Dim item As Ctl_ListView_List_Customers_Item = flpListBox.Controls(0)
                flpListBox.Controls.Remove(item)
                RemoveHandler item.SelectionChanged, AddressOf SelectionChanged
                RemoveHandler item.Click, AddressOf ItemClicked
                RemoveHandler item.PboxClick, AddressOf ItemClicked
                item.Dispose()
            Loop

        Catch ex As Exception
            flpListBox.Controls.Clear()
        End Try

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

End Class
