Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace ws

    ' The data classes the STSVS operations send and return. Each carries the XML namespace of the
    ' operations that use it (a class shared by operations of two namespaces takes the one of the
    ' operation the program calls). Member names are the wire names of both the SOAP XML and the
    ' JSON the program builds from these objects (Newtonsoft, in declaration order), so they keep
    ' the spelling the callers use.

    '''<remarks>W_AndroidKopounList, CheckKopounAndroid</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rebarservice.example/")>  _
    Partial Public Class AndroidKopuns

        Public Property KopunID As String
        Public Property DeviceID As String
        Public Property UserName As String
        Public Property PlanName As String
        Public Property PaidSum As Double
        Public Property TokefDays As Integer
        Public Property DateRegistered As String
        Public Property DateTokef As String
        Public Property dateadd As Date
        Public Property istatus As Integer

    End Class

    '''<remarks>W_Getbackup</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miledex.galvolin.example/")>  _
    Partial Public Class BK

        Public Property Customers As Customer()
        Public Property Orders As Order()

    End Class

    '''<remarks>W_TBL_users_customers_get, W_TBL_users_ImportCustomers</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://orders.service.example/")>  _
    Partial Public Class Customer

        Public Property ID As Long
        Public Property CustID As String
        Public Property CustName As String
        Public Property CustType As String
        Public Property mo1 As String
        Public Property Email As String
        Public Property Phat As Double
        Public Property MihirFor1TON As Double
        Public Property mihirFor1TONKifuf As Double
        Public Property mihirFor1TONHituch As Double
        Public Property mihirForyeheda As Double
        Public Property mihiron As Long
        Public Property GRPID As Long
        Public Property empid As Long
        Public Property CountOrders As Integer
        Public Property LastOrder As Date
        Public Property DateAdd As Date
        Public Property SumShekels As Double
        Public Property SumTons As Double

    End Class

    '''<remarks>W_AssocateProj</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miledex.galvolin.example/")>  _
    Partial Public Class CustsToAssocate

        Public Property CustID As String
        Public Property UserID As String
        Public Property EmployeeID As Long

    End Class

    '''<remarks>TBL_DRW_CFG_get</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://orders.service.example/")>  _
    Partial Public Class DrawConfigAvoda

        Public Property DRWID As Integer
        Public Property KF As Integer
        Public Property KT As Integer
        Public Property AD As Integer
        Public Property LMT As String

    End Class

    '''<remarks>W_GetInvoList</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miledex.galvolin.example/")>  _
    Partial Public Class InvoList

        Public Property vASM As Long
        Public Property vASMDate As Date
        Public Property vSumAll As Double

    End Class

    '''<remarks>W_CheckKopunInput</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miledex.galvolin.co.il/")>  _
    Partial Public Class KopounInfo

        Public Property SumH As Double
        Public Property kopountype As Integer

    End Class

    '''<remarks>TBL_TYP_Kotarim_get, TBL_TYP_Kotarim_getUser</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://service.example/")>  _
    Partial Public Class Kotarem

        Public Property Barzeltyp As Integer
        Public Property Koter As Double
        Public Property Meshkal As Double

    End Class

    '''<remarks>Sapak.KoterRows</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rebarservice.example/")>  _
    Partial Public Class KoterItems

        Public Property Koter As Double
        Public Property val As Double
        Public Property typ As Integer

    End Class

    '''<remarks>W_TBL_LANG</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miledex.galvolin.example/")>  _
    Partial Public Class LANG

        ' One text of the program: the Hebrew original and its translations, one per language
        ' code (Funcs.TrnsLN looks them up by these names).
        Public Property he As String
        Public Property en As String
        Public Property ar As String

    End Class

    '''<remarks>W_TBL_users_Order_get and the other Order_get operations</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miledex.galvolin.co.il/")>  _
    Partial Public Class Order

        Public Property RowID As Long
        Public Property OrderID As String
        Public Property UserID As String
        Public Property EmployeeID As Integer
        Public Property CustID As Long
        Public Property UCustID As Long
        Public Property CustName As String
        Public Property Atar As String
        Public Property Kesher As String
        Public Property Notes As String
        Public Property GrpID As Integer
        Public Property BudgetID As Integer
        Public Property mihironID As Long
        Public Property SapakOrderNum As String
        Public Property PitkitColor As String
        Public Property OrderDate As String
        Public Property OrderLastUpdated As String
        Public Property OrderMEshloah As String
        Public Property Lnth As Double
        Public Property meskkal As Double
        Public Property Phat As Double
        Public Property PhatMeshkal As Double
        Public Property MeshkalandPhat As Double
        Public Property MihirFor1TON As Double
        Public Property mihirFor1TONKifuf As Double
        Public Property mihirFor1TONHituch As Double
        Public Property mihirForyeheda As Double
        Public Property avodahetuchSum As Double
        Public Property avodakefufSum As Double
        Public Property avodamshkalhituch As Double
        Public Property avodamshkalKifuf As Double
        Public Property avodayehedot As Double
        Public Property avodaYehedotSum As Double
        Public Property Yehedot As Double
        Public Property SumAll As Double
        Public Property SumForAvoda As Double
        Public Property SumForMishkal As Double
        Public Property SumAll_vat As Double
        Public Property SumAllAndVat As Double
        Public Property Vat As Double
        Public Property CountOrderRowItems As Integer
        Public Property Rows As OrderRows()

    End Class

    '''<remarks>W_TBL_users_Orders_get and the other Orders_get operations</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://orders.service.example/")>  _
    Partial Public Class OrderList

        Public Property ID As Long
        Public Property atar As String
        Public Property kesher As String

    End Class

    '''<remarks>W_TBL_users_Orders_get_inbox</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rebarservice.example/")>  _
    Partial Public Class OrderListInbox

        Public Property ID As Long
        Public Property OrderUid As Long

    End Class

    '''<remarks>Order.Rows</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miledex.galvolin.co.il/")>  _
    Partial Public Class OrderRows

        Public Property RowID As Long
        Public Property SID As Long
        Public Property koter As Double
        Public Property qtw As Double
        Public Property lnth As Double
        Public Property lnthall As Double
        Public Property meshkal As Double
        Public Property meshkalall As Double
        Public Property summishkal As Double
        Public Property kefuf As Double
        Public Property Sumkefuf As Double
        Public Property Hetoch As Double
        Public Property SumHetoch As Double
        Public Property Yehedot As Double
        Public Property SumYehedot As Double
        Public Property RagelRatich As Integer
        Public Property Sogbarzel As Integer
        Public Property BarzelTeken As String
        Public Property xlifttyp As String
        Public Property ZehuiBarzel As String
        Public Property IMG As String
        Public Property sel As Integer
        Public Property PARMS As OrderRowsItems()

    End Class

    '''<remarks>OrderRows.PARMS</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miledex.galvolin.co.il/")>  _
    Partial Public Class OrderRowsItems

        Public Property RowID As Long
        Public Property SID As Long
        Public Property num As Integer
        Public Property ParamCount As Double
        Public Property ParamName As String
        Public Property PRM As Double
        Public Property T As Integer
        Public Property L As Integer
        Public Property xColor As String
        Public Property bold As Integer
        Public Property ORDR As Integer
        Public Property IsToShow As Integer

    End Class

    '''<remarks>W_DoPaymentByCreditCard, Cardcr</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://orders.service.example/")>  _
    Partial Public Class PaymentResponse

        Public Property Statusx As String
        Public Property CreditStatusisText As String
        Public Property DebitApproveNumber As String
        Public Property iser As String

    End Class

    '''<remarks>W_GetPaymentListByUserID</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miledex.galvolin.co.il/")>  _
    Partial Public Class Payment_list

        Public Property PayName As String
        Public Property SumToPay As Double
        Public Property typ As Integer

    End Class

    '''<remarks>RegisterNewUser</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rebarservice.example/")>  _
    Partial Public Class RegisterUser

    End Class

    '''<remarks>ReportOutPut_get</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://orders.service.example/")>  _
    Partial Public Class RepOutPut

        Public Property ID As Integer
        Public Property Uname As String
        Public Property Decr As String
        Public Property FileName As String

    End Class

    '''<remarks>W_AddUpdSapak, W_GetSapakCard</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rebarservice.example/")>  _
    Partial Public Class Sapak

        Public Property ID As Long
        Public Property SapakNum As String
        Public Property Uname As String
        Public Property sog As String
        Public Property Mo1 As String
        Public Property Email As String
        Public Property phat As Double
        Public Property Hovala As Double
        Public Property LintCMToCalcAsUnitCM As Double
        Public Property LintCMToCalcAsUnitCMMoney As Double
        Public Property dateadd As Date
        Public Property KoterRows As KoterItems()
        Public Property YehedaRows As YehedaItems()
        Public Property SIDItems As SIDItem()

    End Class

    '''<remarks>Sapak.SIDItems</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rebarservice.example/")>  _
    Partial Public Class SIDItem

        Public Property Uname As String
        Public Property SID As Integer
        Public Property Valton As Double
        Public Property percentHituch As Double
        Public Property percentKefuf As Double
        Public Property valkefuf As Double
        Public Property valhetuch As Double
        Public Property yeheda As Double

    End Class

    '''<remarks>TBL_Shapes_Groups</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rebarservice.example/")>  _
    Partial Public Class ShapeGroups

        Public Property ID As Long
        Public Property Uname As String

    End Class

    '''<remarks>TBL_Shapes_get</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://service.example/")>  _
    Partial Public Class Shapelist

        Public Property NID As Integer
        Public Property tblGroup As Integer
        Public Property IMG As String
        Public Property IMG_Viw As String
        Public Property MathMaticFunction1 As Integer

    End Class

    '''<remarks>W_TBL_Shape_Parameters_get, W_UpdateParamSttings</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miledex.galvolin.co.il/")>  _
    Partial Public Class ShapelistParameters

        Public Property SID As Integer
        Public Property ParamName As String
        Public Property ParamCount As Double
        Public Property T As Integer
        Public Property L As Integer
        Public Property xColor As String
        Public Property bold As Integer
        Public Property ORDR As Integer
        Public Property IsToShow As Integer

    End Class

    '''<remarks>TBL_Shapes_forListShapes</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rebarservice.example/")>  _
    Partial Public Class ShapelistSmall

    End Class

    '''<remarks>W_SystemMseges</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miledex.galvolin.co.il/")>  _
    Partial Public Class SysMsg

        Public Property ID As Long
        Public Property Title As String
        Public Property Msg As String
        Public Property dateadd As Date

    End Class

    '''<remarks>W_TBL_users_Company_Get, W_TBL_users_Company_Update</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miledex.galvolin.example/")>  _
    Partial Public Class TBL_users_Company_info

        Public Property Title_company As String
        Public Property Title_Line1 As String
        Public Property Title_Line2 As String
        Public Property Title_Line3 As String
        Public Property IMG As String
        Public Property InvoCompany As String
        Public Property InvoHP As String
        Public Property TEL As String
        Public Property FAX As String
        Public Property Email As String
        Public Property DefaultPhat As Double
        Public Property DefaultMihirFor1TON As Double
        Public Property DefaultmihirFor1TONKifuf As Double
        Public Property DefaultmihirFor1TONHituch As Double
        Public Property DefaultmihirForyeheda As Double
        Public Property HzmnaOrder As String
        Public Property Calc_unitsBy As String
        Public Property Allow_calculation_of_LIFT As String
        Public Property DefaultIsToPrintKlonasCountCards As String
        Public Property PreventSavingOrderWithoutSapak As Integer
        Public Property PreventSavingOrderWithoutBudgetID As Integer
        Public Property GrpStandardMeshToProID29 As Integer
        Public Property SplitStrightBarzelCut As Integer
        Public Property AllowUserToopenOrdersForDelivery As Integer
        Public Property AllowUserToAddNewProject As Integer

    End Class

    '''<remarks>W_TBL_users_Employees_Get, W_TBL_users_Employees_add_Update</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miledex.galvolin.example/")>  _
    Partial Public Class TBL_users_Employees_Get

        Public Property ID As Long
        Public Property UserID As String
        Public Property EmpName As String
        Public Property EmpUserName As String
        Public Property EmpPassword As String
        Public Property Email As String
        Public Property IsAdmin As Integer
        Public Property Isactive As Integer
        Public Property ActivateIsolation As Integer
        Public Property dateadd As Date

    End Class

    '''<remarks>W_TBL_users_Shape_usage</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miledex.galvolin.example/")>  _
    Partial Public Class TBL_users_Shapes_byUsage

        Public Property SID As Integer
        Public Property cntID As Integer
        Public Property qtwSUM As Double
        Public Property lnthallSUM As Double
        Public Property meshkalallSUM As Double
        Public Property SumkefufSUM As Double
        Public Property SumHetochSUM As Double
        Public Property SumYehedotSUM As Double
        Public Property IMG As String

    End Class

    '''<remarks>CehckDeviceIFRegistered</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rebarservice.example/")>  _
    Partial Public Class UserRow

    End Class

    '''<remarks>W_WriteInvoOnIndexit</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miledex.galvolin.example/")>  _
    Partial Public Class W_Invo

        Public Property CustID As Long
        Public Property CustName As String
        Public Property CustContact As String
        Public Property Email As String
        Public Property HP As String
        Public Property Mo1 As String
        Public Property ManoyType As String
        Public Property INVOtextForAccountment As String
        Public Property Notes As String
        Public Property ReciptASM As String
        Public Property ReciptText As String
        Public Property User As String
        Public Property Password As String
        Public Property Rows As W_InvoRow()
        Public Property ReciptRows As W_InvoRecipt()
        Public Property ReciptSumAll As Double
        Public Property vASM As Long

    End Class

    '''<remarks>W_Invo.ReciptRows</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miledex.galvolin.example/")>  _
    Partial Public Class W_InvoRecipt

        Public Property SM As Double
        Public Property Typ As Integer
        Public Property descr As String

    End Class

    '''<remarks>W_Invo.Rows</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miledex.galvolin.example/")>  _
    Partial Public Class W_InvoRow

        Public Property ProID As Integer
        Public Property ProName As String
        Public Property ProVINS As Double
        Public Property QTW As Integer

    End Class

    '''<remarks>W_CheckUserLogin</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miledex.galvolin.co.il/")>  _
    Partial Public Class W_LoginIfno

        Public Property UserID As String
        Public Property EmployeeID As Integer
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

    '''<remarks>W_Register_New_User, W_UpdateFromDemo</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miledex.galvolin.co.il/")>  _
    Partial Public Class W_NewUSer

        ' The account (0 for a new one), its contact, company and plan, and its first (admin) user.
        Public Property UserID As Long
        Public Property username As String
        Public Property CompanyName As String
        Public Property Email As String
        Public Property mo1 As String
        Public Property MamoiType As String
        Public Property EmpName As String
        Public Property EmployeeUser As String
        Public Property Pass As String
        Public Property WrkSta As String

    End Class

    '''<remarks>W_SendOrderToOtherCustomer</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miledex.galvolin.co.il/")>  _
    Partial Public Class W_SendOrder

        Public Property UorderID As Long
        Public Property ToUserID As Long
        Public Property EmployeeID As Integer

    End Class

    '''<remarks>W_getUserPlanx, W_UpdatePayPlan</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miledex.galvolin.co.il/")>  _
    Partial Public Class W_UserPlanx

        Public Property CurrentYetra As Double

    End Class

    '''<remarks>W_WeightReportGet, W_AddTBL_users_WeightReport</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miledex.galvolin.co.il/")>  _
    Partial Public Class WeightReport

        Public Property ID As Integer
        Public Property AsmID As Long
        Public Property dateadd As Date
        Public Property OrderDate As Date
        Public Property DeliveryID As Long
        Public Property DeliveryDate As Date
        Public Property TimeSent As String
        Public Property CustID As Long
        Public Property CustName As String
        Public Property CarID As String
        Public Property DriverName As String
        Public Property QTW As Double
        Public Property ShokelName As String

    End Class

    '''<remarks>Sapak.YehedaRows</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://rebarservice.example/")>  _
    Partial Public Class YehedaItems

        Public Property yeheda As Integer
        Public Property val As Double

    End Class

    '''<remarks>TBL_Z_Table_City</remarks>
    <System.SerializableAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://miledex.galvolin.co.il/")>  _
    Partial Public Class Z_Table_City

    End Class

End Namespace
