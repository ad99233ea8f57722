<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class List_orders_DG
    Inherits EvleLin.List_SearchBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.FL = New EvleLin.Ctl_ListView_List_Orders()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.FL)
        Me.Panel1.Controls.SetChildIndex(Me.FL, 0)
        '
        'FL
        '
        Me.FL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FL.Location = New System.Drawing.Point(0, 84)
        Me.FL.Name = "FL"
        Me.FL.Size = New System.Drawing.Size(698, 470)
        Me.FL.TabIndex = 1
        '
        'MetroSetTile1
        '
        Me.MetroSetTile1.Text = "רשימת הזמנות"
        '
        'List_orders_DG
        '
        Me.Name = "List_orders_DG"
        Me.Text = "רשימת הזמנות"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FL As EvleLin.Ctl_ListView_List_Orders
End Class
