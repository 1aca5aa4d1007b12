Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient

Partial Public Class Frm_recv
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Posts the stock effect of one receiving document inside the caller's transaction myTr. For
    ''' each detail row marked Cuttype "Y" it recomputes the item's Stocktotal row (quantity, unit
    ''' cost, total cost). It then raises Stocklocation quantities, either at the row's own location
    ''' or, for serial- or lot-tracked rows, at each location listed in RecvSN or Recvlotno. It
    ''' returns early, writing nothing, when myCalcStockTotal is "N", the document number is blank,
    ''' or the document has no detail rows.
    ''' </summary>
    Private Sub AddStockTotal(ByVal mDocno As String, ByVal myTr As Object)
        Dim mDs As DataSet
        Dim mNewCost As Decimal
        Dim mTotalQuan As Decimal
        Dim mLocationQuan As Decimal
        Dim moldcost As Decimal
        Dim moldetQuan As Decimal
        Dim mSumAmount As Decimal
        Dim mSQL As String
        Dim i As Integer
        ' Set for each cut-stock row by the lookups below; True means an existing row was found,
        ' so the later write is an Update rather than an Insert.
        Dim mIsStockTotal As Boolean
        Dim mIsStockLocation As Boolean

        ' If check is Calculate stocktotal invpr
        If myCalcStockTotal = "N" Then
            Exit Sub
        End If

        ' Trim is used only for this test; the untrimmed value is what goes into the queries.
        If Trim(mDocno).Length = 0 Then
            Exit Sub
        End If
        ' Doubling each single quote turns a number such as A'1 into A''1, so it stays one literal
        ' inside Docno='...'; the same escaped value is reused in the RecvSN and Recvlotno
        ' queries.
        mDocno = mDocno.Replace("'", "''")

        'Get details
        mSQL = ""
        ' Ordering by Item posts rows in line order, so when one Stcode appears on several lines,
        ' each later line reads the Stocktotal values the earlier one wrote in the same
        ' transaction.
        mSQL = "Select * From Recvdetail Where Docno='" & mDocno & "' Order By Item"

        ' The adapter and command classes follow the configured database type, but the SQL text is
        ' the same for all three.
        If myDatabasetype = DbType.MsAccess Then
            myAdapter = New OleDbDataAdapter
            myAdapter.SelectCommand = New OleDbCommand(mSQL, myConn, myTr)
        ElseIf myDatabasetype = DbType.MsSql Then
            myAdapter = New SqlDataAdapter
            myAdapter.SelectCommand = New SqlCommand(mSQL, myConn, myTr)
        ElseIf myDatabasetype = DbType.MySql Then
            myAdapter = New MySqlDataAdapter
            myAdapter.SelectCommand = New MySqlCommand(mSQL, myConn, myTr)
        End If

        mDs = New DataSet
        ' Fill loads all detail rows at once, so the loop below can reuse myCmd and mySqldr for
        ' its own statements without disturbing this result.
        myAdapter.Fill(mDs, "Recvdetail")


        If mDs.Tables("Recvdetail").Rows.Count = 0 Then
            Exit Sub
        End If

        ' These zeros matter only for the first row, because the loop never resets mNewCost,
        ' mTotalQuan or mSumAmount. A row whose Costtype is not 1 to 4 therefore writes the values
        ' left by the previous cut-stock row, or zeros if it is the first.
        mNewCost = 0
        mTotalQuan = 0
        mLocationQuan = 0
        mSumAmount = 0
        moldcost = 0
        moldetQuan = 0

        Try
            ' Only rows with Cuttype "Y" change stock; every other row is skipped.
            For i = 0 To mDs.Tables("Recvdetail").Rows.Count - 1


                'Check cutstock itemcode by invcode
                If mDs.Tables("Recvdetail").Rows(i).Item("Cuttype") = "Y" Then
                    ' Both flags are cleared for each row, so an item with no stock row is not
                    ' taken as found because of an earlier line.
                    mIsStockLocation = False
                    mIsStockTotal = False
                    'Check StockLocation
                    mSQL = "Select * From Stocklocation Where Stcode = '" & mDs.Tables("Recvdetail").Rows(i).Item("Stcode") & "' And "
                    mSQL = mSQL & "Locationcode = '" & mDs.Tables("Recvdetail").Rows(i).Item("Locationcode") & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        .Transaction = myTr
                        ' Each reader is closed after one Read, before myCmd runs its next
                        ' statement on the same connection and transaction.
                        mySqldr = .ExecuteReader
                    End With

                    ' Only the first matching row is used. On an empty result HasRows is False, so
                    ' the quantity stays zero and the flag stays False.
                    mySqldr.Read()
                    mLocationQuan = 0
                    If mySqldr.HasRows = True Then
                        ' A row whose Stcode is NULL is treated as absent, which leads to an
                        ' Insert later.
                        If Not IsDBNull(mySqldr.Item("Stcode")) Then
                            mLocationQuan = mySqldr.Item("Quan")
                            mIsStockLocation = True
                        End If
                    End If
                    mySqldr.Close()

                    'Check Stocktotal 
                    mSQL = "Select * From Stocktotal Where Stcode = '" & mDs.Tables("Recvdetail").Rows(i).Item("Stcode") & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    ' Old quantity and total cost default to zero for an item with no Stocktotal
                    ' row, so the formulas below treat it as starting from empty stock.
                    moldetQuan = 0
                    moldcost = 0
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Stcode")) Then
                            moldetQuan = mySqldr.Item("Totalquan")
                            moldcost = mySqldr.Item("Sumcost")
                            mIsStockTotal = True
                        End If
                    End If
                    mySqldr.Close()
                    'end check Stocktotal


                    If mDs.Tables("Recvdetail").Rows(i).Item("Costtype") = "1" Then
                        mNewCost = mDs.Tables("Recvdetail").Rows(i).Item("Cost")
                        mTotalQuan = moldetQuan + mDs.Tables("Recvdetail").Rows(i).Item("Stquan")
                        mSumAmount = mNewCost * mTotalQuan
                    End If

                    ' Costtype "2" keeps a running average. Old Sumcost 100 for 10 units plus a
                    ' line Sumcost of 80 for 5 units gives 180 over 15, so the cost is 12. If the
                    ' combined quantity is zero, the cost stays 0 and no division happens.
                    If mDs.Tables("Recvdetail").Rows(i).Item("Costtype") = "2" Then
                        mNewCost = 0
                        mSumAmount = moldcost + mDs.Tables("Recvdetail").Rows(i).Item("Sumcost")
                        mTotalQuan = moldetQuan + mDs.Tables("Recvdetail").Rows(i).Item("Stquan")

                        If mTotalQuan <> 0 Then
                            mNewCost = mSumAmount / mTotalQuan
                        End If

                    End If

                    ' Costtype "3" only adds quantity; cost and Sumcost are written as 0,
                    ' discarding any earlier value.
                    If mDs.Tables("Recvdetail").Rows(i).Item("Costtype") = "3" Then
                        mSumAmount = 0
                        mTotalQuan = moldetQuan + mDs.Tables("Recvdetail").Rows(i).Item("Stquan")
                        mNewCost = 0
                    End If

                    ' Costtype "4" averages like type 2 but adds the line's Amount instead of its
                    ' Sumcost: old 100 for 10 units plus Amount 50 for 5 units gives 150 / 15 =
                    ' 10.
                    If mDs.Tables("Recvdetail").Rows(i).Item("Costtype") = "4" Then
                        mNewCost = 0
                        mSumAmount = moldcost + mDs.Tables("Recvdetail").Rows(i).Item("Amount")
                        mTotalQuan = moldetQuan + mDs.Tables("Recvdetail").Rows(i).Item("Stquan")
                        If mTotalQuan <> 0 Then
                            mNewCost = mSumAmount / mTotalQuan
                        End If

                    End If

                    'Update Stocktotal
                    If mIsStockTotal = True Then
                        mSQL = "Update Stocktotal Set "
                        ' InvariantCulture fixes the decimal separator to a point, so a locale
                        ' that uses commas cannot split one number into two SQL values.
                        mSQL = mSQL & "Totalquan = " & mTotalQuan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        ' Only the unit cost is rounded to two places; Totalquan and Sumcost keep
                        ' full precision, so Cost × Totalquan can differ slightly from Sumcost.
                        mSQL = mSQL & "Cost = " & Math.Round(mNewCost, 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        mSQL = mSQL & "Sumcost = " & mSumAmount.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                        mSQL = mSQL & "Where Stcode = '" & mDs.Tables("Recvdetail").Rows(i).Item("Stcode") & "' "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSQL
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    Else
                        ' With no prior row, the old quantity and cost were zero, so the new row
                        ' holds only this line's quantity and cost.
                        mSQL = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                        mSQL = mSQL & " Values ('" & mDs.Tables("Recvdetail").Rows(i).Item("Stcode") & "',"
                        mSQL = mSQL & "" & mTotalQuan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        mSQL = mSQL & "" & Math.Round(mNewCost, 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        mSQL = mSQL & "" & mSumAmount.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSQL
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With

                    End If


                    ' SNType decides where the received quantity lands. "N" puts the line's whole
                    ' Stquan at its own Locationcode, while "Y" and "F" spread it over serial or
                    ' lot locations. Any other value leaves Stocklocation unchanged, although
                    ' Stocktotal has already been updated.
                    If mDs.Tables("Recvdetail").Rows(i).Item("SNType") = "N" Then
                        'Save StockLocation
                        If mIsStockLocation = True Then
                            ' Adds to the quantity read earlier: 7 at the location plus a Stquan
                            ' of 3 writes 10.
                            mSQL = "Update Stocklocation Set Quan = " & CDec(mLocationQuan + mDs.Tables("Recvdetail").Rows(i).Item("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            mSQL = mSQL & "Where Stcode = '" & mDs.Tables("Recvdetail").Rows(i).Item("Stcode") & "' And "
                            mSQL = mSQL & "Locationcode = '" & mDs.Tables("Recvdetail").Rows(i).Item("Locationcode") & "' "

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSQL
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        Else
                            mSQL = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                            mSQL = mSQL & " Values ('" & mDs.Tables("Recvdetail").Rows(i).Item("Stcode") & "',"
                            mSQL = mSQL & "'" & mDs.Tables("Recvdetail").Rows(i).Item("Locationcode") & "',"
                            ' mLocationQuan is zero here because no row was found, so the inserted
                            ' quantity equals Stquan.
                            mSQL = mSQL & "" & CDec(mLocationQuan + mDs.Tables("Recvdetail").Rows(i).Item("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSQL
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With

                        End If
                        'End Save StockLocation

                    ElseIf mDs.Tables("Recvdetail").Rows(i).Item("SNType") = "Y" Then
                        Dim mDs1 As DataSet
                        Dim m As Integer


                        'Save StockLocation
                        mSQL = "Select  SNLocation,Count(*) As QTY  From RecvSN Where Docno='" & mDocno & "' "
                        ' Item is concatenated unquoted, as a number.
                        mSQL = mSQL & "And Item = " & mDs.Tables("Recvdetail").Rows(i).Item("Item") & " "
                        mSQL = mSQL & "Group By  SNLocation  Order by SNLocation "

                        If myDatabasetype = DbType.MsAccess Then
                            myAdapter = New OleDbDataAdapter
                            myAdapter.SelectCommand = New OleDbCommand(mSQL, myConn, myTr)
                        ElseIf myDatabasetype = DbType.MsSql Then
                            myAdapter = New SqlDataAdapter
                            myAdapter.SelectCommand = New SqlCommand(mSQL, myConn, myTr)
                        ElseIf myDatabasetype = DbType.MySql Then
                            myAdapter = New MySqlDataAdapter
                            myAdapter.SelectCommand = New MySqlCommand(mSQL, myConn, myTr)
                        End If

                        mDs1 = New DataSet
                        myAdapter.Fill(mDs1, "RecvSN")

                        ' The Stocklocation lookup is repeated for each serial location, because
                        ' these can differ from the detail row's Locationcode checked earlier. An
                        ' empty RecvSN result changes no location.
                        For m = 0 To mDs1.Tables("RecvSN").Rows.Count - 1
                            ' Cleared so the result for the previous location does not carry over
                            ' to this one.
                            mIsStockLocation = False
                            mSQL = "Select * From Stocklocation Where Stcode = '" & mDs.Tables("Recvdetail").Rows(i).Item("Stcode") & "' And "
                            mSQL = mSQL & "Locationcode = '" & mDs1.Tables("RecvSN").Rows(m).Item("SNLocation") & "' "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSQL
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With

                            mySqldr.Read()
                            mLocationQuan = 0
                            If mySqldr.HasRows = True Then
                                If Not IsDBNull(mySqldr.Item("Stcode")) Then
                                    mLocationQuan = mySqldr.Item("Quan")
                                    mIsStockLocation = True
                                End If
                            End If
                            mySqldr.Close()

                            If mIsStockLocation = True Then
                                ' Adds this location's serial count to its existing quantity.
                                mSQL = "Update Stocklocation Set Quan = " & CDec(mLocationQuan + mDs1.Tables("RecvSN").Rows(m).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                mSQL = mSQL & "Where Stcode = '" & mDs.Tables("Recvdetail").Rows(i).Item("Stcode") & "' And "
                                mSQL = mSQL & "Locationcode = '" & mDs1.Tables("RecvSN").Rows(m).Item("SNLocation") & "' "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mSQL
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            Else
                                mSQL = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                                mSQL = mSQL & " Values ('" & mDs.Tables("Recvdetail").Rows(i).Item("Stcode") & "',"
                                mSQL = mSQL & "'" & mDs1.Tables("RecvSN").Rows(m).Item("SNLocation") & "',"
                                ' The new row holds only the count, since nothing was recorded at
                                ' this location before.
                                mSQL = mSQL & "" & CDec(mDs1.Tables("RecvSN").Rows(m).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mSQL
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With

                            End If

                        Next
                        'End Save StockLocation

                    ElseIf mDs.Tables("Recvdetail").Rows(i).Item("SNType") = "F" Then
                        Dim mDs1 As DataSet
                        Dim m As Integer


                        'Save StockLocation
                        mSQL = "Select  Lotlocation,Sum(Lotquan) As QTY  From Recvlotno Where Docno='" & mDocno & "' "
                        mSQL = mSQL & "And Stcode = '" & mDs.Tables("Recvdetail").Rows(i).Item("Stcode") & "' "
                        mSQL = mSQL & "And Item = " & mDs.Tables("Recvdetail").Rows(i).Item("Item") & " "
                        mSQL = mSQL & "Group By  Lotlocation Order by Lotlocation"

                        If myDatabasetype = DbType.MsAccess Then
                            myAdapter = New OleDbDataAdapter
                            myAdapter.SelectCommand = New OleDbCommand(mSQL, myConn, myTr)
                        ElseIf myDatabasetype = DbType.MsSql Then
                            myAdapter = New SqlDataAdapter
                            myAdapter.SelectCommand = New SqlCommand(mSQL, myConn, myTr)
                        ElseIf myDatabasetype = DbType.MySql Then
                            myAdapter = New MySqlDataAdapter
                            myAdapter.SelectCommand = New MySqlCommand(mSQL, myConn, myTr)
                        End If

                        mDs1 = New DataSet
                        myAdapter.Fill(mDs1, "Recvlotno")
                        ' Each lot location goes through the same read, then update or insert,
                        ' steps as in the serial branch.
                        For m = 0 To mDs1.Tables("Recvlotno").Rows.Count - 1
                            ' Cleared so the result for the previous location does not carry over
                            ' to this one.
                            mIsStockLocation = False

                            mSQL = "Select * From Stocklocation Where Stcode = '" & mDs.Tables("Recvdetail").Rows(i).Item("Stcode") & "' And "
                            mSQL = mSQL & "Locationcode = '" & mDs1.Tables("Recvlotno").Rows(m).Item("Lotlocation") & "' "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSQL
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With

                            mySqldr.Read()
                            mLocationQuan = 0
                            If mySqldr.HasRows = True Then
                                If Not IsDBNull(mySqldr.Item("Stcode")) Then
                                    mLocationQuan = mySqldr.Item("Quan")
                                    mIsStockLocation = True
                                End If
                            End If
                            mySqldr.Close()

                            If mIsStockLocation = True Then
                                ' Adds this location's lot total to its existing quantity.
                                mSQL = "Update Stocklocation Set Quan = " & CDec(mLocationQuan + mDs1.Tables("Recvlotno").Rows(m).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                mSQL = mSQL & "Where Stcode = '" & mDs.Tables("Recvdetail").Rows(i).Item("Stcode") & "' And "
                                mSQL = mSQL & "Locationcode = '" & mDs1.Tables("Recvlotno").Rows(m).Item("Lotlocation") & "' "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mSQL
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            Else
                                mSQL = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                                mSQL = mSQL & " Values ('" & mDs.Tables("Recvdetail").Rows(i).Item("Stcode") & "',"
                                mSQL = mSQL & "'" & mDs1.Tables("Recvlotno").Rows(m).Item("Lotlocation") & "',"
                                ' The inserted row starts at the lot total, as nothing was held at
                                ' this location before.
                                mSQL = mSQL & "" & CDec(mDs1.Tables("Recvlotno").Rows(m).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mSQL
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With

                            End If

                        Next
                        'End Save StockLocation

                    End If

                End If

            Next


        Catch ex As Exception
            ' The error is passed up: the caller shows it and rolls myTr back instead of committing.
            ' An open reader would make that rollback fail, so it is closed first.
            If mySqldr IsNot Nothing AndAlso Not mySqldr.IsClosed Then mySqldr.Close()
            ' Throw with no argument rethrows the original exception with its stack trace intact.
            Throw
        End Try


    End Sub

End Class
