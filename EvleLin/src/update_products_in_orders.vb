' A form that walks each order row returned by SQcommands.get_DS_TBL_users_Orders70 and calls
' UpdateProducts_for_order.GetOrderClassFromOrderID for each order ID while showing progress.
' Button2 starts a run with a new CancellationTokenSource. The query runs on the UI thread, then
' the loop runs inside Task.Run and reports through a Progress(Of ProgressInfo) created on the UI
' thread, so its callback updates the controls there. Button1 cancels through the shared _cts and
' closes the form.
Imports System.Threading
Public Class Update_products_in_orders


    Private ReadOnly CL As New UpdateProducts_for_order
    Private _cts As CancellationTokenSource

    Private Sub Update_products_in_orders_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0


        Label1.Text = ""
        Label2.Text = ""


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Cancel if user clicks close
        Try
            ' _cts is Nothing when no run is active, so the ?. lets the close button work in
            ' either state, and any error from Cancel is swallowed so the form still closes.
            _cts?.Cancel()
        Catch
        End Try
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sent from the worker loop to the Progress callback; each row gets a new instance, so a
    ''' report is not changed after it is sent.
    ''' </summary>
    Private Class ProgressInfo
        Public Property Completed As Integer
        Public Property Total As Integer
        Public Property CurrentOrderId As Integer
    End Class

    Private Async Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Disabled during a run so a second click cannot replace _cts while the first run still
        ' uses it.
        Button2.Enabled = False
        _cts = New CancellationTokenSource()

        Try
            ' Populate the DataTable on a background thread
            Await PopulateProductsDatatableAsync(_cts.Token)

            ' After a finished run this shows Maximum of Maximum, for example 250 of 250, even if
            ' the last progress report has not yet been drawn.
            Label1.Text = $"{ProgressBar1.Maximum} of {ProgressBar1.Maximum} rows"
            Label2.Text = "Done"
        Catch ex As OperationCanceledException
            Label1.Text = "Canceled"
            Label2.Text = ""
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Button2.Enabled = True
            ' Disposing and clearing _cts here means a later Button1 click finds Nothing instead
            ' of a disposed source.
            _cts.Dispose()
            _cts = Nothing
        End Try
    End Sub


    Private Async Function PopulateProductsDatatableAsync(ct As CancellationToken) As Task

        ' The query runs on the UI thread before any background work starts, so the form does not
        ' respond while it runs.
        Dim dt As DataTable = SQcommands.get_DS_TBL_users_Orders70()
        Dim total As Integer = dt.Rows.Count

        ProgressBar1.Minimum = 0
        ProgressBar1.Maximum = total
        ProgressBar1.Value = 0

        Dim progress As IProgress(Of ProgressInfo) = New Progress(Of ProgressInfo)(Sub(p As ProgressInfo)
                                                                                          ProgressBar1.Value = p.Completed
                                                                                          Label1.Text = $"{p.Completed} of {p.Total} rows"
                                                                                          Label2.Text = $"Current order: {p.CurrentOrderId}"
                                                                                      End Sub)

        ' Do not touch UI on background thread

        Await Task.Run(Sub()
                           Dim completed As Integer = 0

                           For Each row As DataRow In dt.Rows
                               ' Checked at the start of each row, so a cancel takes effect before
                               ' the next order and not during GetOrderClassFromOrderID.
                               ct.ThrowIfCancellationRequested()

                               ' Convert.ToInt32 throws on DBNull or on a value outside Integer
                               ' range; Await passes that exception up, and the general Exception
                               ' handler in Button2_Click reports it.
                               Dim order_id As Integer = Convert.ToInt32(row("ID"))
                               CL.GetOrderClassFromOrderID(order_id)

                               completed += 1
                               progress.Report(New ProgressInfo With {
                            .Completed = completed,
                            .Total = total,
                            .CurrentOrderId = order_id
                        })
                           Next
                       End Sub, ct)
    End Function
End Class
