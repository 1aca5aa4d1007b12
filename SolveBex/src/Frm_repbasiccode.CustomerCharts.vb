' Reads customer statistics from the configured database and shows them on the form: record counts
' for three tables, a monthly line chart of customers with sales, and a chart with one series per
' customer level. It also saves a picture of the form to an image file. The three data methods
' share the form-level connection, command, reader and adapter fields. Each one rebuilds those
' fields for the provider selected by myDatabasetype, opens them with myStrConn, and closes the
' connection in Finally. Errors are shown in a message box prefixed with mErrorMsg rather than
' thrown, so callers get no failure signal.
Imports DevExpress.XtraCharts
Imports Microsoft.Office.Interop
Imports Infragistics.Win

Partial Public Class Frm_repbasiccode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the three total boxes from whole-table row counts of Arcode, Apcode and Stcodemain.
    ''' The three queries run one after another on the same open connection.
    ''' </summary>
    Private Sub StatisticalData()
        ' Provider codes are 0 for OleDb (Access), 1 for SqlClient and 2 for MySQL; the same
        ' mapping is repeated in every data method here.
        Select Case myDatabasetype
            Case 0 ''Microsoft Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 ''Microsoft SQL Server
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 ''MySQL Server
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim sSql As String = ""
        Dim I As Integer = 0
        Dim Totalarcode As Integer
        Dim Totalapcode As Integer
        Dim Totalstcode As Integer
        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                ' Closing first lets ConnectionString be reassigned, because the provider classes
                ' refuse to change it on an open connection.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The totals are reset, so a zero is shown when a query yields no row or a DBNull.
            Totalarcode = 0 : Totalapcode = 0 : Totalstcode = 0

            'Seek Arcode
            sSql = "Select Count(*) As Totalarcode From Arcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Count(*) returns exactly one row, so one Read is enough. Each reader must be closed
            ' before the next ExecuteReader, because the command and connection are reused.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totalarcode")) Then
                    Totalarcode = mySqldr.Item("Totalarcode")
                Else
                    Totalarcode = 0
                End If
            End If
            mySqldr.Close()

            'Seek Apcode
            sSql = "Select Count(*) As Totalapcode From Apcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totalapcode")) Then
                    Totalapcode = mySqldr.Item("Totalapcode")
                Else
                    Totalapcode = 0
                End If
            End If
            mySqldr.Close()

            'Seek Stcode
            sSql = "Select Count(*) As Totalstcode From Stcodemain "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totalstcode")) Then
                    Totalstcode = mySqldr.Item("Totalstcode")
                Else
                    Totalstcode = 0
                End If
            End If
            mySqldr.Close()

            ' N0 adds group separators and no decimals, e.g. 12345 becomes "12,345" under an en-US
            ' culture.
            TxtArcodetotal.Text = Totalarcode.ToString("N0")
            TxtApcodetotal.Text = Totalapcode.ToString("N0")
            TxtStcodetotal.Text = Totalstcode.ToString("N0")

            myConn.Close()
        Catch ex As Exception
            ' Reaching this means the text boxes keep whatever values they had before the call.
            MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Plots, for each month of the year in TxtSaleyear, how many distinct customers have sales
    ''' with status 'X' dated in that month. The result is one line series with twelve points.
    ''' </summary>
    Private Sub GenChartActiveCustomer()
        Select Case myDatabasetype
            Case 0 ''Microsoft Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 ''Microsoft SQL Server
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 ''MySQL Server
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim sSql As String = ""
        Dim I As Integer = 0
        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' A non-numeric year makes CInt throw, which lands in the Catch. Years above 2500 are
            ' taken as Thai Buddhist era, so 2567 minus 543 gives 2024.
            Dim mYear As Integer = CInt(TxtSaleyear.Text) : Dim sYear As Integer = CInt(TxtSaleyear.Text)
            If mYear > 2500 Then
               mYear = mYear - 543
            End If
            If sYear > 2500 Then
                sYear = sYear - 543
            End If
            'Monthly Sales
            Dim Setname As String = "Monthly Sales"
            ' The month labels are text, so Qualitative keeps them in insertion order, Jan to Dec.
            Dim ChartData As New Series(Setname, ViewType.Line)
            ChartData.ArgumentScaleType = ScaleType.Qualitative
            ChartData.ValueScaleType = ScaleType.Numerical
            Dim Monthly As String()
            If myLanguage = "TH" Then
                Monthly = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
            Else
                Monthly = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"} 'Monthly Saals Customer
            End If
            Dim DateStart As Date : Dim DateEnd As Date
            Dim DayInMonth As Integer : Dim yearCount As Integer
            Dim dataset As DataSet
            ' Each pass covers one calendar month, from the first day to the last, and sends one
            ' query to the database.
            For I = 0 To 11
                'For Days
                DateStart = Date.ParseExact("01/" + (I + 1).ToString("00") + "/" + mYear.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                ' DaysInMonth already returns 29 for February in a leap year. For example, 2024
                ' gives 29, so DateEnd becomes "29/02/2024".
                DayInMonth = Date.DaysInMonth(sYear, I + 1) 'Get Day In Month
                'For Leap Year
                yearCount = If(I + 1 = 2 AndAlso Date.IsLeapYear(sYear), 1, 0)
                If yearCount Then DayInMonth = 29
                DateEnd = Date.ParseExact(DayInMonth.ToString() & "/" & (I + 1).ToString("00") & "/" & sYear.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                ' Grouping by Arcode yields one row per customer, so the month's value is the row
                ' count, not the Count(*) column. SeekDate's output is pasted directly into the
                ' SQL text as the date bounds.
                sSql = "Select Count(*) As Totalarcode , Arcode.Arcode "
                sSql = sSql + " From Arcode LEFT JOIN Salehead ON Arcode.Arcode = Salehead.Arcode "
                sSql = sSql + " Where Days Between " + SeekDate(DateStart) + " And " + SeekDate(DateEnd) + " "
                sSql = sSql + " And Salehead.Salestatus ='X' "
                sSql = sSql + " Group By Arcode.Arcode "
                sSql = sSql & " Order By Arcode.Arcode "
                ' The adapter type must match the connection type created above, or Fill would
                ' fail against a mismatched connection.
                Select Case myDatabasetype
                    Case 0 ''Microsoft Access
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(sSql, myConn)
                    Case 1 ''Microsoft SQL Server
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(sSql, myConn)
                    Case 2 ''MySQL Server
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(sSql, myConn)
                End Select
                dataset = New DataSet
                myAdapter.Fill(dataset, "Arcode")
                Dim TotalCustomer As Integer = 0
                ' A month with no matching sales gives zero rows and is plotted as 0, so all
                ' twelve points are always added.
                If dataset.Tables("Arcode").Rows.Count > 0 Then
                    TotalCustomer = dataset.Tables("Arcode").Rows.Count
                End If
                ChartData.Points.Add(New SeriesPoint(Monthly(I), New Double() {TotalCustomer}))
            Next
            ' The old series is replaced only after all twelve months load. If a query fails, the
            ' chart keeps its previous data.
            ChartSalearcode.Series.Clear()
            ChartSalearcode.Series.Add(ChartData)
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
    Private Sub GenChartCustomerlevel()
        Select Case myDatabasetype
            Case 0 ''Microsoft Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 ''Microsoft SQL Server
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 ''MySQL Server
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim sSql As String = ""
        Dim I As Integer = 0
        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The order of these letters fixes which chart series each level is written to.
            Dim xlevel As String() = New String() {"A", "B", "C", "D", "E", "F"}
            Dim TempTotal As Integer
            For I = 0 To 5
                TempTotal = 0
                ' The level letter comes from the fixed array above, never from user input.
                sSql = "Select Count(*) As Totalarlevel , Arlevel From Arcode Where Arlevel = '" + xlevel(I) + "' "
                sSql = sSql + " Group by Arlevel "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = sSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                ' When no customer has the level, the grouped query returns no row, so HasRows is
                ' false and the point shows 0.
                If mySqldr.HasRows = True Then
                    TempTotal = mySqldr.Item("Totalarlevel")
                Else : TempTotal = 0
                End If
                mySqldr.Close()

                ' Clearing first keeps exactly one point per series on repeated calls.
                ChartArlevel.Series(I).Points.Clear()
                ChartArlevel.Series(I).ArgumentScaleType = ScaleType.Qualitative
                ChartArlevel.Series(I).ValueScaleType = ScaleType.Numerical
                ChartArlevel.Series(I).Points.Add(New SeriesPoint(xlevel(I), New Double() {TempTotal}))
            Next
            Dim ChartTitle1 As New ChartTitle()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    'Start Special Method ReportSaleyear
    Private Sub BtnPrintSaleyear_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrintSaleyear.Click
        ' Printing here means saving an image of the form to a file; nothing is sent to a printer.
        PrintData()
    End Sub
    Private Sub PrintData()
        SaveCapturedFormImage()
    End Sub

    ''' <summary>
    ''' Copies a screen region the size of the form, starting at the fixed screen position 129,110.
    ''' The result therefore depends on where the form sits on screen, not only on what the form
    ''' draws.
    ''' </summary>
    Private Shared Function CaptureScreen(ByVal SomeForm As Form) As Bitmap
        Dim myBitmap As New Bitmap(SomeForm.Width, SomeForm.Height)
        Using myGraphics As Graphics = Graphics.FromImage(myBitmap)
            myGraphics.CopyFromScreen(New Point(129, 110), New Point(), SomeForm.Size)
        End Using
        Return myBitmap
    End Function
    Private Sub SaveCapturedFormImage()
        ' The bitmap is the form's full outer size, including borders and title bar, matching the
        ' rectangle passed to DrawToBitmap.
        Using bmp As New Bitmap(Me.Width, Me.Height)
        ' ใช้ DrawToBitmap เพื่อวาดฟอร์มลงใน Bitmap
        Me.DrawToBitmap(bmp, New Rectangle(0, 0, Me.Width, Me.Height))
        ' เปิดไดอะล็อกบันทึกไฟล์
        Using saveDialog As New SaveFileDialog()
            ' Filter order gives index 1 for PNG, 2 for JPEG and 3 for BMP. The format actually
            ' used is decided later from the file name, not from this index.
            saveDialog.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            saveDialog.Title = "Save the Captured Form Image"
            saveDialog.DefaultExt = "png"
            saveDialog.AddExtension = True

            ' Cancelling the dialog saves nothing and shows no message. The bitmap is still
            ' disposed by the outer Using.
            If saveDialog.ShowDialog() = DialogResult.OK Then
                Dim filePath As String = saveDialog.FileName

                ' เลือกประเภทของภาพที่จะบันทึก
                Dim imageFormat As Imaging.ImageFormat = Imaging.ImageFormat.Png
                ' The check ignores case. ".jpeg" or any other ending falls back to PNG, whatever
                ' the chosen filter.
                If filePath.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
                    imageFormat = Imaging.ImageFormat.Jpeg
                ElseIf filePath.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    imageFormat = Imaging.ImageFormat.Bmp
                End If

                ' บันทึกภาพลงไฟล์
                bmp.Save(filePath, imageFormat)
                ' The success message appears only after Save returns. A save error is not caught
                ' in this method and passes up to the button handler.
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        End Using
    End Sub

End Class
