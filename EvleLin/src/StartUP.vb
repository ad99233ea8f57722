' Declares the StartUP form's toolstrip menu items, drop-down buttons, separators and progress
' bar, plus private working fields and a Win32 import for reading the machine's internet
' connection state. The controls are WithEvents fields, so event handlers declared with Handles
' clauses bind to whatever instance each field holds. The connection check pairs
' InternetGetConnectedState with the InternetConnectionIsConfigured bit mask, and netstatus and
' netstatusold hold Integer status values.
Imports EvleLin.VB.Net
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports System.Web
Imports System.Threading

Imports PdfiumViewer

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class StartUP
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These are Friend, so any code in the assembly can reach them. Because they are WithEvents,
    ''' assigning a new control to one detaches Handles-bound handlers from the old instance and
    ''' attaches them to the new one.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem57 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem58 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem59 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem60 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem61 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem62 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem63 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem64 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton10 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem65 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem66 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem67 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem68 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem69 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton11 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem70 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem71 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem72 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem73 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem74 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem51 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripMenuItem75 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem76 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem77 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem78 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Dim at class level means Private, so these fields are visible only inside StartUP and its
    ''' other partial files. p is the owner of the message boxes; ser is the key sent beside the
    ''' values Enc'd with it.
    ''' </summary>
    Dim p As New Form
    Dim ser As String = System.Guid.NewGuid.ToString

    Dim pf As ProgressBarFormvb

    ''' <summary>
    ''' Class-level Integer, so it starts at 0 until code assigns it.
    ''' </summary>
    Dim total As Integer
    Dim employeesToMail As DataTable
    Dim AdminEmail As String
    Dim Tmpstat As String

    ''' <summary>
    ''' &amp;H40 is 64, one bit of the flags word that InternetGetConnectedState writes. Test it
    ''' with (flags And InternetConnectionIsConfigured) &lt;&gt; 0; for example, flags &amp;H41
    ''' gives &amp;H40, which is nonzero, so the bit is set.
    ''' </summary>
    Const InternetConnectionIsConfigured As Integer = &H40

    ''' <summary>
    ''' Both are Integer and both start at 0.
    ''' </summary>
    Dim netstatus, netstatusold As Integer

    ''' <summary>
    ''' ByRef passes a pointer, so Windows writes the connection flags into lpdwFlags. dwReserved is
    ''' expected to be 0. A nonzero return value means the call reported a connection.
    ''' </summary>
    Private Declare Function InternetGetConnectedState Lib "wininet.dll" (ByRef lpdwFlags As Int32, ByVal dwReserved As Int32) As Integer
End Class
