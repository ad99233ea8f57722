''' <summary>
''' Names two positions, TopLeft as 0 and BottomLeft as 1, stored as Integer.
''' </summary>
Public Enum UpMarkLocation As Integer
    TopLeft = 0
    BottomLeft = 1
End Enum
