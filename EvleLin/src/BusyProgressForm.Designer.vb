Partial Class BusyProgressForm
    Inherits Form

    Private ReadOnly _lbl As Label
    Private ReadOnly _bar As ProgressBar

End Class
