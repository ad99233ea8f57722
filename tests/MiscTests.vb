Imports System.Reflection
Imports System.Windows.Forms

Namespace EvleLin.Tests

    <Collection("WinForms")>
    Public Class MiscTests

        <Fact>
        Public Sub AboutShowsTheProgramsNameAndVersion()
            Dim asm As Assembly = GetType(Global.EvleLin.aboutapp).Assembly
            Using f As New Global.EvleLin.aboutapp()
                f.Show()
                ' The title, or the assembly's name where it carries no title.
                Dim title As String = asm.GetCustomAttribute(Of AssemblyTitleAttribute)()?.Title
                Assert.Equal(If(String.IsNullOrEmpty(title), asm.GetName().Name, title), f.LblName.Text)
                Assert.Contains(asm.GetName().Version.ToString(), f.LblVersion.Text)
            End Using
        End Sub

        <Fact>
        Public Sub InfoPageShowsTheTextOfItsHtml()
            Using f As New Global.EvleLin.View_HtmlFile()
                f.txt = "<html><head><style>p {color:red}</style></head><body><h1>תנאי שימוש</h1><p>סעיף 1 &amp; 2</p></body></html>"
                f.Show()
                Application.DoEvents()
                Assert.Equal("תנאי שימוש" & vbNewLine & "סעיף 1 & 2", f.TextView.Text)
            End Using
        End Sub

    End Class

End Namespace
