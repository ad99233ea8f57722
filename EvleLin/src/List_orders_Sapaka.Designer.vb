<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class List_orders_Sapaka
    Inherits EvleLin.List_SearchBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.OrderID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CustName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Atar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderMEshloah = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.meskkal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MetroSetLabel2 = New MetroSet_UI.Controls.MetroSetLabel()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.MetroSetButton2 = New MetroSet_UI.Controls.MetroSetButton()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.DataGridView1)
        Me.Panel1.Controls.SetChildIndex(Me.DataGridView1, 0)
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OrderID, Me.CustName, Me.Atar, Me.OrderMEshloah, Me.meskkal})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 84)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(698, 470)
        Me.DataGridView1.TabIndex = 1
        '
        'OrderID
        '
        Me.OrderID.DataPropertyName = "OrderID"
        Me.OrderID.HeaderText = "מס' הזמנה"
        Me.OrderID.Name = "OrderID"
        Me.OrderID.ReadOnly = True
        '
        'CustName
        '
        Me.CustName.DataPropertyName = "CustName"
        Me.CustName.HeaderText = "לקוח / פרויקט"
        Me.CustName.Name = "CustName"
        Me.CustName.ReadOnly = True
        '
        'Atar
        '
        Me.Atar.DataPropertyName = "Atar"
        Me.Atar.HeaderText = "אתר"
        Me.Atar.Name = "Atar"
        Me.Atar.ReadOnly = True
        '
        'OrderMEshloah
        '
        Me.OrderMEshloah.DataPropertyName = "OrderMEshloah"
        Me.OrderMEshloah.HeaderText = "תאריך אספקה"
        Me.OrderMEshloah.Name = "OrderMEshloah"
        Me.OrderMEshloah.ReadOnly = True
        '
        'meskkal
        '
        Me.meskkal.DataPropertyName = "meskkal"
        Me.meskkal.HeaderText = "משקל"
        Me.meskkal.Name = "meskkal"
        Me.meskkal.ReadOnly = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.MetroSetLabel2)
        Me.Panel4.Controls.Add(Me.DateTimePicker1)
        Me.Panel4.Controls.Add(Me.MetroSetButton2)
        '
        'MetroSetLabel2
        '
        Me.MetroSetLabel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetLabel2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.MetroSetLabel2.Location = New System.Drawing.Point(578, 12)
        Me.MetroSetLabel2.Name = "MetroSetLabel2"
        Me.MetroSetLabel2.Size = New System.Drawing.Size(110, 22)
        Me.MetroSetLabel2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetLabel2.StyleManager = Nothing
        Me.MetroSetLabel2.Text = "תאריך אספקה:"
        Me.MetroSetLabel2.ThemeAuthor = "Narwin"
        Me.MetroSetLabel2.ThemeName = "MetroLite"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(448, 10)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(124, 24)
        Me.DateTimePicker1.TabIndex = 1
        '
        'MetroSetButton2
        '
        Me.MetroSetButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MetroSetButton2.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.MetroSetButton2.Location = New System.Drawing.Point(292, 8)
        Me.MetroSetButton2.Name = "MetroSetButton2"
        Me.MetroSetButton2.Size = New System.Drawing.Size(150, 28)
        Me.MetroSetButton2.Style = MetroSet_UI.Design.Style.Light
        Me.MetroSetButton2.StyleManager = Nothing
        Me.MetroSetButton2.TabIndex = 2
        Me.MetroSetButton2.Text = "סמן כסופקה"
        Me.MetroSetButton2.ThemeAuthor = Nothing
        Me.MetroSetButton2.ThemeName = Nothing
        '
        'MetroSetTile1
        '
        Me.MetroSetTile1.Text = "הזמנות ממתינות לאספקה"
        '
        'List_orders_Sapaka
        '
        Me.Name = "List_orders_Sapaka"
        Me.Text = "הזמנות ממתינות לאספקה"
        Me.Panel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents OrderID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CustName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Atar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrderMEshloah As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents meskkal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MetroSetLabel2 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents MetroSetButton2 As MetroSet_UI.Controls.MetroSetButton
End Class
