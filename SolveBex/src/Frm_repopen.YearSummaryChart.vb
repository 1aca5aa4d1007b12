' Builds a yearly summary of Openhead records and picks codes through lookup dialogs. Clicking
' BtnGenSaleyear runs StatisticalData, then GenChartYearSummary, then GenChartYearSummarybytype,
' all keyed on the year in TxtSaleyear. A year above 2500 is read as Buddhist Era and has 543
' subtracted. Each query method builds a fresh connection and command in the shared myConn, myCmd
' and mySqldr fields, chosen by myDatabasetype. Each opens the connection with myStrConn and
' closes it in Finally, so the methods can run back to back. BtnMulticode opens a lookup dialog
' and copies the result from myFormParameterStrA into TxtMulticode.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms
Imports DevExpress.XtraCharts
Imports Microsoft.Office.Interop
Imports System.Globalization


Partial Public Class Frm_repopen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of RadioButton15, 16 and 17 that is checked opens its own lookup form modally, in that
    ''' order. Each form is disposed as soon as it closes.
    ''' </summary>
    Private Sub BtnMulticode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMulticode.Click
        If RadioButton15.Checked = True Then
            Dim myForm As New Frm_seekprojectcode
            ' "ORG" places the dialog at the stored myScreenX/myScreenY point and "FHD" centres
            ' it. Any other myFormSize value keeps the form's own default position.
            If myFormSize = "ORG" Then myForm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then myForm.StartPosition = FormStartPosition.CenterScreen
            myForm.ShowDialog(Me)
            myForm.Dispose()
        End If

        If RadioButton16.Checked = True Then
            Dim myForm As New Frm_seekopencode
            If myFormSize = "ORG" Then myForm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then myForm.StartPosition = FormStartPosition.CenterScreen
            myForm.ShowDialog(Me)
            myForm.Dispose()
        End If

        If RadioButton17.Checked = True Then
            Dim myForm As New Frm_seekpersoncode
            If myFormSize = "ORG" Then myForm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then myForm.StartPosition = FormStartPosition.CenterScreen
            myForm.ShowDialog(Me)
            myForm.Dispose()
        End If

        ' The chosen code comes back through the shared myFormParameterStrA. A blank or
        ' whitespace-only value leaves TxtMulticode unchanged.
        If Trim(myFormParameterStrA).Length > 0 Then TxtMulticode.Text = myFormParameterStrA

    End Sub

    ''' <summary>
    ''' The totals are filled first, then the monthly chart, then the by-type chart. Each call opens
    ''' and closes its own connection.
    ''' </summary>
    Private Sub BtnGenSaleyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGenSaleyear.Click
        Call StatisticalData()

        Call GenChartYearSummary()
        Call GenChartYearSummarybytype()

    End Sub
    ''' <summary>
    ''' Fills TxtTotaldoc with the record count and TxtTotalall with the summed Totalall. Both cover
    ''' Openhead rows whose Days fall in the entered year.
    ''' </summary>
    Private Sub StatisticalData()
        If Trim(TxtSaleyear.Text).Length = 0 Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' 0 selects OleDb, 1 SQL Server and 2 MySQL. Any other value leaves whatever objects
        ' myConn and myCmd already hold.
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
        Dim mySqlstr As String = ""
        Dim myAffected As Integer = 0
        Cursor.Current = Cursors.WaitCursor

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' CInt throws on non-numeric text, and the Catch below reports it. For example, 2567
            ' becomes 2024, while 2024 stays as is.
            Dim myYear1 As Integer = CInt(TxtSaleyear.Text)
            Dim myYear2 As Integer = CInt(TxtSaleyear.Text)
            If myYear1 > 2500 Then myYear1 -= 543
            If myYear2 > 2500 Then myYear2 -= 543
            ' The range runs from 1 January to the last day of December of the same year. For 2024
            ' that is 01/01/2024 to 31/12/2024, parsed with the invariant culture so the local
            ' calendar cannot shift it.
            Dim myDate1 As Date = Date.ParseExact("01/" & 1.ToString("00") & "/" & myYear1.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Dim myDaysInmonth As Integer = DateTime.DaysInMonth(myYear2, 12)
            Dim myDate2 As Date = Date.ParseExact(myDaysInmonth.ToString & "/" & 12.ToString("00") & "/" & myYear2.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            Dim myTotaldoc As Integer
            Dim myTotalall As Decimal = 0

            mySqlstr = "Select Count(*) As Totaldoc From Openhead "
            ' SeekDate turns each date into SQL text that is concatenated into the query. BETWEEN
            ' includes both end dates.
            mySqlstr = mySqlstr & " Where Days Between " & SeekDate(myDate1.Date) & " And " & SeekDate(myDate2.Date) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlstr
                .Connection = myConn
            End With

            ' Read runs before HasRows is checked. An aggregate query returns one row even when
            ' nothing matches.
            mySqldr = myCmd.ExecuteReader
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totaldoc")) Then
                    myTotaldoc = mySqldr.Item("Totaldoc")
                Else
                    myTotaldoc = 0
                End If
            End If
            mySqldr.Close()

            ' Sum yields NULL when no rows match, so the IsDBNull branch maps that to 0.
            mySqlstr = "Select Sum(Totalall) As Totalall From Openhead "
            mySqlstr = mySqlstr & " Where Days Between " & SeekDate(myDate1.Date) & " And " & SeekDate(myDate2.Date) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlstr
                .Connection = myConn
            End With

            mySqldr = myCmd.ExecuteReader
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Totalall")) Then
                    myTotalall = mySqldr.Item("Totalall")
                Else
                    myTotalall = 0
                End If
            End If
            mySqldr.Close()

            ' N0 shows the count with group separators and no decimals. N2 shows the total with
            ' two decimals, both in the current culture.
            TxtTotaldoc.Text = myTotaldoc.ToString("N0")
            TxtTotalall.Text = myTotalall.ToString("N2")


            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Runs one Sum query per month of the entered year. Month i's total goes into
    ''' ChartYearSummary.Series(i), so the chart needs at least twelve series or the index access
    ''' throws.
    ''' </summary>
    Private Sub GenChartYearSummary()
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
        Dim mySqlstr As String = ""
        Dim myAffected As Integer = 0

        Cursor.Current = Cursors.WaitCursor

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim myYear1 As Integer = CInt(TxtSaleyear.Text)
            Dim myYear2 As Integer = CInt(TxtSaleyear.Text)
            If myYear1 > 2500 Then myYear1 -= 543
            If myYear2 > 2500 Then myYear2 -= 543
            ' i runs from 0 to 11 and maps to months 1 to 12. The same i indexes both myMonth and
            ' the chart series.
            For i As Integer = 0 To 11
                Dim myDate1 As Date = Date.ParseExact("01/" & (i + 1).ToString("00") & "/" & myYear1.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                Dim myDaysInmonth As Integer = DateTime.DaysInMonth(myYear2, i + 1)
                If (i + 1) = 2 Then
                    If DateTime.IsLeapYear(myYear2) Then
                        myDaysInmonth = 29
                    End If
                End If
                ' For March 2024 the window is 01/03/2024 to 31/03/2024. For February 2024 it ends
                ' on 29/02/2024.
                Dim myDate2 As Date = Date.ParseExact(myDaysInmonth.ToString & "/" & (i + 1).ToString("00") & "/" & myYear2.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                Dim myTotalall As Decimal = 0


                mySqlstr = "Select Sum(Totalall) As Grandtotal From Openhead "
                mySqlstr = mySqlstr & " Where Days Between " & SeekDate(myDate1.Date) & " And " & SeekDate(myDate2.Date) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySqlstr
                    .Connection = myConn
                End With

                mySqldr = myCmd.ExecuteReader
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Grandtotal")) Then
                        ' A month with no records produces a NULL sum and is plotted as 0, so all
                        ' twelve months always get a point.
                        myTotalall = mySqldr.Item("Grandtotal")
                    Else
                        myTotalall = 0
                    End If
                End If
                mySqldr.Close()


                Dim myMonth As String()
                ' When myLanguage is "TH" the labels are Thai month abbreviations. Any other value
                ' gives English ones.
                If myLanguage = "TH" Then
                    myMonth = {"ม.ค", "ก.พ", "มี.ค", "เม.ย", "พ.ค", "มิ.ย", "ก.ค", "ส.ค", "ก.ย", "ต.ค", "พ.ย", "ธ.ค"}
                Else
                    myMonth = {"Jan", "Feb", "Mar", "Apr", "May", "Jun", "Jul", "Aug", "Sep", "Oct", "Nov", "Dec"}
                End If

                ' Clearing the points first makes repeated clicks replace each month's bar instead
                ' of appending to it. Each series ends up holding exactly one point, labelled with
                ' the month name.
                Dim mySeries As Series = ChartYearSummary.Series(i)
                mySeries.Points.Clear()
                mySeries.ArgumentScaleType = ScaleType.Qualitative
                mySeries.ValueScaleType = ScaleType.Numerical
                ' The Decimal total is converted to Double because SeriesPoint takes Double
                ' values.
                mySeries.Points.Add(New SeriesPoint(myMonth(i), New Double() {Convert.ToDouble(myTotalall)}))
            Next


            myConn.Close()

        Catch ex As Exception
            ' An error partway through the loop stops the remaining months. Earlier series keep
            ' their new points and later ones keep their old ones.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default

            myConn.Close()
        End Try
    End Sub


End Class
