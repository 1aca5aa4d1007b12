' Fills a yearly summary and a monthly chart on the form from the Arcard table, for the year typed
' in TxtYear. StatisticalData sums Totalmoney and Totalpayment over the whole year and writes both
' totals to text boxes. GenChartMonthlyarcard sums Totalcredit month by month and puts one point
' into each of twelve chart series. Both rebuild the shared myConn, myCmd and mySqldr fields for
' the backend chosen by myDatabasetype, open them with myStrConn, and count only rows whose Status
' is 'X'.
Imports VB = Microsoft.VisualBasic
Imports Excel = Microsoft.Office.Interop.Excel.ApplicationClass
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns

Partial Public Class Frm_reparcard
    Inherits System.Windows.Forms.Form

#Region "Methods"


    ''' <summary>
    ''' Computes the year-wide Totalmoney and Totalpayment sums with two separate queries on one
    ''' open connection, closing the reader after each query so the same connection can run the next
    ''' one.
    ''' </summary>
    Private Sub StatisticalData()
        Dim mSQL As String
        Dim mDateF As Date
        Dim mDateEnd As Date
        Dim mDayEnd As Integer
        Dim mSumCostM As Decimal
        Dim mSumCostP As Decimal
        Dim mYearF As Integer
        Dim mYearEnd As Integer

        ' Blank or whitespace-only year input returns without querying and leaves the totals as
        ' they were.
        If Trim(TxtYear.Text).Length = 0 Then Exit Sub

        ' The connection and command types follow myDatabasetype, so the same query code runs
        ' against Access, SQL Server or MySQL.
        Select Case myDatabasetype
            Case EnumDatabaseType.MSAccess
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case EnumDatabaseType.SQLServer
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case EnumDatabaseType.MySQL
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        mSQL = ""
        Cursor.Current = Cursors.WaitCursor

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' CInt throws on non-numeric text, and the Catch below reports it in the message box.
            mYearF = CInt(TxtYear.Text)
            mYearEnd = CInt(TxtYear.Text)

            ' Years above 2500 are shifted down by 543, so 2566 becomes 2023; 2500 and smaller
            ' values are used as typed.
            If mYearF > 2500 Then
                mYearF = mYearF - 543
            End If

            If mYearEnd > 2500 Then
                mYearEnd = mYearEnd - 543
            End If

            ' The range runs from 1 January to the last day of December of that year, for example
            ' 01/01/2023 to 31/12/2023. The invariant culture keeps ParseExact independent of the
            ' machine's date settings.
            mDateF = DateTime.ParseExact("01/" & 1.ToString("00") & "/" & mYearF.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            mDayEnd = DateTime.DaysInMonth(mYearEnd, 12)

            mDateEnd = DateTime.ParseExact(mDayEnd.ToString & "/" & 12.ToString("00") & "/" & mYearEnd.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

            mSumCostM = 0
            mSumCostP = 0

            mSQL = "Select Sum(Totalmoney) As Totalmoneys From Arcard "
            ' Both dates go through SeekDate before being placed in the Between clause. Between
            ' includes both bounds, so 31 December is counted.
            mSQL = mSQL & " Where Days Between " & SeekDate(mDateF.Date) & " And " & SeekDate(mDateEnd.Date) & " "
            mSQL = mSQL & " And Status ='X' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                mySqldr = .ExecuteReader()
            End With

            ' An ungrouped Sum returns one row even when no record matches, with a NULL value that
            ' is turned into zero here.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totalmoneys")) Then
                    mSumCostM = mySqldr.Item("Totalmoneys")
                Else
                    mSumCostM = 0
                End If
            End If

            mySqldr.Close()

            mSQL = "Select Sum(Totalpayment) As Totalpayment From Arcard "
            mSQL = mSQL & " Where Days Between " & SeekDate(mDateF.Date) & " And " & SeekDate(mDateEnd.Date) & " "
            mSQL = mSQL & " And Status ='X' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                mySqldr = .ExecuteReader()
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totalpayment")) Then
                    mSumCostP = mySqldr.Item("Totalpayment")
                Else
                    mSumCostP = 0
                End If
            End If

            mySqldr.Close()

            ' N2 formats with group separators and two decimals under the current culture, so
            ' 1234.5 shows as 1,234.50.
            TxtTotalmoney.Text = mSumCostM.ToString("N2")
            TxtTotalpayment.Text = mSumCostP.ToString("N2")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Finally resets the cursor and closes the connection again, so an exception thrown
            ' mid-query does not leave the connection open.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

#End Region

#Region "Chart"
    ''' <summary>
    ''' Builds one point per month, January to December, with each month's own Sum(Totalcredit)
    ''' query. Month i goes to ChartMonthlyarcard.Series(i), so the chart must already hold at least
    ''' twelve series; otherwise the index throws and the Catch reports it.
    ''' </summary>
    Private Sub GenChartMonthlyarcard()
        Dim mYearF As Integer
        Dim mYearT As Integer
        Dim i As Integer, mSQL As String, mDateF As Date, mDateEnd As Date
        Dim mTotalValue As Decimal, mName() As String, mDay As Integer

        If Trim(TxtYear.Text).Length = 0 Then Exit Sub

        Select Case myDatabasetype
            Case EnumDatabaseType.MSAccess
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case EnumDatabaseType.SQLServer
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case EnumDatabaseType.MySQL
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        mSQL = ""
        i = 0
        Cursor.Current = Cursors.WaitCursor

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mYearF = CInt(TxtYear.Text)
            mYearT = CInt(TxtYear.Text)

            If mYearF > 2500 Then
                mYearF = mYearF - 543
            End If

            If mYearT > 2500 Then
                mYearT = mYearT - 543
            End If

            ' i runs from 0 to 11 while the month number is i + 1, so i = 1 covers 01/02 through
            ' the last day of February.
            For i = 0 To 11 Step 1
                mDateF = DateTime.ParseExact("01/" & (i + 1).ToString("00") & "/" & mYearF.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

                ' DaysInMonth supplies the last day used as the range end, for example 28 for
                ' February 2023 or 29 for February 2024.
                mDay = DateTime.DaysInMonth(mYearT, i + 1)

                If (i + 1 = 2) AndAlso DateTime.IsLeapYear(mYearT) = True Then
                    mDay = 29
                End If

                mDateEnd = DateTime.ParseExact(mDay.ToString & "/" & (i + 1).ToString("00") & "/" & mYearT.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

                mTotalValue = 0

                mSQL = "Select Sum(Totalcredit) As Totalcredit From Arcard "
                mSQL = mSQL & " Where Days Between " & SeekDate(mDateF.Date) & " And " & SeekDate(mDateEnd.Date) & " "
                mSQL = mSQL & " And Status = 'X' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSQL
                    .Connection = myConn
                    mySqldr = .ExecuteReader()
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Totalcredit")) Then
                        mTotalValue = mySqldr.Item("Totalcredit")
                    Else
                        mTotalValue = 0
                    End If
                End If

                mySqldr.Close()

                ' The Thai set is used when myLanguage equals TH and the English abbreviations
                ' otherwise; mName(i) labels this month's point.
                If myLanguage = "TH" Then
                    mName = New String(11) {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
                Else
                    mName = New String(11) {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
                End If

                ' Clearing first makes a repeated call replace the month's point instead of
                ' stacking it on the old ones. The qualitative argument scale treats month labels
                ' as categories, while the sum is plotted as a numeric value.
                ChartMonthlyarcard.Series(i).Points.Clear()

                ChartMonthlyarcard.Series(i).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                ChartMonthlyarcard.Series(i).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                ChartMonthlyarcard.Series(i).Points.Add(New DevExpress.XtraCharts.SeriesPoint(mName(i), New Double() {mTotalValue}))
            Next

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Finally resets the cursor and closes the connection, even when a query fails partway
            ' through the twelve months.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
#End Region

End Class
