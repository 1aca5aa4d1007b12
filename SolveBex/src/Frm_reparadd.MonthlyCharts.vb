' Counts the Araddhead documents and totals their Newall values for the year typed in TxtYear, and
' plots both per month. StatisticalData puts the year-wide count and sum into two text boxes.
' GenChartMonthlycount and GenChartMonthlyamount run the same two aggregates once for each month,
' adding each result as a single point to series 0 through 11 of their DevExpress charts. All
' three pick a provider from myDatabasetype, reopen myConn with myStrConn, and reuse myCmd and
' mySqldr, closing each reader before the next query on that connection.
Imports System.Data.SqlClient

Partial Public Class Frm_reparadd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns early on a blank year, leaving the text boxes as they were. Otherwise both queries
    ''' cover 1 January through 31 December of the entered year.
    ''' </summary>
    Private Sub StatisticalData()
        If Trim(TxtYear.Text).Length = 0 Then Exit Sub
        ' Provider by myDatabasetype: 0 is OleDb, 1 is SQL Server and 2 is MySQL. The matching
        ' connection and command types are created fresh on each call.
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
        Dim mSql As String = ""
        Dim mIndex As Integer = 0
        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                ' An open connection cannot take a new ConnectionString, so it is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The text is converted implicitly to Integer. A non-numeric year throws here and ends
            ' in the Catch message box. mMonth receives the same year value.
            Dim mYear As Integer = TxtYear.Text
            Dim mMonth As Integer = TxtYear.Text
            ' Years above 2500 are treated as Buddhist Era and moved to Gregorian. For example,
            ' 2567 becomes 2024, giving the range 01/01/2024 to 31/12/2024.
            If mYear > 2500 Then mYear = mYear - 543
            If mMonth > 2500 Then mMonth = mMonth - 543

            Dim mFirstdateSearch As Date = DateTime.ParseExact("01/" & 1.ToString("00") & "/" & mYear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            ' mMonth holds the year, so this is the length of December, which is always 31.
            Dim mLastdateOfMonth As Integer = DateTime.DaysInMonth(mMonth, 12)
            Dim mLastdateSearch As Date = DateTime.ParseExact(mLastdateOfMonth.ToString & "/" & 12.ToString("00") & "/" & mMonth.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)


            Dim mMonthamt As Decimal = 0
            Dim mTotalall As Decimal = 0

            mSql = "Select Count(Docno) As Countdocno From Araddhead "
            mSql &= " Where Days Between " & SeekDate(mFirstdateSearch.Date) & " And " & SeekDate(mLastdateSearch.Date) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                ' An aggregate without GROUP BY yields exactly one row, so Read lands on it even
                ' when no documents match.
                mySqldr = .ExecuteReader
            End With
            With mySqldr
                .Read()
                If .HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Countdocno")) Then mMonthamt = mySqldr.Item("Countdocno") Else mMonthamt = 0
                End If
                .Close()
            End With

            ' The same connection and command are reused, which works only because the count
            ' reader was closed just above.
            mSql = "Select Sum(Newall) As Totalalls From Araddhead "
            mSql &= " Where Days Between " & SeekDate(mFirstdateSearch.Date) & " And " & SeekDate(mLastdateSearch.Date) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            With mySqldr
                .Read()
                If .HasRows = True Then
                    ' SUM over no matching rows returns NULL, which is stored as 0 here.
                    If Not IsDBNull(mySqldr.Item("Totalalls")) Then mTotalall = mySqldr.Item("Totalalls") Else mTotalall = 0
                End If
                .Close()
            End With

            ' The count is also formatted with two decimals, so 15 documents show as "15.00".
            TxtCountdocno.Text = mMonthamt.ToString("N2")
            TxtTotalall.Text = mTotalall.ToString("N2")
            myConn.Close()
        Catch ex As Exception
            ' Any failure, whether a bad year, a connection error or a query error, is reported
            ' with the mErrorMsg prefix instead of being rethrown.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            ' Runs on the error path too, so the connection does not stay open after an exception.
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Plots the number of documents in each month of the entered year on ChartMonthlycount, one
    ''' month per series.
    ''' </summary>
    Private Sub GenChartMonthlycount()
        If Trim(TxtYear.Text).Length = 0 Then Exit Sub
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
        Dim mSql As String = ""
        Dim mIndex As Integer = 0
        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mYear As Integer = TxtYear.Text
            Dim mMonth As Integer = TxtYear.Text
            If mYear > 2500 Then mYear = mYear - 543
            If mMonth > 2500 Then mMonth = mMonth - 543

            ' mIndex rises in step with i, so month i + 1 goes to series i and uses label i.
            For i = 0 To 11
                Dim mFirstdateSearch As Date = DateTime.ParseExact("01/" & (i + 1).ToString("00") & "/" & mYear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                ' The month range runs from day 1 to that month's length. For example, i = 1 in
                ' 2024 gives 01/02/2024 to 29/02/2024.
                Dim mLastdateOfMonth As Integer = DateTime.DaysInMonth(mMonth, i + 1)
                If (i + 1) = 2 AndAlso DateTime.IsLeapYear(mMonth) = True Then mLastdateOfMonth = 29
                Dim mLastdateSearch As Date = DateTime.ParseExact(mLastdateOfMonth.ToString & "/" & (i + 1).ToString("00") & "/" & mMonth.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                Dim mMonthamt As Decimal = 0
                Dim mMonthTitleName() As String
                ' Month labels are Thai abbreviations when myLanguage is "TH", and English
                ' otherwise.
                If myLanguage = "TH" Then mMonthTitleName = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"} Else mMonthTitleName = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}

                mSql = "Select Count(Docno) As Countdocno From Araddhead "
                mSql &= " Where Days Between " & SeekDate(mFirstdateSearch.Date) & " And " & SeekDate(mLastdateSearch.Date) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                With mySqldr
                    .Read()
                    If .HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Countdocno")) Then mMonthamt = mySqldr.Item("Countdocno") Else mMonthamt = 0
                    End If
                    .Close()
                End With
                ' The chart must already define at least twelve series. A missing index throws
                ' into the Catch, keeping the months plotted before it. Clearing first makes a
                ' rerun replace each point instead of adding a second one.
                ChartMonthlycount.Series(mIndex).Points.Clear()
                ChartMonthlycount.Series(mIndex).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                ChartMonthlycount.Series(mIndex).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                ' Each series gets one qualitative point named by its month label, with the count
                ' converted to Double as the chart value.
                ChartMonthlycount.Series(mIndex).Points.Add(New DevExpress.XtraCharts.SeriesPoint(mMonthTitleName(mIndex), Convert.ToDouble(mMonthamt)))
                mIndex += 1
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
    ''' Works like GenChartMonthlycount, but plots each month's SUM of Newall on ChartMonthlyamount.
    ''' </summary>
    Private Sub GenChartMonthlyamount()
        If Trim(TxtYear.Text).Length = 0 Then Exit Sub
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
        Dim mSql As String = ""
        Dim mIndex As Integer = 0
        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim mYear As Integer = TxtYear.Text
            Dim mMonth As Integer = TxtYear.Text
            If mYear > 2500 Then mYear = mYear - 543
            If mMonth > 2500 Then mMonth = mMonth - 543

            For i = 0 To 11
                Dim mFirstdateSearch As Date = DateTime.ParseExact("01/" & (i + 1).ToString("00") & "/" & mYear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                Dim mLastdateOfMonth As Integer = DateTime.DaysInMonth(mMonth, i + 1)
                If (i + 1) = 2 AndAlso DateTime.IsLeapYear(mMonth) = True Then mLastdateOfMonth = 29
                Dim mLastdateSearch As Date = DateTime.ParseExact(mLastdateOfMonth.ToString & "/" & (i + 1).ToString("00") & "/" & mMonth.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                Dim mMonthamt As Decimal = 0
                Dim mMonthTitleName() As String
                If myLanguage = "TH" Then mMonthTitleName = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"} Else mMonthTitleName = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}

                mSql = "Select Sum(Newall) As Totalalls From Araddhead "
                mSql &= " Where Days Between " & SeekDate(mFirstdateSearch.Date) & " And " & SeekDate(mLastdateSearch.Date) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                With mySqldr
                    .Read()
                    If .HasRows = True Then
                        ' A month with no documents gives a NULL sum and is plotted as 0.
                        If Not IsDBNull(mySqldr.Item("Totalalls")) Then mMonthamt = mySqldr.Item("Totalalls") Else mMonthamt = 0
                    End If
                    .Close()
                End With
                ' Same twelve-series requirement and clearing behaviour as the count chart.
                ChartMonthlyamount.Series(mIndex).Points.Clear()
                ChartMonthlyamount.Series(mIndex).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                ChartMonthlyamount.Series(mIndex).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                ChartMonthlyamount.Series(mIndex).Points.Add(New DevExpress.XtraCharts.SeriesPoint(mMonthTitleName(mIndex), Convert.ToDouble(mMonthamt)))
                mIndex += 1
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
    ''' The print button does nothing beyond calling PrintData.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnPrint.Click
        PrintData()
    End Sub

    ''' <summary>
    ''' Printing consists solely of the SaveCapturedFormImage call.
    ''' </summary>
    Private Sub PrintData()
        SaveCapturedFormImage()
    End Sub
End Class
