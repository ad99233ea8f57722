''' <summary>
''' A dialog that divides the amount typed into P by the public MeshYeh, which starts at 0, and
''' shows the rounded-down quotient in SM, recomputing on each keystroke and text change.
''' </summary>
Public Class Add_newOrder_calcByMeshkal
    Public Sub clc()
        ' Returns early when Funcs.GetInum gives 0 for the text, which leaves SM at its last
        ' value.
        If Funcs.GetInum(P.Text, False) = 0 Then
            Return
        End If
        Dim units As Double = CDbl(P.Text) / MeshYeh
        ' Math.Floor drops the fraction, so P of 25 with MeshYeh of 4 gives 6.25 and SM shows 6.
        SM.Text = Math.Floor(units)
    End Sub
    Private Sub MetroDefaultSetButton2_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton2.Click

        Me.Close()

    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        ' The OK result lets the caller tell this button apart from the plain close on the other
        ' button.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Public MeshYeh As Double = 0
    Private Sub p_KeyPress(sender As Object, e As KeyPressEventArgs) Handles P.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "." Then
            e.Handled = True
        Else
            'it's accepted
            If e.KeyChar = "." AndAlso Funcs.InstanceCount(P.Text, ".") > 0 Then
                e.Handled = True
            End If
            clc()
        End If
    End Sub

    Private Sub p_TextChanged(sender As Object, e As EventArgs) Handles P.TextChanged
        ' Strips every character but digits and dots, which catches pasted text that the KeyPress
        ' filter never sees.
        Dim pattern As New System.Text.RegularExpressions.Regex("[^\d.]")
        P.Text = pattern.Replace(P.Text, "")
        clc()
    End Sub

    Private Sub Add_newOrder_calcByMeshkal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        P.Focus()
    End Sub
End Class
