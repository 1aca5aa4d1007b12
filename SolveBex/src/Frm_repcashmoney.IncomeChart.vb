' Builds a year's income summary for the current branch from the View_cash view. StatisticalData
' adds up the year's Frm_sale amounts by payment type and writes four totals into text boxes.
' GenChartIncome sums each month's amounts that have Cashstatus '1' and puts each month into its
' own chart series. Both methods read the year from TxtSaleyear and pick the shared myConn/myCmd
' provider from myDatabasetype. Each runs its aggregate queries one at a time through the shared
' reader mySqldr and closes it before the next query. Neither method calls or depends on the
' other.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevComponents.DotNetBar

Partial Public Class Frm_repcashmoney
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills TxtCash, TxtCredit, TxtMoneytransfer and TxtOther with the sums for 1 January to 31
    ''' December of the entered year.
    ''' </summary>
    Private Sub StatisticalData()
        Dim mDs As DataSet
        Dim mDr As OleDbDataReader
        Dim mDr2 As SqlClient.SqlDataReader
        Dim mDr3 As MySqlDataReader
        Dim mSQL As String = ""
        Dim mRowAffected As Integer

        Dim mStartDate As Date
        Dim mEndDate As Date
        Dim mDayInMonth As Integer
        Dim mCash As Decimal
        Dim mCredit As Decimal
        Dim mMoneytransfer As Decimal
        Dim mOther As Decimal
        Dim mYearStart As Integer
        Dim mYear2End As Integer

        ' A blank year warns and exits before any connection is made; text that is not a number
        ' passes this check but fails at CInt inside the Try, so it reaches the catch message
        ' instead.
        If Trim(TxtSaleyear.Text).Length = 0 Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Any myDatabasetype other than 0, 1 or 2 leaves myConn and myCmd as they were before this
        ' call.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        mSQL = ""
        mRowAffected = 0

        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                ' The connection is closed first because ADO.NET does not allow ConnectionString
                ' to be changed while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mYearStart = CInt(TxtSaleyear.Text)
            mYear2End = CInt(TxtSaleyear.Text)
            ' Years above 2500 are shifted down by 543, so 2567 becomes 2024, while 2024 is kept
            ' as entered.
            If mYearStart > 2500 Then mYearStart = mYearStart - 543
            If mYear2End > 2500 Then mYear2End = mYear2End - 543

            ' The start is always the first of January, for example 01/01/2024; InvariantCulture
            ' keeps the parse independent of the machine's date settings.
            mStartDate = Date.ParseExact("01/" & 1.ToString("00") & "/" & mYearStart.ToString(), "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
            ' December always has 31 days, so with 2024 the end date is 31/12/2024.
            mDayInMonth = Date.DaysInMonth(mYear2End, 12)
            mEndDate = Date.ParseExact(mDayInMonth.ToString() & "/" & 12.ToString("00") & "/" & mYear2End.ToString(), "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)

            mCash = 0
            mCredit = 0
            mMoneytransfer = 0
            mOther = 0

            '------------- gen cash and credit from Sale table -------------

            mSQL = "Select Sum(Cashmoney) As TotalCash From View_cash "
            ' The SeekDate results are placed directly into the SQL text as both bounds, and
            ' Between includes both ends.
            mSQL &= " Where Transday Between " & SeekDate(mStartDate.Date) & " And " & SeekDate(mEndDate.Date) & " "
            mSQL &= " And Paytype = '1' And Srcdoc ='Frm_sale' And BranchNo='" & myBranchNo & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ' Sum over no matching rows still returns one row holding NULL, which is why the
            ' IsDBNull branch stores 0 rather than skipping.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr("TotalCash")) Then
                    mCash = CDec(mySqldr("TotalCash"))
                Else
                    mCash = 0
                End If
            End If

            ' The next ExecuteReader on the same connection needs this reader closed first, so
            ' each query closes its reader before the next one starts.
            mySqldr.Close()

            mSQL = "Select Sum(Cashmoney) As TotalCredit From View_cash "
            mSQL &= " Where Transday Between " & SeekDate(mStartDate.Date) & " And " & SeekDate(mEndDate.Date) & " "
            mSQL &= " And Paytype = '2' And Srcdoc ='Frm_sale' And BranchNo='" & myBranchNo & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr("TotalCredit")) Then
                    mCredit = CDec(mySqldr("TotalCredit"))
                Else
                    mCredit = 0
                End If
            End If

            mySqldr.Close()

            mSQL = "Select Sum(Cashmoney) As Totaltransfer From View_cash "
            mSQL &= " Where Transday Between " & SeekDate(mStartDate.Date) & " And " & SeekDate(mEndDate.Date) & " "
            ' The transfer total combines two Paytype values, '3' and '4', into one figure.
            mSQL &= " And (Paytype = '3' or Paytype = '4') And Srcdoc ='Frm_sale' And BranchNo='" & myBranchNo & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr("Totaltransfer")) Then
                    mMoneytransfer = CDec(mySqldr("Totaltransfer"))
                Else
                    mMoneytransfer = 0
                End If
            End If

            mySqldr.Close()

            mSQL = "Select Sum(Cashmoney) As Totalother From View_cash "
            mSQL &= " Where Transday Between " & SeekDate(mStartDate.Date) & " And " & SeekDate(mEndDate.Date) & " "
            mSQL &= " And Paytype = '5' And Srcdoc ='Frm_sale' And BranchNo='" & myBranchNo & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr("Totalother")) Then
                    mOther = CDec(mySqldr("Totalother"))
                Else
                    mOther = 0
                End If
            End If

            mySqldr.Close()

            ' The boxes are only written after all four queries succeed; a failure leaves the
            ' previous values showing. N2 gives two decimals with group separators, for example
            ' 1234.5 shows as 1,234.50 under a culture that uses those separators.
            TxtCash.Text = mCash.ToString("N2")
            TxtCredit.Text = mCredit.ToString("N2")
            TxtMoneytransfer.Text = mMoneytransfer.ToString("N2")
            TxtOther.Text = mOther.ToString("N2")

            myConn.Close()
        Catch ex As Exception
            ' Any failure, including a bad year or a connection error, ends in this one warning,
            ' and Finally restores the cursor and closes the connection.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Adds one monthly income point to each of the twelve chart series for the entered year;
    ''' unlike StatisticalData, it returns without a message when the year is blank.
    ''' </summary>
    Private Sub GenChartIncome()
        Dim mDs As DataSet
        Dim mDr As OleDbDataReader
        Dim mDr2 As SqlClient.SqlDataReader
        Dim mDr3 As MySqlDataReader

        Dim mSQL As String = ""
        Dim mRowAffected As Integer
        Dim mCash As Decimal

        Dim mYear1Start As Integer
        Dim mYear1End As Integer
        Dim mStartDate As Date
        Dim mEndDate As Date
        Dim mDayInMonth As Integer

        Dim mMonth As String
        Dim vMonth As String()

        If Trim(TxtSaleyear.Text).Length = 0 Then
            Exit Sub
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        mSQL = ""
        mRowAffected = 0

        Cursor.Current = Cursors.WaitCursor
        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mYear1Start = CInt(TxtSaleyear.Text)
            mYear1End = CInt(TxtSaleyear.Text)
            If mYear1Start > 2500 Then mYear1Start = mYear1Start - 543
            If mYear1End > 2500 Then mYear1End = mYear1End - 543

            ' iMonth runs from 0 to 11 and serves both as the month offset in the dates and as the
            ' index into the series and the label array.
            For iMonth As Integer = 0 To 11
                mStartDate = Date.ParseExact("01/" & (iMonth + 1).ToString("00") & "/" & mYear1Start.ToString(), "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
                ' Gives the last day of each month, for example 30 for April and 29 for February
                ' 2024.
                mDayInMonth = Date.DaysInMonth(mYear1End, iMonth + 1)
                If (iMonth + 1 = 2) AndAlso (Date.IsLeapYear(mYear1End)) Then
                    mDayInMonth = 29
                End If
                mEndDate = Date.ParseExact(mDayInMonth.ToString() & "/" & (iMonth + 1).ToString("00") & "/" & mYear1End.ToString(), "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)

                mCash = 0

                mSQL = "Select Sum(Cashmoney) As Totalcash From View_cash "
                mSQL &= " Where Transday Between " & SeekDate(mStartDate.Date) & " And " & SeekDate(mEndDate.Date) & " "
                ' This filter uses Cashstatus instead of Paytype and Srcdoc, so the chart's
                ' monthly totals need not add up to the four totals from StatisticalData.
                mSQL &= " And Cashstatus ='1' And BranchNo='" & myBranchNo & "' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSQL
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr("Totalcash")) Then
                        mCash = CDec(mySqldr("Totalcash"))
                    Else
                        mCash = 0
                    End If
                End If

                mySqldr.Close()

                ' The Thai list is used only when myLanguage is exactly "TH"; every other value
                ' gets the English abbreviations.
                If myLanguage = "TH" Then
                    vMonth = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
                Else
                    vMonth = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
                End If
                mMonth = vMonth(iMonth)

                ' Series are indexed by month, so the chart must already hold at least twelve
                ' series. Clearing each series before adding keeps repeated runs from stacking old
                ' points.
                ChartIncome.Series(iMonth).Points.Clear()
                ' The qualitative argument scale treats the month labels as categories, not as
                ' dates or numbers.
                ChartIncome.Series(iMonth).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                ChartIncome.Series(iMonth).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                ' Each series gets exactly one point, labelled with the month and holding that
                ' month's Decimal total converted to Double.
                ChartIncome.Series(iMonth).Points.Add(New DevExpress.XtraCharts.SeriesPoint(mMonth, New Double() {CDbl(mCash)}))
            Next

            myConn.Close()
        Catch ex As Exception
            ' An error partway through the loop keeps the new points for the months already
            ' handled, while the later months keep whatever points they held before.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

End Class
