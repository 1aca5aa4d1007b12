' Builds a yearly summary of other receipts from the year typed into TxtSaleyear. The year becomes
' Gregorian date ranges, which query Recvotherhead for a document count and a Totalall sum shown
' in text boxes, then for one Totalall sum per month plotted on ChartYearSummary. A separate
' button opens one of three code picker dialogs, chosen by radio button, and copies the resulting
' parameter into TxtMulticode. Both query methods rebuild the shared myConn and myCmd for the
' provider picked by myDatabasetype and reuse the shared reader mySqldr, closing it before the
' next query.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_reprecvother
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each checked radio button opens its picker modally, owned by this form, and disposes it once
    ''' closed. With "ORG" sizing it is placed at myScreenX, myScreenY; with "FHD" it is centred on
    ''' screen.
    ''' </summary>
    Private Sub BtnMulticode_Click(sender As System.Object, e As System.EventArgs) Handles BtnMulticode.Click
        If RadioButton15.Checked = True Then
            Dim myFrm As New Frm_seekprojectcode
            If myFormSize = "ORG" Then
                myFrm.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                myFrm.StartPosition = FormStartPosition.CenterScreen
            End If
            myFrm.ShowDialog(Me)
            myFrm.Dispose()
        End If
        If RadioButton16.Checked = True Then
            Dim myFrm As New Frm_seekopencode
            If myFormSize = "ORG" Then
                myFrm.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                myFrm.StartPosition = FormStartPosition.CenterScreen
            End If
            myFrm.ShowDialog(Me)
            myFrm.Dispose()
        End If
        If RadioButton17.Checked = True Then
            Dim myFrm As New Frm_seekpersoncode
            If myFormSize = "ORG" Then
                myFrm.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                myFrm.StartPosition = FormStartPosition.CenterScreen
            End If
            myFrm.ShowDialog(Me)
            myFrm.Dispose()
        End If
        ' TxtMulticode changes only when the shared parameter is non-blank after trimming, so a
        ' picker that leaves it blank keeps the current text. This check also runs when no radio
        ' button is checked.
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtMulticode.Text = myFormParameterStrA
        End If

    End Sub


    ''' <summary>
    ''' Runs three steps in a fixed order: the yearly count and total, the month-by-month chart,
    ''' then the by-type chart. Each step reads TxtSaleyear on its own and opens its own connection.
    ''' </summary>
    Private Sub BtnGenSaleyear_Click(sender As System.Object, e As System.EventArgs) Handles BtnGenSaleyear.Click
        StatisticalData()
        GenChartYearSummary()
        GenChartYearSummarybytype()

    End Sub


   ''' <summary>
   ''' Fills TxtTotaldoc and TxtTotalall for the whole of the entered year, using two separate
   ''' aggregate queries over the same date range on one connection.
   ''' </summary>
   Private Sub StatisticalData()
       Dim mySaleyear As Integer
       Dim myStrSql As String
       Dim myDag As Date
       Dim myDlg As Date
       Dim myNumdoc As Integer
       Dim myGrandtotal As Decimal
       ' Blank year text shows mNotFoundMsg and returns before any connection is made. Non-numeric
       ' text reaches CInt inside the Try and is reported through mErrorMsg.
       If Trim(TxtSaleyear.Text).Length = 0 Then
           MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
           Exit Sub
       End If
       ' myConn and myCmd are replaced for the chosen provider. A myDatabasetype outside 0 to 2
       ' leaves whatever objects were there before.
       Select Case myDatabasetype
           Case 0
               myConn = New OleDbConnection
               myCmd = New OleDbCommand
           Case 1
               myConn = New SqlConnection
               myCmd = New SqlCommand
           Case 2
               myConn = New MySqlConnection
               myCmd = New MySqlCommand
       End Select
       myStrSql = ""

       mySaleyear = 0
       Cursor.Current = Cursors.WaitCursor
       Try
           With myConn
               If .State = ConnectionState.Open Then .Close()
               .ConnectionString = myStrConn
               .Open()
           End With
           Dim myPreyear As Integer
           Dim myPostyear As Integer
           myPreyear = CInt(TxtSaleyear.Text)
           myPostyear = CInt(TxtSaleyear.Text)
           ' Years above 2500 are reduced by 543 before building dates, so 2567 becomes 2024,
           ' while 2024 is used as entered.
           If myPreyear > 2500 Then myPreyear = myPreyear - 543
           If myPostyear > 2500 Then myPostyear = myPostyear - 543
           ' The range runs from 1 January to the last day of December of the converted year, e.g.
           ' 01/01/2024 to 31/12/2024. Both strings are parsed with the invariant culture, so the
           ' "dd/MM/yyyy" pattern does not depend on the machine's regional settings.
           myDag = Date.ParseExact("01/" & (1).ToString("00") & "/" & myPreyear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
           Dim myEndDate As Integer
           myEndDate = Date.DaysInMonth(myPostyear, 12)
           myDlg = Date.ParseExact(myEndDate.ToString & "/" & (12).ToString("00") & "/" & myPostyear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
           myGrandtotal = 0
           myStrSql = "Select Count(*) As Totaldoc From Recvotherhead "
           ' SeekDate's output for each date is spliced directly into the Between clause, so the
           ' range includes both end days.
           myStrSql = myStrSql & " Where Days Between " & SeekDate(myDag.Date) & " And " & SeekDate(myDlg.Date) & " "
           With myCmd
               .CommandType = CommandType.Text
               .CommandText = myStrSql
               .Connection = myConn
           End With
           mySqldr = myCmd.ExecuteReader
           mySqldr.Read()
           ' An aggregate query returns one row. A NULL count is treated as zero.
           If mySqldr.HasRows = True Then
               If Not IsDBNull(mySqldr.Item("Totaldoc")) Then
                   myNumdoc = CInt(mySqldr.Item("Totaldoc"))
               Else
                   myNumdoc = 0
               End If
           End If
           mySqldr.Close()
           ' Sum returns NULL when no receipts fall in the year, which the check below turns into
           ' 0.
           myStrSql = "Select Sum(Totalall) As Totalall From Recvotherhead "
           myStrSql = myStrSql & " Where Days Between " & SeekDate(myDag.Date) & " And " & SeekDate(myDlg.Date) & " "
           With myCmd
               .CommandType = CommandType.Text
               .CommandText = myStrSql
               .Connection = myConn
           End With
           mySqldr = myCmd.ExecuteReader
           mySqldr.Read()
           If mySqldr.HasRows = True Then
               If Not IsDBNull(mySqldr.Item("Totalall")) Then
                   myGrandtotal = CDec(mySqldr.Item("Totalall"))
               Else
                   myGrandtotal = 0
               End If
           End If
           mySqldr.Close()
           ' The count is shown with "N0" and no decimals, the total with "N2" and two decimals,
           ' both in the current culture's group separator.
           TxtTotaldoc.Text = myNumdoc.ToString("N0")
           TxtTotalall.Text = myGrandtotal.ToString("N2")
           myConn.Close()

       Catch ex As Exception
           MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
       Finally
           Cursor.Current = Cursors.Default
           myConn.Close()
       End Try

   End Sub
   ''' <summary>
   ''' Draws the monthly totals of the entered year: month index 0 to 11 picks both the date range
   ''' and the chart series, so ChartYearSummary must already hold at least twelve series. A missing
   ''' series throws inside the Try and is reported through mErrorMsg.
   ''' </summary>
   Private Sub GenChartYearSummary()
       Dim mySaleyear As Integer
       Dim myStrSql As String
       Dim myDag As Date
       Dim myDlg As Date
       Dim myPreyear As Integer
       Dim myPostyear As Integer
       Dim myEndDate As Integer
       Dim myGrandtotal As Decimal
       Dim myMname() As String
       ' Create and populate a data array.
       Select Case myDatabasetype
           Case 0
               myConn = New OleDbConnection
               myCmd = New OleDbCommand
           Case 1
               myConn = New SqlConnection
               myCmd = New SqlCommand
           Case 2
               myConn = New MySqlConnection
               myCmd = New MySqlCommand
       End Select
       myStrSql = ""
       mySaleyear = 0
       Cursor.Current = Cursors.WaitCursor
       Try

           With myConn
               If .State = ConnectionState.Open Then .Close()
               .ConnectionString = myStrConn
               .Open()
           End With

           myPreyear = CInt(TxtSaleyear.Text)
           myPostyear = CInt(TxtSaleyear.Text)
           ' Uses the same reduction as StatisticalData, so 2567 is charted as 2024.
           If myPreyear > 2500 Then myPreyear = myPreyear - 543
           If myPostyear > 2500 Then myPostyear = myPostyear - 543
           For mySaleyear = 0 To 11
               myDag = Date.ParseExact("01/" & (mySaleyear + 1).ToString("00") & "/" & myPreyear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
               ' The end day comes from the calendar, e.g. 30 for April. For February in a leap
               ' year such as 2024 it is 29, giving a range of 01/02/2024 to 29/02/2024.
               myEndDate = Date.DaysInMonth(myPostyear, mySaleyear + 1)
               If mySaleyear + 1 = 2 AndAlso Date.IsLeapYear(myPostyear) Then
                   myEndDate = 29
               End If
               myDlg = Date.ParseExact(myEndDate.ToString & "/" & (mySaleyear + 1).ToString("00") & "/" & myPostyear.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
               myGrandtotal = 0
               myStrSql = "Select Sum(Totalall) As Grandtotal From Recvotherhead "
               myStrSql = myStrSql & " Where Days Between " & SeekDate(myDag.Date) & " And " & SeekDate(myDlg.Date) & " "
               With myCmd
                   .CommandType = CommandType.Text
                   .CommandText = myStrSql
                   .Connection = myConn
               End With
               mySqldr = myCmd.ExecuteReader
               mySqldr.Read()
               ' A month with no receipts gives a NULL sum, which becomes a zero point rather than
               ' a missing one.
               If mySqldr.HasRows = True Then
                   If Not IsDBNull(mySqldr.Item("Grandtotal")) Then
                       myGrandtotal = CDec(mySqldr.Item("Grandtotal"))
                   Else
                       myGrandtotal = 0
                   End If
               End If
               mySqldr.Close()
               ' The label set is chosen by myLanguage: Thai abbreviations for "TH", English ones
               ' otherwise. It is rebuilt on every pass, but only the current month's entry is
               ' used.
               If myLanguage = "TH" Then
                   ReDim myMname(11)
                   myMname(0) = "ม.ค"
                   myMname(1) = "ก.พ"
                   myMname(2) = "มี.ค"
                   myMname(3) = "เม.ย"
                   myMname(4) = "พ.ค"
                   myMname(5) = "มิ.ย"
                   myMname(6) = "ก.ค"
                   myMname(7) = "ส.ค"
                   myMname(8) = "ก.ย"
                   myMname(9) = "ต.ค"
                   myMname(10) = "พ.ย"
                   myMname(11) = "ธ.ค"
               Else
                   ReDim myMname(11)
                   myMname(0) = "Jan"
                   myMname(1) = "Feb"
                   myMname(2) = "Mar"
                   myMname(3) = "Apr"
                   myMname(4) = "May"
                   myMname(5) = "Jun"
                   myMname(6) = "Jul"
                   myMname(7) = "Aug"
                   myMname(8) = "Sep"
                   myMname(9) = "Oct"
                   myMname(10) = "Nov"
                   myMname(11) = "Dec"

               End If

               ' Each series is cleared before its single point is added, so pressing the button
               ' again replaces the old values instead of stacking them. The qualitative argument
               ' scale keeps the month labels as categories rather than values.
               ChartYearSummary.Series(mySaleyear).Points.Clear()
               ChartYearSummary.Series(mySaleyear).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
               ChartYearSummary.Series(mySaleyear).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
               ChartYearSummary.Series(mySaleyear).Points.Add(New DevExpress.XtraCharts.SeriesPoint(myMname(mySaleyear), New Double() {Convert.ToDouble(myGrandtotal)}))
           Next

           myConn.Close()

       Catch ex As Exception
           MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
       Finally
           Cursor.Current = Cursors.Default
           myConn.Close()
       End Try
   End Sub

End Class
