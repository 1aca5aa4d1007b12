' Applies the detail lines of one stored document to running stock balances inside a transaction
' the caller supplies: it removes their quantities when the mode is "CUT" and adds them back
' otherwise. UpdateStockTotal loads the document's detail rows. For each row marked for stock, it
' reads the item's location row and its overall total row, works out a new quantity, unit cost and
' cost sum from the row's cost type, then updates or inserts the total row and one or more
' location rows. The serial-number type decides which locations change: one location taken from
' the row, per-location counts of serial records, or per-location sums of lot records. Every
' statement gets its values through AddSqlParam, which attaches a parameter and returns the
' placeholder the active provider expects. The shared objects myConn, myCmd, myAdapter and mySqldr
' are reused throughout, and all commands join myTr so the caller commits or discards the whole
' update at once.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient
Partial Public Class Frm_open
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' mDocno selects the document, mChk picks the direction ("CUT" subtracts, any other value
    ''' adds), and myTr is the open transaction every command must join. The method returns nothing
    ''' and changes only the Stocktotal and Stocklocation tables; any database failure is rethrown
    ''' to the caller.
    ''' </summary>
    Private Sub UpdateStockTotal(ByVal mDocno As String, ByVal mChk As String, ByVal myTr As Object)
        ' A global switch turns stock totalling off completely; with "N" nothing is read or
        ' written.
        If myCalcStockTotal = "N" Then Exit Sub
        ' A blank or all-space document number would match no detail rows, so the method returns
        ' before any query is built.
        If Trim(mDocno).Length = 0 Then Exit Sub
        'Update Stocktotal
        Dim mSQL As String = ""
        ' The adapter and its select command are created first with empty text, because
        ' AddSqlParam needs an existing command to attach the document-number parameter to. The
        ' SQL text is set only afterwards. Type 0 uses OleDb, 1 uses SqlClient and 2 uses MySQL;
        ' each command is bound to myConn and myTr so it runs inside the caller's transaction.
        If myDatabasetype = 0 Then
            myAdapter = New OleDbDataAdapter
            myAdapter.SelectCommand = New OleDbCommand(mSQL, myConn, myTr)
        ElseIf myDatabasetype = 1 Then
            myAdapter = New SqlClient.SqlDataAdapter
            myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myConn, myTr)
        ElseIf myDatabasetype = 2 Then
            myAdapter = New MySqlDataAdapter
            myAdapter.SelectCommand = New MySqlCommand(mSQL, myConn, myTr)
        End If
        ' Ordering by Item fixes the processing order. This matters when the same Stcode appears
        ' on several rows: each row rereads Stocktotal inside the same transaction, so a later row
        ' builds on the value the earlier row just wrote.
        mSQL = "Select * From Opendetail Where Docno=" & AddSqlParam(myAdapter.SelectCommand, mDocno) & " Order By Item"
        CType(myAdapter.SelectCommand, IDbCommand).CommandText = mSQL
        Dim mDs As New DataSet
        ' Fill loads every detail row into memory before any update runs. The loop below can then
        ' reuse myCmd and open readers on the same connection without an open adapter read in the
        ' way.
        myAdapter.Fill(mDs, "Opendetail")

        ' A document with no detail rows has nothing to apply, so the totals are left untouched.
        If mDs.Tables("Opendetail").Rows.Count = 0 Then Exit Sub

        ' These working values are declared outside the loop, so each row sees whatever the
        ' previous row left in them until its own branch assigns new ones.
        Dim mStockQty As Decimal = 0
        Dim mTotalQty As Decimal = 0
        Dim mSumCost As Decimal = 0
        Dim mCost As Decimal = 0
        Dim mCurrentQty As Decimal = 0
        Dim mCurrentSumCost As Decimal = 0
        Try
            For I As Integer = 0 To mDs.Tables("Opendetail").Rows.Count - 1
                ' Only rows whose Cuttype is "Y" affect stock; every other row is skipped without
                ' any query.
                If mDs.Tables("Opendetail").Rows(I)("Cuttype") = "Y" Then
                    Dim mFoundRecord As Boolean = False
                    Dim mCheckExist As Boolean = False
                    'Check Stocklocation Exist
                    CType(myCmd, IDbCommand).Parameters.Clear()
                    ' Parameters are cleared just before this, because AddSqlParam names each new
                    ' parameter after the current count (@p0, @p1, ...). For OleDb it also relies
                    ' on parameter order matching the order of the "?" marks. Leftover parameters
                    ' from an earlier statement would shift both.
                    mSQL = "Select * From Stocklocation Where Stcode = " & AddSqlParam(myCmd, mDs.Tables("Opendetail").Rows(I)("Stcode")) & " And "
                    mSQL = mSQL & "Locationcode = " & AddSqlParam(myCmd, mDs.Tables("Opendetail").Rows(I)("Locationcode")) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    ' Read is called once and its result is not checked; HasRows together with the
                    ' null test on Stcode then decides whether a location row for this item and
                    ' location really exists.
                    mySqldr.Read()
                    mStockQty = 0
                    ' mStockQty holds the location's current quantity, or 0 when no row exists.
                    ' mCheckExist later chooses between UPDATE and INSERT for Stocklocation.
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr("Stcode")) = False Then
                            mStockQty = mySqldr("Quan")
                            mCheckExist = True
                        End If
                    End If
                    ' The reader must be closed before myCmd runs another statement on the same
                    ' connection; these providers allow only one open reader per connection.
                    mySqldr.Close()

                    'Check Stocktotal
                    CType(myCmd, IDbCommand).Parameters.Clear()
                    ' The overall total row supplies the current Totalquan and Sumcost. When it is
                    ' missing, both stay 0 and mFoundRecord stays False, which later leads to an
                    ' INSERT instead of an UPDATE.
                    mSQL = "Select * From Stocktotal Where Stcode = " & AddSqlParam(myCmd, mDs.Tables("Opendetail").Rows(I)("Stcode")) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    mTotalQty = 0
                    mSumCost = 0
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr("Stcode")) = False Then
                            mTotalQty = CDec(mySqldr("Totalquan"))
                            mSumCost = CDec(mySqldr("Sumcost"))
                            mFoundRecord = True
                        End If
                    End If
                    mySqldr.Close()

                    ' Cost types 1 and 2 are handled the same way: the unit cost comes from the
                    ' detail row and the cost sum is recomputed as cost times the new quantity.
                    ' Example: Totalquan 10, Stquan 4, Cost 25, not CUT gives quantity 14 and
                    ' Sumcost 350.
                    If mDs.Tables("Opendetail").Rows(I)("Costtype") = "1" Then
                        mCost = mDs.Tables("Opendetail").Rows(I)("Cost")
                        If mChk = "CUT" Then
                            mCurrentQty = mTotalQty - mDs.Tables("Opendetail").Rows(I)("Stquan")
                        Else
                            mCurrentQty = mTotalQty + mDs.Tables("Opendetail").Rows(I)("Stquan")
                        End If
                        mCurrentSumCost = mCost * mCurrentQty
                    End If

                    If mDs.Tables("Opendetail").Rows(I)("Costtype") = "2" Then
                        mCost = mDs.Tables("Opendetail").Rows(I)("Cost")
                        If mChk = "CUT" Then
                            mCurrentQty = mTotalQty - mDs.Tables("Opendetail").Rows(I)("Stquan")
                        Else
                            mCurrentQty = mTotalQty + mDs.Tables("Opendetail").Rows(I)("Stquan")
                        End If
                        mCurrentSumCost = mCost * mCurrentQty
                    End If

                    ' Cost type 3 carries no cost: only the quantity changes, and cost and cost
                    ' sum are written as 0.
                    If mDs.Tables("Opendetail").Rows(I)("Costtype") = "3" Then
                        mCurrentSumCost = 0
                        mCost = 0
                        If mChk = "CUT" Then
                            mCurrentQty = mTotalQty - mDs.Tables("Opendetail").Rows(I)("Stquan")
                        Else
                            mCurrentQty = mTotalQty + mDs.Tables("Opendetail").Rows(I)("Stquan")
                        End If
                    End If

                    ' Cost type 4 keeps a running average. The row's Sumcost is added to or
                    ' removed from the stored sum, and the unit cost becomes sum divided by
                    ' quantity. Example: stored 10 units with sum 500, row of 5 units with sum
                    ' 300, not CUT gives 15 units, sum 800 and cost 800/15 ≈ 53.33.
                    If mDs.Tables("Opendetail").Rows(I)("Costtype") = "4" Then
                        mCost = 0
                        If mChk = "CUT" Then
                            mCurrentSumCost = mSumCost - mDs.Tables("Opendetail").Rows(I)("Sumcost")
                            mCurrentQty = mTotalQty - mDs.Tables("Opendetail").Rows(I)("Stquan")
                        Else
                            mCurrentSumCost = mSumCost + mDs.Tables("Opendetail").Rows(I)("Sumcost")
                            mCurrentQty = mTotalQty + mDs.Tables("Opendetail").Rows(I)("Stquan")
                        End If
                        ' When the new quantity is exactly 0, the division is skipped and the cost
                        ' stays 0 rather than raising a divide-by-zero error.
                        If mCurrentQty <> 0 Then
                            mCost = mCurrentSumCost / mCurrentQty
                        End If
                    End If

                    ' SNType "N" means plain stock: the quantity moves by Stquan at the single
                    ' Locationcode on the detail row, and the cost sum computed above is stored as
                    ' is.
                    If mDs.Tables("Opendetail").Rows(I)("SNType") = "N" Then
                        ' The UPDATE writes the new quantity, cost and sum over the existing total
                        ' row. The INSERT creates it, so on a CUT with no prior row the stored
                        ' quantity starts negative. Example: 0 - 3 = -3.
                        If mFoundRecord = True Then
                            'Update Stocktotal
                            CType(myCmd, IDbCommand).Parameters.Clear()
                            mSQL = "Update Stocktotal Set "
                            mSQL = mSQL & "Totalquan = " & AddSqlParam(myCmd, mCurrentQty) & ","
                            mSQL = mSQL & "Cost = " & AddSqlParam(myCmd, mCost) & ","
                            mSQL = mSQL & "Sumcost = " & AddSqlParam(myCmd, mCurrentSumCost) & " "
                            mSQL = mSQL & "Where Stcode = " & AddSqlParam(myCmd, mDs.Tables("Opendetail").Rows(I)("Stcode")) & " "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSQL
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        Else
                            'Insert Stocktotal
                            CType(myCmd, IDbCommand).Parameters.Clear()
                            mSQL = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                            mSQL = mSQL & " Values (" & AddSqlParam(myCmd, mDs.Tables("Opendetail").Rows(I)("Stcode")) & ","
                            mSQL = mSQL & "" & AddSqlParam(myCmd, mCurrentQty) & ","
                            mSQL = mSQL & "" & AddSqlParam(myCmd, mCost) & ","
                            mSQL = mSQL & "" & AddSqlParam(myCmd, mCurrentSumCost) & ")"
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSQL
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If

                        'Update Stocklocation
                        If mCheckExist = True Then
                            ' The new location quantity is the value read earlier plus or minus
                            ' Stquan. Example: Quan 20 with a CUT of 3 gives 17.
                            CType(myCmd, IDbCommand).Parameters.Clear()
                            mSQL = "Update Stocklocation "
                            If mChk = "CUT" Then
                                mSQL = mSQL & "Set Quan = " & AddSqlParam(myCmd, mStockQty - mDs.Tables("Opendetail").Rows(I)("Stquan")) & " "
                            Else
                                mSQL = mSQL & "Set Quan = " & AddSqlParam(myCmd, mStockQty + mDs.Tables("Opendetail").Rows(I)("Stquan")) & " "
                            End If
                            mSQL = mSQL & "Where Stcode = " & AddSqlParam(myCmd, mDs.Tables("Opendetail").Rows(I)("Stcode")) & " And "
                            mSQL = mSQL & "Locationcode = " & AddSqlParam(myCmd, mDs.Tables("Opendetail").Rows(I)("Locationcode")) & " "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSQL
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        Else
                            ' With no location row, the new one starts from mStockQty, which is 0
                            ' here, so a CUT inserts a negative quantity.
                            CType(myCmd, IDbCommand).Parameters.Clear()
                            mSQL = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                            mSQL = mSQL & " Values (" & AddSqlParam(myCmd, mDs.Tables("Opendetail").Rows(I)("Stcode")) & ","
                            mSQL = mSQL & "" & AddSqlParam(myCmd, mDs.Tables("Opendetail").Rows(I)("Locationcode")) & ","
                            If mChk = "CUT" Then
                                mSQL = mSQL & "" & AddSqlParam(myCmd, mStockQty - mDs.Tables("Opendetail").Rows(I)("Stquan")) & ")"
                            Else
                                mSQL = mSQL & "" & AddSqlParam(myCmd, mStockQty + mDs.Tables("Opendetail").Rows(I)("Stquan")) & ")"
                            End If
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSQL
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If
                    ElseIf mDs.Tables("Opendetail").Rows(I)("SNType") = "Y" Then
                        ' For serial-tracked rows the total moves by the detail row's Quan instead
                        ' of Stquan. This replaces the quantity set in the cost-type block, while
                        ' the cost from that block is kept.
                        If mChk = "CUT" Then
                            mCurrentQty = mTotalQty - mDs.Tables("Opendetail").Rows(I)("Quan")
                        Else
                            mCurrentQty = mTotalQty + mDs.Tables("Opendetail").Rows(I)("Quan")
                        End If
                        If mFoundRecord = True Then
                            'Update Stocktotal
                            CType(myCmd, IDbCommand).Parameters.Clear()
                            mSQL = "Update Stocktotal Set "
                            mSQL = mSQL & "Totalquan = " & AddSqlParam(myCmd, mCurrentQty) & ","
                            mSQL = mSQL & "Cost = " & AddSqlParam(myCmd, mCost) & ","
                            ' The cost sum is recomputed from the new quantity and the current
                            ' unit cost rather than taken from the cost-type block. Example: 14
                            ' units at cost 25 gives 350.
                            mSQL = mSQL & "Sumcost = " & AddSqlParam(myCmd, mCurrentQty * mCost) & " "
                            mSQL = mSQL & "Where Stcode = " & AddSqlParam(myCmd, mDs.Tables("Opendetail").Rows(I)("Stcode")) & " "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSQL
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        Else
                            'Insert Stocktotal
                            CType(myCmd, IDbCommand).Parameters.Clear()
                            mSQL = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                            mSQL = mSQL & " Values (" & AddSqlParam(myCmd, mDs.Tables("Opendetail").Rows(I)("Stcode")) & ","
                            mSQL = mSQL & "" & AddSqlParam(myCmd, mCurrentQty) & ","
                            mSQL = mSQL & "" & AddSqlParam(myCmd, mCost) & ","
                            mSQL = mSQL & "" & AddSqlParam(myCmd, mCurrentQty * mCost) & ")"
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSQL
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If

                        'Find SN
                        mSQL = ""
                        ' A fresh adapter and command are built for the serial query for the same
                        ' reason as at the start: the command has to exist before its parameters
                        ' can be attached.
                        If myDatabasetype = 0 Then
                            myAdapter = New OleDbDataAdapter
                            myAdapter.SelectCommand = New OleDbCommand(mSQL, myConn, myTr)
                        ElseIf myDatabasetype = 1 Then
                            myAdapter = New SqlClient.SqlDataAdapter
                            myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myConn, myTr)
                        ElseIf myDatabasetype = 2 Then
                            myAdapter = New MySqlDataAdapter
                            myAdapter.SelectCommand = New MySqlCommand(mSQL, myConn, myTr)
                        End If
                        ' Grouping serial records by SNLocation and counting them gives how many
                        ' units of this detail line sit in each location. Each serial record
                        ' counts as one unit.
                        mSQL = "Select  SNLocation,Count(*) As QTY  From OpenSN Where Docno=" & AddSqlParam(myAdapter.SelectCommand, mDocno) & " And Item = " & AddSqlParam(myAdapter.SelectCommand, mDs.Tables("Opendetail").Rows(I)("Item")) & " Group By  SNLocation"
                        CType(myAdapter.SelectCommand, IDbCommand).CommandText = mSQL
                        Dim mDsSN As New DataSet
                        myAdapter.Fill(mDsSN, "OpenSN")
                        ' Each location group is handled on its own: its current Stocklocation
                        ' quantity is read, then updated or inserted with that group's count. With
                        ' no serial records the loop does nothing and only the total row changes.
                        For J As Integer = 0 To mDsSN.Tables("OpenSN").Rows.Count - 1
                            CType(myCmd, IDbCommand).Parameters.Clear()
                            mSQL = "Select * From Stocklocation Where Stcode = " & AddSqlParam(myCmd, mDs.Tables("Opendetail").Rows(I)("Stcode")) & " And "
                            mSQL = mSQL & "Locationcode = " & AddSqlParam(myCmd, mDsSN.Tables("OpenSN").Rows(J)("SNLocation")) & " "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSQL
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            mStockQty = 0
                            ' mCheckExist is reset for each location, because its value from the
                            ' detail-level check or an earlier group must not decide this one.
                            mCheckExist = False
                            If mySqldr.HasRows = True Then
                                If IsDBNull(mySqldr("Stcode")) = False Then
                                    mStockQty = mySqldr("Quan")
                                    mCheckExist = True
                                End If
                            End If
                            mySqldr.Close()
                            If mCheckExist = True Then
                                CType(myCmd, IDbCommand).Parameters.Clear()
                                mSQL = "Update Stocklocation "
                                If mChk = "CUT" Then
                                    ' The location quantity moves by the group's serial count.
                                    ' Example: Quan 8 with a CUT and 3 serials in that location
                                    ' gives 5.
                                    mSQL = mSQL & "Set Quan = " & AddSqlParam(myCmd, mStockQty - mDsSN.Tables("OpenSN").Rows(J)("QTY")) & " "
                                Else
                                    mSQL = mSQL & "Set Quan = " & AddSqlParam(myCmd, mStockQty + mDsSN.Tables("OpenSN").Rows(J)("QTY")) & " "
                                End If
                                mSQL = mSQL & "Where Stcode = " & AddSqlParam(myCmd, mDs.Tables("Opendetail").Rows(I)("Stcode")) & " And "
                                mSQL = mSQL & "Locationcode = " & AddSqlParam(myCmd, mDsSN.Tables("OpenSN").Rows(J)("SNLocation")) & " "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mSQL
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            Else
                                CType(myCmd, IDbCommand).Parameters.Clear()
                                mSQL = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                                mSQL = mSQL & " Values (" & AddSqlParam(myCmd, mDs.Tables("Opendetail").Rows(I)("Stcode")) & ","
                                mSQL = mSQL & "" & AddSqlParam(myCmd, mDsSN.Tables("OpenSN").Rows(J)("SNLocation")) & ","
                                If mChk = "CUT" Then
                                    mSQL = mSQL & "" & AddSqlParam(myCmd, mStockQty - mDsSN.Tables("OpenSN").Rows(J)("QTY")) & ")"
                                Else
                                    mSQL = mSQL & "" & AddSqlParam(myCmd, mStockQty + mDsSN.Tables("OpenSN").Rows(J)("QTY")) & ")"
                                End If
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mSQL
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            End If
                        Next

                    ElseIf mDs.Tables("Opendetail").Rows(I)("SNType") = "F" Then
                        ' Lot-tracked rows ("F") adjust the total the same way as serial rows,
                        ' using Quan and recomputing the cost sum from the current unit cost.
                        If mChk = "CUT" Then
                            mCurrentQty = mTotalQty - mDs.Tables("Opendetail").Rows(I)("Quan")
                        Else
                            mCurrentQty = mTotalQty + mDs.Tables("Opendetail").Rows(I)("Quan")
                        End If
                        If mFoundRecord = True Then
                            'Update Stocktotal
                            CType(myCmd, IDbCommand).Parameters.Clear()
                            mSQL = "Update Stocktotal Set "
                            mSQL = mSQL & "Totalquan = " & AddSqlParam(myCmd, mCurrentQty) & ","
                            mSQL = mSQL & "Cost = " & AddSqlParam(myCmd, mCost) & ","
                            mSQL = mSQL & "Sumcost = " & AddSqlParam(myCmd, mCurrentQty * mCost) & " "
                            mSQL = mSQL & "Where Stcode = " & AddSqlParam(myCmd, mDs.Tables("Opendetail").Rows(I)("Stcode")) & " "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSQL
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        Else
                            'Insert Stocktotal
                            CType(myCmd, IDbCommand).Parameters.Clear()
                            mSQL = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                            mSQL = mSQL & " Values (" & AddSqlParam(myCmd, mDs.Tables("Opendetail").Rows(I)("Stcode")) & ","
                            mSQL = mSQL & "" & AddSqlParam(myCmd, mCurrentQty) & ","
                            mSQL = mSQL & "" & AddSqlParam(myCmd, mCost) & ","
                            mSQL = mSQL & "" & AddSqlParam(myCmd, mCurrentQty * mCost) & ")"
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSQL
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If

                        'Find Lotno
                        mSQL = ""
                        ' The lot query gets its own adapter and command, built in the same order
                        ' as above so that its parameters land on the command that will run.
                        If myDatabasetype = 0 Then
                            myAdapter = New OleDbDataAdapter
                            myAdapter.SelectCommand = New OleDbCommand(mSQL, myConn, myTr)
                        ElseIf myDatabasetype = 1 Then
                            myAdapter = New SqlClient.SqlDataAdapter
                            myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myConn, myTr)
                        ElseIf myDatabasetype = 2 Then
                            myAdapter = New MySqlDataAdapter
                            myAdapter.SelectCommand = New MySqlCommand(mSQL, myConn, myTr)
                        End If
                        ' Lot quantities are summed per Lotlocation for this document, item code
                        ' and line. Unlike serials, each lot record carries its own quantity.
                        ' Example: lots of 4 and 6 in one location give QTY 10.
                        mSQL = "Select  Lotlocation,Sum(Lotquan) As QTY  From Openlotno "
                        mSQL = mSQL & " Where Docno=" & AddSqlParam(myAdapter.SelectCommand, mDocno) & " "
                        mSQL = mSQL & " And Stcode = " & AddSqlParam(myAdapter.SelectCommand, mDs.Tables("Opendetail").Rows(I)("Stcode")) & " "
                        mSQL = mSQL & " And Item = " & AddSqlParam(myAdapter.SelectCommand, mDs.Tables("Opendetail").Rows(I)("Item")) & " "
                        mSQL = mSQL & " Group By  Lotlocation Order by Lotlocation "
                        CType(myAdapter.SelectCommand, IDbCommand).CommandText = mSQL
                        Dim mDsLot As New DataSet
                        myAdapter.Fill(mDsLot, "Openlotno")

                        ' Each lot location gets the same read-then-update-or-insert treatment as
                        ' the serial locations, using its summed lot quantity.
                        For J As Integer = 0 To mDsLot.Tables("Openlotno").Rows.Count - 1
                            CType(myCmd, IDbCommand).Parameters.Clear()
                            mSQL = "Select * From Stocklocation Where Stcode = " & AddSqlParam(myCmd, mDs.Tables("Opendetail").Rows(I)("Stcode")) & " And "
                            mSQL = mSQL & "Locationcode = " & AddSqlParam(myCmd, mDsLot.Tables("Openlotno").Rows(J)("Lotlocation")) & " "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSQL
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            mStockQty = 0
                            ' The flag is reset for each lot location so an earlier group's result
                            ' cannot turn an INSERT into an UPDATE.
                            mCheckExist = False
                            If mySqldr.HasRows = True Then
                                If IsDBNull(mySqldr("Stcode")) = False Then
                                    mStockQty = mySqldr("Quan")
                                    mCheckExist = True
                                End If
                            End If
                            mySqldr.Close()

                            'Update Stocklocation
                            If mCheckExist = True Then
                                CType(myCmd, IDbCommand).Parameters.Clear()
                                mSQL = "Update Stocklocation "
                                If mChk = "CUT" Then
                                    ' The location quantity moves by the summed lot quantity for
                                    ' that location. Example: Quan 12 with a CUT of 10 gives 2.
                                    mSQL = mSQL & "Set Quan = " & AddSqlParam(myCmd, mStockQty - mDsLot.Tables("Openlotno").Rows(J)("QTY")) & " "
                                Else
                                    mSQL = mSQL & "Set Quan = " & AddSqlParam(myCmd, mStockQty + mDsLot.Tables("Openlotno").Rows(J)("QTY")) & " "
                                End If
                                mSQL = mSQL & "Where Stcode = " & AddSqlParam(myCmd, mDs.Tables("Opendetail").Rows(I)("Stcode")) & " And "
                                mSQL = mSQL & "Locationcode = " & AddSqlParam(myCmd, mDsLot.Tables("Openlotno").Rows(J)("Lotlocation")) & " "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mSQL
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            Else
                                CType(myCmd, IDbCommand).Parameters.Clear()
                                mSQL = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                                mSQL = mSQL & " Values (" & AddSqlParam(myCmd, mDs.Tables("Opendetail").Rows(I)("Stcode")) & ","
                                mSQL = mSQL & "" & AddSqlParam(myCmd, mDsLot.Tables("Openlotno").Rows(J)("Lotlocation")) & ","
                                If mChk = "CUT" Then
                                    mSQL = mSQL & "" & AddSqlParam(myCmd, mStockQty - mDsLot.Tables("Openlotno").Rows(J)("QTY")) & ") "
                                Else
                                    mSQL = mSQL & "" & AddSqlParam(myCmd, mStockQty + mDsLot.Tables("Openlotno").Rows(J)("QTY")) & ") "
                                End If
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mSQL
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            End If
                        Next
                    End If
                End If
            Next
        Catch ex As Exception
            ' The error is passed up: the caller shows it and rolls myTr back instead of committing.
            If mySqldr IsNot Nothing AndAlso Not mySqldr.IsClosed Then mySqldr.Close()
            Throw
        Finally
            ' Clearing here, on both success and failure, leaves the shared myCmd with no
            ' parameters for whatever code uses it next.
            CType(myCmd, IDbCommand).Parameters.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Attaches mValue to the command as a new parameter and returns the text to place in the SQL
    ''' where that value belongs. The command is passed as Object so one helper serves all three
    ''' providers through IDbCommand.
    ''' </summary>
    Private Function AddSqlParam(ByVal mCommand As Object, ByVal mValue As Object) As String
        Dim mDbCmd As IDbCommand = CType(mCommand, IDbCommand)
        Dim mParam As IDbDataParameter = mDbCmd.CreateParameter()
        ' Names come from the current parameter count, so the first value becomes @p0, the second
        ' @p1, and so on. This is why callers clear the collection before building each statement.
        mParam.ParameterName = "@p" & mDbCmd.Parameters.Count
        mParam.Value = mValue
        mDbCmd.Parameters.Add(mParam)
        ' OleDb ignores names and binds by position, so it needs a "?" mark, and values must be
        ' added in the same order they appear in the SQL. The other providers bind by the returned
        ' name.
        If myDatabasetype = 0 Then Return "?"
        Return mParam.ParameterName
    End Function


End Class
