Class ModernTextBlock
    Inherits Control

    Public Property IsRtl As Boolean
    Public Property IsTitle As Boolean


    Public Sub New()


        ' ResizeRedraw repaints the whole control on resize so word wrapping is recalculated for
        ' the new width.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or
             ControlStyles.ResizeRedraw Or
             ControlStyles.UserPaint Or
             ControlStyles.OptimizedDoubleBuffer, True)

        ' Reset the control background to its default (inherited) color
        Me.BackColor = Color.Empty
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)

        ' Clear the background manually using the parent's color
        If Me.Parent IsNot Nothing Then
            ' Every paint must fill the background, since user painting skips the default erase.
            e.Graphics.Clear(Me.Parent.BackColor)

        Else
            ' Fallback if no parent exists (rare)
            e.Graphics.Clear(SystemColors.Control)
        End If


        Dim flags As TextFormatFlags = TextFormatFlags.TextBoxControl Or
                                       TextFormatFlags.WordBreak Or
                                       TextFormatFlags.NoPadding


        If IsRtl Then
            ' RightToLeft alone sets reading order only; Right is also needed to push wrapped
            ' lines to the right edge.
            flags = flags Or TextFormatFlags.RightToLeft Or TextFormatFlags.Right
        Else
            ' Default is zero, so this keeps left and top alignment.
            flags = flags Or TextFormatFlags.Default
        End If


        If IsTitle Then
            flags = flags Or TextFormatFlags.VerticalCenter
        Else
            flags = flags Or TextFormatFlags.Default
        End If

        ' Draw using the control's text properties
        TextRenderer.DrawText(e.Graphics, Text, Font, New Rectangle(0, 0, Width, Height), ForeColor, flags)
    End Sub
End Class
