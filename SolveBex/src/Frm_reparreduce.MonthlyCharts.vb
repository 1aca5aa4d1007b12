' Builds a yearly summary and two month-by-month charts of credit-reduction documents from the
' Arreducehead table, using the year typed in TxtYear. Each routine first recreates the shared
' myConn and myCmd fields for the provider chosen by myDatabasetype and opens the connection with
' myStrConn. It then runs one aggregate query per date range through the shared reader mySqldr.
' StatisticalData fills two text boxes with the count of Docno and the sum of Newall for the whole
' year. GenChartMonthlycount and GenChartMonthlyamount run the same two aggregates once per month
' and put each result into that month's chart series. The routines do not call one another and
' each closes the connection in its Finally block, so they can run in any order.
Imports DevExpress.XtraCharts

Partial Public Class Frm_reparreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills TxtCountdocno and TxtTotalall with the year's document count and Newall total; both
    ''' use the N2 format, so a count of 12 shows as 12.00.
    ''' </summary>
    Private Sub StatisticalData()
        Dim n As Integer, Myyear As Integer
        Dim Mysql As String
        Dim amount1 As Decimal, amount2 As Decimal
        Dim d1 As Date, d2 As Date

        ' A blank year returns before any connection objects are replaced.
        If Trim(TxtYear.Text).Length = 0 Then Exit Sub

        ' Value 0 uses OleDb, 1 SqlClient and 2 the MySQL client; any other value leaves myConn
        ' and myCmd holding whatever objects they already held.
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

        Mysql = ""
        n = 0


        ' The wait cursor set here is reset in Finally whether the queries succeed or fail.
        Cursor.Current = Cursors.WaitCursor
        Try

            With myConn
                ' ADO.NET connections reject a new ConnectionString while open, so an open
                ' connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' CInt throws on non-numeric text; that lands in the Catch block, which shows the
            ' message.
            Myyear = CInt(TxtYear.Text)
            Dim _Myyear As Integer = CInt(TxtYear.Text)

            ' Years above 2500 are taken as Buddhist Era and shifted to the Gregorian year, for
            ' example 2567 - 543 = 2024; a value of 2500 or lower is used unchanged.
            If Myyear > 2500 Then Myyear = Myyear - 543
            If _Myyear > 2500 Then _Myyear = _Myyear - 543

            ' The range runs from the first of January to the last day of December of that year;
            ' for 2024 it is 01/01/2024 to 31/12/2024.
            d1 = Date.ParseExact("01/" & (1).ToString("00") & "/" & Myyear.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            Dim mm As Integer = Date.DaysInMonth(_Myyear, 12)
            d2 = Date.ParseExact(mm.ToString() & "/" & (12).ToString("00") & "/" & _Myyear.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)


            amount1 = 0
            amount2 = 0

            Mysql = "Select Count(Docno) As Countdocno From Arreducehead "
            ' Both bounds come from SeekDate and go straight into the SQL text; BETWEEN includes
            ' both end dates.
            Mysql = Mysql & " Where Days Between " & SeekDate(d1.Date) & " And " & SeekDate(d2.Date) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Mysql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ' An aggregate without GROUP BY returns a single row, so one Read is enough to get the
            ' value.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Countdocno")) Then
                    amount1 = mySqldr.Item("Countdocno")
                Else
                    amount1 = 0
                End If
            End If
            ' The reader is closed before the next command runs, since a connection normally
            ' serves one open reader at a time.
            mySqldr.Close()

            '--------  ยอดรวมลดหนี้
            Mysql = "Select Sum(Newall) As Totalalls From Arreducehead "
            Mysql = Mysql & " Where Days Between " & SeekDate(d1.Date) & " And " & SeekDate(d2.Date) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Mysql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Sum yields NULL when no rows fall in the range, so the total falls back to 0.
                If Not IsDBNull(mySqldr.Item("Totalalls")) Then
                    amount2 = mySqldr.Item("Totalalls")
                Else
                    amount2 = 0
                End If
            End If
            mySqldr.Close()

            TxtCountdocno.Text = amount1.ToString("N2")
            TxtTotalall.Text = amount2.ToString("N2")

            myConn.Close()
        Catch ex As Exception
            ' Exit Sub still passes through Finally, which restores the cursor and closes the
            ' connection; closing an already closed connection does nothing.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Plots the number of Arreducehead documents for each month of the year, one point per month.
    ''' </summary>
    Private Sub GenChartMonthlycount()
        Dim n As Integer, Myyear As Integer
        Dim Mysql As String
        Dim amount As Decimal
        Dim d1 As Date, d2 As Date
        Dim mm As Integer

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

        Mysql = ""
        n = 0


        Cursor.Current = Cursors.WaitCursor
        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            '------------------------------- Genchart Monthlycount -------------------------


            Myyear = CInt(TxtYear.Text)
            Dim _Myyear As Integer = CInt(TxtYear.Text)

            If Myyear > 2500 Then Myyear = Myyear - 543
            If _Myyear > 2500 Then _Myyear = _Myyear - 543

            n = 0  '-- month
            ' n runs from 0 to 11 and stands for month n + 1; it also indexes the chart series and
            ' the month label array.
            Do Until n > 11

                d1 = Date.ParseExact("01/" & (n + 1).ToString("00") & "/" & Myyear.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

                mm = Date.DaysInMonth(_Myyear, n + 1)
                If (n + 1) = 2 AndAlso Date.IsLeapYear(_Myyear) Then
                    mm = 29
                End If
                ' For n = 1 in 2024 the range is 01/02/2024 to 29/02/2024, because DaysInMonth
                ' gives the last day of the month.
                d2 = Date.ParseExact(mm.ToString() & "/" & (n + 1).ToString("00") & "/" & _Myyear.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

                amount = 0
                Mysql = "Select Count(Docno) As Countdocno From Arreducehead "
                Mysql = Mysql & " Where Days Between " & SeekDate(d1.Date) & " And " & SeekDate(d2.Date) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Mysql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Countdocno")) Then
                        amount = mySqldr.Item("Countdocno")
                    Else
                        amount = 0
                    End If
                End If
                mySqldr.Close()


                Dim Months() As String
                ' Labels are Thai abbreviations when myLanguage is TH and English otherwise; only
                ' Months(n) is used on each pass.
                If myLanguage = "TH" Then
                    Months = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", _
                              "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
                Else
                    Months = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", _
                              "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
                End If

                With ChartMonthlycount
                    ' ChartMonthlycount must hold at least twelve series, and each month clears
                    ' and refills its own series with one point. A missing series index throws and
                    ' ends the loop through the Catch block, and the earlier months stay drawn.
                    .Series(n).Points.Clear()
                    .Series(n).ArgumentScaleType = ScaleType.Qualitative
                    .Series(n).ValueScaleType = ScaleType.Numerical
                    ' The Decimal count is converted to Double because SeriesPoint takes its
                    ' values as Double.
                    .Series(n).Points.Add(New SeriesPoint(Months(n), Convert.ToDouble(amount)))
                End With

                n = n + 1
            Loop

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub


    ''' <summary>
    ''' Plots the monthly total of Newall in the same way as GenChartMonthlycount, using one series
    ''' per month in ChartMonthlyamount.
    ''' </summary>
    Private Sub GenChartMonthlyamount()
        Dim n As Integer, Myyear As Integer
        Dim Mysql As String
        Dim amount As Decimal
        Dim d1 As Date, d2 As Date
        Dim mm As Integer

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

        Mysql = ""
        n = 0


        Cursor.Current = Cursors.WaitCursor
        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            '------------------------------- GenChartMonthlyamount -------------------------

            Myyear = CInt(TxtYear.Text)
            Dim _Myyear As Integer = CInt(TxtYear.Text)

            If Myyear > 2500 Then Myyear = Myyear - 543
            If _Myyear > 2500 Then _Myyear = _Myyear - 543

            n = 0  '-- month
            Do Until n > 11

                d1 = Date.ParseExact("01/" & (n + 1).ToString("00") & "/" & Myyear.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

                mm = Date.DaysInMonth(_Myyear, n + 1)
                If (n + 1) = 2 AndAlso Date.IsLeapYear(_Myyear) Then
                    mm = 29
                End If
                d2 = Date.ParseExact(mm.ToString() & "/" & (n + 1).ToString("00") & "/" & _Myyear.ToString(), "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

                amount = 0
                Mysql = "Select Sum(Newall) As Totalalls From Arreducehead "
                Mysql = Mysql & " Where Days Between " & SeekDate(d1.Date) & " And " & SeekDate(d2.Date) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Mysql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' A month without documents gives a NULL sum and is plotted as 0.
                    If Not IsDBNull(mySqldr.Item("Totalalls")) Then
                        amount = mySqldr.Item("Totalalls")
                    Else
                        amount = 0
                    End If
                End If
                mySqldr.Close()


                Dim Months() As String
                If myLanguage = "TH" Then
                    Months = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", _
                              "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
                Else
                    Months = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", _
                              "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
                End If

                With ChartMonthlyamount
                    .Series(n).Points.Clear()
                    .Series(n).ArgumentScaleType = ScaleType.Qualitative
                    .Series(n).ValueScaleType = ScaleType.Numerical
                    .Series(n).Points.Add(New SeriesPoint(Months(n), Convert.ToDouble(amount)))
                End With

                n = n + 1
            Loop

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        PrintData()
    End Sub

    ''' <summary>
    ''' Printing here consists only of the call to SaveCapturedFormImage; no other output step runs.
    ''' </summary>
    Private Sub PrintData()
        SaveCapturedFormImage()
    End Sub

End Class
