' Declares the controls of a Windows Forms form as the designer-generated part of a partial class:
' MetroSet labels, switches and combo boxes, a save dialog, a plain label, a bordered label, a
' grid with an image column, and four context menus made of menu items and separators. Every
' control field is declared WithEvents, so Handles clauses in the other partial part bind to
' whatever instance gets assigned to the field. Nothing here creates, lays out or links the
' controls; the fields only hold references.
Imports MetroSet_UI
Imports MetroSet_UI.Controls
Imports GatewayClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Add_newOrder_DGV
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new control to any WithEvents field detaches handlers from the old instance and
    ''' attaches them to the new one, so reassigning at runtime keeps Handles wiring intact.
    ''' </summary>
    Friend WithEvents MetroSetLabel8 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetSwitch2 As MetroSet_UI.Controls.MetroSetSwitch
    Friend WithEvents MetroSetLabel10 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetSwitch1 As MetroSet_UI.Controls.MetroSetSwitch
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' PRGRS is a standard WinForms Label rather than a MetroSet one, so MetroSet styling does not
    ''' apply to it.
    ''' </summary>
    Friend WithEvents PRGRS As System.Windows.Forms.Label
    ''' <summary>
    ''' LNc uses an unqualified type name that resolves only because this class sits inside the
    ''' EvleLin namespace. Moving the class out of it means qualifying the name the way
    ''' Ctl_buttonBorder3 is.
    ''' </summary>
    Friend WithEvents LNc As Ctl_LabelBorder
    Friend WithEvents MetroSetLabel9 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents DataGridView1 As DataGridView
    ''' <summary>
    ''' Keeping the image column as a field lets code reach it directly instead of looking it up by
    ''' name in DataGridView1.Columns.
    ''' </summary>
    Friend WithEvents IMG As DataGridViewImageColumn
    Friend WithEvents MetroSetLabel11 As MetroSet_UI.Controls.MetroSetLabel
    Friend WithEvents MetroSetComboBox1 As MetroSet_UI.Controls.MetroSetComboBox
    Friend WithEvents MetroSetLabel12 As MetroSet_UI.Controls.MetroSetLabel
    ''' <summary>
    ''' Field order does not decide which items belong to which menu; membership and display order
    ''' come only from each strip's Items collection.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents MetroSetComboBox2 As MetroSet_UI.Controls.MetroSetComboBox
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip3 As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem9 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem11 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem13 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As ToolStripMenuItem
    ''' <summary>
    ''' Separator numbering is out of sequence here, which has no effect because declaration order
    ''' does not set menu order.
    ''' </summary>
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem15 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem17 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip4 As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem19 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem20 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem21 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem24 As ToolStripMenuItem

    'סקהוף הזמנות

    'מחירון
    'סך הכל
    ' mihiron

End Class
