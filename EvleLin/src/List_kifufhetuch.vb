Public Class List_kifufhetuch
    Dim dt As New DataTable
    Dim ready As Boolean = False
    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub

    Private Sub List_kifufhetuch_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If UsrInfo.IsAdmin <> 1 Then MetroSetButton1.Enabled = False
        DataGridView1.AutoGenerateColumns = False
        DataGridView1.RowHeadersVisible = False
        DataGridView1.DataMember = "TBL"
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        ready = True
        LoadDB()

    End Sub

    Private Sub LoadDB()
        ' LoadDB does nothing until Shown has set ready.
        If ready = False Then Exit Sub
        dt = New DataTable
        ' Working on a copy leaves TBL_DRW_CFG untouched until Save.
        dt = TBL_DRW_CFG.Copy
        dt.TableName = "TBL"
        dt.Columns.Add("K", GetType(Boolean))
        dt.Columns.Add("H", GetType(Boolean))
        dt.Columns.Add("Y", GetType(Boolean))
        For Each row As DataRow In dt.Rows
            If GetInum(row("KF"), False) = 0 Then
                row("K") = False
            Else
                row("K") = True
            End If
            If GetInum(row("KT"), False) = 0 Then
                row("H") = False
            Else
                row("H") = True
            End If

            If GetInum(row("AD"), False) = 0 Then
                row("Y") = False
            Else
                row("Y") = True
            End If
        Next
        dt.DefaultView.Sort = "DRWID"
        DataGridView1.DataSource = dt
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        MetroSetButton1.Enabled = False
        ' Moving the current cell commits a pending checkbox edit to the bound row, and ending that
        ' row's edit keeps it in the values dt.Copy takes below (a click in the first row stayed
        ' pending), so the last click is saved. An empty grid throws here.
        DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)
        CType(DataGridView1.CurrentRow.DataBoundItem, DataRowView).EndEdit()
        Dim gid As String = Guid.NewGuid.ToString

        For Each row As DataRow In dt.Rows
            If row("K") = False Then
                row("KF") = 0
            Else
                ' Loading treats any nonzero value as on, so a stored 500 comes back as 1000 after
                ' saving.
                row("KF") = 1000
            End If
            If row("H") = False Then
                row("KT") = 0
            Else
                row("KT") = 1000
            End If
            If row("Y") = False Then
                row("AD") = 0
            Else
                row("AD") = 1
            End If
        Next
        ' These columns are removed before the copy, so TBL_DRW_CFG keeps its own schema.
        dt.Columns.Remove("K")
        dt.Columns.Remove("H")
        dt.Columns.Remove("Y")
        Dim oldCfg As DataTable = TBL_DRW_CFG, oldUsers As DataTable = TBL_users_DRW_CFG
        TBL_DRW_CFG = dt.Copy()
        Dim dtx As DataTable = TBL_DRW_CFG.Clone

        For Each r As DataRow In TBL_DRW_CFG.Rows
            ' Every DRWID must also exist in TBL_DRW_CFG_Original, otherwise (0) throws.
            Dim rr As DataRow = TBL_DRW_CFG_Original.Select("DRWID=" & r("DRWID"), "", DataViewRowState.CurrentRows)(0)
            ' Only rows that differ from the defaults are kept. If nothing was changed, no rows
            ' are added and only the UserID command is sent.
            If Not GetInum(r("KF"), False) = GetInum(rr("KF"), False) Or
                    Not GetInum(r("KT"), False) = GetInum(rr("KT"), False) Or
                    Not GetInum(r("AD"), False) = GetInum(rr("AD"), False) Then
                ' ItemArray copies values by position, so the user rows take TBL_DRW_CFG's
                ' columns (dtx is its clone, also when no user rows were stored yet). K, H and Y
                ' were removed for this reason.
                dtx.Rows.Add(r.ItemArray)
            End If
        Next

        TBL_users_DRW_CFG = dtx.Copy
        Dim excommands As New List(Of GatewayClient.ExCommand)
        excommands.Add(New GatewayClient.ExCommand("EX_TBL_users_DRW_CFG111", {GatewayClient.gtKV("UserID", "'" & UsrInfo.UserID & "'")}))
        For Each r As DataRow In TBL_users_DRW_CFG.Rows
            excommands.Add(New GatewayClient.ExCommand("EX_TBL_users_DRW_CFG110", {GatewayClient.gtKV("DRWID", "'" & r("DRWID") & "'"),
               GatewayClient.gtKV("KF", "'" & r("KF") & "'"),
               GatewayClient.gtKV("KT", "'" & r("KT") & "'"),
               GatewayClient.gtKV("AD", "'" & r("AD") & "'"),
               GatewayClient.gtKV("LMT", "N'" & Str_hndlr(r("LMT")) & "'"),
               GatewayClient.gtKV("UserID", "'" & UsrInfo.UserID & "'")}))
        Next
        Dim reply As String = SQcommands.ExecuteMultipleEXcommands(excommands)
        Dim ok As Boolean = False
        Try : ok = Newtonsoft.Json.Linq.JObject.Parse(reply).Value(Of Boolean)("ok") : Catch : End Try
        If Not ok Then
            ' The server kept the old settings, so the tables and the cache file keep them too. The
            ' grid is rebuilt from the user's choices (TBL_DRW_CFG until restored) to save again.
            LoadDB()
            TBL_DRW_CFG = oldCfg : TBL_users_DRW_CFG = oldUsers
            MetroSetButton1.Enabled = True
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("בדוק חיבור לאינטרנט", LN), TrnsLN("שגיאה בשמירת נתונים", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim jsonx = Newtonsoft.Json.JsonConvert.SerializeObject(dtx)
        Call deleteFile(LocalDataPath & "\TBL_users_DRW_CFG.sfx")
        WritenewFile(LocalDataPath & "\TBL_users_DRW_CFG.sfx", Enc(jsonx, System_Serial))

        Me.Dispose()
    End Sub


    Public Sub deleteFile(pathx As String)
        If IO.File.Exists(pathx) Then
            Try
                IO.File.Delete(pathx)
            Catch ex As Exception
                ' Other delete failures are swallowed.
                If TypeOf ex Is UnauthorizedAccessException Then
                    Dim ds As New EvleLin.DeleteWithElevatedPowerShell
                    ds.StartElevatedDelete(pathx)
                End If
            End Try
        End If
    End Sub


End Class
