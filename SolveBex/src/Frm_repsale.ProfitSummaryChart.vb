' Works out a calendar year's sales figures for the current branch from the Salehead table and
' shows them as formatted text boxes and as a two-bar chart. Both methods follow the same steps:
' pick the connection and command types from myDatabasetype, open with myStrConn, turn TxtSaleyear
' into a 1 January to 31 December range, run SUM queries filtered by Salestatus and BranchNo, then
' write the results to controls. They share the form-level myConn, myCmd and mySqldr, and each one
' creates a new connection and command when it starts. Neither method relies on the other having
' run.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_repsale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs four aggregate queries in turn: completed ('X') sales total, completed cost total, both
    ''' sums again to derive profit, and cancelled ('C') sales total. An empty year shows
    ''' mNotFoundMsg and returns before any connection is made.
    ''' </summary>
    Private Sub StatisticalData()
        If Trim(TxtSaleyear.Text).Length = 0 Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Each case pairs a connection with a command from the same provider, so the command can
        ' later be attached to that connection.
        Select Case myDatabasetype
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
        Dim mSql As String = "" : Dim mCount As Integer = 0
        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                ' ConnectionString can only be assigned while the connection is closed.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mYear, myear2 As Integer
            ' CInt throws on non-numeric text; the Catch below reports it with mErrorMsg.
            mYear = CInt(TxtSaleyear.Text) : myear2 = CInt(TxtSaleyear.Text)
            ' Years above 2500 are treated as Buddhist Era and shifted to Gregorian, e.g. 2566
            ' becomes 2023. The start date comes from mYear and the end date from myear2, and both
            ' get the same shift.
            If mYear > 2500 Then mYear = mYear - 543
            If myear2 > 2500 Then myear2 = myear2 - 543
            ' With 2023 this parses "01/01/2023". The invariant culture keeps parsing independent
            ' of the machine's regional calendar.
            Dim DTPfromdate As Date = Date.ParseExact("01/" & 1.ToString("00") & "/" & mYear.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ' December always has 31 days, so this gives "31/12/2023" below.
            Dim mLastdate As Integer = Date.DaysInMonth(myear2, 12)
            Dim DTPtodate As Date = Date.ParseExact(mLastdate.ToString() & "/" & 12.ToString("00") & "/" & myear2.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Dim mGrandtotal, mTotalcancle, mTotalcost, mProfit As Decimal
            mGrandtotal = 0.0 : mTotalcancle = 0.0 : mTotalcost = 0.0 : mProfit = 0.0
            mSql = "Select Sum(Totalall) As Grandtotal From Salehead "
            ' The date bounds are spliced into the SQL text through SeekDate, while the branch is
            ' bound as the @BranchNo parameter. BETWEEN includes both end dates.
            mSql = mSql & " Where Days Between " & SeekDate(DTPfromdate.Date) & " And " & SeekDate(DTPtodate.Date) & " "
            mSql = mSql & " And Salestatus ='X' And BranchNo=@BranchNo "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                ' myCmd is reused for every query, so the previous @BranchNo has to be cleared
                ' before it is added again.
                .Parameters.Clear()
                .Parameters.AddWithValue("@BranchNo", myBranchNo)
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' A SUM with no GROUP BY returns one row even when nothing matches, with NULL as its
            ' value. The IsDBNull test turns that into 0.00.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Grandtotal")) Then
                    ' The reader returns an Object, and this assignment relies on VB's implicit
                    ' conversion to Decimal.
                    mGrandtotal = mySqldr.Item("Grandtotal")
                Else
                    mGrandtotal = 0.0
                End If
            End If
            ' The reader must be closed before the next command runs on the same connection,
            ' because SqlClient (without MARS) and MySQL allow only one open reader per
            ' connection.
            mySqldr.Close()

            mSql = "Select Sum(Totalcost) As Totalcosts From Salehead "
            mSql = mSql & " Where Days Between " & SeekDate(DTPfromdate.Date) & " And " & SeekDate(DTPtodate.Date) & " "
            mSql = mSql & " And Salestatus ='X' And BranchNo=@BranchNo "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Parameters.Clear()
                .Parameters.AddWithValue("@BranchNo", myBranchNo)
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totalcosts")) Then
                    mTotalcost = mySqldr.Item("Totalcosts")
                Else
                    mTotalcost = 0.0
                End If
            End If
            mySqldr.Close()

            ' This sums the same columns under the same filters as the first two queries, so
            ' profit equals grand total minus total cost. For example, Sales 10,000 and Costsale
            ' 7,500 give a profit of 2,500.00.
            mSql = "Select Sum(Totalall) As Sales , Sum(Totalcost) As Costsale From Salehead "
            mSql = mSql & " Where Days Between " & SeekDate(DTPfromdate.Date) & " And " & SeekDate(DTPtodate.Date) & " "
            mSql = mSql & " And Salestatus ='X' And BranchNo=@BranchNo "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Parameters.Clear()
                .Parameters.AddWithValue("@BranchNo", myBranchNo)
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            Dim mSales, mCost As Decimal : mSales = 0.0 : mCost = 0.0
            If mySqldr.HasRows = True Then
                ' If only one sum is NULL, the other is still read and the NULL one stays at 0.
                If Not IsDBNull(mySqldr.Item("Sales")) Or Not IsDBNull(mySqldr.Item("Costsale")) Then
                    If Not IsDBNull(mySqldr.Item("Sales")) Then mSales = mySqldr.Item("Sales")
                    If Not IsDBNull(mySqldr.Item("Costsale")) Then mCost = mySqldr.Item("Costsale")
                Else
                    mSales = 0.0 : mCost = 0.0
                End If
            End If
            mySqldr.Close()
            mProfit = mSales - mCost

            mSql = "Select Sum(Totalall) As Totalcancle From Salehead "
            mSql = mSql & " Where Days Between " & SeekDate(DTPfromdate.Date) & " And " & SeekDate(DTPtodate.Date) & " "
            ' Cancelled bills ('C') are totalled separately and are not subtracted from the profit
            ' above.
            mSql = mSql & " And Salestatus ='C' And BranchNo=@BranchNo "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Parameters.Clear()
                .Parameters.AddWithValue("@BranchNo", myBranchNo)
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totalcancle")) Then
                    mTotalcancle = mySqldr.Item("Totalcancle")
                Else
                    mTotalcancle = 0.0
                End If
            End If
            mySqldr.Close()

            ' "N2" uses the current culture's separators with two decimals; under en-US, 1234.5 is
            ' shown as "1,234.50".
            TxtGrandtotal.Text = mGrandtotal.ToString("N2")
            TxtTotalcost.Text = mTotalcost.ToString("N2")
            TxtProfit.Text = mProfit.ToString("N2")
            TxtTotalcancel.Text = mTotalcancle.ToString("N2")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Finally restores the cursor and closes the connection even after an error. Calling
            ' Close on an ADO.NET connection that is already closed does nothing.
            Cursor.Current = Cursors.Default : myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Unlike StatisticalData, an empty year returns silently. This runs one query for the
    ''' completed sales and cost sums and plots each value as a single bar.
    ''' </summary>
    Private Sub GenChartSummaryofprofit()
        If Trim(TxtSaleyear.Text).Length = 0 Then Exit Sub
        Select Case myDatabasetype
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
        Dim mSql As String = "" : Dim mCount As Integer = 0
        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mYear, myear2 As Integer
            mYear = CInt(TxtSaleyear.Text) : myear2 = CInt(TxtSaleyear.Text)
            If mYear > 2500 Then mYear = mYear - 543
            If myear2 > 2500 Then myear2 = myear2 - 543
            Dim DTPfromdate As Date = Date.ParseExact("01/" & 1.ToString("00") & "/" & mYear.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Dim mLastdate As Integer = Date.DaysInMonth(myear2, 12)
            Dim DTPtodate As Date = Date.ParseExact(mLastdate.ToString() & "/" & 12.ToString("00") & "/" & myear2.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            mSql = "Select Sum(Totalall) As Totalalls , Sum(Totalcost) As Totalcost From Salehead "
            mSql = mSql & " Where Days Between " & SeekDate(DTPfromdate.Date) & " And " & SeekDate(DTPtodate.Date) & " "
            mSql = mSql & " And Salestatus ='X' And BranchNo=@BranchNo "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Parameters.Clear()
                .Parameters.AddWithValue("@BranchNo", myBranchNo)
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            Dim mTotalall, mTotalcost As Decimal : mTotalall = 0.0 : mTotalcost = 0.0
            If mySqldr.HasRows = True Then
                ' Same NULL handling as in StatisticalData: a missing sum is drawn as a
                ' zero-height bar.
                If Not IsDBNull(mySqldr.Item("Totalalls")) Or Not IsDBNull(mySqldr.Item("Totalcost")) Then
                    If Not IsDBNull(mySqldr.Item("Totalalls")) Then mTotalall = mySqldr.Item("Totalalls")
                    If Not IsDBNull(mySqldr.Item("Totalcost")) Then mTotalcost = mySqldr.Item("Totalcost")
                Else
                    mTotalall = 0.0 : mTotalcost = 0.0
                End If
            End If
            mySqldr.Close()
            Dim strNamear() As String
            ' Only "TH" gets Thai argument labels; any other language value falls back to English.
            If myLanguage = "TH" Then
                strNamear = New String() {"ยอดขาย", "ต้นทุน"}
            Else
                strNamear = New String() {"Sales", "Cost"}
            End If

            ' The chart needs at least two series already defined. Clearing points first makes a
            ' repeated call replace the bar rather than add a second one.
            ChartProfit.Series(0).Points.Clear()
            ChartProfit.Series(0).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
            ChartProfit.Series(0).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
            ' SeriesPoint takes Double values, so the Decimal total is converted. The qualitative
            ' scale treats the label text as a category name.
            ChartProfit.Series(0).Points.Add(New DevExpress.XtraCharts.SeriesPoint(strNamear(0), New Double() {Convert.ToDouble(mTotalall)}))
            ChartProfit.Series(1).Points.Clear()
            ChartProfit.Series(1).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
            ChartProfit.Series(1).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
            ChartProfit.Series(1).Points.Add(New DevExpress.XtraCharts.SeriesPoint(strNamear(1), New Double() {Convert.ToDouble(mTotalcost)}))

            ' The connection has been read to completion here; Finally closes it again on every
            ' path.
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default : myConn.Close()
        End Try
    End Sub
End Class
