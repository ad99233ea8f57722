Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Public Class Ctl_NumericUpDownBorder
    Inherits NumericUpDown

    Private _couleur As Color
    ''' <summary>
    ''' Subtracted from the border width; at 0 the border spans the whole control.
    ''' </summary>
    Private ctlwdth As Int32 = 0

    Public Sub New()
        ' Removes the first child control the base class adds.
        Me.Controls.RemoveAt(0)
    End Sub

    Public Property BorderColor() As Color
        Get
            Return _couleur
        End Get
        Set(ByVal value As Color)
            _couleur = value
        End Set
    End Property

    Private Const WM_PAINT As Int32 = &HF

    <System.Runtime.InteropServices.DllImport("user32", EntryPoint:="GetWindowDC")>
    Private Shared Function GetWindowDC(ByVal hWnd As IntPtr) As IntPtr
    End Function

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Select Case m.Msg
            Case WM_PAINT
                ' The base paints first, so the border is drawn over its output rather than erased
                ' by it.
                MyBase.WndProc(m)
                OnPaint()
            Case Else
                MyBase.WndProc(m)
        End Select
    End Sub

    Protected Sub OnPaint()
        Dim rc As New Rectangle(0, 0, Me.Bounds.Width - ctlwdth, Me.Bounds.Height)
        ' The window DC covers the whole control including its frame, so the border sits on the
        ' outer edge.
        Dim hDC As IntPtr = GetWindowDC(Me.Handle)
        Dim hGfx As System.Drawing.Graphics = System.Drawing.Graphics.FromHdc(hDC)
        DrawBorder(hGfx, rc, _couleur)
        hGfx.Dispose()
    End Sub

    Private Sub DrawBorder(ByVal arGfx As Graphics, ByVal arRC As Rectangle, ByVal arcColor As Color)
        ' declare a pen with particular color
        Dim arPen As New Pen(arcColor, 1)

        Dim hDC As IntPtr = GetWindowDC(Me.Handle)
        Dim hGfx As System.Drawing.Graphics = System.Drawing.Graphics.FromHdc(hDC)

        hGfx.DrawLine(arPen, arRC.X, arRC.Y + arRC.Height - 1, arRC.X, arRC.Y)
        hGfx.DrawLine(arPen, arRC.X, arRC.Y, arRC.X + arRC.Width - 1, arRC.Y)
        ' With zero width only the left and top edges are drawn, which avoids lines at x = -1.
        If arRC.Width = 0 Then
        Else
            hGfx.DrawLine(arPen, arRC.X + arRC.Width - 1, arRC.Y, arRC.X + arRC.Width - 1, arRC.Top + arRC.Height - 1)
            hGfx.DrawLine(arPen, arRC.X + arRC.Width - 1, arRC.Top + arRC.Height - 1, arRC.X, arRC.Top + arRC.Height - 1)
            arPen.Dispose()
        End If
    End Sub

    Private Sub Ctl_NumericUpDownBorder_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        Dim Pos As Int32 = 0
        If Me.DecimalPlaces = 0 Then
        Else
            ' One extra character for the decimal separator plus the decimal digits, e.g.
            ' DecimalPlaces 2 adds 3.
            Pos = Me.DecimalPlaces + 1
        End If
        Me.Select(0, Me.Value.ToString.Length + Pos)
    End Sub

End Class
