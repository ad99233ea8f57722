<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImageViewer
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ImageCanvas1 = New EvleLin.ImageCanvas_Pro()
        Me.flpTools = New System.Windows.Forms.FlowLayoutPanel()
        Me.flpActions = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnToolSelect = New System.Windows.Forms.Button()
        Me.btnToolPan = New System.Windows.Forms.Button()
        Me.btnToolPen = New System.Windows.Forms.Button()
        Me.btnToolLine = New System.Windows.Forms.Button()
        Me.btnToolArrow = New System.Windows.Forms.Button()
        Me.btnToolRect = New System.Windows.Forms.Button()
        Me.btnToolEllipse = New System.Windows.Forms.Button()
        Me.btnToolText = New System.Windows.Forms.Button()
        Me.btnToolMeasure = New System.Windows.Forms.Button()
        Me.btnToolCalibrate = New System.Windows.Forms.Button()
        Me.btnUndo = New System.Windows.Forms.Button()
        Me.btnRedo = New System.Windows.Forms.Button()
        Me.btnGrid = New System.Windows.Forms.Button()
        Me.btnSnap = New System.Windows.Forms.Button()
        Me.btnFit = New System.Windows.Forms.Button()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnRotateCW = New System.Windows.Forms.Button()
        Me.btnRotateCCW = New System.Windows.Forms.Button()
        Me.lblStroke = New System.Windows.Forms.Label()
        Me.nudStrokeWidth = New System.Windows.Forms.NumericUpDown()
        Me.btnStrokeColor = New System.Windows.Forms.Button()
        Me.lblText = New System.Windows.Forms.Label()
        Me.cmbFont = New System.Windows.Forms.ComboBox()
        Me.nudTextSize = New System.Windows.Forms.NumericUpDown()
        Me.btnTextColor = New System.Windows.Forms.Button()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1160, 52)
        Me.Panel1.TabIndex = 0
        Me.Panel1.Controls.Add(Me.flpTools)
        '
        'Panel2
        '
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 605)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1160, 66)
        Me.Panel2.TabIndex = 1
        Me.Panel2.Controls.Add(Me.flpActions)
        '
        'flpTools
        '
        Me.flpTools.AutoScroll = True
        Me.flpTools.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpTools.Location = New System.Drawing.Point(0, 0)
        Me.flpTools.Name = "flpTools"
        Me.flpTools.Padding = New System.Windows.Forms.Padding(4)
        Me.flpTools.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.flpTools.Size = New System.Drawing.Size(1160, 52)
        Me.flpTools.TabIndex = 100
        Me.flpTools.WrapContents = False
        Me.flpTools.Controls.Add(Me.btnToolSelect)
        Me.flpTools.Controls.Add(Me.btnToolPan)
        Me.flpTools.Controls.Add(Me.btnToolPen)
        Me.flpTools.Controls.Add(Me.btnToolLine)
        Me.flpTools.Controls.Add(Me.btnToolArrow)
        Me.flpTools.Controls.Add(Me.btnToolRect)
        Me.flpTools.Controls.Add(Me.btnToolEllipse)
        Me.flpTools.Controls.Add(Me.btnToolText)
        Me.flpTools.Controls.Add(Me.btnToolMeasure)
        Me.flpTools.Controls.Add(Me.btnToolCalibrate)
        '
        'btnToolSelect
        '
        Me.btnToolSelect.AutoSize = True
        Me.btnToolSelect.Name = "btnToolSelect"
        Me.btnToolSelect.Size = New System.Drawing.Size(80, 40)
        Me.btnToolSelect.TabIndex = 101
        Me.btnToolSelect.Text = "Select"
        Me.btnToolSelect.UseVisualStyleBackColor = True
        '
        'btnToolPan
        '
        Me.btnToolPan.AutoSize = True
        Me.btnToolPan.Name = "btnToolPan"
        Me.btnToolPan.Size = New System.Drawing.Size(80, 40)
        Me.btnToolPan.TabIndex = 102
        Me.btnToolPan.Text = "Pan"
        Me.btnToolPan.UseVisualStyleBackColor = True
        '
        'btnToolPen
        '
        Me.btnToolPen.AutoSize = True
        Me.btnToolPen.Name = "btnToolPen"
        Me.btnToolPen.Size = New System.Drawing.Size(80, 40)
        Me.btnToolPen.TabIndex = 103
        Me.btnToolPen.Text = "Pen"
        Me.btnToolPen.UseVisualStyleBackColor = True
        '
        'btnToolLine
        '
        Me.btnToolLine.AutoSize = True
        Me.btnToolLine.Name = "btnToolLine"
        Me.btnToolLine.Size = New System.Drawing.Size(80, 40)
        Me.btnToolLine.TabIndex = 104
        Me.btnToolLine.Text = "Line"
        Me.btnToolLine.UseVisualStyleBackColor = True
        '
        'btnToolArrow
        '
        Me.btnToolArrow.AutoSize = True
        Me.btnToolArrow.Name = "btnToolArrow"
        Me.btnToolArrow.Size = New System.Drawing.Size(80, 40)
        Me.btnToolArrow.TabIndex = 105
        Me.btnToolArrow.Text = "Arrow"
        Me.btnToolArrow.UseVisualStyleBackColor = True
        '
        'btnToolRect
        '
        Me.btnToolRect.AutoSize = True
        Me.btnToolRect.Name = "btnToolRect"
        Me.btnToolRect.Size = New System.Drawing.Size(80, 40)
        Me.btnToolRect.TabIndex = 106
        Me.btnToolRect.Text = "Rect"
        Me.btnToolRect.UseVisualStyleBackColor = True
        '
        'btnToolEllipse
        '
        Me.btnToolEllipse.AutoSize = True
        Me.btnToolEllipse.Name = "btnToolEllipse"
        Me.btnToolEllipse.Size = New System.Drawing.Size(80, 40)
        Me.btnToolEllipse.TabIndex = 107
        Me.btnToolEllipse.Text = "Ellipse"
        Me.btnToolEllipse.UseVisualStyleBackColor = True
        '
        'btnToolText
        '
        Me.btnToolText.AutoSize = True
        Me.btnToolText.Name = "btnToolText"
        Me.btnToolText.Size = New System.Drawing.Size(80, 40)
        Me.btnToolText.TabIndex = 108
        Me.btnToolText.Text = "Text"
        Me.btnToolText.UseVisualStyleBackColor = True
        '
        'btnToolMeasure
        '
        Me.btnToolMeasure.AutoSize = True
        Me.btnToolMeasure.Name = "btnToolMeasure"
        Me.btnToolMeasure.Size = New System.Drawing.Size(90, 40)
        Me.btnToolMeasure.TabIndex = 109
        Me.btnToolMeasure.Text = "Measure"
        Me.btnToolMeasure.UseVisualStyleBackColor = True
        '
        'btnToolCalibrate
        '
        Me.btnToolCalibrate.AutoSize = True
        Me.btnToolCalibrate.Name = "btnToolCalibrate"
        Me.btnToolCalibrate.Size = New System.Drawing.Size(90, 40)
        Me.btnToolCalibrate.TabIndex = 110
        Me.btnToolCalibrate.Text = "Calibrate"
        Me.btnToolCalibrate.UseVisualStyleBackColor = True
        '
        'flpActions
        '
        Me.flpActions.AutoScroll = True
        Me.flpActions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpActions.Location = New System.Drawing.Point(0, 0)
        Me.flpActions.Name = "flpActions"
        Me.flpActions.Padding = New System.Windows.Forms.Padding(4)
        Me.flpActions.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.flpActions.Size = New System.Drawing.Size(1160, 66)
        Me.flpActions.TabIndex = 200
        Me.flpActions.WrapContents = False
        Me.flpActions.Controls.Add(Me.btnUndo)
        Me.flpActions.Controls.Add(Me.btnRedo)
        Me.flpActions.Controls.Add(Me.btnGrid)
        Me.flpActions.Controls.Add(Me.btnSnap)
        Me.flpActions.Controls.Add(Me.lblStroke)
        Me.flpActions.Controls.Add(Me.nudStrokeWidth)
        Me.flpActions.Controls.Add(Me.btnStrokeColor)
        Me.flpActions.Controls.Add(Me.lblText)
        Me.flpActions.Controls.Add(Me.cmbFont)
        Me.flpActions.Controls.Add(Me.nudTextSize)
        Me.flpActions.Controls.Add(Me.btnTextColor)
        Me.flpActions.Controls.Add(Me.btnFit)
        Me.flpActions.Controls.Add(Me.btnCopy)
        Me.flpActions.Controls.Add(Me.btnSave)
        Me.flpActions.Controls.Add(Me.btnRotateCCW)
        Me.flpActions.Controls.Add(Me.btnRotateCW)
        '
        'btnUndo
        '
        Me.btnUndo.AutoSize = True
        Me.btnUndo.Name = "btnUndo"
        Me.btnUndo.Size = New System.Drawing.Size(80, 44)
        Me.btnUndo.TabIndex = 201
        Me.btnUndo.Text = "Undo"
        Me.btnUndo.UseVisualStyleBackColor = True
        '
        'btnRedo
        '
        Me.btnRedo.AutoSize = True
        Me.btnRedo.Name = "btnRedo"
        Me.btnRedo.Size = New System.Drawing.Size(80, 44)
        Me.btnRedo.TabIndex = 202
        Me.btnRedo.Text = "Redo"
        Me.btnRedo.UseVisualStyleBackColor = True
        '
        'lblStroke
        '
        Me.lblStroke.AutoSize = True
        Me.lblStroke.Margin = New System.Windows.Forms.Padding(12, 14, 6, 0)
        Me.lblStroke.Name = "lblStroke"
        Me.lblStroke.Size = New System.Drawing.Size(44, 13)
        Me.lblStroke.TabIndex = 209
        Me.lblStroke.Text = "Stroke:"
        '
        'nudStrokeWidth
        '
        Me.nudStrokeWidth.DecimalPlaces = 1
        Me.nudStrokeWidth.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nudStrokeWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudStrokeWidth.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudStrokeWidth.Name = "nudStrokeWidth"
        Me.nudStrokeWidth.Size = New System.Drawing.Size(70, 20)
        Me.nudStrokeWidth.TabIndex = 210
        Me.nudStrokeWidth.Value = New Decimal(New Integer() {20, 0, 0, 65536})
        '
        'btnStrokeColor
        '
        Me.btnStrokeColor.AutoSize = True
        Me.btnStrokeColor.Name = "btnStrokeColor"
        Me.btnStrokeColor.Size = New System.Drawing.Size(74, 44)
        Me.btnStrokeColor.TabIndex = 211
        Me.btnStrokeColor.Text = "Color"
        Me.btnStrokeColor.UseVisualStyleBackColor = True
        '
        'lblText
        '
        Me.lblText.AutoSize = True
        Me.lblText.Margin = New System.Windows.Forms.Padding(12, 14, 6, 0)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(31, 13)
        Me.lblText.TabIndex = 212
        Me.lblText.Text = "Text:"
        '
        'cmbFont
        '
        Me.cmbFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFont.Name = "cmbFont"
        Me.cmbFont.Size = New System.Drawing.Size(140, 21)
        Me.cmbFont.TabIndex = 213
        '
        'nudTextSize
        '
        Me.nudTextSize.DecimalPlaces = 0
        Me.nudTextSize.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTextSize.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudTextSize.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudTextSize.Name = "nudTextSize"
        Me.nudTextSize.Size = New System.Drawing.Size(60, 20)
        Me.nudTextSize.TabIndex = 214
        Me.nudTextSize.Value = New Decimal(New Integer() {18, 0, 0, 0})
        '
        'btnTextColor
        '
        Me.btnTextColor.AutoSize = True
        Me.btnTextColor.Name = "btnTextColor"
        Me.btnTextColor.Size = New System.Drawing.Size(92, 44)
        Me.btnTextColor.TabIndex = 215
        Me.btnTextColor.Text = "Text Color"
        Me.btnTextColor.UseVisualStyleBackColor = True
        '
        'btnGrid
        '
        Me.btnGrid.AutoSize = True
        Me.btnGrid.Name = "btnGrid"
        Me.btnGrid.Size = New System.Drawing.Size(80, 44)
        Me.btnGrid.TabIndex = 203
        Me.btnGrid.Text = "Grid"
        Me.btnGrid.UseVisualStyleBackColor = True
        '
        'btnSnap
        '
        Me.btnSnap.AutoSize = True
        Me.btnSnap.Name = "btnSnap"
        Me.btnSnap.Size = New System.Drawing.Size(90, 44)
        Me.btnSnap.TabIndex = 204
        Me.btnSnap.Text = "Snap"
        Me.btnSnap.UseVisualStyleBackColor = True
        '
        'btnFit
        '
        Me.btnFit.AutoSize = True
        Me.btnFit.Name = "btnFit"
        Me.btnFit.Size = New System.Drawing.Size(80, 44)
        Me.btnFit.TabIndex = 205
        Me.btnFit.Text = "Fit"
        Me.btnFit.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        Me.btnCopy.AutoSize = True
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(80, 44)
        Me.btnCopy.TabIndex = 206
        Me.btnCopy.Text = "Copy"
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.AutoSize = True
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 44)
        Me.btnSave.TabIndex = 207
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnRotateCCW
        '
        Me.btnRotateCCW.AutoSize = True
        Me.btnRotateCCW.Name = "btnRotateCCW"
        Me.btnRotateCCW.Size = New System.Drawing.Size(110, 44)
        Me.btnRotateCCW.TabIndex = 208
        Me.btnRotateCCW.Text = "Rotate CCW"
        Me.btnRotateCCW.UseVisualStyleBackColor = True
        '
        'btnRotateCW
        '
        Me.btnRotateCW.AutoSize = True
        Me.btnRotateCW.Name = "btnRotateCW"
        Me.btnRotateCW.Size = New System.Drawing.Size(100, 44)
        Me.btnRotateCW.TabIndex = 209
        Me.btnRotateCW.Text = "Rotate CW"
        Me.btnRotateCW.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 52)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1160, 553)
        Me.Panel3.TabIndex = 2
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.ImageCanvas1)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1108, 553)
        Me.Panel5.TabIndex = 1
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Button6)
        Me.Panel4.Controls.Add(Me.Button5)
        Me.Panel4.Controls.Add(Me.Button4)
        Me.Panel4.Controls.Add(Me.Button3)
        Me.Panel4.Controls.Add(Me.Button2)
        Me.Panel4.Controls.Add(Me.Button1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1108, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(52, 553)
        Me.Panel4.TabIndex = 0
        '
        'Button6
        '
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button6.Image = My.Resources.Resources.xcw
        Me.Button6.Location = New System.Drawing.Point(0, 230)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(52, 46)
        Me.Button6.TabIndex = 5
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button5.Image = My.Resources.Resources.xccw
        Me.Button5.Location = New System.Drawing.Point(0, 184)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(52, 46)
        Me.Button5.TabIndex = 4
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button4.Image = My.Resources.Resources.fit
        Me.Button4.Location = New System.Drawing.Point(0, 138)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(52, 46)
        Me.Button4.TabIndex = 3
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button3.Image = My.Resources.Resources.measure
        Me.Button3.Location = New System.Drawing.Point(0, 92)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(52, 46)
        Me.Button3.TabIndex = 2
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button2.Image = My.Resources.Resources.pen
        Me.Button2.Location = New System.Drawing.Point(0, 46)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(52, 46)
        Me.Button2.TabIndex = 1
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button1.Image = My.Resources.Resources.pan
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(52, 46)
        Me.Button1.TabIndex = 0
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ImageCanvas1
        '
        Me.ImageCanvas1.BackColor = System.Drawing.Color.White
        Me.ImageCanvas1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImageCanvas1.GridSizeImg = 25.0!
        Me.ImageCanvas1.ImageBitmap = Nothing
        Me.ImageCanvas1.Location = New System.Drawing.Point(0, 0)
        Me.ImageCanvas1.MaxZoom = 40.0!
        Me.ImageCanvas1.MinZoom = 0.05!
        Me.ImageCanvas1.Mode = EvleLin.ImageCanvas_Pro.ToolMode.SelectTool
        Me.ImageCanvas1.Name = "ImageCanvas1"
        Me.ImageCanvas1.PenColor = System.Drawing.Color.Red
        Me.ImageCanvas1.PenWidth = 2.0!
        Me.ImageCanvas1.PixelsPerUnit = 1.0!
        Me.ImageCanvas1.ShowGrid = False
        Me.ImageCanvas1.Size = New System.Drawing.Size(1108, 553)
        Me.ImageCanvas1.SnapToGrid = False
        Me.ImageCanvas1.TabIndex = 1
        Me.ImageCanvas1.Text = "ImageCanvas_Pro1"
        Me.ImageCanvas1.UnitName = "px"
        '
        'FrmImageViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1160, 671)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FrmImageViewer"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RightToLeftLayout = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "הצגת תמונה"
        Me.Panel3.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents flpTools As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents flpActions As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnToolSelect As System.Windows.Forms.Button
    Friend WithEvents btnToolPan As System.Windows.Forms.Button
    Friend WithEvents btnToolPen As System.Windows.Forms.Button
    Friend WithEvents btnToolLine As System.Windows.Forms.Button
    Friend WithEvents btnToolArrow As System.Windows.Forms.Button
    Friend WithEvents btnToolRect As System.Windows.Forms.Button
    Friend WithEvents btnToolEllipse As System.Windows.Forms.Button
    Friend WithEvents btnToolText As System.Windows.Forms.Button
    Friend WithEvents btnToolMeasure As System.Windows.Forms.Button
    Friend WithEvents btnToolCalibrate As System.Windows.Forms.Button
    Friend WithEvents btnUndo As System.Windows.Forms.Button
    Friend WithEvents btnRedo As System.Windows.Forms.Button
    Friend WithEvents btnGrid As System.Windows.Forms.Button
    Friend WithEvents btnSnap As System.Windows.Forms.Button
    Friend WithEvents btnFit As System.Windows.Forms.Button
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnRotateCW As System.Windows.Forms.Button
    Friend WithEvents btnRotateCCW As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ImageCanvas1 As EvleLin.ImageCanvas_Pro
    Friend WithEvents lblStroke As System.Windows.Forms.Label
    Friend WithEvents nudStrokeWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnStrokeColor As System.Windows.Forms.Button
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents cmbFont As System.Windows.Forms.ComboBox
    Friend WithEvents nudTextSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnTextColor As System.Windows.Forms.Button
End Class
