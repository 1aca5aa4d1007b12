' Fills a sales-analysis form with yearly sales totals and a month-by-month profit chart for one
' branch, read from the Salehead table. Both routines take the year typed in TxtSaleyear and
' rebuild the shared myConn and myCmd for the provider that myDatabasetype selects. They open the
' connection with myStrConn and run one aggregate query at a time through the shared reader
' mySqldr, closing it before the next query. StatisticalData writes four whole-year sums into text
' boxes, while GenChartSummaryofprofit runs one query per month and puts each month's sales minus
' cost into its own chart series. Errors go to a message box, and Finally closes the connection.
Imports System
Imports MySql.Data.MySqlClient
Imports System.Globalization

Partial Public Class Frm_repsaleanalysis
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sums Totalall for the year four ways: all rows, Saletype '1', Saletype '2', and Saletype '3'
    ''' or '4'. Every query also requires Salestatus 'X' and the current myBranchNo. The split
    ''' totals are queried separately, so they add up to the grand total only when no row has
    ''' another Saletype.
    ''' </summary>
    Private Sub StatisticalData()
        Dim i As Integer
        Dim Str As String

        Dim da As DataSet
        Dim dr As DataSet
        Dim datareader01 As OleDb.OleDbDataReader
        Dim datareader02 As SqlClient.SqlDataReader
        Dim datareader03 As MySqlDataReader

        Dim mCashsales As Decimal
        Dim mCreditsales As Decimal
        Dim mOthersales As Decimal
        Dim mGrandtotal As Decimal

        Dim mDate01 As Date
        Dim mDate02 As Date
        Dim mEndday As Integer


        Dim mY01 As Integer
        Dim mY02 As Integer

        ' A blank or whitespace-only year stops before any connection is made. A non-numeric year
        ' instead fails at CInt inside the Try and reaches the Catch message.
        If Trim(TxtSaleyear.Text).Length = 0 Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The connection and command types must match, since myCmd.Connection is set to myConn for
        ' every query below.
        Select Case myDatabasetype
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


        Str = ""
        i = 0

        Cursor.Current = Cursors.WaitCursor

        Try

            With myConn
                ' A connection still open from an earlier run is closed so that the connection
                ' string can be set.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mY01 = CInt(TxtSaleyear.Text)
            mY02 = CInt(TxtSaleyear.Text)

            ' A year above 2500 is reduced by 543, so 2567 gives 2024, while 2024 is kept as
            ' typed.
            If mY01 > 2500 Then mY01 = mY01 - 543
            If mY02 > 2500 Then mY02 = mY02 - 543

            ' The range runs from 1 January to the last day of December of the same year, e.g.
            ' 01/01/2024 to 31/12/2024. ParseExact with the invariant culture keeps the dd/MM/yyyy
            ' text independent of regional settings. A year below 1000 yields fewer than four
            ' digits and fails to parse.
            mDate01 = Date.ParseExact("01/" & 1.ToString("00") & "/" & mY01.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
            mEndday = Date.DaysInMonth(mY02, 12)
            mDate02 = Date.ParseExact(mEndday.ToString & "/" & 12.ToString("00") & "/" & mY02.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)

            mGrandtotal = 0
            mCashsales = 0
            mCreditsales = 0
            mOthersales = 0

            'Compute Grandtotal
            Str = "Select Sum(Totalall) As Grandtotal From Salehead "
            ' The result of SeekDate is pasted straight into the SQL text, so it must already be
            ' in the literal form the active provider accepts.
            Str = Str & " Where Days Between " & SeekDate(mDate01.Date) & " And " & SeekDate(mDate02.Date) & " "
            Str = Str & " And Salestatus ='" & "X" & "' And BranchNo='" & myBranchNo & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Str
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ' An aggregate without GROUP BY returns one row even when nothing matches. Sum is then
            ' NULL, which maps to 0 here.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Grandtotal")) Then
                    mGrandtotal = CDec(mySqldr.Item("Grandtotal"))
                Else
                    mGrandtotal = 0
                End If
            End If
            ' The reader must be closed before the next ExecuteReader on the same connection.
            mySqldr.Close()

            'Cashsales
            Str = "Select Sum(Totalall) As Cashsales From Salehead "
            ' Saletype is compared as quoted text, so stored values must equal '1' exactly to
            ' count as this group.
            Str = Str & " Where Days Between " & SeekDate(mDate01.Date) & " And " & SeekDate(mDate02.Date) & " And Saletype = '" & "1" & "' "
            Str = Str & " And Salestatus ='" & "X" & "' And BranchNo='" & myBranchNo & "' "


            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Str
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Cashsales")) Then
                    mCashsales = CDec(mySqldr.Item("Cashsales"))
                Else
                    mCashsales = 0
                End If
            End If
            mySqldr.Close()


            'Creditsales
            Str = "Select Sum(Totalall) As Creditsales From Salehead "
            Str = Str & " Where Days Between " & SeekDate(mDate01.Date) & " And " & SeekDate(mDate02.Date) & " And Saletype = '" & "2" & "' "
            Str = Str & " And Salestatus ='" & "X" & "' And BranchNo='" & myBranchNo & "' "


            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Str
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Creditsales")) Then
                    mCreditsales = CDec(mySqldr.Item("Creditsales"))
                Else
                    mCreditsales = 0
                End If
            End If
            mySqldr.Close()

            'Othersales
            Str = "Select Sum(Totalall) As Othersales From Salehead "
            Str = Str & " Where Days Between " & SeekDate(mDate01.Date) & " And " & SeekDate(mDate02.Date) & " And ( Saletype = '" & "3" & "' or Saletype = '" & "4" & "' ) "
            Str = Str & " And Salestatus ='" & "X" & "' And BranchNo='" & myBranchNo & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Str
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Othersales")) Then
                    mOthersales = CDec(mySqldr.Item("Othersales"))
                Else
                    mOthersales = 0
                End If
            End If
            mySqldr.Close()

            ' N2 formats with the current culture, so group and decimal separators follow the
            ' user's settings; e.g. 1234.5 shows as 1,234.50 under en-US.
            TxtGrandtotal.Text = mGrandtotal.ToString("N2")
            TxtCashsale.Text = mCashsales.ToString("N2")
            TxtCreditsale.Text = mCreditsales.ToString("N2")
            TxtOthersale.Text = mOthersales.ToString("N2")

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            ' This runs even after the Close inside the Try, so the connection is also released
            ' when a query throws.
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Draws twelve monthly profit points for the entered year, one per chart series. Each value is
    ''' Sum(Totalall) minus Sum(Totalcost) for that month, using the same status and branch filter
    ''' as StatisticalData. Unlike that routine, a blank year returns without a message.
    ''' </summary>
    Private Sub GenChartSummaryofprofit()
        Dim i As Integer
        Dim Str As String

        Dim da As DataSet
        Dim dr As DataSet
        Dim datareader01 As OleDb.OleDbDataReader
        Dim datareader02 As SqlClient.SqlDataReader
        Dim datareader03 As MySqlDataReader

        Dim mDate01 As Date
        Dim mDate02 As Date
        Dim mY01 As Integer
        Dim mY02 As Integer
        Dim mEndday As Integer

        Dim mMonths As String()
        Dim mTotalsales As Decimal
        Dim mTotalcosts As Decimal
        Dim mTotalprofit As Decimal

        If Trim(TxtSaleyear.Text).Length = 0 Then
            Exit Sub
        End If

        Select Case myDatabasetype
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


        Str = ""
        i = 0

        Cursor.Current = Cursors.WaitCursor

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mY01 = CInt(TxtSaleyear.Text)
            mY02 = CInt(TxtSaleyear.Text)

            If mY01 > 2500 Then mY01 = mY01 - 543
            If mY02 > 2500 Then mY02 = mY02 - 543

            'Generate Profit in charts
            For i = 0 To 11
                ' Index i runs from 0 to 11 for months 1 to 12; e.g. i = 1 in 2024 spans
                ' 01/02/2024 to 29/02/2024.
                mDate01 = Date.ParseExact("01/" & (i + 1).ToString("00") & "/" & mY01.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
                ' DaysInMonth gives 28 or 29 for February depending on the year, and the next
                ' check sets 29 for leap years.
                mEndday = Date.DaysInMonth(mY02, i + 1)
                If (i + 1) = 2 And Date.IsLeapYear(mY02) = True Then mEndday = 29
                mDate02 = Date.ParseExact(mEndday.ToString & "/" & (i + 1).ToString("00") & "/" & mY02.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)

                mTotalsales = 0
                mTotalcosts = 0
                mTotalprofit = 0

                'Compute Totalsales
                Str = "Select Sum(Totalall) As Totalsales ,Sum(Totalcost) As Totalcosts From Salehead "
                Str = Str & " Where Days Between " & SeekDate(mDate01.Date) & " And " & SeekDate(mDate02.Date) & " "
                Str = Str & " And Salestatus ='" & "X" & "' And BranchNo='" & myBranchNo & "' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Str
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' If only one sum is NULL, it becomes 0 so that the other still counts; e.g.
                    ' sales 500 with a NULL cost gives a profit of 500.
                    If Not IsDBNull(mySqldr.Item("Totalsales")) Or Not IsDBNull(mySqldr.Item("Totalcosts")) Then
                        mTotalsales = If(IsDBNull(mySqldr.Item("Totalsales")), 0D, CDec(mySqldr.Item("Totalsales")))
                        mTotalcosts = If(IsDBNull(mySqldr.Item("Totalcosts")), 0D, CDec(mySqldr.Item("Totalcosts")))
                    Else
                        mTotalsales = 0
                        mTotalcosts = 0
                    End If
                End If
                mySqldr.Close()

                'Generate total profit
                mTotalprofit = (mTotalsales - mTotalcosts)

                'Set charting
                If myLanguage = "TH" Then mMonths = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"} Else mMonths = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
                ' ChartProfit must already hold at least twelve series, because Series(i) past the
                ' end throws and the Catch then skips the remaining months. Each series is cleared
                ' first, so a rerun replaces its point rather than adding another.
                Me.ChartProfit.Series(i).Points.Clear()
                Me.ChartProfit.Series(i).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                Me.ChartProfit.Series(i).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                ' The Decimal profit is converted to Double for the chart, and a loss gives a
                ' negative point.
                Me.ChartProfit.Series(i).Points.Add(New DevExpress.XtraCharts.SeriesPoint(CStr(mMonths(i)), CDbl(mTotalprofit)))
            Next i

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            ' Closing in Finally also covers a failure part way through the month loop.
            myConn.Close()
        End Try
    End Sub

End Class
