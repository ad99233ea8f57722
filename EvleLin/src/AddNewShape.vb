''' <summary>
''' Developer tool (Ctrl+Shift+Alt+F5): adds a new shape to the shared shape tables on the server,
''' with its picture, its group and calculation formula, its parameters (name, count and where the
''' name is drawn on the picture) and its charge flags (TBL_DRW_CFG: bending, cutting, units and
''' the lengths free of the cutting charge). Workstations get it with the next shape update.
''' </summary>
Public Class AddNewShape
    Dim dtPrm As New DataTable("TBL_Shape_Parameters")

    Private Sub AddNewShape_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = TrnsLN("הוספת צורה חדשה", LN)
        MetroSetTile1.Text = Me.Text
        Grp.DisplayMember = "Uname"
        Grp.ValueMember = "ID"
        Grp.DataSource = TBL_Shapes_Groups.Copy

        dtPrm.Columns.Add("SID", GetType(Integer))
        dtPrm.Columns.Add("ParamName", GetType(String))
        dtPrm.Columns.Add("ParamCount", GetType(Double))
        dtPrm.Columns.Add("T", GetType(Integer))
        dtPrm.Columns.Add("L", GetType(Integer))
        dtPrm.Columns.Add("xColor", GetType(String))
        dtPrm.Columns.Add("bold", GetType(Integer))
        dtPrm.Columns.Add("ORDR", GetType(Integer))
        dtPrm.Columns.Add("IsToShow", GetType(Integer))
        AddHandler dtPrm.TableNewRow, AddressOf NewParamRow
        DataGridView1.DataSource = dtPrm
        DataGridView1.Columns("SID").Visible = False
    End Sub

    Private Sub NewParamRow(sender As Object, e As DataTableNewRowEventArgs)
        e.Row("ParamCount") = 1
        e.Row("T") = 0
        e.Row("L") = 0
        e.Row("xColor") = "BLUE"
        e.Row("bold") = 0
        e.Row("ORDR") = dtPrm.Rows.Count + 1
        e.Row("IsToShow") = 1
    End Sub

    Private Sub MetroSetButton2_Click(sender As Object, e As EventArgs) Handles MetroSetButton2.Click
        Using f As New OpenFileDialog With {.Filter = "Images (*.png;*.jpg;*.bmp)|*.png;*.jpg;*.jpeg;*.bmp"}
            If f.ShowDialog = DialogResult.OK Then DRW.Image = Image.FromFile(f.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' A click on the picture places the current parameter's name there (T from the top, L from
    ''' the left, in picture pixels).
    ''' </summary>
    Private Sub DRW_MouseClick(sender As Object, e As MouseEventArgs) Handles DRW.MouseClick
        If DataGridView1.CurrentRow Is Nothing OrElse DataGridView1.CurrentRow.IsNewRow Then Exit Sub
        DataGridView1.CurrentRow.Cells("T").Value = e.Y
        DataGridView1.CurrentRow.Cells("L").Value = e.X
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        Dim sid As Integer
        If Not Integer.TryParse(Tzora.Text, sid) OrElse (TBL_Shapes.Columns.Contains("NID") AndAlso TBL_Shapes.Select("NID='" & sid & "'").Length <> 0) Then
            ' A shape number must be new.
            Tzora.BorderColor = Color.Red
            Tzora.Focus()
            Exit Sub
        End If
        If DRW.Image Is Nothing Then
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("נא בחר תמונה לצורה", LN), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        DataGridView1.EndEdit()

        Dim dtShape As New DataTable("TBL_Shapes")
        dtShape.Columns.Add("NID", GetType(Integer))
        dtShape.Columns.Add("tblGroup", GetType(Integer))
        dtShape.Columns.Add("IMG", GetType(String))
        dtShape.Columns.Add("IMG_Viw", GetType(String))
        dtShape.Columns.Add("MathMaticFunction1", GetType(Integer))
        Dim img As String = BitmapToBase64(New Bitmap(DRW.Image))
        dtShape.Rows.Add(sid, CInt(GetInum(Grp.SelectedValue)), img, img, CInt(MathFunc.Value))
        For Each r As DataRow In dtPrm.Rows
            r("SID") = sid
        Next

        ' An empty answer means the server added the shape; any other text says why not.
        Dim res As String = wsxi.W_AddNewShape(dtShape, dtPrm, If(KF.Switched, 1, 0), If(KT.Switched, 1, 0), If(AD.Switched, 1, 0), LMT.Text, sid)
        If GetIStr(res) = "" Then
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("הצורה נוספה", LN) & ": " & sid, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Else
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN(res, LN), TrnsLN("בעייה בשמירת הצורה", LN), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub
End Class
