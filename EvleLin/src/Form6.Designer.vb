<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form6
    Inherits System.Windows.Forms.Form

    'Form おーバーライドしてコンポーネントの一覧をクリーンアップします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlTools = New System.Windows.Forms.Panel()
        Me.chkAlignGuides = New System.Windows.Forms.CheckBox()
        Me.numThickness = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnCircle = New System.Windows.Forms.Button()
        Me.btnRect = New System.Windows.Forms.Button()
        Me.btnLine = New System.Windows.Forms.Button()
        Me.btnFree = New System.Windows.Forms.Button()
        Me.picCanvas = New System.Windows.Forms.PictureBox()
        Me.pnlTools.SuspendLayout()
        CType(Me.numThickness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCanvas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTools
        '
        Me.pnlTools.Controls.Add(Me.chkAlignGuides)
        Me.pnlTools.Controls.Add(Me.numThickness)
        Me.pnlTools.Controls.Add(Me.Label1)
        Me.pnlTools.Controls.Add(Me.btnClear)
        Me.pnlTools.Controls.Add(Me.btnCircle)
        Me.pnlTools.Controls.Add(Me.btnRect)
        Me.pnlTools.Controls.Add(Me.btnLine)
        Me.pnlTools.Controls.Add(Me.btnFree)
        Me.pnlTools.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTools.Location = New System.Drawing.Point(0, 0)
        Me.pnlTools.Name = "pnlTools"
        Me.pnlTools.Size = New System.Drawing.Size(800, 40)
        Me.pnlTools.TabIndex = 0
        '
        'chkAlignGuides
        '
        Me.chkAlignGuides.AutoSize = True
        Me.chkAlignGuides.Location = New System.Drawing.Point(500, 3)
        Me.chkAlignGuides.Name = "chkAlignGuides"
        Me.chkAlignGuides.Size = New System.Drawing.Size(95, 17)
        Me.chkAlignGuides.TabIndex = 7
        Me.chkAlignGuides.Text = "Align to guides"
        Me.chkAlignGuides.UseVisualStyleBackColor = True
        Me.chkAlignGuides.Visible = False
        '
        'numThickness
        '
        Me.numThickness.Dock = System.Windows.Forms.DockStyle.Left
        Me.numThickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.numThickness.Location = New System.Drawing.Point(434, 0)
        Me.numThickness.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.numThickness.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numThickness.Name = "numThickness"
        Me.numThickness.Size = New System.Drawing.Size(60, 31)
        Me.numThickness.TabIndex = 6
        Me.numThickness.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Location = New System.Drawing.Point(375, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 40)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Thickness"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnClear
        '
        Me.btnClear.AutoSize = True
        Me.btnClear.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnClear.Location = New System.Drawing.Point(300, 0)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(75, 40)
        Me.btnClear.TabIndex = 4
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnCircle
        '
        Me.btnCircle.AutoSize = True
        Me.btnCircle.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnCircle.Location = New System.Drawing.Point(225, 0)
        Me.btnCircle.Name = "btnCircle"
        Me.btnCircle.Size = New System.Drawing.Size(75, 40)
        Me.btnCircle.TabIndex = 3
        Me.btnCircle.Text = "Circle"
        Me.btnCircle.UseVisualStyleBackColor = True
        '
        'btnRect
        '
        Me.btnRect.AutoSize = True
        Me.btnRect.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnRect.Location = New System.Drawing.Point(150, 0)
        Me.btnRect.Name = "btnRect"
        Me.btnRect.Size = New System.Drawing.Size(75, 40)
        Me.btnRect.TabIndex = 2
        Me.btnRect.Text = "Rectangle"
        Me.btnRect.UseVisualStyleBackColor = True
        '
        'btnLine
        '
        Me.btnLine.AutoSize = True
        Me.btnLine.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnLine.Location = New System.Drawing.Point(75, 0)
        Me.btnLine.Name = "btnLine"
        Me.btnLine.Size = New System.Drawing.Size(75, 40)
        Me.btnLine.TabIndex = 1
        Me.btnLine.Text = "Line"
        Me.btnLine.UseVisualStyleBackColor = True
        '
        'btnFree
        '
        Me.btnFree.AutoSize = True
        Me.btnFree.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnFree.Location = New System.Drawing.Point(0, 0)
        Me.btnFree.Name = "btnFree"
        Me.btnFree.Size = New System.Drawing.Size(75, 40)
        Me.btnFree.TabIndex = 0
        Me.btnFree.Text = "Free Draw"
        Me.btnFree.UseVisualStyleBackColor = True
        '
        'picCanvas
        '
        Me.picCanvas.BackColor = System.Drawing.Color.White
        Me.picCanvas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCanvas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picCanvas.Location = New System.Drawing.Point(0, 40)
        Me.picCanvas.Name = "picCanvas"
        Me.picCanvas.Size = New System.Drawing.Size(800, 410)
        Me.picCanvas.TabIndex = 1
        Me.picCanvas.TabStop = False
        '
        'Form6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.picCanvas)
        Me.Controls.Add(Me.pnlTools)
        Me.Name = "Form6"
        Me.Text = "Form6"
        Me.pnlTools.ResumeLayout(False)
        Me.pnlTools.PerformLayout()
        CType(Me.numThickness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCanvas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlTools As Panel
    Friend WithEvents btnClear As Button
    Friend WithEvents btnCircle As Button
    Friend WithEvents btnRect As Button
    Friend WithEvents btnLine As Button
    Friend WithEvents btnFree As Button
    Friend WithEvents picCanvas As PictureBox
    Friend WithEvents numThickness As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents chkAlignGuides As CheckBox
End Class
