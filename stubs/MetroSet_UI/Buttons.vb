' Stand-in for the MetroSet_UI library's buttons and tiles (MetroSetButton, MetroDefaultSetButton, MetroSetTile):
' WinForms buttons painted flat in the Normal/Hover/Press/Disabled colours the forms give them.

Namespace Global.MetroSet_UI.Controls

    ''' <summary>Colours and painting shared by the buttons and the tile.</summary>
    Public MustInherit Class MetroSetButtonBase
        Inherits Button

        Private _hover, _press As Boolean

        Public Property Style As Design.Style = Design.Style.Light
        Public Property StyleManager As Components.StyleManager
        Public Property ThemeAuthor As String
        Public Property ThemeName As String

        Public Property NormalColor As Color = Color.FromArgb(65, 177, 225)
        Public Property NormalBorderColor As Color = Color.FromArgb(65, 177, 225)
        Public Property NormalTextColor As Color = Color.White
        Public Property HoverColor As Color = Color.FromArgb(95, 207, 255)
        Public Property HoverBorderColor As Color = Color.FromArgb(95, 207, 255)
        Public Property HoverTextColor As Color = Color.White
        Public Property PressColor As Color = Color.FromArgb(35, 147, 195)
        Public Property PressBorderColor As Color = Color.FromArgb(35, 147, 195)
        Public Property PressTextColor As Color = Color.White
        Public Property DisabledBackColor As Color = Color.FromArgb(120, 65, 177, 225)
        Public Property DisabledBorderColor As Color = Color.FromArgb(120, 65, 177, 225)
        Public Property DisabledForeColor As Color = Color.Gray

        Protected Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides Sub OnMouseEnter(e As EventArgs)
            _hover = True : Invalidate() : MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            _hover = False : _press = False : Invalidate() : MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then _press = True : Invalidate()
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            _press = False : Invalidate() : MyBase.OnMouseUp(e)
        End Sub

        ''' <summary>Where the text goes inside the control.</summary>
        Protected Overridable ReadOnly Property TextFlags As TextFormatFlags
            Get
                Return TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter
            End Get
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim back = NormalColor, border = NormalBorderColor, fore = NormalTextColor
            If Not Enabled Then
                back = DisabledBackColor : border = DisabledBorderColor : fore = DisabledForeColor
            ElseIf _press Then
                back = PressColor : border = PressBorderColor : fore = PressTextColor
            ElseIf _hover Then
                back = HoverColor : border = HoverBorderColor : fore = HoverTextColor
            End If
            Using b As New SolidBrush(back), p As New Pen(border)
                e.Graphics.FillRectangle(b, ClientRectangle)
                e.Graphics.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
            End Using
            Dim flags = TextFlags Or TextFormatFlags.WordBreak
            If RightToLeft = RightToLeft.Yes Then flags = flags Or TextFormatFlags.RightToLeft
            Dim r = ClientRectangle : r.Inflate(-4, -2)
            TextRenderer.DrawText(e.Graphics, Text, Font, r, fore, flags)
        End Sub

    End Class

    Public Class MetroSetButton
        Inherits MetroSetButtonBase
    End Class

    Public Class MetroDefaultSetButton
        Inherits MetroSetButtonBase

        Public Sub New()
            NormalColor = Color.FromArgb(238, 238, 238) : NormalBorderColor = Color.FromArgb(204, 204, 204) : NormalTextColor = Color.Black
            HoverColor = Color.FromArgb(102, 102, 102) : HoverBorderColor = Color.FromArgb(102, 102, 102)
            PressColor = Color.FromArgb(51, 51, 51) : PressBorderColor = Color.FromArgb(51, 51, 51)
            DisabledBackColor = Color.FromArgb(204, 204, 204) : DisabledBorderColor = Color.FromArgb(155, 155, 155)
            DisabledForeColor = Color.FromArgb(136, 136, 136)
        End Sub
    End Class

    ''' <summary>A coloured tile (the forms use it as a title band) with its text placed by TileAlign.</summary>
    Public Class MetroSetTile
        Inherits MetroSetButtonBase

        Private _tileAlign As Enums.TileAlign = Enums.TileAlign.BottmCenter

        Public Sub New()
            TabStop = False
        End Sub

        Public Property TileAlign As Enums.TileAlign
            Get
                Return _tileAlign
            End Get
            Set(value As Enums.TileAlign)
                _tileAlign = value : Invalidate()
            End Set
        End Property

        Protected Overrides ReadOnly Property TextFlags As TextFormatFlags
            Get
                Select Case _tileAlign
                    Case Enums.TileAlign.Left : Return TextFormatFlags.Left Or TextFormatFlags.VerticalCenter
                    Case Enums.TileAlign.Right : Return TextFormatFlags.Right Or TextFormatFlags.VerticalCenter
                    Case Enums.TileAlign.Bottom : Return TextFormatFlags.Left Or TextFormatFlags.Bottom
                    Case Enums.TileAlign.BottmCenter : Return TextFormatFlags.HorizontalCenter Or TextFormatFlags.Bottom
                    Case Else : Return TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter
                End Select
            End Get
        End Property

    End Class

End Namespace
