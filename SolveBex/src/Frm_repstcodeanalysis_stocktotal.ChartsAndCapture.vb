' Builds two DevExpress charts for the year typed in TxtSaleyear: one of the stock items with the
' highest total cost and one of those with the highest total profit. Both use View_sale rows with
' Salestatus 'X' for the current branch. Each chart routine opens a fresh connection of the
' provider type set in myModule and converts a year above 2500 by subtracting 543. It then queries
' a 1 January to 31 December range, fills a DataSet and rewrites the chart's series so that ranked
' row i lands in series i. The two routines share the myConn, myCmd and myAdapter variables, and
' each replaces all three when it runs. The print button saves a rendering of the whole form to an
' image file the user picks.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraCharts

Partial Public Class Frm_repstcodeanalysis_stocktotal
    Inherits System.Windows.Forms.Form

#Region "Gen Chart Top Cost"
    ''' <summary>
    ''' Ranks items by summed Sumcost over one year and plots at most the first five, one item per
    ''' series of ChartTopCost.
    ''' </summary>
    Private Sub GenChartTopCost()
        Dim CommandStr As String = ""
        Dim ds, DsFullBasket As DataSet
        Dim v As Integer = 0

        '''' Create new connection for this batch  
        Select Case myModule.myDatabasetype
            ' The provider classes created here must match myDatabasetype, because the adapter
            ' chosen further down attaches its command to this same myConn.
            Case myModule.enumDatabaseType.MicrosoftAccess
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case myModule.enumDatabaseType.MicrosoftSqlServer
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case myModule.enumDatabaseType.MySql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Cursor.Current = Cursors.WaitCursor

        Try

            ' ConnectionString can only be assigned while the connection is closed, so an open
            ' connection is closed first.
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim uptChartongoing As Integer
            Dim DsStartdate, DsEnddate As Integer
            Dim startdate, enddate As DateTime
            Dim days As Integer
            Dim DsdaysArr() As String
            Dim xaxis() As String

            ' Both ends of the range come from the same text box, so the query always covers one
            ' calendar year. Non-numeric text makes CInt throw, and the Catch below reports it.
            DsStartdate = CInt(TxtSaleyear.Text)
            DsEnddate = CInt(TxtSaleyear.Text)

            ' Years above 2500 are shifted down, so 2566 becomes 2023. Years of 2500 or less are
            ' used unchanged.
            If DsStartdate > 2500 Then
                DsStartdate -= 543
            End If
            If DsEnddate > 2500 Then
                DsEnddate -= 543
            End If
            Dim month As Integer = 1
            ' Parsing with a fixed format and InvariantCulture keeps the result independent of the
            ' user's locale, so startdate is always 1 January.
            startdate = DateTime.ParseExact("01" & "/" & month.ToString("00") & "/" & DsStartdate.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ' December always has 31 days, so enddate is 31 December of the same year.
            days = DateTime.DaysInMonth(DsEnddate, 12)
            month = 12
            enddate = DateTime.ParseExact(days.ToString & "/" & month.ToString("00") & "/" & DsEnddate.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)


            CommandStr = "Select Stcode, Stdes, Sum(Sumcost) As Totalcost "
            CommandStr = CommandStr & " From View_sale "
            ' The date bounds are spliced into the SQL text through SeekDate, while the branch
            ' goes in as the @BranchNo parameter.
            CommandStr = CommandStr & " Where Days Between " & SeekDate(startdate.Date) & " And " & SeekDate(enddate.Date) & " "
            CommandStr = CommandStr & " And Salestatus ='X' And BranchNo=@BranchNo "
            ' The descending sort puts the largest total cost first, so the first five rows are
            ' the top five items.
            CommandStr = CommandStr & " Group By Stcode, Stdes Order By Sum(Sumcost) Desc;"

            Select Case myDatabasetype
                Case enumDatabaseType.MicrosoftAccess
                    myAdapter = New OleDbDataAdapter
                    Dim oleSelect As New OleDbCommand(CommandStr, myConn)
                    ' Concatenating with "" passes the branch number as a string value.
                    oleSelect.Parameters.AddWithValue("@BranchNo", "" & myBranchNo)
                    myAdapter.SelectCommand = oleSelect
                Case enumDatabaseType.MicrosoftSqlServer
                    myAdapter = New SqlDataAdapter
                    Dim sqlSelect As New SqlCommand(CommandStr, myConn)
                    sqlSelect.Parameters.AddWithValue("@BranchNo", "" & myBranchNo)
                    myAdapter.SelectCommand = sqlSelect
                Case enumDatabaseType.MySql
                    myAdapter = New MySqlDataAdapter
                    Dim mySelect As New MySqlCommand(CommandStr, myConn)
                    mySelect.Parameters.AddWithValue("@BranchNo", "" & myBranchNo)
                    myAdapter.SelectCommand = mySelect
            End Select

            ds = New DataSet
            myAdapter.Fill(ds, "View_sale")

            ' The array gets Rows.Count + 1 slots, but at most the first five are filled.
            ReDim DsdaysArr(ds.Tables("View_sale").Rows.Count)
            xaxis = New String() {"A", "B", "C", "D", "E"}

            Dim Cyear As Series
            Dim P As SeriesPoint

            ' Every series is renamed A, B, C and so on, and given a single point with only an
            ' argument. A series left without a matching result row still shows that placeholder
            ' label.
            For I As Integer = 0 To ChartTopCost.Series.Count - 1
                Cyear = ChartTopCost.Series(I)
                If I < xaxis.Length Then
                    Cyear.Name = xaxis(I)
                Else
                    Cyear.Name = "Unnamed"
                End If
                Cyear.Points.Clear()
                P = New SeriesPoint(xaxis(I))
                Cyear.Points.Add(P)
            Next

            ' Row i is written to series i. The exit once i passes 4 caps the plot at five rows,
            ' and the chart needs a series for each row plotted.
            For i As Integer = 0 To ds.Tables("View_sale").Rows.Count - 1
                If i > 4 Then
                    Exit For
                End If
                DsdaysArr(i) = Convert.ToString(ds.Tables("View_sale").Rows(i).Item("Stdes"))
                ' A blank or whitespace-only description becomes "Empty" plus the row index, for
                ' example "Empty2", so each bar still gets a distinct qualitative argument.
                If String.IsNullOrEmpty(DsdaysArr(i)) Or String.IsNullOrWhiteSpace(DsdaysArr(i)) Then
                    DsdaysArr(i) = "Empty" & i
                End If

                mySqldr.Close()
                ' Clearing removes the placeholder point. It is replaced by one point whose
                ' argument is the description and whose value is the total. A null total makes
                ' CDbl throw, which ends up in the Catch.
                ChartTopCost.Series(i).Points.Clear()
                ChartTopCost.Series(i).ArgumentScaleType = ScaleType.Qualitative
                ChartTopCost.Series(i).ValueScaleType = ScaleType.Numerical
                ChartTopCost.Series(i).Points.Add(New DevExpress.XtraCharts.SeriesPoint(DsdaysArr(i), CDbl(ds.Tables("View_sale").Rows(i).Item("Totalcost"))))
            Next
            ' Closing a connection that is already closed does nothing, so the second Close in
            ' Finally is harmless on this path.
            myConn.Close()
            Exit Sub
        Catch ex As Exception
            ' Failures in parsing, connecting, querying or charting all show the same warning. The
            ' chart keeps whatever series state it had reached.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
#End Region

#Region "Gen Chart Top Profit"
    ''' <summary>
    ''' Follows the same steps as GenChartTopCost but ranks items by summed profit and fills
    ''' ChartTopProfit.
    ''' </summary>
    Private Sub GenChartTopProfit()
        Dim CommandStr As String = ""
        Dim ds, DsFullBasket As DataSet
        Dim v As Integer = 0

        '''' Create new connection for this batch  
        Select Case myModule.myDatabasetype
            Case myModule.enumDatabaseType.MicrosoftAccess
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case myModule.enumDatabaseType.MicrosoftSqlServer
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case myModule.enumDatabaseType.MySql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Cursor.Current = Cursors.WaitCursor

        Try

            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim uptChartongoing As Integer
            Dim DsStartdate, DsEnddate As Integer
            Dim startdate, enddate As DateTime
            Dim days As Integer
            Dim DsdaysArr() As String
            Dim xaxis() As String

            DsStartdate = CInt(TxtSaleyear.Text)
            DsEnddate = CInt(TxtSaleyear.Text)

            If DsStartdate > 2500 Then
                DsStartdate -= 543
            End If
            If DsEnddate > 2500 Then
                DsEnddate -= 543
            End If
            Dim month As Integer = 1
            ' startdate is 1 January and enddate 31 December of the converted year, built exactly
            ' as in the cost chart.
            startdate = DateTime.ParseExact("01" & "/" & month.ToString("00") & "/" & DsStartdate.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            days = DateTime.DaysInMonth(DsEnddate, 12)
            month = 12
            enddate = DateTime.ParseExact(days.ToString & "/" & month.ToString("00") & "/" & DsEnddate.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)


            ' Profit per sale row is Amount minus Sumcost. For example, Amount 150 with Sumcost
            ' 100 adds 50, and an item sold at a loss gets a negative total.
            CommandStr = "Select Stcode, Stdes, Sum(Amount - Sumcost) As Totalprofit "
            CommandStr = CommandStr & " From View_sale "
            CommandStr = CommandStr & " Where Days Between " & SeekDate(startdate.Date) & " And " & SeekDate(enddate.Date) & " "
            CommandStr = CommandStr & " And Salestatus ='X' And BranchNo=@BranchNo "
            ' The descending sort on the same expression as the select list puts the most
            ' profitable items first.
            CommandStr = CommandStr & " Group By Stcode, Stdes Order By Sum(Amount - Sumcost) DESC;"

            Select Case myDatabasetype
                Case enumDatabaseType.MicrosoftAccess
                    myAdapter = New OleDbDataAdapter
                    Dim oleSelect As New OleDbCommand(CommandStr, myConn)
                    oleSelect.Parameters.AddWithValue("@BranchNo", "" & myBranchNo)
                    myAdapter.SelectCommand = oleSelect
                Case enumDatabaseType.MicrosoftSqlServer
                    myAdapter = New SqlDataAdapter
                    Dim sqlSelect As New SqlCommand(CommandStr, myConn)
                    sqlSelect.Parameters.AddWithValue("@BranchNo", "" & myBranchNo)
                    myAdapter.SelectCommand = sqlSelect
                Case enumDatabaseType.MySql
                    myAdapter = New MySqlDataAdapter
                    Dim mySelect As New MySqlCommand(CommandStr, myConn)
                    mySelect.Parameters.AddWithValue("@BranchNo", "" & myBranchNo)
                    myAdapter.SelectCommand = mySelect
            End Select

            ds = New DataSet
            myAdapter.Fill(ds, "View_sale")

            ReDim DsdaysArr(ds.Tables("View_sale").Rows.Count)
            xaxis = New String() {"A", "B", "C", "D", "E"}

            Dim Cyear As Series
            Dim P As SeriesPoint

            ' The same placeholder reset as in the cost chart runs on ChartTopProfit.
            For I As Integer = 0 To ChartTopProfit.Series.Count - 1
                Cyear = ChartTopProfit.Series(I)
                If I < xaxis.Length Then
                    Cyear.Name = xaxis(I)
                Else
                    Cyear.Name = "Unnamed"
                End If
                Cyear.Points.Clear()
                P = New SeriesPoint(xaxis(I))
                Cyear.Points.Add(P)
            Next

            For i As Integer = 0 To ds.Tables("View_sale").Rows.Count - 1
                If i > 4 Then
                    Exit For
                End If
                ' Each empty description is labelled with its row index, as in the cost chart.
                DsdaysArr(i) = Convert.ToString(ds.Tables("View_sale").Rows(i).Item("Stdes"))
                If String.IsNullOrEmpty(DsdaysArr(i)) Or String.IsNullOrWhiteSpace(DsdaysArr(i)) Then
                    DsdaysArr(i) = "Empty" & i
                End If

                mySqldr.Close()
                ChartTopProfit.Series(i).Points.Clear()
                ChartTopProfit.Series(i).ArgumentScaleType = ScaleType.Qualitative
                ChartTopProfit.Series(i).ValueScaleType = ScaleType.Numerical
                ' The value comes from the Totalprofit column, so a negative total is plotted as a
                ' negative bar.
                ChartTopProfit.Series(i).Points.Add(New DevExpress.XtraCharts.SeriesPoint(DsdaysArr(i), CDbl(ds.Tables("View_sale").Rows(i).Item("Totalprofit"))))
            Next
            myConn.Close()
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", _
                            MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' The print button saves an image file rather than sending anything to a printer.
    ''' </summary>
    Private Sub BtnPrintSaleyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintSaleyear.Click
        SaveCapturedFormImage()
    End Sub

    ''' <summary>
    ''' Copies a screen area into a new bitmap of the form's size. The area is the form's size and
    ''' starts at screen point (129, 110), whatever the form's own position on screen.
    ''' </summary>
    Private Shared Function CaptureScreen(ByVal SomeForm As Form) As Bitmap

        Dim bmpMap As New Bitmap(SomeForm.Width, SomeForm.Height)

        Using g As Graphics = Graphics.FromImage(bmpMap)

            ' CopyFromScreen reads pixels currently on the display, so any window lying over that
            ' area is captured too.
            g.CopyFromScreen(New Point(129, 110), New Point(0, 0), SomeForm.Size)

        End Using


        Return bmpMap

    End Function

    ''' <summary>
    ''' Renders the form into a bitmap with DrawToBitmap and asks where to save it. Overlapping
    ''' windows do not appear in the image.
    ''' </summary>
    Private Sub SaveCapturedFormImage()
        Using bmpForm As New Bitmap(Me.Width, Me.Height)
        ' The rectangle covers the full Width and Height, so the title bar and borders are part of
        ' the image.
        Me.DrawToBitmap(bmpForm, New Rectangle(0, 0, Me.Width, Me.Height))

        Using sfd As New SaveFileDialog()
            ' The filter order fixes the choices at PNG, JPEG and Bitmap, and DefaultExt adds .png
            ' when the user types no extension.
            sfd.Filter = "PNG Image|*.png|JPEG Image|*.jpg|Bitmap Image|*.bmp"
            sfd.Title = "Save the Captured Form Image"
            sfd.DefaultExt = "png"
            sfd.AddExtension = True

            ' If the dialog is cancelled, nothing is written, and both Using blocks still dispose
            ' the dialog and the bitmap.
            If sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim path As String = sfd.FileName
                Dim format As System.Drawing.Imaging.ImageFormat = System.Drawing.Imaging.ImageFormat.Png

                ' The extension check ignores case. ".jpeg" or any unlisted extension is saved as
                ' PNG.
                If path.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) Then
                    format = System.Drawing.Imaging.ImageFormat.Jpeg
                ElseIf path.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) Then
                    format = System.Drawing.Imaging.ImageFormat.Bmp
                End If

                ' The format comes from the chosen extension, not from the filter index the user
                ' selected.
                bmpForm.Save(path, format)
                MessageBox.Show("Form image saved successfully!", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
        End Using
    End Sub


End Class
