''' <summary>
''' Shows what merging the duplicate rows will do (OrderRowsMergeEngine.PreviewMergeChanges: one
''' line per group of equal rows) and returns OK when the user confirms the merge.
''' </summary>
Public Class FrmMergePreview

    Private ReadOnly dtPreview As DataTable

    Public Sub New(dt As DataTable)
        InitializeComponent()
        dtPreview = dt
    End Sub

    Private Sub FrmMergePreview_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = TrnsLN("מזג כפולים", LN)
        MetroSetTile1.Text = TrnsLN("מזג כפולים - השורות שימוזגו", LN)
        MetroSetButton1.Text = TrnsLN("מזג שורות", LN)
        MetroDefaultSetButton1.Text = TrnsLN("ביטול", LN)

        ' Only these columns of the preview are shown, in this order.
        Dim shown As String(,) = {{"KeepRowID", "שורה נשמרת"}, {"MergedRowIDs", "שורות ממוזגות"}, {"RowsRemoved", "שורות שיימחקו"},
                                  {"koter", "קוטר"}, {"qtw_Old", "כמות לפני"}, {"qtw_New", "כמות אחרי"},
                                  {"meshkalall_Old", "משקל לפני"}, {"meshkalall_New", "משקל אחרי"}}
        DataGridView1.AutoGenerateColumns = False
        For i As Integer = 0 To shown.GetLength(0) - 1
            DataGridView1.Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = shown(i, 0), .Name = shown(i, 0), .HeaderText = TrnsLN(shown(i, 1), LN)})
        Next
        DataGridView1.DataSource = dtPreview

        If dtPreview Is Nothing OrElse dtPreview.Rows.Count = 0 Then
            L1.Text = TrnsLN("לא נמצאו שורות כפולות", LN)
            MetroSetButton1.Enabled = False
        Else
            L1.Text = TrnsLN("קבוצות", LN) & ": " & dtPreview.Rows.Count & "   " & TrnsLN("שורות שיימחקו", LN) & ": " & dtPreview.Compute("sum(RowsRemoved)", "")
        End If
    End Sub

    Private Sub MetroSetButton1_Click(sender As Object, e As EventArgs) Handles MetroSetButton1.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub
End Class
