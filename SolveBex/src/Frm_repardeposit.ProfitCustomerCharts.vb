' Builds two yearly deposit charts on the deposit report form and lets the user save a picture of
' the form. Both chart routines read the year typed in TxtSaleyear and open the shared connection
' myConn for whichever of three database kinds is configured. They query Ardeposithead with the
' date bounds inlined through SeekDate and the branch passed as a parameter, then push the values
' into DevExpress series. GenChartSummaryofprofit plots one point per month, while
' GenChartTopcustomer ranks customer codes and looks up each name in Arcode. The shared fields
' myConn, myCmd, mySqldr and myAdapter are replaced on each call, and each reader is closed before
' the next command runs on the same connection.
Imports MySql.Data

Partial Public Class Frm_repardeposit
    Inherits System.Windows.Forms.Form

    Private Function ParamName(ByVal name As String) As String
        If myDatabasetype = DatabaseType.MsAccess Then Return "?"
        Return "@" & name
    End Function

    ''' <summary>
    ''' Plots twelve monthly deposit totals for the typed year, one point per series, so ChartProfit
    ''' must hold at least twelve series because indexes 0 to 11 are used directly.
    ''' </summary>
    Private Sub GenChartSummaryofprofit()
        ' A blank year leaves the chart untouched and opens no connection.
        If Trim$(TxtSaleyear.Text).Length = 0 Then Exit Sub
        ' Fresh provider objects replace the shared fields. There is no Case Else, so an unmatched
        ' type keeps the previous objects.
        Select Case myDatabasetype
            Case DatabaseType.MsAccess
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case DatabaseType.MsSQL
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case DatabaseType.MySQL
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        Dim mySelect As String = ""
        Dim i As Integer = 0
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                ' An already open shared connection is closed first so its connection string can
                ' be reassigned.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mtYear, mtMonth As Integer
            ' Both variables hold the same typed year: mtYear builds the start dates and mtMonth
            ' builds the end dates. Non-numeric text makes CInt throw, and the Catch shows that as
            ' a message.
            mtYear = CInt(TxtSaleyear.Text)
            mtMonth = CInt(TxtSaleyear.Text)
            ' A year above 2500 is shifted down by 543, so 2566 becomes 2023; 2500 or lower is
            ' used as typed.
            If mtYear > 2500 Then mtYear = mtYear - 543
            If mtMonth > 2500 Then mtMonth = mtMonth - 543
            Dim mDatestart, mDateend As Date
            Dim mLastday As Integer
            Dim mMonthstr() As String = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
            Dim mMonthThstr() As String = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}

            For i = 0 To 11
                ' For i = 1 and year 2023 the start is parsed from "01/02/2023". Invariant culture
                ' keeps the parse independent of the machine's regional calendar.
                mDatestart = Date.ParseExact("01" & "/" & (i + 1).ToString("00") & "/" & mtYear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                mLastday = System.DateTime.DaysInMonth(mtMonth, i + 1)
                If (i + 1) = 2 AndAlso System.DateTime.IsLeapYear(mtMonth) Then
                    mLastday = 29
                End If
                ' For February 2023 the end is parsed from "28/02/2023", so the inclusive Between
                ' covers the whole month.
                mDateend = Date.ParseExact([String].Concat([mLastday].ToString(), "/", (i + 1).ToString("00"), "/", mtMonth.ToString), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

                Dim intTotaldeposit As Decimal = 0
                ' SUM over no matching rows still returns one row holding NULL, which the IsDBNull
                ' check turns into 0.
                mySelect = "Select Sum(Totaldeposit) As Totaldeposit From Ardeposithead "
                mySelect = mySelect & " Where Days Between " & SeekDate(mDatestart.Date) _
                    & " And " & SeekDate(mDateend.Date) & " "           'ค้นหาวันที่ที่ต้องการ

                mySelect = mySelect & " And BranchNo=" & ParamName("BranchNo") & " "     'ตรวจสอบเลขที่สาขา
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySelect
                    .Connection = myConn
                    .Parameters.Clear()
                    ' Appending "" turns a Nothing branch number into an empty string before it is
                    ' bound.
                    .Parameters.AddWithValue(ParamName("BranchNo"), myBranchNo & "")
                    mySqldr = .ExecuteReader
                End With
                ' Read moves to the single aggregate row. If the reader has no rows, the total
                ' stays at 0.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Totaldeposit")) Then
                        intTotaldeposit = mySqldr.Item("Totaldeposit")
                    Else
                        intTotaldeposit = 0
                    End If
                End If
                ' The reader must be closed before the next month's ExecuteReader runs on the same
                ' connection.
                mySqldr.Close()

                Dim StrMonth() As String
                ' Month labels follow myLanguage: "TH" selects the Thai abbreviations and any
                ' other value selects the English ones.
                If myLanguage = "TH" Then
                    StrMonth = mMonthThstr
                Else
                    StrMonth = mMonthstr
                End If
                ' Clearing before adding means each series ends holding only its own month, so
                ' repeated calls do not stack points.
                ChartProfit.Series(i).Points.Clear()
                ChartProfit.Series(i).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                ChartProfit.Series(i).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                ChartProfit.Series(i).Points.Add(New DevExpress.XtraCharts.SeriesPoint(StrMonth(i), New Double() {Convert.ToDouble(intTotaldeposit)}))
            Next
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default
            ' Closing again in Finally also releases the connection on the error path; closing an
            ' already closed connection has no effect.
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Ranks customer codes by their total deposit over the whole typed year and plots the top
    ''' five, one customer per series of ChartTopcustomer.
    ''' </summary>
    Private Sub GenChartTopcustomer()
        If Trim$(TxtSaleyear.Text).Length = 0 Then Exit Sub
        Select Case myDatabasetype
            Case DatabaseType.MsAccess
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case DatabaseType.MsSQL
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case DatabaseType.MySQL
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        Dim mySelect As String = ""
        Dim i As Integer = 0
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mDS As DataSet
            Dim mAr As String()
            Dim mtMonth, mtYear As Integer

            mtYear = CInt(TxtSaleyear.Text)
            mtMonth = CInt(TxtSaleyear.Text)
            If mtYear > 2500 Then mtYear = mtYear - 543
            If mtMonth > 2500 Then mtMonth = mtMonth - 543

            Dim mDatestart, mDateend As Date
            Dim mLastday As Integer

            mDatestart = Date.ParseExact("01" & "/" & (1).ToString("00") & "/" & mtYear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ' The range runs from 1 January to 31 December of the year, since December always has
            ' 31 days.
            mLastday = System.DateTime.DaysInMonth(mtMonth, 12)
            mDateend = Date.ParseExact([String].Concat([mLastday].ToString(), "/", (12).ToString("00"), "/", mtMonth.ToString), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            mySelect = "Select Arcode, Sum(Totaldeposit) As Totaldeposit From Ardeposithead "
            mySelect = mySelect & " Where Days Between " & SeekDate(mDatestart.Date) _
                & " And " & SeekDate(mDateend.Date) & " "           'ค้นหาวันที่ที่ต้องการ
            mySelect = mySelect & " And BranchNo=" & ParamName("BranchNo") & " "     'ตรวจสอบเลขที่สาขา
            ' Ordering by the summed total puts the largest depositor in row 0, so series 0
            ' receives the biggest value.
            mySelect = mySelect & " Group By Arcode Order By Totaldeposit Desc"


            ' The adapter gets its own command carrying the same SQL, so the branch parameter is
            ' added to that command and not to myCmd.
            Select Case myDatabasetype
                Case DatabaseType.MsAccess
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySelect, myConn)
                Case DatabaseType.MsSQL
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySelect, myConn)
                Case DatabaseType.MySQL
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySelect, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue(ParamName("BranchNo"), myBranchNo & "")
            mDS = New DataSet
            myAdapter.Fill(mDS, "Ardeposithead")

            ' VB array bounds are upper indexes, so this holds Rows.Count + 1 slots, of which at
            ' most the first five are filled.
            mAr = New String(mDS.Tables("Ardeposithead").Rows.Count) {}

            ' Every series is reset to one point with no value, named by its letter. Series
            ' without a matching customer keep this labelled placeholder.
            Dim staff() As String = {"A", "B", "C", "D", "E"}
            For intX As Integer = 0 To ChartTopcustomer.Series.Count - 1
                Dim series As DevExpress.XtraCharts.Series = ChartTopcustomer.Series(intX)
                If intX < staff.Length Then
                    series.Name = staff(intX)
                Else
                    series.Name = "Unnamed"
                End If
                series.Points.Clear()
                Dim seriesPoint As New DevExpress.XtraCharts.SeriesPoint(staff(intX))
                series.Points.Add(seriesPoint)
            Next

            For i = 0 To mDS.Tables("Ardeposithead").Rows.Count - 1
                ' Stops after row 4, so at most five customers are plotted. With fewer rows, the
                ' remaining series keep their placeholder.
                If i > 4 Then Exit For
                mySelect = "Select * From Arcode Where Arcode = " & ParamName("Arcode")
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySelect
                    .Connection = myConn
                    .Parameters.Clear()
                    ' The grouped row's Arcode is bound as the parameter, so the name lookup runs
                    ' as one query per ranked customer.
                    .Parameters.AddWithValue(ParamName("Arcode"), mDS.Tables("Ardeposithead").Rows(i)("Arcode"))
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Arname")) Then
                        mAr(i) = mySqldr.Item("Arname")
                    Else
                        ' A missing or NULL name falls back to "Empty" plus the row index, such as
                        ' "Empty2".
                        mAr(i) = "Empty" & i
                    End If
                Else
                    mAr(i) = "Empty" & i
                End If
                mySqldr.Close()
                ' Replaces the placeholder with a single point, labelled by the customer name and
                ' valued by that customer's summed deposit.
                ChartTopcustomer.Series(i).Points.Clear()
                ChartTopcustomer.Series(i).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                ChartTopcustomer.Series(i).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                ChartTopcustomer.Series(i).Points.Add(New DevExpress.XtraCharts.SeriesPoint(mAr(i), New Double() {CDbl(mDS.Tables("Ardeposithead").Rows(i)("Totaldeposit"))}))
            Next
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

#Region " Capture Form and Save "

    ''' <summary>
    ''' The print button saves an image of the form to a file instead of sending it to a printer.
    ''' </summary>
    Private Sub BtnPrintSaleyear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnPrintSaleyear.Click
        SaveCapturedFormImage()
    End Sub

    ''' <summary>
    ''' Copies a form-sized rectangle from the screen starting at fixed screen coordinates, not at
    ''' the form's own position, so the result depends on where the form sits. The caller owns the
    ''' returned bitmap.
    ''' </summary>
    Private Shared Function CaptureScreen(ByVal SomeForm As Form) As Bitmap
        ' Create new bitmap .
        Dim captureBitmap As New Bitmap(SomeForm.Width, SomeForm.Height)
        ' Draw the image .
        Using g As Graphics = Graphics.FromImage(captureBitmap)
            g.CopyFromScreen(New Point(129, 110), New Point(0, 0), SomeForm.Size)
        End Using
        Return captureBitmap
    End Function

    ''' <summary>
    ''' Renders the form itself with DrawToBitmap, so windows lying over it are not captured, then
    ''' asks for a file name. The Using block disposes the bitmap whether or not the user saves.
    ''' </summary>
    Private Sub SaveCapturedFormImage()
        ' Create a new bitmap with the same dimensions as the form
        Using capturedBitmap As New Bitmap(Me.Width, Me.Height)

        ' Draw the form's content onto the bitmap
        Me.DrawToBitmap(capturedBitmap, New Rectangle(0, 0, Me.Width, Me.Height))

        ' Save the bitmap as an image file
        Using saveFileDialog As New SaveFileDialog
            saveFileDialog.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            saveFileDialog.Title = "Save the Captured Form Image"
            saveFileDialog.DefaultExt = "png"
            saveFileDialog.AddExtension = True

            ' Cancelling the dialog skips both the save and the success message.
            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                ' Determine the selected file format and save the bitmap
                Dim fileName As String = saveFileDialog.FileName
                Dim format As System.Drawing.Imaging.ImageFormat = Imaging.ImageFormat.Png

                ' Any name not ending in ".jpg" or ".bmp", in any case, is saved as PNG.
                If fileName.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
                    format = Imaging.ImageFormat.Jpeg
                ElseIf fileName.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    format = Imaging.ImageFormat.Bmp
                End If

                ' The image format follows the extension in the chosen file name, not the filter
                ' entry selected in the dialog.
                capturedBitmap.Save(fileName, format)
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        End Using
    End Sub

#End Region

End Class
