' Reads the year typed into TxtYear and totals the Apaddhead rows whose Days value falls within
' that calendar year. StatisticalData writes the year's document count and its Newall sum into two
' text boxes. The two chart routines run the same count or sum once per month and put each result
' as a single point into series 0 to 11 of their chart. Each routine builds a connection and
' command for the provider chosen by myDatabasetype, opens it with myStrConn, reads through the
' shared mySqldr, and closes the connection in Finally. The print button goes through PrintData to
' SaveCapturedFormImage.
Imports System.Globalization
Imports MySql.Data
Partial Public Class Frm_repapadd
    Inherits System.Windows.Forms.Form

    Private Sub StatisticalData()
        ' A blank year returns before any connection is made; a non-numeric year makes CInt throw
        ' inside the Try below, so it is reported as a warning.
        If Trim(TxtYear.Text).Length = 0 Then
            Exit Sub
        End If
        ' Only values 0, 1 and 2 create new objects; any other value leaves myConn and myCmd
        ' holding whatever they held before.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        Dim mysql As String = ""
        Dim mysub As Integer = 0
        Cursor.Current = Cursors.WaitCursor

        Try
            With myConn
                ' Closing first means a connection object that is already open can be given the
                ' connection string again and reopened without error.
                If .State = ConnectionState.Open Then .Close()

                .ConnectionString = myStrConn
                .Open()
            End With
            Dim YYYY As Integer = CInt(TxtYear.Text)
            Dim YYYYF As Integer = CInt(TxtYear.Text)

            ' A year above 2500 has 543 subtracted before dates are built, so 2566 becomes 2023,
            ' while 2023 is used unchanged.
            If YYYY > 2500 Then
                YYYY = YYYY - 543
            End If
            If YYYYF > 2500 Then
                YYYYF = YYYYF - 543
            End If
            Dim d1 As Date
            Dim d2 As Date
            Dim DayCount As Integer
            ' Parsing with a fixed "dd/MM/yyyy" pattern and the invariant culture keeps the result
            ' independent of the machine's regional settings; d1 is 1 January, for example
            ' "01/01/2023".
            d1 = Date.ParseExact("01" & "/" & 1.ToString("00") & "/" & YYYY.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
            DayCount = Date.DaysInMonth(YYYYF, 12)
            ' December always has 31 days, so d2 is 31 December, for example "31/12/2023", and the
            ' BETWEEN range covers the whole year.
            d2 = Date.ParseExact(DayCount.ToString & "/" & 12.ToString("00") & "/" & YYYYF.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)

            Dim Countdocno As Decimal = 0
            Dim TotaAll As Decimal = 0

            'Count Dr
            mysql = "Select Count(Docno) As Countdocno From Apaddhead "
            ' The bounds are formatted by SeekDate and concatenated straight into the SQL text.
            mysql = mysql & " Where Days Between " & SeekDate(d1.Date) & " And " & SeekDate(d2.Date) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mysql
                .Connection = myConn
                ' The reader must be closed before the next ExecuteReader on the same connection,
                ' which is why each query closes mySqldr right after reading its single row.
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' An aggregate query returns one row. Count is never null, but Sum is null when no
            ' rows match, which is why the DBNull check falls back to zero.
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Countdocno")) Then
                    Countdocno = CDec(mySqldr.Item("Countdocno"))
                Else
                    Countdocno = 0
                End If
            End If
            mySqldr.Close()

            'Total All
            mysql = "Select Sum(Newall) As Totalalls From Apaddhead "
            mysql = mysql & " Where Days Between " & SeekDate(d1.Date) & " And " & SeekDate(d2.Date) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mysql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totalalls")) Then
                    TotaAll = CDec(mySqldr.Item("Totalalls"))
                Else
                    TotaAll = 0
                End If
            End If
            mySqldr.Close()

            ' N2 gives two decimals with group separators from the current culture, so a count of
            ' 15 shows as "15.00" and a total of 1234.5 as "1,234.50" under en-US.
            TxtCountdocno.Text = Countdocno.ToString("N2")
            TxtTotalall.Text = TotaAll.ToString("N2")

            myConn.Close()

        Catch ex As Exception
            ' On any failure the text boxes keep their earlier values; the connection is still
            ' closed in Finally, and closing an already closed connection does nothing.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
    Private Sub GenChartMonthlycount()
        If Trim(TxtYear.Text).Length = 0 Then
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
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        Dim mysql As String = ""
        Dim mysub As Integer = 0
        Cursor.Current = Cursors.WaitCursor

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()

                .ConnectionString = myStrConn
                .Open()
            End With
            Dim YYYY As Integer = CInt(TxtYear.Text)
            Dim YYYYF As Integer = CInt(TxtYear.Text)

            If YYYY > 2500 Then
                YYYY = YYYY - 543
            End If
            If YYYYF > 2500 Then
                YYYYF = YYYYF - 543
            End If
            Dim d1 As Date
            Dim d2 As Date
            Dim DayCount As Integer


            ' mysub selects both the month (mysub + 1) and the chart series, so series 0 holds
            ' January and series 11 holds December.
            For mysub = 0 To 11
                d1 = Date.ParseExact("01" & "/" & (mysub + 1).ToString("00") & "/" & YYYY.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
                DayCount = Date.DaysInMonth(YYYYF, mysub + 1)
                ' For February of a leap year such as 2024, DayCount is 29, so d2 becomes
                ' "29/02/2024".
                If (mysub + 1 = 2) Then
                    If Date.IsLeapYear(YYYYF) = True Then
                        DayCount = 29
                    End If
                End If
                ' d2 is the last day of the month; for mysub = 3 in 2023 it is "30/04/2023".
                d2 = Date.ParseExact(DayCount.ToString & "/" & (mysub + 1).ToString("00") & "/" & YYYYF.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)


                Dim MonthCount As Decimal = 0
                'Count Dr
                mysql = "Select Count(Docno) As Countdocno From Apaddhead "
                mysql = mysql & " Where Days Between " & SeekDate(d1.Date) & " And " & SeekDate(d2.Date) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mysql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Countdocno")) Then
                        MonthCount = CDec(mySqldr.Item("Countdocno"))
                    Else
                        MonthCount = 0
                    End If
                End If
                mySqldr.Close()

                ' Thai abbreviations are used only when myLanguage is exactly "TH"; every other
                ' value gets the English labels, and mysub picks the label for the current month.
                Dim MonthNames As String()
                If myLanguage = "TH" Then
                    MonthNames = New String() {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
                Else
                    MonthNames = New String() {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
                End If

                ' The chart must already define at least 12 series. A missing index throws, the
                ' error goes to the Catch, and months drawn before the failure stay on the chart.
                ChartMonthlycount.Series(mysub).Points.Clear()
                ChartMonthlycount.Series(mysub).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                ChartMonthlycount.Series(mysub).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                ' The qualitative argument scale treats the month labels as categories, and the
                ' decimal count is converted to Double because the point takes a numeric value.
                ChartMonthlycount.Series(mysub).Points.Add(New DevExpress.XtraCharts.SeriesPoint(MonthNames(mysub), Convert.ToDouble(MonthCount)))
            Next


            ' A failing month ends the loop at that point, so later series keep their previous
            ' points.
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same monthly loop as the count chart, but sums Newall; a month with no documents
    ''' gives a null Sum and is plotted as 0.
    ''' </summary>
    Private Sub GenChartMonthlyamount()
        If Trim(TxtYear.Text).Length = 0 Then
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
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        Dim mysql As String = ""
        Dim mysub As Integer = 0
        Cursor.Current = Cursors.WaitCursor

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()

                .ConnectionString = myStrConn
                .Open()
            End With
            Dim YYYY As Integer = CInt(TxtYear.Text)
            Dim YYYYF As Integer = CInt(TxtYear.Text)

            If YYYY > 2500 Then
                YYYY = YYYY - 543
            End If
            If YYYYF > 2500 Then
                YYYYF = YYYYF - 543
            End If
            Dim d1 As Date
            Dim d2 As Date
            Dim DayCount As Integer

            For mysub = 0 To 11
                ' Uses the same first-day and last-day bounds as the count chart, so both charts
                ' cover identical monthly ranges.
                d1 = Date.ParseExact("01" & "/" & (mysub + 1).ToString("00") & "/" & YYYY.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
                DayCount = Date.DaysInMonth(YYYYF, mysub + 1)
                If (mysub + 1 = 2) Then
                    If Date.IsLeapYear(YYYYF) = True Then
                        DayCount = 29
                    End If
                End If
                d2 = Date.ParseExact(DayCount.ToString & "/" & (mysub + 1).ToString("00") & "/" & YYYYF.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)

                Dim MonthAmount As Decimal = 0
                'Total All
                mysql = "Select Sum(Newall) As Totalalls From Apaddhead "
                mysql = mysql & " Where Days Between " & SeekDate(d1.Date) & " And " & SeekDate(d2.Date) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mysql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Totalalls")) Then
                        MonthAmount = CDec(mySqldr.Item("Totalalls"))
                    Else
                        MonthAmount = 0
                    End If
                End If
                mySqldr.Close()

                Dim MonthNames As String()
                If myLanguage = "TH" Then
                    MonthNames = New String() {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
                Else
                    MonthNames = New String() {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
                End If

                ' Each month's series is cleared and refilled with a single point, so running this
                ' again replaces the previous values instead of adding to them.
                ChartMonthlyamount.Series(mysub).Points.Clear()
                ChartMonthlyamount.Series(mysub).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                ChartMonthlyamount.Series(mysub).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                ChartMonthlyamount.Series(mysub).Points.Add(New DevExpress.XtraCharts.SeriesPoint(MonthNames(mysub), Convert.ToDouble(MonthAmount)))
            Next


            myConn.Close()
        Catch ex As Exception
            ' Parsing, connection and query errors are all shown with the mErrorMsg prefix; the
            ' cursor is reset and the connection closed in Finally either way.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Printing does not requery the database; it captures the form as it currently looks, so the
    ''' charts and totals should be generated first.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Call PrintData()
    End Sub
    ''' <summary>
    ''' PrintData only forwards to SaveCapturedFormImage, so changes to printing behaviour belong in
    ''' that routine.
    ''' </summary>
    Private Sub PrintData()
        Call SaveCapturedFormImage()
    End Sub
End Class
