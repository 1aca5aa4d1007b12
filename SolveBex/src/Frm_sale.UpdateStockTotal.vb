Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Partial Public Class Frm_sale
    Inherits Form

    ''' <summary>
    ''' Applies one saved sale document to the running stock tables: Stocktotal per item, and
    ''' Stocklocation per item and location. It works inside the caller's open connection and
    ''' transaction myTr. mChk "CUT" subtracts each line's quantity from stock, and any other value
    ''' adds it back, so the same pass can also undo a sale. Every command is bound to myConn and
    ''' myTr, so nothing is kept unless the caller commits. The shared myCmd, myAdapter and mySqldr
    ''' are overwritten along the way.
    ''' </summary>
    Private Sub UpdateStockTotal(ByVal mDocno As String, ByVal mChk As String, ByVal myTr As Object)
        ' With running stock totals turned off ("N"), the method writes nothing. ShowStcount uses
        ' the same setting to choose CheckQuanInStock over the Total variants.
        If myModule.myCalcStockTotal = "N" Then
            Exit Sub
        End If
        ' A blank document number ends the call before any query is built.
        If Trim(mDocno).Length = 0 Then Exit Sub
        ' Single quotes are doubled because the document number is joined into quoted SQL literals
        ' in the detail, SaleSN and Salelotno queries; for example O'K becomes O''K.
        mDocno = mDocno.Replace("'", "''")
        Dim mTotalcost As Decimal
        Dim mBalTotalcost As Decimal
        Dim mLocationTotal As Decimal
        Dim mTotalQuan As Decimal
        Dim mCost As Decimal
        Dim mBalQuan As Decimal
        Dim mSelect As String
        Dim I As Integer
        Dim iFound As Boolean
        Dim iFound_Total As Boolean
        Dim ds As DataSet
        Dim J As Integer
        Dim ds1 As DataSet
        Dim K As Integer
        mSelect = ""
        ' Lines are read in Item order. When several lines share an item, its stock rows are
        ' updated in that order, and each line reads the value the previous line wrote in the same
        ' transaction.
        mSelect = "Select * From Saledetail Where Docno='" & mDocno & "' Order By Item"
        ' The adapter type must match the connection type held in myConn. A myDatabasetype outside
        ' 0 to 2 leaves the previous shared adapter in place.
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myAdapter = New OleDb.OleDbDataAdapter
                myModule.myAdapter.SelectCommand = New OleDb.OleDbCommand(mSelect, myConn, myTr)
            Case 1
                myModule.myAdapter = New SqlClient.SqlDataAdapter
                myModule.myAdapter.SelectCommand = New SqlClient.SqlCommand(mSelect, myConn, myTr)
            Case 2
                myModule.myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                myModule.myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSelect, myConn, myTr)
        End Select
        ds = New DataSet
        ' Fill runs outside the Try below, so a failure here goes straight to the caller without
        ' the reader cleanup in Catch.
        myAdapter.Fill(ds, "Saledetail")
        ' A document with no detail rows changes no stock.
        If ds.Tables("Saledetail").Rows.Count = 0 Then
            Exit Sub
        End If
        ' These running values are set once for the whole document, not once per line. Each
        ' Costtype branch below overwrites only the ones it uses.
        mTotalcost = 0
        mBalTotalcost = 0
        mLocationTotal = 0
        mTotalQuan = 0
        mCost = 0
        mBalQuan = 0
        Try
            ' Each line does its own reads of current stock. Apart from what the loop has already
            ' written to the database, only the cost and balance variables can pass from one line
            ' to the next.
            For I = 0 To ds.Tables("Saledetail").Rows.Count - 1
                ' Only lines whose Cuttype is "Y" move stock; all other lines are skipped
                ' entirely.
                If ds.Tables("Saledetail").Rows(I).Item("Cuttype") = "Y" Then
                    iFound = False
                    iFound_Total = False
                    ' Look up the item's current quantity at the line's own location. Only the
                    ' SNType "N" branch uses this result; the "Y" and "F" branches re-read each
                    ' serial or lot location.
                    mSelect = "Select * From Stocklocation Where Stcode = '" & ds.Tables("Saledetail").Rows(I)("Stcode") & "' And "
                    mSelect = mSelect & "Locationcode = '" & ds.Tables("Saledetail").Rows(I).Item("Locationcode") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSelect
                        .Connection = myConn
                        .Transaction = myTr
                    End With
                    ' The reader is closed before the next command runs because every command here
                    ' shares the one connection myConn.
                    mySqldr = myCmd.ExecuteReader
                    With mySqldr
                        mLocationTotal = 0
                        ' Read moves to the first row, and HasRows tells whether any row matched;
                        ' only that first row is used. With no row, mLocationTotal stays 0 and
                        ' iFound stays False, which later chooses an Insert over an Update.
                        .Read()
                        If .HasRows = True Then
                            ' A row whose Stcode is null also counts as not found.
                            If IsDBNull(.Item("Stcode")) = False Then
                                mLocationTotal = .Item("Quan")
                                iFound = True
                            End If
                        Else
                        End If
                    End With
                    mySqldr.Close()
                    '--------------------------------------------------------------------
                    mSelect = "Select * From Stocktotal Where Stcode = '" & ds.Tables("Saledetail").Rows(I)("Stcode") & "' "
                    ' Read the item's overall stock. Totalquan and Sumcost are reset to 0 first,
                    ' so a missing Stocktotal row starts from zero and is inserted later.
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSelect
                        .Connection = myConn
                        .Transaction = myTr
                    End With
                    mySqldr = myCmd.ExecuteReader
                    With mySqldr
                        mTotalQuan = 0
                        mTotalcost = 0
                        .Read()
                        If .HasRows = True Then
                            If IsDBNull(.Item("Stcode")) = False Then
                                ' Totalquan and Sumcost are assigned straight from the row, so a
                                ' null in either throws and reaches the Catch.
                                mTotalQuan = .Item("Totalquan")
                                mTotalcost = .Item("Sumcost")
                                iFound_Total = True
                            Else
                            End If
                        Else
                        End If
                    End With
                    mySqldr.Close()
                    ' Costtype "1" and "2" are handled the same way: the line's own Cost is kept
                    ' as the unit cost, and the new total cost is that cost times the new balance.
                    ' For example, Totalquan 100, Stquan 36 and Cost 5 under CUT give a balance of
                    ' 64 and Sumcost 320.
                    If ds.Tables("Saledetail").Rows(I).Item("Costtype") = "1" Then
                        mCost = ds.Tables("Saledetail").Rows(I).Item("Cost")
                        If mChk = "CUT" Then
                            mBalQuan = mTotalQuan - (ds.Tables("Saledetail").Rows(I).Item("Stquan"))
                        Else
                            mBalQuan = mTotalQuan + ds.Tables("Saledetail").Rows(I).Item("Stquan")
                        End If
                        mBalTotalcost = mCost * mBalQuan
                    End If
                    If ds.Tables("Saledetail").Rows(I).Item("Costtype") = "2" Then
                        mCost = ds.Tables("Saledetail").Rows(I).Item("Cost")
                        If mChk = "CUT" Then
                            mBalQuan = mTotalQuan - (ds.Tables("Saledetail").Rows(I).Item("Stquan"))
                        Else
                            mBalQuan = mTotalQuan + ds.Tables("Saledetail").Rows(I).Item("Stquan")
                        End If
                        mBalTotalcost = mCost * mBalQuan
                    End If
                    ' Costtype "3" keeps no cost: unit cost and total cost are written as 0, and
                    ' only the quantity moves.
                    If ds.Tables("Saledetail").Rows(I).Item("Costtype") = "3" Then
                        mBalTotalcost = 0
                        mCost = 0
                        If mChk = "CUT" Then
                            mBalQuan = mTotalQuan - (ds.Tables("Saledetail").Rows(I).Item("Stquan"))
                        Else
                            mBalQuan = mTotalQuan + ds.Tables("Saledetail").Rows(I).Item("Stquan")
                        End If
                    End If
                    ' Costtype "4" keeps an average cost. The line's Sumcost is taken off, or
                    ' added back to, the item's Sumcost, and the new unit cost is the remaining
                    ' cost over the remaining quantity. For example, Sumcost 1000 and Totalquan
                    ' 100, less a line with Sumcost 180 and Stquan 36, leave 820 over 64, a unit
                    ' cost of 12.8125.
                    If ds.Tables("Saledetail").Rows(I).Item("Costtype") = "4" Then
                        mCost = 0
                        If mChk = "CUT" Then
                            mBalTotalcost = mTotalcost - ds.Tables("Saledetail").Rows(I).Item("Sumcost")
                            mBalQuan = mTotalQuan - (ds.Tables("Saledetail").Rows(I).Item("Stquan"))
                        Else
                            ' Adding back restores both quantity and cost. A CUT followed by a
                            ' reversal of the same document returns Totalquan and Sumcost to their
                            ' earlier values if nothing else changed them in between.
                            mBalTotalcost = mTotalcost + ds.Tables("Saledetail").Rows(I).Item("Sumcost")
                            mBalQuan = mTotalQuan + (ds.Tables("Saledetail").Rows(I).Item("Stquan"))
                        End If
                        ' A balance of exactly 0 skips the division, so mCost stays 0 while
                        ' mBalTotalcost keeps whatever cost remains.
                        If mBalQuan <> 0 Then
                            mCost = mBalTotalcost / mBalQuan
                        End If
                    End If
                    ' SNType decides how location stock moves: "N" by the line's single location,
                    ' "Y" by serial-number locations, "F" by lot locations. Any other SNType
                    ' writes nothing for this line, even though its stock was read. With a
                    ' Costtype outside "1" to "4", the values written are those left by the
                    ' previous processed line, or 0 for the first.
                    If ds.Tables("Saledetail").Rows(I).Item("SNType") = "N" Then
                        '------------------Total------
                        If iFound_Total = True Then
                            mSelect = "Update Stocktotal Set "
                            ' Numbers use the invariant culture so the decimal separator in the
                            ' SQL text is always a point, for example 12.8125 rather than 12,8125
                            ' under a comma-decimal locale.
                            mSelect = mSelect & "Totalquan = " & mBalQuan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mSelect = mSelect & "Cost = " & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mSelect = mSelect & "Sumcost = " & mBalTotalcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            mSelect = mSelect & "Where Stcode = '" & ds.Tables("Saledetail").Rows(I)("Stcode") & "' "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSelect
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        Else
                            ' With no Stocktotal row for the item, one is created from a starting
                            ' quantity of 0. Under CUT, selling 36 of an item with no row inserts
                            ' Totalquan -36.
                            mSelect = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                            mSelect = mSelect & " Values ('" & ds.Tables("Saledetail").Rows(I).Item("Stcode") & "',"
                            mSelect = mSelect & "" & mBalQuan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mSelect = mSelect & "" & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mSelect = mSelect & "" & mBalTotalcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSelect
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If
                        '------------------Location------
                        If iFound = True Then
                            ' The location quantity moves by Stquan, the stock-unit quantity, the
                            ' same figure used for the total above.
                            mSelect = "Update Stocklocation "
                            If mChk = "CUT" Then
                                mSelect = mSelect & "Set Quan = " & CDec(mLocationTotal - ds.Tables("Saledetail").Rows(I).Item("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            Else
                                mSelect = mSelect & "Set Quan = " & CDec(mLocationTotal + ds.Tables("Saledetail").Rows(I).Item("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            End If
                            mSelect = mSelect & "Where Stcode = '" & ds.Tables("Saledetail").Rows(I).Item("Stcode") & "' And "
                            mSelect = mSelect & "Locationcode = '" & ds.Tables("Saledetail").Rows(I).Item("Locationcode") & "' "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSelect
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        Else
                            ' A missing location row is created from a starting quantity of 0, so
                            ' under CUT it gets the negative of Stquan.
                            mSelect = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                            mSelect = mSelect & " Values ('" & ds.Tables("Saledetail").Rows(I).Item("Stcode") & "',"
                            mSelect = mSelect & "'" & ds.Tables("Saledetail").Rows(I).Item("Locationcode") & "',"
                            If mChk = "CUT" Then
                                mSelect = mSelect & "" & CDec(mLocationTotal - (ds.Tables("Saledetail").Rows(I).Item("Stquan"))).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            Else
                                mSelect = mSelect & "" & CDec(mLocationTotal + ds.Tables("Saledetail").Rows(I).Item("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            End If
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSelect
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If
                    ElseIf ds.Tables("Saledetail").Rows(I).Item("SNType") = "Y" Then
                        '------------------Total------
                        If mChk = "CUT" Then
                            ' Serial-numbered lines move the total by Quan rather than Stquan,
                            ' replacing the balance computed in the Costtype block. Total cost is
                            ' then recomputed as that balance times mCost.
                            mBalQuan = mTotalQuan - (ds.Tables("Saledetail").Rows(I).Item("Quan"))
                        Else
                            mBalQuan = mTotalQuan + (ds.Tables("Saledetail").Rows(I).Item("Quan"))
                        End If
                        If iFound_Total = True Then
                            mSelect = "Update Stocktotal Set "
                            mSelect = mSelect & "Totalquan = " & mBalQuan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mSelect = mSelect & "Cost = " & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            ' For Costtype "4", mCost here is the average worked out from the
                            ' Stquan-based balance above. Sumcost is therefore the Quan-based
                            ' balance times that average.
                            mSelect = mSelect & "Sumcost = " & (mBalQuan * mCost).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            mSelect = mSelect & "Where Stcode = '" & ds.Tables("Saledetail").Rows(I)("Stcode") & "' "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSelect
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        Else
                            mSelect = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                            mSelect = mSelect & " Values ('" & ds.Tables("Saledetail").Rows(I).Item("Stcode") & "',"
                            mSelect = mSelect & "" & mBalQuan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mSelect = mSelect & "" & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mSelect = mSelect & "" & (mBalQuan * mCost).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSelect
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If
                        '-----
                        mSelect = "Select  SNLocation,Count(*) As QTY "
                        ' Count the serial numbers sold on this line for each SNLocation. Each
                        ' count is the quantity to move at that location, so a line whose serials
                        ' sit in two locations updates both.
                        mSelect = mSelect & " From SaleSN Where Docno='" & mDocno & "'"
                        ' Item is appended as a bare number. Stcode is not part of this filter,
                        ' unlike the lot query below.
                        mSelect = mSelect & " And Item = " & ds.Tables("Saledetail").Rows(I)("Item")
                        mSelect = mSelect & " Group By  SNLocation"
                        Select Case myModule.myDatabasetype
                            Case 0
                                myModule.myAdapter = New OleDb.OleDbDataAdapter
                                myModule.myAdapter.SelectCommand = New OleDb.OleDbCommand(mSelect, myConn, myTr)
                            Case 1
                                myModule.myAdapter = New SqlClient.SqlDataAdapter
                                myModule.myAdapter.SelectCommand = New SqlClient.SqlCommand(mSelect, myConn, myTr)
                            Case 2
                                myModule.myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                                myModule.myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSelect, myConn, myTr)
                        End Select
                        ds1 = New DataSet
                        ' ds1 is a fresh DataSet for each line, so counts from an earlier line
                        ' never carry over.
                        myAdapter.Fill(ds1, "SaleSN")
                        For J = 0 To ds1.Tables("SaleSN").Rows.Count - 1
                            mSelect = "Select * From Stocklocation Where Stcode = '" & ds.Tables("Saledetail").Rows(I)("Stcode") & "' And "
                            mSelect = mSelect & "Locationcode = '" & ds1.Tables("SaleSN").Rows(J).Item("SNLocation") & "' "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSelect
                                .Connection = myConn
                                .Transaction = myTr
                            End With
                            mySqldr = myCmd.ExecuteReader
                            With mySqldr
                                ' Each serial location is read on its own, so mLocationTotal and
                                ' iFound are reset here rather than reusing the values from the
                                ' line's own location.
                                mLocationTotal = 0
                                iFound = False
                                .Read()
                                If .HasRows = True Then
                                    If IsDBNull(.Item("Stcode")) = False Then
                                        mLocationTotal = .Item("Quan")
                                        iFound = True
                                    End If
                                End If
                            End With
                            mySqldr.Close()
                            ' For example, 3 serials counted at a location holding 10 leave 7
                            ' under CUT, or 13 when adding back.
                            If iFound = True Then
                                mSelect = "Update Stocklocation "
                                If mChk = "CUT" Then
                                    mSelect = mSelect & "Set Quan = " & CDec(mLocationTotal - ds1.Tables("SaleSN").Rows(J).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                Else
                                    mSelect = mSelect & "Set Quan = " & CDec(mLocationTotal + ds1.Tables("SaleSN").Rows(J).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                End If

                                mSelect = mSelect & "Where Stcode = '" & ds.Tables("Saledetail").Rows(I).Item("Stcode") & "' And "
                                mSelect = mSelect & "Locationcode = '" & ds1.Tables("SaleSN").Rows(J).Item("SNLocation") & "' "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mSelect
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            Else
                                mSelect = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                                mSelect = mSelect & " Values ('" & ds.Tables("Saledetail").Rows(I).Item("Stcode") & "',"
                                mSelect = mSelect & "'" & ds1.Tables("SaleSN").Rows(J).Item("SNLocation") & "',"
                                If mChk = "CUT" Then
                                    mSelect = mSelect & "" & CDec(mLocationTotal - ds1.Tables("SaleSN").Rows(J).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                Else
                                    mSelect = mSelect & "" & CDec(mLocationTotal + ds1.Tables("SaleSN").Rows(J).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                End If
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mSelect
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            End If

                            '--------------------------------------------------------------------------------- -

                        Next
                    ElseIf ds.Tables("Saledetail").Rows(I).Item("SNType") = "F" Then
                        '------------------Total------
                        If mChk = "CUT" Then
                            ' Lot-tracked lines also move the total by Quan and recompute total
                            ' cost as balance times mCost, just as the serial branch does.
                            mBalQuan = mTotalQuan - (ds.Tables("Saledetail").Rows(I).Item("Quan"))
                        Else
                            mBalQuan = mTotalQuan + (ds.Tables("Saledetail").Rows(I).Item("Quan"))
                        End If
                        If iFound_Total = True Then
                            mSelect = "Update Stocktotal Set "
                            mSelect = mSelect & "Totalquan = " & mBalQuan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mSelect = mSelect & "Cost = " & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mSelect = mSelect & "Sumcost = " & (mBalQuan * mCost).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            mSelect = mSelect & "Where Stcode = '" & ds.Tables("Saledetail").Rows(I)("Stcode") & "' "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSelect
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        Else
                            mSelect = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                            mSelect = mSelect & " Values ('" & ds.Tables("Saledetail").Rows(I).Item("Stcode") & "',"
                            mSelect = mSelect & "" & mBalQuan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mSelect = mSelect & "" & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mSelect = mSelect & "" & (mBalQuan * mCost).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSelect
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If
                        '--------------
                        mSelect = "Select  Lotlocation,Sum(Lotquan) As QTY " _
                          & " From Salelotno "
                        ' Lot quantities are summed per Lotlocation for this document, item and
                        ' line, so several lots at one location become a single update.
                        mSelect = mSelect & " Where Docno='" & mDocno & "' "
                        mSelect = mSelect & " And Stcode = '" & ds.Tables("Saledetail").Rows(I)("Stcode") & "' "
                        mSelect = mSelect & " And Item = " & ds.Tables("Saledetail").Rows(I).Item("Item") & " "

                        ' Ordering by Lotlocation makes the location rows update in a fixed order.
                        mSelect = mSelect & " Group By  Lotlocation Order by Lotlocation "
                        Select Case myModule.myDatabasetype
                            Case 0
                                myModule.myAdapter = New OleDb.OleDbDataAdapter
                                myModule.myAdapter.SelectCommand = New OleDb.OleDbCommand(mSelect, myConn, myTr)
                            Case 1
                                myModule.myAdapter = New SqlClient.SqlDataAdapter
                                myModule.myAdapter.SelectCommand = New SqlClient.SqlCommand(mSelect, myConn, myTr)
                            Case 2
                                myModule.myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                                myModule.myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSelect, myConn, myTr)
                        End Select
                        ds1 = New DataSet
                        myAdapter.Fill(ds1, "Salelotno")
                        ' This is the same read-then-update-or-insert step as for serial
                        ' locations, but each location moves by its summed Lotquan. A location
                        ' with no row is inserted starting from 0.
                        For K = 0 To ds1.Tables("Salelotno").Rows.Count - 1
                            mSelect = "Select * From Stocklocation Where Stcode = '" & ds.Tables("Saledetail").Rows(I)("Stcode") & "' And "
                            mSelect = mSelect & "Locationcode = '" & ds1.Tables("Salelotno").Rows(K).Item("Lotlocation") & "' "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSelect
                                .Connection = myConn
                                .Transaction = myTr
                            End With
                            mySqldr = myCmd.ExecuteReader
                            With mySqldr
                                mLocationTotal = 0
                                iFound = False
                                .Read()
                                If .HasRows = True Then
                                    If IsDBNull(.Item("Stcode")) = False Then
                                        mLocationTotal = .Item("Quan")
                                        iFound = True
                                    End If
                                End If
                            End With
                            mySqldr.Close()
                            If iFound = True Then
                                mSelect = "Update Stocklocation "
                                If mChk = "CUT" Then
                                    mSelect = mSelect & "Set Quan = " & CDec(mLocationTotal - ds1.Tables("Salelotno").Rows(K).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                Else
                                    mSelect = mSelect & "Set Quan = " & CDec(mLocationTotal + ds1.Tables("Salelotno").Rows(K).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                End If

                                mSelect = mSelect & "Where Stcode = '" & ds.Tables("Saledetail").Rows(I).Item("Stcode") & "' And "
                                mSelect = mSelect & "Locationcode = '" & ds1.Tables("Salelotno").Rows(K).Item("Lotlocation") & "' "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mSelect
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            Else
                                mSelect = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                                mSelect = mSelect & " Values ('" & ds.Tables("Saledetail").Rows(I).Item("Stcode") & "',"
                                mSelect = mSelect & "'" & ds1.Tables("Salelotno").Rows(K).Item("Lotlocation") & "',"
                                If mChk = "CUT" Then
                                    mSelect = mSelect & "" & CDec(mLocationTotal - ds1.Tables("Salelotno").Rows(K).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                Else
                                    mSelect = mSelect & "" & CDec(mLocationTotal + ds1.Tables("Salelotno").Rows(K).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                End If
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mSelect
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
            If mySqldr IsNot Nothing AndAlso Not mySqldr.IsClosed Then mySqldr.Close()
            ' Throw with no argument rethrows the same exception and keeps its original stack
            ' trace.
            Throw
        End Try
    End Sub
    
End Class
