' Designer half of a Windows form: it builds its controls in the constructor, frees its component
' container on dispose, and holds public fields that callers can set before showing it, plus
' private working values.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Add_newOrder_Row
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when the designer added no components, and it is released
            ' only on an explicit dispose, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally block makes the base form dispose even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public dt_fav As New DataTable
    Public Row As New ws.OrderRows
    Public RowID As Integer = 0

    Public rowToEdit As New ws.OrderRows
    Public rowToDuplicate As New ws.OrderRows

    Dim sog_defaultvalue As String = "2"
    Dim MishkalFor1M As Double = 0

    Dim imageOriginal As Image
    Dim imageAfterDraw As Image
    Dim dr_shape_tmp As DataRow
    Dim mesh As Double = 0
    Dim tzx As String = ""
End Class
