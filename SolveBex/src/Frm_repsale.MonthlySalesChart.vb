' Builds this report window's yearly sales chart and saves a picture of the form.
' GenChartMonthlysales opens the shared connection that myDatabasetype selects. It then runs one
' summed query per month for the year in TxtSaleyear and the current branch, and places each total
' as one point in that month's own chart series. The print button goes through PrintData to
' SaveCapturedFormImage, which renders the form to a bitmap and writes it to a file the user
' picks. The shared myConn, myCmd and mySqldr are reused for all twelve queries, so each reader is
' closed before the next query runs.
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.IO
Imports DevExpress.XtraCharts
Imports System.Globalization
Imports System.Drawing.Imaging

Partial Public Class Frm_repsale
    Inherits System.Windows.Forms.Form

#Region "Chart"
    '------------------------------กราฟยอดขายรายเดือน------------------
    Private Sub GenChartMonthlysales()
        ' A blank year leaves the chart untouched and opens no connection.
        If Trim(TxtSaleyear.Text).Length = 0 Then Exit Sub
        Select Case myDatabasetype 'Check DataType , 0=Access, 1=SqlServer,2=MySqlServer
            Case 0 'Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 'SqlServer
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2 'MySqlServer
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim StrSql As String = ""
        Dim I As Integer = 0
        '--------
        Dim Sdate As Date
        Dim Edate As Date
        Dim LastDayOfMonth As Integer
        Dim Grandtotal As Decimal
        Dim SaleMonth As String()
        Dim sYear As Integer
        Dim eYear As Integer
        Dim BranchParam As Object
        '-------

        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                ' Closing first lets the shared connection be reopened with myStrConn even if an
                ' earlier call left it open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '-----------------------
            sYear = TxtSaleyear.Text
            eYear = TxtSaleyear.Text
            ' A year above 2500 is read as a Buddhist Era year, so 2567 becomes 2024.
            If sYear > 2500 Then sYear = sYear - 543
            If eYear > 2500 Then eYear = eYear - 543
            For I = 0 To 11

                ' ParseExact with the invariant culture reads the dd/MM/yyyy text the same under
                ' any system locale. For I = 1 in 2024 the range is 01/02/2024 to 29/02/2024.
                Sdate = Date.ParseExact("01/" & (I + 1).ToString("00") & "/" & CStr(sYear).ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
                LastDayOfMonth = Date.DaysInMonth(eYear, I + 1)
                If I + 1 = 2 Then
                    If Date.IsLeapYear(eYear) Then
                        LastDayOfMonth = 29
                    End If
                End If
                Edate = Date.ParseExact(LastDayOfMonth.ToString & "/" & (I + 1).ToString("00") & "/" & CStr(eYear).ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)

                Grandtotal = 0
                StrSql = "Select Sum(Totalall) As Grandtotal From Salehead "
                ' Both date bounds go through SeekDate and are placed directly in the SQL text.
                ' Only the branch number is passed as a parameter, and only sales with status 'X'
                ' are summed.
                StrSql &= " Where Days Between " & SeekDate(Sdate.Date) & " And " & SeekDate(Edate.Date) & " "
                ' Access takes the positional ? placeholder, while SQL Server and MySQL take the
                ' named @BranchNo. It is the only parameter, so position and name both match.
                StrSql &= " And Salestatus ='X' And BranchNo=" & If(myDatabasetype = 0, "?", "@BranchNo") & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = StrSql
                    .Connection = myConn
                    ' Clearing keeps parameters from earlier months from piling up on the reused
                    ' command.
                    .Parameters.Clear()
                End With
                BranchParam = myCmd.CreateParameter()
                BranchParam.ParameterName = "@BranchNo"
                BranchParam.Value = myBranchNo
                myCmd.Parameters.Add(BranchParam)

                mySqldr = myCmd.ExecuteReader
                ' Sum returns one row, which holds DBNull when no sale matches; that case is
                ' charted as 0.
                Call mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Grandtotal")) Then Grandtotal = mySqldr.Item("Grandtotal") Else Grandtotal = 0
                End If
                mySqldr.Close()
                If myLanguage = "TH" Then
                    SaleMonth = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
                Else
                    SaleMonth = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
                End If

                '----------------Genchart---------
                ChartMonthlysales.Series(I).Points.Clear()
                ChartMonthlysales.Series(I).ArgumentScaleType = ScaleType.Qualitative
                ChartMonthlysales.Series(I).ValueScaleType = ScaleType.Numerical
                ChartMonthlysales.Series(I).Points.Add(New SeriesPoint(SaleMonth(I), Convert.ToDouble(Grandtotal)))
            Next
            myConn.Close()
        Catch ex As Exception
            ' A failure ends the loop, so the months after the failing one keep their previous
            ' points.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            ' This runs after both success and failure; closing an already closed connection is
            ' allowed.
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnPrintSaleyear_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrintSaleyear.Click
        ' Printing here saves an image of the form rather than sending anything to a printer.
        Call PrintData()
    End Sub

    Private Sub PrintData()
        SaveCapturedFormImage()
    End Sub
#End Region

    ''' <summary>
    ''' Copies a screen area the size of SomeForm, starting at the fixed screen point (129,110)
    ''' rather than the form's own position, into a new bitmap that the caller must dispose.
    ''' </summary>
    Private Shared Function CaptureScreen(ByVal SomeForm As Form) As Bitmap
        Dim FormBitmap As New Bitmap(SomeForm.Width, SomeForm.Height)
        Using Path As Graphics = Graphics.FromImage(FormBitmap)
            Path.CopyFromScreen(New Point(129, 110), New Point(0, 0), SomeForm.Size)
        End Using
        Return FormBitmap
    End Function

    ''' <summary>
    ''' DrawToBitmap paints the form's own controls, so windows overlapping it on screen do not
    ''' appear. The outer Using disposes the bitmap whether the dialog is saved or cancelled.
    ''' </summary>
    Private Sub SaveCapturedFormImage()
        ' Create a Bitmap of the same size as the current form
        Using formBitmap As New Bitmap(Me.Width, Me.Height)

        ' Draw the form onto the Bitmap
        Me.DrawToBitmap(formBitmap, New Rectangle(0, 0, Me.Width, Me.Height))

        ' Open a SaveFileDialog to let the user choose where to save the image
        Using saveDialog As New SaveFileDialog
            With saveDialog
                .Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
                .Title = "Save the Captured Form Image"
                .DefaultExt = "png"
                .AddExtension = True
            End With

            If saveDialog.ShowDialog = DialogResult.OK Then
                ' Save the bitmap to the selected file
                Dim filePath As String = saveDialog.FileName
                Dim saveFormat As ImageFormat = ImageFormat.Png ' Default to PNG
                ' Only the ".jpg" and ".bmp" endings, in any case, change the format. Any other
                ' name is saved as PNG.
                If filePath.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
                    saveFormat = ImageFormat.Jpeg
                ElseIf filePath.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    saveFormat = ImageFormat.Bmp
                End If

                formBitmap.Save(filePath, saveFormat)
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        End Using
    End Sub
End Class
