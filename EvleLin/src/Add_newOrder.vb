' A Windows Forms order-entry form declared as a partial class, holding designer-managed controls,
' the order, customer and row objects being edited, and running totals that all start at zero.
' Default rates are read from CompanyInfo through GetInum when the form instance is created. The
' constructor only builds the controls.
Imports System.ComponentModel
Imports ClosedXML.Excel
Imports Newtonsoft.Json
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Add_newOrder
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the components
        ' throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed component
            ' list is left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel6 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents VisualProgressIndicator1 As VisualPlus.Toolkit.Controls.DataVisualization.VisualProgressIndicator
    Friend WithEvents MetroSetLabel8 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetSwitch2 As MetroSet_UI.Controls.MetroSetSwitch
    Friend WithEvents MetroSetLabel10 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetSwitch1 As MetroSet_UI.Controls.MetroSetSwitch
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents PRGRS As Label
    Friend WithEvents LN As Ctl_LabelBorder
    Friend WithEvents MetroSetLabel9 As MetroSet_UI.Controls.MetroSetLabel

    Public IsToLoadFromMemory As Boolean = False
    Public UID As Integer = 0
    Public OrderID As Long = 0
    Public LoadOnlyRows As Integer = 0
    ''' <summary>
    ''' These arrays start empty rather than Nothing, so their Length is zero until they are filled.
    ''' </summary>
    Public RowsInMemory As ws.OrderRows() = {}
    Public ord As New ws.Order
    Public Rows As ws.OrderRows() = {}
    Dim cust As New ws.Customer
    ''' <summary>
    ''' Each form instance gets its own new GUID string.
    ''' </summary>
    Dim ser As String = Guid.NewGuid.ToString()

    ''' <summary>
    ''' Field initializers run before the constructor body, so these defaults are read once per form
    ''' and later CompanyInfo changes do not reach an open form.
    ''' </summary>
    Dim DefaultPhat As Double = GetInum(CompanyInfo.DefaultPhat, False)
    Dim DefaultMihirFor1TON As Double = GetInum(CompanyInfo.DefaultMihirFor1TON, False)
    Dim DefaultmihirFor1TONKifuf As Double = GetInum(CompanyInfo.DefaultmihirFor1TONKifuf, False)
    Dim DefaultmihirFor1TONHituch As Double = GetInum(CompanyInfo.DefaultmihirFor1TONHituch, False)
    Dim DefaultmihirForyeheda As Double = GetInum(CompanyInfo.DefaultmihirForyeheda, False)

    Dim summeshkalall As Double = 0

    Dim sumPhat As Double = 0
    Dim sumandPhat As Double = 0
    Dim sumSumkefuf As Double = 0
    Dim sumSumHetoch As Double = 0
    Dim sumSumYehedot As Double = 0


    Dim sumXXmeshkalall As Double = 0
    Dim sumXXavoda As Double = 0
    Dim sumXXmeshkalallAndAvoda As Double = 0
    Dim sumXXmeshkalallAndAvoda_vat As Double = 0
    Dim sumXXmeshkalallAndAvodaAndvat As Double = 0

    Dim Yehedot As Long = 0


    Dim avodamshkalhituch As Double = 0
    Dim avodamshkalKifuf As Double = 0
    Dim avodayehedot As Double = 0
    Dim Lnth As Double = 0

    ''' <summary>
    ''' The employee ID is taken from UsrInfo once, when the form is created.
    ''' </summary>
    Dim EMPID As Integer = UsrInfo.EmployeeID

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
