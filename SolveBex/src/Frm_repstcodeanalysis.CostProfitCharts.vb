' Builds two bar charts of the five best stock items for the year typed in TxtSaleyear, one ranked
' by total cost and one by total profit, and lets the user save a picture of the form. Both chart
' routines share the form-level myConn, myCmd and myAdapter fields, which they rebuild on every
' call for the provider chosen by myDatabasetype. Each routine then opens the connection, queries
' View_sale for one branch, fills a DataSet and plots the top five rows.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports DevExpress.XtraCharts

Partial Public Class Frm_repstcodeanalysis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills ChartTopCost with the five items that have the highest summed cost for the chosen year
    ''' and branch, one chart series per item.
    ''' </summary>
    Private Sub GenChartTopCost()
        ' Values 0, 1 and 2 select OleDb, SQL Server and MySQL objects; any other value leaves
        ' myConn and myCmd as they were before the call.
        Select Case myDatabasetype
            Case Is = 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case Is = 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case Is = 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim ds As DataSet
        Dim Time_mydr As OleDbDataReader
        Dim Time_mySqldr As SqlClient.SqlDataReader
        Dim Time_MyComdr As MySqlDataReader

        Dim maxAmount As Integer

        Dim SqlStr As String = ""
        Dim NewStDate, NewToDate As Date
        Dim i, myMonth, myYear As Integer
        Dim ArrDay(), ArrMonth(), ArrYear() As String
        Dim xSerie As String()
        Dim nseries As Integer
        Dim value As SeriesPoint
        Dim cs As DevExpress.XtraCharts.Series
        i = 0
        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                ' The shared connection is closed first so a fresh connection string can be
                ' assigned and opened.
                If (.State = ConnectionState.Open) Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            myYear = CInt(TxtSaleyear.Text)
            Dim xBackYear As Integer
            xBackYear = CInt(TxtSaleyear.Text)

            ' A year above 2500 is reduced by 543, so an entry of 2567 is queried as 2024, while
            ' 2024 stays unchanged.
            If myYear > 2500 Then myYear = myYear - 543
            If xBackYear > 2500 Then xBackYear = xBackYear - 543

            ' The range runs from 1 January to 31 December of that year; both ends are parsed with
            ' a fixed dd/MM/yyyy pattern so the user's culture cannot change the meaning.
            NewStDate = Date.ParseExact("01/" & 1.ToString("00") & "/" & (myYear).ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            maxAmount = DateTime.DaysInMonth(xBackYear, 12)
            NewToDate = Date.ParseExact(maxAmount.ToString & "/" & 12.ToString("00") & "/" & xBackYear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            SqlStr = "Select Stcode, Stdes, Sum(Sumcost) As Totalcost "
            SqlStr = SqlStr & " From View_sale "
            ' The two dates are formatted by SeekDate and placed into the SQL text; only the
            ' branch number goes in as a parameter.
            SqlStr = SqlStr & " Where Days Between " & SeekDate(NewStDate.Date) & " And " & SeekDate(NewToDate.Date) & " "
            ' OleDb takes a positional "?" marker, while SQL Server and MySQL take the named
            ' @BranchNo marker.
            SqlStr = SqlStr & " And Salestatus ='X' And BranchNo=" & If(myDatabasetype = 0, "?", "@BranchNo") & " "
            SqlStr = SqlStr & " Group By Stcode, Stdes Order By Totalcost Desc;"

            Select Case myDatabasetype
                Case Is = 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(SqlStr, myConn)
                Case Is = 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(SqlStr, myConn)
                Case Is = 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(SqlStr, myConn)
            End Select
            ' One parameter serves all three providers; OleDb binds it by position and ignores the
            ' name. A Nothing branch number is sent as an empty string.
            myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", If(myBranchNo, ""))

            ds = New DataSet

            myAdapter.Fill(ds, "View_sale")
            ' ReDim gives Rows.Count + 1 slots, which covers indexes 0 to 4 used below.
            ReDim ArrDay(ds.Tables("View_sale").Rows.Count)
            xSerie = {"A", "B", "C", "D", "E"}
            ' Each existing series is renamed A to E and left with a single placeholder point, so
            ' a series with no matching row still shows its label.
            For nseries = 0 To ChartTopCost.Series.Count - 1
                cs = ChartTopCost.Series(nseries)
                If nseries < xSerie.Length Then
                    cs.Name = xSerie(nseries)
                Else
                    cs.Name = "Unnamed"
                End If
                cs.Points.Clear()

                value = New SeriesPoint((xSerie(nseries)))
                cs.Points.Add(value)
            Next

            ' Rows arrive sorted by cost, highest first, so exiting after index 4 keeps the top
            ' five; row i is drawn in series i.
            For i = 0 To ds.Tables("View_sale").Rows.Count - 1

                If i > 4 Then
                    Exit For
                End If
                ArrDay(i) = Convert.ToString(ds.Tables("View_sale").Rows(i).Item("Stdes"))

                ' A blank or whitespace description becomes "Empty" plus the row index, for
                ' example "Empty2", so every bar has a visible label.
                If String.IsNullOrEmpty(ArrDay(i)) Or String.IsNullOrWhiteSpace(ArrDay(i)) Then
                    ArrDay(i) = "Empty" & (i).ToString
                End If

                mySqldr.Close()

                'TotalCost
                ChartTopCost.Series(i).Points.Clear()

                ' The placeholder point is removed and the series gets a text argument and a
                ' numeric value, giving one bar named after the item.
                ChartTopCost.Series(i).ArgumentScaleType = ScaleType.Qualitative
                ChartTopCost.Series(i).ValueScaleType = ScaleType.Numerical
                ChartTopCost.Series(i).Points.Add(New SeriesPoint(ArrDay(i), New Double() {CDbl(ds.Tables("View_sale").Rows(i).Item("Totalcost"))}))
            Next
            myConn.Close()
        Catch ex As Exception
            ' Any failure, including a year that is not a number, is shown to the user after
            ' mErrorMsg instead of being rethrown.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            ' Runs on success and on error, so the wait cursor is always reset and the connection
            ' closed.
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as GenChartTopCost but ranks by profit and draws into ChartTopProfit.
    ''' </summary>
    Private Sub GenChartTopProfit()
        Select Case myDatabasetype
            Case Is = 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case Is = 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case Is = 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim ds As DataSet
        Dim Time_mydr As OleDbDataReader
        Dim Time_mySqldr As SqlClient.SqlDataReader
        Dim Time_MyComdr As MySqlDataReader

        Dim maxAmount As Integer

        Dim SqlStr As String = ""
        Dim NewStDate, NewToDate As Date
        Dim i, myMonth, myYear As Integer
        Dim ArrDay(), ArrMonth(), ArrYear() As String
        Dim xSerie As String()
        Dim nseries As Integer
        Dim value As SeriesPoint
        Dim cs As DevExpress.XtraCharts.Series
        i = 0
        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                If (.State = ConnectionState.Open) Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            myYear = CInt(TxtSaleyear.Text)
            Dim xBackYear As Integer
            xBackYear = CInt(TxtSaleyear.Text)

            If myYear > 2500 Then myYear = myYear - 543
            If xBackYear > 2500 Then xBackYear = xBackYear - 543

            NewStDate = Date.ParseExact("01/" & 1.ToString("00") & "/" & (myYear).ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            maxAmount = DateTime.DaysInMonth(xBackYear, 12)
            NewToDate = Date.ParseExact(maxAmount.ToString & "/" & 12.ToString("00") & "/" & xBackYear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            ' Profit per item is the sum of Amount minus Sumcost; for rows with amounts 500 and
            ' 300 and costs 350 and 200 the total is 250.
            SqlStr = "Select Stcode, Stdes, Sum(Amount - Sumcost) As Totalprofit "
            SqlStr = SqlStr & " From View_sale "
            SqlStr = SqlStr & " Where Days Between " & SeekDate(NewStDate.Date) & " And " & SeekDate(NewToDate.Date) & " "
            SqlStr = SqlStr & " And Salestatus ='X' And BranchNo=" & If(myDatabasetype = 0, "?", "@BranchNo") & " "
            ' Sorting descending puts the most profitable item first, which the top-five loop
            ' below relies on.
            SqlStr = SqlStr & " Group By Stcode, Stdes Order By Totalprofit DESC;"

            Select Case myDatabasetype
                Case Is = 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(SqlStr, myConn)
                Case Is = 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(SqlStr, myConn)
                Case Is = 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(SqlStr, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", If(myBranchNo, ""))

            ds = New DataSet

            myAdapter.Fill(ds, "View_sale")
            ReDim ArrDay(ds.Tables("View_sale").Rows.Count)


            xSerie = {"A", "B", "C", "D", "E"}

            For nseries = 0 To ChartTopProfit.Series.Count - 1
                cs = ChartTopProfit.Series(nseries)
                If nseries < xSerie.Length Then
                    cs.Name = xSerie(nseries)
                Else
                    cs.Name = "Unnamed"
                End If
                cs.Points.Clear()

                value = New SeriesPoint((xSerie(nseries)))
                cs.Points.Add(value)
            Next

            ' Only the first five rows are plotted, each into the series at the same index.
            For i = 0 To ds.Tables("View_sale").Rows.Count - 1

                If i > 4 Then
                    Exit For
                End If
                ' An empty or whitespace description is replaced below so the bar still gets a
                ' label.
                ArrDay(i) = CStr(ds.Tables("View_sale").Rows(i).Item("Stdes"))

                If String.IsNullOrEmpty(ArrDay(i)) Or String.IsNullOrWhiteSpace(ArrDay(i)) Then
                    ArrDay(i) = "Empty" & (i).ToString
                End If

                mySqldr.Close()

                'Totalprofit
                ChartTopProfit.Series(i).Points.Clear()

                ChartTopProfit.Series(i).ArgumentScaleType = ScaleType.Qualitative
                ChartTopProfit.Series(i).ValueScaleType = ScaleType.Numerical
                ' The value plotted is the computed Totalprofit column, converted to Double.
                ChartTopProfit.Series(i).Points.Add(New SeriesPoint(ArrDay(i), New Double() {CDbl(ds.Tables("View_sale").Rows(i).Item("Totalprofit"))}))
            Next
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' The print button saves an image of the form through a save dialog rather than sending it to
    ''' a printer.
    ''' </summary>
    Private Sub BtnPrintSaleyear_Click(sender As Object, e As EventArgs) Handles BtnPrintSaleyear.Click
        SaveCapturedFormImage()
    End Sub

    'Function to capture the form
    Private Shared Function CaptureScreen(ByVal SomeForm As Form) As Bitmap
        ' The bitmap has the form's outer size, and the copy below fills it from the screen.
        Dim Result As New Bitmap(SomeForm.Width, SomeForm.Height)
        Using G As Graphics = Graphics.FromImage(Result)
            ' Copies the screen area of form size whose top-left corner is at screen point (129,
            ' 110), not at the form's own location.
            G.CopyFromScreen(New Point(129, 110), New Point(0, 0), SomeForm.Size)
        End Using

        Return Result
    End Function

    'Function to save captured form image to a PNG file
    Private Sub SaveCapturedFormImage()
        ' Capture the form image
        Using formImage As Bitmap = New Bitmap(Me.Width, Me.Height)
        ' DrawToBitmap renders the form itself, so the image does not depend on what is shown on
        ' screen above it.
        Me.DrawToBitmap(formImage, New Rectangle(0, 0, Me.Width, Me.Height))

        ' Prompt user to save the image
        Using saveFileDialog As New SaveFileDialog()
            ' The filter lists three formats; DefaultExt and AddExtension add ".png" when the user
            ' types a name with no extension.
            saveFileDialog.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            saveFileDialog.Title = "Save the Captured Form Image"
            saveFileDialog.DefaultExt = "png"
            saveFileDialog.AddExtension = True

            ' Show dialog and check if user clicked OK
            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                ' Save the image to the selected file
                Dim imagePath As String = saveFileDialog.FileName
                ' PNG is the fallback for any name that does not end in .jpg or .bmp.
                Dim imageFormat As Imaging.ImageFormat = Imaging.ImageFormat.Png

                ' Set image format based on file extension
                If imagePath.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
                    ' The check ignores case, so "report.JPG" is saved as JPEG.
                    imageFormat = Imaging.ImageFormat.Jpeg
                ElseIf imagePath.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    imageFormat = Imaging.ImageFormat.Bmp
                End If

                ' Saving happens only after OK; on Cancel nothing is written and the Using blocks
                ' still dispose the dialog and the bitmap.
                formImage.Save(imagePath, imageFormat)
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        End Using
    End Sub

End Class
