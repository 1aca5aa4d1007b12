Imports System.Data
Imports System.Math
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinToolTip

Partial Public Class Frm_apadd
    Inherits System.Windows.Forms.Form

#Region "Updated Detail"

    ''' <summary>
    ''' Applies every Cuttype "Y" line of receipt mDocno to Stocktotal and Stocklocation inside
    ''' myTr. When mChk is "CUT" the line quantities are subtracted; any other value adds them, so a
    ''' call with the other mode undoes the quantities of a posting. myTr must be a transaction of
    ''' the engine chosen by myDatabasetype, opened on myConn.
    ''' </summary>
    Private Sub UpdateStockTotal(ByVal mDocno As String, ByVal mChk As String, ByVal myTr As Object)
        ' When myCalcStockTotal is "N", nothing is read or written.
        If myCalcStockTotal = "N" Then Exit Sub
        ' A blank or whitespace-only document number returns before any query runs.
        If Trim(mDocno).Length = 0 Then Exit Sub

        ' myDs holds the document's detail lines, read once at the start. The loop below walks
        ' this copy, so the statements it issues do not change which lines are processed.
        Dim myDs As DataSet

        ' mCmd is reused for every statement. Each query and write below assigns it fresh text
        ' before running.
        Dim mCmd As String
        ' mSumCost is the Sumcost read from Stocktotal for the current item. mTrancost is the
        ' Sumcost written back after the line is applied.
        Dim mTrancost, mSumCost As Decimal
        ' mTotalqua is the stored Totalquan for the item before this line is applied. mQua1
        ' further down holds the value after it.
        Dim mTotalqua As Decimal
        ' mQua is the stored quantity at one location. It is read again for every location that a
        ' line touches.
        Dim mQua As Decimal
        ' mCost is the unit cost written to Stocktotal.Cost. For cost type 4 it is the rounded
        ' average rather than the line cost.
        Dim mCost As Decimal
        ' The two flags choose between Update and Insert. True means a matching row was read, so
        ' the write updates it. False means a new row is inserted.
        Dim mLocationStockExist As Boolean
        Dim i As Integer
        Dim mStocktotalExist As Boolean
        ' myDs1 holds the serial count per location for one serial line, and myDs2 holds the lot
        ' quantity per location for one lot line. Both are rebuilt for each such line.
        Dim myDs1 As DataSet
        Dim J As Integer
        Dim mQua1 As Decimal
        Dim myDs2 As DataSet
        Dim k As Integer

        mCmd = ""
        ' Lines are posted in Item order. All reads below run inside myTr, so a later line with
        ' the same Stcode sees the totals an earlier line just wrote and builds on them.
        mCmd = "Select * From Apadddetail Where Docno=" & ParamMark(0) & " Order By Item"
        ' Each command is created with myTr as well as myConn. SqlClient refuses to run a command
        ' on a connection with a pending transaction unless the command carries that transaction,
        ' and the other engines get it too so every read and write stays in the same unit of work.
        Select Case myDatabasetype
            Case 0
                myAdapter = New OleDbDataAdapter()
                myAdapter.SelectCommand = New OleDbCommand(mCmd, myConn, myTr)
            Case 1
                myAdapter = New SqlDataAdapter()
                myAdapter.SelectCommand = New SqlClient.SqlCommand(mCmd, myConn, myTr)
            Case 2
                myAdapter = New MySqlDataAdapter()
                myAdapter.SelectCommand = New MySqlCommand(mCmd, myConn, myTr)
        End Select
        ' ParamMark(0) put "@p0" or "?" into the text, and SetCommandParameters binds mDocno under
        ' the name "@p0". The placeholder and the value therefore line up on every engine.
        SetCommandParameters(myAdapter.SelectCommand, mDocno)

        myDs = New DataSet()
        ' myConn is already open here. Fill leaves an open connection open, so the later commands
        ' on myConn and myTr can carry on.
        myAdapter.Fill(myDs, "Apadddetail")

        ' This query sits outside the Try, so a failure here reaches the caller, as failures in
        ' the loop do.
        If myDs.Tables("Apadddetail").Rows.Count = 0 Then Exit Sub

        ' These are set once, not once per line. Only the Costtype branches below recompute mCost,
        ' mTrancost and mQua1, so a line whose Costtype is not 1 to 4 reuses mCost and mTrancost
        ' from the previous line, or zeros on the first line. On a Normal line it also reuses
        ' mQua1.
        mTrancost = 0
        mSumCost = 0
        mTotalqua = 0
        mQua = 0
        mCost = 0
        mQua1 = 0
        'check if stock is already exist or not
        Try
            ' The index runs over the rows held in myDs, in the Item order the query returned.
            For i = 0 To myDs.Tables("Apadddetail").Rows.Count - 1
                ' Lines with any other Cuttype are skipped entirely, and no Stocktotal or
                ' Stocklocation row is read or written for them.
                If myDs.Tables("Apadddetail").Rows(i).Item("Cuttype") = "Y" Then
                    ' Both flags are reset for each line, so a row found for the previous item is
                    ' not taken as existing for this one.
                    mStocktotalExist = False
                    mLocationStockExist = False

                    ' This location row only serves Normal items. Serial and lot items re-read
                    ' Stocklocation for each of their own locations further down.
                    mCmd = "Select * From Stocklocation Where Stcode = " & ParamMark(0) & " And "
                    mCmd = mCmd & "Locationcode = " & ParamMark(1) & " "
                    ' The values go in the same order as the markers: Stcode for @p0 and
                    ' Locationcode for @p1.
                    SetCommandParameters(myCmd, myDs.Tables("Apadddetail").Rows(i).Item("Stcode"), myDs.Tables("Apadddetail").Rows(i).Item("Locationcode"))
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mCmd
                        .Connection = myConn
                        .Transaction = myTr
                        ' mySqldr is a shared field. The Catch at the end relies on it to close a
                        ' reader left open by a failed statement.
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    mQua = 0
                    ' With no row, or a null Stcode, mQua stays 0 and the flag stays False, so the
                    ' write below becomes an insert instead of an update.
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Stcode")) Then
                            ' The stored Quan is what the location holds before this line. The
                            ' later Set Quan adds to it or subtracts from it.
                            mQua = mySqldr.Item("Quan")
                            mLocationStockExist = True
                        End If
                    End If
                    ' The reader is closed before the next command because the same connection
                    ' can't run another command while a reader is open.
                    mySqldr.Close()
                    ' SetCommandParameters also clears the list before binding, so each statement
                    ' runs with only its own values.
                    myCmd.Parameters.Clear()

                    ' Stocktotal has one row per Stcode and no location column. Every line for an
                    ' item adds into the same total, whatever its location.
                    mCmd = "Select * From Stocktotal Where Stcode = " & ParamMark(0) & " "
                    SetCommandParameters(myCmd, myDs.Tables("Apadddetail").Rows(i).Item("Stcode"))
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mCmd
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    mTotalqua = 0
                    mSumCost = 0
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Stcode")) Then
                            ' A null Totalquan or Sumcost can't be assigned to a Decimal, so it
                            ' throws, and the Catch below passes it to the caller.
                            mTotalqua = mySqldr.Item("Totalquan")
                            ' mTotalqua and mSumCost are the starting figures for every cost-type
                            ' branch below.
                            mSumCost = mySqldr.Item("Sumcost")
                            mStocktotalExist = True
                        End If
                    End If
                    mySqldr.Close()
                    myCmd.Parameters.Clear()

                    ' Cost types 1 and 2 take the line cost as the new unit cost and revalue the
                    ' whole stock at it. For example, 10 on hand plus 5 received at 12 gives
                    ' Totalquan 15 and Sumcost 180.
                    If myDs.Tables("Apadddetail").Rows(i).Item("Costtype") = "1" Then
                        mCost = myDs.Tables("Apadddetail").Rows(i).Item("Cost")
                        If mChk = "CUT" Then
                            ' CUT mirrors the add in the example above. Totalquan 15 minus Stquan
                            ' 5 gives 10, and at the line cost of 12 the Sumcost becomes 120.
                            mQua1 = mTotalqua - myDs.Tables("Apadddetail").Rows(i).Item("Stquan")
                        Else
                            mQua1 = mTotalqua + myDs.Tables("Apadddetail").Rows(i).Item("Stquan")
                        End If
                        mTrancost = mCost * mQua1
                    End If

                    ' Cost type 2 is worked out exactly as cost type 1 in this method.
                    If myDs.Tables("Apadddetail").Rows(i).Item("Costtype") = "2" Then
                        mCost = myDs.Tables("Apadddetail").Rows(i).Item("Cost")
                        If mChk = "CUT" Then
                            mQua1 = mTotalqua - myDs.Tables("Apadddetail").Rows(i).Item("Stquan")
                        Else
                            mQua1 = mTotalqua + myDs.Tables("Apadddetail").Rows(i).Item("Stquan")
                        End If
                        mTrancost = mCost * mQua1
                    End If

                    ' Cost type 3 writes a zero cost and a zero stock value.
                    If myDs.Tables("Apadddetail").Rows(i).Item("Costtype") = "3" Then
                        mTrancost = 0
                        mCost = 0
                        If mChk = "CUT" Then
                            mQua1 = mTotalqua - myDs.Tables("Apadddetail").Rows(i).Item("Stquan")
                        Else
                            mQua1 = mTotalqua + myDs.Tables("Apadddetail").Rows(i).Item("Stquan")
                        End If
                    End If

                    ' Cost type 4 keeps a weighted average. For example, 10 on hand worth 100 plus
                    ' a line of 5 worth 80 gives 15 worth 180, so Cost is 12.00. CUT takes both
                    ' amounts off again.
                    If myDs.Tables("Apadddetail").Rows(i).Item("Costtype") = "4" Then
                        ' mCost starts at 0, so a resulting quantity of 0 leaves Cost at 0 rather
                        ' than at the previous line's value.
                        mCost = 0
                        If mChk = "CUT" Then
                            ' Undoing the example above: 15 on hand worth 180, less a CUT line of
                            ' 5 worth 80, gives 10 worth 100 and a Cost of 10.00.
                            mTrancost = mSumCost - myDs.Tables("Apadddetail").Rows(i).Item("Sumcost")
                            mQua1 = mTotalqua - myDs.Tables("Apadddetail").Rows(i).Item("Stquan")
                        Else
                            mTrancost = mSumCost + myDs.Tables("Apadddetail").Rows(i).Item("Sumcost")
                            mQua1 = mTotalqua + myDs.Tables("Apadddetail").Rows(i).Item("Stquan")
                        End If
                        ' When the resulting quantity is 0, Cost stays 0 while Sumcost keeps
                        ' whatever value remains.
                        If mQua1 <> 0 Then
                            ' Math.Round to two digits rounds half to even by default. For
                            ' example, 100 over 3 pieces gives 33.33, and 0.125 would round to
                            ' 0.12.
                            mCost = Math.Round(mTrancost / mQua1, 2)
                        End If
                    End If

                    ' Normal items move Stquan at the line's own Locationcode. An SNType other
                    ' than N, Y or F writes nothing for that line.
                    If myDs.Tables("Apadddetail").Rows(i).Item("SNType") = "N" Then 'Normal
                        ' mQua1, mCost and mTrancost come from this line's cost-type branch above.
                        If mStocktotalExist = True Then
                            mCmd = "Update Stocktotal Set "
                            ' The numbers are written into the SQL text with the invariant
                            ' culture, so the decimal separator is always a point whatever the
                            ' regional settings. For example, 12.5 stays "12.5" and never becomes
                            ' "12,5".
                            mCmd = mCmd & "Totalquan = " & mQua1.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mCmd = mCmd & "Cost = " & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mCmd = mCmd & "Sumcost = " & mTrancost.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            ' Only Stcode is bound as a parameter. The three numbers are part of
                            ' the text.
                            mCmd = mCmd & "Where Stcode = " & ParamMark(0) & " "
                            SetCommandParameters(myCmd, myDs.Tables("Apadddetail").Rows(i).Item("Stcode"))
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mCmd
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                                .Parameters.Clear()
                            End With
                        Else
                            ' With no Stocktotal row, the stored figures were taken as 0, so a CUT
                            ' inserts a negative Totalquan. For example, cost type 1 with Stquan 5
                            ' inserts -5.
                            mCmd = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                            mCmd = mCmd & " Values (" & ParamMark(0) & ","
                            mCmd = mCmd & "" & mQua1.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mCmd = mCmd & "" & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mCmd = mCmd & "" & mTrancost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            SetCommandParameters(myCmd, myDs.Tables("Apadddetail").Rows(i).Item("Stcode"))
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mCmd
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                                .Parameters.Clear()
                            End With
                        End If

                        ' The location quantity moves by Stquan, the same amount Totalquan moved
                        ' above.
                        If mLocationStockExist = True Then
                            mCmd = "Update Stocklocation "
                            If mChk = "CUT" Then
                                ' The new location quantity is the stored quantity plus or minus
                                ' Stquan.
                                mCmd = mCmd & "Set Quan = " & CDec(mQua - myDs.Tables("Apadddetail").Rows(i).Item("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            Else
                                ' For example, 8 stored at the location plus a line Stquan of 4
                                ' writes 12, and a CUT would write 4.
                                mCmd = mCmd & "Set Quan = " & CDec(mQua + myDs.Tables("Apadddetail").Rows(i).Item("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            End If
                            ' Both markers are bound again below, because SetCommandParameters
                            ' clears the list each time.
                            mCmd = mCmd & "Where Stcode = " & ParamMark(0) & " And "
                            mCmd = mCmd & "Locationcode = " & ParamMark(1) & " "
                            SetCommandParameters(myCmd, myDs.Tables("Apadddetail").Rows(i).Item("Stcode"), myDs.Tables("Apadddetail").Rows(i).Item("Locationcode"))
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mCmd
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                                .Parameters.Clear()
                            End With
                        Else
                            ' With no stored row mQua is 0, so a CUT inserts the negated quantity,
                            ' and an add inserts the quantity itself.
                            mCmd = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                            mCmd = mCmd & " Values (" & ParamMark(0) & ","
                            mCmd = mCmd & "" & ParamMark(1) & ","
                            If mChk = "CUT" Then
                                mCmd = mCmd & "" & CDec(mQua - myDs.Tables("Apadddetail").Rows(i).Item("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            Else
                                mCmd = mCmd & "" & CDec(mQua + myDs.Tables("Apadddetail").Rows(i).Item("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            End If
                            ' Stcode and Locationcode are bound as @p0 and @p1, while the quantity
                            ' is part of the text.
                            SetCommandParameters(myCmd, myDs.Tables("Apadddetail").Rows(i).Item("Stcode"), myDs.Tables("Apadddetail").Rows(i).Item("Locationcode"))
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mCmd
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                                .Parameters.Clear()
                            End With
                        End If
                    ElseIf myDs.Tables("Apadddetail").Rows(i).Item("SNType") = "Y" Then 'Serial
                        ' Serial lines use Quan rather than Stquan, which replaces the mQua1
                        ' worked out above. Sumcost is recomputed as mQua1 * mCost rather than
                        ' taken from mTrancost.
                        If mChk = "CUT" Then
                            ' For example, a stored Totalquan of 10 and a serial line with Quan 3
                            ' give 13 on an add and 7 on a CUT.
                            mQua1 = mTotalqua - myDs.Tables("Apadddetail").Rows(i).Item("Quan")
                        Else
                            mQua1 = mTotalqua + myDs.Tables("Apadddetail").Rows(i).Item("Quan")
                        End If

                        ' As with Normal lines, the flag read from Stocktotal chooses between
                        ' Update and Insert.
                        If mStocktotalExist = True Then
                            mCmd = "Update Stocktotal Set "
                            mCmd = mCmd & "Totalquan = " & mQua1.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mCmd = mCmd & "Cost = " & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            ' mCost is the figure rounded in the cost-type branch, so for cost
                            ' type 4 this product can differ from mTrancost. For example, 140
                            ' spread over 13 rounds to 10.77, and 13 times 10.77 writes 140.01.
                            mCmd = mCmd & "Sumcost = " & (mQua1 * mCost).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            mCmd = mCmd & "Where Stcode = " & ParamMark(0) & " "
                            SetCommandParameters(myCmd, myDs.Tables("Apadddetail").Rows(i).Item("Stcode"))
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mCmd
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                                .Parameters.Clear()
                            End With
                        Else
                            mCmd = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                            mCmd = mCmd & " Values (" & ParamMark(0) & ","
                            mCmd = mCmd & "" & mQua1.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mCmd = mCmd & "" & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mCmd = mCmd & "" & (mQua1 * mCost).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            SetCommandParameters(myCmd, myDs.Tables("Apadddetail").Rows(i).Item("Stcode"))
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mCmd
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                                .Parameters.Clear()
                            End With
                        End If

                        ' This returns one row per serial location, where QTY is the number of
                        ' serials there, so each serial counts as one unit. The location split
                        ' comes from ApaddSN, not from the line's Locationcode.
                        mCmd = "Select  SNLocation,Count(*) As QTY  From ApaddSN" & " Where Docno=" & ParamMark(0) & "" & " And Item = " & myDs.Tables("Apadddetail").Rows(i).Item("Item") & " Group By  SNLocation"
                        Select Case myDatabasetype
                            Case 0
                                ' Reusing myAdapter is harmless here, because the detail rows
                                ' being looped over are already held in myDs.
                                myAdapter = New OleDbDataAdapter()
                                myAdapter.SelectCommand = New OleDbCommand(mCmd, myConn, myTr)
                            Case 1
                                myAdapter = New SqlDataAdapter()
                                myAdapter.SelectCommand = New SqlClient.SqlCommand(mCmd, myConn, myTr)
                            Case 2
                                myAdapter = New MySqlDataAdapter()
                                myAdapter.SelectCommand = New MySqlCommand(mCmd, myConn, myTr)
                        End Select
                        ' Only mDocno is bound, as @p0. The Item number goes into the text
                        ' straight from the detail row.
                        SetCommandParameters(myAdapter.SelectCommand, mDocno)

                        myDs1 = New DataSet()
                        ' Fill runs inside myTr on the open connection, and each serial line gets
                        ' a fresh myDs1.
                        myAdapter.Fill(myDs1, "ApaddSN")

                        ' When ApaddSN has no rows for this Item, the loop runs zero times, so
                        ' Stocktotal has already changed but no location does.
                        For J = 0 To myDs1.Tables("ApaddSN").Rows.Count - 1
                            mCmd = "Select * From Stocklocation Where Stcode = " & ParamMark(0) & " And "
                            mCmd = mCmd & "Locationcode = " & ParamMark(1) & " "
                            ' Each serial group's SNLocation is used as the location code, so
                            ' serials of one line can land at different locations.
                            SetCommandParameters(myCmd, myDs.Tables("Apadddetail").Rows(i).Item("Stcode"), myDs1.Tables("ApaddSN").Rows(J).Item("SNLocation"))
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mCmd
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With

                            mySqldr.Read()
                            mQua = 0
                            ' The flag is reset for each location so that the result for the
                            ' previous location isn't carried over.
                            mLocationStockExist = False
                            If mySqldr.HasRows = True Then
                                If Not IsDBNull(mySqldr.Item("Stcode")) Then
                                    mQua = mySqldr.Item("Quan")
                                    mLocationStockExist = True
                                End If
                            End If
                            mySqldr.Close()
                            myCmd.Parameters.Clear()

                            If mLocationStockExist = True Then
                                mCmd = "Update Stocklocation "
                                If mChk = "CUT" Then
                                    ' For example, a location holding 10 with 3 serials there: a
                                    ' CUT writes 7 and an add writes 13.
                                    mCmd = mCmd & "Set Quan = " & CDec(mQua - myDs1.Tables("ApaddSN").Rows(J).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                Else
                                    mCmd = mCmd & "Set Quan = " & CDec(mQua + myDs1.Tables("ApaddSN").Rows(J).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                End If
                                mCmd = mCmd & "Where Stcode = " & ParamMark(0) & " And "
                                mCmd = mCmd & "Locationcode = " & ParamMark(1) & " "
                                SetCommandParameters(myCmd, myDs.Tables("Apadddetail").Rows(i).Item("Stcode"), myDs1.Tables("ApaddSN").Rows(J).Item("SNLocation"))
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mCmd
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                    .Parameters.Clear()
                                End With
                            Else
                                ' With no stored row, mQua is 0, so a CUT inserts the negated
                                ' count, such as -3 for three serials.
                                mCmd = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                                mCmd = mCmd & " Values (" & ParamMark(0) & ","
                                mCmd = mCmd & "" & ParamMark(1) & ","
                                If mChk = "CUT" Then
                                    mCmd = mCmd & "" & CDec(mQua - myDs1.Tables("ApaddSN").Rows(J).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                Else
                                    mCmd = mCmd & "" & CDec(mQua + myDs1.Tables("ApaddSN").Rows(J).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                End If
                                SetCommandParameters(myCmd, myDs.Tables("Apadddetail").Rows(i).Item("Stcode"), myDs1.Tables("ApaddSN").Rows(J).Item("SNLocation"))
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mCmd
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                    .Parameters.Clear()
                                End With
                            End If
                        Next
                    ElseIf myDs.Tables("Apadddetail").Rows(i).Item("SNType") = "F" Then
                        ' Lot lines follow the serial rule: Quan sets the new total, and Sumcost
                        ' is mQua1 * mCost.
                        If mChk = "CUT" Then
                            ' For example, a stored Totalquan of 20 and a lot line with Quan 6
                            ' give 26 on an add and 14 on a CUT.
                            mQua1 = mTotalqua - myDs.Tables("Apadddetail").Rows(i).Item("Quan")
                        Else
                            mQua1 = mTotalqua + myDs.Tables("Apadddetail").Rows(i).Item("Quan")
                        End If

                        If mStocktotalExist = True Then
                            mCmd = "Update Stocktotal Set "
                            mCmd = mCmd & "Totalquan = " & mQua1.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mCmd = mCmd & "Cost = " & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mCmd = mCmd & "Sumcost = " & (mQua1 * mCost).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            mCmd = mCmd & "Where Stcode = " & ParamMark(0) & " "
                            SetCommandParameters(myCmd, myDs.Tables("Apadddetail").Rows(i).Item("Stcode"))
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mCmd
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                                .Parameters.Clear()
                            End With
                        Else
                            mCmd = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                            mCmd = mCmd & " Values (" & ParamMark(0) & ","
                            mCmd = mCmd & "" & mQua1.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mCmd = mCmd & "" & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mCmd = mCmd & "" & (mQua1 * mCost).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            SetCommandParameters(myCmd, myDs.Tables("Apadddetail").Rows(i).Item("Stcode"))
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mCmd
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                                .Parameters.Clear()
                            End With
                        End If

                        ' Lot quantities are summed per Lotlocation. Unlike the serial query, this
                        ' one also filters on Stcode.
                        mCmd = "Select  Lotlocation,Sum(Lotquan) As QTY  From Apaddlotno "
                        mCmd = mCmd & " Where Docno=" & ParamMark(0) & " "
                        mCmd = mCmd & " And Stcode = " & ParamMark(1) & " "
                        ' Item goes into the text as a number from the detail row. Only Docno and
                        ' Stcode are bound.
                        mCmd = mCmd & " And Item = " & myDs.Tables("Apadddetail").Rows(i).Item("Item") & " "
                        mCmd = mCmd & " Group By  Lotlocation Order by Lotlocation "
                        Select Case myDatabasetype
                            Case 0
                                myAdapter = New OleDbDataAdapter()
                                myAdapter.SelectCommand = New OleDbCommand(mCmd, myConn, myTr)
                            Case 1
                                myAdapter = New SqlDataAdapter()
                                myAdapter.SelectCommand = New SqlClient.SqlCommand(mCmd, myConn, myTr)
                            Case 2
                                myAdapter = New MySqlDataAdapter()
                                myAdapter.SelectCommand = New MySqlCommand(mCmd, myConn, myTr)
                        End Select
                        ' The values go in marker order, document number then Stcode, which
                        ' matches @p0 and @p1, or the two "?" markers for OleDb.
                        SetCommandParameters(myAdapter.SelectCommand, mDocno, myDs.Tables("Apadddetail").Rows(i).Item("Stcode"))

                        myDs2 = New DataSet()
                        ' Each lot line gets a fresh myDs2 holding one row per Lotlocation, with
                        ' its summed Lotquan as QTY.
                        myAdapter.Fill(myDs2, "Apaddlotno")

                        ' The loop runs in Lotlocation order. When a line has no lot rows, only
                        ' Stocktotal changes.
                        For k = 0 To myDs2.Tables("Apaddlotno").Rows.Count - 1
                            mCmd = "Select * From Stocklocation Where Stcode = " & ParamMark(0) & " And "
                            mCmd = mCmd & "Locationcode = " & ParamMark(1) & " "
                            ' Lotlocation is used as the location code, giving one location write
                            ' per group.
                            SetCommandParameters(myCmd, myDs.Tables("Apadddetail").Rows(i).Item("Stcode"), myDs2.Tables("Apaddlotno").Rows(k).Item("Lotlocation"))
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mCmd
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With

                            mySqldr.Read()
                            mQua = 0
                            mLocationStockExist = False
                            If mySqldr.HasRows = True Then
                                If Not IsDBNull(mySqldr.Item("Stcode")) Then
                                    mQua = mySqldr.Item("Quan")
                                    mLocationStockExist = True
                                End If
                            End If
                            mySqldr.Close()
                            myCmd.Parameters.Clear()

                            If mLocationStockExist = True Then
                                mCmd = "Update Stocklocation "
                                If mChk = "CUT" Then
                                    ' For example, lots of 4 and 2 at one location sum to a QTY of
                                    ' 6. If that location holds 10, a CUT writes 4 and an add
                                    ' writes 16.
                                    mCmd = mCmd & "Set Quan = " & CDec(mQua - myDs2.Tables("Apaddlotno").Rows(k).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                Else
                                    mCmd = mCmd & "Set Quan = " & CDec(mQua + myDs2.Tables("Apaddlotno").Rows(k).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                End If
                                mCmd = mCmd & "Where Stcode = " & ParamMark(0) & " And "
                                mCmd = mCmd & "Locationcode = " & ParamMark(1) & " "
                                SetCommandParameters(myCmd, myDs.Tables("Apadddetail").Rows(i).Item("Stcode"), myDs2.Tables("Apaddlotno").Rows(k).Item("Lotlocation"))
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mCmd
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                    .Parameters.Clear()
                                End With
                            Else
                                mCmd = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                                mCmd = mCmd & " Values (" & ParamMark(0) & ","
                                mCmd = mCmd & "" & ParamMark(1) & ","
                                If mChk = "CUT" Then
                                    ' With no stored row, mQua is 0, so in the example above an
                                    ' add inserts 6 and a CUT inserts -6.
                                    mCmd = mCmd & "" & CDec(mQua - myDs2.Tables("Apaddlotno").Rows(k).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                Else
                                    mCmd = mCmd & "" & CDec(mQua + myDs2.Tables("Apaddlotno").Rows(k).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                End If
                                SetCommandParameters(myCmd, myDs.Tables("Apadddetail").Rows(i).Item("Stcode"), myDs2.Tables("Apaddlotno").Rows(k).Item("Lotlocation"))
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mCmd
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .ExecuteNonQuery()
                                    .Parameters.Clear()
                                End With
                            End If
                        Next
                    End If

                End If
            Next
        Catch ex As Exception
            ' The error is passed up: the caller shows it and rolls myTr back instead of committing.
            If mySqldr IsNot Nothing AndAlso Not mySqldr.IsClosed Then mySqldr.Close()
            ' Throw with no argument rethrows the same exception with its original stack trace.
            ' Any reader left open is closed first, because the connection serves one open reader
            ' at a time.
            Throw
        End Try


    End Sub

    Private Function ParamMark(ByVal mIndex As Integer) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@p" & mIndex
    End Function

    Private Sub SetCommandParameters(ByVal mCommand As IDbCommand, ByVal ParamArray mValues() As Object)
        mCommand.Parameters.Clear()
        ' With no values, the list is only cleared and the command runs without parameters.
        For n As Integer = 0 To mValues.Length - 1
            Dim mParam As IDbDataParameter = mCommand.CreateParameter()
            mParam.ParameterName = "@p" & n
            ' Value is set from the object as given, so the provider infers the database type from
            ' it. A DBNull taken from a row is sent as a database null.
            mParam.Value = mValues(n)
            mCommand.Parameters.Add(mParam)
        Next
    End Sub
#End Region

End Class
