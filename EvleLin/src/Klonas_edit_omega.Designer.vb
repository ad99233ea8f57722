<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Klonas_edit_omega
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DG = New System.Windows.Forms.DataGridView()
        Me.colQtw = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colKot = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colThickness = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colA01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStartpoint = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colHelixoffset = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDeg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLnthall = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMeshall = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DG2 = New System.Windows.Forms.DataGridView()
        Me.colOrdr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPsia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBarzeltyp = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colKoter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLnth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMesh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        CType(Me.DG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DG2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button2.Location = New System.Drawing.Point(813, 575)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 43)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "ביטול"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button1.Location = New System.Drawing.Point(732, 575)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 43)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "אישור"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(300, 25)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "צינורות"
        '
        'DG
        '
        Me.DG.AllowUserToAddRows = False
        Me.DG.AllowUserToDeleteRows = False
        Me.DG.AllowUserToResizeRows = False
        Me.DG.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DG.BackgroundColor = System.Drawing.Color.White
        Me.DG.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colQtw, Me.colKot, Me.colThickness, Me.colA01, Me.colStartpoint, Me.colHelixoffset, Me.colDeg, Me.colLnthall, Me.colMeshall})
        Me.DG.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.DG.Location = New System.Drawing.Point(12, 37)
        Me.DG.MultiSelect = False
        Me.DG.Name = "DG"
        Me.DG.RowHeadersVisible = False
        Me.DG.RowTemplate.Height = 30
        Me.DG.Size = New System.Drawing.Size(876, 190)
        Me.DG.TabIndex = 0
        '
        'colQtw
        '
        Me.colQtw.DataPropertyName = "qtw"
        Me.colQtw.HeaderText = "כמות"
        Me.colQtw.Name = "colQtw"
        Me.colQtw.Width = 70
        '
        'colKot
        '
        Me.colKot.DataPropertyName = "kot"
        Me.colKot.HeaderText = "קוטר"
        Me.colKot.Name = "colKot"
        Me.colKot.Width = 70
        '
        'colThickness
        '
        Me.colThickness.DataPropertyName = "thickness"
        Me.colThickness.HeaderText = "עובי"
        Me.colThickness.Name = "colThickness"
        Me.colThickness.Width = 70
        '
        'colA01
        '
        Me.colA01.DataPropertyName = "A01"
        Me.colA01.HeaderText = "אורך"
        Me.colA01.Name = "colA01"
        Me.colA01.Width = 80
        '
        'colStartpoint
        '
        Me.colStartpoint.DataPropertyName = "startpoint"
        Me.colStartpoint.HeaderText = "נקודת התחלה"
        Me.colStartpoint.Name = "colStartpoint"
        Me.colStartpoint.Width = 90
        '
        'colHelixoffset
        '
        Me.colHelixoffset.DataPropertyName = "helixoffset"
        Me.colHelixoffset.HeaderText = "מרחק מהספירלה"
        Me.colHelixoffset.Name = "colHelixoffset"
        Me.colHelixoffset.Width = 90
        '
        'colDeg
        '
        Me.colDeg.DataPropertyName = "deg"
        Me.colDeg.HeaderText = "זוויות"
        Me.colDeg.Name = "colDeg"
        Me.colDeg.Width = 150
        '
        'colLnthall
        '
        Me.colLnthall.DataPropertyName = "steelbars_lnthall"
        Me.colLnthall.DefaultCellStyle.Format = "0.##"
        Me.colLnthall.HeaderText = "אורך תמיכות"
        Me.colLnthall.Name = "colLnthall"
        Me.colLnthall.ReadOnly = True
        Me.colLnthall.Width = 110
        '
        'colMeshall
        '
        Me.colMeshall.DataPropertyName = "steelbars_meshall"
        Me.colMeshall.DefaultCellStyle.Format = "0.###"
        Me.colMeshall.HeaderText = "משקל תמיכות"
        Me.colMeshall.Name = "colMeshall"
        Me.colMeshall.ReadOnly = True
        Me.colMeshall.Width = 110
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button3.Location = New System.Drawing.Point(12, 233)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(130, 36)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "הוסף צינור"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button4.Location = New System.Drawing.Point(148, 233)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(130, 36)
        Me.Button4.TabIndex = 2
        Me.Button4.Text = "מחק צינור"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 283)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(400, 25)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "מקומות תמיכה (לצינור המסומן)"
        '
        'DG2
        '
        Me.DG2.AllowUserToAddRows = False
        Me.DG2.AllowUserToDeleteRows = False
        Me.DG2.AllowUserToResizeRows = False
        Me.DG2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DG2.BackgroundColor = System.Drawing.Color.White
        Me.DG2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DG2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colOrdr, Me.colPsia, Me.colBarzeltyp, Me.colKoter, Me.colLnth, Me.colMesh})
        Me.DG2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.DG2.Location = New System.Drawing.Point(12, 311)
        Me.DG2.MultiSelect = False
        Me.DG2.Name = "DG2"
        Me.DG2.RowHeadersVisible = False
        Me.DG2.RowTemplate.Height = 30
        Me.DG2.Size = New System.Drawing.Size(876, 210)
        Me.DG2.TabIndex = 3
        '
        'colOrdr
        '
        Me.colOrdr.DataPropertyName = "ordr"
        Me.colOrdr.HeaderText = "ש'"
        Me.colOrdr.Name = "colOrdr"
        Me.colOrdr.ReadOnly = True
        Me.colOrdr.Width = 50
        '
        'colPsia
        '
        Me.colPsia.DataPropertyName = "psia"
        Me.colPsia.HeaderText = "פסיעה"
        Me.colPsia.Name = "colPsia"
        Me.colPsia.Width = 100
        '
        'colBarzeltyp
        '
        Me.colBarzeltyp.DataPropertyName = "barzeltyp"
        Me.colBarzeltyp.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.DropDownButton
        Me.colBarzeltyp.HeaderText = "סוג"
        Me.colBarzeltyp.Name = "colBarzeltyp"
        Me.colBarzeltyp.Width = 110
        '
        'colKoter
        '
        Me.colKoter.DataPropertyName = "koter"
        Me.colKoter.HeaderText = "קוטר"
        Me.colKoter.Name = "colKoter"
        Me.colKoter.Width = 80
        '
        'colLnth
        '
        Me.colLnth.DataPropertyName = "lnth"
        Me.colLnth.DefaultCellStyle.Format = "0.###"
        Me.colLnth.HeaderText = "אורך (m)"
        Me.colLnth.Name = "colLnth"
        Me.colLnth.Width = 100
        '
        'colMesh
        '
        Me.colMesh.DataPropertyName = "mesh"
        Me.colMesh.DefaultCellStyle.Format = "0.###"
        Me.colMesh.HeaderText = "משקל"
        Me.colMesh.Name = "colMesh"
        Me.colMesh.ReadOnly = True
        Me.colMesh.Width = 100
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button5.Location = New System.Drawing.Point(12, 527)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(130, 36)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "הוסף מקום"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button6.Location = New System.Drawing.Point(148, 527)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(130, 36)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "מחק מקום"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 585)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 23)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "משקל"
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.MediumBlue
        Me.Label5.Location = New System.Drawing.Point(88, 584)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 25)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "0"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Klonas_edit_omega
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(900, 630)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.DG2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.DG)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Name = "Klonas_edit_omega"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "צינור אומגה"
        CType(Me.DG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DG2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents DG As DataGridView
    Friend WithEvents colQtw As DataGridViewTextBoxColumn
    Friend WithEvents colKot As DataGridViewTextBoxColumn
    Friend WithEvents colThickness As DataGridViewTextBoxColumn
    Friend WithEvents colA01 As DataGridViewTextBoxColumn
    Friend WithEvents colStartpoint As DataGridViewTextBoxColumn
    Friend WithEvents colHelixoffset As DataGridViewTextBoxColumn
    Friend WithEvents colDeg As DataGridViewTextBoxColumn
    Friend WithEvents colLnthall As DataGridViewTextBoxColumn
    Friend WithEvents colMeshall As DataGridViewTextBoxColumn
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents DG2 As DataGridView
    Friend WithEvents colOrdr As DataGridViewTextBoxColumn
    Friend WithEvents colPsia As DataGridViewTextBoxColumn
    Friend WithEvents colBarzeltyp As DataGridViewComboBoxColumn
    Friend WithEvents colKoter As DataGridViewTextBoxColumn
    Friend WithEvents colLnth As DataGridViewTextBoxColumn
    Friend WithEvents colMesh As DataGridViewTextBoxColumn
    Friend WithEvents Button5 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents Label5 As Label
End Class
