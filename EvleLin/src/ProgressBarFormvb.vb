''' <summary>
''' The progress of a background job that goes through a list row by row (StartUP's e-mail of the
''' admin contact to every employee): Init gives the number of rows, SetProgress the rows done.
''' </summary>
Public Class ProgressBarFormvb

    Public Sub Init(count As Integer)
        MetroSetProgressBar1.Minimum = 0
        MetroSetProgressBar1.Maximum = Math.Max(count, 1)
        MetroSetProgressBar1.Value = 0
        MetroSetLabel1.Text = TrnsLN("שולח", LN) & " 0/" & count
    End Sub

    ''' <summary>
    ''' The worker reports the number of rows done; a report past the end shows as the end.
    ''' </summary>
    Public Sub SetProgress(value As Integer)
        Dim v As Integer = Math.Min(Math.Max(value, 0), MetroSetProgressBar1.Maximum)
        MetroSetProgressBar1.Value = v
        MetroSetLabel1.Text = TrnsLN("שולח", LN) & " " & v & "/" & MetroSetProgressBar1.Maximum
    End Sub

End Class
