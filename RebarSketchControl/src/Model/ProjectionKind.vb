' Declares the projection kinds, of which Isometric is the only one.
Namespace Model

    Public Enum ProjectionKind
        ''' <summary>
        ''' As the first member it equals 0, so it is the default value.
        ''' </summary>
        Isometric
    End Enum


End Namespace
