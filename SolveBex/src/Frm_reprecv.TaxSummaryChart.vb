' Builds the yearly summary of goods received for one branch, from the year typed in TxtRecvyear.
' Each of the two procedures turns that year into a 1 January to 31 December range and opens a
' connection of the kind chosen by myModule.myDatabasetype. Each then runs two Sum(Totalall)
' queries on Recvhead. StatisticalData writes the Buystatus 'X' and 'C' totals into text boxes,
' and GenChartSummaryofTax splits the 'X' total by Taxtype and plots it on ChartTax. Both reuse
' the shared myConn, myCmd and mySqldr, so each reader is closed before the next query, and
' BranchNoMarker must be paired with AddBranchNoParameter.
Imports System.Globalization
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Partial Public Class Frm_reprecv
    Inherits System.Windows.Forms.Form

    Private Sub StatisticalData()
        'สถิติ รับสินค้า OK
        If Trim(TxtRecvyear.Text).Length = 0 Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Type 0 is OleDb, 1 is SQL Server and 2 is MySQL; any other value keeps whatever
        ' connection and command objects were already assigned.
        Select Case myModule.myDatabasetype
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
        Dim mCnt As Integer = 0

        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                ' A connection left open by an earlier call is closed first, because the
                ' connection string cannot be changed while it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' CInt throws on non-numeric text, which the Catch below reports. A year above 2500 is
            ' read as a Buddhist-era year, so 2567 becomes 2024.
            Dim mYear As Integer = CInt(TxtRecvyear.Text)
            Dim mYear2 As Integer = CInt(TxtRecvyear.Text)
            If mYear > 2500 Then
                mYear = mYear - 543
            End If
            If mYear2 > 2500 Then
                mYear2 = mYear2 - 543
            End If

            ' With mYear 2024 this parses "01/01/2024" under the invariant culture, so the result
            ' does not depend on the user's date settings.
            Dim dtpfrom = CDate(DateTime.ParseExact("01" & "/" & (1).ToString("00") & "/" & mYear.ToString(), "dd/MM/yyyy", CultureInfo.InvariantCulture))
            ' December always has 31 days, so dtpto becomes 31/12/2024 for the same example.
            Dim mMonth As Integer = DateTime.DaysInMonth(mYear2, 12)
            Dim dtpto = CDate(DateTime.ParseExact(mMonth.ToString() & "/" & (12).ToString("00") & "/" & mYear2.ToString(), "dd/MM/yyyy", CultureInfo.InvariantCulture))

            Dim mGrandtotal As Decimal = 0
            Dim mTotalcancel As Decimal = 0
            mSql = "Select Sum(Totalall) As Grandtotal From Recvhead "
            mSql = mSql & " Where Days Between " & SeekDate(dtpfrom.Date) & " And " & SeekDate(dtpto.Date) & " "
            ' Dates are inlined through SeekDate, but the branch number is sent as a parameter
            ' whose placeholder depends on the provider.
            mSql = mSql & " And Buystatus ='X' And BranchNo=" & BranchNoMarker() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                ' The parameters are cleared and re-added, so reusing myCmd for the second query
                ' does not leave a duplicate branch parameter.
                AddBranchNoParameter(myCmd)
                mySqldr = .ExecuteReader
            End With
            ' A SUM with no matching rows still returns one row, holding NULL.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' That NULL case yields 0, so a year with no receipts shows 0.00 rather than
                ' failing.
                mGrandtotal = If(IsDBNull(mySqldr.Item("Grandtotal")) = False, mySqldr.Item("Grandtotal"), 0)
            End If
            ' The reader is closed before the next ExecuteReader on the same connection, which SQL
            ' Server rejects while a reader is still open.
            mySqldr.Close()

            mSql = "Select Sum(Totalall) As Totalcancle From Recvhead "
            mSql = mSql & " Where Days Between " & SeekDate(dtpfrom.Date) & " And " & SeekDate(dtpto.Date) & " "
            mSql = mSql & " And Buystatus ='C' And BranchNo=" & BranchNoMarker() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                AddBranchNoParameter(myCmd)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mTotalcancel = If(IsDBNull(mySqldr.Item("Totalcancle")) = False, mySqldr.Item("Totalcancle"), 0)
            End If
            mySqldr.Close()

            ' N2 formats with the current culture, so 1234.5 displays as 1,234.50 under an English
            ' culture.
            TxtGrandtotal.Text = mGrandtotal.ToString("N2")
            TxtTotalcancel.Text = mTotalcancel.ToString("N2")

            myConn.Close()

        Catch ex As Exception
            ' Parse, connection and query errors all end here, and the text boxes keep their
            ' previous values.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            ' Closing a connection that is already closed has no effect, so the repeat close above
            ' is harmless.
            myConn.Close()
        End Try
    End Sub

    Private Sub GenChartSummaryofTax()
        'สถิติ รับสินค้า OK
        If Trim(TxtRecvyear.Text).Length = 0 Then
            ' Unlike StatisticalData, an empty year silently leaves the chart unchanged.
            Exit Sub
        End If

        Select Case myModule.myDatabasetype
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
        Dim mCnt As Integer = 0

        Cursor.Current = Cursors.WaitCursor
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim mYear As Integer = CInt(TxtRecvyear.Text)
            Dim mYear2 As Integer = CInt(TxtRecvyear.Text)
            If mYear > 2500 Then
                mYear = mYear - 543
            End If
            If mYear2 > 2500 Then
                mYear2 = mYear2 - 543
            End If

            Dim dtpfrom = CDate(DateTime.ParseExact("01" & "/" & (1).ToString("00") & "/" & mYear.ToString(), "dd/MM/yyyy", CultureInfo.InvariantCulture))
            Dim mMonth As Integer = DateTime.DaysInMonth(mYear2, 12)
            Dim dtpto = CDate(DateTime.ParseExact(mMonth.ToString() & "/" & (12).ToString("00") & "/" & mYear2.ToString(), "dd/MM/yyyy", CultureInfo.InvariantCulture))

            Dim mTotalvatall As Decimal = 0
            Dim mTotalvatall2 As Decimal = 0
            mSql = "Select Sum(Totalall) As Totalalls From Recvhead "
            mSql = mSql & " Where Days Between " & SeekDate(dtpfrom.Date) & " And " & SeekDate(dtpto.Date) & " "
            ' In SQL, a NULL Taxtype fails both this condition and the = '3' test below, so such
            ' rows appear in neither chart value.
            mSql = mSql & " And Taxtype <> '3' And Buystatus ='X' And BranchNo=" & BranchNoMarker() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                AddBranchNoParameter(myCmd)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mTotalvatall = If(IsDBNull(mySqldr.Item("Totalalls")) = False, mySqldr.Item("Totalalls"), 0)
            End If
            mySqldr.Close()

            mSql = "Select Sum(Totalall) As Totalalls From Recvhead "
            mSql = mSql & " Where Days Between " & SeekDate(dtpfrom.Date) & " And " & SeekDate(dtpto.Date) & " "
            ' Taxtype '3' is what the chart labels as the no-VAT share.
            mSql = mSql & " And Taxtype = '3' And Buystatus ='X' And BranchNo=" & BranchNoMarker() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                AddBranchNoParameter(myCmd)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mTotalvatall2 = If(IsDBNull(mySqldr.Item("Totalalls")) = False, mySqldr.Item("Totalalls"), 0)
            End If
            mySqldr.Close()

            Dim labels As String()
            ' labels(0) is always the no-VAT text and labels(1) the VAT text, whichever language
            ' is chosen.
            If myLanguage = "TH" Then
                labels = {"ไม่คิดภาษี", "คิดภาษี"}
            Else
                labels = {"NoVat", "Vat"}
            End If

            ' Clearing first means a repeated call replaces the points instead of appending to
            ' them. ChartTax must have at least two series, or Series(1) throws and the error is
            ' reported.
            ChartTax.Series(0).Points.Clear()
            ChartTax.Series(0).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
            ChartTax.Series(0).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
            ' Series 0 receives the Taxtype '3' total and series 1 the total of all other tax
            ' types.
            ChartTax.Series(0).Points.Add(New DevExpress.XtraCharts.SeriesPoint(labels(0), New Double() {Convert.ToDouble(mTotalvatall2)}))

            ChartTax.Series(1).Points.Clear()
            ChartTax.Series(1).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
            ChartTax.Series(1).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
            ChartTax.Series(1).Points.Add(New DevExpress.XtraCharts.SeriesPoint(labels(1), New Double() {Convert.ToDouble(mTotalvatall)}))

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' OleDb binds parameters by position with "?", while SqlClient and MySQL bind them by name, so
    ''' the marker has to match the provider.
    ''' </summary>
    Private Function BranchNoMarker() As String
        'OleDb ใช้พารามิเตอร์แบบตำแหน่ง
        If myModule.myDatabasetype = 0 Then Return "?"
        Return "@BranchNo"
    End Function

    ''' <summary>
    ''' The command is late-bound as Object, so one routine serves all three providers; this relies
    ''' on late binding being allowed in this project.
    ''' </summary>
    Private Sub AddBranchNoParameter(ByVal cmd As Object)
        cmd.Parameters.Clear()
        Dim mPar As Object = cmd.CreateParameter()
        mPar.ParameterName = "@BranchNo"
        ' A Nothing branch number becomes an empty string, so the query then matches BranchNo =
        ' ''.
        mPar.Value = If(CStr(myBranchNo), "")
        cmd.Parameters.Add(mPar)
    End Sub

End Class
