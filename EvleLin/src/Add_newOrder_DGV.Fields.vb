' Holds the designer disposal logic and the per-instance state of an order-entry form: the
' web-service order, customer, supplier and row arrays, running sums, lookup tables, and default
' rates. Field initializers run as each form instance is constructed, before the constructor's
' InitializeComponent call. They read the current user and company settings and query the user's
' favorite shapes. A JSON scene template describing a bar-and-shape object is kept as a string
' field.
Imports System.Data.SqlClient
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports EvleLin.ws
Imports GatewayClient
Imports GatewayClient.ConvertXls

Partial Public Class Add_newOrder_DGV
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally ensures the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' Managed components are released only on an explicit Dispose, where disposing is
            ' True.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

    Public sapak As New ws.Sapak
    Public IsToLoadFromMemory As Boolean = False
    Public UID As Integer = 0
    Public OrderID As Long = 0

    Public LoadOnlyRows As Integer = 0
    ''' <summary>
    ''' An upper bound of -1 creates a zero-length array rather than Nothing, so Length reads 0 and
    ''' ReDim Preserve can grow it without a null check.
    ''' </summary>
    Public RowsInMemory(-1) As ws.OrderRows
    Public ord As New ws.Order
    ''' <summary>
    ''' Rows is created empty in the same way as RowsInMemory.
    ''' </summary>
    Public Rows(-1) As ws.OrderRows
    Dim cust As New ws.Customer
    ''' <summary>
    ''' Each form instance gets its own GUID string, and serx below is generated separately, so the
    ''' two values differ.
    ''' </summary>
    Dim ser As String = System.Guid.NewGuid.ToString
    ''' <summary>
    ''' This query runs once per form instance during construction, so UsrInfo must already hold the
    ''' user and employee IDs.
    ''' </summary>
    Dim dt_fav As DataTable = get_DS_TBL_users_Employees_Shapes_Favorite_By_UserID(UsrInfo.UserID, UsrInfo.EmployeeID)
    ''' <summary>
    ''' Each default is converted once when the instance is created. Later changes to CompanyInfo
    ''' are not seen by this form unless the fields are reassigned.
    ''' </summary>
    Dim DefaultPhat As Double = GetInum(CompanyInfo.DefaultPhat, False)
    Dim DefaultMihirFor1TON As Double = GetInum(CompanyInfo.DefaultMihirFor1TON, False)
    Dim DefaultmihirFor1TONKifuf As Double = GetInum(CompanyInfo.DefaultmihirFor1TONKifuf, False)
    Dim DefaultmihirFor1TONHituch As Double = GetInum(CompanyInfo.DefaultmihirFor1TONHituch, False)
    Dim DefaultmihirForyeheda As Double = GetInum(CompanyInfo.DefaultmihirForyeheda, False)
    ''' <summary>
    ''' The running totals all start at zero for every new form.
    ''' </summary>
    Dim summeshkalall As Double = 0
    Dim sumPhat As Double = 0
    Dim sumandPhat As Double = 0
    Dim sumSumkefuf As Double = 0
    Dim sumSumHetoch As Double = 0
    Dim sumSumYehedot As Double = 0
    Dim sumSumk As Double = 0
    Dim sumSumH As Double = 0
    Dim sumSumY As Double = 0
    Dim sumh As Double = 0
    Dim sumXXmeshkalall As Double = 0
    Dim sumXXavoda As Double = 0
    Dim sumXXmeshkalallAndAvoda As Double = 0
    Dim sumXXmeshkalallAndAvoda_vat As Double = 0
    Dim sumXXmeshkalallAndAvodaAndvat As Double = 0
    Dim mihironid As Long = 0
    Dim dt_Mihiron_koter As New DataTable
    Dim dt_Mihiron_yeheda As New DataTable
    Dim dt_Mihiron_SID As New DataTable
    Dim Yehedot As Long = 0
    Dim avodamshkalhituch As Double = 0
    Dim avodamshkalKifuf As Double = 0
    Dim avodayehedot As Double = 0
    Dim Lnth As Double = 0
    Dim phmeshkal As Double = 0
    Dim meshandphat As Double = 0
    Dim dt_grpx As New DataTable

    Dim Tc As String = ""
    Dim EMPID As Integer = UsrInfo.EmployeeID
    Dim serx As String = System.Guid.NewGuid.ToString
    ''' <summary>
    ''' The table is created with the name "TBL".
    ''' </summary>
    Dim DG As New DataTable("TBL")

    Dim inxd As Integer = 0
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' The command list starts empty.
    ''' </summary>
    Dim commands As List(Of ExCommand) = New List(Of ExCommand)()

    ''' <summary>
    ''' A VB multiline string literal in which doubled quotes stand for JSON quotes. It defines one
    ''' "concolumn" object with grid and dimension styles, camera rotation, zoom and pan, an origin,
    ''' bar settings, and a rectangle shape with two parameters.
    ''' </summary>
    Dim jelement990 As String = "{
	                    ""objects"": [
		                    {
			                    ""type"": ""concolumn"",
			                    ""id"": ""cc1"",
			                    ""styles"": {
				                    ""grid"": {
					                    ""color"": ""#E6E6E6"",
					                    ""thicknessPx"": 1
				                    },
				                    ""dim"": {
					                    ""color"": ""#2C7BE5"",
					                    ""thicknessPx"": 1,
					                    ""textSizePx"": 18
				                    }
			                    },
			                    ""camera"": {
				                    ""rotX"": 0.1999925,
				                    ""rotY"": 0,
				                    ""rotZ"": 109.7999,
				                    ""pan"": [
					                    0,
					                    0
				                    ],
				                    ""pixelsPerUnit"": 0.08,
				                    ""zoom"": 1.743454
			                    },
			                    ""origin"": [
				                    0,
				                    0,
				                    0
			                    ],
			                    ""bars"": {
				                    ""length"": 4200,
				                    ""barzeltype"": 2,
				                    ""koter"": 14,
				                    ""qtw"": 8
			                    },
			                    ""shape"": {
				                    ""shapetype"": ""rectangle"",
				                    ""barzeltype"": ""2"",
				                    ""koter"": 10,
				                    ""parms"": [
					                    800,
					                    300
				                    ],
				                    ""startat"": 500,
				                    ""psia"": 200
			                    }
		                    }
	                    ]
                    }"
End Class
