' Turns the form into an image in two independent ways: CaptureScreen copies a fixed screen region
' into a bitmap sized like the given form, while SaveCapturedFormImage renders this form itself
' and writes it to a file the user picks. They share no state and neither calls the other.
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Management
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports VB = Microsoft.VisualBasic
Imports Stimulsoft.Report

Partial Public Class Frm_reparadd
    Inherits System.Windows.Forms.Form

    Private Shared Function CaptureScreen(ByVal SomeForm As Form) As Bitmap
        Dim CapturedBmp As Bitmap
        CapturedBmp = New Bitmap(SomeForm.Width, SomeForm.Height)
        Using g As Graphics = Graphics.FromImage(CapturedBmp)
            ' The source corner is the fixed screen point 129,110 rather than the form's location,
            ' so the pixels taken are whatever is shown there.
            g.CopyFromScreen(New Point(129, 110), New Point(0, 0), SomeForm.Size)
        End Using
        ' The caller owns the returned bitmap and must dispose it.
        Return CapturedBmp
    End Function


    Private Sub SaveCapturedFormImage()
        Using bmp As New Bitmap(Me.Width, Me.Height)
        ' The form paints itself into the bitmap, so windows lying over it are not captured.
        Me.DrawToBitmap(bmp, New Rectangle(0, 0, Me.Width, Me.Height))

        Using sfd As New SaveFileDialog()
            sfd.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            sfd.Title = "Save the Captured Form Image"
            sfd.DefaultExt = "png"
            sfd.AddExtension = True
            ' If the user cancels, nothing is written, and both Using blocks still dispose the
            ' dialog and the bitmap.
            If sfd.ShowDialog() = DialogResult.OK Then
                Dim fileName As String = sfd.FileName
                ' Stays PNG unless the name ends in ".jpg" or ".bmp" in any case; ".jpeg" still
                ' gets PNG data.
                Dim format As Imaging.ImageFormat = Imaging.ImageFormat.Png

                ' Determine format based on file extension
                If fileName.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
                    format = Imaging.ImageFormat.Jpeg
                ElseIf fileName.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    format = Imaging.ImageFormat.Bmp
                End If

                ' A failed write throws out of this method before the success message is shown.
                bmp.Save(fileName, format)
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        End Using
    End Sub


End Class
