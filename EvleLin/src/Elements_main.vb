Imports System.Globalization
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports RebarSketchControl.Model

''' <summary>
''' The element (concrete column) designer: the scene JSON's "concolumn" object (its bars and the
''' stirrup shape) is shown in a RebarViewportControl and edited through the fields beside it. The
''' element's bar length and weight are computed from the column model, and Save stores the element
''' under its 8-character key (UID) for the order row (SID 990).
''' </summary>
Public Class Elements_main

    Public UID As String = ""
    Public ElementID As Long = 0
    Public _jsonText As String = ""
    Public RowId As Long = 0
    ''' <summary>
    ''' Length of the element's bars in mm.
    ''' </summary>
    Public ElementBarsLength As Double = 0
    ''' <summary>
    ''' Weight of one element in kg: the bars and the stirrups.
    ''' </summary>
    Public ElementTotalWeight As Double = 0
    Public IMGs As Bitmap = Nothing
    Public IsEdit As Boolean = False

    Private _scene As JObject = Nothing
    Private _loading As Boolean = False

    Private Sub Elements_main_Load(sender As Object, e As EventArgs) Handles Me.Load
        IsEdit = (UID <> "")
        If ElementID = 0 AndAlso UID <> "" Then
            Try
                Dim dt As DataTable = SQcommands.get_DS_TBL_users_Orders_Elements_By_ser(UID)
                If dt.Rows.Count <> 0 Then
                    ElementID = CLng(GetInum(dt.Rows(0)("ID"), False))
                    _jsonText = GetIStr(dt.Rows(0)("Jsontxt"), False)
                End If
            Catch
            End Try
        End If
        For Each c As Control In New Control() {Label1, Label2, Label3, Label5, Label6, Label8, Label9, Label10, Label11, Label12, Label13, Label14, Button1, Button2}
            c.Text = TrnsLN(c.Text, LN)
        Next
        LoadScene(_jsonText)
    End Sub

    ''' <summary>
    ''' Reads the scene JSON (a new element gets one column with the fields' values) into the fields
    ''' and the view.
    ''' </summary>
    Friend Sub LoadScene(json As String)
        _loading = True
        Try
            _scene = Nothing
            If Not String.IsNullOrWhiteSpace(json) Then
                Try
                    _scene = JObject.Parse(json)
                Catch
                    _scene = Nothing
                End Try
            End If
            If _scene Is Nothing OrElse ColumnObject() Is Nothing Then
                If n_length.Value = 0 Then SetDefaultFields()
                _scene = New JObject From {{"objects", New JArray(New JObject From {{"type", "concolumn"}, {"id", "cc1"}})}}
                WriteFieldsToScene()
            End If
            Dim cc = ColumnObject()
            Dim bars = TryCast(cc("bars"), JObject)
            Dim shape = TryCast(cc("shape"), JObject)
            If bars IsNot Nothing Then
                n_length.Value = ToDec(bars("length"))
                n_barsKoter.Value = ToDec(bars("koter"))
                n_barsQtw.Value = ToDec(bars("qtw"))
            End If
            If shape IsNot Nothing Then
                Dim parms = TryCast(shape("parms"), JArray)
                If parms IsNot Nothing AndAlso parms.Count > 0 Then n_A1.Value = ToDec(parms(0))
                If parms IsNot Nothing AndAlso parms.Count > 1 Then n_A2.Value = ToDec(parms(1))
                n_shapeKoter.Value = ToDec(shape("koter"))
                n_startat.Value = ToDec(shape("startat"))
                n_psia.Value = ToDec(shape("psia"))
            End If
        Finally
            _loading = False
        End Try
        Redraw()
    End Sub

    Private Sub SetDefaultFields()
        n_length.Value = 4200 : n_barsKoter.Value = 14 : n_barsQtw.Value = 8
        n_A1.Value = 800 : n_A2.Value = 300 : n_shapeKoter.Value = 10
        n_startat.Value = 500 : n_psia.Value = 200
    End Sub

    Private Shared Function ToDec(t As JToken) As Decimal
        If t Is Nothing OrElse t.Type = JTokenType.Null Then Return 0
        Dim d As Decimal
        If Decimal.TryParse(t.ToString(), NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return Math.Max(0D, Math.Min(100000D, d))
        Return 0
    End Function

    Private Function ColumnObject() As JObject
        Dim objs = TryCast(_scene?("objects"), JArray)
        If objs Is Nothing Then Return Nothing
        For Each o In objs.OfType(Of JObject)()
            Select Case LCase(CStr(If(o("type"), "")))
                Case "concolumn", "shapedrivenbar", "concolumnshapes" : Return o
            End Select
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Writes the fields into the column object, keeping the other keys of the JSON (camera,
    ''' styles, shape type, bar types) as they were.
    ''' </summary>
    Private Sub WriteFieldsToScene()
        Dim cc = ColumnObject()
        If cc Is Nothing Then Exit Sub
        Dim bars = TryCast(cc("bars"), JObject)
        If bars Is Nothing Then bars = New JObject From {{"barzeltype", 2}} : cc("bars") = bars
        Dim shape = TryCast(cc("shape"), JObject)
        If shape Is Nothing Then shape = New JObject From {{"shapetype", "rectangle"}, {"barzeltype", "2"}} : cc("shape") = shape
        bars("length") = n_length.Value
        bars("koter") = n_barsKoter.Value
        bars("qtw") = n_barsQtw.Value
        Dim parms = TryCast(shape("parms"), JArray)
        If parms Is Nothing Then parms = New JArray() : shape("parms") = parms
        While parms.Count < 2
            parms.Add(0)
        End While
        parms(0) = n_A1.Value
        parms(1) = n_A2.Value
        shape("koter") = n_shapeKoter.Value
        shape("startat") = n_startat.Value
        shape("psia") = n_psia.Value
    End Sub

    Private Sub Field_ValueChanged(sender As Object, e As EventArgs) Handles n_length.ValueChanged, n_barsKoter.ValueChanged, n_barsQtw.ValueChanged,
            n_A1.ValueChanged, n_A2.ValueChanged, n_shapeKoter.ValueChanged, n_startat.ValueChanged, n_psia.ValueChanged
        If _loading OrElse _scene Is Nothing Then Exit Sub
        WriteFieldsToScene()
        Redraw()
    End Sub

    Private Sub Redraw()
        _jsonText = _scene.ToString(Formatting.None)
        Try
            View.LoadJson(_jsonText)
        Catch
        End Try
        Calc()
    End Sub

    ''' <summary>
    ''' Bars: count × length × weight of a metre; stirrups: one at startat and then every psia
    ''' along the bars, each as long as the outline of the column's shape.
    ''' </summary>
    Friend Sub Calc()
        Dim cc As ConColumn = Nothing
        If View.Scene IsNot Nothing Then cc = View.Scene.Objects.OfType(Of ConColumn)().FirstOrDefault()
        If cc Is Nothing Then
            ElementBarsLength = 0 : ElementTotalWeight = 0
            Label4.Text = "0"
            Exit Sub
        End If
        Dim jc = ColumnObject()
        Dim barsType As Integer = CInt(GetInum(jc?("bars")?("barzeltype"), False))
        Dim shapeType As Integer = CInt(GetInum(jc?("shape")?("barzeltype"), False))
        If barsType = 0 Then barsType = 2
        If shapeType = 0 Then shapeType = 2

        ElementBarsLength = cc.BarsLength
        Dim barsW As Double = cc.BarsCount * cc.BarsLength / 1000.0 * GetMeshkalfot1MLong(barsType, cc.BarsDiaMm)

        Dim poly = cc.DebugShapePolygonXY()
        Dim perim As Double = 0
        If poly IsNot Nothing AndAlso poly.Count > 1 Then
            Dim closed As Boolean = LCase(If(cc.ShapeType, "")) <> "safsal"
            Dim last As Integer = If(closed, poly.Count, poly.Count - 1)
            For i As Integer = 0 To last - 1
                Dim a = poly(i), b = poly((i + 1) Mod poly.Count)
                perim += Math.Sqrt((b.X - a.X) ^ 2 + (b.Y - a.Y) ^ 2)
            Next
        End If
        Dim cnt As Integer = 0
        If cc.Spacing > 0 AndAlso cc.StartAt <= cc.BarsLength Then cnt = CInt(Math.Floor((cc.BarsLength - cc.StartAt) / cc.Spacing)) + 1
        Dim shapeW As Double = cnt * perim / 1000.0 * GetMeshkalfot1MLong(shapeType, cc.ShapeDiaMm)

        ElementTotalWeight = barsW + shapeW
        Label4.Text = ElementTotalWeight.ToString("0.00", CultureInfo.InvariantCulture) & "kg"
    End Sub

    ''' <summary>
    ''' Stores the element (a new one is added, a stored one updated) and keeps its picture for the
    ''' order row. False when the server did not take it.
    ''' </summary>
    Friend Function SaveElement() As Boolean
        Calc()
        If UID = "" Then UID = Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim res As String
        If ElementID <> 0 Then
            res = SQcommands.set_TBL_users_Orders_Elements_update(CStr(RowId), _jsonText, UID, "990", CStr(UsrInfo.UserID), CStr(ElementID))
        Else
            res = SQcommands.set_EX_TBL_users_Orders_Elements_insert(CStr(RowId), _jsonText, UID, "990", CStr(UsrInfo.UserID))
        End If
        If Not GatewayOk(res) Then Return False
        If ElementID = 0 Then
            Try
                Dim dt = SQcommands.get_TBL_users_Orders_Elements_selectID(UID)
                If dt.Rows.Count <> 0 Then ElementID = CLng(GetInum(dt.Rows(0)("ID"), False))
            Catch
            End Try
        End If
        IMGs = New Bitmap(Math.Max(1, View.Width), Math.Max(1, View.Height))
        Try
            View.DrawToBitmap(IMGs, New Rectangle(0, 0, IMGs.Width, IMGs.Height))
        Catch
        End Try
        Return True
    End Function

    ''' <summary>
    ''' The gateway answers an EX action with {"ok":true,...}; an empty answer or "ok" false is a failure.
    ''' </summary>
    Private Shared Function GatewayOk(res As String) As Boolean
        If String.IsNullOrWhiteSpace(res) Then Return False
        Try
            Dim ok = Newtonsoft.Json.Linq.JObject.Parse(res)("ok")
            Return ok IsNot Nothing AndAlso ok.Type = Newtonsoft.Json.Linq.JTokenType.Boolean AndAlso ok.ToObject(Of Boolean)()
        Catch
            Return False
        End Try
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If SaveElement() Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("בדוק חיבור לאינטרנט", LN), TrnsLN("שמירת אלמנט", LN), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' A click on one of the stirrup's side dimensions (styles dimCC_A1 / dimCC_A2) edits that side
    ''' in cm through Elements_main_change_parm.
    ''' </summary>
    Private Sub View_DimensionEditRequested(sender As Object, e As RebarSketchControl.Controls.RebarViewportControl.DimensionEditRequestedEventArgs) Handles View.DimensionEditRequested
        Dim key As String = LCase(If(e.Key, ""))
        Dim target As NumericUpDown = Nothing
        If key.EndsWith("dimcc_a1") Then target = n_A1
        If key.EndsWith("dimcc_a2") Then target = n_A2
        If target Is Nothing Then Exit Sub
        Using f As New Elements_main_change_parm
            f.ln.Text = e.ValueCm.ToString(CultureInfo.InvariantCulture)
            If f.ShowDialog(Me) = DialogResult.OK Then
                Dim v As Decimal
                If Decimal.TryParse(f.ln.Text, v) Then target.Value = Math.Min(target.Maximum, v * 10)
            End If
        End Using
    End Sub

End Class
