Imports System.Windows.Forms

Public Class Ctl_ListView_List_Orders

    Public Event ItemClick(ByVal sender As Object, ByVal Index As Integer)
    Private mLastSelected As Ctl_ListView_List_Orders_Item = Nothing
    Public Event onMenuOptionSelected(ByVal sender As Object, ByVal e As System.EventArgs, ByVal item As String, ByVal rowToDelete As ws.OrderList, ByVal Opt As Integer, ByVal parm1 As String, ByVal parm2 As String, ByVal parm3 As String, ByVal order As ws.Order)
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub Add(ByVal row As ws.OrderList, ByVal ShowButtons As Boolean)
        If row Is Nothing Then Exit Sub

        Dim item As New Ctl_ListView_List_Orders_Item()
        With item
            .row = row
            .ID = row.ID
            .Name = "item" & (flpListBox.Controls.Count + 1)

            .populatedata()
            .Margin = New System.Windows.Forms.Padding(0)
            .ShowButtons = ShowButtons
        End With
        AddHandler item.SelectionChanged, AddressOf SelectionChanged
        AddHandler item.Click, AddressOf ItemClicked
        AddHandler item.PboxClick, AddressOf ItemClicked
        AddHandler item.MenuOptionSelected, AddressOf MenuOptionSelected
        Me.flpListBox.Controls.Add(item)

        SetupAnchors()
    End Sub

    Public Sub Remove(ByVal Index As Integer)
        Dim it As Ctl_ListView_List_Orders_Item = Me.flpListBox.Controls(Index)
        Remove(it.Name)
    End Sub

    Public Sub Remove(ByVal name As String)
        Dim it As Ctl_ListView_List_Orders_Item = Me.flpListBox.Controls(name)
        Me.flpListBox.Controls.Remove(it)
        RemoveHandler it.SelectionChanged, AddressOf SelectionChanged
        RemoveHandler it.Click, AddressOf ItemClicked
        RemoveHandler it.PboxClick, AddressOf ItemClicked
        RemoveHandler it.MenuOptionSelected, AddressOf MenuOptionSelected
        it.Dispose()
        SetupAnchors()
    End Sub
    Public Sub Clear()
        Try
            Do
                If Me.flpListBox.Controls.Count = 0 Then Exit Do
                Dim it As Ctl_ListView_List_Orders_Item = Me.flpListBox.Controls(0)
                Me.flpListBox.Controls.Remove(it)
                RemoveHandler it.SelectionChanged, AddressOf SelectionChanged
                RemoveHandler it.Click, AddressOf ItemClicked
                RemoveHandler it.PboxClick, AddressOf ItemClicked
                RemoveHandler it.MenuOptionSelected, AddressOf MenuOptionSelected
                it.Dispose()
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
        If flpListBox.Controls.Count > 0 Then
            For i As Integer = 0 To flpListBox.Controls.Count - 1
                Dim c As Control = flpListBox.Controls(i)
                If i = 0 Then
                    c.Anchor = AnchorStyles.Top Or AnchorStyles.Left
                    c.Width = (flpListBox.Width - SystemInformation.VerticalScrollBarWidth)
                Else
                    c.Anchor = AnchorStyles.Left Or AnchorStyles.Right
                End If
            Next
        End If
    End Sub

    Private Sub flpListBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles flpListBox.Resize
        If Me.flpListBox.Controls.Count = 0 Then Exit Sub
        Me.flpListBox.Controls(0).Width = (Me.flpListBox.Width - SystemInformation.VerticalScrollBarWidth)
    End Sub

    Private Sub SelectionChanged(ByVal sender As Object)
        If mLastSelected IsNot Nothing Then mLastSelected.Selected = False
        mLastSelected = sender
    End Sub
    Private Sub ItemClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RaiseEvent ItemClick(Me, Me.flpListBox.Controls.IndexOfKey(sender.name))
    End Sub

    Private Sub MenuOptionSelected(ByVal sender As Object, ByVal e As System.EventArgs, ByVal item As String, ByVal rowToDelete As ws.OrderList, ByVal Opt As Integer, ByVal parm1 As String, ByVal parm2 As String, ByVal parm3 As String, ByVal order As ws.Order)
        RaiseEvent onMenuOptionSelected(sender, e, item, rowToDelete, Opt, parm1, parm2, parm3, order)
    End Sub
End Class
