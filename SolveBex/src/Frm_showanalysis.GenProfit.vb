' Builds a twelve-month profit report for one year and branch, and wires the form's tab, keyboard
' and lookup handlers. GenProfit opens the shared connection for the provider picked by
' myDatabasetype and fills an empty table that has the report's columns. For each month it runs
' three sum queries on Salehead rows with status 'X', then adds one chart point and one grid row.
' The yearly totals build up across the loop and go into labels once the loop ends. The lookup
' buttons open a modal search form and read the chosen code back from the shared
' myFormParameterStrA.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports DevExpress.XtraCharts

Partial Public Class Frm_showanalysis
    Inherits System.Windows.Forms.Form

#Region "Genprofit"
    Private Sub GenProfit()
        Dim dsProfit As DataSet
        Dim i As Integer
        Dim valueas As Decimal
        Dim valueas1 As Decimal, valueas2 As Decimal, valueas3 As Decimal
        Dim sumTotalall As Decimal, sumTotalcost As Decimal
        Dim myreader As DataRow
        Dim t1 As DataTable
        Dim s As String
        Dim mReader As OleDb.OleDbDataReader
        Dim mReader1 As SqlDataReader
        Dim mReader2 As MySqlDataReader
        Dim mmonth As String
        Dim myYear As Integer
        Dim branchParam As String
        Try


            ' Provider codes: 0 is OLE DB, 1 is SQL Server and 2 is MySQL. Any other value creates
            ' no new connection or command objects.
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

            ' OLE DB binds parameters by position with "?", so the "@BranchNo" name added below
            ' only matters to the named-parameter providers.
            If myDatabasetype = 0 Then
                branchParam = "?"
            Else
                branchParam = "@BranchNo"
            End If

            s = ""

            Cursor.Current = Cursors.WaitCursor

            ' Closing first matters because ADO.NET connections refuse a ConnectionString change
            ' while open, and myConn may still be open from an earlier call.
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With


            ' The aliases give t1 exactly the columns Months, Totalall, Totalcost and Profits.
            ' Months comes from Docno, so it accepts the "01"–"12" text set below. Any rows whose
            ' Docno really is 'Blank' would stay in the grid ahead of the monthly rows.
            s = "Select Docno As Months,Totalall,Totalcost,Totalall As Profits "
            s = s & " From Salehead  Where Docno='Blank' "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(s, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(s, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(s, myConn)
            End Select

            dsProfit = New DataSet
            myAdapter.Fill(dsProfit, "Salehead")
            t1 = dsProfit.Tables("Salehead")
            ChartProfit.Series(0).Points.Clear()
            ' A non-numeric year makes CInt throw, which lands in the Catch. Years above 2500 are
            ' treated as Buddhist Era, for example 2567 - 543 = 2024.
            myYear = CInt(TxtYearprofit.Text)
            If myYear > 2500 Then myYear = myYear - 543
            ChartProfit.Series(0).ArgumentScaleType = ScaleType.Qualitative
            ChartProfit.Series(0).ValueScaleType = ScaleType.Numerical
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' These accumulators span the whole loop, so they must start at zero on every call
            ' because the method can rerun on each tab selection.
            valueas1 = 0
            valueas2 = 0
            valueas = 0
            sumTotalall = 0
            sumTotalcost = 0
            valueas3 = 0

            'gen profit
            For i = 1 To 12
                ' Month and year are inlined as numbers and only the branch is a parameter. The
                ' target database must support Month() and Year() on the Days column.
                s = "Select Sum(Totalall - Totalcost) As Chkprofit From Salehead "
                s = s & "Where Month(Days)=" & CStr(i) & " And Year(Days)=" & CStr(myYear) & "  And Salestatus = 'X' "
                s = s & " And BranchNo=" & branchParam & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = s
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@BranchNo", myBranchNo)
                    ' The single shared reader must be closed before the next ExecuteReader on
                    ' this connection, since SqlClient allows one open reader per connection by
                    ' default.
                    mySqldr = .ExecuteReader
                End With
                valueas = 0
                ' An aggregate with no GROUP BY always returns one row. When no sales match, that
                ' row holds NULL, which the IsDBNull check turns into 0.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Chkprofit")) Then valueas = mySqldr.Item("Chkprofit")
                End If
                ' valueas3 is the year's profit and alone decides the colour and wording of the
                ' profit label. It is summed separately from sumTotalall and sumTotalcost.
                valueas3 = valueas3 + valueas
                mySqldr.Close()


                'compute total all
                s = "Select Sum(Totalall) As ChkTotalall From Salehead "
                s = s & "Where Month(Days)=" & CStr(i) & " And Year(Days)=" & CStr(myYear) & "  And Salestatus = 'X' "
                s = s & " And BranchNo=" & branchParam & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = s
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@BranchNo", myBranchNo)
                    mySqldr = .ExecuteReader
                End With
                valueas1 = 0
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("ChkTotalall")) Then valueas1 = mySqldr.Item("ChkTotalall")
                End If
                sumTotalall = sumTotalall + valueas1
                mySqldr.Close()


                'compute total cost
                s = "Select Sum(Totalcost) As ChkTotalcost From Salehead "
                s = s & "Where Month(Days)=" & CStr(i) & " And Year(Days)=" & CStr(myYear) & "  And Salestatus = 'X' "
                s = s & " And BranchNo=" & branchParam & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = s
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@BranchNo", myBranchNo)
                    mySqldr = .ExecuteReader
                End With
                valueas2 = 0
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("ChkTotalcost")) Then valueas2 = mySqldr.Item("ChkTotalcost")
                End If
                sumTotalcost = sumTotalcost + valueas2
                mySqldr.Close()


                ' Padding turns 1 into "01" and leaves 12 as "12". This lets the qualitative chart
                ' arguments and the grid's Months column sort as text in calendar order.
                mmonth = Trim(CStr(i))
                If mmonth.Length = 1 Then mmonth = "0" & mmonth
                ' The chart plots profit only; sales and cost appear only in the grid row.
                ChartProfit.Series(0).Points.Add(New SeriesPoint(mmonth, {CDbl(valueas)}))

                ' Each pass adds exactly one row, so t1 gains twelve rows, including months whose
                ' sums are 0.
                myreader = t1.NewRow
                myreader.Item("Months") = mmonth
                myreader.Item("Totalall") = valueas1
                myreader.Item("Totalcost") = valueas2
                myreader.Item("Profits") = valueas
                t1.Rows.Add(myreader)
            Next

            ' The ascending sort compares the padded strings. Without the padding, "10" would sort
            ' before "2".
            ChartProfit.Series(0).SeriesPointsSorting = SortingMode.Ascending
            GridControlProfit.DataSource = dsProfit.Tables("Salehead")
            If myLanguage = "TH" Then
                LbTotalall.Text = "รวมขาย : " & Format(CDec(sumTotalall), "##,##0.00")
                LbTotalcost.Text = "รวมทุน : " & Format(CDec(sumTotalcost), "##,##0.00")
            Else
                LbTotalall.Text = "Total Sale : " & Format(CDec(sumTotalall), "##,##0.00")
                LbTotalcost.Text = "Total Cost : " & Format(CDec(sumTotalcost), "##,##0.00")
            End If

            ' Zero profit takes the else branch, so valueas3 = 0 shows in red as a loss of 0.00.
            If valueas3 > 0 Then
                LbTotalprofit.ForeColor = Color.Green
                If myLanguage = "TH" Then
                    LbTotalprofit.Text = "กำไร  : " & Format(CDec(valueas3), "##,##0.00")
                Else
                    LbTotalprofit.Text = "Profit  : " & Format(CDec(valueas3), "##,##0.00")
                End If
            Else
                LbTotalprofit.ForeColor = Color.Red
                If myLanguage = "TH" Then
                    LbTotalprofit.Text = "ขาดทุน  : " & Format(CDec(valueas3), "##,##0.00")
                Else
                    LbTotalprofit.Text = "Lost  : " & Format(CDec(valueas3), "##,##0.00")
                End If
            End If

            ' Returning inside Try still runs Finally, which resets the cursor and closes the
            ' connection again.
            myConn.Close()
            Return


        Catch ex As Exception
            ' Any failure, including a bad year or a failed query, ends here. The report is left
            ' partly drawn, and Finally still restores the cursor.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

#End Region
    ''' <summary>
    ''' Each report is rebuilt every time its tab is selected, so switching back to tab 5 reruns all
    ''' thirty-six profit queries. Tabs 2 and 4 trigger nothing here.
    ''' </summary>
    Private Sub TabControl_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControl.Selected
        If TabControl.SelectedIndex = 0 Then
            GenChartSaleyear()
        End If
        If TabControl.SelectedIndex = 1 Then
            GenChartSaleday()
        End If
        If TabControl.SelectedIndex = 2 Then
        End If
        If TabControl.SelectedIndex = 3 Then
            GenTopSale()
        End If
        If TabControl.SelectedIndex = 4 Then
        End If
        If TabControl.SelectedIndex = 5 Then
            GenProfit()
        End If
        If TabControl.SelectedIndex = 6 Then
            GenProfitAr()
        End If
    End Sub

    ''' <summary>
    ''' Frm_seekstcode hands its choice back through the shared myFormParameterStrA. A blank or
    ''' whitespace-only value leaves TxtBegincode unchanged.
    ''' </summary>
    Private Sub BtnSeekBegincode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBegincode.Click
        Dim frmsp As New Frm_seekstcode
        frmsp.Location = New System.Drawing.Point(myScreenX, myScreenY)
        frmsp.ShowDialog(Me)
        frmsp.Dispose()

        If Trim(myFormParameterStrA).Length > 0 Then
            TxtBegincode.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' This works the same way as the begin-code lookup, but fills TxtEndcode instead.
    ''' </summary>
    Private Sub BtnSeekEndcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekEndcode.Click
        Dim frmsp As New Frm_seekstcode
        frmsp.Location = New System.Drawing.Point(myScreenX, myScreenY)
        frmsp.ShowDialog(Me)
        frmsp.Dispose()

        If Trim(myFormParameterStrA).Length > 0 Then
            TxtEndcode.Text = myFormParameterStrA
        End If
    End Sub


    ''' <summary>
    ''' Enter and Down move focus forward by sending Tab, and Up moves it back by sending Shift+Tab.
    ''' The function keys map to clearing, the two PrintData modes and closing the form.
    ''' </summary>
    Private Sub Frm_showanalysis_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim frm As New Frm_language
                frm.Location = New System.Drawing.Point(myScreenX, myScreenY)
                frm.ShowDialog()
                frm.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_showanalysis_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is already turned into a Tab in KeyDown, so marking its character handled stops it
        ' from being processed a second time.
        If e.KeyChar = CChar(ChrW(Keys.Enter)) Then e.Handled = True
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Text that is blank or only spaces is ignored, so leaving an empty box does not trigger a
    ''' lookup.
    ''' </summary>
    Private Sub TxtArcode_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtArcode.Leave

        If Trim(TxtArcode.Text).Length > 0 Then
            ShowArcode(TxtArcode.Text)
        End If
    End Sub

    ''' <summary>
    ''' The customer search returns its pick through myFormParameterStrA, and ShowArcode loads it
    ''' only when the pick is not blank.
    ''' </summary>
    Private Sub BtnArcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnArcode.Click
        Dim frm As New Frm_seekarcode
        frm.Location = New System.Drawing.Point(myScreenX, myScreenY)
        frm.ShowDialog(Me)
        frm.Dispose()

        If Trim(myFormParameterStrA).Length > 0 Then
            ShowArcode(myFormParameterStrA)
        End If
    End Sub
End Class
