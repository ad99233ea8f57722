Imports System.Globalization

''' <summary>
''' The program's globals. The parts typed by the web service and read from My.Settings are in
''' Declares.WebService.vb.
''' </summary>
Public Module Declares

    ''' <summary>
    ''' Interface language and report language: "he", "ar" or "en", read from HKCU in Sub Main.
    ''' </summary>
    Public LN As String = "he"
    Public LN_rep As String = "he"

    ''' <summary>
    ''' Folder of the local data files (*.sfx). permissionChecker sets it per workstation.
    ''' </summary>
    Public LocalDataPath As String = Application.CommonAppDataPath.Replace(Application.ProductVersion, "")

    ''' <summary>
    ''' The machine id (HardwareIdentityEngine). It is sent as the workstation id and is the key of
    ''' every local .sfx file.
    ''' </summary>
    Public System_Serial As String = ""

    Public ServerTypex As String = ""
    ''' <summary>
    ''' The web site Help → website opens (the site of SitePath).
    ''' </summary>
    Public IWebSite As String = My.Settings.SitePath

    ''' <summary>
    ''' The last SQL error of SQLConnect, command and message.
    ''' </summary>
    Public BSQLER As String = ""

    ''' <summary>
    ''' The gateway auth key. GatewayClient_Json fetches it when the cache is blank.
    ''' </summary>
    Public authkey As String = ""
    Public _cachedAuthKey As String = ""

    ''' <summary>
    ''' Version of the shapes database held on this workstation (ShapeVersion.sfx).
    ''' </summary>
    Public LastShapeVersionOnWorkStation As String = ""

    ''' <summary>
    ''' VAT percentage, so 17 adds 17%.
    ''' </summary>
    Public vat As Double = 0

    ''' <summary>
    ''' Row order of the printed order, handed to PreparePDFtoPrint.
    ''' </summary>
    Public Hazmna_ordr As String = ""

    Public Const vbRtlReading As MsgBoxStyle = MsgBoxStyle.MsgBoxRtlReading

    ''' <summary>
    ''' Number and date format of the report grids.
    ''' </summary>
    Public culture As New CultureInfo("he-IL")

    ''' <summary>
    ''' Printer choices of this workstation for the order tags.
    ''' </summary>
    Public WrkStationCFG As New ClassArrays.WorkstationConfig

    ' The local tables, loaded from the .sfx files by Json_funcs.GetTableFromJsonFile.
    Public TBL_Shapes As New DataTable
    Public TBL_Shape_Parameters As New DataTable
    Public TBL_DRW_CFG As New DataTable
    Public TBL_DRW_CFG_Original As New DataTable
    Public TBL_TYP_Kotarim As New DataTable
    Public TBL_users_DRW_CFG As New DataTable
    Public TBL_Shapes_Groups As New DataTable
    Public TBL_LANG As New DataTable

End Module
