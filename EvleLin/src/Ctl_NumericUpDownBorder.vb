' NumericUpDown that passes itself and BorderColor to Ctl_BorderPaint.DrawBorder after every
' WM_PAINT, and selects its value text when it gains focus.
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Public Class Ctl_NumericUpDownBorder
    Inherits NumericUpDown

    Private _couleur As Color

    Public Sub New()
        ' Removes the first child control the base class put in Controls.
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

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Select Case m.Msg
            Case WM_PAINT
                ' Base painting runs first so DrawBorder draws over it.
                MyBase.WndProc(m)
                OnPaint()
            Case Else
                MyBase.WndProc(m)
        End Select
    End Sub

    Protected Sub OnPaint()
        Ctl_BorderPaint.DrawBorder(Me, _couleur)
    End Sub

    Private Sub Ctl_NumericUpDownBorder_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        Dim Pos As Int32 = 0
        If Me.DecimalPlaces = 0 Then
        Else
            Pos = Me.DecimalPlaces + 1
        End If
        ' The selection length is the text of Value, plus DecimalPlaces+1 when decimals are set;
        ' for example, Value 12 with no decimals selects 2 characters.
        Me.Select(0, Me.Value.ToString.Length + Pos)
    End Sub

End Class
