' Builds two yearly charts of presale totals for the current branch, and lets the user save a
' picture of the form. One chart covers all presales and the other only those with status '2'.
' Each chart method points the shared connection myConn at myStrConn and walks the twelve months
' of the year typed in TxtSaleyear. For each month it sums Totalall in Presalehead over that
' month's date range and puts the result into the chart series for that month. The shared myCmd
' and mySqldr are reused for every month, so each reader is closed before the next query runs.
Imports System.Data.OleDb
Imports DevExpress.XtraCharts
Partial Public Class Frm_reppresale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills ChartPresaleyear with the total of all presales for each month. The chart needs at
    ''' least twelve series, because month i is drawn as the single point of Series(i).
    ''' </summary>
    Private Sub GenChartSummaryofpresale()
        Dim i As Integer

        Dim mSqlstr As String
        Dim mChkdate As Integer
        Dim mDate1 As DateTime
        Dim mDate2 As DateTime
        Dim mYear As Integer
        Dim mDays As Integer
        Dim mMonthstr() As String
        Dim mIncome As Decimal

        ' A blank year stops the method before any connection is made. Text that is not a number
        ' fails later at CInt, inside the Try, and is shown as a warning.
        If Trim(TxtSaleyear.Text).Length = 0 Then Exit Sub

        ' The provider objects are chosen by myDatabasetype. Any value other than 0, 1 or 2 leaves
        ' whatever myConn and myCmd already held.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        mSqlstr = ""
        i = 0
        Cursor.Current = Cursors.WaitCursor
        Try

            With myConn
                ' The connection is closed first because ConnectionString cannot be changed while
                ' it is open.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            mYear = CInt(TxtSaleyear.Text)
            mChkdate = CInt(TxtSaleyear.Text)
            ' Years above 2500 are taken as Buddhist Era and converted to Gregorian, for example
            ' 2567 becomes 2024. mChkdate gets the same conversion, so both ends of the range use
            ' the same year.
            If mYear > 2500 Then mYear = mYear - 543

            If mChkdate > 2500 Then mChkdate = mChkdate - 543

            For i = 0 To 11

                ' Builds the first day of the month in a fixed format, for example i = 1 and year
                ' 2024 give "01/02/2024".
                mDate1 = DateTime.ParseExact("01" & "/" & (i + 1).ToString("00") & "/" & mYear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                mDays = DateTime.DaysInMonth(mChkdate, i + 1)
                If (i + 1) = 2 AndAlso DateTime.IsLeapYear(mChkdate) Then
                    mDays = 29
                End If
                ' Builds the last day of the month, for example "29/02/2024" for a leap year, so
                ' the range covers the whole month.
                mDate2 = DateTime.ParseExact(mDays.ToString & "/" & (i + 1).ToString("00") & "/" & mChkdate.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

                mIncome = 0
                mSqlstr = "Select Sum(Totalall) As Totalpresale  From Presalehead "
                ' BETWEEN includes both ends, so sales on the first and the last day both count.
                ' SeekDate supplies the date text written into the SQL.
                mSqlstr &= " Where Days Between " & SeekDate(mDate1.Date) & " And " & SeekDate(mDate2.Date) & " "
                ' Single quotes in the branch number are doubled so the value stays inside its SQL
                ' string literal.
                mSqlstr = mSqlstr & " And BranchNo='" & Replace(myBranchNo, "'", "''") & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlstr
                    .Connection = myConn

                    mySqldr = .ExecuteReader
                End With

                ' SUM over no matching rows still returns one row whose value is NULL, so a month
                ' with no sales goes through the DBNull branch and is drawn as 0.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Totalpresale")) Then
                        mIncome = CDec(mySqldr.Item("Totalpresale"))
                    Else
                        mIncome = 0
                    End If
                End If
                ' The reader must be closed before the next month's ExecuteReader runs on the same
                ' connection.
                mySqldr.Close()

                If myLanguage = "TH" Then
                    mMonthstr = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
                Else
                    mMonthstr = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
                End If
                ' Old points are cleared first, so running the method again replaces each month's
                ' bar instead of stacking new points onto it.
                ChartPresaleyear.Series(i).Points.Clear()
                ChartPresaleyear.Series(i).ArgumentScaleType = ScaleType.Qualitative
                ChartPresaleyear.Series(i).ValueScaleType = ScaleType.Numerical
                ChartPresaleyear.Series(i).Points.Add(New SeriesPoint(mMonthstr(i), {CType(mIncome, Double)}))

            Next


            myConn.Close()

        Catch ex As Exception
            ' The loop stops at the first failure. Months drawn before the error stay on the
            ' chart, and the message starts with mErrorMsg.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            ' Close is called here again so the connection is released after an error too. Closing
            ' a connection that is already closed does nothing in ADO.NET.
            myConn.Close()
        End Try


    End Sub
    ''' <summary>
    ''' Same month-by-month process as GenChartSummaryofpresale, but it only counts presales with
    ''' status '2' and draws into ChartPresaleapprove.
    ''' </summary>
    Private Sub GenChartSummaryofpresaleapprove()
        Dim i As Integer

        Dim mSqlstr As String
        Dim mChkdate As Integer
        Dim mDate1 As DateTime
        Dim mDate2 As DateTime
        Dim mYear As Integer
        Dim mDays As Integer
        Dim mMonthstr() As String
        Dim mIncome As Decimal

        If Trim(TxtSaleyear.Text).Length = 0 Then Exit Sub

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        mSqlstr = ""
        i = 0
        Cursor.Current = Cursors.WaitCursor
        Try

            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            mYear = CInt(TxtSaleyear.Text)
            mChkdate = CInt(TxtSaleyear.Text)
            If mYear > 2500 Then mYear = mYear - 543

            If mChkdate > 2500 Then mChkdate = mChkdate - 543

            For i = 0 To 11

                mDate1 = DateTime.ParseExact("01" & "/" & (i + 1).ToString("00") & "/" & mYear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                mDays = DateTime.DaysInMonth(mChkdate, i + 1)
                If (i + 1) = 2 AndAlso DateTime.IsLeapYear(mChkdate) Then
                    mDays = 29
                End If
                mDate2 = DateTime.ParseExact(mDays.ToString & "/" & (i + 1).ToString("00") & "/" & mChkdate.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

                mIncome = 0
                mSqlstr = "Select Sum(Totalall) As Totalpresaleapprove  From Presalehead "
                mSqlstr &= " Where Days Between " & SeekDate(mDate1.Date) & " And " & SeekDate(mDate2.Date) & " "
                ' The extra Presalestatus = '2' condition is the only difference from the query
                ' for all presales.
                mSqlstr = mSqlstr & " And Presalestatus = '2' And BranchNo='" & Replace(myBranchNo, "'", "''") & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlstr
                    .Connection = myConn

                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Totalpresaleapprove")) Then
                        mIncome = CDec(mySqldr.Item("Totalpresaleapprove"))
                    Else
                        mIncome = 0
                    End If
                End If
                mySqldr.Close()

                If myLanguage = "TH" Then
                    mMonthstr = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
                Else
                    mMonthstr = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
                End If
                ChartPresaleapprove.Series(i).Points.Clear()
                ChartPresaleapprove.Series(i).ArgumentScaleType = ScaleType.Qualitative
                ChartPresaleapprove.Series(i).ValueScaleType = ScaleType.Numerical
                ChartPresaleapprove.Series(i).Points.Add(New SeriesPoint(mMonthstr(i), {CType(mIncome, Double)}))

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
    ''' The print button saves an image of the form to a file instead of sending it to a printer.
    ''' </summary>
    Private Sub BtnPrintSaleyear_Click(sender As Object, e As EventArgs) Handles BtnPrintSaleyear.Click
        SaveCapturedFormImage()
    End Sub


    ''' <summary>
    ''' Copies a form-sized area of the screen, starting at the fixed screen point 129,110 whatever
    ''' the form's position, into a new bitmap. The caller owns the returned bitmap and must dispose
    ''' of it.
    ''' </summary>
    Private Shared Function CaptureScreen(SomeForm As Form) As Bitmap
        ' make a new bitmap with the exact width and height of the form
        Dim bit As New Bitmap(SomeForm.Width, SomeForm.Height)

        Using g As Graphics = Graphics.FromImage(bit)

            g.CopyFromScreen(New Point(129, 110), New Point(0, 0), SomeForm.Size)
        End Using

        Return bit
    End Function
    Private Sub SaveCapturedFormImage()
        ' --- To capture an image of the entire form ---
        Dim FormImage As New Bitmap(Me.Width, Me.Height)
        ' DrawToBitmap paints the form itself rather than reading the screen, so windows lying
        ' over the form do not show up in the image.
        Me.DrawToBitmap(FormImage, New Rectangle(0, 0, Me.Width, Me.Height))

        Dim saveDialog As New SaveFileDialog()
        Try
            saveDialog.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            saveDialog.Title = "Save the Captured Form Image"
            saveDialog.DefaultExt = "png"
            saveDialog.AddExtension = True
            If saveDialog.ShowDialog() = DialogResult.OK Then
                Dim selectedFileName As String = saveDialog.FileName
                ' PNG is the default, so any name not ending in .jpg or .bmp is saved as PNG. The
                ' checks ignore case, so "chart.JPG" is saved as JPEG.
                Dim imgFormat As Imaging.ImageFormat = Imaging.ImageFormat.Png
                ' Determine the format based on the file extension.
                If selectedFileName.EndsWith(".jpg", System.StringComparison.OrdinalIgnoreCase) Then
                    imgFormat = Imaging.ImageFormat.Jpeg
                ElseIf selectedFileName.EndsWith(".bmp", System.StringComparison.OrdinalIgnoreCase) Then
                    imgFormat = Imaging.ImageFormat.Bmp
                End If
                ' Save the image.
                FormImage.Save(selectedFileName, imgFormat)
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Finally
            ' The dialog and the bitmap are disposed even if Save throws. With no Catch block,
            ' that exception still goes up to the click handler.
            If saveDialog IsNot Nothing Then
                saveDialog.Dispose()
            End If
            FormImage.Dispose()
        End Try

    End Sub


End Class
