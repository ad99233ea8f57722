' Stand-in shapes of the ws data classes until 001_EvleLin/src/ws/DataClasses.vb is merged and linked;
' this file goes away then.
Namespace ws
    Public Class W_LoginIfno
        Public Property UserID As String
        Public Property EmployeeID As String
        Public Property EmployeeUser As String
        Public Property EmployeeName As String
        Public Property Pass As String
        Public Property IsAdmin As Integer
        Public Property IsDemo As Integer
        Public Property MamoiType As String
        Public Property Tokef As Date
        Public Property CountOfAllowedWorkstations As Integer
        Public Property IndexitCard As Long
        Public Property username As String
        Public Property Email As String
        Public Property mo1 As String
        Public Property Err As String
    End Class
    Public Class TBL_users_Company_info
        Public Property UserID As String
        Public Property Title_company As String
        Public Property Title_Line1 As String
        Public Property Title_Line2 As String
        Public Property Title_Line3 As String
        Public Property InvoCompany As String
        Public Property InvoHP As String
        Public Property TEL As String
        Public Property FAX As String
        Public Property Email As String
        Public Property IMG As String
        Public Property DefaultPhat As Double
        Public Property DefaultMihirFor1TON As Double
        Public Property DefaultmihirFor1TONKifuf As Double
        Public Property DefaultmihirFor1TONHituch As Double
        Public Property DefaultmihirForyeheda As Double
        Public Property HzmnaOrder As String
        Public Property Calc_unitsBy As String
        Public Property Allow_calculation_of_LIFT As String
        Public Property DefaultIsToPrintKlonasCountCards As String
        Public Property SplitStrightBarzelCut As Integer
        Public Property GrpStandardMeshToProID29 As Integer
        Public Property PreventSavingOrderWithoutBudgetID As Integer
        Public Property PreventSavingOrderWithoutSapak As Integer
        Public Property AllowUserToopenOrdersForDelivery As Integer
        Public Property AllowUserToAddNewProject As Integer
        Public Property ShowListby As String
    End Class
    Public Class SysMsg
        Public Property ID As Long
        Public Property Title As String
        Public Property Msg As String
        Public Property dateadd As Date
    End Class
    Public Class Shapelist
        Public Property NID As Integer
        Public Property SID As String
        Public Property ID As Integer
        Public Property IMG As String
        Public Property IMG_Viw As String
        Public Property tblGroup As Integer
    End Class
    Public Class ShapelistParameters
        Public Property SID As String
        Public Property ParamName As String
        Public Property L As Integer
        Public Property T As Integer
        Public Property bold As Integer
        Public Property ORDR As Integer
        Public Property xColor As String
    End Class
    Public Class ShapeGroups
        Public Property ID As Integer
        Public Property Uname As String
    End Class
    Public Class Kotarem
        Public Property Barzeltyp As String
        Public Property Koter As String
        Public Property Meshkal As Double
    End Class
    Public Class DrawConfigAvoda
        Public Property DRWID As String
        Public Property KF As Integer
        Public Property KT As Integer
        Public Property AD As Integer
        Public Property LMT As String
    End Class
    Public Class LANG
        Public Property ID As Integer
        Public Property HE As String
        Public Property EN As String
        Public Property AR As String
    End Class
End Namespace
