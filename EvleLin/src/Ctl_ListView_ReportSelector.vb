Public Class Ctl_ListView_ReportSelector

    'Selection Changed
  Public Event ItemClick(sender As Object, Index As Integer)
  Private mLastSelected As Ctl_ListView_ReportSelector_Item = Nothing

  Public Sub Add(id As Integer, name As String, notes As String, FileName As String)
    Dim item As New Ctl_ListView_ReportSelector_Item
    With item
      .c1.Text = id
      .c2.Text = name
      .c3.Text = notes
      .FileName = FileName
      .Name = "item" & (Me.flpListBox.Controls.Count + 1)
      .Margin = New Padding(0)
    End With

    AddHandler item.SelectionChanged, AddressOf SelectionChanged
    AddHandler item.Click, AddressOf ItemClicked
    AddHandler item.PboxClick, AddressOf ItemClicked

    Me.flpListBox.Controls.Add(item)
    SetupAnchors()
  End Sub

  Public Sub Remove(Index As Integer)
    Dim item As Ctl_ListView_ReportSelector_Item = DirectCast(Me.flpListBox.Controls(Index), Ctl_ListView_ReportSelector_Item)
    Remove(item.Name)
  End Sub

  Public Sub Remove(name As String)
    Dim item As Ctl_ListView_ReportSelector_Item = DirectCast(Me.flpListBox.Controls(name), Ctl_ListView_ReportSelector_Item)
    Me.flpListBox.Controls.Remove(item)
    RemoveHandler item.SelectionChanged, AddressOf SelectionChanged
    RemoveHandler item.Click, AddressOf ItemClicked
    RemoveHandler item.PboxClick, AddressOf ItemClicked
    item.Dispose()
    SetupAnchors()
  End Sub

  Public Sub Clear()
    Try 
      Do
      If Me.flpListBox.Controls.Count = 0 Then Exit Do
      Dim item As Ctl_ListView_ReportSelector_Item = DirectCast(Me.flpListBox.Controls(0), Ctl_ListView_ReportSelector_Item)
      Me.flpListBox.Controls.Remove(item)
        RemoveHandler item.SelectionChanged, AddressOf SelectionChanged
        RemoveHandler item.Click, AddressOf ItemClicked
        RemoveHandler item.PboxClick, AddressOf ItemClicked
        item.Dispose()
    Loop
    Catch ex As Exception
      Me.flpListBox.Controls.Clear()

    End Try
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
    mLastSelected = DirectCast(sender, Ctl_ListView_ReportSelector_Item)
  End Sub


  Private Sub ItemClicked(sender As Object, e As System.EventArgs)
    RaiseEvent ItemClick(Me, Me.flpListBox.Controls.IndexOfKey(sender.name))
  End Sub


End Class
