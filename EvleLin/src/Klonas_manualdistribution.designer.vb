<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Klonas_manualdistribution
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.c_angel = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Real_cnt = New System.Windows.Forms.Label()
        Me.cnt_places = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.P_top = New System.Windows.Forms.PictureBox()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.L5 = New System.Windows.Forms.CheckBox()
        Me.L4 = New System.Windows.Forms.CheckBox()
        Me.L3 = New System.Windows.Forms.CheckBox()
        Me.L2 = New System.Windows.Forms.CheckBox()
        Me.L1 = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.cnt_places, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.P_top, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 449)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(782, 65)
        Me.Panel1.TabIndex = 0
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.DarkBlue
        Me.Button4.Location = New System.Drawing.Point(604, 6)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(80, 50)
        Me.Button4.TabIndex = 7
        Me.Button4.Text = "איפוס"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(98, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(47, 46)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.DarkBlue
        Me.Button3.Location = New System.Drawing.Point(690, 6)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(80, 50)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "אישור"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.DarkRed
        Me.Button2.Location = New System.Drawing.Point(12, 6)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 50)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "ביטול"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'c_angel
        '
        Me.c_angel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_angel.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.c_angel.ForeColor = System.Drawing.Color.DarkRed
        Me.c_angel.Location = New System.Drawing.Point(118, 9)
        Me.c_angel.Name = "c_angel"
        Me.c_angel.Size = New System.Drawing.Size(100, 23)
        Me.c_angel.TabIndex = 3
        Me.c_angel.Text = "0"
        Me.c_angel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Real_cnt)
        Me.Panel2.Controls.Add(Me.c_angel)
        Me.Panel2.Controls.Add(Me.cnt_places)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(782, 47)
        Me.Panel2.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 23)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Angle Span"
        '
        'Real_cnt
        '
        Me.Real_cnt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Real_cnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Real_cnt.ForeColor = System.Drawing.Color.DarkRed
        Me.Real_cnt.Location = New System.Drawing.Point(465, 9)
        Me.Real_cnt.Name = "Real_cnt"
        Me.Real_cnt.Size = New System.Drawing.Size(100, 23)
        Me.Real_cnt.TabIndex = 2
        Me.Real_cnt.Text = "0"
        '
        'cnt_places
        '
        Me.cnt_places.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cnt_places.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.cnt_places.Location = New System.Drawing.Point(571, 4)
        Me.cnt_places.Name = "cnt_places"
        Me.cnt_places.Size = New System.Drawing.Size(120, 32)
        Me.cnt_places.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label1.Location = New System.Drawing.Point(670, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "מקומות"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.P_top)
        Me.Panel3.Controls.Add(Me.Splitter1)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 47)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(782, 402)
        Me.Panel3.TabIndex = 2
        '
        'P_top
        '
        Me.P_top.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.P_top.Cursor = System.Windows.Forms.Cursors.Default
        Me.P_top.Dock = System.Windows.Forms.DockStyle.Fill
        Me.P_top.Location = New System.Drawing.Point(0, 0)
        Me.P_top.Name = "P_top"
        Me.P_top.Size = New System.Drawing.Size(456, 402)
        Me.P_top.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.P_top.TabIndex = 9
        Me.P_top.TabStop = False
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter1.Location = New System.Drawing.Point(456, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 402)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.L5)
        Me.Panel4.Controls.Add(Me.L4)
        Me.Panel4.Controls.Add(Me.L3)
        Me.Panel4.Controls.Add(Me.L2)
        Me.Panel4.Controls.Add(Me.L1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(459, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(323, 402)
        Me.Panel4.TabIndex = 0
        '
        'L5
        '
        Me.L5.Appearance = System.Windows.Forms.Appearance.Button
        Me.L5.Dock = System.Windows.Forms.DockStyle.Top
        Me.L5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.L5.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold)
        Me.L5.Location = New System.Drawing.Point(0, 228)
        Me.L5.Name = "L5"
        Me.L5.Size = New System.Drawing.Size(323, 57)
        Me.L5.TabIndex = 9
        Me.L5.Text = "CheckBox1"
        Me.L5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.L5.UseVisualStyleBackColor = True
        Me.L5.Visible = False
        '
        'L4
        '
        Me.L4.Appearance = System.Windows.Forms.Appearance.Button
        Me.L4.Dock = System.Windows.Forms.DockStyle.Top
        Me.L4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.L4.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold)
        Me.L4.Location = New System.Drawing.Point(0, 171)
        Me.L4.Name = "L4"
        Me.L4.Size = New System.Drawing.Size(323, 57)
        Me.L4.TabIndex = 8
        Me.L4.Text = "CheckBox1"
        Me.L4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.L4.UseVisualStyleBackColor = True
        Me.L4.Visible = False
        '
        'L3
        '
        Me.L3.Appearance = System.Windows.Forms.Appearance.Button
        Me.L3.Dock = System.Windows.Forms.DockStyle.Top
        Me.L3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold)
        Me.L3.Location = New System.Drawing.Point(0, 114)
        Me.L3.Name = "L3"
        Me.L3.Size = New System.Drawing.Size(323, 57)
        Me.L3.TabIndex = 7
        Me.L3.Text = "CheckBox1"
        Me.L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.L3.UseVisualStyleBackColor = True
        Me.L3.Visible = False
        '
        'L2
        '
        Me.L2.Appearance = System.Windows.Forms.Appearance.Button
        Me.L2.Dock = System.Windows.Forms.DockStyle.Top
        Me.L2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold)
        Me.L2.Location = New System.Drawing.Point(0, 57)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(323, 57)
        Me.L2.TabIndex = 6
        Me.L2.Text = "CheckBox1"
        Me.L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.L2.UseVisualStyleBackColor = True
        Me.L2.Visible = False
        '
        'L1
        '
        Me.L1.Appearance = System.Windows.Forms.Appearance.Button
        Me.L1.Dock = System.Windows.Forms.DockStyle.Top
        Me.L1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold)
        Me.L1.Location = New System.Drawing.Point(0, 0)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(323, 57)
        Me.L1.TabIndex = 5
        Me.L1.Text = "CheckBox1"
        Me.L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.L1.UseVisualStyleBackColor = True
        Me.L1.Visible = False
        '
        'Klonas_manualdistribution
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(782, 514)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Klonas_manualdistribution"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "סידור מוטות בקלונס"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.cnt_places, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.P_top, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents P_top As PictureBox
    Friend WithEvents Splitter1 As Splitter
    Friend WithEvents cnt_places As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents Real_cnt As Label
    Friend WithEvents c_angel As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents L1 As CheckBox
    Friend WithEvents L5 As CheckBox
    Friend WithEvents L4 As CheckBox
    Friend WithEvents L3 As CheckBox
    Friend WithEvents L2 As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button4 As Button
End Class
