' Builds two yearly "top five" charts and saves a picture of the form.
' GenChartSummaryofTopfiveStcode ranks Apcode totals from Recvhead, and
' GenChartSummaryofTopfiveStgroupcode ranks Stgroupcode totals from View_recv. Both read
' TxtRecvyear and filter on the branch in myBranchNo. Both rebuild the form-level myConn and myCmd
' for the provider in myDatabasetype, then reuse them for one grouped query plus a name lookup per
' rank. The print button runs PrintData, which calls SaveCapturedFormImage to render the form and
' write it to a file the user picks.
Imports System.IO
Imports System.Globalization
Imports DevExpress.XtraCharts

Partial Public Class Frm_reprecvanalysis
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills ChartTopfivestcode with the five Apcode values that have the largest summed Totalall
    ''' over one calendar year, one series per rank, for the current branch. Any error shows in a
    ''' warning box and is not raised.
    ''' </summary>
    Private Sub GenChartSummaryofTopfiveStcode()
        Dim I As Integer
        Dim mDs As DataSet
        Dim mTempstr As String = ""

        ' A blank year leaves the chart untouched and opens no connection.
        If Trim(TxtRecvyear.Text).Length = 0 Then Return


        ' 0 means OleDb, 1 SQL Server client and 2 MySQL. Any other value keeps the myConn and
        ' myCmd objects from earlier.
        If myDatabasetype = 0 Then
            myConn = New OleDb.OleDbConnection
            myCmd = New OleDb.OleDbCommand
        ElseIf myDatabasetype = 1 Then
            myConn = New SqlClient.SqlConnection
            myCmd = New SqlClient.SqlCommand
        ElseIf myDatabasetype = 2 Then
            myConn = New MySql.Data.MySqlClient.MySqlConnection
            myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End If
        I = 0
        Cursor.Current = Cursors.WaitCursor
        Try

            With myConn
                ' An open connection is closed first because its connection string can only be set
                ' while it is closed.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' CInt throws on non-numeric text, which goes to the Catch. A year above 2500 is
            ' shifted down by 543, so 2566 becomes 2023, while 2023 stays as it is.
            Dim mFrommonth As Integer = CInt(TxtRecvyear.Text)
            Dim mTomonth As Integer = CInt(TxtRecvyear.Text)

            If mFrommonth > 2500 Then mFrommonth = mFrommonth - 543
            If mTomonth > 2500 Then mTomonth = mTomonth - 543

            ' For 2023 the range runs from 01/01/2023 to 31/12/2023, because December always has
            ' 31 days. The invariant culture keeps the dd/MM/yyyy pattern the same whatever the
            ' machine's locale.
            Dim FromDate As DateTime = DateTime.ParseExact("01/" & 1.ToString("00") & "/" & mFrommonth.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
            Dim nweekday As Integer = System.DateTime.DaysInMonth(mTomonth, 12)
            Dim ToDate As DateTime = DateTime.ParseExact(nweekday.ToString & "/" & 12.ToString("00") & "/" & mTomonth.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)

            ' OleDb binds parameters by position with "?", while the other two bind by name, so
            ' the same marker string is used in both the SQL text and AddWithValue.
            Dim mBranchParam As String = If(myDatabasetype = 0, "?", "@BranchNo")
            Dim mCodeParam As String = If(myDatabasetype = 0, "?", "@Code")

            mTempstr = "Select Apcode, Sum(Totalall) As Totalalls From Recvhead "
            mTempstr = mTempstr & " Where Days Between " & SeekDate(FromDate.Date) & " And " & SeekDate(ToDate.Date) & " "

            mTempstr = mTempstr & " And Buystatus ='X' And BranchNo=" & mBranchParam & " "

            ' Grouping per Apcode and sorting the largest total first puts the top five in rows 0
            ' to 4.
            mTempstr = mTempstr & " Group By Apcode Order By Totalalls Desc"

            If myDatabasetype = 0 Then
                myAdapter = New OleDb.OleDbDataAdapter
                myAdapter.SelectCommand = New OleDb.OleDbCommand(mTempstr, myConn)
            ElseIf myDatabasetype = 1 Then
                myAdapter = New SqlClient.SqlDataAdapter
                myAdapter.SelectCommand = New SqlClient.SqlCommand(mTempstr, myConn)
            ElseIf myDatabasetype = 2 Then
                myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mTempstr, myConn)
            End If
            ' Concatenating "" turns a Nothing branch into an empty string, so the parameter
            ' always gets a value.
            myAdapter.SelectCommand.Parameters.AddWithValue(mBranchParam, myBranchNo & "")

            mDs = New DataSet
            myAdapter.Fill(mDs, "Recvhead")
            ' A VB array bound is the upper index, so this holds Rows.Count + 1 entries, and only
            ' indexes 0 to 4 are ever filled.
            Dim lnrecs(mDs.Tables("Recvhead").Rows.Count) As String

            Dim idx As Integer = 0
            Dim labls As String() = New String() {"A", "B", "C", "D", "E"}

            Dim mSeries As Series
            Dim mPoint As SeriesPoint
            ' Each series is renamed by position, A to E, and reset to one placeholder point whose
            ' argument is that letter. Ranks with no data then still show a labelled entry.
            For idx = 0 To ChartTopfivestcode.Series.Count - 1
                mSeries = ChartTopfivestcode.Series(idx)
                If idx < labls.Length Then
                    mSeries.Name = labls(idx)
                Else
                    mSeries.Name = "Unnamed"
                End If
                mSeries.Points.Clear()
                mPoint = New SeriesPoint(labls(idx))
                mSeries.Points.Add(mPoint)
            Next


            ' Only the first five rows are used. With three rows, series 0 to 2 get data and
            ' series 3 and 4 keep their placeholders.
            For I = 0 To mDs.Tables("Recvhead").Rows.Count - 1
                If I > 4 Then Exit For
                ' The lookup reuses myCmd on the open connection, and clearing Parameters stops
                ' the previous rank's code from being bound as well.
                mTempstr = "Select * From Apcode Where Apcode = " & mCodeParam
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mTempstr
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue(mCodeParam, mDs.Tables("Recvhead").Rows(I).Item("Apcode") & "")
                    mySqldr = .ExecuteReader
                End With
                ' HasRows is true when the lookup matched. A missing code, or a null Apcode or
                ' Apname, gives a label such as "Empty2" for the third rank.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If IsDBNull(mySqldr.Item("Apcode")) = False AndAlso IsDBNull(mySqldr.Item("Apname")) = False Then
                        lnrecs(I) = mySqldr.Item("Apname")
                    Else
                        lnrecs(I) = "Empty" & I
                    End If
                Else
                    lnrecs(I) = "Empty" & I
                End If
                ' The reader has to be closed before the next rank runs ExecuteReader on the same
                ' connection.
                mySqldr.Close()
                ChartTopfivestcode.Series(I).Points.Clear()
                ChartTopfivestcode.Series(I).ArgumentScaleType = ScaleType.Qualitative
                ChartTopfivestcode.Series(I).ValueScaleType = ScaleType.Numerical

                ChartTopfivestcode.Series(I).Points.Add(New SeriesPoint(lnrecs(I), New Double() {mDs.Tables("Recvhead").Rows(I).Item("Totalalls")}))
            Next

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            ' This runs after errors too, so the connection is always released. Closing an already
            ' closed connection does nothing.
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Works the same way as the Apcode chart, but sums Amount per Stgroupcode from View_recv,
    ''' labels each rank with Stgroupdes and draws into ChartTopfivestgroupcode.
    ''' </summary>
    Private Sub GenChartSummaryofTopfiveStgroupcode()
        Dim I As Integer
        Dim mDs As DataSet
        Dim mTempstr As String = ""

        If Trim(TxtRecvyear.Text).Length = 0 Then Return


        If myDatabasetype = 0 Then
            myConn = New OleDb.OleDbConnection
            myCmd = New OleDb.OleDbCommand
        ElseIf myDatabasetype = 1 Then
            myConn = New SqlClient.SqlConnection
            myCmd = New SqlClient.SqlCommand
        ElseIf myDatabasetype = 2 Then
            myConn = New MySql.Data.MySqlClient.MySqlConnection
            myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End If
        I = 0
        Cursor.Current = Cursors.WaitCursor
        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mFrommonth As Integer = CInt(TxtRecvyear.Text)
            Dim mTomonth As Integer = CInt(TxtRecvyear.Text)

            If mFrommonth > 2500 Then mFrommonth = mFrommonth - 543
            If mTomonth > 2500 Then mTomonth = mTomonth - 543

            Dim FromDate As DateTime = DateTime.ParseExact("01/" & 1.ToString("00") & "/" & mFrommonth.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
            Dim nweekday As Integer = System.DateTime.DaysInMonth(mTomonth, 12)
            Dim ToDate As DateTime = DateTime.ParseExact(nweekday.ToString & "/" & 12.ToString("00") & "/" & mTomonth.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)

            Dim mBranchParam As String = If(myDatabasetype = 0, "?", "@BranchNo")
            Dim mCodeParam As String = If(myDatabasetype = 0, "?", "@Code")

            mTempstr = "Select Stgroupcode, Sum(Amount) As Totalalls From View_recv "
            mTempstr = mTempstr & " Where Days Between " & SeekDate(FromDate.Date) & " And " & SeekDate(ToDate.Date) & " "

            mTempstr = mTempstr & " And Buystatus ='X' And BranchNo=" & mBranchParam & " "

            mTempstr = mTempstr & " Group By Stgroupcode Order By Totalalls Desc"

            If myDatabasetype = 0 Then
                myAdapter = New OleDb.OleDbDataAdapter
                myAdapter.SelectCommand = New OleDb.OleDbCommand(mTempstr, myConn)
            ElseIf myDatabasetype = 1 Then
                myAdapter = New SqlClient.SqlDataAdapter
                myAdapter.SelectCommand = New SqlClient.SqlCommand(mTempstr, myConn)
            ElseIf myDatabasetype = 2 Then
                myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mTempstr, myConn)
            End If
            myAdapter.SelectCommand.Parameters.AddWithValue(mBranchParam, myBranchNo & "")

            mDs = New DataSet
            myAdapter.Fill(mDs, "View_recv")
            Dim lnrecs(mDs.Tables("View_recv").Rows.Count) As String

            Dim idx As Integer = 0
            Dim labls As String() = New String() {"A", "B", "C", "D", "E"}

            Dim mSeries As Series
            Dim mPoint As SeriesPoint
            For idx = 0 To ChartTopfivestgroupcode.Series.Count - 1
                mSeries = ChartTopfivestgroupcode.Series(idx)
                If idx < labls.Length Then
                    mSeries.Name = labls(idx)
                Else
                    mSeries.Name = "Unnamed"
                End If
                mSeries.Points.Clear()
                mPoint = New SeriesPoint(labls(idx))
                mSeries.Points.Add(mPoint)
            Next


            For I = 0 To mDs.Tables("View_recv").Rows.Count - 1
                If I > 4 Then Exit For
                ' Looks up each ranked group code in the Stgroupcode table, which supplies the
                ' label for that rank.
                mTempstr = "Select * From Stgroupcode Where Stgroupcode = " & mCodeParam
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mTempstr
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue(mCodeParam, mDs.Tables("View_recv").Rows(I).Item("Stgroupcode") & "")
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' Only the code column is checked for null here, and the label is read from
                    ' Stgroupdes.
                    If IsDBNull(mySqldr.Item("Stgroupcode")) = False Then
                        lnrecs(I) = mySqldr.Item("Stgroupdes")
                    Else
                        lnrecs(I) = "Empty" & I
                    End If
                Else
                    lnrecs(I) = "Empty" & I
                End If
                mySqldr.Close()
                ChartTopfivestgroupcode.Series(I).Points.Clear()
                ChartTopfivestgroupcode.Series(I).ArgumentScaleType = ScaleType.Qualitative
                ChartTopfivestgroupcode.Series(I).ValueScaleType = ScaleType.Numerical

                ' The value is the yearly Amount sum for this group, and the argument is its
                ' description or its "Empty" fallback.
                ChartTopfivestgroupcode.Series(I).Points.Add(New SeriesPoint(lnrecs(I), New Double() {mDs.Tables("View_recv").Rows(I).Item("Totalalls")}))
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
    ''' Printing here means saving an image of the form through PrintData.
    ''' </summary>
    Private Sub BtnPrintRecvyear_Click(sender As Object, e As EventArgs) Handles BtnPrintRecvyear.Click

        PrintData()


    End Sub
    Private Sub PrintData()

        SaveCapturedFormImage()

    End Sub
    ''' <summary>
    ''' Copies a screen region whose top-left corner is the fixed screen point 129,110, sized like
    ''' SomeForm, into a new bitmap. Because it reads screen pixels, anything covering that area is
    ''' captured too, and the caller must dispose the returned bitmap.
    ''' </summary>
    Private Shared Function CaptureScreen(SomeForm As Form) As Bitmap
        Dim pic As Bitmap = New Bitmap(SomeForm.Width, SomeForm.Height)
        Using g As Graphics = Graphics.FromImage(pic)
            g.CopyFromScreen(New Point(129, 110), New Point(0, 0), SomeForm.Size)
        End Using
        Return pic
    End Function

    ''' <summary>
    ''' Renders the form itself with DrawToBitmap, so windows lying over it do not appear in the
    ''' image. Cancelling the dialog writes nothing.
    ''' </summary>
    Private Sub SaveCapturedFormImage()
        ' Create a Bitmap to store the captured image
        Using bmp As New Bitmap(Me.Width, Me.Height)

        ' Capture the form into the Bitmap
        Me.DrawToBitmap(bmp, New Rectangle(0, 0, Me.Width, Me.Height))

        ' Use a SaveFileDialog to save the image
        Using saveDialog As New SaveFileDialog()
            saveDialog.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            saveDialog.Title = "Save the Captured Form Image"
            saveDialog.DefaultExt = "png"
            ' When a name is typed without an extension, the dialog adds one, and that extension
            ' then picks the format below.
            saveDialog.AddExtension = True

            If saveDialog.ShowDialog() = DialogResult.OK Then
                ' Save the image based on the selected file type
                Dim filePath As String = saveDialog.FileName
                Dim imgFormat As System.Drawing.Imaging.ImageFormat = System.Drawing.Imaging.ImageFormat.Png

                ' EndsWith ignores case here. Only .jpg and .bmp endings change the
                ' format, and any other name is written as PNG.
                If filePath.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
                    imgFormat = System.Drawing.Imaging.ImageFormat.Jpeg
                ElseIf filePath.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    imgFormat = System.Drawing.Imaging.ImageFormat.Bmp
                End If

                ' The bitmap stays alive until the outer Using ends, which is after this save.
                bmp.Save(filePath, imgFormat)
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        End Using
    End Sub

End Class
