' Builds a yearly summary from the Apcard table: the year typed in TxtYear drives queries that
' fill two total boxes and a twelve-series monthly chart. BtnGen runs StatisticalData, then
' GenChartMonthly, then GenChartTopcustomer. StatisticalData and GenChartMonthly each create their
' own connection and command in the shared myConn and myCmd fields, chosen by myDatabasetype. Both
' read through the shared mySqldr reader and close the connection before returning. They count
' only rows with Status 'X' whose Days fall in the chosen date range.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraCharts
Imports System.Globalization

Partial Public Class Frm_repapcard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches the filter panel to a begin/end code range. The day, user code, reference document
    ''' and document type inputs are hidden. The two multi-code text boxes and their picker buttons
    ''' are shown at fixed positions beside the code labels.
    ''' </summary>
    Private Sub RadioButton15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton15.CheckedChanged
        LbBeginday.Visible = False
        LbEndday.Visible = False

        LbApcodeBegin.Visible = True
        LbApcodeBegin.Location = New Point(590, 35)

        LbApcodeEnd.Visible = True
        LbApcodeEnd.Location = New Point(590, 61)

        LbUsercodeBegin.Visible = False
        LbUsercodeEnd.Visible = False
        LbRefdocBegin.Visible = False
        LbRefdocEnd.Visible = False
        LbTypedoc.Visible = False

        TxtBeginday.Visible = False
        TxtEndday.Visible = False

        ' The range boxes are emptied each time this option is picked, so a range entered earlier
        ' does not carry over.
        TxtMultibegin.Text = ""
        TxtMultiend.Text = ""
        TxtMultibegin.Visible = True
        TxtMultibegin.Location = New Point(697, 32)
        TxtMultiend.Visible = True
        TxtMultiend.Location = New Point(697, 58)

        ComboTypedoc.Visible = False

        BtnMultiBegincode.Visible = True
        BtnMultiBegincode.Location = New Point(857, 31)
        BtnMultiEndcode.Visible = True
        BtnMultiEndcode.Location = New Point(857, 56)

    End Sub

    Private Sub BtnGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGen.Click
        ' Each call opens and closes its own connection. Each one returns at once if the year box
        ' is blank.
        StatisticalData()
        GenChartMonthly()
        GenChartTopcustomer()
    End Sub

    Private Sub StatisticalData()
        Dim RdApov As DataSet = Nothing, dsData As DataSet = Nothing
        Dim nC As Integer
        Dim nStr As String = ""
        'Connect to database
        Dim oDrOleDb As OleDb.OleDbDataReader
        Dim oDrSQL As SqlClient.SqlDataReader
        Dim oDrMySql As MySqlDataReader

        Dim DateB As Date, DateE As Date
        Dim DayM As Integer
        Dim YearE As Integer
        Dim Totalmoneys As Decimal, Totalpayments As Decimal
        Dim nYear As Integer, nY2 As Integer
        Dim ex1 As Exception

        ' A blank year skips all the work, leaving the total boxes unchanged.
        If Trim(TxtYear.Text).Length = 0 Then
            Exit Sub
        End If
        ' Picks the provider from myDatabasetype: 0 is OleDb, 1 is SqlClient and 2 is MySQL. New
        ' connection and command objects replace the shared ones on every run.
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
        '----------------------------------------------------
        nStr = ""
        nC = 0
        '-------------------------------------------------
        Cursor.Current = Cursors.WaitCursor  'Cursor Wait
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Assigning the text to an Integer uses implicit conversion, so non-numeric text
            ' throws and is reported by the Catch message box. Years above 2500 are shifted down
            ' by 543, so 2566 becomes 2023, while 2023 stays 2023.
            nYear = TxtYear.Text
            nY2 = TxtYear.Text
            If nYear > 2500 Then nYear -= 543
            If nY2 > 2500 Then nY2 -= 543
            ' The range spans the whole converted year: for 2566 it runs from 01/01/2023 to
            ' 31/12/2023. Parsing with the invariant culture keeps the dd/MM/yyyy reading
            ' independent of the machine's regional settings.
            DateB = Date.ParseExact("01/" & (1).ToString("00") & "/" & nYear.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
            YearE = DateTime.DaysInMonth(nY2, 12)
            DateE = Date.ParseExact(YearE.ToString & "/" & (12).ToString("00") & "/" & nY2.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
            Totalmoneys = 0
            Totalpayments = 0

            'Totalmoney------------------------------------------------------------------
            nStr = "Select Sum(Totalmoney) As Totalmoneys From Apcard "
            ' SeekDate's result is spliced straight into the SQL text, so it must produce a
            ' literal that the target database accepts in a Between clause.
            nStr &= " Where Days Between " & SeekDate(DateB.Date) & " And " & SeekDate(DateE.Date) & " "
            nStr &= " And Status ='X' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = nStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Sum returns one row, which is NULL when no row matches; that case becomes 0. The
            ' reader is closed before the next query reuses myCmd on the same connection.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totalmoneys")) = True Then
                    Totalmoneys = mySqldr.Item("Totalmoneys")
                Else
                    Totalmoneys = 0
                End If
            End If
            mySqldr.Close()

            'Totalpayment------------------------------------------------------------------
            nStr = "Select Sum(Totalpayment) As Totalpayment From Apcard "
            nStr &= " Where Days Between " & SeekDate(DateB.Date) & " And " & SeekDate(DateE.Date) & " "
            nStr &= " And Status ='X' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = nStr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totalpayment")) = True Then
                    Totalpayments = mySqldr.Item("Totalpayment")
                Else
                    Totalpayments = 0
                End If
            End If
            mySqldr.Close()

            ' N2 formats with group separators and two decimals under the current culture, so
            ' 1234.5 shows as 1,234.50.
            TxtTotalmoney.Text = Totalmoneys.ToString("N2")
            TxtTotalpayment.Text = Totalpayments.ToString("N2")

            myConn.Close()
        Catch ex1
            ' Failures from opening the connection, converting the year or running a query all
            ' land here, and the totals are then left as they were.
            MessageBox.Show(mErrorMsg & ex1.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default   'Cursor Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills ChartMonthlyarcard with the Totalcredit sum for each month of the chosen year. It runs
    ''' one query per month over the same open connection.
    ''' </summary>
    Private Sub GenChartMonthly()
        Dim RdApov As DataSet = Nothing, dsData As DataSet = Nothing
        Dim nC As Integer
        Dim nStr As String = ""
        'Connect to database
        Dim oDrOleDb As OleDb.OleDbDataReader
        Dim oDrSQL As SqlClient.SqlDataReader
        Dim oDrMySql As MySqlDataReader

        Dim DateB As Date, DateE As Date
        Dim DayM As Integer
        Dim YearE As Integer
        Dim Totalcredit As Decimal
        Dim ex1 As Exception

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
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        '----------------------------------------------------
        nStr = ""
        nC = 0
        '-------------------------------------------------
        Cursor.Current = Cursors.WaitCursor  'Cursor Wait
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim nMonth() As String
            Dim nya, nyb As Integer
            nya = TxtYear.Text
            nyb = TxtYear.Text
            If nya > 2500 Then nya -= 543
            If nyb > 2500 Then nyb -= 543
            ' Pass nC covers month nC + 1. For 2566 and nC = 1, the range is 01/02/2023 to
            ' 28/02/2023; in a leap year such as 2024 the end day is 29.
            For nC = 0 To 11
                DateB = Date.ParseExact("01/" & (nC + 1).ToString("00") & "/" & nya.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
                YearE = DateTime.DaysInMonth(nyb, nC + 1)
                If (nC + 1 = 2) AndAlso (Date.IsLeapYear(nyb) = True) Then YearE = 29
                DateE = Date.ParseExact(YearE.ToString & "/" & (nC + 1).ToString("00") & "/" & nyb.ToString, "dd/MM/yyyy", CultureInfo.InvariantCulture)
                Totalcredit = 0
                nStr = "Select Sum(Totalcredit) As Totalcredit From Apcard "
                nStr &= " Where Days Between " & SeekDate(DateB.Date) & " And " & SeekDate(DateE.Date) & " "
                nStr &= " And Status = 'X' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = nStr
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Totalcredit")) = True Then
                        Totalcredit = mySqldr.Item("Totalcredit")
                    Else
                        Totalcredit = 0
                    End If
                End If
                mySqldr.Close()
                ' Month labels follow myLanguage, and any value other than "TH" gets English
                ' abbreviations. Only element nC of the rebuilt array is used in each pass.
                If myLanguage = "TH" Then
                    nMonth = New String() {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
                Else
                    nMonth = New String() {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
                End If
                ' Each month owns the series at index nC, so the chart needs at least twelve
                ' series. Each series is cleared and given a single qualitative point labelled
                ' with the month, valued at the sum converted to Double.
                With ChartMonthlyarcard
                    .Series(nC).Points.Clear()
                    .Series(nC).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                    .Series(nC).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                    .Series(nC).Points.Add(New SeriesPoint(nMonth(nC), New Double() {Convert.ToDouble(Totalcredit)}))
                End With
            Next
            myConn.Close()
        Catch ex1
            ' A failure partway through leaves the months already drawn with new points and the
            ' later months with their previous points.
            MessageBox.Show(mErrorMsg & ex1.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default   'Cursor Default
            myConn.Close()
        End Try
    End Sub

End Class
