Partial Class Klonas_edit
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.P_frt = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.StatusLabel1 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.notes_txt = New System.Windows.Forms.TextBox()
        Me.L_Small = New System.Windows.Forms.Label()
        Me.B_harama_m = New System.Windows.Forms.Label()
        Me.B_harama_L = New System.Windows.Forms.Label()
        Me.B_harama_T = New System.Windows.Forms.Label()
        Me.B_araka_L = New System.Windows.Forms.Label()
        Me.B_araka_T = New System.Windows.Forms.Label()
        Me.B_omega_T = New System.Windows.Forms.Label()
        Me.B_tabaout_T = New System.Windows.Forms.Label()
        Me.B_motot_T = New System.Windows.Forms.Label()
        Me.B_araka_m = New System.Windows.Forms.Label()
        Me.B_spirala_T = New System.Windows.Forms.Label()
        Me.B_omega_L = New System.Windows.Forms.Label()
        Me.B_omega_m = New System.Windows.Forms.Label()
        Me.B_tabaout_L = New System.Windows.Forms.Label()
        Me.B_tabaout_m = New System.Windows.Forms.Label()
        Me.B_motot_L = New System.Windows.Forms.Label()
        Me.B_motot_M = New System.Windows.Forms.Label()
        Me.B_spirala_L = New System.Windows.Forms.Label()
        Me.B_spirala = New System.Windows.Forms.Button()
        Me.B_harama = New System.Windows.Forms.Button()
        Me.B_motot = New System.Windows.Forms.Button()
        Me.B_araka = New System.Windows.Forms.Button()
        Me.B_tabaout = New System.Windows.Forms.Button()
        Me.B_omega = New System.Windows.Forms.Button()
        Me.B_spirala_M = New System.Windows.Forms.Label()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.P_top = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.cnt_places = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel4.SuspendLayout()
        CType(Me.P_frt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.P_top, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.cnt_places, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.Controls.Add(Me.P_frt)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 40)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1424, 445)
        Me.Panel4.TabIndex = 1
        '
        'P_frt
        '
        Me.P_frt.BackColor = System.Drawing.Color.White
        Me.P_frt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.P_frt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.P_frt.Location = New System.Drawing.Point(0, 0)
        Me.P_frt.Name = "P_frt"
        Me.P_frt.Size = New System.Drawing.Size(1424, 445)
        Me.P_frt.TabIndex = 5
        Me.P_frt.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.StatusLabel1)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Button11)
        Me.Panel1.Controls.Add(Me.Button5)
        Me.Panel1.Controls.Add(Me.Button12)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Controls.Add(Me.Button10)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 819)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1424, 42)
        Me.Panel1.TabIndex = 4
        '
        'StatusLabel1
        '
        Me.StatusLabel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.StatusLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.StatusLabel1.Location = New System.Drawing.Point(392, 0)
        Me.StatusLabel1.Name = "StatusLabel1"
        Me.StatusLabel1.Size = New System.Drawing.Size(342, 42)
        Me.StatusLabel1.TabIndex = 23
        Me.StatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button6
        '
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button6.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button6.Location = New System.Drawing.Point(734, 0)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(147, 42)
        Me.Button6.TabIndex = 22
        Me.Button6.Text = "קלוט מ-IDkey"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button11.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button11.Location = New System.Drawing.Point(881, 0)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(67, 42)
        Me.Button11.TabIndex = 19
        Me.Button11.Text = "3D"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button5.Location = New System.Drawing.Point(948, 0)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(87, 42)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "JSON"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button12.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button12.Image = My.Resources.Resources.icons8_mark_as_favorite_32
        Me.Button12.Location = New System.Drawing.Point(1035, 0)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(41, 42)
        Me.Button12.TabIndex = 20
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button4.Location = New System.Drawing.Point(1076, 0)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(147, 42)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "קלונסאות שמורים"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button3.Location = New System.Drawing.Point(1223, 0)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(80, 42)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "מוצרים"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.AliceBlue
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button2.Enabled = False
        Me.Button2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.MediumBlue
        Me.Button2.Location = New System.Drawing.Point(1303, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 42)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "שמור"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button1.Image = My.Resources.Resources.config24
        Me.Button1.Location = New System.Drawing.Point(1378, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(46, 42)
        Me.Button1.TabIndex = 0
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button9.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button9.Location = New System.Drawing.Point(283, 0)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(122, 42)
        Me.Button9.TabIndex = 17
        Me.Button9.Text = "10"
        Me.Button9.UseVisualStyleBackColor = True
        Me.Button9.Visible = False
        '
        'Button8
        '
        Me.Button8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button8.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button8.Location = New System.Drawing.Point(155, 0)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(122, 42)
        Me.Button8.TabIndex = 16
        Me.Button8.Text = "10"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'Button10
        '
        Me.Button10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button10.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button10.Location = New System.Drawing.Point(411, 1)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(122, 42)
        Me.Button10.TabIndex = 18
        Me.Button10.Text = "10"
        Me.Button10.UseVisualStyleBackColor = True
        Me.Button10.Visible = False
        '
        'Button7
        '
        Me.Button7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button7.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button7.Location = New System.Drawing.Point(0, 0)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(70, 42)
        Me.Button7.TabIndex = 5
        Me.Button7.Text = "סגור"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.Silver
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(0, 480)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(1424, 5)
        Me.Splitter1.TabIndex = 3
        Me.Splitter1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel5)
        Me.Panel2.Controls.Add(Me.Splitter2)
        Me.Panel2.Controls.Add(Me.P_top)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 485)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1424, 334)
        Me.Panel2.TabIndex = 4
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(394, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1030, 334)
        Me.Panel5.TabIndex = 17
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 278.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 134.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 155.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.notes_txt, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.L_Small, 3, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.B_harama_m, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.B_harama_L, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.B_harama_T, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.B_araka_L, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.B_araka_T, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.B_omega_T, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.B_tabaout_T, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.B_motot_T, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.B_araka_m, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.B_spirala_T, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.B_omega_L, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.B_omega_m, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.B_tabaout_L, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.B_tabaout_m, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.B_motot_L, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.B_motot_M, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.B_spirala_L, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.B_spirala, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.B_harama, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.B_motot, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.B_araka, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.B_tabaout, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.B_omega, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.B_spirala_M, 3, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.5!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.5!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.5!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.5!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.5!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.5!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1030, 334)
        Me.TableLayoutPanel1.TabIndex = 16
        '
        'notes_txt
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.notes_txt, 3)
        Me.notes_txt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.notes_txt.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.notes_txt.Location = New System.Drawing.Point(158, 291)
        Me.notes_txt.Multiline = True
        Me.notes_txt.Name = "notes_txt"
        Me.notes_txt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.notes_txt.Size = New System.Drawing.Size(869, 40)
        Me.notes_txt.TabIndex = 100
        '
        'L_Small
        '
        Me.L_Small.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.L_Small.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.L_Small.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.L_Small.ForeColor = System.Drawing.Color.DarkGreen
        Me.L_Small.Location = New System.Drawing.Point(3, 291)
        Me.L_Small.Margin = New System.Windows.Forms.Padding(3)
        Me.L_Small.Name = "L_Small"
        Me.L_Small.Padding = New System.Windows.Forms.Padding(2)
        Me.L_Small.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.L_Small.Size = New System.Drawing.Size(149, 40)
        Me.L_Small.TabIndex = 30
        Me.L_Small.Text = " "
        Me.L_Small.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'B_harama_m
        '
        Me.B_harama_m.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.B_harama_m.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_harama_m.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_harama_m.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_harama_m.Location = New System.Drawing.Point(3, 243)
        Me.B_harama_m.Margin = New System.Windows.Forms.Padding(3)
        Me.B_harama_m.Name = "B_harama_m"
        Me.B_harama_m.Padding = New System.Windows.Forms.Padding(2)
        Me.B_harama_m.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.B_harama_m.Size = New System.Drawing.Size(149, 42)
        Me.B_harama_m.TabIndex = 29
        Me.B_harama_m.Text = " "
        Me.B_harama_m.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'B_harama_L
        '
        Me.B_harama_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.B_harama_L.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_harama_L.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_harama_L.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_harama_L.Location = New System.Drawing.Point(158, 243)
        Me.B_harama_L.Margin = New System.Windows.Forms.Padding(3)
        Me.B_harama_L.Name = "B_harama_L"
        Me.B_harama_L.Padding = New System.Windows.Forms.Padding(2)
        Me.B_harama_L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.B_harama_L.Size = New System.Drawing.Size(128, 42)
        Me.B_harama_L.TabIndex = 28
        Me.B_harama_L.Text = " "
        Me.B_harama_L.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'B_harama_T
        '
        Me.B_harama_T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.B_harama_T.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_harama_T.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_harama_T.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_harama_T.Location = New System.Drawing.Point(292, 243)
        Me.B_harama_T.Margin = New System.Windows.Forms.Padding(3)
        Me.B_harama_T.Name = "B_harama_T"
        Me.B_harama_T.Padding = New System.Windows.Forms.Padding(2)
        Me.B_harama_T.Size = New System.Drawing.Size(457, 42)
        Me.B_harama_T.TabIndex = 27
        Me.B_harama_T.Text = " "
        '
        'B_araka_L
        '
        Me.B_araka_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.B_araka_L.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_araka_L.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_araka_L.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_araka_L.Location = New System.Drawing.Point(158, 195)
        Me.B_araka_L.Margin = New System.Windows.Forms.Padding(3)
        Me.B_araka_L.Name = "B_araka_L"
        Me.B_araka_L.Padding = New System.Windows.Forms.Padding(2)
        Me.B_araka_L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.B_araka_L.Size = New System.Drawing.Size(128, 42)
        Me.B_araka_L.TabIndex = 26
        Me.B_araka_L.Text = " "
        Me.B_araka_L.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'B_araka_T
        '
        Me.B_araka_T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.B_araka_T.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_araka_T.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_araka_T.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_araka_T.Location = New System.Drawing.Point(292, 195)
        Me.B_araka_T.Margin = New System.Windows.Forms.Padding(3)
        Me.B_araka_T.Name = "B_araka_T"
        Me.B_araka_T.Padding = New System.Windows.Forms.Padding(2)
        Me.B_araka_T.Size = New System.Drawing.Size(457, 42)
        Me.B_araka_T.TabIndex = 25
        Me.B_araka_T.Text = " "
        '
        'B_omega_T
        '
        Me.B_omega_T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.B_omega_T.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_omega_T.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_omega_T.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_omega_T.Location = New System.Drawing.Point(292, 147)
        Me.B_omega_T.Margin = New System.Windows.Forms.Padding(3)
        Me.B_omega_T.Name = "B_omega_T"
        Me.B_omega_T.Padding = New System.Windows.Forms.Padding(2)
        Me.B_omega_T.Size = New System.Drawing.Size(457, 42)
        Me.B_omega_T.TabIndex = 24
        Me.B_omega_T.Text = " "
        '
        'B_tabaout_T
        '
        Me.B_tabaout_T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.B_tabaout_T.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_tabaout_T.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_tabaout_T.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_tabaout_T.Location = New System.Drawing.Point(292, 99)
        Me.B_tabaout_T.Margin = New System.Windows.Forms.Padding(3)
        Me.B_tabaout_T.Name = "B_tabaout_T"
        Me.B_tabaout_T.Padding = New System.Windows.Forms.Padding(2)
        Me.B_tabaout_T.Size = New System.Drawing.Size(457, 42)
        Me.B_tabaout_T.TabIndex = 23
        Me.B_tabaout_T.Text = " "
        '
        'B_motot_T
        '
        Me.B_motot_T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.B_motot_T.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_motot_T.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_motot_T.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_motot_T.Location = New System.Drawing.Point(292, 51)
        Me.B_motot_T.Margin = New System.Windows.Forms.Padding(3)
        Me.B_motot_T.Name = "B_motot_T"
        Me.B_motot_T.Padding = New System.Windows.Forms.Padding(2)
        Me.B_motot_T.Size = New System.Drawing.Size(457, 42)
        Me.B_motot_T.TabIndex = 22
        Me.B_motot_T.Text = " "
        '
        'B_araka_m
        '
        Me.B_araka_m.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.B_araka_m.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_araka_m.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_araka_m.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_araka_m.Location = New System.Drawing.Point(3, 195)
        Me.B_araka_m.Margin = New System.Windows.Forms.Padding(3)
        Me.B_araka_m.Name = "B_araka_m"
        Me.B_araka_m.Padding = New System.Windows.Forms.Padding(2)
        Me.B_araka_m.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.B_araka_m.Size = New System.Drawing.Size(149, 42)
        Me.B_araka_m.TabIndex = 20
        Me.B_araka_m.Text = " "
        Me.B_araka_m.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'B_spirala_T
        '
        Me.B_spirala_T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.B_spirala_T.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_spirala_T.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_spirala_T.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_spirala_T.Location = New System.Drawing.Point(292, 3)
        Me.B_spirala_T.Margin = New System.Windows.Forms.Padding(3)
        Me.B_spirala_T.Name = "B_spirala_T"
        Me.B_spirala_T.Padding = New System.Windows.Forms.Padding(2)
        Me.B_spirala_T.Size = New System.Drawing.Size(457, 42)
        Me.B_spirala_T.TabIndex = 21
        Me.B_spirala_T.Text = " "
        '
        'B_omega_L
        '
        Me.B_omega_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.B_omega_L.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_omega_L.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_omega_L.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_omega_L.Location = New System.Drawing.Point(158, 147)
        Me.B_omega_L.Margin = New System.Windows.Forms.Padding(3)
        Me.B_omega_L.Name = "B_omega_L"
        Me.B_omega_L.Padding = New System.Windows.Forms.Padding(2)
        Me.B_omega_L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.B_omega_L.Size = New System.Drawing.Size(128, 42)
        Me.B_omega_L.TabIndex = 20
        Me.B_omega_L.Text = " "
        Me.B_omega_L.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'B_omega_m
        '
        Me.B_omega_m.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.B_omega_m.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_omega_m.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_omega_m.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_omega_m.Location = New System.Drawing.Point(3, 147)
        Me.B_omega_m.Margin = New System.Windows.Forms.Padding(3)
        Me.B_omega_m.Name = "B_omega_m"
        Me.B_omega_m.Padding = New System.Windows.Forms.Padding(2)
        Me.B_omega_m.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.B_omega_m.Size = New System.Drawing.Size(149, 42)
        Me.B_omega_m.TabIndex = 20
        Me.B_omega_m.Text = " "
        Me.B_omega_m.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'B_tabaout_L
        '
        Me.B_tabaout_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.B_tabaout_L.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_tabaout_L.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_tabaout_L.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_tabaout_L.Location = New System.Drawing.Point(158, 99)
        Me.B_tabaout_L.Margin = New System.Windows.Forms.Padding(3)
        Me.B_tabaout_L.Name = "B_tabaout_L"
        Me.B_tabaout_L.Padding = New System.Windows.Forms.Padding(2)
        Me.B_tabaout_L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.B_tabaout_L.Size = New System.Drawing.Size(128, 42)
        Me.B_tabaout_L.TabIndex = 20
        Me.B_tabaout_L.Text = " "
        Me.B_tabaout_L.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'B_tabaout_m
        '
        Me.B_tabaout_m.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.B_tabaout_m.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_tabaout_m.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_tabaout_m.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_tabaout_m.Location = New System.Drawing.Point(3, 99)
        Me.B_tabaout_m.Margin = New System.Windows.Forms.Padding(3)
        Me.B_tabaout_m.Name = "B_tabaout_m"
        Me.B_tabaout_m.Padding = New System.Windows.Forms.Padding(2)
        Me.B_tabaout_m.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.B_tabaout_m.Size = New System.Drawing.Size(149, 42)
        Me.B_tabaout_m.TabIndex = 20
        Me.B_tabaout_m.Text = " "
        Me.B_tabaout_m.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'B_motot_L
        '
        Me.B_motot_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.B_motot_L.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_motot_L.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_motot_L.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_motot_L.Location = New System.Drawing.Point(158, 51)
        Me.B_motot_L.Margin = New System.Windows.Forms.Padding(3)
        Me.B_motot_L.Name = "B_motot_L"
        Me.B_motot_L.Padding = New System.Windows.Forms.Padding(2)
        Me.B_motot_L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.B_motot_L.Size = New System.Drawing.Size(128, 42)
        Me.B_motot_L.TabIndex = 20
        Me.B_motot_L.Text = " "
        Me.B_motot_L.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'B_motot_M
        '
        Me.B_motot_M.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.B_motot_M.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_motot_M.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_motot_M.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_motot_M.Location = New System.Drawing.Point(3, 51)
        Me.B_motot_M.Margin = New System.Windows.Forms.Padding(3)
        Me.B_motot_M.Name = "B_motot_M"
        Me.B_motot_M.Padding = New System.Windows.Forms.Padding(2)
        Me.B_motot_M.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.B_motot_M.Size = New System.Drawing.Size(149, 42)
        Me.B_motot_M.TabIndex = 20
        Me.B_motot_M.Text = " "
        Me.B_motot_M.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'B_spirala_L
        '
        Me.B_spirala_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.B_spirala_L.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_spirala_L.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_spirala_L.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_spirala_L.Location = New System.Drawing.Point(158, 3)
        Me.B_spirala_L.Margin = New System.Windows.Forms.Padding(3)
        Me.B_spirala_L.Name = "B_spirala_L"
        Me.B_spirala_L.Padding = New System.Windows.Forms.Padding(2)
        Me.B_spirala_L.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.B_spirala_L.Size = New System.Drawing.Size(128, 42)
        Me.B_spirala_L.TabIndex = 20
        Me.B_spirala_L.Text = " "
        Me.B_spirala_L.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'B_spirala
        '
        Me.B_spirala.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B_spirala.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_spirala.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_spirala.Location = New System.Drawing.Point(755, 3)
        Me.B_spirala.Name = "B_spirala"
        Me.B_spirala.Size = New System.Drawing.Size(272, 42)
        Me.B_spirala.TabIndex = 0
        Me.B_spirala.Text = "ספירלה"
        Me.B_spirala.UseVisualStyleBackColor = True
        '
        'B_harama
        '
        Me.B_harama.BackColor = System.Drawing.Color.White
        Me.B_harama.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B_harama.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_harama.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_harama.Location = New System.Drawing.Point(755, 243)
        Me.B_harama.Name = "B_harama"
        Me.B_harama.Size = New System.Drawing.Size(272, 42)
        Me.B_harama.TabIndex = 5
        Me.B_harama.Text = "אוזני הרמה"
        Me.B_harama.UseVisualStyleBackColor = False
        '
        'B_motot
        '
        Me.B_motot.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B_motot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_motot.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_motot.Location = New System.Drawing.Point(755, 51)
        Me.B_motot.Name = "B_motot"
        Me.B_motot.Size = New System.Drawing.Size(272, 42)
        Me.B_motot.TabIndex = 1
        Me.B_motot.Text = "מוטות"
        Me.B_motot.UseVisualStyleBackColor = True
        '
        'B_araka
        '
        Me.B_araka.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B_araka.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_araka.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_araka.Location = New System.Drawing.Point(755, 195)
        Me.B_araka.Name = "B_araka"
        Me.B_araka.Size = New System.Drawing.Size(272, 42)
        Me.B_araka.TabIndex = 4
        Me.B_araka.Text = "ארכה"
        Me.B_araka.UseVisualStyleBackColor = True
        '
        'B_tabaout
        '
        Me.B_tabaout.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B_tabaout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_tabaout.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_tabaout.Location = New System.Drawing.Point(755, 99)
        Me.B_tabaout.Name = "B_tabaout"
        Me.B_tabaout.Size = New System.Drawing.Size(272, 42)
        Me.B_tabaout.TabIndex = 2
        Me.B_tabaout.Text = "טבעות"
        Me.B_tabaout.UseVisualStyleBackColor = True
        '
        'B_omega
        '
        Me.B_omega.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B_omega.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_omega.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_omega.Location = New System.Drawing.Point(755, 147)
        Me.B_omega.Name = "B_omega"
        Me.B_omega.Size = New System.Drawing.Size(272, 42)
        Me.B_omega.TabIndex = 3
        Me.B_omega.Text = "צינור אומגה"
        Me.B_omega.UseVisualStyleBackColor = True
        '
        'B_spirala_M
        '
        Me.B_spirala_M.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.B_spirala_M.Dock = System.Windows.Forms.DockStyle.Fill
        Me.B_spirala_M.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.B_spirala_M.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.B_spirala_M.Location = New System.Drawing.Point(3, 3)
        Me.B_spirala_M.Margin = New System.Windows.Forms.Padding(3)
        Me.B_spirala_M.Name = "B_spirala_M"
        Me.B_spirala_M.Padding = New System.Windows.Forms.Padding(2)
        Me.B_spirala_M.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.B_spirala_M.Size = New System.Drawing.Size(149, 42)
        Me.B_spirala_M.TabIndex = 16
        Me.B_spirala_M.Text = " "
        Me.B_spirala_M.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Splitter2
        '
        Me.Splitter2.BackColor = System.Drawing.Color.Silver
        Me.Splitter2.Location = New System.Drawing.Point(389, 0)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(5, 334)
        Me.Splitter2.TabIndex = 9
        Me.Splitter2.TabStop = False
        '
        'P_top
        '
        Me.P_top.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.P_top.Cursor = System.Windows.Forms.Cursors.Hand
        Me.P_top.Dock = System.Windows.Forms.DockStyle.Left
        Me.P_top.Location = New System.Drawing.Point(0, 0)
        Me.P_top.Name = "P_top"
        Me.P_top.Size = New System.Drawing.Size(389, 334)
        Me.P_top.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.P_top.TabIndex = 8
        Me.P_top.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.TextBox1)
        Me.Panel3.Controls.Add(Me.cnt_places)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1424, 40)
        Me.Panel3.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(193, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(110, 27)
        Me.Label9.TabIndex = 13
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label10.Location = New System.Drawing.Point(284, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(61, 23)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "שורה"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(348, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(122, 27)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "חדש"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label8.Location = New System.Drawing.Point(456, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 23)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "הזמנה"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 15.75!)
        Me.TextBox1.Location = New System.Drawing.Point(875, 4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(463, 32)
        Me.TextBox1.TabIndex = 5
        '
        'cnt_places
        '
        Me.cnt_places.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cnt_places.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cnt_places.Location = New System.Drawing.Point(748, 4)
        Me.cnt_places.Maximum = New Decimal(New Integer() {9000000, 0, 0, 0})
        Me.cnt_places.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.cnt_places.Name = "cnt_places"
        Me.cnt_places.Size = New System.Drawing.Size(81, 32)
        Me.cnt_places.TabIndex = 2
        Me.cnt_places.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(12, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(76, 27)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "/"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label6.Location = New System.Drawing.Point(62, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 23)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "אובייקט שמור"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(518, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(140, 27)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "0"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label3.Location = New System.Drawing.Point(650, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 23)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "משקל לכמות"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label2.Location = New System.Drawing.Point(1312, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 23)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "שם קלונס"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label1.Location = New System.Drawing.Point(774, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 23)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "כמות"
        '
        'Klonas_edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1424, 861)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Klonas_edit"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "קלונסאות"
        Me.Panel4.ResumeLayout(False)
        CType(Me.P_frt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.P_top, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.cnt_places, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
