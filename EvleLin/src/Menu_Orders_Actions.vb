''' <summary>
''' Presents a set of choices where each handled button stores a fixed integer code in the public
''' Opt field, sets DialogResult to OK and closes the form. A caller reads Opt after the dialog
''' returns to learn which button was pressed. Opt keeps 0 if the form closes without one of these
''' buttons. Every handled button reports OK, so choices differ only by Opt.
''' </summary>
Public Class Menu_Orders_Actions
    ''' <summary>
    ''' Zero until a button sets it. The codes are not contiguous (1 to 3, 6 to 9, 101, 201 to 203
    ''' and -1), so callers must compare against the exact values.
    ''' </summary>
    Public Opt As Integer = 0

    Private Sub Ctl_buttonBorder3_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder3.Click
        Opt = 1
        ' Setting DialogResult before Close makes ShowDialog return OK rather than Cancel.
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Ctl_buttonBorder1_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder1.Click
        Opt = 2
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Ctl_buttonBorder2_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder2.Click
        Opt = 3
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Ctl_buttonBorder5_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder5.Click
        Opt = 6
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Ctl_buttonBorder6_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder6.Click
        Opt = 7
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Ctl_buttonBorder4_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder4.Click
        Opt = 8
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Ctl_buttonBorder7_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Ctl_buttonBorder8_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder8.Click
        Opt = 202
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Ctl_buttonBorder9_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder9.Click
        Opt = 101
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Button 7's Click event is wired to this handler, which reports code 9.
    ''' </summary>
    Private Sub Ctl_buttonBorder7_Click_1(sender As Object, e As EventArgs) Handles Ctl_buttonBorder7.Click
        Opt = 9
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Ctl_buttonBorder12_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder12.Click
        ' -1 still comes with DialogResult.OK, so a caller that checks only DialogResult cannot
        ' tell this choice apart from the others.
        Opt = -1
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Ctl_buttonBorder11_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder11.Click
        Opt = 201
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Ctl_buttonBorder13_Click(sender As Object, e As EventArgs) Handles Ctl_buttonBorder13.Click
        Opt = 203
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
