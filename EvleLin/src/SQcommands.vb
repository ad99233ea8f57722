' Wraps named server-side commands in action requests and hands each request to one of two
' executors. Queries are built as "DS" actions and passed to xDS_template, which returns a
' DataTable. Commands are built as "EX" actions and passed to xEx_template, which returns a
' string. Each wrapper turns its arguments into name/value text pairs, and the command name it
' passes decides what runs on the other side. The module holds no fields, so a call depends only
' on its arguments, the server, and UsrInfo in the one query that reads it.
Imports System.Data.SqlClient
Imports System.Management
Imports Newtonsoft.Json.Linq

''' <summary>
''' Every function here follows one pattern: build the action text with BuildActionJson (or
''' BuildMultiActionJson), then return the matching template's result. A new command needs only its
''' name and its pairs in the same form.
''' </summary>
Module SQcommands

    ''' <summary>
    ''' Sends any number of GatewayClient.ExCommand values as one EX request instead of one request
    ''' each. It is declared with no return type, so callers receive xEx_template's string typed as
    ''' Object. An empty sequence goes straight to BuildMultiActionJson, which decides how it is
    ''' handled.
    ''' </summary>
    Public Function ExecuteMultipleEXcommands(cmd As IEnumerable(Of GatewayClient.ExCommand))
        ' The action kind "EX" is given once for the whole batch rather than once per command.
        Dim cmdq As String = GatewayClient.BuildMultiActionJson("EX", cmd)
        Return xEx_template(cmdq)
    End Function

    ''' <summary>
    ''' Always asks for the AppConfig row with id 1. The pair holds two strings, so the integer 1
    ''' reaches it as the text "1" through an implicit conversion.
    ''' </summary>
    Public Function getvat() As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_AppConfig_By_id", {New KeyValuePair(Of String, String)("id", 1)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Usx is a Long while the pair takes strings, so it is converted implicitly; for example, 1234
    ''' is sent as "1234".
    ''' </summary>
    Public Function get_DS_TBL_users_Admin_Contact_By_UserID(Usx As Long) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_Admin_Contact_By_UserID", {New KeyValuePair(Of String, String)("UserID", Usx)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Both Longs are converted to text in the same way. u1 goes under UserID and u2 under EmpID,
    ''' so swapping the arguments queries a different user and employee pair.
    ''' </summary>
    Public Function get_DS_TBL_users_Employees_Shapes_Favorite_By_UserID(u1 As Long, u2 As Long) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_Employees_Shapes_Favorite_By_UserID", {New KeyValuePair(Of String, String)("UserID", u1), New KeyValuePair(Of String, String)("EmpID", u2)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Same shape as the Admin_Contact lookup: one Long sent as text under UserID.
    ''' </summary>
    Public Function get_DS_TBL_users_seefTakziv_By_UserID(u1 As Long) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_seefTakziv_By_UserID", {New KeyValuePair(Of String, String)("UserID", u1)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' u2 is sent as CustID, so the rows are filtered by user and customer together.
    ''' </summary>
    Public Function get_DS_TBL_users_customers_groups_By_UserID(u1 As Long, u2 As Long) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_customers_groups_By_UserID", {New KeyValuePair(Of String, String)("UserID", u1), New KeyValuePair(Of String, String)("CustID", u2)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Looks groups up by the iser text, the same key that set_EX_TBL_users_customers_groups79, 87
    ''' and 88 send.
    ''' </summary>
    Public Function get_DS_TBL_users_customers_groups_By_iser(u1 As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_customers_groups_By_iser", {New KeyValuePair(Of String, String)("iser", u1)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' The order uid travels under the key prm, not OrderUid as in
    ''' get_DS_TBL_users_delivery_Approvals51 and 55. The server command's parameter name has to
    ''' match prm.
    ''' </summary>
    Public Function get_DS_TBL_users_delivery_Approvals_By_OrderUid(u1 As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_delivery_Approvals_By_OrderUid", {New KeyValuePair(Of String, String)("prm", u1)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' The id is taken and passed as a string, and nothing here checks that it is numeric.
    ''' </summary>
    Public Function get_DS_TBL_users_By_ID(u1 As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_By_ID", {New KeyValuePair(Of String, String)("ID", u1)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Same single ID key as get_DS_TBL_users_By_ID, but it runs the separate Klonas command.
    ''' </summary>
    Public Function get_DS_TBL_users_By_ID_Klonas(u1 As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_By_ID_Klonas", {New KeyValuePair(Of String, String)("ID", u1)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' AllowOthersToSeeIT is sent as whatever text the caller gives. No Boolean is mapped to a flag
    ''' value here.
    ''' </summary>
    Public Function get_DS_TBL_users_Employees_saved_Klonas_By_UserID(UserID As String, EmpID As String, AllowOthersToSeeIT As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_Employees_saved_Klonas_By_UserID", {New KeyValuePair(Of String, String)("UserID", UserID), New KeyValuePair(Of String, String)("EmpID", EmpID), New KeyValuePair(Of String, String)("AllowOthersToSeeIT", AllowOthersToSeeIT)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Reads by ser, the same key that set_EX_TBL_users_Orders_Klonas_By_ser sends together with
    ''' UOrderID.
    ''' </summary>
    Public Function get_DS_TBL_users_Orders_Klonas_By_ser(ser As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_Orders_Klonas_By_ser", {New KeyValuePair(Of String, String)("ser", ser)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Besides p1 and p2, it adds UsrInfo.UserID as read at call time, so the rows depend on
    ''' whichever user UsrInfo holds at that moment. The command name sent ends in 2, while the
    ''' function name does not.
    ''' </summary>
    Public Function get_DS_TBL_users_Orders_Klonas(p1 As String, p2 As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_Orders_Klonas2", {New KeyValuePair(Of String, String)("p1", p1), New KeyValuePair(Of String, String)("p2", p2), New KeyValuePair(Of String, String)("UserID", UsrInfo.UserID)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Lists by user only, whereas get_DS_TBL_users_customers_groups_UCG narrows the result to one
    ''' customer and group name.
    ''' </summary>
    Public Function get_DS_TBL_users_customers_GRP_byUserID(UserID As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_customers_GRP_byUserID", {New KeyValuePair(Of String, String)("UserID", UserID)})
        Return xDS_template(cmd)
    End Function


    ''' <summary>
    ''' Sends all three filters together: UserID, CustID and GrpName.
    ''' </summary>
    Public Function get_DS_TBL_users_customers_groups_UCG(UserID As String, CustID As String, GrpName As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_customers_groups_UCG", {New KeyValuePair(Of String, String)("UserID", UserID), New KeyValuePair(Of String, String)("CustID", CustID), New KeyValuePair(Of String, String)("GrpName", GrpName)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Takes the same single ser key as get_DS_TBL_users_Orders_Klonas_By_ser; only the command
    ''' name differs.
    ''' </summary>
    Public Function get_DS_TBL_users_Orders_Klonas_ser32(ser As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_Orders_Klonas_ser32", {New KeyValuePair(Of String, String)("ser", ser)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Again only ser is sent. The Img_3d_base64 command name alone selects what the server
    ''' returns.
    ''' </summary>
    Public Function get_DS_TBL_users_Orders_Klonas_Img_3d_base64(ser As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_Orders_Klonas_Img_3d_base64", {New KeyValuePair(Of String, String)("ser", ser)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Keyed by UcustID, like get_DS_TBL_users_delivery_Approvals50, but it runs the SapakName
    ''' command.
    ''' </summary>
    Public Function get_DS_TBL_users_delivery_Approvals_SapakName(UcustID As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_delivery_Approvals_SapakName", {New KeyValuePair(Of String, String)("UcustID", UcustID)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' The key keeps the spelling DeliviryID, which has to match the server command's parameter
    ''' name character for character.
    ''' </summary>
    Public Function get_DS_TBL_users_delivery_Approvals_Items_ucst(DeliviryID As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_delivery_Approvals_Items_ucst", {New KeyValuePair(Of String, String)("DeliviryID", DeliviryID)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' prm is passed through untouched, so its whole content comes from the caller.
    ''' </summary>
    Public Function get_DS_TBL_users_Employees37(prm As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_Employees37", {New KeyValuePair(Of String, String)("prm", prm)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Sends four pairs, ColID, ColUname, UserID and CustID, all as plain text with no quoting
    ''' added here.
    ''' </summary>
    Public Function get_DS_TBL_users_customers_groups_39(ColID As String, ColUname As String, UserID As String, CustID As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_customers_groups_39", {New KeyValuePair(Of String, String)("ColID", ColID), New KeyValuePair(Of String, String)("ColUname", ColUname), New KeyValuePair(Of String, String)("UserID", UserID), New KeyValuePair(Of String, String)("CustID", CustID)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Takes no arguments, yet still sends one pair whose key and value are both empty.
    ''' BuildActionJson therefore always receives a one-element array.
    ''' </summary>
    Public Function get_DS_ProductIDs() As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_ProductIDs", {New KeyValuePair(Of String, String)("", "")})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Three keys go out together: UserID, EmpID and FormKey.
    ''' </summary>
    Public Function get_DS_TBL_users_Employees_Klonas_Config44(UserID As String, EmpID As String, FormKey As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_Employees_Klonas_Config44", {New KeyValuePair(Of String, String)("UserID", UserID), New KeyValuePair(Of String, String)("EmpID", EmpID), New KeyValuePair(Of String, String)("FormKey", FormKey)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Looks up saved Klonas rows by ser, while Klonas46 and Klonas67 below look them up by UserID
    ''' and EmpID.
    ''' </summary>
    Public Function get_DS_TBL_users_Employees_saved_Klonas45(ser As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_Employees_saved_Klonas45", {New KeyValuePair(Of String, String)("ser", ser)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Sends the same two keys as get_DS_TBL_users_Employees_saved_Klonas67, under a different
    ''' command name.
    ''' </summary>
    Public Function get_DS_TBL_users_Employees_saved_Klonas46(UserID As String, EmpID As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_Employees_saved_Klonas46", {New KeyValuePair(Of String, String)("UserID", UserID), New KeyValuePair(Of String, String)("EmpID", EmpID)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Takes one UcustID, as get_DS_TBL_users_delivery_Approvals_SapakName does.
    ''' </summary>
    Public Function get_DS_TBL_users_delivery_Approvals50(UcustID As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_delivery_Approvals50", {New KeyValuePair(Of String, String)("UcustID", UcustID)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Passes OrderUid under its own name, unlike get_DS_TBL_users_delivery_Approvals_By_OrderUid,
    ''' which sends it as prm.
    ''' </summary>
    Public Function get_DS_TBL_users_delivery_Approvals51(OrderUid As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_delivery_Approvals51", {New KeyValuePair(Of String, String)("OrderUid", OrderUid)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' The caller's text goes under prm unchanged, the same way it does for the other Items
    ''' commands.
    ''' </summary>
    Public Function get_DS_TBL_users_delivery_Approvals_Items52(prm As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_delivery_Approvals_Items52", {New KeyValuePair(Of String, String)("prm", prm)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Reads receipt rows for one UserID. The matching writes are set_EX_TBL_users_Recipt_Paypal85,
    ''' 89 and 90.
    ''' </summary>
    Public Function get_DS_TBL_users_Recipt_Paypal53(UserID As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_Recipt_Paypal53", {New KeyValuePair(Of String, String)("UserID", UserID)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Only UserID is sent; get_DS_TBL_users_Orders64 takes a caller-built prm instead.
    ''' </summary>
    Public Function get_DS_TBL_users_Orders54(UserID As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_Orders54", {New KeyValuePair(Of String, String)("UserID", UserID)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Same single OrderUid key as get_DS_TBL_users_delivery_Approvals51, under a different command
    ''' name.
    ''' </summary>
    Public Function get_DS_TBL_users_delivery_Approvals55(OrderUid As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_delivery_Approvals55", {New KeyValuePair(Of String, String)("OrderUid", OrderUid)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' prm again comes from the caller and is forwarded as given.
    ''' </summary>
    Public Function get_DS_TBL_users_delivery_Approvals_Items56(prm As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_delivery_Approvals_Items56", {New KeyValuePair(Of String, String)("prm", prm)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' exportTable59, exportTable, exportTable77 and exportTable_By_UserID each send only UserID
    ''' and differ only in the command name.
    ''' </summary>
    Public Function get_DS_TBL_users_ProDuct_exportTable59(UserID As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_ProDuct_exportTable59", {New KeyValuePair(Of String, String)("UserID", UserID)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' The approvals of an order. OrderUid may carry a further condition after the uid, as
    ''' List_eshor_tm_by_Project sends " and ID<>n".
    ''' </summary>
    Public Function get_DS_TBL_users_delivery_Approvals(OrderUid As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_delivery_Approvals", {New KeyValuePair(Of String, String)("OrderUid", OrderUid)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' The approved items under a where clause built by the caller, sent under prm as in
    ''' get_DS_TBL_users_delivery_Approvals_Items52.
    ''' </summary>
    Public Function get_DS_TBL_users_delivery_Approvals_Items(prm As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_delivery_Approvals_Items", {New KeyValuePair(Of String, String)("prm", prm)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Same single UserID pair as the numbered exportTable variants.
    ''' </summary>
    Public Function get_DS_TBL_users_ProDuct_exportTable(UserID As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_ProDuct_exportTable", {New KeyValuePair(Of String, String)("UserID", UserID)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' SID is sent beside UOrderID, so the same order can yield different rows for different SID
    ''' values.
    ''' </summary>
    Public Function get_DS_TBL_users_Orders_Rows_PARM_By_UOrderID(UOrderID As String, SID As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_Orders_Rows_PARM_By_UOrderID", {New KeyValuePair(Of String, String)("UOrderID", UOrderID), New KeyValuePair(Of String, String)("SID", SID)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' A parameterless query that sends the one empty pair.
    ''' </summary>
    Public Function get_DS_ProductIDs62() As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_ProductIDs62", {New KeyValuePair(Of String, String)("", "")})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Forwards prm as given, like the other prm-keyed queries.
    ''' </summary>
    Public Function get_DS_TBL_users_Orders_Rows63(prm As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_Orders_Rows63", {New KeyValuePair(Of String, String)("prm", prm)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Forwards prm as given, like the other prm-keyed queries.
    ''' </summary>
    Public Function get_DS_TBL_users_Orders64(prm As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_Orders64", {New KeyValuePair(Of String, String)("prm", prm)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' ID is sent alongside UserID, so both must refer to the same user's data for a row to be
    ''' expected.
    ''' </summary>
    Public Function get_DS_TBL_users_Employees65(UserID As String, ID As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_Employees65", {New KeyValuePair(Of String, String)("UserID", UserID), New KeyValuePair(Of String, String)("ID", ID)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Same keys as get_DS_TBL_users_Employees_saved_Klonas46, but the Klonas67 command.
    ''' </summary>
    Public Function get_DS_TBL_users_Employees_saved_Klonas67(UserID As String, EmpID As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_Employees_saved_Klonas67", {New KeyValuePair(Of String, String)("UserID", UserID), New KeyValuePair(Of String, String)("EmpID", EmpID)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Reads the drawing configuration rows for one UserID.
    ''' </summary>
    Public Function get_DS_TBL_users_DRW_CFG69(UserID As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_DRW_CFG69", {New KeyValuePair(Of String, String)("UserID", UserID)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Takes no arguments and sends the empty pair, so the query is not narrowed by any value from
    ''' this side.
    ''' </summary>
    Public Function get_DS_TBL_users_Orders70() As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_Orders70", {New KeyValuePair(Of String, String)("", "")})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Sends exactly the same command and pair as get_DS_ProductIDs62, so both return the same rows
    ''' for the same server state.
    ''' </summary>
    Public Function get_ProductIDs62() As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_ProductIDs62", {New KeyValuePair(Of String, String)("", "")})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Has no get_ prefix, but it still builds a DS action and returns its rows as a DataTable.
    ''' </summary>
    Public Function DS_TBL_users_delivery_Approvals73(ID As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_delivery_Approvals73", {New KeyValuePair(Of String, String)("ID", ID)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Another parameterless query that sends the empty pair.
    ''' </summary>
    Public Function get_DS_ProductIDs76() As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_ProductIDs76", {New KeyValuePair(Of String, String)("", "")})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Only UserID is sent, as in the other exportTable variants.
    ''' </summary>
    Public Function get_DS_TBL_users_ProDuct_exportTable77(UserID As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_ProDuct_exportTable77", {New KeyValuePair(Of String, String)("UserID", UserID)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Despite the set_EX_ prefix, this builds a DS action and returns rows through xDS_template,
    ''' not a string from xEx_template.
    ''' </summary>
    Public Function set_EX_TBL_users_Updates_config(UserID As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_Updates_config", {New KeyValuePair(Of String, String)("UserID", UserID)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Same single UserID pair as the numbered exportTable variants, under the By_UserID command.
    ''' </summary>
    Public Function get_DS_TBL_users_ProDuct_exportTable_By_UserID(UserID As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_ProDuct_exportTable_By_UserID", {New KeyValuePair(Of String, String)("UserID", UserID)})
        Return xDS_template(cmd)
    End Function


    ''' <summary>
    ''' u1 travels under the key prm, so the parameter name in the signature does not appear in the
    ''' request.
    ''' </summary>
    Public Function get_DS_select_ProductIDs_LST(u1 As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_select_ProductIDs_LST", {New KeyValuePair(Of String, String)("prm", u1)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Returns element rows for a ser; get_TBL_users_Orders_Elements_selectID sends the same key to
    ''' a separate command.
    ''' </summary>
    Public Function get_DS_TBL_users_Orders_Elements_By_ser(ser As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_Orders_Elements_By_ser", {New KeyValuePair(Of String, String)("ser", ser)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Only the ser key is sent, as in the By_ser query above.
    ''' </summary>
    Public Function get_TBL_users_Orders_Elements_selectID(ser As String) As DataTable
        Dim cmd As String = BuildActionJson("DS", "DS_TBL_users_Orders_Elements_selectID", {New KeyValuePair(Of String, String)("ser", ser)})
        Return xDS_template(cmd)
    End Function

    ''' <summary>
    ''' Returns xEx_template's string. ID is the one key here that the insert below does not take.
    ''' RowID, SID, UserID and ID are sent bare.
    ''' </summary>
    Public Function set_TBL_users_Orders_Elements_update(RowID As String, Jsontxt As String, ser As String, SID As String, UserID As String, ID As String) As String

        ' Jsontxt and ser are wrapped here as N' + Str_hndlr result + ', so the caller passes raw
        ' text. The N prefix and quotes are added by this function, not by the caller. This
        ' command name has no EX_ prefix, unlike its insert sibling.
        Dim cmd As String = BuildActionJson("EX", "TBL_users_Orders_Elements_update", {New KeyValuePair(Of String, String)("RowID", RowID),
                        New KeyValuePair(Of String, String)("Jsontxt", "N'" & Str_hndlr(Jsontxt) & "'"),
                        New KeyValuePair(Of String, String)("ser", "N'" & Str_hndlr(ser) & "'"),
                        New KeyValuePair(Of String, String)("SID", SID),
                        New KeyValuePair(Of String, String)("UserID", UserID),
                        New KeyValuePair(Of String, String)("ID", ID)})
        Return xEx_template(cmd)
    End Function


    ''' <summary>
    ''' Sends the same pairs as the update above, minus ID, with the same N'...' wrapping of Jsontxt
    ''' and ser. A change to the quoting in one should be matched in the other.
    ''' </summary>
    Public Function set_EX_TBL_users_Orders_Elements_insert(RowID As String, Jsontxt As String, ser As String, SID As String, UserID As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_Orders_Elements_insert", {New KeyValuePair(Of String, String)("RowID", RowID),
                        New KeyValuePair(Of String, String)("Jsontxt", "N'" & Str_hndlr(Jsontxt) & "'"),
                        New KeyValuePair(Of String, String)("ser", "N'" & Str_hndlr(ser) & "'"),
                        New KeyValuePair(Of String, String)("SID", SID),
                        New KeyValuePair(Of String, String)("UserID", UserID)})
        Return xEx_template(cmd)
    End Function


    ''' <summary>
    ''' ser is sent bare here, without the N'...' wrapping that the update and insert apply to the
    ''' same key.
    ''' </summary>
    Public Function set_EX_TBL_users_Orders_Elements(ser As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_Orders_Elements", {New KeyValuePair(Of String, String)("ser", ser)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' Both values are sent bare, with UOrderID first and ser second.
    ''' </summary>
    Public Function set_EX_UPD_TBL_users_Orders_Elements_By_ser(UOrderID As String, ser As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_UPD_TBL_users_Orders_Elements_By_ser", {New KeyValuePair(Of String, String)("UOrderID", UOrderID),
                        New KeyValuePair(Of String, String)("ser", ser)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' Identifies the contact by ID, whereas Admin_Contact114 below takes UserID. Apart from that,
    ''' the two send the same three contact fields.
    ''' </summary>
    Public Function set_EX_TBL_users_Admin_Contact115(AdminName As String, Admin_Email As String, Admin_Tel As String, ID As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_Admin_Contact115", {New KeyValuePair(Of String, String)("ID", ID),
                        New KeyValuePair(Of String, String)("AdminName", AdminName),
                        New KeyValuePair(Of String, String)("Admin_Email", Admin_Email),
                        New KeyValuePair(Of String, String)("Admin_Tel", Admin_Tel)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' All four values are sent bare, with no N'...' wrapping added.
    ''' </summary>
    Public Function set_EX_TBL_users_Admin_Contact114(UserID As String, AdminName As String, Admin_Email As String, Admin_Tel As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_Admin_Contact114", {New KeyValuePair(Of String, String)("UserID", UserID),
                        New KeyValuePair(Of String, String)("AdminName", AdminName),
                        New KeyValuePair(Of String, String)("Admin_Email", Admin_Email),
                        New KeyValuePair(Of String, String)("Admin_Tel", Admin_Tel)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' Sends StatusID and ID as given, with no check on what status values are allowed.
    ''' </summary>
    Public Function set_EX_TBL_users_Orders113(StatusID As String, ID As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_Orders113", {New KeyValuePair(Of String, String)("StatusID", StatusID),
                        New KeyValuePair(Of String, String)("ID", ID)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' Favorite109, 81 and 80 send the same three keys to different commands.
    ''' </summary>
    Public Function set_EX_TBL_users_Employees_Shapes_Favorite109(UserID As String, EmpID As String, TzoraID As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_Employees_Shapes_Favorite109", {New KeyValuePair(Of String, String)("UserID", UserID),
                        New KeyValuePair(Of String, String)("EmpID", EmpID),
                        New KeyValuePair(Of String, String)("TzoraID", TzoraID)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' Each of the four values goes through Str_hndlr and is wrapped as N'...'. The key for Err is
    ''' written in lowercase as err.
    ''' </summary>
    Public Function set_EX_Gateway_err_log(url As String, jsonBody As String, headers As String, Err As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_Gateway_err_log", {New KeyValuePair(Of String, String)("url", "N'" & Str_hndlr(url) & "'"),
                        New KeyValuePair(Of String, String)("jsonBody", "N'" & Str_hndlr(jsonBody) & "'"),
                        New KeyValuePair(Of String, String)("headers", "N'" & Str_hndlr(headers) & "'"),
                        New KeyValuePair(Of String, String)("err", "N'" & Str_hndlr(Err) & "'")})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' All nine values travel bare, including MachineName, UserName and DomainName. The caller
    ''' gathers them, because nothing here reads the environment.
    ''' </summary>
    Public Function set_EX_AppInstallLog(PackId As String, Version As String, EventType As String, InstallId As String, UserID As String, EmployeeID As String, MachineName As String, UserName As String, DomainName As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_AppInstallLog", {New KeyValuePair(Of String, String)("PackId", PackId),
                        New KeyValuePair(Of String, String)("Version", Version),
                        New KeyValuePair(Of String, String)("EventType", EventType),
                        New KeyValuePair(Of String, String)("InstallId", InstallId),
                        New KeyValuePair(Of String, String)("UserID", UserID),
                        New KeyValuePair(Of String, String)("EmployeeID", EmployeeID),
                        New KeyValuePair(Of String, String)("MachineName", MachineName),
                        New KeyValuePair(Of String, String)("UserName", UserName),
                        New KeyValuePair(Of String, String)("DomainName", DomainName)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' setxx, ID and EmpID are sent as given.
    ''' </summary>
    Public Function set_EX_TBL_users_Employees_saved_Klonas96(setxx As String, ID As String, EmpID As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_Employees_saved_Klonas96", {New KeyValuePair(Of String, String)("setxx", setxx),
                        New KeyValuePair(Of String, String)("ID", ID),
                        New KeyValuePair(Of String, String)("EmpID", EmpID)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' Klonas95 and Klonas94 take identical arguments and differ only in the command name. JsonData
    ''' and ser are sent as given, without the N'...' wrapping used by the Orders_Elements calls.
    ''' </summary>
    Public Function set_EX_TBL_users_Orders_Klonas95(RowID As String, BarzelType As String, UserID As String, EmpID As String,
                            JsonData As String, ser As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_Orders_Klonas95", {New KeyValuePair(Of String, String)("RowID", RowID),
                        New KeyValuePair(Of String, String)("BarzelType", BarzelType),
                        New KeyValuePair(Of String, String)("UserID", UserID),
                        New KeyValuePair(Of String, String)("EmpID", EmpID),
                        New KeyValuePair(Of String, String)("JsonData", JsonData),
                        New KeyValuePair(Of String, String)("ser", ser)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' Same six pairs as Klonas95, sent to the Klonas94 command.
    ''' </summary>
    Public Function set_EX_TBL_users_Orders_Klonas94(RowID As String, BarzelType As String, UserID As String, EmpID As String,
                            JsonData As String, ser As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_Orders_Klonas94", {New KeyValuePair(Of String, String)("RowID", RowID),
                        New KeyValuePair(Of String, String)("BarzelType", BarzelType),
                        New KeyValuePair(Of String, String)("UserID", UserID),
                        New KeyValuePair(Of String, String)("EmpID", EmpID),
                        New KeyValuePair(Of String, String)("JsonData", JsonData),
                        New KeyValuePair(Of String, String)("ser", ser)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' Creates saved Klonas data from UserID and EmpID.
    ''' set_EX_TBL_users_Employees_saved_Klonas_By_ID sends the same Tit, Notes and JsonData keyed
    ''' by ID instead.
    ''' </summary>
    Public Function set_EX_TBL_users_Employees_saved_Klonas93(UserID As String, EmpID As String, Tit As String, Notes As String, JsonData As String, ser As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_Employees_saved_Klonas93", {New KeyValuePair(Of String, String)("UserID", UserID),
                        New KeyValuePair(Of String, String)("EmpID", EmpID),
                        New KeyValuePair(Of String, String)("Tit", Tit),
                        New KeyValuePair(Of String, String)("Notes", Notes),
                        New KeyValuePair(Of String, String)("JsonData", JsonData),
                        New KeyValuePair(Of String, String)("ser", ser)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' PayYearly is sent as whatever text the caller gives.
    ''' </summary>
    Public Function set_EX_TBL_users92(PayYearly As String, ID As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users92", {New KeyValuePair(Of String, String)("PayYearly", PayYearly),
                        New KeyValuePair(Of String, String)("ID", ID)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' Takes only ID; the command name alone decides what changes.
    ''' </summary>
    Public Function set_EX_TBL_users_set91(ID As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_set91", {New KeyValuePair(Of String, String)("ID", ID)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' Sends five values. Paypal85 below sends the same ones plus PaypalID and OrderID.
    ''' </summary>
    Public Function set_EX_TBL_users_Recipt_Paypal90(Curr As String, UserID As String, SM As String, StatusID As String, Statustext As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_Recipt_Paypal90", {New KeyValuePair(Of String, String)("Curr", Curr),
                        New KeyValuePair(Of String, String)("UserID", UserID),
                        New KeyValuePair(Of String, String)("SM", SM),
                        New KeyValuePair(Of String, String)("StatusID", StatusID),
                        New KeyValuePair(Of String, String)("Statustext", Statustext)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' Ties a PaypalID to an iser value.
    ''' </summary>
    Public Function set_EX_TBL_users_Recipt_Paypal89(PaypalID As String, iser As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_Recipt_Paypal89", {New KeyValuePair(Of String, String)("PaypalID", PaypalID),
                        New KeyValuePair(Of String, String)("iser", iser)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' Takes only iser, the key that get_DS_TBL_users_customers_groups_By_iser reads by.
    ''' </summary>
    Public Function set_EX_TBL_users_customers_groups88(iser As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_customers_groups88", {New KeyValuePair(Of String, String)("iser", iser)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' Sends a GrpName together with iser.
    ''' </summary>
    Public Function set_EX_TBL_users_customers_groups87(GrpName As String, iser As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_customers_groups87", {New KeyValuePair(Of String, String)("GrpName", GrpName),
                        New KeyValuePair(Of String, String)("iser", iser)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' Targets one group row by ID alone.
    ''' </summary>
    Public Function set_EX_TBL_users_customers_groups86(ID As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_customers_groups86", {New KeyValuePair(Of String, String)("ID", ID)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' A superset of Paypal90: Curr, UserID, PaypalID, OrderID, SM, StatusID and Statustext.
    ''' </summary>
    Public Function set_EX_TBL_users_Recipt_Paypal85(Curr As String, UserID As String, PaypalID As String, OrderID As String, SM As String, StatusID As String, Statustext As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_Recipt_Paypal85", {New KeyValuePair(Of String, String)("Curr", Curr),
                        New KeyValuePair(Of String, String)("UserID", UserID),
                        New KeyValuePair(Of String, String)("PaypalID", PaypalID),
                        New KeyValuePair(Of String, String)("OrderID", OrderID),
                        New KeyValuePair(Of String, String)("SM", SM),
                        New KeyValuePair(Of String, String)("StatusID", StatusID),
                        New KeyValuePair(Of String, String)("Statustext", Statustext)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' Sends a workstation name with a path; Workstations_pth82 below sends the name alone.
    ''' </summary>
    Public Function set_EX_TBL_users_windows_Workstations_pth84(Wrkstation As String, Pth As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_windows_Workstations_pth84", {New KeyValuePair(Of String, String)("Wrkstation", Wrkstation),
                        New KeyValuePair(Of String, String)("Pth", Pth)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' Sends only Wrkstation.
    ''' </summary>
    Public Function set_EX_TBL_users_windows_Workstations_pth82(Wrkstation As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_windows_Workstations_pth82", {New KeyValuePair(Of String, String)("Wrkstation", Wrkstation)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' Takes TzoraID as its first argument, while Favorite80 and 109 take it last. Positional calls
    ''' therefore differ between them, even though the same three keys are sent.
    ''' </summary>
    Public Function set_EX_TBL_users_Employees_Shapes_Favorite81(TzoraID As String, UserID As String, EmpID As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_Employees_Shapes_Favorite81", {New KeyValuePair(Of String, String)("TzoraID", TzoraID),
                        New KeyValuePair(Of String, String)("UserID", UserID),
                        New KeyValuePair(Of String, String)("EmpID", EmpID)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' Same argument order and keys as Favorite109, but the Favorite80 command.
    ''' </summary>
    Public Function set_EX_TBL_users_Employees_Shapes_Favorite80(UserID As String, EmpID As String, TzoraID As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_Employees_Shapes_Favorite80", {New KeyValuePair(Of String, String)("UserID", UserID),
                        New KeyValuePair(Of String, String)("EmpID", EmpID),
                        New KeyValuePair(Of String, String)("TzoraID", TzoraID)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' Sends all four group fields, including iser, the key the other groups commands use.
    ''' </summary>
    Public Function set_EX_TBL_users_customers_groups79(UserID As String, CustID As String, GrpName As String, iser As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_customers_groups79", {New KeyValuePair(Of String, String)("UserID", UserID),
                        New KeyValuePair(Of String, String)("CustID", CustID),
                        New KeyValuePair(Of String, String)("GrpName", GrpName),
                        New KeyValuePair(Of String, String)("iser", iser)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' Pairs UOrderID with ser, as set_EX_UPD_TBL_users_Orders_Elements_By_ser does for the
    ''' elements table.
    ''' </summary>
    Public Function set_EX_TBL_users_Orders_Klonas_By_ser(UOrderID As String, ser As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_Orders_Klonas_By_ser", {New KeyValuePair(Of String, String)("UOrderID", UOrderID),
                        New KeyValuePair(Of String, String)("ser", ser)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' Keyed by ID rather than by UserID and EmpID. Tit, Notes and JsonData are sent bare.
    ''' </summary>
    Public Function set_EX_TBL_users_Employees_saved_Klonas_By_ID(Tit As String, Notes As String, JsonData As String, ID As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_TBL_users_Employees_saved_Klonas_By_ID", {New KeyValuePair(Of String, String)("Tit", Tit),
                        New KeyValuePair(Of String, String)("Notes", Notes),
                        New KeyValuePair(Of String, String)("JsonData", JsonData),
                        New KeyValuePair(Of String, String)("ID", ID)})
        Return xEx_template(cmd)
    End Function

    ''' <summary>
    ''' Writes the configuration that get_DS_TBL_users_Employees_Klonas_Config44 reads with the same
    ''' UserID, EmpID and FormKey, adding JsonData.
    ''' </summary>
    Public Function set_EX_dboTBL_users_Employees_Klonas_Config_By_UserID(UserID As String, EmpID As String, FormKey As String, JsonData As String) As String

        Dim cmd As String = BuildActionJson("EX", "EX_dboTBL_users_Employees_Klonas_Config_By_UserID", {New KeyValuePair(Of String, String)("UserID", UserID),
                        New KeyValuePair(Of String, String)("EmpID", EmpID),
                        New KeyValuePair(Of String, String)("FormKey", FormKey),
                        New KeyValuePair(Of String, String)("JsonData", JsonData)})
        Return xEx_template(cmd)
    End Function

End Module
