Imports System.Drawing.Imaging

Partial Public Class Frm_repapreduce
    Inherits System.Windows.Forms.Form

    Private Shared Function CaptureScreen(ByVal SomeForm As Form) As Bitmap
        Dim ScreenImage As New Bitmap(SomeForm.Width, SomeForm.Height)
        Using gg As Graphics = Graphics.FromImage(ScreenImage)
            ' Copies a form-sized area from fixed screen point (129, 110) wherever the form sits,
            ' including any windows lying over that area.
            gg.CopyFromScreen(New Point(129, 110), Point.Empty, SomeForm.Size)
        End Using

        Return ScreenImage

    End Function
    Private Sub SaveCapturedFormImage()
        Dim formImage As New Bitmap(Me.Width, Me.Height)
        ' Renders the form itself, so windows overlapping it are not captured.
        Me.DrawToBitmap(formImage, New Rectangle(0, 0, Me.Width, Me.Height))
        Using saveDialog As SaveFileDialog = New SaveFileDialog
            saveDialog.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            saveDialog.Title = "Save the Captured Form Image"
            saveDialog.DefaultExt = "png"
            saveDialog.AddExtension = True
            If saveDialog.ShowDialog() = DialogResult.OK Then
                Dim fileName = saveDialog.FileName
                Dim imageFormat As ImageFormat = ImageFormat.Png
                ' Case-sensitive check: any other ending, such as ".JPG" or ".jpeg", is saved as
                ' PNG data.
                If fileName.EndsWith(".jpg") Then
                    imageFormat = ImageFormat.Jpeg
                ElseIf fileName.EndsWith(".bmp") Then
                    imageFormat = ImageFormat.Bmp
                End If
                formImage.Save(fileName, imageFormat)
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using

    End Sub

End Class
