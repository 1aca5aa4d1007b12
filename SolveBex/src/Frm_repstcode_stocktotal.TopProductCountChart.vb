' Fills a stock summary and a top-selling-products chart for the sales year typed in TxtSaleyear.
' Both methods read the shared connection, command, reader and adapter fields, and build
' provider-specific objects from myDatabasetype: 0 for OleDb, 1 for SQL Server and 2 for MySQL.
' StatisticalData runs three count queries on Stcodemain and writes the results into text boxes.
' GenChartTopsaleProductCount sums sold quantities per product for the year and branch, then loads
' the five largest totals into the chart's series, one product per series. Each method shows a
' message box on error, and its Finally block restores the cursor and closes the connection.
Imports System.Drawing.Imaging
Imports System.Globalization
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Management
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts

Partial Public Class Frm_repstcode_stocktotal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counts every Stcodemain row, then the rows with Cuttype 'Y' and the rows with Cuttype 'N'.
    ''' The three queries run one after another on the same open connection, so each reader must be
    ''' closed before the next ExecuteReader call.
    ''' </summary>
    Private Sub StatisticalData()
        ' A blank year stops the method before any connection is made. Text that is not a number
        ' passes this check and fails later in CInt, inside the Try block.
        If Trim(TxtSaleyear.Text).Length = 0 Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Any other myDatabasetype value leaves myConn and myCmd as they were before, so the
        ' existing objects are reused.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection : myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection : myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection : myCmd = New MySqlCommand
        End Select

        Dim myStr As String = ""
        Dim myValue As Integer = 0

        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                ' Closing an already open connection first lets ConnectionString be reassigned,
                ' which is not allowed on an open connection.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim mYear, mYear_ As Integer
            mYear = CInt(TxtSaleyear.Text)
            mYear_ = CInt(TxtSaleyear.Text)
            ' A year above 2500 is reduced by 543. For example, 2567 becomes 2024, while 2024 is
            ' used unchanged.
            If mYear > 2500 Then mYear = mYear - 543
            If mYear_ > 2500 Then mYear_ = mYear_ - 543

            Dim date1, date2 As System.DateTime
            Dim mLastdate As Integer
            ' Builds the range 01/01/year to 31/12/year. DaysInMonth for month 12 is always 31, so
            ' date2 for 2024 is 31/12/2024.
            date1 = DateTime.ParseExact("01/" & 1.ToString("00") & "/" & mYear.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
            mLastdate = System.DateTime.DaysInMonth(mYear_, 12)
            date2 = DateTime.ParseExact(mLastdate.ToString & "/" & 12.ToString("00") & "/" & mYear_.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)

            Dim myTotalstock, myTotalcutY, myTotalcutN As Decimal
            myTotalstock = 0 : myTotalcutY = 0 : myTotalcutN = 0

            myStr = "Select Count(*) As Totalstock From Stcodemain "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' Count(*) returns one row even on an empty table, and its value is then 0. The DBNull
            ' branch only keeps the total at 0.
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totalstock")) Then
                    myTotalstock = CDec(mySqldr.Item("Totalstock"))
                Else
                    myTotalstock = 0
                End If
            End If
            mySqldr.Close()
            '==========================================================
            myStr = "Select Count(*) As TotalcutY From Stcodemain "
            myStr &= " Where Cuttype ='Y' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("TotalcutY")) Then
                    myTotalcutY = CDec(mySqldr.Item("TotalcutY"))
                Else
                    myTotalcutY = 0
                End If
            End If
            mySqldr.Close()
            '==========================================================
            myStr = "Select Count(*) As TotalcutN From Stcodemain "
            myStr &= " Where Cuttype ='N' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("TotalcutN")) Then
                    myTotalcutN = CDec(mySqldr.Item("TotalcutN"))
                Else
                    myTotalcutN = 0
                End If
            End If
            mySqldr.Close()

            ' N0 adds group separators and no decimals, so 12345 is shown as "12,345".
            TxtTotalstock.Text = myTotalstock.ToString("N0")
            TxtTotalcutY.Text = myTotalcutY.ToString("N0")
            TxtTotalcutN.Text = myTotalcutN.ToString("N0")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            ' Runs even after an error, so the connection is closed whether or not the queries
            ' succeed.
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Fills ChartTopsaleProductCount with the best-selling products by total quantity for the
    ''' chosen year and the current myBranchNo. Only rows with Salestatus 'X' are counted.
    ''' </summary>
    Private Sub GenChartTopsaleProductCount()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection : myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection : myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection : myCmd = New MySqlCommand
        End Select

        Dim myDs As DataSet
        Dim myStr As String = ""
        Dim myValue As Integer = 0

        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim mYear, mYear_ As Integer
            mYear = CInt(TxtSaleyear.Text)
            mYear_ = CInt(TxtSaleyear.Text)
            If mYear > 2500 Then mYear = mYear - 543
            If mYear_ > 2500 Then mYear_ = mYear_ - 543

            Dim date1, date2 As System.DateTime
            Dim mLastdate As Integer
            date1 = DateTime.ParseExact("01/" & 1.ToString("00") & "/" & mYear.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
            mLastdate = System.DateTime.DaysInMonth(mYear_, 12)
            date2 = DateTime.ParseExact(mLastdate.ToString & "/" & 12.ToString("00") & "/" & mYear_.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)

            ' OleDb binds parameters by position through "?", so the name given in AddWithValue
            ' does not matter there. SqlClient and MySQL bind by the name @BranchNo.
            Dim myBranchParam As String = "@BranchNo"
            If myDatabasetype = 0 Then myBranchParam = "?"

            myStr = "Select Stcode, Stdes, Sum(Stquan) As TotalCount "
            myStr &= " From View_sale "
            ' The date bounds are formatted by SeekDate and placed into the SQL text itself, while
            ' the branch number is passed as a parameter.
            myStr &= " Where Days Between " & SeekDate(date1.Date) & " And " & SeekDate(date2.Date) & " "
            myStr &= " And Salestatus ='X' And BranchNo=" & myBranchParam & " "
            ' Rows come back sorted by total quantity, largest first, so row 0 is the top seller.
            myStr &= " Group By Stcode, Stdes Order By Sum(Stquan) DESC"

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter() : myAdapter.SelectCommand = New OleDbCommand(myStr, CType(myConn, OleDbConnection))
                    myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo & "")
                Case 1
                    myAdapter = New SqlDataAdapter() : myAdapter.SelectCommand = New SqlCommand(myStr, CType(myConn, SqlConnection))
                    myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo & "")
                Case 2
                    myAdapter = New MySqlDataAdapter() : myAdapter.SelectCommand = New MySqlCommand(myStr, CType(myConn, MySqlConnection))
                    myAdapter.SelectCommand.Parameters.AddWithValue("@BranchNo", myBranchNo & "")
            End Select

            myDs = New DataSet
            myAdapter.Fill(myDs, "View_sale")
            '---------------------------------------------------------------
            Dim myTitle(myDs.Tables("View_sale").Rows.Count) As String
            ' The series are named A to E in order, and the first five series also get that letter
            ' as a placeholder argument.
            Dim myLegend() As String = {"A", "B", "C", "D", "E"}
            Dim s As DevExpress.XtraCharts.Series
            Dim p As SeriesPoint
            Dim mx As Integer = 0
            ' Each series is cleared and given a single value-less point, so any series with no
            ' matching product row shows only its placeholder.
            For mx = 0 To ChartTopsaleProductCount.Series.Count - 1
                s = ChartTopsaleProductCount.Series(mx)
                If mx < myLegend.Length Then
                    s.Name = myLegend(mx)
                Else
                    s.Name = "Unnamed"
                End If
                s.Points.Clear()
                p = New SeriesPoint(myLegend(mx))
                s.Points.Add(p)
            Next
            '------------------------------------------------
            Dim i As Integer = 0
            For i = 0 To myDs.Tables("View_sale").Rows.Count - 1
                ' Only rows 0 to 4 are charted. Row i goes into series i, which assumes the chart
                ' has at least as many series as rows drawn.
                If i > 4 Then Exit For
                myTitle(i) = Convert.ToString(myDs.Tables("View_sale").Rows(i).Item("Stdes"))
                ' A blank or whitespace description is replaced by "Empty" and the row index, for
                ' example "Empty2", so every bar still has a label.
                If String.IsNullOrEmpty(myTitle(i)) Or String.IsNullOrWhiteSpace(myTitle(i)) Then
                    myTitle(i) = "Empty" & CStr(i)
                End If
                mySqldr.Close()
                ChartTopsaleProductCount.Series(i).Points.Clear()
                ChartTopsaleProductCount.Series(i).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                ChartTopsaleProductCount.Series(i).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                ' The product description becomes the qualitative argument and the summed quantity
                ' the numeric value. For example, a row with Stdes "Pen" and TotalCount 40 becomes
                ' point ("Pen", 40) in series i.
                ChartTopsaleProductCount.Series(i).Points.Add(New DevExpress.XtraCharts.SeriesPoint(myTitle(i), CDbl(myDs.Tables("View_sale").Rows(i).Item("TotalCount"))))
            Next

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

End Class
