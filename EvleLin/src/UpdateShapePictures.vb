' Lets the user pick two images, each at most 300 by 150 pixels, and shows them in P1 and P2.
' Button1 then writes the chosen ones as Base64 PNG text into the Shapes row whose NID is typed in
' Tzora. Each click handler loads the picked file and rejects oversized or unreadable images with
' a warning. A kept image is a clone, so the file on disk is released. The save step reads the
' picture boxes rather than img1 or img2, so whatever P1 and P2 show is what gets stored.
Imports MetroSet_UI.Forms
Imports System.IO
Imports System.Drawing.Imaging
Public Class UpdateShapePictures
    ''' <summary>
    ''' img1 holds the clone shown in P1 and img2 the clone shown in P2.
    ''' </summary>
    Dim img1, img2 As Image
    Private Sub UpdateShapePictures_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles P1.Click
        Dim FIL As New OpenFileDialog
        FIL.Filter = "Image Files|*.bmp;*.jpg;*.png|Bitmap|*.bmp|JPEG|*.jpg|PNG|*.png"
        If FIL.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            Try
                Dim x1 = Image.FromFile(FIL.FileName)
                ' Either dimension over the limit rejects the image: 301 by 100 is refused, while
                ' 300 by 150 is accepted.
                If x1.Width > 300 Or x1.Height > 150 Then
                    x1.Dispose()
                    MetroSetMessageBox.Show(Me, "גודל קובץ הלוגו שבחרת אינו מתאים" + vbCrLf + "גודל מכסימלי 300X150", "תמונה לא תקינה", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    ' Cloning and then disposing x1 releases the file lock that Image.FromFile
                    ' holds, while the clone stays usable by the picture box.
                    img1 = DirectCast(x1.Clone(), Image)
                    x1.Dispose()
                    P1.Image = img1
                End If
            Catch
                MetroSetMessageBox.Show(Me, "קובץ תמונה שבחרת אינה מתאימה", "תמונה לא תקינה", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub

    Private Sub P2_Click(sender As Object, e As EventArgs) Handles P2.Click
        Dim FIL As New OpenFileDialog
        FIL.Filter = "Image Files|*.bmp;*.jpg;*.png|Bitmap|*.bmp|JPEG|*.jpg|PNG|*.png"
        If FIL.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            Try
                Dim x1 = Image.FromFile(FIL.FileName)
                If x1.Width > 300 Or x1.Height > 150 Then
                    x1.Dispose()
                    MetroSetMessageBox.Show(Me, "גודל קובץ הלוגו שבחרת אינו מתאים" + vbCrLf + "גודל מכסימלי 300X150", "תמונה לא תקינה", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    img2 = DirectCast(x1.Clone(), Image)
                    x1.Dispose()
                    P2.Image = img2
                End If
            Catch
                MetroSetMessageBox.Show(Me, "קובץ תמונה שבחרת אינה מתאימה", "תמונה לא תקינה", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Stops when GetInum gives 0 for Tzora's text; only after this check is the text converted
        ' to Long for the NID key.
        If GetInum(Tzora.Text, False) = 0 Then Exit Sub
        Dim CODE As Long = Tzora.Text
        ' CheckBox4 sends P1 to IMG_Viw and CheckBox1 sends P2 to IMG; an unchecked box leaves its
        ' column untouched.
        If CheckBox4.Checked Then wsxi.W_SaveImageFromBase64ToSQL("Update Shapes set IMG_Viw=@Picture where NID=" & CODE, ConvertPboximagetoBase64String(P1))
        If CheckBox1.Checked Then wsxi.W_SaveImageFromBase64ToSQL("Update Shapes set IMG=@Picture where NID=" & CODE, ConvertPboximagetoBase64String(P2))
        MsgBox("OK")
    End Sub

    ''' <summary>
    ''' Saves the shown image as PNG bytes and then encodes them as Base64; an empty picture box
    ''' yields an empty string, which is still passed on to the update.
    ''' </summary>
    Public Function ConvertPboximagetoBase64String(pb As PictureBox) As String
        If pb.Image IsNot Nothing Then
            Dim ms As New IO.MemoryStream
            Dim roiImage = pb.Image
            roiImage.Save(ms, ImageFormat.Png)
            Dim byteImage = ms.ToArray()
            Return Convert.ToBase64String(byteImage)
        Else
            Return String.Empty
        End If
    End Function

End Class
