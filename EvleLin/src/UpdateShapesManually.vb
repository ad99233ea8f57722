' Lets the user refresh the locally cached shape data from the web service, and shows the
' workstation's shape version beside the server's. Load decrypts the local version file and asks
' the service for its current version, which it keeps in LastShapeVersionOnWB. The refresh button
' runs UpD. UpD fetches each table, serializes it to JSON, replaces the encrypted .sfx files under
' LocalDataPath and records the server version as the local one. UpdateTBLS then reloads the
' shared in-memory tables from those files. Load must run before UpD, because UpD writes whatever
' version Load fetched.
Imports System.Deployment.Application
Imports System.IO
Imports System.Web.Services.Protocols
Imports MetroSet_UI.Forms
Imports Newtonsoft.Json

Public Class UpdateShapesManually
    Private Sub MetroDefaultSetButton2_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Server version read in Load. It stays empty if that call failed, and UpD then writes an
    ''' empty version into ShapeVersion.sfx.
    ''' </summary>
    Dim LastShapeVersionOnWB As String = ""
    ''' <summary>
    ''' Fetches, rewrites and reloads the cached tables, in that order. Every service call and
    ''' serialization finishes before any file is deleted, so an exception from a fetch leaves the
    ''' old files untouched. Once deletion has started, an exception can leave some tables deleted
    ''' but not rewritten.
    ''' </summary>
    Sub UpD()
        VisualProgressIndicator2.Visible = True
        Me.MetroSetProgressBar1.Maximum = 23
        Me.MetroSetProgressBar1.Value = 0
        Dim ContentCheck As String = ""

        ' Starts as Nothing, so a failed shape call, swallowed below, serializes to "null" and
        ' reaches the fallback check.
        Dim ShapelistDS() As ws.Shapelist = Nothing
        Try
            ShapelistDS = wsxi.TBL_Shapes_get(System_Serial)
        Catch ex As Exception
        End Try
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        ' Unlike the shape call, these calls are not wrapped. Any exception ends UpD here and
        ' propagates to the click handler, so the dialog stays open.
        Dim LANGDS() As ws.LANG = wsxi.W_TBL_LANG(System_Serial)
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        Dim ShapeParametersDS() As ws.ShapelistParameters = wsxi.W_TBL_Shape_Parameters_get(System_Serial)
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        Dim ShapeGroupsDS() As ws.ShapeGroups = wsxi.TBL_Shapes_Groups(UsrInfo.UserID, "")
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        Dim KotaremDS() As ws.Kotarem = wsxi.TBL_TYP_Kotarim_get(System_Serial)
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        Dim DrawConfigAvodaDS() As ws.DrawConfigAvoda = wsxi.TBL_DRW_CFG_get(System_Serial)
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        Dim KotaremUserDS() As ws.Kotarem = wsxi.TBL_TYP_Kotarim_getUser(System_Serial, UsrInfo.UserID)

        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()


        Dim sLANG = JsonConvert.SerializeObject(LANGDS)
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        Dim sShapelist = JsonConvert.SerializeObject(ShapelistDS)
        Dim ContentCheckShape As String

        ' The fallback applies only when the service failed or returned Nothing, which serializes
        ' to "null". An empty fallback file leaves "null" in place.
        If sShapelist = "null" Then
            ContentCheckShape = File.ReadAllText(Application.StartupPath & "\Perfich_tmp.ico")
            If ContentCheckShape <> "" Then
                sShapelist = ContentCheckShape
            End If
        End If

        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        Dim sShapeParameters = JsonConvert.SerializeObject(ShapeParametersDS)
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        Dim sShapeGroups = JsonConvert.SerializeObject(ShapeGroupsDS)
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        Dim sKotarem = JsonConvert.SerializeObject(KotaremDS)
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        Dim sDrawConfigAvoda = JsonConvert.SerializeObject(DrawConfigAvodaDS)
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        Dim sKotaremUser = JsonConvert.SerializeObject(KotaremUserDS)
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        ' All old files are deleted first, then all new ones are written. deleteFile ignores
        ' missing files, so a first run with no cache goes through the same steps.
        deleteFile(LocalDataPath & "\TBL_LANG.sfx")
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()

        deleteFile(LocalDataPath & "\TBL_TYP_KotarimUsr.sfx")
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        deleteFile(LocalDataPath & "\TBL_Shapes.sfx")
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        deleteFile(LocalDataPath & "\TBL_Shape_Parameters.sfx")
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        deleteFile(LocalDataPath & "\TBL_Shapes_Groups.sfx")
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        deleteFile(LocalDataPath & "\TBL_TYP_Kotarim.sfx")
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        deleteFile(LocalDataPath & "\TBL_DRW_CFG.sfx")
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        ' Each table is encrypted with System_Serial, the same key Load passes to
        ' Func_Security.Dec when it reads the version file.
        Funcs.WritenewFile(LocalDataPath & "\TBL_LANG.sfx", Func_Security.Enc(sLANG, System_Serial))
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()

        Funcs.WritenewFile(LocalDataPath & "\TBL_TYP_KotarimUsr.sfx", Func_Security.Enc(sKotaremUser, System_Serial))
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        Funcs.WritenewFile(LocalDataPath & "\TBL_Shapes.sfx", Func_Security.Enc(sShapelist, System_Serial))
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        Funcs.WritenewFile(LocalDataPath & "\TBL_Shape_Parameters.sfx", Func_Security.Enc(sShapeParameters, System_Serial))
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        Funcs.WritenewFile(LocalDataPath & "\TBL_Shapes_Groups.sfx", Func_Security.Enc(sShapeGroups, System_Serial))
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        Funcs.WritenewFile(LocalDataPath & "\TBL_TYP_Kotarim.sfx", Func_Security.Enc(sKotarem, System_Serial))
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        Funcs.WritenewFile(LocalDataPath & "\TBL_DRW_CFG.sfx", Func_Security.Enc(sDrawConfigAvoda, System_Serial))
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()

        ' The per-user drawing settings come from SQcommands rather than the web service. They are
        ' cached like the other tables so UpdateTBLS can merge them over TBL_DRW_CFG.
        Dim DT As DataTable = SQcommands.get_DS_TBL_users_DRW_CFG69(UsrInfo.UserID)
        Dim sTBL_users_DRW_CFG = JsonConvert.SerializeObject(DT)
        deleteFile(LocalDataPath & "\" & "TBL_users_DRW_CFG.sfx")
        Funcs.WritenewFile(LocalDataPath & "\" & "TBL_users_DRW_CFG.sfx", Func_Security.Enc(sTBL_users_DRW_CFG, System_Serial))
        deleteFile(LocalDataPath & "\ShapeVersion.sfx")

        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        Funcs.WritenewFile(LocalDataPath & "\ShapeVersion.sfx", Func_Security.Enc(LastShapeVersionOnWB, System_Serial))
        Me.MetroSetProgressBar1.Value += 1 : Application.DoEvents()
        ' UpdateTBLS reads back the files just written. The in-memory local version changes only
        ' after it returns without an exception.
        UpdateTBLS()
        LastShapeVersionOnWorkStation = LastShapeVersionOnWB
        VisualProgressIndicator2.Visible = False
        MetroSetMessageBox.Show(Me, TrnsLN("בסיס נתונים עודכן בהצלחה", LN) & vbNewLine & TrnsLN("גרסה עדכנית", LN) & ": " & LastShapeVersionOnWB, TrnsLN("בסיס נתונים", LN), MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click

        UpD()
        ' Close is reached only if UpD returns normally. It ends the dialog so its owner is
        ' enabled again (Mono leaves the owner disabled when a modal form is disposed here).
        Me.Close()

    End Sub
    ''' <summary>
    ''' Rebuilds the shared in-memory tables from the cached files and lays the user's drawing
    ''' settings over the base ones. It keeps the unmerged base in TBL_DRW_CFG_Original, then calls
    ''' Trns_DB.
    ''' </summary>
    Sub UpdateTBLS()
        TBL_TYP_Kotarim = Json_funcs.GetTableFromJsonFile("TBL_TYP_KotarimUsr")
        ' An empty per-user category table means the user has none of their own, so the general
        ' category list is loaded instead.
        If TBL_TYP_Kotarim.Rows.Count = 0 Then TBL_TYP_Kotarim = Json_funcs.GetTableFromJsonFile("TBL_TYP_Kotarim")
        TBL_Shapes = Json_funcs.GetTableFromJsonFile("TBL_Shapes")
        TBL_Shape_Parameters = Json_funcs.GetTableFromJsonFile("TBL_Shape_Parameters")
        TBL_Shapes_Groups = Json_funcs.GetTableFromJsonFile("TBL_Shapes_Groups")
        TBL_DRW_CFG = Json_funcs.GetTableFromJsonFile("TBL_DRW_CFG")
        TBL_LANG = Json_funcs.GetTableFromJsonFile("TBL_LANG")
        TBL_users_DRW_CFG = Json_funcs.GetTableFromJsonFile("TBL_users_DRW_CFG")

        ' Copied before the merge, so it keeps the base rows that user rows are about to replace.
        TBL_DRW_CFG_Original = TBL_DRW_CFG.Copy
        Try
            ' Count is converted to Boolean, so any nonzero count enters the loop. Any exception
            ' inside the loop is swallowed and stops the remaining rows, but rows already merged
            ' stay merged.
            If TBL_users_DRW_CFG.Rows.Count Then
                For Each item As DataRow In TBL_users_DRW_CFG.Rows
                    ' Each user row replaces the base row with the same DRWID: the old row is
                    ' marked deleted and the user row is appended at the end. A DRWID with no
                    ' match is skipped, and later rows are still applied.
                    Dim DrPerfs() As DataRow = TBL_DRW_CFG.Select("DRWID=" & item("DRWID"), "", DataViewRowState.CurrentRows)
                    If DrPerfs.Length = 0 Then Continue For
                    Dim DrPerf As DataRow = DrPerfs(0)
                    DrPerf.Delete()
                    ' ItemArray assigns values by column position, so TBL_users_DRW_CFG has to
                    ' match the column order of TBL_DRW_CFG. A mismatch can throw and end the
                    ' merge early.
                    TBL_DRW_CFG.Rows.Add(item.ItemArray)
                Next
            End If
        Catch ex As Exception

        End Try

        Trns_DB()


    End Sub
    ''' <summary>
    ''' Deletes the file only if it exists. An access-denied failure hands the path to
    ''' DeleteWithElevatedPowerShell. Any other exception is swallowed and leaves the file in place.
    ''' </summary>
    Sub deleteFile(pathx As String)
        If File.Exists(pathx) Then
            Try
                File.Delete(pathx)
            Catch ex As Exception
                If TypeOf ex Is UnauthorizedAccessException Then
                    Dim D As New DeleteWithElevatedPowerShell
                    D.StartElevatedDelete(pathx)
                End If

            End Try

        End If

    End Sub
    ''' <summary>
    ''' Fills L1 with the local version and L2 with the server version. The two reads are guarded
    ''' separately and each logs its own failure, so a broken local file does not stop the server
    ''' version from loading. A failed read leaves its version at the value it already had.
    ''' </summary>
    Private Sub UpdateShapesManually_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Panel3 covers the form while it loads and is hidden in Shown once the form is on screen.
        Panel3.BringToFront()
        Try
            If File.Exists(LocalDataPath & "\ShapeVersion.sfx") Then
                LastShapeVersionOnWorkStation = Func_Security.Dec(File.ReadAllText(LocalDataPath & "\ShapeVersion.sfx"), System_Serial)
            End If

        Catch ex As Exception
            LOG_Err("UpdateShapesManually", "System.IO.File.Exists(" & LocalDataPath & " & \ShapeVersion.sfx) ", ex.Message, "")

        End Try

        Try

            LastShapeVersionOnWB = wsxi.W_CheckForShapeVersion()
        Catch ex As Exception
            LOG_Err("UpdateShapesManually", "w.W_CheckForShapeVersion", ex.Message, "")
        End Try

        ' An empty local version shows translated placeholder text instead of a blank label.
        If LastShapeVersionOnWorkStation = "" Then
            L1.Text = TrnsLN("לא עודכן", LN)
        Else
            L1.Text = LastShapeVersionOnWorkStation
        End If
        L2.Text = LastShapeVersionOnWB
    End Sub

    Private Sub UpdateShapesManually_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Panel3.Visible = False
    End Sub

End Class
