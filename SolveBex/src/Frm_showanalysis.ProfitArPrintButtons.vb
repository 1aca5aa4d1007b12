Imports MySql.Data
Partial Public Class Frm_showanalysis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the customer profit tab for the customer code in TxtArcode. It shows the last sale,
    ''' the time since that sale, twelve monthly sale, cost and profit rows for the year in
    ''' TxtYearar, totals for that year, and up to ten items ranked by quantity sold in that year.
    ''' It uses the shared myConn, myCmd, myAdapter and mySqldr objects, and the provider is chosen
    ''' by myDatabasetype.
    ''' </summary>
    Private Sub GenProfitAr()
        Dim Ds As DataSet
        Dim mRow As DataRow
        Dim mTable As DataTable
        Dim mSql, mstcode As String
        Dim mArcode As String
        Dim Loopstep As Integer = 0
        Dim Months As Integer = 0
        Dim MonthsStr As String
        Dim Year As Integer
        Dim qdateDiff As Decimal
        Dim qyearDiff As Decimal
        Dim qmonthDiff As Decimal
        Dim mLastdaystr As Date
        Dim Playstr As String
        Dim mTotalall, mTotalcost, mTotalprofit As Decimal
        Dim mMonthtotalall, mMonthtotalcost, mprofit As Decimal
        Try
            ' Provider codes are 0 for OleDb, 1 for SqlClient and 2 for MySQL. The adapters built
            ' later follow the same mapping, so all commands run on the connection created here.
            Select Case myDatabasetype
                Case 0
                    myConn = New OleDb.OleDbConnection
                    myCmd = New OleDb.OleDbCommand
                Case 1
                    myConn = New SqlClient.SqlConnection
                    myCmd = New SqlClient.SqlCommand
                Case 2
                    myConn = New MySqlClient.MySqlConnection
                    myCmd = New MySqlClient.MySqlCommand
            End Select

            mSql = ""
            ' The wait cursor stays on until the Finally block sets it back, whether the method
            ' succeeds or fails.
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The customer code is placed inside quoted SQL literals, so it is escaped before any
            ' query is built.
            mArcode = TxtArcode.Text
            ' MySQL reads a backslash inside a string literal as an escape character by default.
            ' Backslashes are therefore doubled for provider 2 only, before quotes are doubled.
            If myDatabasetype = 2 Then
                mArcode = mArcode.Replace("\", "\\")
            End If
            mArcode = mArcode.Replace("'", "''")

            ' If the customer has no matching sale, the last date stays at today. The elapsed time
            ' then shows as 0 years and 0 months.
            mLastdaystr = Date.Now.Date
            mstcode = ""
            ' Ordering by Days DESC puts the most recent sale first, so one Read gives the last
            ' document, date and item.
            mSql = "Select * From View_sale "
            mSql &= " Where Arcode='" & mArcode & "' "
            mSql &= " And Salestatus = 'X'  And BranchNo='" & myBranchNo & "' "
            mSql &= " Order by Days DESC,Stitem "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Read is called before HasRows. On an empty result HasRows is False, so the row
            ' fields are never touched.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                TxtLastdoc.Text = mySqldr.Item("Docno")
                mLastdaystr = mySqldr.Item("Days")
                mstcode = mySqldr.Item("Stcode") & ": " & mySqldr.Item("Stdes")
            Else
                TxtLastdoc.Text = ""
            End If
            mySqldr.Close()

            qyearDiff = 0
            qmonthDiff = 0
            qdateDiff = 0
            ' This is the number of whole calendar-month boundaries between the last sale date and
            ' now.
            qdateDiff = DateDiff(DateInterval.Month, mLastdaystr, Date.Now)
            ' Above 12 months, the value is split into years and leftover months. For example, 27
            ' months gives 27/12 = 2.25. The fraction 0.25 is removed, so qmonthDiff = 2, and
            ' qdateDiff becomes 27 - 24 = 3, shown as "2 Year 3 Month".
            If qdateDiff > 12 Then
                qyearDiff = qdateDiff / 12
                ' The fraction is rounded to two places before it is subtracted, so the result can
                ' be slightly off a whole number. CInt brings it back: for 35 months, 2.9167 -
                ' 0.92 = 1.9967, which becomes 2.
                qmonthDiff = CInt(qyearDiff - System.Math.Round(qyearDiff Mod 1, 2, MidpointRounding.AwayFromZero))
                qdateDiff = CInt(qdateDiff - (qmonthDiff * 12))
            Else
                ' Twelve months or fewer keeps the whole count in qdateDiff. Exactly 12 months
                ' therefore shows as "0 Year 12 Month".
                qmonthDiff = 0
            End If
            ' Thai unit words are the default, and they are replaced with English words only when
            ' myLanguage is "EN".
            Playstr = " ปี  "
            MonthsStr = " เดือน"
            If myLanguage = "EN" Then
                Playstr = " Year  "
                MonthsStr = " Month"
            End If
            ' Both branches build the same elapsed-time text. The only difference is that "-" is
            ' shown for the item and date when no sale was found.
            If mstcode <> "" Then
                TxtLaststcode.Text = mstcode
                TxtLastdate.Text = mLastdaystr
                TxtCalcdate.Text = qmonthDiff & Playstr & qdateDiff & MonthsStr
            Else
                TxtLaststcode.Text = "-"
                TxtLastdate.Text = "-"
                TxtCalcdate.Text = qmonthDiff & Playstr & qdateDiff & MonthsStr
            End If


            '==============================================================================================
            '=========================================  ข้อมูลยอดขาย  =====================================
            '==============================================================================================
            mSql = "Select Docno As Months,Totalall,Totalcost,Totalall As Profits "
            ' Filling from this query gives a Salehead table with the Months, Totalall, Totalcost
            ' and Profits columns. The loop below adds one row per month to it.
            mSql &= " From Salehead  Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0

                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                Case 1

                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, myConn)
            End Select
            Ds = New DataSet
            myAdapter.Fill(Ds, "Salehead")
            mTable = Ds.Tables("Salehead")

            ' A non-numeric year throws an exception here, and the Catch block reports it. Years
            ' above 2500 are treated as Buddhist Era and moved to the Gregorian calendar, so 2567
            ' becomes 2024.
            Year = TxtYearar.Text
            If Year > 2500 Then
                Year = Year - 543
            End If
            ' The shared connection is closed and reopened with myStrConn before the twelve
            ' monthly queries run.
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            mTotalall = 0
            mTotalcost = 0
            mTotalprofit = 0
            ' One aggregate query runs per month. The month totals feed both a grid row and the
            ' running yearly totals.
            For Loopstep = 1 To 12
                mMonthtotalall = 0
                mMonthtotalcost = 0
                mprofit = 0
                mSql = "Select " _
                    & "Sum(Totalall - Totalcost) As Chkprofit, " _
                    & "Sum(Totalall) As ChkTotalall, " _
                    & "Sum(Totalcost) As ChkTotalcost  "
                mSql &= " From Salehead "
                ' Month and year are matched with the Month() and Year() functions on Days, so
                ' every sale date within the calendar month is counted.
                mSql &= " Where Month(Days)=" & Loopstep & " And Year(Days)=" & Year & " "
                mSql &= " And Arcode='" & mArcode & "' "
                mSql &= " And Salestatus = 'X'  And BranchNo='" & myBranchNo & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                ' SUM over no matching rows returns NULL. The DBNull checks leave those months at
                ' zero, so they still appear as zero rows.
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Chkprofit")) Then
                        mprofit = mySqldr.Item("Chkprofit")
                    End If
                    If Not IsDBNull(mySqldr.Item("ChkTotalall")) Then
                        mMonthtotalall = mySqldr.Item("ChkTotalall")
                    End If
                    If Not IsDBNull(mySqldr.Item("ChkTotalcost")) Then
                        mMonthtotalcost = mySqldr.Item("ChkTotalcost")
                    End If
                End If
                mySqldr.Close()

                mTotalprofit = mTotalprofit + mprofit
                mTotalall = mTotalall + mMonthtotalall
                mTotalcost = mTotalcost + mMonthtotalcost
                ' Month numbers are zero-padded to two characters, so 1 to 9 become "01" to "09"
                ' and sort the same way as text.
                MonthsStr = Trim(Loopstep)
                If MonthsStr.Length = 1 Then
                    MonthsStr = "0" & MonthsStr
                End If

                mRow = mTable.NewRow
                mRow("Months") = MonthsStr
                mRow("Totalall") = mMonthtotalall
                mRow("Totalcost") = mMonthtotalcost
                mRow("Profits") = mprofit
                mTable.Rows.Add(mRow)

            Next

            ' The grid binds to the Salehead table, which holds the twelve added month rows.
            GridControlArmonth.DataSource = Ds.Tables("Salehead")
            If myLanguage = "TH" Then
                TxtTotalallar.Text = "รวมขาย : " & Format(mTotalall, "##,##0.00")
                TxtTotalcostar.Text = "รวมทุน : " & Format(mTotalcost, "##,##0.00")
            Else
                TxtTotalallar.Text = "Total Sale : " & Format(mTotalall, "##,##0.00")
                TxtTotalcostar.Text = "Total Cost : " & Format(mTotalcost, "##,##0.00")
            End If

            ' Only a strictly positive total is shown in green as profit. A total of zero or below
            ' is shown in red under the loss label.
            If mTotalprofit > 0 Then
                TxtTotalprofitar.ForeColor = System.Drawing.Color.Green
                If myLanguage = "TH" Then
                    TxtTotalprofitar.Text = "กำไร  : " & Format(mTotalprofit, "##,##0.00")
                Else
                    TxtTotalprofitar.Text = "Profit  : " & Format(mTotalprofit, "##,##0.00")
                End If
            Else
                TxtTotalprofitar.ForeColor = System.Drawing.Color.Red
                If myLanguage = "TH" Then
                    TxtTotalprofitar.Text = "ขาดทุน  : " & Format(mTotalprofit, "##,##0.00")
                Else
                    TxtTotalprofitar.Text = "Lost  : " & Format(mTotalprofit, "##,##0.00")
                End If
            End If
            '==========================================================================
            '        Data 10 Max stock
            '==========================================================================
            mSql = "Select Stcode, Stdes,Quan As SumQuan,Amount As SumAmount From View_sale "
            mSql &= " Where Stcode='XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, myConn)
            End Select
            ' The DataSet is replaced. The View_sale table filled from the query above gives the
            ' Stcode, Stdes, SumQuan and SumAmount columns that the top-ten rows are copied into.
            Ds = New DataSet
            myAdapter.Fill(Ds, "View_sale")

            Year = TxtYearar.Text
            If Year > 2500 Then
                Year = Year - 543
            End If

            ' Sales for the selected year are grouped per item, with quantity and amount summed
            ' and the largest quantity listed first.
            mSql = "Select Stcode, Stdes,Sum(Quan) As SumQuan,Sum(Amount) As SumAmount   From View_sale "
            mSql &= " Where Arcode='" & mArcode & "' "
            mSql &= " And Salestatus = 'X'  And BranchNo='" & myBranchNo & "' "
            mSql &= " And Year(Days) =" & Year & " "
            mSql &= " Group by Stcode, Stdes "

            ' For provider 0 the ORDER BY repeats the aggregate expression. The other providers
            ' order by the SumQuan alias.
            If myDatabasetype = 0 Then
                mSql &= "Order By Sum(Quan)  Desc "
            Else
                mSql &= "Order By SumQuan Desc "
            End If


            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mSql, myConn)
            End Select
            myAdapter.Fill(Ds, "Loop")

            ' The row count is capped at 10, or at the number of grouped rows when there are
            ' fewer. With no rows the loop does not run and the grid is left empty.
            Loopstep = 10
            If Ds.Tables("Loop").Rows.Count < 10 Then
                Loopstep = Ds.Tables("Loop").Rows.Count
            End If
            For Months = 0 To Loopstep - 1


                mRow = Ds.Tables("View_sale").NewRow
                mRow("Stcode") = Ds.Tables("Loop").Rows(Months)("Stcode")
                mRow("Stdes") = Ds.Tables("Loop").Rows(Months)("Stdes")
                ' A NULL quantity sum is stored as 0 rather than DBNull.
                If Not IsDBNull(Ds.Tables("Loop").Rows(Months)("SumQuan")) Then
                    mRow("SumQuan") = Ds.Tables("Loop").Rows(Months)("SumQuan")
                Else
                    mRow("SumQuan") = 0.0
                End If

                If Not IsDBNull(Ds.Tables("Loop").Rows(Months)("SumAmount")) Then
                    ' Amounts are rounded to two places with halves rounded away from zero, so
                    ' 12.345 becomes 12.35.
                    mRow("SumAmount") = Math.Round(Ds.Tables("Loop").Rows(Months)("SumAmount"), 2, MidpointRounding.AwayFromZero)
                Else
                    mRow("SumAmount") = 0.0
                End If

                Ds.Tables("View_sale").Rows.Add(mRow)

            Next
            GridControlAr.DataSource = Ds.Tables("View_sale")


            myConn.Close()
        Catch ex As Exception
            ' Any failure in the steps above shows the message prefixed by mErrorMsg, and controls
            ' not yet filled are left as they were. Finally still runs after Exit Sub.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", buttons:=MessageBoxButtons.OK, icon:=MessageBoxIcon.Warning)
            Exit Sub
        Finally
            ' This reset runs on both the success path and the error path, and so does the
            ' connection close.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Each of the six print buttons calls PrintData, so each one prints the form the same way.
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

    Private Sub PrintData()
        ' Landscape orientation and 25-unit margins are set before every print. PageSettings
        ' margins are measured in hundredths of an inch, so 25 is a quarter inch.
        PrintForm.PrinterSettings.DefaultPageSettings.Landscape = True
        PrintForm.PrinterSettings.DefaultPageSettings.Margins.Top = 25
        PrintForm.PrinterSettings.DefaultPageSettings.Margins.Left = 25
        PrintForm.PrinterSettings.DefaultPageSettings.Margins.Right = 25
        PrintForm.PrinterSettings.DefaultPageSettings.Margins.Bottom = 25
        PrintForm.Print()
    End Sub

    ''' <summary>
    ''' Low-stock calculation is handed to GenStlowstock.
    ''' </summary>
    Private Sub BtnCalclowstock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCalclowstock.Click
        GenStlowstock()
    End Sub
End Class
