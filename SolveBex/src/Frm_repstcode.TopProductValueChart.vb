' Builds a chart of the five products with the highest sales totals for a chosen year. It also
' holds helpers that save the form as an image and rearrange the filter inputs for two report
' modes. GenChartTopsaleProductValue opens the shared connection for whichever of three database
' types is configured. It runs one grouped query over the year's date range for the current branch
' and copies up to five result rows into the first five series of ChartTopsaleProductAmount. The
' print button renders the form into a bitmap and writes it to a file the user picks, while the
' two radio-button handlers only show, hide, move and clear controls.
Imports DevExpress.XtraCharts

Partial Public Class Frm_repstcode
    Inherits System.Windows.Forms.Form

#Region "ขายตามปี"

    ''' <summary>
    ''' Fills the top-product chart from one aggregate query and reuses the shared myConn, myCmd and
    ''' myAdapter fields rather than local objects.
    ''' </summary>
    Private Sub GenChartTopsaleProductValue()
        ' Recreates the connection and command on each call for the configured provider: 0 is
        ' OleDb, 1 is SQL Server and 2 is MySQL, and any other value leaves the previous objects
        ' in place.
        Select Case myDatabasetype
            Case 0 'MS-Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 'MS-SQL
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 'My-SQL
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim Ds As DataSet
        Dim TopsaleProductLabel() As String
        Dim TopsaleProductValue As String = ""
        Dim N As Integer = 0

        Cursor.Current = Cursors.WaitCursor
        Try
            ' Closes a connection left open before its connection string is replaced, since
            ' ADO.NET refuses to change ConnectionString on an open connection.
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            Dim BeginDate As Date
            Dim EndDate As Date

            Dim NumDDayInEndYear As Integer

            ' The text is converted implicitly, so a blank or non-numeric year throws here and
            ' ends in the Catch below.
            Dim BeginYear As Integer = TxtSaleyear.Text
            Dim EndYear As Integer = TxtSaleyear.Text

            ' A year above 2500 is shifted down by 543, so an entry of 2566 becomes 2023.
            If BeginYear > 2500 Then BeginYear = BeginYear - 543
            If EndYear > 2500 Then EndYear = EndYear - 543

            ' For the year 2024 this parses 01/01/2024, and the fixed format with invariant
            ' culture keeps day and month from being swapped by the machine's locale.
            BeginDate = Date.ParseExact("01" & "/" & (1).ToString("00") & "/" & BeginYear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            ' December always has 31 days, so for 2024 the end date becomes 31/12/2024.
            NumDDayInEndYear = Date.DaysInMonth(EndYear, 12) '1 - 31
            EndDate = Date.ParseExact(NumDDayInEndYear.ToString & "/" & (12).ToString("00") & "/" & EndYear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            TopsaleProductValue = "Select Stcode, Stdes, Sum(Amount) As TotalAmount From View_sale"
            ' The date bounds are written into the SQL text through SeekDate, and only the branch
            ' goes in as a parameter; Between is inclusive, so sales on both end days count.
            TopsaleProductValue = TopsaleProductValue & " Where Days Between " & SeekDate(BeginDate.Date) & " And " & SeekDate(EndDate.Date) & " "
            TopsaleProductValue = TopsaleProductValue & " And Salestatus ='X' And BranchNo=@BranchNo "
            ' Sorting by the summed amount in descending order puts the top seller first, which
            ' the loop below relies on when it keeps only the first five rows.
            TopsaleProductValue = TopsaleProductValue & " Group By Stcode, Stdes Order By TotalAmount DESC"

            ' Each provider receives the same query text and the same @BranchNo value taken from
            ' myBranchNo.
            Select Case myDatabasetype
                Case 0 'MS-Access
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(TopsaleProductValue, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo)
                Case 1 'MS-SQL
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(TopsaleProductValue, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo)
                Case 2 'My-SQL
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(TopsaleProductValue, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo)
            End Select
            Ds = New DataSet
            myAdapter.Fill(Ds, "View_sale")

            ' ReDim takes an upper bound, so the array holds one slot more than the number of
            ' rows.
            ReDim TopsaleProductLabel(Ds.Tables("View_sale").Rows.Count)

            Dim Str() As String

            Str = {"A", "B", "C", "D", "E"}

            ' Each series is renamed A to E and reset to a single placeholder point labelled with
            ' the same letter, so a series with no product row shows that letter instead of older
            ' data.
            For i As Integer = 0 To ChartTopsaleProductAmount.Series.Count - 1

                Dim _the_series As Series = ChartTopsaleProductAmount.Series(i)
                ' Set the name of the series if a name is given
                If i < Str.Length Then
                    _the_series.Name = Str(i)
                Else
                    _the_series.Name = "Unnamed"
                End If
                ' Clear the data point placeholders
                _the_series.Points.Clear()

                Dim _point_placeholder As New SeriesPoint(Str(i))
                _the_series.Points.Add(_point_placeholder)
            Next i

            ' Row N goes into series N, so the best seller fills series A, and the loop stops
            ' after row 4; with only three result rows, series D and E keep their placeholders.
            For N = 0 To Ds.Tables("View_sale").Rows.Count - 1
                If N > 4 Then Exit For
                TopsaleProductLabel(N) = CStr(Ds.Tables("View_sale").Rows(N)("Stdes"))
                ' A blank or whitespace description gets a numbered label, so the third row with
                ' no description is shown as Empty2.
                If String.IsNullOrEmpty((TopsaleProductLabel(N))) Or String.IsNullOrWhiteSpace((TopsaleProductLabel(N))) Then
                    TopsaleProductLabel(N) = "Empty" & N
                End If
                mySqldr.Close()
                Me.ChartTopsaleProductAmount.Series(N).Points.Clear()
                ' Qualitative arguments make each description a category on the axis, and the
                ' single numeric value of the point is the row's TotalAmount.
                Me.ChartTopsaleProductAmount.Series(N).ArgumentScaleType = ScaleType.Qualitative
                Me.ChartTopsaleProductAmount.Series(N).ValueScaleType = ScaleType.Numerical
                Me.ChartTopsaleProductAmount.Series(N).Points.Add(New SeriesPoint(TopsaleProductLabel(N), New Double() {Ds.Tables("View_sale").Rows(N)("TotalAmount")}))
            Next

            myConn.Close()
        Catch ex As Exception
            ' Any failure in connecting, parsing the year or querying shows the prefixed error
            ' text, and the chart keeps whatever state it had reached.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Runs after success or error, so the wait cursor is always restored and the
            ' connection closed.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnPrintSaleyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintSaleyear.Click
        SaveCapturedFormImage()
    End Sub

    ''' <summary>
    ''' Copies a screen area the size of the form, starting at screen point (129, 110), into a new
    ''' bitmap that the caller must dispose.
    ''' </summary>
    Private Shared Function CaptureScreen(ByVal SomeForm As Form) As Bitmap
        ' Create a new bitmap with the dimensions of the form
        Dim CapturedFormImage As _
            New Bitmap(SomeForm.Width, SomeForm.Height)
        Using g As Graphics = Graphics.FromImage(CapturedFormImage)
            ' Copy the form image to the bitmap object defined above
            g.CopyFromScreen(New Point(129, 110), New Point(0, 0), SomeForm.Size)
        End Using
        ' Return the bitmap containing the form image
        Return CapturedFormImage
    End Function

    ' Captures and saves a Windows form image.
    Private Sub SaveCapturedFormImage()
        ' DrawToBitmap renders the form from its own controls rather than copying the screen, and
        ' the Using block disposes the bitmap whether the user saves or cancels.
        Using CapturedFormImage As New Bitmap(Me.Width, Me.Height) ' Create a bitmap the size of the current form
        Me.DrawToBitmap(CapturedFormImage, _
          New Rectangle(0, 0, Me.Width, Me.Height))    ' Draw the form into the bitmap
        ' Create a Save File Dialog box and get the 
        '  filename and type to save to.
        Using SFD As New SaveFileDialog()
            SFD.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            SFD.Title = "Save the Captured Form Image"
            SFD.DefaultExt = "png"
            SFD.AddExtension = True
            ' Cancelling the dialog skips both the save and the success message.
            If SFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim myFilename As String = SFD.FileName    ' Full filename to save to
                ' The default is the png format
                Dim tmpformat As Imaging.ImageFormat = Imaging.ImageFormat.Png
                ' Test the filename and set the file format by extension
                If myFilename.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
                    tmpformat = Imaging.ImageFormat.Jpeg
                ElseIf myFilename.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    tmpformat = Imaging.ImageFormat.Bmp
                End If
                CapturedFormImage.Save(myFilename, tmpformat) ' Save the image
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        End Using
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when this button becomes checked and when it is cleared, and the
    ''' same range-only layout is applied either way: begin and end boxes with their seek buttons,
    ''' plus ChkTransaction.
    ''' </summary>
    Private Sub RadioButton17_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton17.CheckedChanged
        LbFirstday.Visible = False
        LbBeginday.Visible = False
        LbEndday.Visible = False

        LbMultibegin.Visible = True
        LbMultibegin.Location = New Point(590, 33)
        LbMultiend.Visible = True
        LbMultiend.Location = New Point(590, 59)

        LbPrice.Visible = False
        LbStgroupcode.Visible = False
        LbBrandcode.Visible = False
        LbClasscode.Visible = False
        LbColorcode.Visible = False
        LbLocationmain.Visible = False
        LbMonth.Visible = False
        LbYears.Visible = False

        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        ' Both range boxes are emptied on every switch, so a range typed under another mode does
        ' not carry over.
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(695, 30)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(695, 56)
        TxtYear.Visible = False

        ComboPricetype.Visible = False
        ComboStgroupcode.Visible = False
        ComboBrandcode.Visible = False
        ComboClasscode.Visible = False
        ComboColorcode.Visible = False
        ComboLocationmain.Visible = False
        ComboMonth.Visible = False

        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New Point(855, 28)
        BtnSeekEnd.Visible = True
        BtnSeekEnd.Location = New Point(855, 54)
        BtnRefresh.Visible = False

        BtnRefreshBrand.Visible = False
        BtnRefreshClass.Visible = False
        BtnRefreshColor.Visible = False
        BtnRefreshLocation.Visible = False

        ChkTransaction.Visible = True
        ChkQuan.Visible = False
        ChkTransaction.Location = New Point(695, 82)
    End Sub

    ''' <summary>
    ''' Applies the same range layout as RadioButton17, adds the month combo and year box on a third
    ''' row, and hides ChkTransaction while moving it lower.
    ''' </summary>
    Private Sub RadioButton18_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton18.CheckedChanged
        LbFirstday.Visible = False
        LbBeginday.Visible = False
        LbEndday.Visible = False

        LbMultibegin.Visible = True
        LbMultibegin.Location = New Point(590, 33)
        LbMultiend.Visible = True
        LbMultiend.Location = New Point(590, 59)

        LbPrice.Visible = False
        LbStgroupcode.Visible = False
        LbBrandcode.Visible = False
        LbClasscode.Visible = False
        LbColorcode.Visible = False
        LbLocationmain.Visible = False

        LbMonth.Visible = True
        LbMonth.Location = New Point(590, 85)
        LbYears.Visible = True
        LbYears.Location = New Point(756, 86)

        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(695, 30)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(695, 56)
        TxtYear.Visible = True
        TxtYear.Location = New Point(790, 82)

        ComboPricetype.Visible = False
        ComboStgroupcode.Visible = False
        ComboBrandcode.Visible = False
        ComboClasscode.Visible = False
        ComboColorcode.Visible = False
        ComboLocationmain.Visible = False
        ComboMonth.Visible = True
        ComboMonth.Location = New Point(695, 81)

        BtnSeekBegin.Visible = True
        BtnSeekBegin.Location = New Point(855, 28)
        BtnSeekEnd.Visible = True
        BtnSeekEnd.Location = New Point(855, 54)
        BtnRefresh.Visible = False

        BtnRefreshBrand.Visible = False
        BtnRefreshClass.Visible = False
        BtnRefreshColor.Visible = False
        BtnRefreshLocation.Visible = False

        ChkTransaction.Visible = False
        ChkQuan.Visible = False
        ChkTransaction.Location = New Point(695, 108)
    End Sub

#End Region

End Class
