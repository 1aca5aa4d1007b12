' Fills this form's yearly statistics from the Apreducehead table for the year typed in TxtYear.
' StatisticalData writes the whole-year document count and Newall total into two text boxes.
' GenChartMonthlycount and GenChartMonthlyamount run one query per month and plot each result in
' its own chart series. All three methods rebuild the shared myConn and myCmd fields for the
' provider picked by myDatabasetype and open the connection from myStrConn. Each query's shared
' reader mySqldr is closed before the next one runs on the same connection. The print button hands
' off to SaveCapturedFormImage.
Imports DevExpress.Data
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Drawing
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class Frm_repapreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the number of Apreducehead documents and the sum of Newall from 1 January to 31
    ''' December of the entered year. A blank year returns at once and leaves both text boxes
    ''' unchanged.
    ''' </summary>
    Private Sub StatisticalData()
        If Trim(TxtYear.Text).Length = 0 Then
            Exit Sub
        End If

        Dim Sql As String
        Dim row As Integer

        'เลือกประเภท Database
        Select Case myDatabasetype
            ' Provider objects are created fresh on every call. A myDatabasetype other than 0, 1
            ' or 2 keeps whatever myConn and myCmd were there before.
            Case 0 'นำเข้าข้อมูลเข้า Microsoft Office Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 'นำเข้าข้อมูลเข้า Microsoft SQL Server
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 'นำเข้าข้อมูลเข้า MySQL Server
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Sql = ""
        row = 0
        ' The wait cursor is set only after the blank-year check, so the early exit never changes
        ' it.
        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                ' A connection cannot have its ConnectionString reassigned while open, so it is
                ' closed first if needed.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim Convertyear, ConvertyearEndMonth As Integer
            ' The year text is converted implicitly to Integer, and non-numeric text throws into
            ' the Catch below. Years above 2500 have 543 subtracted, so 2566 becomes 2023, while
            ' 2023 stays as typed.
            Convertyear = (TxtYear.Text)
            ConvertyearEndMonth = (TxtYear.Text)
            If Convertyear > 2500 Then Convertyear = Convertyear - 543
            If ConvertyearEndMonth > 2500 Then ConvertyearEndMonth = ConvertyearEndMonth - 543
            Dim CurrentDate, LastDay As Date
            ' Parsing with the invariant culture makes the dd/MM/yyyy pattern behave the same on
            ' any machine locale. For 2023 the range is 01/01/2023 to 31/12/2023, with December's
            ' last day taken from DaysInMonth.
            CurrentDate = Date.ParseExact("01" & "/" & 1.ToString("00") & "/" & Convertyear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Dim CountDay As Integer
            CountDay = Date.DaysInMonth(ConvertyearEndMonth, 12)
            LastDay = Date.ParseExact(CountDay.ToString & "/" & 12.ToString("00") & "/" & ConvertyearEndMonth.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            Dim Countdocno As Decimal = 0
            Dim Totalall As Decimal = 0

            ' Both statements filter Days inclusively between the same two bounds, which SeekDate
            ' produces and which are spliced into the SQL text.
            Sql = "Select Count(Docno) As Countdocno From Apreducehead "
            Sql &= " Where Days Between " & SeekDate(CurrentDate.Date) & " And " & SeekDate(LastDay.Date) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ' COUNT always yields one row, giving 0 when nothing matches.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Countdocno")) = False Then
                    Countdocno = mySqldr.Item("Countdocno")
                Else
                    Countdocno = 0
                End If
            End If
            ' The reader is closed here because an open reader blocks the next command on the same
            ' connection.
            mySqldr.Close()

            Sql = "Select Sum(Newall) As Totalalls From Apreducehead "
            Sql &= " Where Days Between " & SeekDate(CurrentDate.Date) & " And " & SeekDate(LastDay.Date) & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' SUM over no matching rows gives DBNull, which is shown as 0.
                If Not IsDBNull(mySqldr.Item("Totalalls")) Then
                    Totalall = mySqldr.Item("Totalalls")
                Else
                    Totalall = 0
                End If
            End If
            mySqldr.Close()

            ' N2 shows two decimals with group separators, so a count of 1234 appears as 1,234.00
            ' in the current culture's format.
            TxtCountdocno.Text = Countdocno.ToString("N2")
            TxtTotalall.Text = Totalall.ToString("N2")

            myConn.Close()
        Catch ex As Exception
            ' Both text boxes are assigned only after both queries succeed, so any failure, such
            ' as a bad year or an unreachable database, leaves their earlier values in place.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The cursor is restored and the connection closed on both the success and error
            ' paths. Closing an already closed connection has no effect.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Plots the number of Apreducehead documents in each month of the entered year. Month i's
    ''' count becomes the single point of series i of ChartMonthlycount.
    ''' </summary>
    Private Sub GenChartMonthlycount()
        If Trim(TxtYear.Text).Length = 0 Then
            Exit Sub
        End If

        Dim Sql As String
        Dim row As Integer

        'เลือกประเภท Database
        Select Case myDatabasetype
            Case 0 'นำเข้าข้อมูลเข้า Microsoft Office Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 'นำเข้าข้อมูลเข้า Microsoft SQL Server
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 'นำเข้าข้อมูลเข้า MySQL Server
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Sql = ""
        row = 0
        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim Convertyear, ConvertyearEndMonth As Integer
            Convertyear = (TxtYear.Text)
            ConvertyearEndMonth = (TxtYear.Text)
            If Convertyear > 2500 Then Convertyear = Convertyear - 543
            If ConvertyearEndMonth > 2500 Then ConvertyearEndMonth = ConvertyearEndMonth - 543
            Dim CurrentDate, LastDay As Date

            ' row is both the zero-based month offset and the series index, so the chart needs at
            ' least twelve series. Otherwise Series(row) throws and the loop stops after the
            ' months already drawn.
            For row = 0 To 11
                CurrentDate = Date.ParseExact("01" & "/" & (row + 1).ToString("00") & "/" & Convertyear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                Dim CountDay As Integer
                ' CountDay is the month's last day: 28 for February 2023, 29 for February 2024 and
                ' 30 for April. April 2023 therefore gives the range 01/04/2023 to 30/04/2023.
                CountDay = Date.DaysInMonth(ConvertyearEndMonth, row + 1)
                If (row + 1) = 2 Then 'หารหาเดือน 2 ว่าปีนั้น ๆ เป็นปีอธิกสุรทินหรือไม่ 
                    If Date.IsLeapYear(ConvertyearEndMonth) = True Then
                        CountDay = 29
                    End If
                End If
                LastDay = Date.ParseExact(CountDay.ToString & "/" & (row + 1).ToString("00") & "/" & ConvertyearEndMonth.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

                Dim Countdocno As Decimal = 0

                'ทั้งหมดของเดือนนั้น

                Sql = "Select Count(Docno) As Countdocno From Apreducehead "
                Sql &= " Where Days Between " & SeekDate(CurrentDate.Date) & " And " & SeekDate(LastDay.Date) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Sql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If IsDBNull(mySqldr.Item("Countdocno")) = False Then
                        Countdocno = mySqldr.Item("Countdocno")
                    Else
                        Countdocno = 0
                    End If
                End If
                mySqldr.Close()

                ' The label array is rebuilt on each pass. A myLanguage of "TH" selects Thai
                ' abbreviations, and any other value selects English.
                Dim FullMonth1() As String
                If myLanguage = "TH" Then
                    FullMonth1 = New String() {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
                Else
                    FullMonth1 = New String() {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
                End If

                ' Clearing first keeps repeated runs from stacking extra points. The qualitative
                ' argument scale treats the month label as a category rather than a date or
                ' number.
                ChartMonthlycount.Series(row).Points.Clear()
                ChartMonthlycount.Series(row).ArgumentScaleType = ScaleType.Qualitative
                ChartMonthlycount.Series(row).ValueScaleType = ScaleType.Numerical
                ' The Decimal count is passed as a Double because SeriesPoint takes Double values.
                ChartMonthlycount.Series(row).Points.Add(New SeriesPoint(FullMonth1(row), New Double() {Countdocno}))
            Next

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same monthly loop as GenChartMonthlycount but plots SUM(Newall) per month into
    ''' ChartMonthlyamount.
    ''' </summary>
    Private Sub GenChartMonthlyamount()

        If Trim(TxtYear.Text).Length = 0 Then
            Exit Sub
        End If

        Dim Sql As String
        Dim row As Integer

        'เลือกประเภท Database
        Select Case myDatabasetype
            Case 0 'นำเข้าข้อมูลเข้า Microsoft Office Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 'นำเข้าข้อมูลเข้า Microsoft SQL Server
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 'นำเข้าข้อมูลเข้า MySQL Server
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Sql = ""
        row = 0
        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim Convertyear, ConvertyearEndMonth As Integer
            Convertyear = (TxtYear.Text)
            ConvertyearEndMonth = (TxtYear.Text)
            If Convertyear > 2500 Then Convertyear = Convertyear - 543
            If ConvertyearEndMonth > 2500 Then ConvertyearEndMonth = ConvertyearEndMonth - 543
            Dim CurrentDate, LastDay As Date

            For row = 0 To 11
                ' Convertyear supplies the year for the month's first day and ConvertyearEndMonth
                ' for its last day; both hold the same adjusted year.
                CurrentDate = Date.ParseExact("01" & "/" & (row + 1).ToString("00") & "/" & Convertyear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                Dim CountDay As Integer
                CountDay = Date.DaysInMonth(ConvertyearEndMonth, row + 1)
                If (row + 1) = 2 Then 'หารหาเดือน 2 ว่าปีนั้น ๆ เป็นปีอธิกสุรทินหรือไม่ 
                    If Date.IsLeapYear(ConvertyearEndMonth) = True Then
                        CountDay = 29
                    End If
                End If
                LastDay = Date.ParseExact(CountDay.ToString & "/" & (row + 1).ToString("00") & "/" & ConvertyearEndMonth.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

                Dim Totalall As Decimal = 0

                'ทั้งหมดของเดือนนั้น

                Sql = "Select Sum(Newall) As Totalalls From Apreducehead "
                Sql &= " Where Days Between " & SeekDate(CurrentDate.Date) & " And " & SeekDate(LastDay.Date) & " "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Sql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' A month with no rows makes SUM return DBNull, so that month is drawn as a 0
                    ' point rather than left empty.
                    If Not IsDBNull(mySqldr.Item("Totalalls")) Then
                        Totalall = mySqldr.Item("Totalalls")
                    Else
                        Totalall = 0
                    End If
                End If
                mySqldr.Close()

                Dim FullMonth1() As String
                If myLanguage = "TH" Then
                    FullMonth1 = New String() {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
                Else
                    FullMonth1 = New String() {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
                End If

                ChartMonthlyamount.Series(row).Points.Clear()
                ChartMonthlyamount.Series(row).ArgumentScaleType = ScaleType.Qualitative
                ChartMonthlyamount.Series(row).ValueScaleType = ScaleType.Numerical
                ChartMonthlyamount.Series(row).Points.Add(New SeriesPoint(FullMonth1(row), New Double() {Totalall}))
            Next

            myConn.Close()
        Catch ex As Exception
            ' A failure partway through the loop leaves the months already processed updated,
            ' while later series keep their previous points.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The print button only forwards to PrintData.
    ''' </summary>
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        PrintData()
    End Sub

    Private Sub PrintData()
        ' Printing consists entirely of this call to SaveCapturedFormImage.
        Call SaveCapturedFormImage()
    End Sub

End Class
