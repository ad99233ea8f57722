<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Update_products_in_orders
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
        ProgressBar1 = New ProgressBar()
        Label1 = New Label()
        Label2 = New Label()
        Button1 = New Button()
        Button2 = New Button()
        SuspendLayout()
        ' 
        ' ProgressBar1
        ' 
        ProgressBar1.Location = New Point(13, 14)
        ProgressBar1.Margin = New Padding(4, 5, 4, 5)
        ProgressBar1.Name = "ProgressBar1"
        ProgressBar1.Size = New Size(801, 48)
        ProgressBar1.TabIndex = 0
        ' 
        ' Label1
        ' 
        Label1.Location = New Point(13, 67)
        Label1.Margin = New Padding(4, 0, 4, 0)
        Label1.Name = "Label1"
        Label1.Size = New Size(360, 35)
        Label1.TabIndex = 1
        Label1.Text = "Label1"
        ' 
        ' Label2
        ' 
        Label2.Location = New Point(13, 102)
        Label2.Margin = New Padding(4, 0, 4, 0)
        Label2.Name = "Label2"
        Label2.Size = New Size(360, 35)
        Label2.TabIndex = 2
        Label2.Text = "Label2"
        ' 
        ' Button1
        ' 
        Button1.Location = New Point(17, 140)
        Button1.Name = "Button1"
        Button1.Size = New Size(112, 41)
        Button1.TabIndex = 3
        Button1.Text = "CLOSE"
        Button1.UseVisualStyleBackColor = True
        ' 
        ' Button2
        ' 
        Button2.Location = New Point(135, 140)
        Button2.Name = "Button2"
        Button2.Size = New Size(112, 41)
        Button2.TabIndex = 4
        Button2.Text = "GO"
        Button2.UseVisualStyleBackColor = True
        ' 
        ' Update_products_in_orders
        ' 
        AutoScaleDimensions = New SizeF(9F, 20F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(832, 192)
        Controls.Add(Button2)
        Controls.Add(Button1)
        Controls.Add(Label2)
        Controls.Add(Label1)
        Controls.Add(ProgressBar1)
        Font = New Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(177))
        Margin = New Padding(4, 5, 4, 5)
        Name = "Update_products_in_orders"
        Text = "Update_products_in_orders"
        ResumeLayout(False)
    End Sub

    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
End Class
