Imports Stimulsoft.Report
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class Frm_recv
    Inherits Form

    ''' <summary>
    ''' Reverses the stock effect of receipt mDocno inside the caller's open transaction myTr. It
    ''' relies on the form's shared myConn, myCmd, myAdapter and mySqldr. DeleteData calls it after
    ''' the cash and payable rows are removed and before the commit, so any exception thrown here
    ''' rolls the whole cancel back. Every statement is built as literal SQL text with no
    ''' parameters. That matters because DeleteData has just cleared the shared command's parameter
    ''' list.
    ''' </summary>
    Private Sub DeleteStockTotal(ByVal mDocno As String, ByVal myTr As Object)
        Dim mStcode As String, mCmd As String
        Dim mQty As Decimal, mTotalQty As Decimal
        Dim mCost As Decimal, mSumCost As Decimal
        Dim mTotalAmt As Decimal
        Dim mQty2 As Decimal

        Dim myDs As DataSet
        Dim myDs2 As DataSet
        Dim myDs4 As DataSet

        Dim I As Integer, J As Integer, K As Integer
        Dim bolStockTotal As Boolean = False        'true->stocktotal exist , false->stockTotal not exist
        Dim bolStocklocation As Boolean = False     'true-> stocklocation.stcode exists ,false-> stocklocation.stcode and locationcode not exist
        ' When stock totals are not kept, nothing is reversed, and the caller still commits the
        ' rest of the cancel.
        If myCalcStockTotal = "N" Then
            Exit Sub
        End If
        ' An empty or blank document number gives no rows to reverse, so the method returns before
        ' any query runs.
        If Trim(mDocno).Length = 0 Then Exit Sub
        ' Doubling each single quote lets a number such as A'1 sit inside the quoted literal as
        ' 'A''1'. Only the document number gets this treatment. Stcode and location values read
        ' back from the database are concatenated as they are.
        mDocno = mDocno.Replace("'", "''")

        mCmd = ""
        ' Detail rows come back in Item order, so stock and location rows are adjusted in the same
        ' order each time a receipt is cancelled.
        mCmd = "Select * From Recvdetail Where Docno='" & mDocno & "' Order By Item"
        ' The adapter type follows the same myDatabasetype switch as DeleteData. Passing myTr to
        ' the select command lets it run on a connection that already has an open transaction.
        Select Case myDatabasetype
            Case 0
                myAdapter = New OleDb.OleDbDataAdapter
                myAdapter.SelectCommand = New OleDb.OleDbCommand(mCmd, myConn, myTr)
            Case 1
                myAdapter = New SqlClient.SqlDataAdapter
                myAdapter.SelectCommand = New SqlClient.SqlCommand(mCmd, myConn, myTr)
            Case 2
                myAdapter = New MySqlDataAdapter
                myAdapter.SelectCommand = New MySqlCommand(mCmd, myConn, myTr)
        End Select
        myDs = New DataSet
        myAdapter.Fill(myDs, "Recvdetail")
        ' A receipt with no detail rows leaves every stock table untouched.
        If myDs.Tables("Recvdetail").Rows.Count = 0 Then
            Exit Sub
        End If

        ' These working values are set to zero once, before the loop, not once per item.
        mCost = 0 : mSumCost = 0 : mQty = 0 : mQty2 = 0 : mTotalQty = 0 : mTotalAmt = 0
        Try
            For I = 0 To myDs.Tables("Recvdetail").Rows.Count - 1                        'for each item under docno
                ' Only rows whose Cuttype is "Y" changed stock when received, so only those are
                ' reversed here. Any other value skips the row, with no change to Stocktotal or
                ' Stocklocation. Both existence flags are reset for each row, so one item's lookup
                ' never decides whether the next item is updated or inserted.
                If myDs.Tables("Recvdetail").Rows(I).Item("Cuttype") = "Y" Then
                    bolStockTotal = False : bolStocklocation = False

                    'check stocklocation
                    mCmd = "Select * From Stocklocation Where Stcode = '" & myDs.Tables("Recvdetail").Rows(I).Item("Stcode") & "' And "
                    ' This lookup uses the detail row's own Locationcode. Its quantity is used
                    ' only by the no-serial branch further down. The serial and lot branches look
                    ' up their own locations again.
                    mCmd = mCmd & "Locationcode = '" & myDs.Tables("Recvdetail").Rows(I).Item("Locationcode") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mCmd
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = (.ExecuteReader)
                    End With
                    ' Only the first matching row is read. A NULL Stcode is treated the same as no
                    ' row: the quantity stays 0 and the flag stays False, so an insert follows
                    ' instead of an update.
                    mySqldr.Read()
                    mQty = 0
                    ' Each reader is closed right after its one row is read. Another command can
                    ' run on the same connection only after the reader is closed.
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("Stcode")) = False Then
                            mQty = mySqldr.Item("Quan")
                            bolStocklocation = True
                        End If
                    End If
                    mySqldr.Close()

                    'check stocktotal
                    mCmd = "Select * From Stocktotal Where Stcode = '" & myDs.Tables("Recvdetail").Rows(I).Item("Stcode") & "' "
                    ' Stocktotal is looked up by Stcode alone. The stock-wide quantity and value
                    ' therefore cover every location, and the receipt is taken out of that
                    ' combined figure.
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mCmd
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = (.ExecuteReader)
                    End With
                    mySqldr.Read()
                    ' When no total row exists, both figures stay 0, so the quantity computed
                    ' below goes negative by the received Stquan.
                    mTotalQty = 0 : mTotalAmt = 0
                    If mySqldr.HasRows = True Then
                        If IsDBNull(mySqldr.Item("Stcode")) = False Then
                            mTotalQty = mySqldr.Item("Totalquan")
                            mTotalAmt = mySqldr.Item("Sumcost")
                            bolStockTotal = True
                        End If
                    End If
                    mySqldr.Close()

                    'calculate cost
                    If myDs.Tables("Recvdetail").Rows(I).Item("Costtype") = "1" Then
                        ' Costtype "1" keeps the unit cost stored on the receipt line and revalues
                        ' the remaining quantity at it. Example: Totalquan 50, Stquan 20 and Cost
                        ' 10 give a quantity of 30 and a Sumcost of 300.
                        mCost = myDs.Tables("Recvdetail").Rows(I).Item("Cost")
                        mQty2 = mTotalQty - myDs.Tables("Recvdetail").Rows(I).Item("Stquan")
                        mSumCost = mCost * mQty2
                    End If
                    ' Costtype "2" takes the line's Sumcost out of the stock value and averages
                    ' over what remains. Example: Sumcost total 1000 less 400, over quantity 50
                    ' less 20, gives 600 over 30, a cost of 20.
                    If myDs.Tables("Recvdetail").Rows(I).Item("Costtype") = "2" Then
                        mSumCost = mTotalAmt - myDs.Tables("Recvdetail").Rows(I).Item("Sumcost")
                        mQty2 = mTotalQty - myDs.Tables("Recvdetail").Rows(I).Item("Stquan")
                        ' When the receipt held the whole quantity, the remaining quantity is 0.
                        ' The cost is then set to 0 so the division never runs.
                        If mQty2 = 0 Then
                            mCost = 0
                        Else
                            mCost = mSumCost / mQty2
                        End If
                    End If
                    ' Costtype "3" clears both the value and the unit cost, while the quantity is
                    ' still reduced by Stquan.
                    If myDs.Tables("Recvdetail").Rows(I).Item("Costtype") = "3" Then
                        mSumCost = 0
                        mQty2 = mTotalQty - myDs.Tables("Recvdetail").Rows(I).Item("Stquan")
                        mCost = 0
                    End If
                    If myDs.Tables("Recvdetail").Rows(I).Item("Costtype") = "4" Then
                        ' Costtype "4" follows the same average as type "2", but it subtracts the
                        ' line's Amount instead of its Sumcost. Example: a total of 1000 with
                        ' Amount 250, over quantity 40 less 15, gives 750 over 25, a cost of 30.
                        mSumCost = mTotalAmt - myDs.Tables("Recvdetail").Rows(I).Item("Amount")
                        mQty2 = mTotalQty - myDs.Tables("Recvdetail").Rows(I).Item("Stquan")
                        If mQty2 = 0 Then
                            mCost = 0
                        Else
                            mCost = mSumCost / mQty2
                        End If
                    End If

                    'update stocktotal 
                    If bolStockTotal = True Then
                        ' The Stocktotal row is rewritten for every reversed item, whatever its
                        ' SNType. Only the Stocklocation handling below depends on SNType.
                        mCmd = "Update Stocktotal Set "
                        ' InvariantCulture makes each decimal print with a dot, so the SQL text
                        ' parses the same on any regional setting.
                        mCmd = mCmd & "Totalquan = " & mQty2.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        ' Only the unit cost is rounded, to 2 places. Totalquan and Sumcost are
                        ' written with their full precision.
                        mCmd = mCmd & "Cost = " & Round(mCost, 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        mCmd = mCmd & "Sumcost = " & mSumCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                        mCmd = mCmd & "Where Stcode = '" & myDs.Tables("Recvdetail").Rows(I).Item("Stcode") & "' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mCmd
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    Else
                        ' With no total row, the new row holds the negated receipt. Example:
                        ' Stquan 20 with no prior total inserts a Totalquan of -20, and a Sumcost
                        ' that follows the cost type.
                        mCmd = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                        mCmd = mCmd & " Values ('" & myDs.Tables("Recvdetail").Rows(I).Item("Stcode") & "',"
                        mCmd = mCmd & "" & mQty2.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        mCmd = mCmd & "" & Round(mCost, 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        mCmd = mCmd & "" & mSumCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mCmd
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If

                    ' The no-serial branch changes one location, the detail's Locationcode, by the
                    ' whole Stquan. Example: Quan 50 less Stquan 20 writes 30.
                    If myDs.Tables("Recvdetail").Rows(I).Item("SNType") = "N" Then     'no serial
                        If bolStocklocation = True Then
                            ' The CDec conversion makes the difference a Decimal before it is
                            ' formatted with InvariantCulture.
                            mCmd = "Update Stocklocation Set Quan = " & CDec(mQty - myDs.Tables("Recvdetail").Rows(I).Item("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            mCmd = mCmd & "Where Stcode = '" & myDs.Tables("Recvdetail").Rows(I).Item("Stcode") & "' And "
                            mCmd = mCmd & "Locationcode = '" & myDs.Tables("Recvdetail").Rows(I).Item("Locationcode") & "' "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mCmd
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        Else
                            ' With no location row, a row is inserted holding the negative
                            ' quantity. Example: Stquan 20 inserts a Quan of -20.
                            mCmd = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                            mCmd = mCmd & " Values ('" & myDs.Tables("Recvdetail").Rows(I).Item("Stcode") & "',"
                            mCmd = mCmd & "'" & myDs.Tables("Recvdetail").Rows(I).Item("Locationcode") & "',"
                            mCmd = mCmd & "" & CDec(mQty - myDs.Tables("Recvdetail").Rows(I).Item("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mCmd
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If
                    ElseIf myDs.Tables("Recvdetail").Rows(I).Item("SNType") = "Y" Then     'serial
                        ' Serial items are spread across locations by their RecvSN rows. Grouping
                        ' by SNLocation and counting gives how many units came in at each
                        ' location. Item is added without quotes, as a numeric value.
                        mCmd = "Select  SNLocation,Count(*) As QTY  From RecvSN " &
                            "Where Docno='" & mDocno & "' And Item = " & myDs.Tables("Recvdetail").Rows(I).Item("Item") &
                            " Group By  SNLocation"
                        Select Case myDatabasetype
                            Case 0
                                myAdapter = New OleDb.OleDbDataAdapter
                                myAdapter.SelectCommand = New OleDb.OleDbCommand(mCmd, myConn, myTr)
                            Case 1
                                myAdapter = New SqlClient.SqlDataAdapter
                                myAdapter.SelectCommand = New SqlClient.SqlCommand(mCmd, myConn, myTr)
                            Case 2
                                myAdapter = New MySqlDataAdapter
                                myAdapter.SelectCommand = New MySqlCommand(mCmd, myConn, myTr)
                        End Select

                        ' In this branch the detail's own Locationcode gets no change. Only the
                        ' locations named by the serial rows are reduced.
                        myDs4 = New DataSet
                        myAdapter.Fill(myDs4, "RecvSN")
                        ' If the item has no RecvSN rows, this loop does not run and no location
                        ' is changed, though Stocktotal was already reduced.
                        For J = 0 To myDs4.Tables("RecvSN").Rows.Count - 1
                            bolStocklocation = False
                            mCmd = "Select * From Stocklocation Where Stcode = '" & myDs.Tables("Recvdetail").Rows(I).Item("Stcode") & "' And "
                            mCmd = mCmd & "Locationcode = '" & myDs4.Tables("RecvSN").Rows(J).Item("SNLocation") & "' "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mCmd
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = (.ExecuteReader)
                            End With
                            mySqldr.Read()
                            mQty = 0
                            If mySqldr.HasRows = True Then
                                If IsDBNull(mySqldr.Item("Stcode")) = False Then
                                    mQty = mySqldr.Item("Quan")
                                    bolStocklocation = True
                                End If
                            End If
                            mySqldr.Close()
                            ' Example: three serials at location A and two at location B reduce A
                            ' by 3 and B by 2. A location with no row is inserted with a quantity
                            ' of -3 or -2.
                            If bolStocklocation = True Then
                                mCmd = "Update Stocklocation Set Quan = " & CDec(mQty - myDs4.Tables("RecvSN").Rows(J).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                mCmd = mCmd & "Where Stcode = '" & myDs.Tables("Recvdetail").Rows(I).Item("Stcode") & "' And "
                                mCmd = mCmd & "Locationcode = '" & myDs4.Tables("RecvSN").Rows(J).Item("SNLocation") & "' "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mCmd
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            Else
                                mCmd = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                                mCmd = mCmd & " Values ('" & myDs.Tables("Recvdetail").Rows(I).Item("Stcode") & "',"
                                mCmd = mCmd & "'" & myDs4.Tables("RecvSN").Rows(J).Item("SNLocation") & "',"
                                mCmd = mCmd & "" & CDec(mQty - myDs4.Tables("RecvSN").Rows(J).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mCmd
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            End If
                        Next
                    ElseIf myDs.Tables("Recvdetail").Rows(I).Item("SNType") = "F" Then     'firifo
                        ' Lot items are reduced per Lotlocation by the summed Lotquan, so two lots
                        ' of 5 and 7 at one location take 12 from it.
                        mCmd = "Select  Lotlocation,Sum(Lotquan) As QTY  From Recvlotno " &
                            "Where Docno='" & mDocno & "' "
                        ' Unlike the serial query, this one also filters on Stcode as well as
                        ' Docno and Item.
                        mCmd = mCmd & "And Stcode = '" & myDs.Tables("Recvdetail").Rows(I).Item("Stcode") & "' "
                        mCmd = mCmd & "And Item = " & myDs.Tables("Recvdetail").Rows(I).Item("Item") & " "
                        mCmd = mCmd & "Group By  Lotlocation Order by Lotlocation"
                        Select Case myDatabasetype
                            Case 0
                                myAdapter = New OleDb.OleDbDataAdapter
                                myAdapter.SelectCommand = New OleDb.OleDbCommand(mCmd, myConn, myTr)
                            Case 1
                                myAdapter = New SqlClient.SqlDataAdapter
                                myAdapter.SelectCommand = New SqlClient.SqlCommand(mCmd, myConn, myTr)
                            Case 2
                                myAdapter = New MySqlDataAdapter
                                myAdapter.SelectCommand = New MySqlCommand(mCmd, myConn, myTr)
                        End Select

                        myDs2 = New DataSet
                        myAdapter.Fill(myDs2, "Recvlotno")
                        ' Each lot location gets the same lookup, update or insert pattern as the
                        ' serial branch. The flag is reset at the start so an earlier location's
                        ' result is not carried over.
                        For K = 0 To myDs2.Tables("Recvlotno").Rows.Count - 1
                            bolStocklocation = False
                            mCmd = "Select * From Stocklocation Where Stcode = '" & myDs.Tables("Recvdetail").Rows(I).Item("Stcode") & "' And "
                            mCmd = mCmd & "Locationcode = '" & myDs2.Tables("Recvlotno").Rows(K).Item("Lotlocation") & "' "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mCmd
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = (.ExecuteReader)
                            End With
                            mySqldr.Read()
                            mQty = 0
                            If mySqldr.HasRows = True Then
                                If IsDBNull(mySqldr.Item("Stcode")) = False Then
                                    mQty = mySqldr.Item("Quan")
                                    bolStocklocation = True
                                End If
                            End If
                            mySqldr.Close()
                            If bolStocklocation = True Then
                                ' The new quantity is the location's current Quan less the summed
                                ' lot quantity. With no matching row it is inserted as the negated
                                ' sum.
                                mCmd = "Update Stocklocation Set Quan = " & CDec(mQty - myDs2.Tables("Recvlotno").Rows(K).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                mCmd = mCmd & "Where Stcode = '" & myDs.Tables("Recvdetail").Rows(I).Item("Stcode") & "' And "
                                mCmd = mCmd & "Locationcode = '" & myDs2.Tables("Recvlotno").Rows(K).Item("Lotlocation") & "' "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mCmd
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            Else
                                mCmd = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                                mCmd = mCmd & " Values ('" & myDs.Tables("Recvdetail").Rows(I).Item("Stcode") & "',"
                                mCmd = mCmd & "'" & myDs2.Tables("Recvlotno").Rows(K).Item("Lotlocation") & "',"
                                mCmd = mCmd & "" & CDec(mQty - myDs2.Tables("Recvlotno").Rows(K).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mCmd
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            End If
                        Next
                    End If
                End If
            Next I
        Catch ex As Exception
            ' The error is passed up: the caller shows it and rolls myTr back instead of committing.
            ' An open reader would make that rollback fail, so it is closed first.
            If mySqldr IsNot Nothing AndAlso Not mySqldr.IsClosed Then mySqldr.Close()
            Throw
        End Try

    End Sub

End Class
