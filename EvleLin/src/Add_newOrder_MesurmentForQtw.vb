''' <summary>
''' Computes a value in SM from the digits entered in L and P. The value is the floor of L divided
''' by P, plus one. KeyPress handlers block non-digit keys, and TextChanged handlers strip anything
''' that still gets in. Each text change recomputes SM through clc. One button closes with
''' DialogResult OK; the other closes without setting it.
''' </summary>
Public Class Add_newOrder_MesurmentForQtw
    Public Sub clc()


        ' SM is left untouched unless Funcs.GetInum returns nonzero for both texts.
        If Not (Funcs.GetInum(L.Text, False) = 0) And Not (Funcs.GetInum(P.Text, False) = 0) Then

            ' The strings convert implicitly to Double. For example, L = 10 and P = 3 give 3.333,
            ' plus 1 is 4.333, so SM shows 4.
            Dim X As Double = (L.Text / P.Text)

            X = X + 1

            SM.Text = Math.Floor(X)

        End If

    End Sub

    Private Sub MetroDefaultSetButton2_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton2.Click
        Me.Close()
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub L_KeyPress(sender As Object, e As KeyPressEventArgs) Handles L.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub L_TextChanged(sender As Object, e As EventArgs) Handles L.TextChanged
        Dim nonDigits As New System.Text.RegularExpressions.Regex("[^\d]")

        ' This catches pasted text, which KeyPress never filters. Rewriting Text raises
        ' TextChanged again, but that second pass leaves the text unchanged.
        L.Text = nonDigits.Replace(L.Text, "")
        ' The result follows the text as typed.
        clc()
    End Sub

    Private Sub p_KeyPress(sender As Object, e As KeyPressEventArgs) Handles P.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub p_TextChanged(sender As Object, e As EventArgs) Handles P.TextChanged
        Dim nonDigits As New System.Text.RegularExpressions.Regex("[^\d]")

        P.Text = nonDigits.Replace(P.Text, "")
        clc()
    End Sub

    Private Sub Add_newOrder_MesurmentForQtw_Load(sender As Object, e As EventArgs) Handles Me.Load
        L.Focus()

    End Sub
End Class
