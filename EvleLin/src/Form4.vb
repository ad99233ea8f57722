''' <summary>
''' Developer window (menu shown only on the machine X100). Controls and layout are built by
''' InitializeComponent in the designer partial.
''' </summary>
Public Class Form4

End Class
