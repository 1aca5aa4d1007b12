Imports System.Drawing.Imaging

Partial Public Class Frm_repapreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For a top-level form, Location is already in screen coordinates. For a child form, the
    ''' parent converts the location to screen coordinates. The caller owns the returned bitmap and
    ''' must dispose it.
    ''' </summary>
    Private Shared Function CaptureScreen(ByVal SomeForm As Form) As Bitmap
        ' The bitmap uses the form's outer Width and Height, matching the Size that is copied
        ' below.
        Dim ScreenImage As New Bitmap(SomeForm.Width, SomeForm.Height)
        Using gg As Graphics = Graphics.FromImage(ScreenImage)
            ' Copies a form-sized area from the form's screen location,
            ' including any windows lying over that area.
            gg.CopyFromScreen(If(SomeForm.Parent Is Nothing, SomeForm.Location, SomeForm.Parent.PointToScreen(SomeForm.Location)), Point.Empty, SomeForm.Size)
        End Using

        Return ScreenImage

    End Function
    Private Sub SaveCapturedFormImage()
        ' The Using block disposes the bitmap whether the user saves or cancels.
        Using formImage As New Bitmap(Me.Width, Me.Height)
        ' Renders the form itself, so windows overlapping it are not captured.
        Me.DrawToBitmap(formImage, New Rectangle(0, 0, Me.Width, Me.Height))
        Using saveDialog As SaveFileDialog = New SaveFileDialog
            saveDialog.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            saveDialog.Title = "Save the Captured Form Image"
            saveDialog.DefaultExt = "png"
            saveDialog.AddExtension = True
            ' On Cancel nothing is written and no message appears.
            If saveDialog.ShowDialog() = DialogResult.OK Then
                Dim fileName = saveDialog.FileName
                ' PNG is the default, so "report.JPG" becomes Jpeg through the case-insensitive
                ' check.
                Dim imageFormat As ImageFormat = ImageFormat.Png
                ' Case-insensitive check: any other ending is saved as
                ' PNG data.
                If fileName.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) OrElse fileName.EndsWith(".jpeg", StringComparison.OrdinalIgnoreCase) Then
                    imageFormat = ImageFormat.Jpeg
                ElseIf fileName.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    imageFormat = ImageFormat.Bmp
                End If
                ' A failed save throws here, so the success message below is skipped.
                formImage.Save(fileName, imageFormat)
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        End Using

    End Sub

End Class
