''' <summary>
''' The busy spinner of Klonas_edit's own overlay; it turns and draws as BusySpinnerControl.
''' </summary>
Public Class BusySpinnerControl_KlonasEdit
    Inherits BusySpinnerControl

End Class
