Imports System.Net
Imports System.Text.RegularExpressions

''' <summary>
''' Shows an HTML page in the screen: the text in txt when the caller sets it, else the page at
''' URL. Callers set the caption in MetroSetTile1. Where the browser control cannot draw (Mono has
''' no engine for it), the page is fetched and shown as plain text.
''' </summary>
Public Class View_HtmlFile
    Public URL As String = ""
    Public txt As String = ""

    Private Sub View_HtmlFile_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Text = MetroSetTile1.Text
        MetroDefaultSetButton1.Text = TrnsLN("סגור", LN)
        Dim useText As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
        Try
            If txt <> "" Then
                If useText Then ShowAsText(txt) Else WebBrowser1.DocumentText = txt
            ElseIf URL <> "" Then
                If useText Then
                    Using wc As New WebClient With {.Encoding = System.Text.Encoding.UTF8}
                        ShowAsText(wc.DownloadString(URL))
                    End Using
                Else
                    WebBrowser1.Navigate(URL)
                End If
            End If
        Catch ex As Exception
            MetroSet_UI.Forms.MetroSetMessageBox.Show(Me, TrnsLN("לא ניתן להציג את הדף", LN) & vbNewLine & ex.Message, MetroSetTile1.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' The page without its markup: scripts and styles dropped, block ends as new lines, table
    ''' cells apart by tabs, entities decoded.
    ''' </summary>
    Private Sub ShowAsText(html As String)
        Dim s As String = Regex.Replace(html, "<(script|style|head)[^>]*>.*?</\1>", "", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
        s = Regex.Replace(s, "\s*\n\s*", " ")
        s = Regex.Replace(s, "<br\s*/?>|</(p|div|tr|h[1-6]|li|table)>", vbLf, RegexOptions.IgnoreCase)
        s = Regex.Replace(s, "</t[dh]>", vbTab, RegexOptions.IgnoreCase)
        s = WebUtility.HtmlDecode(Regex.Replace(s, "<[^>]+>", ""))
        s = Regex.Replace(s, "[ \t]*\n[ \t\n]*", vbLf).Trim()
        TextView.Text = s.Replace(vbLf, vbNewLine)
        TextView.SelectAll()
        TextView.SelectionAlignment = HorizontalAlignment.Right
        TextView.Select(0, 0)
        WebBrowser1.Visible = False
        TextView.Visible = True
    End Sub

    Private Sub MetroDefaultSetButton1_Click(sender As Object, e As EventArgs) Handles MetroDefaultSetButton1.Click
        Me.Close()
    End Sub
End Class
