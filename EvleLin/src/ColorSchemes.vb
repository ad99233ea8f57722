''' <summary>
''' Border brushes and background gradients of the list items (Ctl_ListView_*_Item). Each
''' gradient has the five colours of the items' blend positions 0, 0.1, 0.9, 0.95 and 1.
''' </summary>
Public Module ColorSchemes

    Public DisabledBorder As New SolidBrush(Color.FromArgb(204, 204, 204))
    Public SelectedBorder As New SolidBrush(Color.FromArgb(65, 177, 225))
    Public UnSelectedBorder As New SolidBrush(Color.FromArgb(155, 155, 155))

    Public DisabledAllColor As Color() = {Color.FromArgb(240, 240, 240), Color.FromArgb(235, 235, 235), Color.FromArgb(235, 235, 235), Color.FromArgb(225, 225, 225), Color.FromArgb(215, 215, 215)}

    Public SelectedNormal As Color() = {Color.FromArgb(225, 243, 251), Color.FromArgb(210, 237, 249), Color.FromArgb(200, 233, 248), Color.FromArgb(170, 220, 242), Color.FromArgb(150, 211, 238)}
    Public SelectedHover As Color() = {Color.FromArgb(215, 239, 250), Color.FromArgb(195, 231, 247), Color.FromArgb(180, 225, 245), Color.FromArgb(150, 211, 238), Color.FromArgb(125, 200, 233)}
    Public SelectedPressed As Color() = {Color.FromArgb(150, 211, 238), Color.FromArgb(125, 200, 233), Color.FromArgb(105, 192, 230), Color.FromArgb(85, 185, 228), Color.FromArgb(65, 177, 225)}

    Public UnSelectedNormal As Color() = {Color.White, Color.White, Color.White, Color.White, Color.White}
    Public UnSelectedHover As Color() = {Color.FromArgb(248, 252, 254), Color.FromArgb(240, 248, 253), Color.FromArgb(235, 246, 252), Color.FromArgb(225, 243, 251), Color.FromArgb(215, 239, 250)}
    Public UnSelectedPressed As Color() = {Color.FromArgb(225, 243, 251), Color.FromArgb(210, 237, 249), Color.FromArgb(195, 231, 247), Color.FromArgb(180, 225, 245), Color.FromArgb(165, 218, 241)}

End Module
