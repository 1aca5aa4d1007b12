' Builds a per-customer sales analysis on the form and wires up its print buttons. GenProfitAr
' reads the customer code from TxtArcode and the year from TxtYearar. It then fills the last-sale
' fields, a twelve-row monthly sales, cost and profit grid with yearly totals, and a top-ten item
' grid, all limited to Salestatus 'X' and the current branch. It reuses the shared myConn, myCmd,
' mySqldr and myAdapter objects, choosing OleDb, SqlClient or MySql classes from myDatabasetype
' (0, 1 or 2), and closes each reader before the next command runs. ParamMark and AddParam work as
' a pair so that one SQL text serves all three providers.
Imports MySql.Data.MySqlClient

Partial Public Class Frm_showanalysis_stocktotal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any exception is shown in a warning box prefixed by mErrorMsg. Whatever was already written
    ''' to the form stays there, and the Finally block restores the cursor and closes the
    ''' connection.
    ''' </summary>
    Private Sub GenProfitAr()
        Try
            Dim mStr, mItemname, mLt, mMt, mArcode As String
            Dim n, mYear, mCount As Integer
            Dim aTable As DataTable
            Dim row As DataRow
            Dim Drow As DataRow
            Dim myDs As DataSet

            ' Despite its name, mDay ends up holding whole years, and mMonth holds the months left
            ' over after those years.
            Dim mMonth As Decimal
            Dim mDay As Decimal
            Dim mYr As Decimal
            Dim mLastdate As Date

            ' For any value other than 0, 1 or 2, myConn and myCmd keep whatever objects they
            ' already held.
            Select Case myModule.myDatabasetype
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

            mStr = ""
            mArcode = TxtArcode.Text
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' The connection is closed first because a connection string can only be assigned
                ' while the connection is closed.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Starts from today, so a customer with no matching sale shows an elapsed time of 0
            ' years 0 months.
            mLastdate = Date.Now.Date
            mLt = ""
            mStr = "Select * From View_sale "
            mStr = mStr & " Where Arcode=" & ParamMark("Arcode") & " "
            mStr = mStr & " And Salestatus = 'X' " & " And BranchNo=" & ParamMark("BranchNo") & " "
            ' Newest sale date first, with ties broken by Stitem. Only the first row is read
            ' below.
            mStr = mStr & " Order by Days DESC,Stitem "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                .Parameters.Clear()
                AddParam(myCmd, "Arcode", mArcode)
                AddParam(myCmd, "BranchNo", myBranchNo)
                mySqldr = .ExecuteReader
            End With
            ' A single Read takes just the top row. HasRows is false when the query matched
            ' nothing.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtLastdoc.Text = mySqldr.Item("Docno")
                mLastdate = mySqldr.Item("Days")
                mLt = mySqldr.Item("Stcode") & ": " & mySqldr.Item("Stdes")
            Else
                TxtLastdoc.Text = ""
            End If
            mySqldr.Close()

            mYr = 0
            mDay = 0
            mMonth = 0

            ' Worked example: 30 months gives mYr = 2.5, and 2.5 minus its fraction 0.5 gives 2
            ' years. The remainder is 30 - 24 = 6 months.
            mMonth = DateDiff(DateInterval.Month, mLastdate, Date.Now)
            If mMonth > 12 Then
                mYr = mMonth / 12
                mDay = CInt(mYr - Math.Round(mYr Mod 1, 2, MidpointRounding.AwayFromZero))
                mMonth = CInt(mMonth - (mDay * 12))
            Else
                ' Spans of 12 months or less are not split, so exactly 12 months shows as "0 Year
                ' 12 Month".
                mDay = 0
            End If

            ' The Thai year and month labels are the default, with English labels when myLanguage
            ' is "EN". mItemname is reused later for the month number.
            mItemname = " ปี  "
            mMt = " เดือน"
            If myLanguage = "EN" Then
                mItemname = " Year  "
                mMt = " Month"
            End If

            If mLt <> "" Then
                TxtLaststcode.Text = mLt
                TxtLastdate.Text = mLastdate
                TxtCalcdate.Text = mDay & mItemname & mMonth & mMt
            Else
                TxtLaststcode.Text = "-"
                TxtLastdate.Text = "-"
                TxtCalcdate.Text = mDay & mItemname & mMonth & mMt
            End If

            ' Filtering on a placeholder Docno makes Fill create a Salehead table with the columns
            ' Months, Totalall, Totalcost and Profits. The loop below then adds the twelve monthly
            ' rows itself.
            mStr = "Select Docno As Months,Totalall,Totalcost,Totalall As Profits "
            mStr = mStr & " From Salehead  Where Docno='XXXXBlankXXXX' "
            Select Case myModule.myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mStr, myConn)
            End Select
            myDs = New DataSet
            myAdapter.Fill(myDs, "Salehead")
            aTable = myDs.Tables("Salehead")
            mYear = CInt(TxtYearar.Text)
            ' A Buddhist Era year (above 2500) is converted to a Common Era year by subtracting
            ' 543, because Year(Days) is compared against it.
            If mYear > 2500 Then mYear = mYear - 543
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With


            Dim mTotalall, mTotalcost, mTotalprofit As Decimal
            mTotalall = 0
            mTotalcost = 0
            mTotalprofit = 0

            For n = 1 To 12

                Dim mTcost, mTAll, mTprofit As Decimal
                mTAll = 0
                mTcost = 0
                mTprofit = 0

                ' An aggregate with no GROUP BY returns exactly one row. Its sums are NULL for a
                ' month with no sales, which is why each value defaults to 0 below.
                mStr = "Select Sum(Totalall - Totalcost) As Chkprofit, Sum(Totalall) As ChkTotalall, Sum(Totalcost) As ChkTotalcost  "
                mStr = mStr & " From Salehead "
                ' The month and year are numbers built here, so they are inlined into the SQL. The
                ' customer and branch are passed as parameters.
                mStr = mStr & " Where Month(Days)=" & CStr(n) & " And Year(Days)=" & CStr(mYear) & " "
                mStr = mStr & " And Arcode=" & ParamMark("Arcode") & " "
                mStr = mStr & " And Salestatus = 'X' " & " And BranchNo=" & ParamMark("BranchNo") & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mStr
                    .Connection = myConn
                    .Parameters.Clear()
                    ' Parameters must be added in the same order as their marks appear in the SQL,
                    ' because OleDb's "?" placeholders bind by position.
                    AddParam(myCmd, "Arcode", mArcode)
                    AddParam(myCmd, "BranchNo", myBranchNo)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Chkprofit")) Then
                        mTprofit = mySqldr.Item("Chkprofit")
                    End If
                    If Not IsDBNull(mySqldr.Item("ChkTotalall")) Then
                        mTAll = mySqldr.Item("ChkTotalall")
                    End If
                    If Not IsDBNull(mySqldr.Item("ChkTotalcost")) Then
                        mTcost = mySqldr.Item("ChkTotalcost")
                    End If
                End If
                ' The reader must be closed before myCmd runs again on the same connection in the
                ' next iteration.
                mySqldr.Close()

                mTotalprofit = mTotalprofit + mTprofit
                mTotalall = mTotalall + mTAll
                mTotalcost = mTotalcost + mTcost

                mItemname = Trim(CStr(n))
                ' The month number is zero-padded to two digits (3 becomes "03"), so the Months
                ' column holds "01" to "12".
                If mItemname.Length = 1 Then mItemname = "0" & mItemname
                row = aTable.NewRow()
                row("Months") = mItemname
                row("Totalall") = mTAll
                row("Totalcost") = mTcost
                row("Profits") = mTprofit
                aTable.Rows.Add(row)
            Next
            GridControlArmonth.DataSource = myDs.Tables("Salehead")
            If myLanguage = "TH" Then
                TxtTotalallar.Text = "รวมขาย : " & Format(mTotalall, "##,##0.00")
                TxtTotalcostar.Text = "รวมทุน : " & Format(mTotalcost, "##,##0.00")
            Else
                TxtTotalallar.Text = "Total Sale : " & Format(mTotalall, "##,##0.00")
                TxtTotalcostar.Text = "Total Cost : " & Format(mTotalcost, "##,##0.00")
            End If
            ' A profit of exactly zero falls to the red loss display, the same as a negative one.
            If mTotalprofit > 0 Then
                TxtTotalprofitar.ForeColor = Color.Green
                If myLanguage = "TH" Then
                    TxtTotalprofitar.Text = "กำไร  : " & Format(mTotalprofit, "##,##0.00")
                Else
                    TxtTotalprofitar.Text = "Profit  : " & Format(mTotalprofit, "##,##0.00")
                End If
            Else
                TxtTotalprofitar.ForeColor = Color.Red
                If myLanguage = "TH" Then
                    TxtTotalprofitar.Text = "ขาดทุน  : " & Format(mTotalprofit, "##,##0.00")
                Else
                    TxtTotalprofitar.Text = "Lost  : " & Format(mTotalprofit, "##,##0.00")
                End If
            End If

            ' Placeholder filter again. It yields an empty View_sale table with the Stcode, Stdes,
            ' SumQuan and SumAmount columns, which the top-ten rows are copied into.
            mStr = "Select Stcode, Stdes,Quan As SumQuan,Amount As SumAmount From View_sale "
            mStr = mStr & " Where Stcode='XXXXBLANKXXXX' "
            Select Case myModule.myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mStr, myConn)
            End Select
            myDs = New DataSet
            myAdapter.Fill(myDs, "View_sale")

            mYear = CInt(TxtYearar.Text)
            If mYear > 2500 Then mYear = mYear - 543
            mStr = "Select Stcode, Stdes,Sum(Quan) As SumQuan,Sum(Amount) As SumAmount   From View_sale "
            mStr = mStr & " Where Arcode=" & ParamMark("Arcode") & " "
            mStr = mStr & " And Salestatus = 'X' " & " And BranchNo=" & ParamMark("BranchNo") & " "
            mStr = mStr & " And Year(Days) =" & CStr(mYear) & " "
            mStr = mStr & " Group by Stcode, Stdes "
            ' Provider 0 orders by the aggregate expression, while the other providers order by
            ' its alias SumQuan. Either way the best-selling quantity comes first.
            If myDatabasetype = 0 Then
                mStr = mStr & "Order By Sum(Quan)  Desc "
            Else
                mStr = mStr & "Order By SumQuan Desc "
            End If
            Select Case myModule.myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mStr, myConn)
            End Select
            ' The parameters are added in Arcode, BranchNo order to match the placeholder order in
            ' the text.
            AddParam(myAdapter.SelectCommand, "Arcode", mArcode)
            AddParam(myAdapter.SelectCommand, "BranchNo", myBranchNo)
            myAdapter.Fill(myDs, "Loop")
            ' At most the first ten grouped rows are copied; fewer are copied when the year has
            ' fewer than ten items.
            mCount = 10
            If myDs.Tables("Loop").Rows.Count < 10 Then mCount = myDs.Tables("Loop").Rows.Count
            For n = 0 To mCount - 1
                Drow = myDs.Tables("View_sale").NewRow()
                Drow("Stcode") = myDs.Tables("Loop").Rows(n)("Stcode")
                Drow("Stdes") = myDs.Tables("Loop").Rows(n)("Stdes")
                If Not IsDBNull(myDs.Tables("Loop").Rows(n)("SumQuan")) Then
                    Drow("SumQuan") = myDs.Tables("Loop").Rows(n)("SumQuan")
                Else
                    Drow("SumQuan") = 0.0
                End If
                If Not IsDBNull(myDs.Tables("Loop").Rows(n)("SumAmount")) Then
                    ' Amounts are rounded to 2 places with midpoint away from zero, so 12.345
                    ' becomes 12.35. NULL sums are stored as 0.
                    Drow("SumAmount") = Math.Round(myDs.Tables("Loop").Rows(n)("SumAmount"), 2, MidpointRounding.AwayFromZero)
                Else
                    Drow("SumAmount") = 0.0
                End If
                myDs.Tables("View_sale").Rows.Add(Drow)
            Next
            GridControlAr.DataSource = myDs.Tables("View_sale")

            myConn.Close()
        Catch ex As Exception
            ' The message box only reports the error; nothing is retried.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' All six print buttons share PrintData, so each one prints the whole form in the same way.
    ''' </summary>
    Private Sub BtnPrintSaleyear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintSaleyear.Click
        PrintData()
    End Sub

    Private Sub BtnPrintSaleday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintSaleday.Click
        PrintData()
    End Sub

    Private Sub BtnPrintprofit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintprofit.Click
        PrintData()
    End Sub

    Private Sub BtnPrintStremain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintStremain.Click
        PrintData()
    End Sub

    Private Sub BtnPrintTopsale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintTopsale.Click
        PrintData()
    End Sub

    Private Sub BtnCapar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCapar.Click
        PrintData()
    End Sub

    ''' <summary>
    ''' Sets landscape orientation and margins of 25 on all four sides of the default page settings,
    ''' then prints. The settings are reapplied on every call.
    ''' </summary>
    Private Sub PrintData()
        PrintForm.PrinterSettings.DefaultPageSettings.Landscape = True
        PrintForm.PrinterSettings.DefaultPageSettings.Margins.Top = 25
        PrintForm.PrinterSettings.DefaultPageSettings.Margins.Left = 25
        PrintForm.PrinterSettings.DefaultPageSettings.Margins.Right = 25
        PrintForm.PrinterSettings.DefaultPageSettings.Margins.Bottom = 25
        PrintForm.Print()
    End Sub

    ''' <summary>
    ''' The low-stock calculation runs only on demand from this button.
    ''' </summary>
    Private Sub BtnCalclowstock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCalclowstock.Click
        GenStlowstock()
    End Sub

    Private Function ParamMark(ByVal name As String) As String
        If myModule.myDatabasetype = 0 Then Return "?"
        Return "@" & name
    End Function

    ''' <summary>
    ''' The parameter is always named "@" plus the name, which matches ParamMark's named marks. For
    ''' OleDb the name is ignored and only the order in which parameters are added counts.
    ''' </summary>
    Private Sub AddParam(ByVal cmd As IDbCommand, ByVal name As String, ByVal value As Object)
        Dim p As IDbDataParameter = cmd.CreateParameter()
        p.ParameterName = "@" & name
        p.Value = value
        cmd.Parameters.Add(p)
    End Sub

End Class
