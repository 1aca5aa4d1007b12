' Posts an Arreduce document's detail lines into the stock balances, subtracting them when mChk is
' "CUT" and adding them back otherwise. UpdateStockTotal reads each Arreducedetail row with
' Cuttype "Y" and the current Stocktotal and Stocklocation rows for its Stcode. It works out the
' new quantity and costs from Costtype, then updates or inserts those rows. SNType "Y" and "F"
' rows spread the location change over ArreduceSN or Arreducelotno locations. Every statement runs
' on myConn inside the caller's myTr, with SqlParam placeholders that SetSqlParams binds in the
' same order.
Imports DevExpress.XtraEditors
Imports System.Math
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Components
Imports Stimulsoft.Report.Dialogs

Partial Public Class Frm_arreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs an open myConn and the transaction myTr that the caller will commit or roll back. myTr
    ''' is typed Object so that one signature can feed the OleDb, SqlClient and MySql command
    ''' constructors below. The shared fields myAdapter, myCmd and mySqldr are reused and
    ''' overwritten on every statement.
    ''' </summary>
    Private Sub UpdateStockTotal(ByVal mDocno As String, ByVal mChk As String, ByVal myTr As Object)
        ' A setting of "N" turns stock posting off entirely, and a blank or whitespace-only
        ' document number also returns before any database work.
        If myModule.myCalcStockTotal = "N" Then
            Exit Sub
        End If
        If Trim(mDocno).Length = 0 Then
            Exit Sub
        End If

        ' Working values for the current detail row: mRec is the new total quantity, mCost the
        ' unit cost and mySumcost the total cost written to Stocktotal. mTotalQuan and mTotalCost
        ' hold the Stocktotal values read before the change, and mQuan holds the quantity read
        ' from Stocklocation.
        Dim mySql As String = ""
        Dim mySumcost As Decimal
        Dim mRec As Decimal
        Dim mCost As Decimal
        Dim mQuan As Decimal
        Dim mTotalQuan As Decimal
        Dim mTotalCost As Decimal
        Dim I As Integer
        ' These flags record whether an existing row was read, and that choice decides between
        ' UPDATE and INSERT for Stocktotal and for Stocklocation.
        Dim mUpdate As Boolean
        Dim mFoundStocklocation As Boolean

        ' Sorting by Item makes the postings follow document line order.
        mySql = "Select * From Arreducedetail Where Docno=" & SqlParam(0) & " Order By Item"
        ' 0 selects OleDb, 1 SqlClient and 2 MySql. Each command is created with myTr, so reads
        ' see changes made earlier in the same transaction.
        Select Case myModule.myDatabasetype
            Case 0
                myAdapter = New OleDbDataAdapter
                myAdapter.SelectCommand = New OleDbCommand(mySql, myConn, myTr)
            Case 1
                myAdapter = New SqlDataAdapter
                myAdapter.SelectCommand = New SqlCommand(mySql, myConn, myTr)
            Case 2
                myAdapter = New MySqlDataAdapter
                myAdapter.SelectCommand = New MySqlCommand(mySql, myConn, myTr)
        End Select
        ' Binds mDocno to the single placeholder produced by SqlParam(0).
        SetSqlParams(myAdapter.SelectCommand, mDocno)
        Dim myDS1 As New DataSet
        myAdapter.Fill(myDS1, "Arreducedetail")
        ' A document with no detail lines changes nothing.
        If myDS1.Tables("Arreducedetail").Rows.Count = 0 Then
            Exit Sub
        End If

        ' Cleared once before the loop. Inside the loop, the Costtype blocks overwrite these
        ' values only for codes "1" to "4".
        mCost = 0
        mySumcost = 0
        mRec = 0
        mQuan = 0
        mTotalQuan = 0
        mTotalCost = 0

        ' Any failure while posting jumps to the Catch below. It closes an open reader first so
        ' that none is left on the shared connection.
        Try

            ' Stocktotal and Stocklocation are re-read for every row, so two rows with the same
            ' Stcode stack. The first may INSERT, and the second then reads that row within myTr
            ' and UPDATEs it.
            For I = 0 To myDS1.Tables("Arreducedetail").Rows.Count - 1
                ' Rows with any other Cuttype are skipped without touching stock.
                If myDS1.Tables("Arreducedetail").Rows(I)("Cuttype") = "Y" Then
                    ' Reset per row so that the flags reflect only this row's lookups.
                    mUpdate = False
                    mFoundStocklocation = False

                    mySql = "Select * From Stocklocation Where Stcode = " & SqlParam(0) & " And "
                    mySql = mySql & "Locationcode = " & SqlParam(1) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        ' The values are passed in the same order as placeholders 0 and 1. With
                        ' OleDb the "?" markers are matched by position, so this order matters.
                        SetSqlParams(myCmd, myDS1.Tables("Arreducedetail").Rows(I)("Stcode"), myDS1.Tables("Arreducedetail").Rows(I)("Locationcode"))
                        mySqldr = .ExecuteReader
                        ' Clearing right after execution stops the shared myCmd from carrying this
                        ' row's parameters into the next statement.
                        SetSqlParams(myCmd)
                    End With
                    ' Read moves to the first match, and HasRows is checked afterwards. No match,
                    ' or a match with a null Stcode, leaves mQuan at 0 and marks the location as
                    ' not found.
                    mySqldr.Read()
                    mQuan = 0
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Stcode")) Then
                            mQuan = mySqldr.Item("Quan")
                            mFoundStocklocation = True
                        End If
                    End If
                    mySqldr.Close()

                    ' Same lookup pattern for the item's overall balance; only the first matching
                    ' row is used.
                    mySql = "Select * From Stocktotal Where Stcode = " & SqlParam(0) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        SetSqlParams(myCmd, myDS1.Tables("Arreducedetail").Rows(I)("Stcode"))
                        mySqldr = .ExecuteReader
                        SetSqlParams(myCmd)
                    End With
                    mySqldr.Read()
                    ' Reset so that a missing Stocktotal row counts as zero quantity and zero
                    ' cost. For example, a CUT of 4 on a new item gives mRec = -4.
                    mTotalQuan = 0
                    mTotalCost = 0
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Stcode")) Then
                            mTotalQuan = mySqldr.Item("Totalquan")
                            mTotalCost = mySqldr.Item("Sumcost")
                            mUpdate = True
                        End If
                    End If
                    mySqldr.Close()

                    '=======================================================

                    If myDS1.Tables("Arreducedetail").Rows(I)("Costtype") = "1" Then
                        ' Costtype "1" takes the unit cost from the detail row and recomputes the
                        ' total cost as cost times new quantity. Example: Cost 5, Totalquan 10,
                        ' Stquan 3, not CUT gives mRec = 13 and mySumcost = 65.
                        mCost = myDS1.Tables("Arreducedetail").Rows(I)("Cost")
                        If mChk = "CUT" Then
                            mRec = mTotalQuan - myDS1.Tables("Arreducedetail").Rows(I)("Stquan")
                        Else
                            mRec = mTotalQuan + myDS1.Tables("Arreducedetail").Rows(I)("Stquan")
                        End If
                        mySumcost = mCost * mRec
                    End If

                    ' Costtype "2" computes exactly as "1" does.
                    If myDS1.Tables("Arreducedetail").Rows(I)("Costtype") = "2" Then
                        mCost = myDS1.Tables("Arreducedetail").Rows(I)("Cost")
                        If mChk = "CUT" Then
                            mRec = mTotalQuan - myDS1.Tables("Arreducedetail").Rows(I)("Stquan")
                        Else
                            mRec = mTotalQuan + myDS1.Tables("Arreducedetail").Rows(I)("Stquan")
                        End If
                        mySumcost = mCost * mRec
                    End If

                    ' Costtype "3" keeps only the quantity change; the unit and total cost are
                    ' both written as 0.
                    If myDS1.Tables("Arreducedetail").Rows(I)("Costtype") = "3" Then
                        mySumcost = 0
                        mCost = 0
                        If mChk = "CUT" Then
                            mRec = mTotalQuan - myDS1.Tables("Arreducedetail").Rows(I)("Stquan")
                        Else
                            mRec = mTotalQuan + myDS1.Tables("Arreducedetail").Rows(I)("Stquan")
                        End If
                    End If

                    ' Costtype "4" averages the cost. The row's Sumcost is taken from or added to
                    ' the stored Sumcost, and the unit cost is the new total divided by the new
                    ' quantity, rounded to 2 places. Example: Totalquan 10, Sumcost 100, row
                    ' Stquan 2 and row Sumcost 30 on a CUT give mySumcost = 70, mRec = 8 and mCost
                    ' = Round(70 / 8, 2) = 8.75.
                    If myDS1.Tables("Arreducedetail").Rows(I)("Costtype") = "4" Then
                        mCost = 0
                        If mChk = "CUT" Then
                            mySumcost = mTotalCost - myDS1.Tables("Arreducedetail").Rows(I)("Sumcost")
                            mRec = mTotalQuan - myDS1.Tables("Arreducedetail").Rows(I)("Stquan")
                        Else
                            mySumcost = mTotalCost + myDS1.Tables("Arreducedetail").Rows(I)("Sumcost")
                            mRec = mTotalQuan + myDS1.Tables("Arreducedetail").Rows(I)("Stquan")
                        End If
                        ' When the new quantity is zero the division is skipped and mCost stays at
                        ' the 0 set above, so no divide-by-zero occurs.
                        If mRec <> 0 Then
                            mCost = Round(mySumcost / mRec, 2)
                        End If
                    End If

                    '=======================================================

                    If myDS1.Tables("Arreducedetail").Rows(I)("SNType") = "N" Then
                        ' For SNType "N", Stocktotal receives the values computed above from
                        ' Stquan. The row's own Locationcode gets the same Stquan change.
                        If mUpdate = True Then
                            mySql = "Update Stocktotal Set "
                            ' Numbers are written into the SQL text with the invariant culture, so
                            ' the decimal separator is a dot whatever the machine's regional
                            ' settings are.
                            mySql = mySql & "Totalquan = " & mRec.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mySql = mySql & "Cost = " & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mySql = mySql & "Sumcost = " & mySumcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            mySql = mySql & "Where Stcode = " & SqlParam(0) & " "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr
                                SetSqlParams(myCmd, myDS1.Tables("Arreducedetail").Rows(I)("Stcode"))
                                .ExecuteNonQuery()
                                SetSqlParams(myCmd)
                            End With
                        Else
                            ' No Stocktotal row was read, so one is created with the computed
                            ' values; only Stcode is bound as a parameter.
                            mySql = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                            mySql = mySql & " Values (" & SqlParam(0) & ","
                            mySql = mySql & "" & mRec.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mySql = mySql & "" & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mySql = mySql & "" & mySumcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr
                                SetSqlParams(myCmd, myDS1.Tables("Arreducedetail").Rows(I)("Stcode"))
                                .ExecuteNonQuery()
                                SetSqlParams(myCmd)
                            End With
                        End If

                        '=================================================================================
                        If mFoundStocklocation = True Then
                            ' The new location quantity is the Quan read earlier plus or minus
                            ' Stquan. CDec makes the result a Decimal so it can be formatted with
                            ' the invariant culture.
                            mySql = "Update Stocklocation "
                            If mChk = "CUT" Then
                                mySql = mySql & "Set Quan = " & CDec(mQuan - myDS1.Tables("Arreducedetail").Rows(I)("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            Else
                                mySql = mySql & "Set Quan = " & CDec(mQuan + myDS1.Tables("Arreducedetail").Rows(I)("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            End If
                            mySql = mySql & "Where Stcode = " & SqlParam(0) & " And "
                            mySql = mySql & "Locationcode = " & SqlParam(1) & " "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr
                                SetSqlParams(myCmd, myDS1.Tables("Arreducedetail").Rows(I)("Stcode"), myDS1.Tables("Arreducedetail").Rows(I)("Locationcode"))
                                .ExecuteNonQuery()
                                SetSqlParams(myCmd)
                            End With
                        Else
                            ' No location row was found, so mQuan is still 0 and the inserted
                            ' quantity is just minus or plus Stquan. For example, a CUT of 2
                            ' inserts -2.
                            mySql = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                            mySql = mySql & " Values (" & SqlParam(0) & ","
                            mySql = mySql & SqlParam(1) & ","
                            If mChk = "CUT" Then
                                mySql = mySql & "" & CDec(mQuan - myDS1.Tables("Arreducedetail").Rows(I)("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            Else
                                mySql = mySql & "" & CDec(mQuan + myDS1.Tables("Arreducedetail").Rows(I)("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            End If
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr
                                SetSqlParams(myCmd, myDS1.Tables("Arreducedetail").Rows(I)("Stcode"), myDS1.Tables("Arreducedetail").Rows(I)("Locationcode"))
                                .ExecuteNonQuery()
                                SetSqlParams(myCmd)
                            End With
                        End If

                    ElseIf myDS1.Tables("Arreducedetail").Rows(I)("SNType") = "Y" Then
                        ' For SNType "Y", the total quantity is recomputed from the row's Quan
                        ' column rather than Stquan. This replaces the mRec set by the Costtype
                        ' block, while that block's mCost is kept.
                        If mChk = "CUT" Then
                            mRec = mTotalQuan - myDS1.Tables("Arreducedetail").Rows(I)("Quan")
                        Else
                            mRec = mTotalQuan + myDS1.Tables("Arreducedetail").Rows(I)("Quan")
                        End If

                        ' UPDATE or INSERT is chosen by the mUpdate flag set when Stocktotal was
                        ' read for this row.
                        If mUpdate = True Then
                            mySql = "Update Stocktotal Set "
                            mySql = mySql & "Totalquan = " & mRec.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mySql = mySql & "Cost = " & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            ' Total cost in this branch is the new quantity times mCost; for
                            ' example, mRec 8 and mCost 8.75 give 70.
                            mySql = mySql & "Sumcost = " & (mRec * mCost).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            mySql = mySql & "Where Stcode = " & SqlParam(0) & " "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr
                                SetSqlParams(myCmd, myDS1.Tables("Arreducedetail").Rows(I)("Stcode"))
                                .ExecuteNonQuery()
                                SetSqlParams(myCmd)
                            End With
                        Else
                            mySql = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                            mySql = mySql & " Values (" & SqlParam(0) & ","
                            mySql = mySql & "" & mRec.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mySql = mySql & "" & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mySql = mySql & "" & (mRec * mCost).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr
                                SetSqlParams(myCmd, myDS1.Tables("Arreducedetail").Rows(I)("Stcode"))
                                .ExecuteNonQuery()
                                SetSqlParams(myCmd)
                            End With
                        End If

                        ' Counts this detail line's ArreduceSN entries per SNLocation; each count
                        ' is the quantity moved at that location.
                        mySql = "Select  SNLocation,Count(*) As QTY  From ArreduceSN Where Docno=" & SqlParam(0) & " And "
                        ' The Item value is placed in the text itself, so only placeholder 0, the
                        ' document number, is bound for this query.
                        mySql = mySql & "Item = " & myDS1.Tables("Arreducedetail").Rows(I)("Item") & " Group By  SNLocation"
                        Select Case myModule.myDatabasetype
                            Case 0
                                myAdapter = New OleDbDataAdapter
                                myAdapter.SelectCommand = New OleDbCommand(mySql, myConn, myTr)
                            Case 1
                                myAdapter = New SqlDataAdapter
                                myAdapter.SelectCommand = New SqlCommand(mySql, myConn, myTr)
                            Case 2
                                myAdapter = New MySqlDataAdapter
                                myAdapter.SelectCommand = New MySqlCommand(mySql, myConn, myTr)
                        End Select
                        SetSqlParams(myAdapter.SelectCommand, mDocno)
                        Dim myDS9 As New DataSet
                        myAdapter.Fill(myDS9, "ArreduceSN")
                        ' Each location group repeats the read-then-update-or-insert pattern
                        ' against Stocklocation, with SNLocation as the Locationcode. If there are
                        ' no ArreduceSN rows, no location changes, although Stocktotal already
                        ' has.
                        For K As Integer = 0 To myDS9.Tables("ArreduceSN").Rows.Count - 1

                            mySql = "Select * From Stocklocation Where Stcode = " & SqlParam(0) & " And "
                            mySql = mySql & "Locationcode = " & SqlParam(1) & " "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr
                                ' The location comes from the grouped ArreduceSN row, not from the
                                ' detail row's Locationcode.
                                SetSqlParams(myCmd, myDS1.Tables("Arreducedetail").Rows(I)("Stcode"), myDS9.Tables("ArreduceSN").Rows(K)("SNLocation"))
                                mySqldr = .ExecuteReader
                                SetSqlParams(myCmd)
                            End With
                            mySqldr.Read()
                            ' Both values are reset for every location so that the previous
                            ' group's lookup cannot carry into this one.
                            mQuan = 0
                            mFoundStocklocation = False
                            If mySqldr.HasRows = True Then
                                If Not IsDBNull(mySqldr.Item("Stcode")) Then
                                    mQuan = mySqldr.Item("Quan")
                                    mFoundStocklocation = True
                                End If
                            End If
                            mySqldr.Close()

                            ' Example: the location holds 5 and the group counts 2 on a CUT, so
                            ' Quan becomes 3.
                            If mFoundStocklocation = True Then
                                mySql = "Update Stocklocation "
                                If mChk = "CUT" Then
                                    mySql = mySql & "Set Quan = " & CDec(mQuan - myDS9.Tables("ArreduceSN").Rows(K)("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                Else
                                    mySql = mySql & "Set Quan = " & CDec(mQuan + myDS9.Tables("ArreduceSN").Rows(K)("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                End If
                                mySql = mySql & "Where Stcode = " & SqlParam(0) & " And "
                                mySql = mySql & "Locationcode = " & SqlParam(1) & " "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mySql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    SetSqlParams(myCmd, myDS1.Tables("Arreducedetail").Rows(I)("Stcode"), myDS9.Tables("ArreduceSN").Rows(K)("SNLocation"))
                                    .ExecuteNonQuery()
                                    SetSqlParams(myCmd)
                                End With
                            Else
                                ' A new location row starts from 0, so its quantity is minus or
                                ' plus the count.
                                mySql = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                                mySql = mySql & " Values (" & SqlParam(0) & ","
                                mySql = mySql & SqlParam(1) & ","
                                If mChk = "CUT" Then
                                    mySql = mySql & "" & CDec(mQuan - myDS9.Tables("ArreduceSN").Rows(K)("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                Else
                                    mySql = mySql & "" & CDec(mQuan + myDS9.Tables("ArreduceSN").Rows(K)("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                End If
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mySql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    SetSqlParams(myCmd, myDS1.Tables("Arreducedetail").Rows(I)("Stcode"), myDS9.Tables("ArreduceSN").Rows(K)("SNLocation"))
                                    .ExecuteNonQuery()
                                    SetSqlParams(myCmd)
                                End With
                            End If

                        Next K

                    ElseIf myDS1.Tables("Arreducedetail").Rows(I)("SNType") = "F" Then
                        ' SNType "F" follows the "Y" pattern for Stocktotal, using Quan and mCost,
                        ' but takes its per-location quantities from Arreducelotno.
                        If mChk = "CUT" Then
                            mRec = mTotalQuan - myDS1.Tables("Arreducedetail").Rows(I)("Quan")
                        Else
                            mRec = mTotalQuan + myDS1.Tables("Arreducedetail").Rows(I)("Quan")
                        End If

                        If mUpdate = True Then
                            mySql = "Update Stocktotal Set "
                            mySql = mySql & "Totalquan = " & mRec.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mySql = mySql & "Cost = " & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mySql = mySql & "Sumcost = " & (mRec * mCost).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            mySql = mySql & "Where Stcode = " & SqlParam(0) & " "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr
                                SetSqlParams(myCmd, myDS1.Tables("Arreducedetail").Rows(I)("Stcode"))
                                .ExecuteNonQuery()
                                SetSqlParams(myCmd)
                            End With
                        Else
                            mySql = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                            mySql = mySql & " Values (" & SqlParam(0) & ","
                            mySql = mySql & "" & mRec.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mySql = mySql & "" & mCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mySql = mySql & "" & (mRec * mCost).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr
                                SetSqlParams(myCmd, myDS1.Tables("Arreducedetail").Rows(I)("Stcode"))
                                .ExecuteNonQuery()
                                SetSqlParams(myCmd)
                            End With
                        End If

                        ' Sums Lotquan per Lotlocation for this document, Stcode and line. The
                        ' sort by location makes the updates run in a fixed order.
                        mySql = "Select  Lotlocation,Sum(Lotquan) As QTY  From Arreducelotno "
                        mySql = mySql & " Where Docno=" & SqlParam(0) & " "
                        mySql = mySql & " And Stcode = " & SqlParam(1) & " "
                        mySql = mySql & " And Item = " & myDS1.Tables("Arreducedetail").Rows(I)("Item") & " "
                        mySql = mySql & " Group By  Lotlocation Order by Lotlocation "
                        Select Case myModule.myDatabasetype
                            Case 0
                                myAdapter = New OleDbDataAdapter
                                myAdapter.SelectCommand = New OleDbCommand(mySql, myConn, myTr)
                            Case 1
                                myAdapter = New SqlDataAdapter
                                myAdapter.SelectCommand = New SqlCommand(mySql, myConn, myTr)
                            Case 2
                                myAdapter = New MySqlDataAdapter
                                myAdapter.SelectCommand = New MySqlCommand(mySql, myConn, myTr)
                        End Select
                        ' mDocno and Stcode are bound in the same order as placeholders 0 and 1 in
                        ' the text above.
                        SetSqlParams(myAdapter.SelectCommand, mDocno, myDS1.Tables("Arreducedetail").Rows(I)("Stcode"))
                        Dim myDS10 As New DataSet
                        myAdapter.Fill(myDS10, "Arreducelotno")
                        ' Each Lotlocation total is applied to Stocklocation the same way as the
                        ' ArreduceSN counts above.
                        For K As Integer = 0 To myDS10.Tables("Arreducelotno").Rows.Count - 1

                            mySql = "Select * From Stocklocation Where Stcode = " & SqlParam(0) & " And "
                            mySql = mySql & "Locationcode = " & SqlParam(1) & " "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr
                                SetSqlParams(myCmd, myDS1.Tables("Arreducedetail").Rows(I)("Stcode"), myDS10.Tables("Arreducelotno").Rows(K)("Lotlocation"))
                                mySqldr = .ExecuteReader
                                SetSqlParams(myCmd)
                            End With
                            mySqldr.Read()
                            ' Reset for every lot location so that a missing row starts from 0
                            ' rather than the previous location's quantity.
                            mQuan = 0
                            mFoundStocklocation = False
                            If mySqldr.HasRows = True Then
                                If Not IsDBNull(mySqldr.Item("Stcode")) Then
                                    mQuan = mySqldr.Item("Quan")
                                    mFoundStocklocation = True
                                End If
                            End If
                            mySqldr.Close()

                            ' Example: the location holds 20 and the lot total is 7.5, not CUT, so
                            ' Quan becomes 27.5.
                            If mFoundStocklocation = True Then
                                mySql = "Update Stocklocation "
                                If mChk = "CUT" Then
                                    mySql = mySql & "Set Quan = " & CDec(mQuan - myDS10.Tables("Arreducelotno").Rows(K)("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                Else
                                    mySql = mySql & "Set Quan = " & CDec(mQuan + myDS10.Tables("Arreducelotno").Rows(K)("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                End If
                                mySql = mySql & "Where Stcode = " & SqlParam(0) & " And "
                                mySql = mySql & "Locationcode = " & SqlParam(1) & " "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mySql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    SetSqlParams(myCmd, myDS1.Tables("Arreducedetail").Rows(I)("Stcode"), myDS10.Tables("Arreducelotno").Rows(K)("Lotlocation"))
                                    .ExecuteNonQuery()
                                    SetSqlParams(myCmd)
                                End With
                            Else
                                ' A lot location with no Stocklocation row is created from a base
                                ' of 0.
                                mySql = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                                mySql = mySql & " Values (" & SqlParam(0) & ","
                                mySql = mySql & SqlParam(1) & ","
                                If mChk = "CUT" Then
                                    mySql = mySql & "" & CDec(mQuan - myDS10.Tables("Arreducelotno").Rows(K)("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                Else
                                    mySql = mySql & "" & CDec(mQuan + myDS10.Tables("Arreducelotno").Rows(K)("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                End If
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mySql
                                    .Connection = myConn
                                    .Transaction = myTr
                                    SetSqlParams(myCmd, myDS1.Tables("Arreducedetail").Rows(I)("Stcode"), myDS10.Tables("Arreducelotno").Rows(K)("Lotlocation"))
                                    .ExecuteNonQuery()
                                    SetSqlParams(myCmd)
                                End With
                            End If

                        Next K

                    End If

                End If
            Next I

        Catch ex As Exception
            ' The error is passed up: the caller shows it and rolls myTr back instead of committing.
            If mySqldr IsNot Nothing AndAlso Not mySqldr.IsClosed Then mySqldr.Close()
            ' A bare Throw rethrows the original exception with its stack trace unchanged.
            Throw
        End Try

    End Sub

    Private Function SqlParam(ByVal mIndex As Integer) As String
        If myModule.myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@p" & mIndex
    End Function

    ''' <summary>
    ''' Replaces the command's parameters with mValues in order, and calling it with no values just
    ''' clears them, as the code above does after each execution. The cast to IDbCommand lets one
    ''' routine serve all three providers, but any other object type throws InvalidCastException.
    ''' </summary>
    Private Sub SetSqlParams(ByVal myCommand As Object, ByVal ParamArray mValues() As Object)
        Dim myDbCommand As IDbCommand = DirectCast(myCommand, IDbCommand)
        myDbCommand.Parameters.Clear()
        For J As Integer = 0 To mValues.Length - 1
            Dim myParam As IDbDataParameter = myDbCommand.CreateParameter()
            ' Names follow the same "@pN" scheme as SqlParam. OleDb binds text parameters by
            ' position instead of by name, so the order of mValues must match the order of
            ' placeholders in the text.
            myParam.ParameterName = "@p" & J
            myParam.Value = mValues(J)
            myDbCommand.Parameters.Add(myParam)
        Next J
    End Sub

End Class
