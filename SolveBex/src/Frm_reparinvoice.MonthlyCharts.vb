' Builds two twelve-month charts for the year typed in TxtYear: one counts Arinvoicehead rows per
' month, the other sums their Totalall per month. Both procedures open the shared myConn/myCmd
' pair for the chosen database type, run one query per month on the shared reader mySqldr, and put
' each month's value into its own chart series. The print button instead renders the form into a
' bitmap and saves it as an image file chosen by the user.
Imports System.Drawing.Printing
Imports DevComponents.DotNetBar
Imports System.IO
Imports DevExpress.XtraCharts

Partial Public Class Frm_reparinvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills ChartMonthlycount, one series per month. Series(0) to Series(11) must already exist on
    ''' the chart, because the month index i is used as the series index.
    ''' </summary>
    Private Sub GenChartMonthlycount()
        ' A blank year ends the call before any connection is made, so the chart keeps whatever it
        ' showed before.
        If Trim(TxtYear.Text).Length = 0 Then Exit Sub
        
        ' 0 picks OLE DB, 1 SQL Server and 2 MySQL; any other value leaves myConn and myCmd as
        ' they were from the last call.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim sSql As String = ""

        Dim i As Integer = 0

        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                ' The connection object may be reused from an earlier call, so an open one is
                ' closed before its connection string is set again.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim fromyear, tillyear As Integer
            Dim fromdate, tilldate As Date
            Dim lastdayofmonth As Integer
            ' A non-numeric year makes CInt throw, and the Catch block reports it before any
            ' series is filled.
            fromyear = CInt(txtyear.Text)
            tillyear = CInt(txtyear.Text)
            ' A year above 2500 is reduced by 543, so 2567 becomes 2024; smaller values are used
            ' as they are.
            If fromyear > 2500 Then
                fromyear = fromyear - 543
            End If
            If tillyear > 2500 Then
                tillyear = tillyear - 543
            End If
            ' Each pass covers one whole month. For 2024 and i = 1 the range is 01/02/2024 to
            ' 29/02/2024, which Between includes at both ends.
            For i = 0 To 11
                fromdate = Date.ParseExact("01/" & (i + 1).ToString("00") & "/" & fromyear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                lastdayofmonth = Date.DaysInMonth(tillyear, i + 1)
                If i + 1 = 2 Then
                    If Date.IsLeapYear(tillyear) Then
                        lastdayofmonth = 29
                    End If
                End If
                ' The date is built as text and parsed with InvariantCulture, so the workstation's
                ' regional date settings do not change the result.
                tilldate = Date.ParseExact(lastdayofmonth.ToString & "/" & (i + 1).ToString("00") & "/" & tillyear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                Dim amt As Decimal = 0
                sSql = "Select Count(Docno) As Countdocno From Arinvoicehead "
                ' The SeekDate results are inserted straight into the SQL text; no parameters are
                ' used.
                sSql &= " Where Docday Between " & SeekDate(fromdate.Date) & " And " & SeekDate(tilldate.Date) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = sSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                ' When Read finds no row, amt stays 0, so the month is still plotted.
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Countdocno")) Then
                        amt = mySqldr.Item("Countdocno")
                    Else
                        amt = 0
                    End If
                End If
                ' The reader must be closed before the next month's ExecuteReader on the same
                ' connection.
                mySqldr.Close()

                Dim montharr() As String
                ' Month labels are in Thai only when myLanguage is exactly "TH"; every other value
                ' gets English abbreviations.
                If myLanguage = "TH" Then
                    montharr = New String() {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
                Else
                    montharr = New String() {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
                End If
                With ChartMonthlycount.Series(i)
                    ' Clearing first makes a repeat run replace the month's point instead of
                    ' adding a second one.
                    .Points.Clear()
                    .ArgumentScaleType = ScaleType.Qualitative
                    .ValueScaleType = ScaleType.Numerical
                    .Points.Add(New SeriesPoint(montharr(i), New [Double]() {System.Convert.ToDouble(amt)}))
                End With
            Next

            myConn.Close()

        Catch ex As Exception
            ' An error stops the loop, so months after the failing one keep their old points.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Works like GenChartMonthlycount but sums Totalall per month into ChartMonthlyamount.
    ''' </summary>
    Private Sub GenChartMonthlyamount()
        If Trim(TxtYear.Text).Length = 0 Then Exit Sub

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim sSql As String = ""

        Dim i As Integer = 0

        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim fromyear, tillyear As Integer
            Dim fromdate, tilldate As Date
            Dim lastdayofmonth As Integer
            fromyear = CInt(txtyear.Text)
            tillyear = CInt(txtyear.Text)
            If fromyear > 2500 Then
                fromyear = fromyear - 543
            End If
            If tillyear > 2500 Then
                tillyear = tillyear - 543
            End If
            For i = 0 To 11
                fromdate = Date.ParseExact("01/" & (i + 1).ToString("00") & "/" & fromyear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                lastdayofmonth = Date.DaysInMonth(tillyear, i + 1)
                If i + 1 = 2 Then
                    If Date.IsLeapYear(tillyear) Then
                        lastdayofmonth = 29
                    End If
                End If
                tilldate = Date.ParseExact(lastdayofmonth.ToString & "/" & (i + 1).ToString("00") & "/" & tillyear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                Dim amt As Decimal = 0
                ' SUM over a month with no invoices gives NULL, and the DBNull check below turns
                ' it into 0.
                sSql = "Select Sum(Totalall) As Totalalls From Arinvoicehead "
                sSql &= " Where Docday Between " & SeekDate(fromdate.Date) & " And " & SeekDate(tilldate.Date) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = sSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Totalalls")) Then
                        ' The sum is stored in a Decimal and converted to Double only when the
                        ' chart point is built.
                        amt = mySqldr.Item("Totalalls")
                    Else
                        amt = 0
                    End If
                End If
                mySqldr.Close()

                Dim montharr() As String
                If myLanguage = "TH" Then
                    montharr = New String() {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
                Else
                    montharr = New String() {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
                End If
                With ChartMonthlyamount.Series(i)
                    .Points.Clear()
                    .ArgumentScaleType = ScaleType.Qualitative
                    .ValueScaleType = ScaleType.Numerical
                    .Points.Add(New SeriesPoint(montharr(i), New [Double]() {System.Convert.ToDouble(amt)}))
                End With
            Next

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The Print button does not send anything to a printer; it leads through PrintData to saving
    ''' the form as an image file.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        PrintData()
    End Sub
    Private Sub PrintData()
        SaveCapturedFormImage()
    End Sub
    ''' <summary>
    ''' Copies a screen area the size of the form, starting at the fixed screen point (129, 110), so
    ''' the result does not follow where the form actually sits.
    ''' </summary>
    Private Shared Function CaptureScreen(ByVal SomeForm As Form) As Bitmap
        ' Create a new bitmap.
        Dim bmpScreenshot As New Bitmap(SomeForm.Width, SomeForm.Height)

        ' Draw the screenshot into our bitmap.
        Using g As Graphics = Graphics.FromImage(bmpScreenshot)
            g.CopyFromScreen(New Point(129, 81 + 29), Point.Empty, SomeForm.Size)
        End Using

        Return bmpScreenshot
    End Function
    ' Method to save captured form image to a file
    Private Sub SaveCapturedFormImage()
        ' Capture the form
        Using capturedImage As Bitmap = New Bitmap(Me.Width, Me.Height)
        ' DrawToBitmap renders the form's controls, including the charts, into the bitmap even
        ' where other windows cover the form on screen.
        Me.DrawToBitmap(capturedImage, New Rectangle(0, 0, Me.Width, Me.Height))

        ' Save the captured image
        Using saveFileDialog As New SaveFileDialog()
            saveFileDialog.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            saveFileDialog.Title = "Save the Captured Form Image"
            saveFileDialog.DefaultExt = "png"
            saveFileDialog.AddExtension = True

            ' On Cancel nothing is written, and the outer Using still disposes the bitmap.
            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                Dim filePath As String = saveFileDialog.FileName

                ' Determine the image format from the file extension
                Dim format As System.Drawing.Imaging.ImageFormat = System.Drawing.Imaging.ImageFormat.Png
                ' Only .jpg, .jpeg or .bmp, in any case, choose another format. Every other name
                ' is saved as PNG.
                If filePath.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) OrElse filePath.EndsWith(".jpeg", StringComparison.OrdinalIgnoreCase) Then
                    format = System.Drawing.Imaging.ImageFormat.Jpeg
                ElseIf filePath.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    format = System.Drawing.Imaging.ImageFormat.Bmp
                End If

                ' Save overwrites an existing file at that path; a write error is not caught here.
                capturedImage.Save(filePath, format)
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        End Using
    End Sub
End Class
