' Produces bitmap images of the form in two independent ways. CaptureScreen copies whatever pixels
' are on screen where the form sits. SaveCapturedFormImage has the form render itself, asks the
' user for a file path, and writes the image in a format picked from the extension.
Imports MySql.Data.MySqlClient

Partial Public Class Frm_reparreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The caller owns and must dispose the returned bitmap; because it copies screen pixels, any
    ''' window overlapping the form also appears in it.
    ''' </summary>
    Private Shared Function CaptureScreen(SomeForm As Form) As Bitmap
        Dim CapturedBmp As New Bitmap(SomeForm.Width, SomeForm.Height)
        Using g As Graphics = Graphics.FromImage(CapturedBmp)
            ' Copies from the form's own screen position, so the grabbed area follows the form.
            g.CopyFromScreen(If(SomeForm.Parent Is Nothing, SomeForm.Location, SomeForm.Parent.PointToScreen(SomeForm.Location)), New Point(0, 0), SomeForm.Size)
        End Using
        Return CapturedBmp
    End Function

    Private Sub SaveCapturedFormImage()
        ' The bitmap is disposed when this block ends, after any save has finished.
        Using CapturedBmp As New Bitmap(Width, Height)
        ' Draw the form image into capturedBmp by calling the Form's public 
        ' method: DrawToBitmap.

        Dim bounds As New Rectangle(0, 0, Width, Height)
        DrawToBitmap(CapturedBmp, bounds)
        Using saveFileDialog As New SaveFileDialog()
            saveFileDialog.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            saveFileDialog.Title = "Save the Captured Form Image"
            saveFileDialog.DefaultExt = "png"
            saveFileDialog.AddExtension = True

            ' Cancelling the dialog writes no file and shows no message.
            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                Dim path As String = saveFileDialog.FileName

                Dim formatImage As Imaging.ImageFormat = Imaging.ImageFormat.Png

                ' The match ignores case; any other ending keeps the PNG
                ' default.
                If path.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
                    ' For example, "shot.JPG" is saved as JPEG, while "shot.jpeg" is saved as PNG.
                    formatImage = Imaging.ImageFormat.Jpeg
                ElseIf path.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    formatImage = Imaging.ImageFormat.Bmp
                End If

                CapturedBmp.Save(path, formatImage)

                ' Reached only if Save did not throw.
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        End Using
    End Sub

End Class
