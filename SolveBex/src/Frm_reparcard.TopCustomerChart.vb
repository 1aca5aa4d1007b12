' Builds a chart of the year's five largest customer credit totals and saves a picture of the
' form. GenChartTopcustomer opens a connection for the provider chosen by myDatabaseType. It sums
' Totalcredit per Arcode for status 'X' rows within the year, then looks up Arname for each of up
' to five top codes and puts one point into the matching chart series. The shared fields myConn,
' myCmd, myAdapter and mySqldr carry state between these steps. Each reader must therefore be
' closed before the next lookup runs on the same connection. The print button writes a bitmap of
' the whole form to a file the user picks.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraCharts

Partial Public Class Frm_reparcard
    Inherits System.Windows.Forms.Form


    Private Sub GenChartTopcustomer()

        Dim SQL As String = ""
        Dim mDataSet As DataSet

        Dim n As Integer = 0
        Dim i As Integer = 0


        Dim TimeCntDate As DateTime
        Dim TimeDateSecond As DateTime

        ' A blank year shows mNotFoundMsg and returns before any connection is made. A non-numeric
        ' year is not checked here: CInt throws inside the Try and the error is reported through
        ' mErrorMsg.
        If Trim(TxtYear.Text).Length = 0 Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' 0 selects OleDb, 1 SQL Server and 2 MySQL. Any other value leaves myConn and myCmd as
        ' they were.
        Select Case myDatabaseType
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        SQL = ""
        n = 0
        Cursor.Current = Cursors.WaitCursor


        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim mYear As Integer = CInt(TxtYear.Text)
            Dim mYearCE As Integer = CInt(TxtYear.Text)

            ' A Buddhist-era year is converted before it is used in dates. For example, 2567
            ' becomes 2024, while 2024 is left unchanged.
            If mYear > 2500 Then mYear -= 543 '// ถ้าเข้ามาเป็น พ.ศ. ให้แปลงเป็น ค.ศ. ก่อน
            If mYearCE > 2500 Then mYearCE -= 543 '// ถ้าเข้ามาเป็น พ.ศ. ให้แปลงเป็น ค.ศ. ก่อน

            ' The range is 1 January to the last day of December of that year. For 2024 that is
            ' 01/01/2024 to 31/12/2024, both ends inclusive under Between.
            TimeCntDate = DateTime.ParseExact("01/" & 1.ToString("00") & "/" & mYear.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Dim mLastDay = DateTime.DaysInMonth(mYearCE, 12)
            TimeDateSecond = DateTime.ParseExact(mLastDay.ToString() & "/" & 12.ToString("00") & "/" & mYearCE.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            ' Add your ORDER BY clause to sort the data
            SQL = "Select SUM(Totalcredit) AS Totalcredits, Arcode From Arcard "
            ' The text returned by SeekDate is concatenated straight into the SQL, so it must
            ' already be a date literal the provider accepts.
            SQL &= " Where Days Between " & SeekDate(TimeCntDate.Date) & " And " & SeekDate(TimeDateSecond.Date) & " "
            SQL &= " And  Status ='X' "
            SQL &= " Group by Arcode "
            ' Sorting descending puts the largest totals first, so the first i rows taken below
            ' are the top customers.
            SQL &= " ORDER BY SUM(Totalcredit) DESC "

            Select Case myDatabaseType
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(SQL, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(SQL, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(SQL, myConn)
            End Select
            mDataSet = New DataSet
            myAdapter.Fill(mDataSet, "Arcard")

            ' ----------------------------------------
            ' Get LIMIT element
            i = 0
            ' For example, 3 matching customers give i = 3, so only series 0 to 2 receive customer
            ' points.
            i = Math.Min(5, mDataSet.Tables("Arcard").Rows.Count)

            ' Get points
            Dim ArFullName(5) As String
            Dim x() As String = New String() {"A", "B", "C", "D", "E"}

            ' Display values
            Dim j, k, Cind As Integer

            ' Every series is reset with a letter name and one placeholder point. Series at or
            ' beyond index i keep only that placeholder.
            For Cind = 0 To ChartTopcustomer.Series.Count - 1
                Dim aSeries As Series = ChartTopcustomer.Series(Cind)
                If Cind < x.Length Then
                    aSeries.Name = x(Cind)
                Else
                    aSeries.Name = "Unnamed"
                End If
                aSeries.Points.Clear()
                Dim p As New SeriesPoint(x(Cind))
                aSeries.Points.Add(p)
            Next

            ' Loop for AutoCreate
            For j = 0 To i - 1
                ' OleDb binds positional ? markers and ignores the parameter name. The other
                ' providers bind by the name @Arcode.
                If myDatabaseType = 0 Then
                    SQL = "Select * From Arcode Where Arcode = ?"
                Else
                    SQL = "Select * From Arcode Where Arcode = @Arcode"
                End If

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = SQL
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Arcode", mDataSet.Tables("Arcard").Rows(j)("Arcode"))
                    ' This reader shares myConn with later lookups and is closed at the end of
                    ' each pass, before the next ExecuteReader.
                    mySqldr = .ExecuteReader
                End With

                ' Display Data
                mySqldr.Read()

                ' If no customer matches, or its Arname is null, the label becomes "Empty" plus
                ' the index, e.g. "Empty2".
                If mySqldr.HasRows = True Then

                    ' The result of Read is not checked; HasRows alone decides whether Arname is
                    ' read.
                    If IsDBNull(mySqldr.Item("Arname")) = False Then ArFullName(j) = mySqldr.Item("Arname") Else ArFullName(j) = "Empty" & j
                Else
                    ArFullName(j) = "Empty" & j
                End If

                mySqldr.Close()

                ' ----------------------------------------

                ChartTopcustomer.Series(j).Points.Clear()
                ' Clearing again removes the placeholder. Row j feeds series j, so series A shows
                ' the highest total, labelled with the customer name.
                ChartTopcustomer.Series(j).ArgumentScaleType = ScaleType.Qualitative
                ChartTopcustomer.Series(j).ValueScaleType = ScaleType.Numerical
                ChartTopcustomer.Series(j).Points.Add(New DevExpress.XtraCharts.
                SeriesPoint(ArFullName(j), New Double() {mDataSet.Tables("Arcard").Rows(j)("Totalcredits")}))

            Next

            myConn.Close()

        Catch ex As Exception
            ' Exit Sub still runs Finally, which restores the cursor and closes the connection.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Finally

            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' "Print" saves an image of the form rather than sending it to a printer.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrint.Click
        PrintData()
    End Sub

    Private Sub PrintData()
        ' Capture the form with the chart
        Call SaveCapturedFormImage()
    End Sub


    ' Function to capture the screen of a specific form
    Private Shared Function CaptureScreen(ByVal SomeForm As Form) As Bitmap

        ' The screen is copied from the fixed screen point (129, 110), not from the form's actual
        ' location, so the image reflects whatever is on screen there.
        Dim bmp As New Bitmap(SomeForm.Width, SomeForm.Height)

        Using imgGraphics As Graphics = Graphics.FromImage(bmp)
            imgGraphics.CopyFromScreen(New Point(129, 110), New Point(0, 0), SomeForm.Size)
        End Using

        Return bmp

    End Function

    ''' <summary>
    ''' DrawToBitmap renders the form itself, including the chart, even if other windows cover it.
    ''' The bitmap is disposed when the Using block ends.
    ''' </summary>
    Private Sub SaveCapturedFormImage()
        ' สร้าง Bitmap ขนาดเท่ากับฟอร์ม
        Using bmp As New Bitmap(Me.Width, Me.Height)

        ' วาดภาพจากทั้งฟอร์มลงใน Bitmap
        Me.DrawToBitmap(bmp, New Rectangle(0, 0, Me.Width, Me.Height))

        ' แสดง SaveFileDialog ให้ผู้ใช้เลือกที่เก็บไฟล์
        Using saveDialog As New SaveFileDialog()
            saveDialog.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            saveDialog.Title = "Save the Captured Form Image"
            saveDialog.DefaultExt = "png"
            saveDialog.AddExtension = True

            If saveDialog.ShowDialog() = DialogResult.OK Then
                Dim filePath As String = saveDialog.FileName
                Dim format As Imaging.ImageFormat = Imaging.ImageFormat.Png ' รูปแบบเริ่มต้น

                ' กำหนด ImageFormat ตามนามสกุลไฟล์ที่เลือก
                If filePath.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
                    format = Imaging.ImageFormat.Jpeg
                ElseIf filePath.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    format = Imaging.ImageFormat.Bmp
                End If

                ' บันทึกภาพ
                bmp.Save(filePath, format)
                ' Exceptions from Save are not caught here, so the success message appears only
                ' after a completed write.
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        End Using
    End Sub


End Class
