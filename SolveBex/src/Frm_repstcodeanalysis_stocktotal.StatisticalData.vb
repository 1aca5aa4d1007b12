' Works out stock totals for the form. For each stock code whose Cuttype is not 'N', it adds the
' opening balance in Stcoderemain to the movements in Stcard and derives a unit cost from the
' code's Costtype. It then adds the remaining quantity and value into three text boxes. The
' connection myConn, adapters myAdapter, command myCmd and reader mySqldr are shared fields, so
' each reader is closed before the next ExecuteReader on the same connection.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_repstcodeanalysis_stocktotal
    Inherits System.Windows.Forms.Form

    Private Sub StatisticalData()
        ' The work runs only while all three boxes still read "0". Once filled they show N2 text
        ' such as "0.00", so even an all-zero result stops later calls from recalculating. After
        ' an exception the boxes keep "0", so the next call tries again.
        If TxtTotalremain.Text <> "0" Or TxtTotalcost.Text <> "0" Or TxtAveragecost.Text <> "0" Then Exit Sub
        ' 0 selects OleDb, 1 SQL Server and 2 MySQL. Any other value leaves myConn as it was.
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myRepPath As Stimulsoft.Report.StiReport = New Stimulsoft.Report.StiReport
        Dim myQuery As String = ""
        Dim ChkTotalQuan As Decimal
        Dim ChkTotalCost As Decimal
        Dim ChkAveragecost As Decimal
        Dim ChkStremain As Decimal
        Dim ChkStremaincost As Decimal
        Dim ChkStremainsumcost As Decimal
        Dim ChkInstocktransfer As Decimal
        Dim ChkOutstock As Decimal

        Dim ChkTotalstock As Decimal
        Dim ChkTotalincos As Decimal
        Dim ChkTotaloutstock As Decimal
        Dim RowI As Integer
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' An ADO.NET connection's ConnectionString cannot be changed while it is open, so
                ' it is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myQuery = "Select Stcode, Stdes, Stcount, Stdcost As Stremain, Stdcost As Instock, Stdcost As Outstock, " _
                & " Stdcost As Remain,"
            myQuery = myQuery & " Stdcost As Quan, Stdcost As Cost, Stdcost As Total "
            myQuery = myQuery & " From Stcodemain Where Stcode ='XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New System.Data.OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(myQuery, myConn)
                Case 1
                    myAdapter = New System.Data.SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(myQuery, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myQuery, myConn)
            End Select
            Dim myDataSet As System.Data.DataSet = New System.Data.DataSet
            myAdapter.Fill(myDataSet, "Stcodemain")
            ' Each row returned here drives one pass of the loop below, in Stcode order.
            myQuery = "Select * From Stcodemain Where Cuttype<>'N' Order by Stcode "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New System.Data.OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New System.Data.OleDb.OleDbCommand(myQuery, myConn)
                Case 1
                    myAdapter = New System.Data.SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New System.Data.SqlClient.SqlCommand(myQuery, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myQuery, myConn)
            End Select
            Dim DtCtcode As System.Data.DataSet = New System.Data.DataSet
            myAdapter.Fill(DtCtcode, "Stcodemain")

            Dim DayWork As Date = DateAdd(DateInterval.Day, 1, myStdayprocess)
            ChkTotalstock = 0
            ChkTotalincos = 0
            ChkTotaloutstock = 0
            For RowI = 0 To DtCtcode.Tables("Stcodemain").Rows.Count - 1
                ' Per-code values are reset on every pass. A code with no matching rows or NULL
                ' sums then counts as zero rather than inheriting the previous code's figures.
                ChkInstocktransfer = 0
                ChkOutstock = 0
                ChkTotalCost = 0
                ChkAveragecost = 0
                ChkTotalQuan = 0
                ChkStremain = 0
                ChkStremaincost = 0
                ChkStremainsumcost = 0
                ' Search Stremain
                myQuery = "Select Sum(Stremain) As ChkStremain,Sum(Stremaincost) As ChkStremaincost,Sum(Stremainsumcost) As ChkStremainsumcost "
                ' Single quotes in the code are doubled so the value stays inside the SQL string
                ' literal.
                myQuery = myQuery & "From Stcoderemain Where Stcode ='" & Replace(DtCtcode.Tables("Stcodemain").Rows(RowI).Item("Stcode").ToString, "'", "''") & "' "
                ' When myWorkBranch is "Y", balances and movements are limited to the current
                ' location. Otherwise all locations are summed.
                If myWorkBranch = "Y" Then
                    myQuery = myQuery & " And Locationcode = '" & Replace(myLocationcode, "'", "''") & "' "
                End If
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = myQuery
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                ' An aggregate query returns one row even when nothing matches, with NULL sums.
                ' The IsDBNull checks leave those values at zero.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("ChkStremain")) Then ChkStremain = mySqldr.Item("ChkStremain")
                    If Not IsDBNull(mySqldr.Item("ChkStremaincost")) Then ChkStremaincost = mySqldr.Item("ChkStremaincost")
                    If Not IsDBNull(mySqldr.Item("ChkStremainsumcost")) Then ChkStremainsumcost = mySqldr.Item("ChkStremainsumcost")
                End If
                mySqldr.close()

                ' Movements run from the day after the period start in myStdayprocess up to now, added on top of
                ' the opening balance.
                myQuery = "Select Sum(Instock) As Instocks, Sum(Insumcost) As Insumcosts, Sum(Outstock) As Outstocks From Stcard " _
                             & " Where Days Between " & SeekDate(DayWork) & " And " & SeekDate(Date.Now) & " "

                myQuery = myQuery & " And Stcode ='" & Replace(DtCtcode.Tables("Stcodemain").Rows(RowI).Item("Stcode").ToString, "'", "''") & "' "
                If myWorkBranch = "Y" Then
                    myQuery = myQuery & " And Locationcode = '" & Replace(myLocationcode, "'", "''") & "' "
                End If
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = myQuery
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("Instocks")) Then ChkInstocktransfer = mySqldr.Item("Instocks")
                    If Not IsDBNull(mySqldr.Item("Insumcosts")) Then ChkTotalCost = mySqldr.Item("Insumcosts")
                    If Not IsDBNull(mySqldr.Item("Outstocks")) Then ChkOutstock = mySqldr.Item("Outstocks")
                End If
                mySqldr.Close()
                ' The average cost is total cost over total quantity, and it stays zero when there
                ' is no quantity. For example, an opening balance of 10 units with sum cost 500,
                ' plus 5 units in costing 300, gives 15 units, 800 and an average of 53.33.
                ChkTotalQuan = ChkInstocktransfer + ChkStremain
                ChkTotalCost = ChkTotalCost + ChkStremainsumcost
                If ChkTotalQuan > 0 Then
                    ChkAveragecost = ChkTotalCost / ChkTotalQuan
                End If
                ' Costtype "1" replaces the computed average with the item's Stdcost. Costtype "3"
                ' values the item at zero. Any other type keeps the moving average.
                If DtCtcode.Tables("Stcodemain").Rows(RowI).Item("Costtype") = "1" Then
                    ChkAveragecost = DtCtcode.Tables("Stcodemain").Rows(RowI).Item("Stdcost")
                ElseIf DtCtcode.Tables("Stcodemain").Rows(RowI).Item("Costtype") = "3" Then
                    ChkAveragecost = 0
                End If
                ' Only codes with a positive remaining quantity (opening + in − out) add to the
                ' totals. Zero or negative stock is left out.
                If ChkInstocktransfer + ChkStremain - ChkOutstock > 0 Then
                    ' Quantities and cost are passed through a two-decimal Format before being
                    ' added. Continuing the example with 3 units out: the quantity adds 10 + (5 −
                    ' 3) = 12, and the value adds 53.33 × (15 − 3) = 639.96.
                    ChkTotalstock = ChkTotalstock + (Format(ChkInstocktransfer - ChkOutstock, "##,###,###.00") + ChkStremain)
                    ChkTotalincos = ChkTotalincos + (Format(ChkAveragecost, "##,###,###.00") * Format(ChkTotalQuan - ChkOutstock, "##,###,###.00"))
                End If
            Next RowI
            TxtTotalremain.Text = ChkTotalstock.ToString("N2")
            TxtTotalcost.Text = ChkTotalincos.ToString("N2")
            ' The overall average is total value over total quantity. It shows zero when no stock
            ' remains, which avoids a division by zero.
            If ChkTotalstock <> 0 Then
                TxtAveragecost.Text = (ChkTotalincos / ChkTotalstock).ToString("N2")
            Else
                TxtAveragecost.Text = Decimal.Zero.ToString("N2")
            End If
        Catch ex As Exception
            ' Any database or conversion error is reported with the mErrorMsg prefix instead of
            ' being thrown to the caller.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            ' The cursor is restored and the connection closed whether the calculation succeeded
            ' or failed.
            myConn.Close()
        End Try
    End Sub

End Class
