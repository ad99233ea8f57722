' Shows a WPF 3D viewport control filling Panel2, hosted through an ElementHost.
Imports System.Windows.Forms.Integration

Public Class Klonas_3dView
    Private Sub Klonas_3dView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim eh As New ElementHost()
        eh.Dock = DockStyle.Fill
        eh.Child = New Viewport3DControl()
        Panel2.Controls.Add(eh)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Dispose frees the form together with the hosted WPF control.
        Dispose()
    End Sub
End Class
