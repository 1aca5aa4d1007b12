' Turns the form into an image in two independent ways. CaptureScreen copies on-screen pixels into
' a bitmap it returns, while SaveCapturedFormImage renders the form itself and lets the user save
' the result to disk. Neither method calls the other, and they share no state.
Imports System.Data.SqlClient
Imports System.Management
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports Excel = Microsoft.Office.Interop.Excel
Imports DevExpress.XtraGrid.Views.Grid
Imports Stimulsoft.Report

Partial Public Class Frm_repapadd
    Inherits System.Windows.Forms.Form

    Private Shared Function CaptureScreen(SomeForm As System.Windows.Forms.Form) As Bitmap
        Dim BMP As New Bitmap(SomeForm.Width, SomeForm.Height)
        Using g As Graphics = Graphics.FromImage(BMP)
            ' Copies screen pixels from the form's current screen location, so whatever is
            ' visible there, other windows included, lands in the image.
            Dim origin As Point = If(SomeForm.Parent Is Nothing, SomeForm.Location, SomeForm.Parent.PointToScreen(SomeForm.Location))
            ' A top-level form's Location is already in screen coordinates, but a hosted form's
            ' Location is relative to its parent, hence the PointToScreen conversion.
            g.CopyFromScreen(origin, New Point(0, 0), SomeForm.Size)
        End Using

        ' Only the Graphics is disposed here; the caller owns the returned bitmap and must dispose
        ' it.
        Return BMP
    End Function

    Private Sub SaveCapturedFormImage()
        ' 1. Capture the current form image
        Using bmp As New Bitmap(Me.Width, Me.Height)
        ' DrawToBitmap paints the form's own controls, so overlapping windows never appear, unlike
        ' CaptureScreen.
        Me.DrawToBitmap(bmp, New Rectangle(0, 0, Me.Width, Me.Height))

        ' 2. Configure Save Dialog
        Using saveDialog As New SaveFileDialog()
            saveDialog.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            saveDialog.Title = "Save the Captured Form Image"
            saveDialog.DefaultExt = "png"
            saveDialog.AddExtension = True

            ' 3. Show Dialog and Save
            If saveDialog.ShowDialog() = DialogResult.OK Then
                Dim fileName As String = saveDialog.FileName
                ' The format follows the chosen extension: a name like "report.gif" matches
                ' neither test and is written as PNG.
                Dim format As System.Drawing.Imaging.ImageFormat = System.Drawing.Imaging.ImageFormat.Png

                If fileName.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
                    format = System.Drawing.Imaging.ImageFormat.Jpeg
                ElseIf fileName.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    format = System.Drawing.Imaging.ImageFormat.Bmp
                End If

                bmp.Save(fileName, format)
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        End Using
    End Sub

End Class
