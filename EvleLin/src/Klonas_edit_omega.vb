Imports System.ComponentModel

''' <summary>
''' The omega pipes of the cage: one row per pipe kind with its values, and the support places of
''' the selected pipe. Each pipe's support steel (length and weight) is the sum of its places.
''' </summary>
Public Class Klonas_edit_omega

    Public klonas_Json As klonas = New klonas

    Dim pipes As New BindingList(Of klonas_omega)
    Dim places As New BindingList(Of klonas_omega_connectorsplaces)
    Dim curPipe As klonas_omega = Nothing

    Private Sub Klonas_edit_omega_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DG.AutoGenerateColumns = False
        DG2.AutoGenerateColumns = False
        colBarzeltyp.DataSource = New List(Of KeyValuePair(Of Integer, String)) From {
            New KeyValuePair(Of Integer, String)(1, "עגול"), New KeyValuePair(Of Integer, String)(2, "מצולע")}
        colBarzeltyp.ValueMember = "Key"
        colBarzeltyp.DisplayMember = "Value"
        If klonas_Json.omega IsNot Nothing Then
            For Each om In klonas_Json.omega
                If om IsNot Nothing Then pipes.Add(om)
            Next
        End If
        DG.DataSource = pipes
        DG2.DataSource = places
        ShowPlaces()
    End Sub

    ''' <summary>
    ''' Keeps the places shown in the grid with their pipe, then shows the places of the selected pipe.
    ''' </summary>
    Private Sub ShowPlaces()
        SavePlaces()
        curPipe = If(DG.CurrentRow Is Nothing, Nothing, TryCast(DG.CurrentRow.DataBoundItem, klonas_omega))
        places = New BindingList(Of klonas_omega_connectorsplaces)
        If curPipe IsNot Nothing AndAlso curPipe.Places IsNot Nothing Then
            For Each pl In curPipe.Places
                If pl IsNot Nothing Then places.Add(pl)
            Next
        End If
        DG2.DataSource = places
        DoCalc()
    End Sub

    Private Sub SavePlaces()
        If curPipe IsNot Nothing Then curPipe.Places = places.ToArray()
    End Sub

    ''' <summary>
    ''' Numbers the places, weighs each (metre weight of its bar times its length in metres), and
    ''' sums them per pipe; the total is the supports' steel of all pipes, as the cage weighs it.
    ''' </summary>
    Public Sub DoCalc()
        SavePlaces()
        Dim total As Double = 0
        For Each om In pipes
            Dim l As Double = 0, m As Double = 0, n As Integer = 0
            If om.Places IsNot Nothing Then
                For Each pl In om.Places
                    n += 1
                    pl.ordr = n
                    pl.mesh = GetMeshkalfot1MLong(pl.barzeltyp, pl.koter) * pl.lnth
                    l += pl.lnth
                    m += pl.mesh
                Next
            End If
            om.steelbars_lnthall = l
            om.steelbars_meshall = m
            om.qtw_supportUnits = n * om.qtw
            total += m * Math.Max(1, om.qtw)
        Next
        Label5.Text = formatCurr(total, 2, True, 2, "kg")
        DG.Invalidate()
        DG2.Invalidate()
    End Sub

    Private Sub DG_CurrentCellChanged(sender As Object, e As EventArgs) Handles DG.CurrentCellChanged
        If DG.CurrentRow Is Nothing OrElse DG.CurrentRow.DataBoundItem IsNot curPipe Then ShowPlaces()
    End Sub

    Private Sub DG_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DG.CellValueChanged, DG2.CellValueChanged
        DoCalc()
    End Sub

    ''' <summary>
    ''' A new pipe starts with one pipe and no places; its values are typed in the grid.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        DG.EndEdit()
        pipes.Add(New klonas_omega With {.qtw = 1})
        DG.CurrentCell = DG.Rows(DG.Rows.Count - 1).Cells(0)
        ShowPlaces()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If curPipe Is Nothing Then Exit Sub
        Dim om = curPipe
        curPipe = Nothing
        pipes.Remove(om)
        ShowPlaces()
    End Sub

    ''' <summary>
    ''' A new place repeats the bar of the last one (ribbed when there is none).
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If curPipe Is Nothing Then Exit Sub
        DG2.EndEdit()
        Dim last = places.LastOrDefault()
        places.Add(If(last Is Nothing, New klonas_omega_connectorsplaces With {.barzeltyp = 2},
                      New klonas_omega_connectorsplaces With {.barzeltyp = last.barzeltyp, .koter = last.koter, .lnth = last.lnth, .psia = last.psia}))
        DoCalc()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If DG2.CurrentRow Is Nothing Then Exit Sub
        places.Remove(TryCast(DG2.CurrentRow.DataBoundItem, klonas_omega_connectorsplaces))
        DoCalc()
    End Sub

    Public Sub dosave()
        DoCalc()
        klonas_Json.omega = If(pipes.Count = 0, Nothing, pipes.ToArray())
    End Sub

    ''' <summary>
    ''' Closes without dosave, so klonas_Json keeps its previous contents.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' A value still being typed in a grid is taken before saving.
        DG.EndEdit()
        DG2.EndEdit()
        dosave()
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
