Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Partial Public Class Frm_aradd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the stock effect of saved adjustment mDocno to Stocktotal and Stocklocation inside
    ''' the caller's transaction myTr. An mChk of "CUT" subtracts quantities and any other value
    ''' adds them. Every read and write goes through the shared myModule.myConn, myCmd, myAdapter
    ''' and mySqldr, so myConn must already be open with myTr begun on it. The Aradddetail, AraddSN
    ''' and Araddlotno rows for mDocno are read back from the database rather than taken from the
    ''' form, so they must be written first.
    ''' </summary>
    Private Sub UpdateStockTotal(ByVal mDocno As String, ByVal mChk As String, ByVal myTr As Object)
        Dim Myds As DataSet
        Dim Myds1 As DataSet
        Dim Myds2 As DataSet
        Dim mySql As String
        Dim mCost As Decimal
        Dim myStockqty As Decimal
        Dim mNewStockqty As Decimal
        Dim myTotalcost As Decimal
        Dim myTotalOld As Decimal
        Dim myOldcost As Decimal

        Dim myItemIn As Boolean
        Dim mUppDate As Boolean
        Dim Myrow As Integer
        Dim Myrow1 As Integer
        Dim Myrow2 As Integer
        ' A setting value of "N" turns off stock-total upkeep, and the method then writes nothing.
        If myModule.myCalcStockTotal = "N" Then Exit Sub
        ' A blank or all-space document number returns before any query runs.
        If VB.Trim(mDocno).Length = 0 Then Exit Sub
        ' Each single quote is doubled so the number can sit inside the quoted literals of the
        ' Aradddetail, AraddSN and Araddlotno queries below.
        mDocno = mDocno.Replace("'", "''")
        mySql = ""

        ' Reads the document's detail lines back in Item order. The adapter's command carries
        ' myTr, so this read runs inside the same transaction as the writes that follow.
        mySql = "Select * From Aradddetail Where Docno='" & mDocno & "' Order By Item"
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myAdapter = New OleDbDataAdapter
                myModule.myAdapter.SelectCommand = New OleDbCommand(mySql, myModule.myConn, myTr)
            Case 1
                myModule.myAdapter = New SqlDataAdapter
                myModule.myAdapter.SelectCommand = New SqlCommand(mySql, myModule.myConn, myTr)
            Case 2
                myModule.myAdapter = New MySqlDataAdapter
                myModule.myAdapter.SelectCommand = New MySqlCommand(mySql, myModule.myConn, myTr)
        End Select
        Myds = New DataSet
        ' Fill creates the Aradddetail table in Myds. Because myConn is already open, Fill leaves
        ' it open afterwards.
        myModule.myAdapter.Fill(Myds, "Aradddetail")

        ' With no detail lines there is nothing to apply.
        If Myds.Tables("Aradddetail").Rows.Count = 0 Then Exit Sub
        ' These are set once here. Per row, myStockqty, myTotalOld and myOldcost are reset after
        ' each lookup, while mCost, myTotalcost and mNewStockqty are only reassigned by the
        ' Costtype branches below.
        mCost = 0
        myTotalcost = 0
        mNewStockqty = 0
        myStockqty = 0
        myTotalOld = 0
        myOldcost = 0

        Try
            For Myrow = 0 To Myds.Tables("Aradddetail").Rows.Count - 1
                ' Only lines whose Cuttype is "Y" move stock. Any other line is skipped with no
                ' reads or writes.
                If Myds.Tables("Aradddetail").Rows(Myrow)("Cuttype") = "Y" Then
                    ' mUppDate records whether Stocktotal already has a row for the code. myItemIn
                    ' records whether Stocklocation has one for the code and location. Each flag
                    ' later chooses Update over Insert.
                    mUppDate = False
                    myItemIn = False
                    ' Looks up the on-hand quantity of this code at the line's own location. The
                    ' code and location are written into the SQL text as quoted literals.
                    mySql = "Select * From Stocklocation Where Stcode = '" & Myds.Tables("Aradddetail").Rows(Myrow)("Stcode") & "' And "
                    mySql = mySql & "Locationcode = '" & Myds.Tables("Aradddetail").Rows(Myrow)("Locationcode") & "' "
                    With myModule.myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myModule.myConn
                        ' SqlClient will not run a command on a connection with a pending
                        ' transaction unless the command's Transaction is set, so every use of
                        ' myCmd below sets it.
                        .Transaction = myTr
                        myModule.mySqldr = .ExecuteReader
                    End With
                    ' Only the first returned row is read. HasRows together with a non-null Stcode
                    ' marks the row as found, and a missing row leaves myStockqty at 0.
                    myModule.mySqldr.Read()
                    myStockqty = 0
                    If myModule.mySqldr.HasRows = True Then
                        If Not IsDBNull(myModule.mySqldr.Item("Stcode")) Then
                            myStockqty = myModule.mySqldr.Item("Quan")
                            myItemIn = True
                        End If
                    End If
                    ' Closing here frees myConn for the Stocktotal read that follows.
                    myModule.mySqldr.Close()

                    ' Each row re-reads Stocktotal after earlier rows have written it in the same
                    ' transaction, so two lines with the same Stcode accumulate. For example, with
                    ' Totalquan 50 and two CUT lines of Stquan 5, the first writes 45 and the
                    ' second reads 45 and writes 40.
                    mySql = "Select * From Stocktotal Where Stcode = '" & Myds.Tables("Aradddetail").Rows(Myrow)("Stcode") & "' "
                    With myModule.myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myModule.myConn
                        .Transaction = myTr
                        myModule.mySqldr = .ExecuteReader
                    End With
                    myModule.mySqldr.Read()
                    myTotalOld = 0
                    myOldcost = 0
                    ' Stocktotal is keyed by Stcode alone. With no row, Totalquan and Sumcost
                    ' start from 0 and an Insert follows instead of an Update.
                    If myModule.mySqldr.HasRows = True Then
                        If Not IsDBNull(myModule.mySqldr.Item("Stcode")) Then
                            myTotalOld = myModule.mySqldr.Item("Totalquan")
                            myOldcost = myModule.mySqldr.Item("Sumcost")
                            mUppDate = True
                        End If
                    End If
                    myModule.mySqldr.Close()

                    ' Costtypes 1 and 2 are handled the same way: the line's Cost becomes the unit
                    ' cost, and the stock value is that cost times the new quantity. For example,
                    ' Totalquan 100, Stquan 10 and Cost 5 give 90 and 450 under CUT, or 110 and
                    ' 550 otherwise.
                    If Myds.Tables("Aradddetail").Rows(Myrow)("Costtype") = "1" Then
                        mCost = Myds.Tables("Aradddetail").Rows(Myrow)("Cost")
                        If mChk = "CUT" Then
                            ' mNewStockqty moves by Stquan here. For SNType "Y" and "F" rows it is
                            ' recomputed later from Quan.
                            mNewStockqty = myTotalOld - Myds.Tables("Aradddetail").Rows(Myrow)("Stquan")
                        Else
                            mNewStockqty = myTotalOld + Myds.Tables("Aradddetail").Rows(Myrow)("Stquan")
                        End If
                        myTotalcost = mCost * mNewStockqty
                    End If
                    If Myds.Tables("Aradddetail").Rows(Myrow)("Costtype") = "2" Then
                        mCost = Myds.Tables("Aradddetail").Rows(Myrow)("Cost")
                        If mChk = "CUT" Then
                            mNewStockqty = myTotalOld - Myds.Tables("Aradddetail").Rows(Myrow)("Stquan")
                        Else
                            mNewStockqty = myTotalOld + Myds.Tables("Aradddetail").Rows(Myrow)("Stquan")
                        End If
                        myTotalcost = mCost * mNewStockqty
                    End If
                    ' Costtype 3 keeps no cost: unit cost and stock value are written as 0, while
                    ' the quantity still moves by Stquan.
                    If Myds.Tables("Aradddetail").Rows(Myrow)("Costtype") = "3" Then
                        myTotalcost = 0
                        mCost = 0
                        If mChk = "CUT" Then
                            mNewStockqty = myTotalOld - Myds.Tables("Aradddetail").Rows(Myrow)("Stquan")
                        Else
                            mNewStockqty = myTotalOld + Myds.Tables("Aradddetail").Rows(Myrow)("Stquan")
                        End If
                    End If
                    ' Costtype 4 keeps a running stock value and derives a rounded average unit
                    ' cost from it. For example, Totalquan 100 with Sumcost 1000 and a line of
                    ' Stquan 20 and Sumcost 240 gives 120 units worth 1240, so Cost 10.33. Under
                    ' CUT the same figures give 80 units worth 760, so Cost 9.50.
                    If Myds.Tables("Aradddetail").Rows(Myrow)("Costtype") = "4" Then
                        mCost = 0
                        If mChk = "CUT" Then
                            myTotalcost = myOldcost - Myds.Tables("Aradddetail").Rows(Myrow)("Sumcost")
                            mNewStockqty = myTotalOld - Myds.Tables("Aradddetail").Rows(Myrow)("Stquan")
                        Else
                            myTotalcost = myOldcost + Myds.Tables("Aradddetail").Rows(Myrow)("Sumcost")
                            mNewStockqty = myTotalOld + Myds.Tables("Aradddetail").Rows(Myrow)("Stquan")
                        End If
                        ' When the new quantity is 0 the division is skipped, so Cost is written
                        ' as 0 while Sumcost keeps whatever value difference is left.
                        If mNewStockqty <> 0 Then
                            ' Math.Round on a Decimal rounds a midpoint to the even neighbour by
                            ' default, so 2.345 becomes 2.34.
                            mCost = Math.Round(myTotalcost / mNewStockqty, 2)
                        End If
                    End If

                    ' SNType "N" moves the quantity as one amount. Stocktotal moves by Stquan
                    ' using the cost worked out above, and then the line's own location moves by
                    ' the same Stquan.
                    If Myds.Tables("Aradddetail").Rows(Myrow)("SNType") = "N" Then
                        If mUppDate = True Then
                            mySql = "Update Stocktotal Set "
                            ' Invariant-culture formatting always uses a dot as the decimal
                            ' separator, whatever the machine's regional settings, so the number
                            ' reads as a valid SQL literal.
                            mySql = mySql & "Totalquan = " & mNewStockqty.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mySql = mySql & "Cost = " & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mySql = mySql & "Sumcost = " & myTotalcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            mySql = mySql & "Where Stcode = '" & Myds.Tables("Aradddetail").Rows(Myrow)("Stcode") & "' "

                            With myModule.myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myModule.myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        Else
                            ' With no Stocktotal row, a new row is inserted holding the computed
                            ' values. Under CUT this can start a code at a negative quantity, such
                            ' as -10 for a Stquan of 10.
                            mySql = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                            mySql = mySql & " Values ('" & Myds.Tables("Aradddetail").Rows(Myrow)("Stcode") & "',"
                            mySql = mySql & "" & mNewStockqty.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mySql = mySql & "" & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mySql = mySql & "" & myTotalcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"

                            With myModule.myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myModule.myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If

                        ' myItemIn still holds the result of the lookup at the start of this row,
                        ' so the update builds on the myStockqty read then.
                        If myItemIn = True Then
                            mySql = "Update Stocklocation "
                            If mChk = "CUT" Then
                                mySql = mySql & "Set Quan = " & CDec(myStockqty - Myds.Tables("Aradddetail").Rows(Myrow)("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            Else
                                mySql = mySql & "Set Quan = " & CDec(myStockqty + Myds.Tables("Aradddetail").Rows(Myrow)("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            End If
                            mySql = mySql & "Where Stcode = '" & Myds.Tables("Aradddetail").Rows(Myrow)("Stcode") & "' And "
                            mySql = mySql & "Locationcode = '" & Myds.Tables("Aradddetail").Rows(Myrow)("Locationcode") & "' "
                            With myModule.myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myModule.myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        Else
                            ' A missing location row is inserted starting from 0, so a CUT of
                            ' Stquan 4 creates it with Quan -4.
                            mySql = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                            mySql = mySql & " Values ('" & Myds.Tables("Aradddetail").Rows(Myrow)("Stcode") & "',"
                            mySql = mySql & "'" & Myds.Tables("Aradddetail").Rows(Myrow)("Locationcode") & "',"
                            If mChk = "CUT" Then
                                mySql = mySql & "" & CDec(myStockqty - Myds.Tables("Aradddetail").Rows(Myrow)("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            Else
                                mySql = mySql & "" & CDec(myStockqty + Myds.Tables("Aradddetail").Rows(Myrow)("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            End If
                            With myModule.myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myModule.myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If
                    Else
                        ' SNType "Y" rows move stock by Quan instead of Stquan, replacing the
                        ' quantity from the Costtype branch. Sumcost is written as that quantity
                        ' times mCost rather than myTotalcost. Locations are then adjusted by the
                        ' AraddSN rows stored for this line, not at the line's Locationcode.
                        If Myds.Tables("Aradddetail").Rows(Myrow)("SNType") = "Y" Then
                            If mChk = "CUT" Then
                                ' For example, Totalquan 50 and Quan 3 give 47 under CUT and 53
                                ' otherwise.
                                mNewStockqty = myTotalOld - Myds.Tables("Aradddetail").Rows(Myrow)("Quan")
                            Else
                                mNewStockqty = myTotalOld + Myds.Tables("Aradddetail").Rows(Myrow)("Quan")
                            End If
                            If mUppDate = True Then
                                mySql = "Update Stocktotal Set "
                                mySql = mySql & "Totalquan = " & mNewStockqty.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                mySql = mySql & "Cost = " & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                ' For example, a new quantity of 12 and mCost 10.33 give Sumcost
                                ' 123.96.
                                mySql = mySql & "Sumcost = " & (mNewStockqty * mCost).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                mySql = mySql & "Where Stcode = '" & Myds.Tables("Aradddetail").Rows(Myrow)("Stcode") & "' "

                                With myModule.myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mySql
                                    .Connection = myModule.myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            Else
                                mySql = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                                mySql = mySql & " Values ('" & Myds.Tables("Aradddetail").Rows(Myrow)("Stcode") & "',"
                                mySql = mySql & "" & mNewStockqty.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                mySql = mySql & "" & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                mySql = mySql & "" & (mNewStockqty * mCost).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                With myModule.myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mySql
                                    .Connection = myModule.myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                End With
                            End If
                            ' Groups the line's AraddSN rows by SNLocation and counts them, one
                            ' unit per row. Three rows at one location and two at another give QTY
                            ' values of 3 and 2. Item goes into the SQL unquoted, as a number.
                            mySql = "Select  SNLocation,Count(*) As QTY  From AraddSN Where Docno='" & mDocno & "' And Item = " & Myds.Tables("Aradddetail").Rows(Myrow)("Item") & " Group By  SNLocation"
                            Select Case myModule.myDatabasetype
                                Case 0
                                    myModule.myAdapter = New OleDbDataAdapter
                                    myModule.myAdapter.SelectCommand = New OleDbCommand(mySql, myModule.myConn, myTr)
                                Case 1
                                    myModule.myAdapter = New SqlDataAdapter
                                    myModule.myAdapter.SelectCommand = New SqlCommand(mySql, myModule.myConn, myTr)
                                Case 2
                                    myModule.myAdapter = New MySqlDataAdapter
                                    myModule.myAdapter.SelectCommand = New MySqlCommand(mySql, myModule.myConn, myTr)
                            End Select
                            Myds1 = New DataSet
                            myModule.myAdapter.Fill(Myds1, "AraddSN")
                            ' An empty result leaves every location untouched, although Stocktotal
                            ' has already moved above.
                            For Myrow1 = 0 To Myds1.Tables("AraddSN").Rows.Count - 1
                                mySql = "Select * From Stocklocation Where Stcode = '" & Myds.Tables("Aradddetail").Rows(Myrow)("Stcode") & "' And "
                                mySql = mySql & "Locationcode = '" & Myds1.Tables("AraddSN").Rows(Myrow1)("SNLocation") & "' "
                                With myModule.myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mySql
                                    .Connection = myModule.myConn
                                    .Transaction = myTr
                                    myModule.mySqldr = .ExecuteReader
                                End With
                                myModule.mySqldr.Read()
                                ' Both are reset for each location, because the values left from
                                ' the row's first lookup belong to the line's own Locationcode.
                                myStockqty = 0
                                myItemIn = False
                                If myModule.mySqldr.HasRows = True Then
                                    If Not IsDBNull(myModule.mySqldr.Item("Stcode")) Then
                                        myStockqty = myModule.mySqldr.Item("Quan")
                                        myItemIn = True
                                    End If
                                End If
                                myModule.mySqldr.Close()
                                ' An existing Quan moves by QTY. For example, Quan 7 with QTY 3
                                ' becomes 4 under CUT and 10 otherwise.
                                If myItemIn = True Then
                                    mySql = "Update Stocklocation "
                                    If mChk = "CUT" Then
                                        mySql = mySql & "Set Quan = " & CDec(myStockqty - Myds1.Tables("AraddSN").Rows(Myrow1)("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                    Else
                                        mySql = mySql & "Set Quan = " & CDec(myStockqty + Myds1.Tables("AraddSN").Rows(Myrow1)("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                    End If

                                    mySql = mySql & "Where Stcode = '" & Myds.Tables("Aradddetail").Rows(Myrow)("Stcode") & "' And "
                                    mySql = mySql & "Locationcode = '" & Myds1.Tables("AraddSN").Rows(Myrow1)("SNLocation") & "' "

                                    With myModule.myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = mySql
                                        .Connection = myModule.myConn
                                        .Transaction = myTr
                                        .ExecuteNonQuery()
                                    End With
                                Else
                                    mySql = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                                    mySql = mySql & " Values ('" & Myds.Tables("Aradddetail").Rows(Myrow)("Stcode") & "',"
                                    mySql = mySql & "'" & Myds1.Tables("AraddSN").Rows(Myrow1)("SNLocation") & "',"
                                    If mChk = "CUT" Then
                                        mySql = mySql & "" & CDec(myStockqty - Myds1.Tables("AraddSN").Rows(Myrow1)("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                    Else
                                        mySql = mySql & "" & CDec(myStockqty + Myds1.Tables("AraddSN").Rows(Myrow1)("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                    End If
                                    With myModule.myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = mySql
                                        .Connection = myModule.myConn
                                        .Transaction = myTr
                                        .ExecuteNonQuery()
                                    End With
                                End If
                            Next Myrow1

                        Else
                            ' SNType "F" rows follow the same Stocktotal rule as "Y", then adjust
                            ' locations from the Araddlotno rows. A row whose SNType is none of
                            ' "N", "Y" or "F" writes nothing.
                            If Myds.Tables("Aradddetail").Rows(Myrow)("SNType") = "F" Then
                                If mChk = "CUT" Then
                                    mNewStockqty = myTotalOld - Myds.Tables("Aradddetail").Rows(Myrow)("Quan")
                                Else
                                    mNewStockqty = myTotalOld + Myds.Tables("Aradddetail").Rows(Myrow)("Quan")
                                End If
                                If mUppDate = True Then
                                    mySql = "Update Stocktotal Set "
                                    mySql = mySql & "Totalquan = " & mNewStockqty.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                    mySql = mySql & "Cost = " & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                    mySql = mySql & "Sumcost = " & (mNewStockqty * mCost).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                    mySql = mySql & "Where Stcode = '" & Myds.Tables("Aradddetail").Rows(Myrow)("Stcode") & "' "

                                    With myModule.myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = mySql
                                        .Connection = myModule.myConn
                                        .Transaction = myTr
                                        .ExecuteNonQuery()
                                    End With
                                Else
                                    mySql = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                                    mySql = mySql & " Values ('" & Myds.Tables("Aradddetail").Rows(Myrow)("Stcode") & "',"
                                    mySql = mySql & "" & mNewStockqty.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                    mySql = mySql & "" & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                    mySql = mySql & "" & (mNewStockqty * mCost).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"

                                    With myModule.myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = mySql
                                        .Connection = myModule.myConn
                                        .Transaction = myTr
                                        .ExecuteNonQuery()
                                    End With
                                End If
                                ' Sums Lotquan per Lotlocation for this document, code and item.
                                ' For example, lots of 4 and 6 at one location give a single QTY
                                ' of 10.
                                mySql = "Select  Lotlocation,Sum(Lotquan) As QTY  From Araddlotno "
                                mySql = mySql & " Where Docno='" & mDocno & "' "
                                mySql = mySql & " And Stcode = '" & Myds.Tables("Aradddetail").Rows(Myrow)("Stcode") & "' "
                                mySql = mySql & " And Item = " & Myds.Tables("Aradddetail").Rows(Myrow)("Item") & " "
                                mySql = mySql & " Group By  Lotlocation Order by Lotlocation "
                                Select Case myModule.myDatabasetype
                                    Case 0
                                        myModule.myAdapter = New OleDbDataAdapter
                                        myModule.myAdapter.SelectCommand = New OleDbCommand(mySql, myModule.myConn, myTr)
                                    Case 1
                                        myModule.myAdapter = New SqlDataAdapter
                                        myModule.myAdapter.SelectCommand = New SqlCommand(mySql, myModule.myConn, myTr)
                                    Case 2
                                        myModule.myAdapter = New MySqlDataAdapter
                                        myModule.myAdapter.SelectCommand = New MySqlCommand(mySql, myModule.myConn, myTr)
                                End Select
                                Myds2 = New DataSet
                                myModule.myAdapter.Fill(Myds2, "Araddlotno")
                                ' Each summed location is read, then updated or inserted, in the
                                ' same way as the serial-number locations above.
                                For Myrow2 = 0 To Myds2.Tables("Araddlotno").Rows.Count - 1
                                    mySql = "Select * From Stocklocation Where Stcode = '" & Myds.Tables("Aradddetail").Rows(Myrow)("Stcode") & "' And "
                                    mySql = mySql & "Locationcode = '" & Myds2.Tables("Araddlotno").Rows(Myrow2)("Lotlocation") & "' "
                                    With myModule.myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = mySql
                                        .Connection = myModule.myConn
                                        .Transaction = myTr
                                        myModule.mySqldr = .ExecuteReader
                                    End With
                                    myModule.mySqldr.Read()
                                    ' This reset stops a location with no Stocklocation row from
                                    ' inheriting the quantity of the previous lot location.
                                    myStockqty = 0
                                    myItemIn = False
                                    If myModule.mySqldr.HasRows = True Then
                                        If Not IsDBNull(myModule.mySqldr.Item("Stcode")) Then
                                            myStockqty = myModule.mySqldr.Item("Quan")
                                            myItemIn = True
                                        End If
                                    End If
                                    myModule.mySqldr.Close()

                                    If myItemIn = True Then
                                        mySql = "Update Stocklocation "
                                        If mChk = "CUT" Then
                                            mySql = mySql & "Set Quan = " & CDec(myStockqty - Myds2.Tables("Araddlotno").Rows(Myrow2)("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                        Else
                                            mySql = mySql & "Set Quan = " & CDec(myStockqty + Myds2.Tables("Araddlotno").Rows(Myrow2)("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                        End If
                                        mySql = mySql & "Where Stcode = '" & Myds.Tables("Aradddetail").Rows(Myrow)("Stcode") & "' And "
                                        mySql = mySql & "Locationcode = '" & Myds2.Tables("Araddlotno").Rows(Myrow2)("Lotlocation") & "' "

                                        With myModule.myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = mySql
                                            .Connection = myModule.myConn
                                            .Transaction = myTr
                                            .ExecuteNonQuery()
                                        End With
                                    Else
                                        ' A new location row starts from 0, so a CUT of QTY 10
                                        ' inserts Quan -10.
                                        mySql = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                                        mySql = mySql & " Values ('" & Myds.Tables("Aradddetail").Rows(Myrow)("Stcode") & "',"
                                        mySql = mySql & "'" & Myds2.Tables("Araddlotno").Rows(Myrow2)("Lotlocation") & "',"
                                        If mChk = "CUT" Then
                                            mySql = mySql & "" & CDec(myStockqty - Myds2.Tables("Araddlotno").Rows(Myrow2)("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                        Else
                                            mySql = mySql & "" & CDec(myStockqty + Myds2.Tables("Araddlotno").Rows(Myrow2)("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                        End If
                                        With myModule.myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = mySql
                                            .Connection = myModule.myConn
                                            .Transaction = myTr
                                            .ExecuteNonQuery()
                                        End With
                                    End If
                                Next Myrow2
                            End If
                        End If
                    End If
                End If
            Next Myrow
        Catch ex As Exception
            ' The error is passed up: the caller shows it and rolls myTr back instead of committing.
            If myModule.mySqldr IsNot Nothing AndAlso Not myModule.mySqldr.IsClosed Then myModule.mySqldr.Close()
            ' Throw with no argument rethrows the same exception with its original stack trace.
            ' The open reader is closed first, because an open reader on myConn would block any
            ' further command on it.
            Throw
        End Try
    End Sub

End Class
