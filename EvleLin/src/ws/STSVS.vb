' Declares the per-instance state of a SOAP client proxy: 124 private SendOrPostCallback fields
' and 124 public completion events. Each field and event share a name stem, and the stems appear
' in the same order in both lists: a stem X gives XOperationCompleted and XCompleted. The class
' reaches the SOAP pipeline through its SoapHttpClientProtocol base type and through its
' WebServiceBinding attribute, which names the binding these operations belong to. The
' declarations here only fix names, delegate types and access. Outside code can attach and detach
' handlers, while the callbacks and the Boolean flag stay private to STSVS.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ws
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9221.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="STSVSSoap", [Namespace]:="http://stsvs.example/")>  _
    Partial Public Class STSVS
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' This partial class inherits SoapHttpClientProtocol, so the URL, timeout, credentials and
        ''' cookie container all come from the base class and apply to every call made through one
        ''' instance. Each SendOrPostCallback field starts as Nothing, because Visual Basic gives
        ''' every reference field that default. The type is the delegate taken by
        ''' SynchronizationContext.Post and Send. A callback stored here therefore takes one Object
        ''' state argument and runs on the context it is handed to; under Windows Forms, that is the
        ''' thread owning that context.
        ''' </summary>
        Private TBL_Shapes_forListShapesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Private, so only code inside STSVS, in any of its Partial declarations, can read or
        ''' assign this callback. Subclasses and callers cannot replace it. The matching public
        ''' event, TBL_Shapes_GroupsCompleted, is the only hook outside code has for this operation.
        ''' </summary>
        Private TBL_Shapes_GroupsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' DoPaymentByCreditCard and W_DoPaymentByCreditCard (further down) are separate operations
        ''' with separate callback fields. A change to one leaves the other untouched.
        ''' </summary>
        Private DoPaymentByCreditCardOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The stem CehckDeviceIFRegistered is spelled the same way in this field, in its event and
        ''' in its handler type. Only that shared text links the three, so renaming one leaves the
        ''' other two unchanged and breaks the pairing.
        ''' </summary>
        Private CehckDeviceIFRegisteredOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' RegisterNewUser and W_Register_New_User are separate operations, each with its own
        ''' callback field.
        ''' </summary>
        Private RegisterNewUserOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' RequestRegisterBySMS and RequestLostSMS on the next line share the same Request and SMS
        ''' shape but are two operations. Each keeps its own callback, so a delegate stored in one
        ''' never affects the other.
        ''' </summary>
        Private RequestRegisterBySMSOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RequestLostSMSOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Visual Basic compares identifiers without regard to case. ActivateNewUSer here and a new
        ''' member called ActivateNewUserOperationCompleted would therefore be one name and could
        ''' not be declared side by side. A case-sensitive text search, however, finds only the
        ''' exact spelling.
        ''' </summary>
        Private ActivateNewUSerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendEmailOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' xEx and xDs are distinct stems. Each field pairs only with xExCompleted or xDsCompleted
        ''' respectively, and nothing in these declarations links the two.
        ''' </summary>
        Private xExOperationCompleted As System.Threading.SendOrPostCallback
        
        Private xDsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' getLocalInstallVersion starts in lower case, unlike most stems here. Because identifiers
        ''' ignore case, code may write GetLocalInstallVersionCompleted and still reach the same
        ''' event.
        ''' </summary>
        Private getLocalInstallVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_LogAcxOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' W_getsapakim, W_GetSapakCard and W_AddUpdSapak are three separate operations. They
        ''' differ by more than case, so none shares a callback or an event with another.
        ''' </summary>
        Private W_getsapakimOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_GetSapakCardOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_AddUpdSapakOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' UpdateImagesToElement and UpdateImagesToKlonas on the next line differ only after
        ''' UpdateImagesTo. Each owns its callback, and a handler for one event is not attached to
        ''' the other.
        ''' </summary>
        Private UpdateImagesToElementOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateImagesToKlonasOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_AddNewShapeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_SaveImageFromBase64ToSQLOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' W_TBL_Update_OrderAspaka, the W_TBL_users_Orders_get_aspaka stem below and
        ''' W_TBL_users_Orders_get_inbox further on are separate operations. Aspaka and aspaka sit
        ''' inside different whole names, so case-insensitivity does not merge them.
        ''' </summary>
        Private W_TBL_Update_OrderAspakaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_TBL_users_Orders_get_aspakaOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' UpdateKoPoun, CheckKopounAndroid, W_AndroidKopounList and W_AddAndroidKopoun spell their
        ''' shared part as KoPoun or Kopoun. A case-sensitive search for one form misses the other.
        ''' W_CheckKopunInput further down uses a third spelling that no search for Kopoun finds at
        ''' all.
        ''' </summary>
        Private UpdateKoPounOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckKopounAndroidOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_AndroidKopounListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_AddAndroidKopounOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_UpdateKoparimForCustomerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_TBL_users_Orders_get_inboxOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' CheckCustomerBeforeSend and W_CheckCustomerBeforeSend are separate operations with
        ''' separate callback fields, and the same holds for the two SendOrderToOtherCustomer
        ''' variants.
        ''' </summary>
        Private CheckCustomerBeforeSendOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SendOrderToOtherCustomerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_CheckCustomerBeforeSendOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' W_DeleteSendOrderToOtherCustomer has no unprefixed counterpart, unlike the neighbouring
        ''' W_CheckCustomerBeforeSend and W_SendOrderToOtherCustomer. This is the only callback for
        ''' that stem.
        ''' </summary>
        Private W_DeleteSendOrderToOtherCustomerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_SendOrderToOtherCustomerOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' W_UpdatePayPlan, W_UpdatePayment and W_UpdatePaymeniInfo are three distinct stems that
        ''' start alike. A shared prefix ties nothing together, so an edit must match the full name.
        ''' </summary>
        Private W_UpdatePayPlanOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' W_WeightReportGet and W_AddTBL_users_WeightReport on the next line are separate
        ''' operations with separate callbacks.
        ''' </summary>
        Private W_WeightReportGetOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_AddTBL_users_WeightReportOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' W_SystemMseges is spelled this way here, in its event and in its handler type. Matching
        ''' code must use the same letters, since case is the only difference Visual Basic ignores
        ''' in an identifier.
        ''' </summary>
        Private W_SystemMsegesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' W_addNewWorkStation begins with lower-case add. Any casing works in Visual Basic source,
        ''' so W_AddNewWorkStationCompleted in a Handles clause still refers to this operation's
        ''' event.
        ''' </summary>
        Private W_addNewWorkStationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_GetActions_ListOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' W_GetServicePayment and W_AddServicePayment differ only in the verb. Each has its own
        ''' callback and its own event.
        ''' </summary>
        Private W_GetServicePaymentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_AddServicePaymentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_GetEmployeeActivityListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_GetPaymentListByUserIDOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' W_DeleteUserDataOnly and W_DeleteUser on the next line are separate operations even
        ''' though one name contains the other. A search for W_DeleteUser matches both, so check the
        ''' full stem before editing.
        ''' </summary>
        Private W_DeleteUserDataOnlyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_DeleteUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_AssocateProjOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' W_UpdatePaymeniInfo and W_GetPaymeniInfo on the next line share the Paymeni spelling. A
        ''' search for Payment does not find either of them.
        ''' </summary>
        Private W_UpdatePaymeniInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_GetPaymeniInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' W_PrepareInvo, W_GetInvoList and W_WriteInvoOnIndexit are three separate operations.
        ''' Each callback is stored and replaced on its own.
        ''' </summary>
        Private W_PrepareInvoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_GetInvoListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_WriteInvoOnIndexitOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_GetbackupOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_TBL_users_Shape_usageOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' W_TBL_users_Employees_add_Update, _GetCount and _Get are three distinct stems. A search
        ''' for Employees_Get matches both GetCount and Get, so pick the exact one.
        ''' </summary>
        Private W_TBL_users_Employees_add_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_TBL_users_Employees_GetCountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_TBL_users_Employees_GetOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' These two company fields have twins without the W_ prefix near the end of the list. Each
        ''' pair names two distinct operations, not one shared callback.
        ''' </summary>
        Private W_TBL_users_Company_GetOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_TBL_users_Company_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' W_TBL_LANG has no unprefixed counterpart in this class, unlike the W_TBL_users_Company
        ''' fields just above it.
        ''' </summary>
        Private W_TBL_LANGOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' W_TBL_Shape_Parameters_get and TBL_Shape_Parameters_get are separate operations with
        ''' separate callback fields.
        ''' </summary>
        Private W_TBL_Shape_Parameters_getOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' W_UpdateParamSttings and UpdateParamSttings are separate operations with separate
        ''' callback fields.
        ''' </summary>
        Private W_UpdateParamSttingsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_TBL_users_Order_DeleteOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' W_TBL_users_Order_get_By_OrderID, _get_pitkit and, further down, _get_pitkit_Print and
        ''' _get_forSikum are separate operations. A search for Order_get_pitkit finds both pitkit
        ''' stems.
        ''' </summary>
        Private W_TBL_users_Order_get_By_OrderIDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_TBL_users_Order_get_pitkitOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' W_TBL_users_Order_get and TBL_users_Order_get are separate operations. Order_get, with
        ''' no s, is also distinct from the Orders_get fields below.
        ''' </summary>
        Private W_TBL_users_Order_getOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_TBL_users_Order_get_forSikumOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_TBL_users_Order_get_pitkit_PrintOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Update_Last_Grp_Used_By_Employee and Get_Last_Grp_Used_By_Employee differ only in the
        ''' leading verb and keep separate callbacks.
        ''' </summary>
        Private Update_Last_Grp_Used_By_EmployeeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private Get_Last_Grp_Used_By_EmployeeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The names on these two lines differ only by a trailing n, as do the getn and get fields
        ''' below. Each is a separate operation, so an edit must pick the exact name.
        ''' </summary>
        Private W_TBL_users_Orders_get_ForCustomerandGRPnOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_TBL_users_Orders_get_ForCustomerandGRPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' W_TBL_users_Orders_get_ForCustomer is a prefix of the two ForCustomerandGRP stems above
        ''' it. A search for ForCustomer therefore returns three fields, and only this one has
        ''' exactly that stem.
        ''' </summary>
        Private W_TBL_users_Orders_get_ForCustomerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_TBL_users_Orders_getnOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' W_TBL_users_Orders_get, W_TBL_users_Orders_InsertOrder and W_TBL_users_customers_get
        ''' each have a twin without the W_ prefix further down. The twins do not share callback
        ''' fields.
        ''' </summary>
        Private W_TBL_users_Orders_getOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_AddTMOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_TBL_users_Orders_InsertOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' W_TBL_users_ImportCustomers and W_TBL_users_Orders_ImportOrder on the next line are
        ''' distinct stems with independent callbacks.
        ''' </summary>
        Private W_TBL_users_ImportCustomersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_TBL_users_Orders_ImportOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' W_CheckForShapeVersion is distinct from CheckForShapeUpdates and
        ''' UpdateLastVersionOfShapeUpdateNum further down. The three callbacks are independent of
        ''' one another.
        ''' </summary>
        Private W_CheckForShapeVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_CheckUserKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_GetSoftwareKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_TBL_users_customers_getOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' W_AddUpdate_newCustomer and TBL_users_customers_Ins_UPD further down are unrelated stems
        ''' with separate callbacks.
        ''' </summary>
        Private W_AddUpdate_newCustomerOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cardcr is a stem of its own and is not part of DoPaymentByCreditCard or
        ''' W_DoPaymentByCreditCard. It pairs only with CardcrCompleted.
        ''' </summary>
        Private CardcrOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_DoPaymentByCreditCardOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_UpdateUserparmsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_UpdatePaymentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_CheckKopunInputOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_getUserPlanxOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_UpdatePasswordOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' W_CheckUserLogin, W_UpdatePassword above and W_Register_New_User below are independent
        ''' callbacks. Assigning one leaves the others as they were.
        ''' </summary>
        Private W_CheckUserLoginOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_UpdateFromDemoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private W_Register_New_UserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TBL_Z_Table_CityOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetUserLocal_language and ChangeUserLocal_language further down differ only in the verb,
        ''' and each keeps its own callback.
        ''' </summary>
        Private GetUserLocal_languageOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' TBL_users_OneOrderOnlycheck, OneOrderOnlyGetLast and OneOrderOnlyUpdate are three
        ''' separate operations sharing one prefix. A search for that prefix lists all three.
        ''' </summary>
        Private TBL_users_OneOrderOnlycheckOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TBL_users_OneOrderOnlyGetLastOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TBL_users_OneOrderOnlyUpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ChangeUserLocal_languageOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUserCustomersCountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAutoCompleteForOrdersListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetTextHEMLFile is spelled this way in the field, the event and the handler type. Code
        ''' that attaches a handler must use those letters.
        ''' </summary>
        Private GetTextHEMLFileOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReportOutPut_getOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteFileFromTMPOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' PreparePDFtoPrintReports, PreparePDFforKlonas and PreparePDFtoPrint are three
        ''' operations. PreparePDFtoPrint is a prefix of PreparePDFtoPrintReports, so a search for
        ''' it finds both.
        ''' </summary>
        Private PreparePDFtoPrintReportsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PreparePDFforKlonasOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PreparePDFtoPrintOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Both this field and W_UpdateParamSttings use the Sttings spelling, so a search for
        ''' Settings finds neither.
        ''' </summary>
        Private UpdateParamSttingsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' TBL_users_Order_get and TBL_users_Orders_get on the next line differ by a single s. Each
        ''' is its own callback.
        ''' </summary>
        Private TBL_users_Order_getOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TBL_users_Orders_getOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TBL_users_Orders_InsertOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TBL_users_customers_getOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TBL_users_customers_Ins_UPDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TBL_DRW_CFG_getOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' TBL_TYP_Kotarim_getUser and TBL_TYP_Kotarim_get on the next line both match a search for
        ''' Kotarim_get. Only the exact stem tells them apart.
        ''' </summary>
        Private TBL_TYP_Kotarim_getUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TBL_TYP_Kotarim_getOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateLastVersionOfShapeUpdateNumOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckForShapeUpdatesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TBL_Shape_Parameters_getOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' TBL_Shapes_get_new, TBL_Shapes_get and TBL_Shapes_forListShapes at the top are three
        ''' separate operations.
        ''' </summary>
        Private TBL_Shapes_get_newOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TBL_Shapes_getOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TBL_users_Company_GetOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the last callback field. With it the list reaches 124, one field for each event
        ''' declared below.
        ''' </summary>
        Private TBL_users_Company_UpdateOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This starts as False, the Visual Basic default for a Boolean field, until something
        ''' assigns it.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Each event is declared with its own delegate type, so a handler must match that
        ''' delegate's signature. RaiseEvent on an event with no handlers does nothing: a finished
        ''' call goes unnoticed unless a handler was attached with AddHandler or Handles beforehand.
        ''' A handler stays attached until RemoveHandler, and adding the same handler again makes it
        ''' run once per addition. Handlers belong to the instance, so every call on one proxy
        ''' reaches all of its handlers for that event.
        ''' </summary>
        Public Event TBL_Shapes_forListShapesCompleted As TBL_Shapes_forListShapesCompletedEventHandler
        
        ''' <summary>
        ''' RaiseEvent for this event, and for every event here, can appear only inside STSVS.
        ''' Callers outside it can AddHandler and RemoveHandler but cannot raise the event
        ''' themselves.
        ''' </summary>
        Public Event TBL_Shapes_GroupsCompleted As TBL_Shapes_GroupsCompletedEventHandler
        
        ''' <summary>
        ''' DoPaymentByCreditCardCompleted and W_DoPaymentByCreditCardCompleted are distinct events.
        ''' A handler on one does not hear the other operation finish.
        ''' </summary>
        Public Event DoPaymentByCreditCardCompleted As DoPaymentByCreditCardCompletedEventHandler
        
        ''' <summary>
        ''' If a handler attached here throws, the exception leaves through the RaiseEvent that
        ''' called it. Handlers attached after that one do not run for that raise.
        ''' </summary>
        Public Event CehckDeviceIFRegisteredCompleted As CehckDeviceIFRegisteredCompletedEventHandler
        
        ''' <summary>
        ''' RegisterNewUserCompleted and W_Register_New_UserCompleted are distinct events. A handler
        ''' for one misses completions of the other.
        ''' </summary>
        Public Event RegisterNewUserCompleted As RegisterNewUserCompletedEventHandler
        
        ''' <summary>
        ''' Handlers attached to one event run one after another, in the order they were attached,
        ''' on whatever thread executes the RaiseEvent.
        ''' </summary>
        Public Event RequestRegisterBySMSCompleted As RequestRegisterBySMSCompletedEventHandler
        
        Public Event RequestLostSMSCompleted As RequestLostSMSCompletedEventHandler
        
        ''' <summary>
        ''' An attached handler keeps its target object reachable for as long as this proxy is
        ''' reachable. An object that no longer needs ActivateNewUSerCompleted should call
        ''' RemoveHandler to release that reference.
        ''' </summary>
        Public Event ActivateNewUSerCompleted As ActivateNewUSerCompletedEventHandler
        
        Public Event SendEmailCompleted As SendEmailCompletedEventHandler
        
        Public Event xExCompleted As xExCompletedEventHandler
        
        Public Event xDsCompleted As xDsCompletedEventHandler
        
        Public Event getLocalInstallVersionCompleted As getLocalInstallVersionCompletedEventHandler
        
        ''' <summary>
        ''' To use Handles W_LogAcxCompleted, the proxy must be held in a WithEvents variable.
        ''' Assigning a new instance to that variable detaches the handlers from the old proxy and
        ''' attaches them to the new one.
        ''' </summary>
        Public Event W_LogAcxCompleted As W_LogAcxCompletedEventHandler
        
        Public Event W_getsapakimCompleted As W_getsapakimCompletedEventHandler
        
        Public Event W_GetSapakCardCompleted As W_GetSapakCardCompletedEventHandler
        
        Public Event W_AddUpdSapakCompleted As W_AddUpdSapakCompletedEventHandler
        
        Public Event UpdateImagesToElementCompleted As UpdateImagesToElementCompletedEventHandler
        
        Public Event UpdateImagesToKlonasCompleted As UpdateImagesToKlonasCompletedEventHandler
        
        Public Event W_AddNewShapeCompleted As W_AddNewShapeCompletedEventHandler
        
        Public Event W_SaveImageFromBase64ToSQLCompleted As W_SaveImageFromBase64ToSQLCompletedEventHandler
        
        Public Event W_TBL_Update_OrderAspakaCompleted As W_TBL_Update_OrderAspakaCompletedEventHandler
        
        Public Event W_TBL_users_Orders_get_aspakaCompleted As W_TBL_users_Orders_get_aspakaCompletedEventHandler
        
        Public Event UpdateKoPounCompleted As UpdateKoPounCompletedEventHandler
        
        Public Event CheckKopounAndroidCompleted As CheckKopounAndroidCompletedEventHandler
        
        Public Event W_AndroidKopounListCompleted As W_AndroidKopounListCompletedEventHandler
        
        Public Event W_AddAndroidKopounCompleted As W_AddAndroidKopounCompletedEventHandler
        
        Public Event W_UpdateKoparimForCustomerCompleted As W_UpdateKoparimForCustomerCompletedEventHandler
        
        ''' <summary>
        ''' W_TBL_users_Orders_get_inboxCompleted and W_TBL_users_Orders_get_aspakaCompleted above
        ''' are separate events from W_TBL_users_Orders_getCompleted further down, despite the
        ''' shared prefix.
        ''' </summary>
        Public Event W_TBL_users_Orders_get_inboxCompleted As W_TBL_users_Orders_get_inboxCompletedEventHandler
        
        ''' <summary>
        ''' The W_ and unprefixed variants of CheckCustomerBeforeSendCompleted and
        ''' SendOrderToOtherCustomerCompleted are four distinct events. Each needs its own handler.
        ''' </summary>
        Public Event CheckCustomerBeforeSendCompleted As CheckCustomerBeforeSendCompletedEventHandler
        
        Public Event SendOrderToOtherCustomerCompleted As SendOrderToOtherCustomerCompletedEventHandler
        
        Public Event W_CheckCustomerBeforeSendCompleted As W_CheckCustomerBeforeSendCompletedEventHandler
        
        ''' <summary>
        ''' W_DeleteSendOrderToOtherCustomerCompleted has no unprefixed counterpart. It is the only
        ''' event for that stem.
        ''' </summary>
        Public Event W_DeleteSendOrderToOtherCustomerCompleted As W_DeleteSendOrderToOtherCustomerCompletedEventHandler
        
        Public Event W_SendOrderToOtherCustomerCompleted As W_SendOrderToOtherCustomerCompletedEventHandler
        
        ''' <summary>
        ''' RemoveHandler with a delegate that is not attached does nothing. A handler attached
        ''' twice to W_UpdatePayPlanCompleted needs two RemoveHandler calls before it stops running.
        ''' </summary>
        Public Event W_UpdatePayPlanCompleted As W_UpdatePayPlanCompletedEventHandler
        
        Public Event W_WeightReportGetCompleted As W_WeightReportGetCompletedEventHandler
        
        Public Event W_AddTBL_users_WeightReportCompleted As W_AddTBL_users_WeightReportCompletedEventHandler
        
        Public Event W_SystemMsegesCompleted As W_SystemMsegesCompletedEventHandler
        
        Public Event W_addNewWorkStationCompleted As W_addNewWorkStationCompletedEventHandler
        
        Public Event W_GetActions_ListCompleted As W_GetActions_ListCompletedEventHandler
        
        Public Event W_GetServicePaymentCompleted As W_GetServicePaymentCompletedEventHandler
        
        Public Event W_AddServicePaymentCompleted As W_AddServicePaymentCompletedEventHandler
        
        Public Event W_GetEmployeeActivityListCompleted As W_GetEmployeeActivityListCompletedEventHandler
        
        ''' <summary>
        ''' W_GetPaymentListByUserIDCompleted is distinct from W_GetPaymeniInfoCompleted and
        ''' W_UpdatePaymentCompleted. The similar names share no handlers.
        ''' </summary>
        Public Event W_GetPaymentListByUserIDCompleted As W_GetPaymentListByUserIDCompletedEventHandler
        
        Public Event W_DeleteUserDataOnlyCompleted As W_DeleteUserDataOnlyCompletedEventHandler
        
        ''' <summary>
        ''' For the stem W_DeleteUser, the chain reads W_DeleteUserOperationCompleted, then
        ''' W_DeleteUserCompleted, then W_DeleteUserCompletedEventHandler.
        ''' W_DeleteUserDataOnlyCompleted above is a separate event even though its name starts the
        ''' same way.
        ''' </summary>
        Public Event W_DeleteUserCompleted As W_DeleteUserCompletedEventHandler
        
        Public Event W_AssocateProjCompleted As W_AssocateProjCompletedEventHandler
        
        Public Event W_UpdatePaymeniInfoCompleted As W_UpdatePaymeniInfoCompletedEventHandler
        
        Public Event W_GetPaymeniInfoCompleted As W_GetPaymeniInfoCompletedEventHandler
        
        Public Event W_PrepareInvoCompleted As W_PrepareInvoCompletedEventHandler
        
        Public Event W_GetInvoListCompleted As W_GetInvoListCompletedEventHandler
        
        Public Event W_WriteInvoOnIndexitCompleted As W_WriteInvoOnIndexitCompletedEventHandler
        
        Public Event W_GetbackupCompleted As W_GetbackupCompletedEventHandler
        
        Public Event W_TBL_users_Shape_usageCompleted As W_TBL_users_Shape_usageCompletedEventHandler
        
        Public Event W_TBL_users_Employees_add_UpdateCompleted As W_TBL_users_Employees_add_UpdateCompletedEventHandler
        
        ''' <summary>
        ''' W_TBL_users_Employees_GetCountCompleted and W_TBL_users_Employees_GetCompleted differ
        ''' only by Count. A handler attached to one is not attached to the other.
        ''' </summary>
        Public Event W_TBL_users_Employees_GetCountCompleted As W_TBL_users_Employees_GetCountCompletedEventHandler
        
        Public Event W_TBL_users_Employees_GetCompleted As W_TBL_users_Employees_GetCompletedEventHandler
        
        ''' <summary>
        ''' These company events have unprefixed twins near the end. A handler must be attached to
        ''' the one matching the operation that was started.
        ''' </summary>
        Public Event W_TBL_users_Company_GetCompleted As W_TBL_users_Company_GetCompletedEventHandler
        
        Public Event W_TBL_users_Company_UpdateCompleted As W_TBL_users_Company_UpdateCompletedEventHandler
        
        Public Event W_TBL_LANGCompleted As W_TBL_LANGCompletedEventHandler
        
        ''' <summary>
        ''' W_TBL_Shape_Parameters_getCompleted and TBL_Shape_Parameters_getCompleted are distinct
        ''' events.
        ''' </summary>
        Public Event W_TBL_Shape_Parameters_getCompleted As W_TBL_Shape_Parameters_getCompletedEventHandler
        
        ''' <summary>
        ''' W_UpdateParamSttingsCompleted and UpdateParamSttingsCompleted are distinct events.
        ''' </summary>
        Public Event W_UpdateParamSttingsCompleted As W_UpdateParamSttingsCompletedEventHandler
        
        Public Event W_TBL_users_Order_DeleteCompleted As W_TBL_users_Order_DeleteCompletedEventHandler
        
        Public Event W_TBL_users_Order_get_By_OrderIDCompleted As W_TBL_users_Order_get_By_OrderIDCompletedEventHandler
        
        Public Event W_TBL_users_Order_get_pitkitCompleted As W_TBL_users_Order_get_pitkitCompletedEventHandler
        
        ''' <summary>
        ''' W_TBL_users_Order_getCompleted is neither TBL_users_Order_getCompleted nor any
        ''' Orders_get event. Each fires only for its own operation.
        ''' </summary>
        Public Event W_TBL_users_Order_getCompleted As W_TBL_users_Order_getCompletedEventHandler
        
        Public Event W_TBL_users_Order_get_forSikumCompleted As W_TBL_users_Order_get_forSikumCompletedEventHandler
        
        Public Event W_TBL_users_Order_get_pitkit_PrintCompleted As W_TBL_users_Order_get_pitkit_PrintCompletedEventHandler
        
        ''' <summary>
        ''' Update_Last_Grp_Used_By_EmployeeCompleted and Get_Last_Grp_Used_By_EmployeeCompleted
        ''' pair with the two callback fields of the same stems. Attaching to one leaves the other's
        ''' handler list unchanged.
        ''' </summary>
        Public Event Update_Last_Grp_Used_By_EmployeeCompleted As Update_Last_Grp_Used_By_EmployeeCompletedEventHandler
        
        Public Event Get_Last_Grp_Used_By_EmployeeCompleted As Get_Last_Grp_Used_By_EmployeeCompletedEventHandler
        
        ''' <summary>
        ''' The names on these two lines differ only by a trailing n, as do the getn and get events
        ''' below. A handler on the wrong one never runs for the intended call.
        ''' </summary>
        Public Event W_TBL_users_Orders_get_ForCustomerandGRPnCompleted As W_TBL_users_Orders_get_ForCustomerandGRPnCompletedEventHandler
        
        Public Event W_TBL_users_Orders_get_ForCustomerandGRPCompleted As W_TBL_users_Orders_get_ForCustomerandGRPCompletedEventHandler
        
        ''' <summary>
        ''' W_TBL_users_Orders_get_ForCustomerCompleted is a prefix of both ForCustomerandGRP event
        ''' names above. A search on it lists three events, and only this one has exactly that stem.
        ''' </summary>
        Public Event W_TBL_users_Orders_get_ForCustomerCompleted As W_TBL_users_Orders_get_ForCustomerCompletedEventHandler
        
        Public Event W_TBL_users_Orders_getnCompleted As W_TBL_users_Orders_getnCompletedEventHandler
        
        ''' <summary>
        ''' W_TBL_users_Orders_getCompleted, W_TBL_users_Orders_InsertOrderCompleted and
        ''' W_TBL_users_customers_getCompleted each have an unprefixed twin further down. These are
        ''' separate events.
        ''' </summary>
        Public Event W_TBL_users_Orders_getCompleted As W_TBL_users_Orders_getCompletedEventHandler
        
        Public Event W_AddTMCompleted As W_AddTMCompletedEventHandler
        
        Public Event W_TBL_users_Orders_InsertOrderCompleted As W_TBL_users_Orders_InsertOrderCompletedEventHandler
        
        Public Event W_TBL_users_ImportCustomersCompleted As W_TBL_users_ImportCustomersCompletedEventHandler
        
        ''' <summary>
        ''' W_TBL_users_Orders_ImportOrderCompleted and W_TBL_users_ImportCustomersCompleted are two
        ''' events, each with its own handler type.
        ''' </summary>
        Public Event W_TBL_users_Orders_ImportOrderCompleted As W_TBL_users_Orders_ImportOrderCompletedEventHandler
        
        Public Event W_CheckForShapeVersionCompleted As W_CheckForShapeVersionCompletedEventHandler
        
        Public Event W_CheckUserKeyCompleted As W_CheckUserKeyCompletedEventHandler
        
        Public Event W_GetSoftwareKeyCompleted As W_GetSoftwareKeyCompletedEventHandler
        
        Public Event W_TBL_users_customers_getCompleted As W_TBL_users_customers_getCompletedEventHandler
        
        Public Event W_AddUpdate_newCustomerCompleted As W_AddUpdate_newCustomerCompletedEventHandler
        
        ''' <summary>
        ''' CardcrCompleted shares no stem with either DoPaymentByCreditCard event, so a handler
        ''' attached here is attached to neither of those.
        ''' </summary>
        Public Event CardcrCompleted As CardcrCompletedEventHandler
        
        Public Event W_DoPaymentByCreditCardCompleted As W_DoPaymentByCreditCardCompletedEventHandler
        
        Public Event W_UpdateUserparmsCompleted As W_UpdateUserparmsCompletedEventHandler
        
        Public Event W_UpdatePaymentCompleted As W_UpdatePaymentCompletedEventHandler
        
        Public Event W_CheckKopunInputCompleted As W_CheckKopunInputCompletedEventHandler
        
        Public Event W_getUserPlanxCompleted As W_getUserPlanxCompletedEventHandler
        
        Public Event W_UpdatePasswordCompleted As W_UpdatePasswordCompletedEventHandler
        
        ''' <summary>
        ''' W_CheckUserLoginCompleted, W_UpdatePasswordCompleted and W_Register_New_UserCompleted
        ''' are independent. Attaching to one leaves the other two with whatever handlers they
        ''' already had.
        ''' </summary>
        Public Event W_CheckUserLoginCompleted As W_CheckUserLoginCompletedEventHandler
        
        Public Event W_UpdateFromDemoCompleted As W_UpdateFromDemoCompletedEventHandler
        
        Public Event W_Register_New_UserCompleted As W_Register_New_UserCompletedEventHandler
        
        Public Event TBL_Z_Table_CityCompleted As TBL_Z_Table_CityCompletedEventHandler
        
        Public Event GetUserLocal_languageCompleted As GetUserLocal_languageCompletedEventHandler
        
        Public Event TBL_users_OneOrderOnlycheckCompleted As TBL_users_OneOrderOnlycheckCompletedEventHandler
        
        Public Event TBL_users_OneOrderOnlyGetLastCompleted As TBL_users_OneOrderOnlyGetLastCompletedEventHandler
        
        Public Event TBL_users_OneOrderOnlyUpdateCompleted As TBL_users_OneOrderOnlyUpdateCompletedEventHandler
        
        Public Event ChangeUserLocal_languageCompleted As ChangeUserLocal_languageCompletedEventHandler
        
        Public Event GetUserCustomersCountCompleted As GetUserCustomersCountCompletedEventHandler
        
        Public Event GetAutoCompleteForOrdersListCompleted As GetAutoCompleteForOrdersListCompletedEventHandler
        
        Public Event DeleteOrderCompleted As DeleteOrderCompletedEventHandler
        
        Public Event GetTextHEMLFileCompleted As GetTextHEMLFileCompletedEventHandler
        
        Public Event ReportOutPut_getCompleted As ReportOutPut_getCompletedEventHandler
        
        Public Event DeleteFileFromTMPCompleted As DeleteFileFromTMPCompletedEventHandler
        
        ''' <summary>
        ''' PreparePDFtoPrintReportsCompleted begins with the text of PreparePDFtoPrintCompleted's
        ''' stem. A search for PreparePDFtoPrint lists both events, and only the full name picks
        ''' one.
        ''' </summary>
        Public Event PreparePDFtoPrintReportsCompleted As PreparePDFtoPrintReportsCompletedEventHandler
        
        Public Event PreparePDFforKlonasCompleted As PreparePDFforKlonasCompletedEventHandler
        
        Public Event PreparePDFtoPrintCompleted As PreparePDFtoPrintCompletedEventHandler
        
        Public Event UpdateParamSttingsCompleted As UpdateParamSttingsCompletedEventHandler
        
        Public Event TBL_users_Order_getCompleted As TBL_users_Order_getCompletedEventHandler
        
        Public Event TBL_users_Orders_getCompleted As TBL_users_Orders_getCompletedEventHandler
        
        Public Event TBL_users_Orders_InsertOrderCompleted As TBL_users_Orders_InsertOrderCompletedEventHandler
        
        Public Event TBL_users_customers_getCompleted As TBL_users_customers_getCompletedEventHandler
        
        Public Event TBL_users_customers_Ins_UPDCompleted As TBL_users_customers_Ins_UPDCompletedEventHandler
        
        Public Event TBL_DRW_CFG_getCompleted As TBL_DRW_CFG_getCompletedEventHandler
        
        ''' <summary>
        ''' TBL_TYP_Kotarim_getUserCompleted and TBL_TYP_Kotarim_getCompleted differ only by User,
        ''' and each takes its own handler type.
        ''' </summary>
        Public Event TBL_TYP_Kotarim_getUserCompleted As TBL_TYP_Kotarim_getUserCompletedEventHandler
        
        Public Event TBL_TYP_Kotarim_getCompleted As TBL_TYP_Kotarim_getCompletedEventHandler
        
        Public Event UpdateLastVersionOfShapeUpdateNumCompleted As UpdateLastVersionOfShapeUpdateNumCompletedEventHandler
        
        Public Event CheckForShapeUpdatesCompleted As CheckForShapeUpdatesCompletedEventHandler
        
        Public Event TBL_Shape_Parameters_getCompleted As TBL_Shape_Parameters_getCompletedEventHandler
        
        ''' <summary>
        ''' TBL_Shapes_get_newCompleted, TBL_Shapes_getCompleted and
        ''' TBL_Shapes_forListShapesCompleted are three separate events.
        ''' </summary>
        Public Event TBL_Shapes_get_newCompleted As TBL_Shapes_get_newCompletedEventHandler
        
        ''' <summary>
        ''' TBL_Shapes_getCompleted's stem is a prefix of TBL_Shapes_get_newCompleted's, so a search
        ''' for the shorter stem also lists the longer one.
        ''' </summary>
        Public Event TBL_Shapes_getCompleted As TBL_Shapes_getCompletedEventHandler
        
        Public Event TBL_users_Company_GetCompleted As TBL_users_Company_GetCompletedEventHandler
        
        ''' <summary>
        ''' This last event closes a list of 124, the same count as the callback fields, with stems
        ''' in the same order in both lists. A new operation needs an entry in each list to keep
        ''' that pairing.
        ''' </summary>
        Public Event TBL_users_Company_UpdateCompleted As TBL_users_Company_UpdateCompletedEventHandler
        
    End Class
    
End Namespace
