<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ctl_ListView_List_OrdersInbox
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.flpListBox = New FlowLayoutPanel()
        Me.SuspendLayout()
        '
        'flpListBox
        '
        Me.flpListBox.AutoScroll = True
        Me.flpListBox.BackColor = Color.White
        Me.flpListBox.Dock = DockStyle.Fill
        Me.flpListBox.FlowDirection = FlowDirection.TopDown
        Me.flpListBox.Location = New Point(0, 0)
        Me.flpListBox.Margin = New Padding(0)
        Me.flpListBox.Name = "flpListBox"
        Me.flpListBox.Size = New Size(150, 150)
        Me.flpListBox.TabIndex = 1
        Me.flpListBox.WrapContents = False
        '
        'Ctl_ListView_List_Customers
        '
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.Controls.Add(Me.flpListBox)
        Me.Name = "Ctl_ListView_List_Customers"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents flpListBox As FlowLayoutPanel
End Class
