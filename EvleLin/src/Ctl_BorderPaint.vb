Imports System.Runtime.InteropServices

''' <summary>
''' Paints the one-pixel frame of the Ctl_*Border controls (label, panel, button, picture box and
''' date picker) in their BorderColor, over what the control itself painted.
''' </summary>
Friend Module Ctl_BorderPaint

    Friend Const WM_PAINT As Int32 = &HF

    <DllImport("user32", EntryPoint:="GetWindowDC")>
    Private Function GetWindowDC(ByVal hWnd As IntPtr) As IntPtr
    End Function

    <DllImport("user32", EntryPoint:="ReleaseDC")>
    Private Function ReleaseDC(ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Int32
    End Function

    Friend Sub DrawBorder(ByVal ctl As Control, ByVal arcColor As Color)
        If ctl.Width < 1 OrElse ctl.Height < 1 Then Exit Sub
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            ' The window DC covers the whole control including its frame, so the border sits on
            ' the outer edge, over the control's own FixedSingle border.
            Dim hDC As IntPtr = GetWindowDC(ctl.Handle)
            Using hGfx As Graphics = Graphics.FromHdc(hDC)
                DrawFrame(hGfx, ctl.Size, arcColor)
            End Using
            ReleaseDC(ctl.Handle, hDC)
        Else
            ' Without user32 (Mono) only the client area can be drawn on.
            Using hGfx As Graphics = ctl.CreateGraphics()
                DrawFrame(hGfx, ctl.ClientSize, arcColor)
            End Using
        End If
    End Sub

    Private Sub DrawFrame(ByVal gfx As Graphics, ByVal sz As Size, ByVal arcColor As Color)
        Using arPen As New Pen(arcColor, 1)
            gfx.DrawRectangle(arPen, 0, 0, sz.Width - 1, sz.Height - 1)
        End Using
    End Sub

End Module
