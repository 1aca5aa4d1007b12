' Shows, for one sale year, stock-code counts in text boxes and a DevExpress chart of the five
' best-selling products. It works against the database type chosen in the shared module: OleDb,
' SQL Server or MySQL. Both routines rebuild the module's shared connection and command from
' myDatabasetype, open it with myStrConn and close it in Finally. StatisticalData runs three count
' queries through the shared reader. GenChartTopsaleProductCount fills a DataSet through an
' adapter bound to the current branch and maps the top rows onto the chart's existing series, one
' point per series.
Imports System.Data.SqlClient
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraCharts

Partial Public Class Frm_repstcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counts every Stcodemain row, then those with Cuttype 'Y' and those with 'N', one after
    ''' another on one open connection, and shows each total in its text box.
    ''' </summary>
    Private Sub StatisticalData()

        ' Blank or whitespace-only input is rejected before any connection is made; text that is
        ' not a number passes here and fails at CInt inside the Try, so the Catch message reports
        ' it.
        If Trim(TxtSaleyear.Text).Length = 0 Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Values 0, 1 and 2 pick OleDb, SqlClient and MySqlClient; any other value leaves whatever
        ' objects the shared fields already held.
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDb.OleDbConnection
                myModule.myCmd = New OleDb.OleDbCommand
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
                myModule.myCmd = New SqlClient.SqlCommand
            Case 2
                myModule.myConn = New MySqlClient.MySqlConnection
                myModule.myCmd = New MySqlClient.MySqlCommand
        End Select

        Dim Mydataset As DataSet
        Dim Mycommand As String = ""
        Dim i As Integer = 0

        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                ' ConnectionString can only be reassigned on a closed connection, so an open one
                ' is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim x As Integer = CInt(TxtSaleyear.Text)
            Dim y As Integer = CInt(TxtSaleyear.Text)
            ' Years above 2500 are taken as Buddhist Era and moved to the Gregorian year, e.g.
            ' 2567 becomes 2024, while 2024 stays 2024.
            If x > 2500 Then x -= 543
            If y > 2500 Then y -= 543
            ' Built as dd/MM/yyyy text and parsed with the invariant culture, so the machine's
            ' regional calendar cannot shift it; the result is 1 January of the year.
            Dim Firstdate As DateTime = DateTime.ParseExact("01" & "/" & 1.ToString("00") & "/" & x.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ' December always has 31 days, so LastdateDate below is 31 December of the same year.
            Dim daysInMonth As Integer = DateTime.DaysInMonth(y, 12)
            Dim LastdateDate As DateTime = DateTime.ParseExact(daysInMonth.ToString & "/" & 12.ToString("00") & "/" & y.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            ''Glass code ในสต๊อก'' ความหมาย
            ''Y แปลว่า มีสต๊อก
            ''N แปลว่ายังไม่สต๊อก

            Dim CDecStockY As Decimal
            Dim CDecStockN As Decimal
            Dim CDecStock As Decimal
            CDecStock = 0
            CDecStockY = 0
            CDecStockN = 0

            Mycommand = "Select Count(*) As Totalstock From Stcodemain "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Mycommand
                .Connection = myConn
                ' The reader goes into the shared mySqldr and must be closed before the next
                ' command runs on this connection.
                mySqldr = .ExecuteReader
            End With

            ' Count(*) always returns exactly one row, so Read succeeds; the DBNull branch only
            ' keeps zero as a fallback.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totalstock")) Then
                    CDecStock = CDec(mySqldr.Item("Totalstock"))
                Else
                    CDecStock = 0
                End If
            End If
            mySqldr.Close()

            Mycommand = "Select Count(*) As TotalcutY From Stcodemain "
            Mycommand &= " Where Cuttype ='Y' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Mycommand
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("TotalcutY")) Then
                    CDecStockY = CDec(mySqldr.Item("TotalcutY"))
                Else
                    CDecStockY = 0
                End If
            End If
            mySqldr.Close()

            Mycommand = "Select Count(*) As TotalcutN From Stcodemain "
            Mycommand &= " Where Cuttype ='N' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Mycommand
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("TotalcutN")) Then
                    CDecStockN = CDec(mySqldr.Item("TotalcutN"))
                Else
                    CDecStockN = 0
                End If
            End If
            mySqldr.Close()

            ' N0 prints whole numbers with group separators, e.g. 12345 as "12,345" under a
            ' culture that groups with commas.
            TxtTotalstock.Text = CDecStock.ToString("N0")
            TxtTotalcutY.Text = CDecStockY.ToString("N0")
            TxtTotalcutN.Text = CDecStockN.ToString("N0")

            myConn.Close()
        Catch ex As Exception
            ' After the message the Finally block still runs, so the cursor is restored and the
            ' connection closed on both paths.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub


    ''' <summary>
    ''' Sums Stquan per Stcode and Stdes over the year's sales with Salestatus 'X' for the current
    ''' branch, sorted descending so the first rows are the best sellers, then charts the first
    ''' five.
    ''' </summary>
    Private Sub GenChartTopsaleProductCount()
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDb.OleDbConnection
                myModule.myCmd = New OleDb.OleDbCommand
            Case 1
                myModule.myConn = New SqlClient.SqlConnection
                myModule.myCmd = New SqlClient.SqlCommand
            Case 2
                myModule.myConn = New MySqlClient.MySqlConnection
                myModule.myCmd = New MySqlClient.MySqlCommand
        End Select

        Dim Mydataset As DataSet
        Dim Mycommand As String = ""
        Dim i As Integer = 0

        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim x As Integer = CInt(TxtSaleyear.Text)
            Dim y As Integer = CInt(TxtSaleyear.Text)
            If x > 2500 Then x -= 543
            If y > 2500 Then y -= 543
            Dim Firstdate As DateTime = DateTime.ParseExact("01" & "/" & 1.ToString("00") & "/" & x.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Dim daysInMonth As Integer = DateTime.DaysInMonth(y, 12)
            Dim LastdateDate As DateTime = DateTime.ParseExact(daysInMonth.ToString & "/" & 12.ToString("00") & "/" & y.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            ' OleDb binds by position through "?", so the parameter name given later does not
            ' matter there; SQL Server and MySQL bind by the name @BranchNo.
            Dim BranchParam As String = If(myModule.myDatabasetype = 0, "?", "@BranchNo")

            Mycommand = "Select Stcode, Stdes, Sum(Stquan) As TotalCount "
            Mycommand &= " From View_sale "
            ' The date bounds go into the SQL as the text SeekDate returns; only the branch number
            ' is passed as a parameter.
            Mycommand &= " Where Days Between " & myModule.SeekDate(Firstdate.Date) & " And " & myModule.SeekDate(LastdateDate.Date) & " "
            Mycommand &= " And Salestatus ='X' And BranchNo=" & BranchParam & " "
            Mycommand &= " Group By Stcode, Stdes Order By TotalCount DESC"

            Select Case myModule.myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    Dim OleCmd As New OleDb.OleDbCommand(Mycommand, myConn)
                    ' When myBranchNo is Nothing an empty string is bound instead, so the
                    ' parameter never carries a null.
                    OleCmd.Parameters.AddWithValue("@BranchNo", If(myBranchNo, ""))
                    myAdapter.SelectCommand = OleCmd
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    Dim SqlCmd As New SqlClient.SqlCommand(Mycommand, myConn)
                    SqlCmd.Parameters.AddWithValue("@BranchNo", If(myBranchNo, ""))
                    myAdapter.SelectCommand = SqlCmd
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    Dim MySqlCmd As New MySqlClient.MySqlCommand(Mycommand, myConn)
                    MySqlCmd.Parameters.AddWithValue("@BranchNo", If(myBranchNo, ""))
                    myAdapter.SelectCommand = MySqlCmd
            End Select

            Mydataset = New DataSet
            myAdapter.Fill(Mydataset, "View_sale")

            ' A VB array bound is the upper index, so this holds one more slot than there are
            ' rows; only indexes 0 to 4 are filled.
            Dim xValues(Mydataset.Tables("View_sale").Rows.Count) As String
            Dim xSaleyear(4) As String
            xSaleyear(0) = "A"
            xSaleyear(1) = "B"
            xSaleyear(2) = "C"
            xSaleyear(3) = "D"
            xSaleyear(4) = "E"

            ' Each series is renamed: the first five become A to E and any later ones "Unnamed".
            ' It is then cleared down to one placeholder point, so a series with no matching row
            ' still shows something.
            For ii As Integer = 0 To ChartTopsaleProductCount.Series.Count - 1
                Dim ss As Series = ChartTopsaleProductCount.Series(ii)
                If ii < xSaleyear.Length Then
                    ss.Name = xSaleyear(ii)
                Else
                    ss.Name = "Unnamed"
                End If

                ss.Points.Clear()
                Dim sp As New SeriesPoint(xSaleyear(ii))
                ss.Points.Add(sp)
            Next

            For i = 0 To Mydataset.Tables("View_sale").Rows.Count - 1
                ' Row i writes to Series(i), so the chart needs a series for every row charted.
                ' With three rows, for example, series D and E keep their placeholder points.
                If i <= 4 Then

                    xValues(i) = Mydataset.Tables("View_sale").Rows(i)("Stdes").ToString()

                    ' A blank description becomes "Empty" plus the row index, e.g. "Empty2", so
                    ' argument labels stay non-empty and distinct.
                    If String.IsNullOrEmpty(xValues(i)) Or String.IsNullOrWhiteSpace(xValues(i)) Then
                        xValues(i) = "Empty" & i
                    End If

                    mySqldr.Close()
                    ChartTopsaleProductCount.Series(i).Points.Clear()
                    ChartTopsaleProductCount.Series(i).ArgumentScaleType = ScaleType.Qualitative

                    ChartTopsaleProductCount.Series(i).ValueScaleType = ScaleType.Numerical

                    ' Each charted series ends with one point whose argument is the description
                    ' and whose value is TotalCount as a Double, e.g. 150 units gives a bar of
                    ' height 150.
                    ChartTopsaleProductCount.Series(i).Points.Add(New SeriesPoint(xValues(i), CDbl(Mydataset.Tables("View_sale").Rows(i)("TotalCount"))))

                End If
            Next

            myConn.Close()
        Catch ex As Exception
            ' Any failure, whether in the connection, the query or the chart updates, is reported
            ' here, and the series already updated keep their new points.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

End Class
