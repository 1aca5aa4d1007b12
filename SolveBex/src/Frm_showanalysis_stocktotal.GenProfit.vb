' Builds a monthly sales, cost and profit summary for one year and one branch, and routes tab
' changes, lookup dialogs and keyboard shortcuts to other routines of the form. GenProfit opens a
' connection of the provider chosen by myDatabasetype. It fetches a table whose columns give the
' grid its Months, Totalall, Totalcost and Profits layout. For each of the twelve months it then
' runs three sum queries, plots the profit and appends a grid row. Lookup buttons open a search
' form modally and read its result from the shared myFormParameterStrA once it closes.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class Frm_showanalysis_stocktotal
    Inherits System.Windows.Forms.Form

    Private Sub GenProfit()
        Try
            ' 0 selects OLE DB, 1 SQL Server and 2 MySQL; any other value leaves myConn and myCmd
            ' as they were before the call.
            Select Case myDatabasetype
                Case 0
                    myConn = New OleDbConnection
                    myCmd = New OleDbCommand
                Case 1
                    myConn = New System.Data.SqlClient.SqlConnection
                    myCmd = New System.Data.SqlClient.SqlCommand
                Case 2
                    myConn = New MySqlConnection
                    myCmd = New MySqlCommand
            End Select

            Dim mDate As String = ""
            Cursor.Current = Cursors.WaitCursor

            With myConn
                ' ADO.NET rejects a ConnectionString change on an open connection, so it is closed
                ' first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim mMonth As Integer
            Dim mChk As Decimal
            Dim vChk As Decimal
            Dim mYears As Integer
            Dim mTotalallall As Decimal = 0
            Dim mTotalcostall As Decimal = 0
            Dim mTotalcost As Decimal
            Dim mTotalprofit As Decimal
            Dim mBranchParam As String = "@BranchNo"
            ' OLE DB binds parameters by position through "?", so the "@BranchNo" name added later
            ' only matters to the other two providers.
            If myDatabasetype = 0 Then mBranchParam = "?"

            ' Aliasing Docno as Months and Totalall twice (once as Profits) yields four columns
            ' that the rows built in the month loop fill by name.
            mDate = "Select Docno As Months,Totalall,Totalcost,Totalall As Profits "
            mDate = mDate & " From Salehead  Where Docno='Blank' "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mDate, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mDate, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mDate, myConn)
            End Select
            Dim ds As DataSet = New DataSet
            myAdapter.Fill(ds, "Salehead")

            Dim myTable As DataTable = ds.Tables("Salehead")
            ChartProfit.Series(0).Points.Clear()
            ' CInt throws on non-numeric or blank text, which lands in the Catch and shows the
            ' error box instead of a chart.
            mYears = CInt(TxtYearprofit.Text)
            ' Years above 2500 are treated as Buddhist Era and shifted to Gregorian, e.g. 2567
            ' becomes 2024.
            If mYears > 2500 Then
                mYears = mYears - 543
            End If
            ChartProfit.Series(0).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
            ChartProfit.Series(0).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical

            ' The connection opened above is closed and reopened here before the month queries
            ' run.
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With


            ' Each month runs three separate queries on the same command. Month and year are
            ' concatenated into the SQL as integers, while the branch goes in as a parameter. Only
            ' rows with Salestatus 'X' are counted.
            For mMonth = 1 To 12
                mDate = "Select Sum(Totalall - Totalcost) As Chkprofit From Salehead "
                mDate = mDate & "Where Month(Days)=" & mMonth & " And Year(Days)=" & mYears & "  And Salestatus = 'X'  And BranchNo=" & mBranchParam & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mDate
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@BranchNo", myBranchNo)
                    ' Each reader is closed before the next ExecuteReader on the same connection,
                    ' because these providers refuse a second open reader.
                    mySqldr = .ExecuteReader
                End With
                vChk = 0

                ' Sum over no matching rows still returns one row holding NULL, so a month with no
                ' sales leaves vChk at 0.
                mySqldr.Read()
                If mySqldr.HasRows = True Then

                    If Not IsDBNull(mySqldr.Item("Chkprofit")) = True Then
                        vChk = mySqldr.Item("Chkprofit")

                    End If

                End If
                ' mTotalprofit starts at the Decimal default of 0 and accumulates the twelve
                ' monthly profits.
                mTotalprofit = mTotalprofit + vChk
                mySqldr.Close()

                mDate = "Select Sum(Totalall) As ChkTotalall From Salehead "
                mDate = mDate & "Where Month(Days)=" & mMonth & " And Year(Days)=" & mYears & "  And Salestatus = 'X'  And BranchNo=" & mBranchParam & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mDate
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@BranchNo", myBranchNo)
                    mySqldr = .ExecuteReader
                End With
                mChk = 0

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("ChkTotalall")) = True Then
                        mChk = mySqldr.Item("ChkTotalall")

                    End If


                End If
                mTotalallall = mTotalallall + mChk
                mySqldr.Close()

                mDate = "Select Sum(Totalcost) As ChkTotalcost From Salehead "
                mDate = mDate & "Where Month(Days)=" & mMonth & " And Year(Days)=" & mYears & "  And Salestatus = 'X'  And BranchNo=" & mBranchParam & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mDate
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@BranchNo", myBranchNo)
                    mySqldr = .ExecuteReader
                End With
                mTotalcost = 0

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("ChkTotalcost")) = True Then
                        mTotalcost = mySqldr.Item("ChkTotalcost")

                    End If


                End If
                mTotalcostall = mTotalcostall + mTotalcost
                mySqldr.Close()

                ' Trim turns the month number into text, and single digits are zero-padded, e.g. 3
                ' becomes "03", so labels line up in month order.
                Dim mStr As String = Trim(mMonth)
                If mStr.Length = 1 Then
                    mStr = "0" & mStr
                End If

                ' The chart shows only the per-month profit. Sales and cost appear only in the
                ' grid and the total labels.
                ChartProfit.Series(0).Points.Add(New DevExpress.XtraCharts.SeriesPoint(mStr, Convert.ToDouble(vChk)))
                ' The row's Profits is the summed difference of Totalall and Totalcost, taken from
                ' its own query rather than computed from mChk and mTotalcost.
                Dim row As DataRow = myTable.NewRow()
                row("Months") = mStr
                row("Totalall") = mChk
                row("Totalcost") = mTotalcost
                row("Profits") = vChk
                myTable.Rows.Add(row)
            Next
            myCmd.Parameters.Clear()

            ' With sorting off, points stay in insertion order, January to December.
            ChartProfit.Series(0).SeriesPointsSorting = DevExpress.XtraCharts.SortingMode.None
            GridControlProfit.DataSource = ds.Tables("Salehead")

            If myLanguage = "TH" Then
                LbTotalall.Text = "รวมขาย : " & Format((mTotalallall), "##,##0.00")
                LbTotalcost.Text = "รวมทุน : " & Format((mTotalcostall), "##,##0.00")
            Else
                LbTotalall.Text = "Total Sale : " & Format((mTotalallall), "##,##0.00")
                LbTotalcost.Text = "Total Cost : " & Format((mTotalcostall), "##,##0.00")
            End If
            ' Only a positive total is shown as green profit; a total of exactly 0 falls into the
            ' red loss branch.
            If mTotalprofit > 0 Then
                LbTotalprofit.ForeColor = Color.Green
                If myLanguage = "TH" Then
                    LbTotalprofit.Text = "กำไร  : " & Format((mTotalprofit), "##,##0.00")
                Else
                    LbTotalprofit.Text = "Profit  : " & Format((mTotalprofit), "##,##0.00")
                End If

            Else
                LbTotalprofit.ForeColor = Color.Red
                If myLanguage = "TH" Then
                    LbTotalprofit.Text = "ขาดทุน  : " & Format((mTotalprofit), "##,##0.00")
                Else
                    LbTotalprofit.Text = "Lost  : " & Format((mTotalprofit), "##,##0.00")
                End If

            End If

            ' Return still runs the Finally block, so the connection is closed a second time
            ' there.
            myConn.Close()
            Return

        Catch ex As Exception
            ' Any failure along the way, including bad year text or a query error, is reported
            ' with the mErrorMsg prefix, and the chart and grid may be left partly filled.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Tabs 0, 1, 3, 5 and 6 each rebuild their own view on selection; other indexes trigger
    ''' nothing here.
    ''' </summary>
    Private Sub TabControl_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControl.Selected

        If TabControl.SelectedIndex = 0 Then
            GenChartSaleyear()
        End If

        If TabControl.SelectedIndex = 1 Then
            GenChartSaleday()
        End If

        If TabControl.SelectedIndex = 3 Then
            GenTopSale()

        End If

        If TabControl.SelectedIndex = 5 Then
            GenProfit()
        End If
        If TabControl.SelectedIndex = 6 Then
            GenProfitAr()
        End If

    End Sub
    ''' <summary>
    ''' The search form hands its choice back through the shared myFormParameterStrA. A blank value
    ''' leaves TxtBegincode unchanged. "ORG" places the dialog at the stored screen coordinates and
    ''' "FHD" centres it.
    ''' </summary>
    Private Sub BtnSeekBegincode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBegincode.Click
        Dim frm As New Frm_seekstcode
        If myFormSize = "ORG" Then
            frm.Location = New Point(myScreenX, myScreenY)
        End If

        If myFormSize = "FHD" Then
            frm.StartPosition = FormStartPosition.CenterScreen
        End If
        frm.ShowDialog(Me)
        frm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtBegincode.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Same dialog pattern as the begin code lookup, but the result goes into TxtEndcode.
    ''' </summary>
    Private Sub BtnSeekEndcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekEndcode.Click
        Dim frm As New Frm_seekstcode
        If myFormSize = "ORG" Then
            frm.Location = New Point(myScreenX, myScreenY)
        End If

        If myFormSize = "FHD" Then
            frm.StartPosition = FormStartPosition.CenterScreen
        End If
        frm.ShowDialog(Me)
        frm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            TxtEndcode.Text = myFormParameterStrA
        End If
    End Sub

    ''' <summary>
    ''' Enter and Down move focus forward with Tab, and Up moves back with Shift+Tab. F4 clears, F5
    ''' and F6 call PrintData with "P" and "D", and F9 closes the form.
    ''' </summary>
    Private Sub Frm_showanalysis_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        End If
        If e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        End If

        If e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        End If

        If e.KeyCode = Keys.F4 Then
            ClearText()
        End If

        If e.KeyCode = Keys.F5 Then
            PrintData("P")
        End If
        If e.KeyCode = Keys.F6 Then
            PrintData("D")
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If

        ' Ctrl+L opens the language form unless myVersion is "SS", passing this form's name
        ' through myFormParameterStrA.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim frmChild As New Frm_language
                frmChild.Location = New Point(myScreenX, myScreenY)
                frmChild.ShowDialog()
                frmChild.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Marking the Return character handled keeps it from reaching the focused control after
    ''' KeyDown has already moved focus.
    ''' </summary>
    Private Sub Frm_showanalysis_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Leaving the customer code box with non-blank text looks the code up through ShowArcode.
    ''' </summary>
    Private Sub TxtArcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtArcode.Leave
        If Trim(TxtArcode.Text).Length > 0 Then
            ShowArcode(TxtArcode.Text)
        End If
    End Sub
    ''' <summary>
    ''' Uses the same modal lookup pattern, but passes the chosen code to ShowArcode instead of
    ''' writing it straight into a text box.
    ''' </summary>
    Private Sub BtnArcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnArcode.Click
        Dim frm As New Frm_seekarcode
        If myFormSize = "ORG" Then
            frm.Location = New Point(myScreenX, myScreenY)
        End If

        If myFormSize = "FHD" Then
            frm.StartPosition = FormStartPosition.CenterScreen
        End If
        frm.ShowDialog(Me)
        frm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowArcode(myFormParameterStrA)
        End If
    End Sub

End Class
