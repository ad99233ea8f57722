' Stand-in for the MetroSet_UI library: the enums EvleLin names (theme style, tile text placement, check state,
' progress orientation, check sign). Values are the ones its forms use.

Namespace Global.MetroSet_UI.Design

    Public Enum Style
        Light
        Dark
        Custom
    End Enum

End Namespace

Namespace Global.MetroSet_UI.Enums

    ''' <summary>Where a tile puts its text (the name BottmCenter is spelled as the forms spell it).</summary>
    Public Enum TileAlign
        Left
        Right
        Center
        Bottom
        Middle
        MiddleCenter
        BottmCenter
        AllCenter
    End Enum

    Public Enum CheckState
        Unchecked
        Checked
    End Enum

    Public Enum ProgressOrientation
        Horizontal
    End Enum

    Public Enum SignStyle
        Sign
    End Enum

End Namespace
