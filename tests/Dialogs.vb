Imports System.Windows.Forms

Namespace EvleLin.Tests

    Friend Module Dialogs

        ''' <summary>Runs act on the first visible form called (or of the type called) name once it shows (inside the modal loop that shows it).</summary>
        Friend Sub WhenShown(name As String, act As Action(Of Form))
            Dim t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) (x.Name = name OrElse x.GetType().Name = name) AndAlso x.Visible)
                                   If f Is Nothing Then Return
                                   t.Stop()
                                   t.Dispose()
                                   act(f)
                               End Sub
            t.Start()
        End Sub

    End Module

End Namespace
