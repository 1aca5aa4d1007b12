' Sets up a yearly report screen in two parts: radio-button handlers that switch which filter
' inputs are shown, and a button that fills four totals and then draws two charts. Each radio
' handler sets the visibility of the same group of labels, inputs and buttons. Each handler also
' places the visible ones on a shared grid: labels at x 590, inputs at x 697, lookup buttons at x
' 857. StatisticalData opens a connection through the shared myConn, myCmd and mySqldr fields. It
' runs four Sum queries one after another over Recvhead and writes the results into read-only text
' boxes.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class Frm_reprecvanalysis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Year-only layout; RadioButton4 produces the same layout. The Checked state is not tested, so
    ''' this also runs when the button is cleared. Because every handler sets the same controls, the
    ''' layout that remains comes from whichever handler ran last.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        LbYear.Visible = True
        ' Inputs sit 3 pixels higher than their labels (35 against 32) so the label text lines up
        ' with the box text.
        LbYear.Location = New System.Drawing.Point(590, 35)
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbStcode.Visible = False
        LbStgroupcode.Visible = False
        TxtYear.Visible = True
        TxtYear.Location = New System.Drawing.Point(697, 32)
        TxtStcode.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        ComboStgroupcode.Visible = False
        BtnSeekStcode.Visible = False
        BtnStgrouprefresh.Visible = False

        ' Each mode switch resets the progress bar and puts the top-N value back to 30 while
        ' hiding it. A later switch to the top-N mode therefore always starts from 30.
        ProgressBar.Value = 0
        LbTopquan.Visible = False
        LbTopcondition.Visible = False
        TxtTop.Visible = False
        TxtTop.Value = 30
        ComboTop.Visible = False
    End Sub

    ''' <summary>
    ''' Year plus one code typed in TxtStcode, with BtnSeekStcode placed on the second row beside
    ''' it.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        LbYear.Visible = True
        LbYear.Location = New System.Drawing.Point(590, 35)
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbStcode.Visible = True
        LbStcode.Location = New System.Drawing.Point(590, 61)
        LbStgroupcode.Visible = False
        TxtYear.Visible = True
        TxtYear.Location = New System.Drawing.Point(697, 32)
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtStcode.Visible = True
        TxtStcode.Location = New System.Drawing.Point(697, 58)
        ComboStgroupcode.Visible = False
        BtnSeekStcode.Visible = True
        BtnSeekStcode.Location = New System.Drawing.Point(857, 56)
        BtnStgrouprefresh.Visible = False

        ProgressBar.Value = 0
        LbTopquan.Visible = False
        LbTopcondition.Visible = False
        TxtTop.Visible = False
        TxtTop.Value = 30
        ComboTop.Visible = False
    End Sub

    ''' <summary>
    ''' Year plus a group picked from ComboStgroupcode. It uses the same second-row slot as the code
    ''' input, with the refresh button in the place of the seek button.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        LbYear.Visible = True
        LbYear.Location = New System.Drawing.Point(590, 35)
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbStcode.Visible = False
        LbStgroupcode.Visible = True
        LbStgroupcode.Location = New System.Drawing.Point(590, 61)
        TxtYear.Visible = True
        TxtYear.Location = New System.Drawing.Point(697, 32)
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtStcode.Visible = False
        ComboStgroupcode.Visible = True
        ComboStgroupcode.Location = New System.Drawing.Point(697, 58)
        BtnSeekStcode.Visible = False
        BtnStgrouprefresh.Visible = True
        BtnStgrouprefresh.Location = New System.Drawing.Point(857, 56)

        ProgressBar.Value = 0
        LbTopquan.Visible = False
        LbTopcondition.Visible = False
        TxtTop.Visible = False
        TxtTop.Value = 30
        ComboTop.Visible = False
    End Sub
    ''' <summary>
    ''' Same controls and positions as RadioButton1; only the Handles clause differs.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        LbYear.Visible = True
        LbYear.Location = New System.Drawing.Point(590, 35)
        LbBeginday.Visible = False
        LbEndday.Visible = False
        LbStcode.Visible = False
        LbStgroupcode.Visible = False
        TxtYear.Visible = True
        TxtYear.Location = New System.Drawing.Point(697, 32)
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtStcode.Visible = False
        ComboStgroupcode.Visible = False
        BtnSeekStcode.Visible = False
        BtnStgrouprefresh.Visible = False

        ProgressBar.Value = 0
        LbTopquan.Visible = False
        LbTopcondition.Visible = False
        TxtTop.Visible = False
        TxtTop.Value = 30
        ComboTop.Visible = False
    End Sub

    ''' <summary>
    ''' Date-range mode: begin and end dates take the first two rows, which pushes the code input
    ''' and its seek button down to the third row (y 87/84/82).
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton5.CheckedChanged
        LbYear.Visible = False
        LbBeginday.Visible = True
        LbBeginday.Location = New System.Drawing.Point(590, 35)
        LbEndday.Visible = True
        LbEndday.Location = New System.Drawing.Point(590, 61)
        LbStcode.Visible = True
        LbStcode.Location = New System.Drawing.Point(590, 87)
        LbStgroupcode.Visible = False
        TxtYear.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New System.Drawing.Point(697, 32)
        TxtEndday.Visible = True
        TxtEndday.Location = New System.Drawing.Point(697, 58)
        TxtStcode.Visible = True
        TxtStcode.Location = New System.Drawing.Point(697, 84)
        ComboStgroupcode.Visible = False
        BtnSeekStcode.Visible = True
        BtnSeekStcode.Location = New System.Drawing.Point(857, 82)
        BtnStgrouprefresh.Visible = False

        ProgressBar.Value = 0
        LbTopquan.Visible = False
        LbTopcondition.Visible = False
        TxtTop.Visible = False
        TxtTop.Value = 30
        ComboTop.Visible = False
    End Sub
    ''' <summary>
    ''' Date-range top-N mode. The condition combo takes row three (y 84) and the quantity takes row
    ''' four (y 111), although its label is listed first here.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton6.CheckedChanged
        LbYear.Visible = False
        LbBeginday.Visible = True
        LbBeginday.Location = New System.Drawing.Point(590, 35)
        LbEndday.Visible = True
        LbEndday.Location = New System.Drawing.Point(590, 61)
        LbStcode.Visible = False
        LbStgroupcode.Visible = False
        LbTopquan.Visible = True
        LbTopquan.Location = New System.Drawing.Point(590, 114)
        LbTopcondition.Visible = True
        LbTopcondition.Location = New System.Drawing.Point(590, 87)
        TxtYear.Visible = False
        TxtBeginday.Visible = True
        TxtBeginday.Location = New System.Drawing.Point(697, 32)
        TxtEndday.Visible = True
        TxtEndday.Location = New System.Drawing.Point(697, 58)
        TxtStcode.Visible = False
        TxtTop.Visible = True
        TxtTop.Value = 30
        TxtTop.Location = New System.Drawing.Point(697, 111)
        ComboStgroupcode.Visible = False

        ComboTop.Visible = True
        ' Choosing index 0 throws ArgumentOutOfRangeException if ComboTop has no items, so the
        ' combo must be filled before this mode can be picked.
        ComboTop.SelectedIndex = 0
        ComboTop.Location = New System.Drawing.Point(697, 84)
        BtnSeekStcode.Visible = False
        BtnStgrouprefresh.Visible = False

        ProgressBar.Value = 0
    End Sub

    ''' <summary>
    ''' The totals are filled first, then the two chart routines run once StatisticalData returns,
    ''' even when it only showed a message.
    ''' </summary>
    Private Sub BtnGenRecvyear_Click(sender As Object, e As EventArgs) Handles BtnGenRecvyear.Click
        Call StatisticalData()
        Call GenChartSummaryofTopfiveStcode()
        Call GenChartSummaryofTopfiveStgroupcode()
    End Sub
    ''' <summary>
    ''' Reads the year from TxtRecvyear, not from TxtYear, which the radio handlers show and hide. A
    ''' blank or all-space entry shows mNotFoundMsg and touches no database.
    ''' </summary>
    Private Sub StatisticalData()
        If Trim(TxtRecvyear.Text).Length = 0 Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Dim Selsql As String
            Dim Ctroworders As Integer
            Dim Beginday As Date, EndDay As Date
            Dim endDD As Integer
            Dim GrandTotal As Decimal

            Dim RecvyearStart As Integer
            Dim RecvyearEnd As Integer
            Dim CashRecv As Decimal
            Dim Creditrecv As Decimal
            Dim OtherRecv As Decimal
            ' myDatabasetype picks the provider: 0 OleDb, 1 SqlClient, 2 MySQL. Any other value
            ' skips the Select Case, so whatever myConn and myCmd already hold are reused.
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

            Selsql = ""
            Ctroworders = 0
            Cursor.Current = Cursors.WaitCursor
            Try
                With myConn
                    ' The connection is a shared field, so it may still be open from other code;
                    ' it is closed before its connection string is replaced.
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With
                ' Non-numeric text makes CInt throw, and the Catch below reports it. Start and end
                ' hold the same value because the report always covers one calendar year.
                RecvyearStart = CInt(TxtRecvyear.Text)
                RecvyearEnd = CInt(TxtRecvyear.Text)
                ' A value above 2500 is shifted down by 543, so 2567 becomes 2024; a value of 2500
                ' or less is used as typed.
                If RecvyearStart > 2500 Then RecvyearStart = RecvyearStart - 543
                If RecvyearEnd > 2500 Then RecvyearEnd = RecvyearEnd - 543

                ' Builds 1 January of the year, for example "01/01/2024". Parsing with
                ' InvariantCulture keeps the fixed dd/MM/yyyy pattern independent of the machine's
                ' regional settings.
                Beginday = Date.ParseExact("01" & "/" & 1.ToString("00") & "/" & RecvyearStart.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)

                ' December always has 31 days, so EndDay is 31 December. A year outside 1 to 9999
                ' makes DaysInMonth throw, and the Catch below reports it.
                endDD = Date.DaysInMonth(RecvyearEnd, 12)
                EndDay = Date.ParseExact(endDD.ToString & "/" & 12.ToString("00") & "/" & RecvyearEnd.ToString, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                GrandTotal = 0
                CashRecv = 0
                Creditrecv = 0
                OtherRecv = 0
                'รวมยอดซื้อ ตลอดปี
                Selsql = "Select Sum(Totalall) As Grandtotal From Recvhead "
                ' SeekDate's text is placed directly into the SQL for both ends of BETWEEN, so
                ' whole-day dates cover 1 January through 31 December inclusive.
                Selsql &= " Where Days Between " & SeekDate(Beginday.Date) & " And " & SeekDate(EndDay.Date) & " "
                ' The grand total has no Buytype filter, so it counts every type. It can be larger
                ' than the three parts below if other Buytype values exist.
                Selsql &= " And Buystatus ='X' And BranchNo='" & myBranchNo & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Selsql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                ' Sum with no matching rows still returns one row holding NULL. That case falls to
                ' the IsDBNull branch and gives 0 rather than failing in CDec.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Grandtotal")) Then GrandTotal = CDec(mySqldr.Item("Grandtotal")) Else GrandTotal = 0
                End If
                ' The reader must be closed before myCmd runs again on the same connection.
                ' SqlClient and MySQL allow only one open reader per connection by default.
                mySqldr.Close()

                'ซื้อเงินสด
                Selsql = "Select Sum(Totalall) As Cashbuys From Recvhead "
                ' Cash part: only Buytype '1'. The same date, status and branch filters are
                ' repeated so the four totals cover the same rows.
                Selsql &= " Where Days Between " & SeekDate(Beginday.Date) & " And " & SeekDate(EndDay.Date) & " And Buytype = '1' "
                Selsql &= " And Buystatus ='X' And BranchNo='" & myBranchNo & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Selsql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Cashbuys")) Then CashRecv = CDec(mySqldr.Item("Cashbuys")) Else CashRecv = 0
                End If
                mySqldr.Close()

                'ค้างรับ
                Selsql = "Select Sum(Totalall) As Creditbuys From Recvhead "
                ' Credit part: only Buytype '2'.
                Selsql &= " Where Days Between " & SeekDate(Beginday.Date) & " And " & SeekDate(EndDay.Date) & " And Buytype = '2' "
                Selsql &= " And Buystatus ='X' And BranchNo='" & myBranchNo & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Selsql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Creditbuys")) Then Creditrecv = CDec(mySqldr.Item("Creditbuys")) Else Creditrecv = 0
                End If
                mySqldr.Close()

                'อื่นๆ
                Selsql = "Select Sum(Totalall) As Otherbuys From Recvhead "
                ' The parentheses keep the OR inside the Buytype test. Without them, rows of type
                ' '4' would skip the Buystatus and branch filters.
                Selsql &= " Where Days Between " & SeekDate(Beginday.Date) & " And " & SeekDate(EndDay.Date) & " And ( Buytype = '3' or Buytype = '4' ) "
                Selsql &= " And Buystatus ='X' And BranchNo='" & myBranchNo & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Selsql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Otherbuys")) Then OtherRecv = CDec(mySqldr.Item("Otherbuys")) Else OtherRecv = 0
                End If
                mySqldr.Close()

                ' N2 formats with the current culture's group separator and two decimals, for
                ' example 12345.6 becomes 12,345.60.
                TxtGrandtotal.Text = GrandTotal.ToString("N2")
                TxtCashrecv.Text = CashRecv.ToString("N2")
                TxtCreditrecv.Text = Creditrecv.ToString("N2")
                TxtOtherrecv.Text = OtherRecv.ToString("N2")

                myConn.Close()
                ' Leaving here still runs Finally, which restores the cursor and closes the
                ' connection a second time. Closing an already closed connection does nothing on
                ' these providers.
                Exit Sub
            Catch ex As Exception
                ' Any failure, including a bad year, a query error or a lost connection, ends
                ' here. Totals already written stay as they were, and the rest keep their earlier
                ' text.
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                Cursor.Current = Cursors.Default
                myConn.Close()
            End Try
        End If
    End Sub
End Class
