' Part of the stand-in server (see Program.vb): the employee activity log (List_EmployeeActivity) read from
' TBL_users_activity, where the service writes each action (LogAction), the list of actions it can hold and
' the account's employees it filters by (W_TBL_users_Employees_Get, in STSVS.Account.vb).
Imports System.Globalization
Imports System.Web.Services
Imports System.Web.Services.Protocols

Partial Public Class STSVS

    ''' <summary>The actions (ID, Uname) the log can hold, by ID.</summary>
    <WebMethod, SoapDocumentMethod(NsIL & "W_GetActions_List", RequestNamespace:=NsIL, ResponseNamespace:=NsIL)>
    Public Function W_GetActions_List() As DataTable
        Return Db.Query("select ID, Uname from TBL_Actions order by ID")
    End Function

    ''' <summary>
    ''' The account's log, newest first, from the day xfr to the end of the day xto (as the client sends them,
    ''' MM/d/yyyy); empID, actID 0 and IP "" take every employee, action and address.
    ''' </summary>
    <WebMethod, SoapDocumentMethod(NsIL & "W_GetEmployeeActivityList", RequestNamespace:=NsIL, ResponseNamespace:=NsIL)>
    Public Function W_GetEmployeeActivityList(xUserID As String, gser As String, empID As Integer, xfr As String, xto As String, IP As String, actID As Integer) As DataTable
        Return Db.Query("select a.ID, a.dateadd, a.IP, e.EmpName, t.Uname, a.msg from TBL_users_activity a" &
                        " left join TBL_users_Employees e on e.ID = a.EmployeeID left join TBL_Actions t on t.ID = a.ActionID" &
                        " where a.UserID=@u and (@e = 0 or a.EmployeeID=@e) and (@a = 0 or a.ActionID=@a) and (@ip = '' or a.IP=@ip)" &
                        " and a.dateadd >= @fr and a.dateadd < @to order by a.dateadd desc, a.ID desc",
                        "@u", ToLong(Dec(xUserID, gser)), "@e", CLng(empID), "@a", actID, "@ip", If(IP, ""),
                        "@fr", DayOf(xfr), "@to", DayOf(xto).AddDays(1))
    End Function

    Private Shared Function DayOf(s As String) As Date
        Dim d As Date
        If Date.TryParseExact(s, {"MM/d/yyyy", "M/d/yyyy"}, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
        Return If(Date.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.None, d), d.Date, Date.Today)
    End Function
End Class
