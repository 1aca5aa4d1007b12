' Builds a bar chart of summed Totalall amounts per Opencode for one calendar year, saves a
' picture of the form to a file, and switches the filter panel to its begin/end day layout.
' GenChartYearSummarybytype opens the shared myConn for the provider chosen by myDatabasetype and
' fills a DataSet through the shared myAdapter. It then writes up to five result rows into the
' first five series of ChartYearSummarybytype. The print button renders the form into a bitmap and
' saves it under a name the user picks.
Imports DevExpress.XtraCharts
Imports System.Drawing.Imaging

Partial Public Class Frm_reprecvother
    Inherits System.Windows.Forms.Form

    Private Sub GenChartYearSummarybytype()

        'create new connection 
        Select Case (myDatabasetype)
            ' The provider follows myDatabasetype: 0 OleDb, 1 SQL Server client, 2 MySQL; any
            ' other value keeps whatever myConn and myCmd held before.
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

        'declare variable
        Dim myDs As DataSet
        Dim mySql As String = ""
        Dim RecordCount As Integer
        RecordCount = 0

        'show hourglass 
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim mySqlDr As OleDb.OleDbDataReader
        Dim mySqlDrPs1 As SqlClient.SqlDataReader
        Dim mySqlDrMy1 As MySql.Data.MySqlClient.MySqlDataReader

        Try

            'open connection
            With myConn
                ' Closing first lets the shared connection take the current myStrConn even if an
                ' earlier run left it open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim fromdate, ToDate As Date
            Dim SelectSaleyear1, SelectSaleyear2, ENDsales As Integer
            ' A non-numeric TxtSaleyear makes CType throw, which goes to the Catch before any
            ' series is touched.
            SelectSaleyear1 = CType(Me.TxtSaleyear.Text, Integer)
            SelectSaleyear2 = CType(Me.TxtSaleyear.Text, Integer)
            ' Years above 2500 drop by 543, so 2567 becomes 2024; both year variables get the same
            ' value, so the range is always one whole calendar year.
            If SelectSaleyear1 > 2500 Then
                SelectSaleyear1 = SelectSaleyear1 - 543
            End If
            If SelectSaleyear2 > 2500 Then
                SelectSaleyear2 = SelectSaleyear2 - 543
            End If

            fromdate = Date.ParseExact("01" & "/" & 1.ToString("00") & "/" & SelectSaleyear1.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ' December always has 31 days, so for 2024 the range runs 01/01/2024 to 31/12/2024;
            ' the exact invariant-culture parse keeps day and month order the same under any
            ' regional settings.
            ENDsales = System.DateTime.DaysInMonth(CType(SelectSaleyear2, Integer), 12)

            ToDate = Date.ParseExact(ENDsales.ToString & "/" & 12.ToString("00") & "/" & SelectSaleyear2.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            ' The query returns one row per Opencode with Totalall summed over the inclusive
            ' Between range, sorted by Opencode, so series order follows that sort. SeekDate
            ' writes the dates into the SQL text.
            mySql = "Select Opencode, Sum(Totalall) As Totalall from Recvotherhead "
            mySql = mySql & " Where Days Between " & SeekDate(fromdate.Date) & " And " & SeekDate(ToDate.Date) & " "
            mySql = mySql & " Group By Opencode Order By Opencode"

            'set data adapter command
            Select Case (myDatabasetype)
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select

            myDs = New DataSet
            myAdapter.Fill(myDs, "Recvotherhead")

            'create array 
            Dim item(myDs.Tables("Recvotherhead").Rows.Count) As String
            ' Five placeholder labels, one for each series the row loop below can fill.
            Dim opencodeName() As String = {"OC1", "OC2", "OC3", "OC4", "OC5"}
            Dim i, j, amountdate As Integer

            Dim chartSeries As Series
            Dim seriesPoint As SeriesPoint

            ' Clear existing series
            For j = 0 To ChartYearSummarybytype.Series.Count - 1

                ' Each existing series is renamed and emptied, then gets one placeholder point
                ' with an argument and no value, so a series that receives no row still shows its
                ' label.
                chartSeries = ChartYearSummarybytype.Series(j)

                ' Assign names to series
                If j < opencodeName.Length Then
                    chartSeries.Name = opencodeName(j)
                Else
                    chartSeries.Name = "Unnamed"
                End If

                ' Clear existing series and label points
                chartSeries.Points.Clear()

                seriesPoint = New SeriesPoint(opencodeName(j))
                chartSeries.Points.Add(seriesPoint)
            Next

            amountdate = myDs.Tables("Recvotherhead").Rows.Count

            ' Only the first five rows are charted, row i going into Series(i) as one point of
            ' Opencode and Totalall. With rows A=100 and B=250, Series(0) shows A at 100,
            ' Series(1) shows B at 250, Series(2) to Series(4) keep their placeholders, and a
            ' sixth code is dropped.
            For i = 0 To (amountdate - 1)
                If i > 4 Then Exit For
                item(i) = myDs.Tables("Recvotherhead").Rows(i).Item("Opencode").ToString()
                ' A blank or whitespace code becomes "Empty" plus the row index, such as "Empty2",
                ' so the point still has a distinct argument.
                If String.IsNullOrEmpty(item(i)) Or String.IsNullOrWhiteSpace(item(i)) Then
                    item(i) = "Empty" & i
                End If

                If mySqldr IsNot Nothing Then mySqldr.Close()
                ChartYearSummarybytype.Series(i).Points.Clear()
                ' A qualitative argument scale treats the codes as category labels, not as numbers
                ' or dates.
                ChartYearSummarybytype.Series(i).ArgumentScaleType = ScaleType.Qualitative
                ChartYearSummarybytype.Series(i).ValueScaleType = ScaleType.Numerical
                ChartYearSummarybytype.Series(i).Points.Add(New SeriesPoint(item(i), New Double() {myDs.Tables("Recvotherhead").Rows(i).Item("Totalall")}))
            Next

            myConn.Close()

        Catch ex As Exception
            ' Any failure in connecting, parsing, querying or charting ends here, and series
            ' already updated keep their new points.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            'close connection
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            ' Finally restores the cursor and closes the connection whether or not an error
            ' occurred.
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnPrintSaleyear_Click(sender As Object, e As EventArgs) Handles BtnPrintSaleyear.Click
        SaveCapturedFormImage()
    End Sub


    ''' <summary>
    ''' Copies the screen area starting at screen point (129,110), not the form's own position, into
    ''' a bitmap the size of the form; the caller must dispose the returned bitmap.
    ''' </summary>
    Private Shared Function CaptureScreen(SomeForm As System.Windows.Forms.Form) As Bitmap
        Dim SomeBitmap As New Bitmap(SomeForm.Width, SomeForm.Height)
        Using G As Graphics = Graphics.FromImage(SomeBitmap)
            ' Set Reference to Area of Screen to be copied
            G.CopyFromScreen(New Point(129, 110), New Point(0, 0), SomeForm.Size)
        End Using
        Return SomeBitmap
    End Function

    Private Sub SaveCapturedFormImage()
        ' Capture the form image
        Using formImage As New Bitmap(Me.Width, Me.Height)
        ' DrawToBitmap paints the form from its own controls instead of copying pixels from the
        ' screen.
        Me.DrawToBitmap(formImage, New Rectangle(0, 0, Me.Width, Me.Height))

        ' Prompt the user to save the image
        Using saveDialog As New SaveFileDialog()
            saveDialog.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            saveDialog.Title = "Save the Captured Form Image"
            saveDialog.DefaultExt = "png"
            saveDialog.AddExtension = True

            ' Cancelling saves nothing, and the outer Using disposes the bitmap either way.
            If saveDialog.ShowDialog() = DialogResult.OK Then
                ' Save the image
                Dim filePath As String = saveDialog.FileName
                Dim saveFormat As ImageFormat = ImageFormat.Png

                ' EndsWith ignores case here, so only .jpg and .bmp pick their own format. Every
                ' other name is saved as PNG.
                If filePath.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
                    saveFormat = ImageFormat.Jpeg
                ElseIf filePath.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    saveFormat = ImageFormat.Bmp
                End If

                formImage.Save(filePath, saveFormat)
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        End Using
    End Sub


    ''' <summary>
    ''' Checked is never read, so this layout is applied both when this button becomes checked and
    ''' when it becomes unchecked.
    ''' </summary>
    Private Sub RadioButton18_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton18.CheckedChanged

        Me.LbBeginday.Visible = True
        Me.TxtBeginday.Visible = True
        Me.LbEndday.Visible = True
        Me.TxtEndday.Visible = True

        Me.LbMultibegin.Visible = False
        Me.TxtMultibegin.Visible = False
        Me.BtnSeekBegin.Visible = False
        Me.LbMultiend.Visible = False
        Me.TxtMultiend.Visible = False
        Me.BtnSeekEnd.Visible = False

        ' The location controls move to fixed pixel positions, so they land in the same place
        ' whichever layout was shown before.
        Me.LbLocationcode.Location = New Point(590, 87)
        Me.ComboLocationcode.Location = New Point(697, 84)
        Me.BtnLocationrefresh.Location = New Point(857, 82)

        Me.LbLocationcode.Visible = True
        Me.ComboLocationcode.Visible = True
        Me.BtnLocationrefresh.Visible = True

        Me.LbStgroupcode.Visible = False
        Me.ComboStgroupcode.Visible = False
        Me.BtnStgrouprefresh.Visible = False

        Me.LbMulticode.Visible = False
        Me.TxtMulticode.Visible = False
        Me.BtnMulticode.Visible = False

        Me.LbYear.Visible = False
        Me.TxtYear.Visible = False
        ' Clearing the multi-range and multi-code boxes drops values typed in another layout, and
        ' the progress bar restarts at zero.
        Me.TxtMultibegin.Text = ""
        Me.TxtMultiend.Text = ""
        Me.TxtMulticode.Text = ""
        ProgressBar.Value = 0

    End Sub
End Class
