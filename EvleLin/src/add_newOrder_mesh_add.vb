''' <summary>
''' Dialog form for entering a mesh order line. On load it preselects its three combo boxes. The
''' koter box takes only digits and at most one decimal point, and is reset to 0 when left empty or
''' holding a lone point. Button2 closes the form with OK only after dosave's checks pass, while
''' Button7 closes it without setting OK.
''' </summary>
Public Class Add_newOrder_mesh_add
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Me.Close()
    End Sub

#Region "save logic"

    ''' <summary>
    ''' מגדיר הגדרות לפיהם יתבצע השמירה
    ''' </summary>
    ''' <returns></returns>
    Function dosave() As Boolean

        '' נבדוק ששדות חובה מלאים
        If Funcs.GetInum(koter.Text, False) = 0 Then
            MsgBox("לא הוקדל קוטר")
            Return False
        End If

        '' בדיקת קוטר אל מול סוג ברזל 
        If Not Funcs.CheckBarzelType(MetroSetComboBox3.SelectedIndex + 1, CDbl(koter.Text)) Then
            ' The combo index is shifted by one before the check, so the default index 1 is passed
            ' as type 2.
            MsgBox("קוטר שהוקלד לא קיים עבור סוג ברזל שנבחר")
            Return False
        End If

        Return True

    End Function

#End Region

#Region "save"
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' If a check fails, its message box has already been shown and the form stays open.
        If dosave() Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub koter_Enter(sender As Object, e As EventArgs) Handles koter.Enter
        koter.SelectAll()
    End Sub

    Private Sub Add_newOrder_mesh_add_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MetroSetComboBox1.SelectedIndex = 2 ''20x20 default
        MetroSetComboBox3.SelectedIndex = 1 ''מצולע default
        MetroSetComboBox2.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' validity checks on koter field
    ''' </summary>
    Private Sub koter_KeyPress(sender As Object, e As KeyPressEventArgs) Handles koter.KeyPress

        ' Control keys such as Backspace pass through so editing still works.
        If Char.IsControl(e.KeyChar) Then Return

        If Char.IsDigit(e.KeyChar) Then Return

        If e.KeyChar = "."c Then
            ' A second decimal point is discarded.
            If koter.Text.Contains(".") Then e.Handled = True
        Else
            ' Any other character, such as a minus sign or comma, is discarded.
            e.Handled = True
        End If

    End Sub


    Private Sub koter_Leave(sender As Object, e As EventArgs) Handles koter.Leave
        ' Typing can leave an empty box or a lone point, so leaving the box turns either into 0.
        If koter.Text = "." OrElse koter.Text = "" Then
            koter.Text = "0"
        End If
    End Sub

    Private Sub cnt_places_Enter(sender As Object, e As EventArgs) Handles cnt_places.Enter
        ' The cast assumes the child at index 1 of cnt_places is a TextBox; otherwise it throws.
        Dim tb As TextBox = DirectCast(cnt_places.Controls(1), TextBox)
        tb.SelectAll()
    End Sub

#End Region

End Class
