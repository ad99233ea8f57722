Option Explicit On
Option Infer On

Public Class Ctl_ListView_List_OrderRows_select

  'Selection Changed
  Public Event ItemClick(sender As Object, Index As Integer)
  Private mLastSelected As Ctl_ListView_List_OrderRows_Item_select = Nothing

  Public Sub UpdateRow(Row As ws.OrderRows, DefaultMihirFor1TON As Double, RowName As String)
    Try
      Dim c1 As Ctl_ListView_List_OrderRows_Item_select = DirectCast(Me.flpListBox.Controls(RowName), Ctl_ListView_List_OrderRows_Item_select)
      c1.DefaultMihirFor1TON = DefaultMihirFor1TON
      c1.row = Row
      c1.populatedata()
    Catch ex As Exception

    End Try

  End Sub
  Public Sub UpdateRow(Row As ws.OrderRows, DefaultMihirFor1TON As Double, RowIndex As Integer)
    Dim c1 As Ctl_ListView_List_OrderRows_Item_select = DirectCast(Me.flpListBox.Controls(RowIndex), Ctl_ListView_List_OrderRows_Item_select)
    c1.DefaultMihirFor1TON = DefaultMihirFor1TON
    c1.row = Row
    c1.populatedata()
  End Sub

  Public Sub Add(Row As ws.OrderRows, DefaultMihirFor1TON As Double)
    Dim item As New Ctl_ListView_List_OrderRows_Item_select
    With item
      .IndexID = Me.flpListBox.Controls.Count
      .DefaultMihirFor1TON = DefaultMihirFor1TON
      .row = Row
      .Name = "item" & (Me.flpListBox.Controls.Count + 1)
      .populatedata()
      .Margin = New Padding(0)
    End With
    AddHandler item.SelectionChanged, AddressOf SelectionChanged
    AddHandler item.Click, AddressOf ItemClicked
    AddHandler item.PboxClick, AddressOf ItemClicked
    AddHandler item.RemoveByIndex, AddressOf RemoveByIndex
    AddHandler item.MenuOptionSelected, AddressOf MenuOptionSelected
    Me.flpListBox.Controls.Add(item)
    SetupAnchors()
    Dim scrollPosition As Integer = Me.flpListBox.VerticalScroll.Value + Me.flpListBox.VerticalScroll.SmallChange * 30
    Me.flpListBox.AutoScrollPosition = New Point(0, scrollPosition)

  End Sub

  Public Sub Remove(Index As Integer)
    Dim item As Ctl_ListView_List_OrderRows_Item_select = DirectCast(Me.flpListBox.Controls(Index), Ctl_ListView_List_OrderRows_Item_select)
    Remove(item.Name)
  End Sub

  Public Sub Remove(name As String)
    Dim item As Ctl_ListView_List_OrderRows_Item_select = DirectCast(Me.flpListBox.Controls(name), Ctl_ListView_List_OrderRows_Item_select)
    Me.flpListBox.Controls.Remove(item)
    RemoveHandler item.SelectionChanged, AddressOf SelectionChanged
    RemoveHandler item.Click, AddressOf ItemClicked
    RemoveHandler item.RemoveByIndex, AddressOf RemoveByIndex
    item.Dispose()
    SetupAnchors()
  End Sub

  Public Sub Clear()

    Do
      If Me.flpListBox.Controls.Count = 0 Then Exit Do
      Dim item As Ctl_ListView_List_OrderRows_Item_select = DirectCast(Me.flpListBox.Controls(0), Ctl_ListView_List_OrderRows_Item_select)
      Me.flpListBox.Controls.Remove(item)
      RemoveHandler item.SelectionChanged, AddressOf SelectionChanged
      RemoveHandler item.Click, AddressOf ItemClicked
      RemoveHandler item.PboxClick, AddressOf ItemClicked
      RemoveHandler item.RemoveByIndex, AddressOf RemoveByIndex
      item.Dispose()
    Loop
    mLastSelected = Nothing
  End Sub

  Public ReadOnly Property Count() As Integer
    Get
      Return Me.flpListBox.Controls.Count
    End Get
  End Property

  Private Sub SetupAnchors()
    If Me.flpListBox.Controls.Count > 0 Then
      For i As Integer = 0 To Me.flpListBox.Controls.Count - 1
        Dim c As Control = Me.flpListBox.Controls(i)
        If i = 0 Then
          c.Anchor = AnchorStyles.Top Or AnchorStyles.Left
          c.Width = Me.flpListBox.Width - SystemInformation.VerticalScrollBarWidth()
        Else
          c.Anchor = AnchorStyles.Left Or AnchorStyles.Right
        End If
      Next
    End If
  End Sub

  Private Sub flpListBox_Resize(sender As Object, e As EventArgs) Handles flpListBox.Resize
    If Me.flpListBox.Controls.Count = 0 Then Return
    Me.flpListBox.Controls(0).Width = Me.flpListBox.Width - SystemInformation.VerticalScrollBarWidth()
  End Sub


  Private Sub SelectionChanged(sender As Object)
    If mLastSelected IsNot Nothing Then mLastSelected.Selected = False
    mLastSelected = DirectCast(sender, Ctl_ListView_List_OrderRows_Item_select)
  End Sub


  Private Sub ItemClicked(sender As Object, e As System.EventArgs)
    RaiseEvent ItemClick(Me, Me.flpListBox.Controls.IndexOfKey(sender.name))
  End Sub

  Public Event onMenuOptionSelected(sender As Object, e As System.EventArgs, item As String, rowToDelete As EvleLin.ws.OrderRows, Opt As Integer)
  Private Sub MenuOptionSelected(sender As Object, e As System.EventArgs, item As String, rowToDelete As EvleLin.ws.OrderRows, Opt As Integer)
    RaiseEvent onMenuOptionSelected(sender, e, item, rowToDelete, Opt)
  End Sub

  Public Event onItemRemoved(sender As Object, rowToDelete As EvleLin.ws.OrderRows)
  Private Sub RemoveByIndex(sender As Object, e As System.EventArgs, item As String, rowToDelete As EvleLin.ws.OrderRows)
    Remove(item)
    RaiseEvent onItemRemoved(Me, rowToDelete)
  End Sub

End Class
