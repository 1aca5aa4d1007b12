Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient


Partial Public Class Frm_set
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Posts one set document against stock inside the caller's transaction myTr. When mChk is
    ''' "CUT" the set item gains TxtSetquan and TxtTotalsetcost and each posted component loses
    ''' stock. Any other mChk value applies the same amounts in the opposite direction.
    ''' </summary>
    Private Sub UpdateStockTotal(ByVal mDocno As String, ByVal mChk As String, ByVal myTr As Object)
        ' The "N" setting turns off all stock posting for sets, including the set item itself.
        If myModule.myCalcStockTotal = "N" Then Exit Sub

        ' A blank document number posts nothing.
        If Trim(mDocno).Length = 0 Then
            ' Returning here happens before any query runs, so a blank document number leaves
            ' myConn, myTr and every stock table exactly as they were.
            Exit Sub
        End If

        ' mSql is reused for every statement this method builds; each step overwrites it
        ' completely before the shared command or a new adapter runs it.
        Dim mSql As String = ""
        ' dt keeps the Setdetail rows of the whole document in memory, and the component loop
        ' further down reads every column it needs from this table by row index.
        Dim dt As New DataSet
        ' Detail rows are read in Item order, so components post in that order. Item also links
        ' each row to its SetSN and Setlotno entries.
        mSql = "Select * From Setdetail Where Docno='" & QuoteSql(mDocno) & "' Order By Item"
        ' The adapter and command classes follow myDatabasetype: 0 uses OleDb, 1 uses SqlClient
        ' and 2 uses MySQL, and the Fill below runs whichever adapter this sets.
        Select Case myDatabasetype
            Case 0
                myAdapter = New OleDbDataAdapter
                ' Every command gets myTr. SqlClient refuses a command without its Transaction set
                ' while the connection has a pending local transaction.
                myAdapter.SelectCommand = New OleDbCommand(mSql, myConn, myTr)
            Case 1
                myAdapter = New SqlDataAdapter
                myAdapter.SelectCommand = New SqlCommand(mSql, myConn, myTr)
            Case 2
                myAdapter = New MySqlDataAdapter
                myAdapter.SelectCommand = New MySqlCommand(mSql, myConn, myTr)
        End Select
        ' Fill runs on myConn, which is already open under myTr; a data adapter leaves an open
        ' connection open, so the transaction stays usable for the statements below.
        myAdapter.Fill(dt, "Setdetail")
        ' With no detail rows the method leaves even the set item's own stock untouched.
        If dt.Tables("Setdetail").Rows.Count = 0 Then Exit Sub
        '============ หาจำนวนเดิม ================
        Dim mNewcost As Decimal = 0.0
        ' mSumcost, mNewqty and mNewcost are worked out again for each component inside the loop
        ' and are then written into that component's Stocktotal row.
        Dim mSumcost As Decimal = 0.0
        Dim mNewqty As Decimal = 0.0
        ' mTotalquan and mTotalcost hold the set item's current Stocktotal quantity and Sumcost;
        ' they stay 0 when the set item has no row yet.
        Dim mTotalquan As Decimal = 0.0
        Dim mTotalcost As Decimal = 0.0
        ' mTotallocation is the set item's current quantity at the location picked in
        ' ComboSetLocationcode, and it stays 0 when that location has no row.
        Dim mTotallocation As Decimal = 0.0
        ' mOldcost, mOldqty and mOldTotalqty are per-component values, read fresh from Stocktotal
        ' and Stocklocation on each pass of the loop.
        Dim mOldcost As Decimal = 0.0
        Dim mOldqty As Decimal = 0.0
        Dim mOldTotalqty As Decimal = 0.0
        ' mAvgFlag records whether the set item already has a Stocktotal row, and so decides
        ' between the Update and the Insert for that table.
        Dim mAvgFlag As Boolean = False
        ' mLocFlag does the same job for the set item's Stocklocation row at the chosen set
        ' location.
        Dim mLocFlag As Boolean = False
        Try

            ' ตรวจสอบ Table Stocktotal ว่ามีของหรือยัง
            mSql = "Select * From Stocktotal " & _
                   "Where Stcode = '" & QuoteSql(TxtSetcode.Text) & "' "

            ' The shared myCmd runs every statement in this method, so CommandType, CommandText,
            ' Connection and Transaction are all set again before each execution.
            myCmd.CommandType = CommandType.Text
            myCmd.CommandText = mSql
            myCmd.Connection = myConn
            myCmd.Transaction = myTr
            ' mySqldr stays open from here until the Close below, and no other statement may run
            ' on myConn while it is open.
            mySqldr = myCmd.ExecuteReader()
            ' The result of Read is ignored and HasRows decides instead. Only the first matching
            ' row is used.
            mySqldr.Read()
            ' Resetting before the read means a missing row leaves the set item treated as
            ' quantity 0 and cost 0 in the arithmetic below.
            mTotalquan = 0 : mTotalcost = 0
            If mySqldr.HasRows = True Then
                ' A row whose Stcode is null counts as missing, so the insert branch runs later.
                If Not IsDBNull(mySqldr.Item("Stcode")) Then
                    ' Totalquan and Sumcost go through CDec; a null value in either column throws,
                    ' which sends control to the Catch and on to the caller.
                    mTotalquan = CDec(mySqldr.Item("Totalquan"))
                    mTotalcost = CDec(mySqldr.Item("Sumcost"))
                    mAvgFlag = True
                End If
            End If
            ' The reader must be closed before myCmd runs again, because a connection allows only
            ' one open data reader at a time.
            mySqldr.Close()

            ' ตรวจสอบ Table Stocklocation ว่ามีของหรือยัง
            mSql = "Select * From Stocklocation " & _
                   "Where Stcode = '" & QuoteSql(TxtSetcode.Text) & "' And "
            ' The location value comes from GetLocation applied to the combo's text, and the later
            ' update and insert repeat that same call.
            mSql = mSql & "Locationcode = '" & QuoteSql(GetLocation(ComboSetLocationcode.Text)) & "' "

            myCmd.CommandType = CommandType.Text
            myCmd.CommandText = mSql
            myCmd.Connection = myConn
            myCmd.Transaction = myTr
            mySqldr = myCmd.ExecuteReader()
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Stcode")) Then
                    ' Quan is the set item's current quantity at the chosen location; a null value
                    ' throws here, in the same way as Totalquan above.
                    mTotallocation = CDec(mySqldr.Item("Quan"))
                    mLocFlag = True
                End If
            End If
            mySqldr.Close()


            ' Update ลงสต็อกถ้ายอดยกมา
            If mAvgFlag = True Then
                ' The new Stocktotal values are written as literals built from mTotalquan and
                ' mTotalcost, which were read moments ago inside the same transaction.
                mSql = "Update Stocktotal Set "
                If mChk = "CUT" Then
                    ' The sum is formatted with InvariantCulture, so the SQL literal always uses a
                    ' dot as decimal separator, whatever the user's regional settings are.
                    mSql = mSql & "Totalquan = " & (mTotalquan + TxtSetquan.Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    ' A resulting quantity of zero stores zero cost and Sumcost instead of
                    ' dividing by zero.
                    If mTotalquan + TxtSetquan.Value = 0 Then
                        ' A total of exactly 0 writes both Cost and Sumcost as the literal 0, so
                        ' no division takes place.
                        mSql = mSql & "Cost = " & 0 & ","
                        mSql = mSql & "Sumcost = " & 0 & " "
                    Else
                        ' Average cost after assembling. Example: 10 on hand with Sumcost 500,
                        ' plus 5 sets costing 250 in total, gives Totalquan 15, Cost 750 / 15 = 50
                        ' and Sumcost 750.
                        mSql = mSql & "Cost = " & CDec((TxtTotalsetcost.Value + mTotalcost) / (mTotalquan + TxtSetquan.Value)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        ' Sumcost is the old total cost plus the set's total cost, so in the
                        ' example above 500 + 250 gives 750.
                        mSql = mSql & "Sumcost = " & CDec(mTotalcost + TxtTotalsetcost.Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                    End If
                Else
                    ' The reversal subtracts the same quantity, so 15 - 5 gives 10; the result
                    ' goes below zero when more is reversed than is on hand.
                    mSql = mSql & "Totalquan = " & CDec(mTotalquan - TxtSetquan.Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    ' This zero check mirrors the CUT branch, so the division below only runs with
                    ' a divisor other than zero.
                    If mTotalquan - TxtSetquan.Value = 0 Then
                        mSql = mSql & "Cost = " & 0 & ","
                        mSql = mSql & "Sumcost = " & 0 & " "
                    Else
                        ' Reversal of the same example: 15 with Sumcost 750, minus 5 and 250,
                        ' gives 10 at 500 / 10 = 50.
                        mSql = mSql & "Cost = " & CDec((mTotalcost - TxtTotalsetcost.Value) / (mTotalquan - TxtSetquan.Value)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        ' Sumcost drops by the set's total cost, so in the example 750 - 250 gives
                        ' 500.
                        mSql = mSql & "Sumcost = " & CDec(mTotalcost - TxtTotalsetcost.Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                    End If
                End If
                ' Stocktotal holds one row per Stcode, while Stocklocation is keyed by Stcode and
                ' Locationcode together.
                mSql = mSql & "Where Stcode = '" & QuoteSql(TxtSetcode.Text) & "' "

                ' Command สำหรับ Update
                myCmd.CommandType = CommandType.Text
                ' A single ExecuteNonQuery updates the one Stocktotal row that belongs to the set
                ' item.
                myCmd.CommandText = mSql
                myCmd.Connection = myConn
                myCmd.Transaction = myTr
                myCmd.ExecuteNonQuery()
            Else

                ' With no Stocktotal row yet, the set item is inserted with the form's quantity,
                ' unit cost and total cost, with quantity and total cost negated unless mChk is "CUT".
                mSql = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                ' Only Stcode is quoted in this insert; the three numbers follow as
                ' invariant-culture literals.
                mSql = mSql & " Values ('" & QuoteSql(TxtSetcode.Text) & "',"
                If mChk = "CUT" Then
                    ' On CUT the inserted quantity is TxtSetquan itself, for example 5 sets give
                    ' Totalquan 5.
                    mSql = mSql & "" & TxtSetquan.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    ' Cost is copied from TxtSetcost in both branches, with no division like the
                    ' one in the update path.
                    mSql = mSql & "" & TxtSetcost.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    mSql = mSql & "" & TxtTotalsetcost.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                Else
                    ' Subtracting from 0 negates the value, so a quantity of 5 is stored as -5.
                    mSql = mSql & "" & (0 - TxtSetquan.Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    ' The unit cost stays positive here, even though the quantity and the total
                    ' cost are negated.
                    mSql = mSql & "" & TxtSetcost.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    mSql = mSql & "" & (0 - TxtTotalsetcost.Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                End If

                ' Command สำหรับ Insert.
                myCmd.CommandType = CommandType.Text
                myCmd.CommandText = mSql
                myCmd.Connection = myConn
                myCmd.Transaction = myTr
                myCmd.ExecuteNonQuery()

            End If

            ' Update ลงสต็อก Location ถ้ายอดยกมา
            If mLocFlag = True Then
                ' The location update only changes Quan; cost is kept in Stocktotal alone.
                mSql = "Update Stocklocation "
                If mChk = "CUT" Then
                    ' Example: 8 already at the location plus TxtSetquan 5 gives a new Quan of 13.
                    mSql = mSql & "Set Quan = " & CDec(mTotallocation + TxtSetquan.Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                Else
                    ' The reversal of that example takes 13 - 5 and gives 8.
                    mSql = mSql & "Set Quan = " & CDec(mTotallocation - TxtSetquan.Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                End If
                mSql = mSql & "Where Stcode = '" & QuoteSql(TxtSetcode.Text) & "' And "
                ' The same location string read above must be used here, or the update will miss
                ' the row whose quantity was read.
                mSql = mSql & "Locationcode = '" & QuoteSql(GetLocation(ComboSetLocationcode.Text)) & "' "

                ' Command สำหรับ Update
                myCmd.CommandType = CommandType.Text
                myCmd.CommandText = mSql
                myCmd.Connection = myConn
                myCmd.Transaction = myTr
                myCmd.ExecuteNonQuery()
            Else

                ' mTotallocation is still 0 on this path, so the inserted quantity is plus or
                ' minus TxtSetquan.
                mSql = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                mSql = mSql & " Values ('" & QuoteSql(TxtSetcode.Text) & "',"
                mSql = mSql & "'" & QuoteSql(GetLocation(ComboSetLocationcode.Text)) & "',"
                If mChk = "CUT" Then
                    ' Because mTotallocation is 0 here, CUT inserts TxtSetquan itself, for example
                    ' 5.
                    mSql = mSql & "" & CDec(mTotallocation + TxtSetquan.Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                Else
                    ' The reversal inserts the negative instead, for example -5.
                    mSql = mSql & "" & CDec(mTotallocation - TxtSetquan.Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                End If

                ' Command สำหรับ Insert.
                myCmd.CommandType = CommandType.Text
                myCmd.CommandText = mSql
                myCmd.Connection = myConn
                myCmd.Transaction = myTr
                myCmd.ExecuteNonQuery()

            End If
            '--------------------------------- INSERT BATCH ----------------------------------
            For mCount As Integer = 0 To dt.Tables("Setdetail").Rows.Count - 1
                ' เช็คชนิดสินค้าและประเภทที่ตัด
                '-------------------------------------------------------------------------------------
                If dt.Tables("Setdetail").Rows(mCount).Item("Cuttype") = "Y" Then
                    ' Only detail rows with Cuttype "Y" reach this point; rows with any other
                    ' value leave that component's stock untouched.
                    Dim mUpdateFlag As Boolean = False
                    ' mStlocationFlag marks an existing Stocklocation row for this component at
                    ' its own detail-row location.
                    Dim mStlocationFlag As Boolean = False
                    '--------------------- ตรวจสอบ STLOCATION -------------------------------
                    mSql = "Select * From Stocklocation " & _
                           "Where Stcode = '" & QuoteSql(dt.Tables("Setdetail").Rows(mCount).Item("Stcode")) & "' And "
                    ' The component's location comes from its Setdetail row, not from the set
                    ' location chosen in the combo.
                    mSql = mSql & "Locationcode = '" & QuoteSql(dt.Tables("Setdetail").Rows(mCount).Item("Locationcode")) & "' "
                    myCmd.CommandType = CommandType.Text
                    myCmd.CommandText = mSql
                    myCmd.Connection = myConn
                    myCmd.Transaction = myTr
                    mySqldr = myCmd.ExecuteReader()
                    mySqldr.Read()
                    ' mOldqty is shared across loop passes and must be reset, so a missing
                    ' location row starts from 0 and not from the previous component.
                    mOldqty = 0
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Stcode")) Then
                            ' This old location quantity feeds the SNType "N" location update
                            ' below; the serial and lot paths read their locations separately.
                            mOldqty = CDec(mySqldr.Item("Quan"))
                            mStlocationFlag = True
                        End If
                    End If
                    mySqldr.Close()

                    ' ไม่มี SN และ สต็อก
                    '-------------------------------------------------------------------------
                    mSql = "Select * From Stocktotal " & _
                           "Where Stcode = '" & QuoteSql(dt.Tables("Setdetail").Rows(mCount).Item("Stcode")) & "' "
                    ' Stocktotal is read again for each component, so an earlier component's
                    ' update on the same Stcode within this transaction is already reflected here.
                    myCmd.CommandType = CommandType.Text
                    myCmd.CommandText = mSql
                    myCmd.Connection = myConn
                    myCmd.Transaction = myTr
                    mySqldr = myCmd.ExecuteReader()
                    mySqldr.Read()
                    ' Reset for the same reason. mUpdateFlag and mStlocationFlag are declared
                    ' inside the loop, so they start False for every row.
                    mOldTotalqty = 0 : mOldcost = 0
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Stcode")) Then
                            ' Totalquan is the starting point for every Costtype block below.
                            mOldTotalqty = CDec(mySqldr.Item("Totalquan"))
                            ' mOldcost takes the Sumcost value, while the Costtype blocks below
                            ' work from the detail row's Cost.
                            mOldcost = CDec(mySqldr.Item("Sumcost"))
                            mUpdateFlag = True
                        End If
                    End If
                    mySqldr.Close()
                    '------------------------------------------------------------------------------
                    ' Costtype = 1
                    '-----------------------------------------------------------------------------
                    If dt.Tables("Setdetail").Rows(mCount).Item("Costtype") = "1" Then
                        ' Costtype 1 and 2 compute the same way. The whole remaining stock is
                        ' revalued at the detail row's Cost, with no averaging. Example: old
                        ' quantity 20, Stquan 3, Cost 40 under CUT gives quantity 17 and Sumcost
                        ' 680.
                        mNewcost = dt.Tables("Setdetail").Rows(mCount).Item("Cost")
                        ' CUT takes Stquan out of stock, so an old quantity of 20 with Stquan 3
                        ' gives 17.
                        If mChk = "CUT" Then
                            mNewqty = mOldTotalqty - dt.Tables("Setdetail").Rows(mCount).Item("Stquan")
                        Else
                            ' The reversal puts Stquan back into stock: 17 + 3 gives 20.
                            mNewqty = mOldTotalqty + dt.Tables("Setdetail").Rows(mCount).Item("Stquan")
                        End If
                        ' Sumcost is the new quantity times the row's Cost, e.g. 17 * 40 = 680; a
                        ' negative quantity gives a negative Sumcost.
                        mSumcost = mNewcost * mNewqty
                    End If
                    '------------------------------------------------------------------------------
                    ' Costtype = 2
                    '-----------------------------------------------------------------------------
                    If dt.Tables("Setdetail").Rows(mCount).Item("Costtype") = "2" Then
                        mNewcost = dt.Tables("Setdetail").Rows(mCount).Item("Cost")
                        If mChk = "CUT" Then
                            mNewqty = mOldTotalqty - dt.Tables("Setdetail").Rows(mCount).Item("Stquan")
                        Else
                            mNewqty = mOldTotalqty + dt.Tables("Setdetail").Rows(mCount).Item("Stquan")
                        End If
                        ' With Cost 40, the reversal from 17 by Stquan 3 gives 20 * 40 = 800.
                        mSumcost = mNewcost * mNewqty
                    End If
                    '------------------------------------------------------------------------------
                    ' Costtype = 3
                    '-----------------------------------------------------------------------------
                    If dt.Tables("Setdetail").Rows(mCount).Item("Costtype") = "3" Then
                        ' Costtype 3 writes zero cost and zero Sumcost whatever the stock held
                        ' before.
                        mSumcost = 0 : mNewcost = 0
                        ' The quantity still moves by Stquan here, even though both cost values
                        ' are set to 0.
                        If mChk = "CUT" Then
                            mNewqty = mOldTotalqty - dt.Tables("Setdetail").Rows(mCount).Item("Stquan")
                        Else
                            mNewqty = mOldTotalqty + dt.Tables("Setdetail").Rows(mCount).Item("Stquan")
                        End If
                    End If
                    ' update stock
                    '------------------------------------------------------------------------------
                    If dt.Tables("Setdetail").Rows(mCount).Item("SNType") = "N" Then
                        ' SNType "N" rows post the Costtype result as it stands; mUpdateFlag
                        ' chooses Update or Insert by whether Stocktotal already had a row.
                        If mUpdateFlag = True Then
                            mSql = "Update Stocktotal Set "
                            ' All three values written here come from the Costtype block above.
                            mSql = mSql & "Totalquan = " & mNewqty.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mSql = mSql & "Cost = " & mNewcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mSql = mSql & "Sumcost = " & mSumcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            mSql = mSql & "Where Stcode = '" & QuoteSql(dt.Tables("Setdetail").Rows(mCount).Item("Stcode")) & "' "

                            ' Command สำหรับUpdate
                            myCmd.CommandType = CommandType.Text
                            myCmd.CommandText = mSql
                            myCmd.Connection = myConn
                            myCmd.Transaction = myTr
                            myCmd.ExecuteNonQuery()
                        Else

                            ' On this insert path mOldTotalqty is 0, so CUT stores minus Stquan,
                            ' e.g. -3, and the reversal stores +3.
                            mSql = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                            mSql = mSql & " Values ('" & QuoteSql(dt.Tables("Setdetail").Rows(mCount).Item("Stcode")) & "',"
                            mSql = mSql & "" & mNewqty.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mSql = mSql & "" & mNewcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mSql = mSql & "" & mSumcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            ' Command สำหรับInsert.
                            myCmd.CommandType = CommandType.Text
                            myCmd.CommandText = mSql
                            myCmd.Connection = myConn
                            myCmd.Transaction = myTr
                            myCmd.ExecuteNonQuery()

                        End If
                        ' update location
                        '------------------------------------------------------------------------------
                        If mStlocationFlag = True Then
                            ' The location quantity starts from mOldqty, which was read at the
                            ' detail row's Locationcode.
                            mSql = "Update Stocklocation "
                            If mChk = "CUT" Then
                                ' Location stock for "N" rows moves by Stquan, the same column
                                ' used for Totalquan in the Costtype blocks.
                                mSql = mSql & "Set Quan = " & CDec(mOldqty - dt.Tables("Setdetail").Rows(mCount).Item("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            Else
                                ' Example: 6 at the location with Stquan 3 gives 3 on CUT and 9 on
                                ' reversal.
                                mSql = mSql & "Set Quan = " & CDec(mOldqty + dt.Tables("Setdetail").Rows(mCount).Item("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            End If
                            mSql = mSql & "Where Stcode = '" & QuoteSql(dt.Tables("Setdetail").Rows(mCount).Item("Stcode")) & "' And "
                            mSql = mSql & "Locationcode = '" & QuoteSql(dt.Tables("Setdetail").Rows(mCount).Item("Locationcode")) & "' "
                            ' Command สำหรับUpdate
                            myCmd.CommandType = CommandType.Text
                            myCmd.CommandText = mSql
                            myCmd.Connection = myConn
                            myCmd.Transaction = myTr
                            myCmd.ExecuteNonQuery()
                        Else
                            ' With no location row, mOldqty is 0, so CUT inserts minus Stquan and
                            ' the reversal inserts plus Stquan.
                            mSql = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                            mSql = mSql & " Values ('" & QuoteSql(dt.Tables("Setdetail").Rows(mCount).Item("Stcode")) & "',"
                            mSql = mSql & "'" & QuoteSql(dt.Tables("Setdetail").Rows(mCount).Item("Locationcode")) & "',"
                            If mChk = "CUT" Then
                                mSql = mSql & "" & CDec(mOldqty - dt.Tables("Setdetail").Rows(mCount).Item("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            Else
                                mSql = mSql & "" & CDec(mOldqty + dt.Tables("Setdetail").Rows(mCount).Item("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            End If
                            ' Command สำหรับInsert.
                            myCmd.CommandType = CommandType.Text
                            myCmd.CommandText = mSql
                            myCmd.Connection = myConn
                            myCmd.Transaction = myTr
                            myCmd.ExecuteNonQuery()
                        End If
                        ' มี SN และ มี สต็อก (เพิ่ม Update Serial สต็อก)
                        '-------------------------------------------------------------------------
                    Else
                        ' This branch recomputes mNewqty from Quan, replacing the Costtype result.
                        ' It keeps mNewcost from the Costtype block, so Sumcost is mNewqty times
                        ' that cost, which is 0 for Costtype 3. The detail row's Locationcode and
                        ' the mOldqty read above are not used here.
                        If dt.Tables("Setdetail").Rows(mCount).Item("SNType") = "Y" Then
                            '------------------------------------------------------------------------------

                            If mChk = "CUT" Then
                                ' Serial rows move Totalquan by Quan rather than Stquan, so an old
                                ' quantity of 20 with Quan 2 gives 18 on CUT.
                                mNewqty = mOldTotalqty - dt.Tables("Setdetail").Rows(mCount).Item("Quan")
                            Else
                                mNewqty = mOldTotalqty + dt.Tables("Setdetail").Rows(mCount).Item("Quan")
                            End If
                            If mUpdateFlag = True Then
                                mSql = "Update Stocktotal Set "
                                mSql = mSql & "Totalquan = " & mNewqty.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                mSql = mSql & "Cost = " & mNewcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                ' Sumcost is not accumulated. It is always rebuilt as quantity
                                ' times unit cost.
                                mSql = mSql & "Sumcost = " & (mNewqty * mNewcost).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                mSql = mSql & "Where Stcode = '" & QuoteSql(dt.Tables("Setdetail").Rows(mCount).Item("Stcode")) & "' "
                                ' Command สำหรับUpdate
                                myCmd.CommandType = CommandType.Text
                                myCmd.CommandText = mSql
                                myCmd.Connection = myConn
                                myCmd.Transaction = myTr
                                myCmd.ExecuteNonQuery()
                            Else

                                ' The insert writes the same quantity, cost and product as the
                                ' update path above.
                                mSql = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                                mSql = mSql & " Values ('" & QuoteSql(dt.Tables("Setdetail").Rows(mCount).Item("Stcode")) & "',"
                                mSql = mSql & "" & mNewqty.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                mSql = mSql & "" & mNewcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                ' Example: mNewqty -2 with mNewcost 40 stores a Sumcost of -80.
                                mSql = mSql & "" & (mNewqty * mNewcost).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"

                                ' Command สำหรับInsert.
                                myCmd.CommandType = CommandType.Text
                                myCmd.CommandText = mSql
                                myCmd.Connection = myConn
                                myCmd.Transaction = myTr
                                myCmd.ExecuteNonQuery()
                            End If
                            ' UPDATE สต็อกโลเกชั่น
                            '---------------------------------------------------------------------------------
                            mSql = "Select  SNLocation,Count(*) As QTY  From SetSN Where Docno='" & QuoteSql(mDocno) & "' And Item = " & dt.Tables("Setdetail").Rows(mCount).Item("Item") & " Group By  SNLocation"

                            ' The SetSN query counts serial rows per SNLocation for this document
                            ' and Item, so each result row is one location with its serial count
                            ' in QTY.
                            Select Case myDatabasetype
                                Case 0
                                    myAdapter = New OleDbDataAdapter
                                    myAdapter.SelectCommand = New OleDbCommand(mSql, myConn, myTr)
                                Case 1
                                    myAdapter = New SqlDataAdapter
                                    myAdapter.SelectCommand = New SqlCommand(mSql, myConn, myTr)
                                Case 2
                                    myAdapter = New MySqlDataAdapter
                                    myAdapter.SelectCommand = New MySqlCommand(mSql, myConn, myTr)
                            End Select
                            ' This dt1 is local to the serial branch, and its rows drive the
                            ' per-location updates that follow.
                            Dim dt1 As New DataSet
                            myAdapter.Fill(dt1, "SetSN")
                            ' When there are no serial rows, the Stocktotal change above still
                            ' stands and no location quantity moves.
                            For mInc As Integer = 0 To dt1.Tables("SetSN").Rows.Count - 1

                                mSql = "Select * From Stocklocation " & _
                                    "Where Stcode = '" & QuoteSql(dt.Tables("Setdetail").Rows(mCount).Item("Stcode")) & "' And "
                                ' Each serial location is looked up together with the component's
                                ' Stcode, because Stocklocation is keyed on both columns.
                                mSql = mSql & "Locationcode = '" & QuoteSql(dt1.Tables("SetSN").Rows(mInc).Item("SNLocation")) & "' "
                                myCmd.CommandType = CommandType.Text
                                myCmd.CommandText = mSql
                                myCmd.Connection = myConn
                                myCmd.Transaction = myTr
                                mySqldr = myCmd.ExecuteReader()
                                mySqldr.Read()
                                ' Each serial location is looked up on its own, so the flag and
                                ' quantity are reset for every location row.
                                mOldqty = 0
                                mStlocationFlag = False
                                If mySqldr.HasRows = True Then
                                    If Not IsDBNull(mySqldr.Item("Stcode")) Then
                                        mOldqty = CDec(mySqldr.Item("Quan"))
                                        mStlocationFlag = True
                                    End If
                                End If
                                mySqldr.Close()
                                If mStlocationFlag = True Then
                                    mSql = "Update Stocklocation "
                                    If mChk = "CUT" Then
                                        ' Example: 10 at a location that holds 3 of this
                                        ' document's serials gives 7 on CUT and 13 on reversal.
                                        mSql = mSql & "Set Quan = " & CDec(mOldqty - dt1.Tables("SetSN").Rows(mInc).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                    Else
                                        mSql = mSql & "Set Quan = " & CDec(mOldqty + dt1.Tables("SetSN").Rows(mInc).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                    End If
                                    mSql = mSql & "Where Stcode = '" & QuoteSql(dt.Tables("Setdetail").Rows(mCount).Item("Stcode")) & "' And "
                                    mSql = mSql & "Locationcode = '" & QuoteSql(dt1.Tables("SetSN").Rows(mInc).Item("SNLocation")) & "' "

                                    ' Command สำหรับUpdate
                                    myCmd.CommandType = CommandType.Text
                                    myCmd.CommandText = mSql
                                    myCmd.Connection = myConn
                                    myCmd.Transaction = myTr
                                    myCmd.ExecuteNonQuery()
                                Else
                                    ' With no location row, the inserted quantity is minus the
                                    ' serial count on CUT and plus it on reversal.
                                    mSql = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                                    mSql = mSql & " Values ('" & QuoteSql(dt.Tables("Setdetail").Rows(mCount).Item("Stcode")) & "',"
                                    mSql = mSql & "'" & QuoteSql(dt1.Tables("SetSN").Rows(mInc).Item("SNLocation")) & "',"
                                    If mChk = "CUT" Then
                                        mSql = mSql & "" & CDec(mOldqty - dt1.Tables("SetSN").Rows(mInc).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                    Else
                                        mSql = mSql & "" & CDec(mOldqty + dt1.Tables("SetSN").Rows(mInc).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                    End If
                                    ' Command สำหรับInsert.
                                    myCmd.CommandType = CommandType.Text
                                    myCmd.CommandText = mSql
                                    myCmd.Connection = myConn
                                    myCmd.Transaction = myTr
                                    myCmd.ExecuteNonQuery()

                                End If

                            Next

                            ' สินค้าแบบล็อต มี Lot
                            '-------------------------------------------------------------------------
                        Else
                            ' SNType "F" is the lot path; a row with any other SNType value,
                            ' besides "N" and "Y", changes no stock here.
                            If dt.Tables("Setdetail").Rows(mCount).Item("SNType") = "F" Then
                                If mChk = "CUT" Then
                                    ' Lot rows also move Totalquan by Quan, for example an old
                                    ' quantity of 20 with Quan 4 gives 16 on CUT.
                                    mNewqty = mOldTotalqty - dt.Tables("Setdetail").Rows(mCount).Item("Quan")
                                Else
                                    mNewqty = mOldTotalqty + dt.Tables("Setdetail").Rows(mCount).Item("Quan")
                                End If
                                If mUpdateFlag = True Then
                                    mSql = "Update Stocktotal Set "
                                    mSql = mSql & "Totalquan = " & mNewqty.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                    mSql = mSql & "Cost = " & mNewcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                    mSql = mSql & "Sumcost = " & (mNewqty * mNewcost).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                    mSql = mSql & "Where Stcode = '" & QuoteSql(dt.Tables("Setdetail").Rows(mCount).Item("Stcode")) & "' "
                                    ' Command สำหรับUpdate
                                    myCmd.CommandType = CommandType.Text
                                    myCmd.CommandText = mSql
                                    myCmd.Connection = myConn
                                    myCmd.Transaction = myTr
                                    myCmd.ExecuteNonQuery()
                                Else

                                    mSql = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                                    mSql = mSql & " Values ('" & QuoteSql(dt.Tables("Setdetail").Rows(mCount).Item("Stcode")) & "',"
                                    mSql = mSql & "" & mNewqty.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                    mSql = mSql & "" & mNewcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                    mSql = mSql & "" & (mNewqty * mNewcost).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"

                                    ' Command สำหรับInsert.
                                    myCmd.CommandType = CommandType.Text
                                    myCmd.CommandText = mSql
                                    myCmd.Connection = myConn
                                    myCmd.Transaction = myTr
                                    myCmd.ExecuteNonQuery()
                                End If
                                ' UPDATE สต็อกโลเกชั่น
                                '---------------------------------------------------------------------------------
                                mSql = "Select  Lotlocation,Sum(Lotquan) As QTY  From Setlotno "
                                ' Setlotno rows are summed per Lotlocation, which gives the total
                                ' lot quantity for each location in QTY.
                                mSql = mSql & " Where Docno='" & QuoteSql(mDocno) & "' "
                                mSql = mSql & " And Stcode = '" & QuoteSql(dt.Tables("Setdetail").Rows(mCount).Item("Stcode")) & "' "
                                ' Lots are matched on Docno, Stcode and Item together, so one
                                ' component's lots cannot mix with another's.
                                mSql = mSql & " And Item = " & dt.Tables("Setdetail").Rows(mCount).Item("Item") & " "
                                ' Ordering by Lotlocation makes the locations post in a fixed
                                ' order on every run.
                                mSql = mSql & " Group By  Lotlocation Order by Lotlocation "

                                Select Case myDatabasetype
                                    Case 0
                                        myAdapter = New OleDbDataAdapter
                                        myAdapter.SelectCommand = New OleDbCommand(mSql, myConn, myTr)
                                    Case 1
                                        myAdapter = New SqlDataAdapter
                                        myAdapter.SelectCommand = New SqlCommand(mSql, myConn, myTr)
                                    Case 2
                                        myAdapter = New MySqlDataAdapter
                                        myAdapter.SelectCommand = New MySqlCommand(mSql, myConn, myTr)
                                End Select
                                ' This dt1 is a separate local from the one in the serial branch,
                                ' because each sits in its own If block.
                                Dim dt1 As New DataSet
                                myAdapter.Fill(dt1, "Setlotno")
                                ' When there are no lot rows, only Stocktotal has changed for this
                                ' component.
                                For mInc As Integer = 0 To dt1.Tables("Setlotno").Rows.Count - 1
                                    mSql = "Select * From Stocklocation " & _
                                        "Where Stcode = '" & QuoteSql(dt.Tables("Setdetail").Rows(mCount).Item("Stcode")) & "' And "
                                    mSql = mSql & "Locationcode = '" & QuoteSql(dt1.Tables("Setlotno").Rows(mInc).Item("Lotlocation")) & "' "

                                    myCmd.CommandType = CommandType.Text
                                    myCmd.CommandText = mSql
                                    myCmd.Connection = myConn
                                    myCmd.Transaction = myTr
                                    mySqldr = myCmd.ExecuteReader()
                                    mySqldr.Read()
                                    ' Reset per lot location, like the serial loop above.
                                    mOldqty = 0
                                    mStlocationFlag = False
                                    If mySqldr.HasRows = True Then
                                        If Not IsDBNull(mySqldr.Item("Stcode")) Then
                                            mOldqty = CDec(mySqldr.Item("Quan"))
                                            mStlocationFlag = True
                                        End If
                                    End If
                                    mySqldr.Close()
                                    If mStlocationFlag = True Then
                                        mSql = "Update Stocklocation "
                                        If mChk = "CUT" Then
                                            ' Example: 12 at a location with a lot total of 4
                                            ' gives 8 on CUT and 16 on reversal.
                                            mSql = mSql & "Set Quan = " & CDec(mOldqty - dt1.Tables("Setlotno").Rows(mInc).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                        Else
                                            mSql = mSql & "Set Quan = " & CDec(mOldqty + dt1.Tables("Setlotno").Rows(mInc).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                        End If
                                        mSql = mSql & "Where Stcode = '" & QuoteSql(dt.Tables("Setdetail").Rows(mCount).Item("Stcode")) & "' And "
                                        mSql = mSql & "Locationcode = '" & QuoteSql(dt1.Tables("Setlotno").Rows(mInc).Item("Lotlocation")) & "' "

                                        ' Command สำหรับUpdate
                                        myCmd.CommandType = CommandType.Text
                                        myCmd.CommandText = mSql
                                        myCmd.Connection = myConn
                                        myCmd.Transaction = myTr
                                        myCmd.ExecuteNonQuery()
                                    Else
                                        ' A missing location row is inserted with minus QTY on CUT
                                        ' or plus QTY on reversal.
                                        mSql = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                                        mSql = mSql & " Values ('" & QuoteSql(dt.Tables("Setdetail").Rows(mCount).Item("Stcode")) & "',"
                                        mSql = mSql & "'" & QuoteSql(dt1.Tables("Setlotno").Rows(mInc).Item("Lotlocation")) & "',"
                                        If mChk = "CUT" Then
                                            mSql = mSql & "" & CDec(mOldqty - dt1.Tables("Setlotno").Rows(mInc).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ") "
                                        Else
                                            mSql = mSql & "" & CDec(mOldqty + dt1.Tables("Setlotno").Rows(mInc).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ") "
                                        End If
                                        ' Command สำหรับInsert.
                                        myCmd.CommandType = CommandType.Text
                                        myCmd.CommandText = mSql
                                        myCmd.Connection = myConn
                                        myCmd.Transaction = myTr
                                        myCmd.ExecuteNonQuery()

                                    End If
                                Next

                            End If
                        End If

                    End If
                End If
            Next
        Catch ex As Exception
            ' The error is passed up: the caller shows it and rolls myTr back instead of committing.
            If mySqldr IsNot Nothing AndAlso Not mySqldr.IsClosed Then mySqldr.Close()
            ' Throw with no argument rethrows the same exception and keeps its original stack
            ' trace for the caller.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Returns text for use inside a single-quoted SQL literal. Each quote is doubled, so "A'B"
    ''' becomes "A''B", and Nothing or DBNull becomes an empty string.
    ''' </summary>
    Private Function QuoteSql(ByVal mValue As Object) As String
        ' IsDBNull catches database nulls coming from DataRow items, which arrive here typed as
        ' Object.
        If mValue Is Nothing OrElse IsDBNull(mValue) Then Return ""
        ' CStr turns non-string values, such as numbers taken from DataRow items, into text before
        ' each quote is doubled.
        Return Replace(CStr(mValue), "'", "''")
    End Function


End Class
