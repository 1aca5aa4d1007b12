' Applies one Apreduce document's detail lines to the stock tables inside the caller's
' transaction. Each line marked for cutting changes the per-code Stocktotal row (quantity, unit
' cost, total cost) and one or more per-location Stocklocation rows. It subtracts when mChk is
' "CUT" and adds for any other value. UpdateStockTotal drives all of this, reading detail,
' serial-number and lot rows through the form-level myConn, myCmd, myAdapter and mySqldr that it
' shares with the rest of the class. SqlPrm and AddSqlPrm let one SQL text run on the three
' providers chosen by myDatabasetype, so each statement's placeholders and the parameters added to
' its command must stay in the same order.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class Frm_apreduce
    Inherits System.Windows.Forms.Form

#Region "Function"

    ''' <summary>
    ''' mDocno selects the document and mChk sets the direction: "CUT" subtracts moved quantities
    ''' and anything else adds them. myTr is attached to every adapter and command below, so every
    ''' read and write joins the caller's transaction on myConn.
    ''' </summary>
    Private Sub UpdateStockTotal(ByVal mDocno As String, ByVal mChk As String, ByVal myTr As Object)
        ' Any setting other than "N" lets the update run; the check comes before any query, so a
        ' disabled setting costs no database round trip.
        If myModule.myCalcStockTotal = "N" Then Exit Sub 'Not Update
        ' A blank or whitespace-only document number leaves before any query; Trim also turns
        ' Nothing into an empty string, so a missing number exits here too.
        If Trim(mDocno).Length = 0 Then Exit Sub 'False
        Dim mSQL As String = ""
        ' mycmd2 through mycmd7 are each set to the shared myCmd before use, so they all name one
        ' command object reused statement by statement; being Object, their members are bound late
        ' at run time for whichever provider myCmd belongs to.
        Dim mycmd2 As Object
        Dim mycmd3 As Object
        Dim mycmd4 As Object
        Dim mycmd5 As Object
        Dim mycmd6 As Object
        Dim mycmd7 As Object
        Dim myDs As DataSet
        Dim i As Integer = 0
        Dim ii As Integer = 0
        ' mStQty holds the Stocklocation quantity just read for one code and location; it is reset
        ' to 0 before each lookup, so when no row exists the new location quantity is simply plus
        ' or minus the moved amount.
        Dim mStQty As Decimal = 0
        Dim mStTotalQty As Decimal = 0
        ' mStPrice holds the new Stocktotal quantity, not a price; mStSum and mArcost hold the
        ' total and unit cost written alongside it.
        Dim mStPrice As Decimal = 0
        Dim mStSum As Decimal = 0
        Dim mStTotalSum As Decimal
        Dim mArcost As Decimal = 0
        ' mN records whether a Stocktotal row exists for the code and mStLot whether a
        ' Stocklocation row exists for the code and location; each chooses Update over Insert
        ' later.
        Dim mN As Boolean = False
        Dim mDs As DataSet
        Dim mDsLot As DataSet
        Dim mStLot As Boolean = False
        ' Item order makes the lines apply one after another in item sequence; SqlPrm yields "?"
        ' for OleDb and "@Docno" for the other providers.
        mSQL = "Select * From Apreducedetail Where Docno=" & SqlPrm("Docno") & " Order By Item"
        ' myDatabasetype 0 selects OleDb, 1 SqlClient and 2 MySql, and the same choice is repeated
        ' for every adapter built in this method.
        Select Case myDatabasetype
            Case 0
                myAdapter = New OleDb.OleDbDataAdapter
                myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQL, myConn, myTr)
            Case 1
                myAdapter = New SqlClient.SqlDataAdapter
                myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myConn, myTr)
            Case 2
                myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, myConn, myTr)
        End Select
        ' The parameter is attached to the SelectCommand just built, so it has to come after the
        ' Select Case.
        AddSqlPrm(myAdapter.SelectCommand, "Docno", mDocno)
        myDs = New DataSet
        ' Fill loads every detail row into memory before the loop starts, which leaves the shared
        ' command and reader free for the per-line queries below.
        myAdapter.Fill(myDs, "Apreducedetail")
        ' A document with no detail rows leaves the stock tables untouched; this exit and the two
        ' above sit outside the Try, so they also skip the final parameter clear.
        If myDs.Tables("Apreducedetail").Rows.Count = 0 Then Exit Sub 'False
        mStQty = 0 : mStPrice = 0 : mStTotalQty = 0 : mStTotalSum = 0 : mStSum = 0
        Try
            ' Each detail line reads fresh Stocklocation and Stocktotal values before writing, so
            ' two lines with the same Stcode build on each other's results inside the same
            ' transaction.
            For i = 0 To myDs.Tables("Apreducedetail").Rows.Count - 1
                ' Only lines with Cuttype "Y" touch stock; every other line falls through to the
                ' empty Else.
                If myDs.Tables("Apreducedetail").Rows(i).Item("Cuttype") = "Y" Then
                    'Check StockLocation 
                    mN = False : mStLot = False
                    ' Stocklocation is keyed by Stcode together with Locationcode, giving one
                    ' quantity per code per location.
                    mSQL = "Select * From Stocklocation Where Stcode = " & SqlPrm("Stcode") & " And "
                    mSQL = mSQL & "Locationcode = " & SqlPrm("Locationcode") & " "
                    ' Because myCmd is shared, its text, connection, transaction and parameters
                    ' are all reset for each statement; without Parameters.Clear the previous
                    ' statement's values would remain and shift the positional "?" binding used by
                    ' OleDb.
                    mycmd5 = myCmd
                    With mycmd5
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        AddSqlPrm(mycmd5, "Stcode", myDs.Tables("Apreducedetail").Rows(i).Item("Stcode"))
                        AddSqlPrm(mycmd5, "Locationcode", myDs.Tables("Apreducedetail").Rows(i).Item("Locationcode"))
                    End With
                    ' Only the first returned row is used, and its columns are read only when
                    ' HasRows is true, so a missing location row leaves mStQty at 0.
                    mySqldr = mycmd5.ExecuteReader
                    mycmd5 = Nothing
                    mySqldr.Read()
                    mStQty = 0
                    If mySqldr.HasRows = True Then
                        ' A row whose Stcode is null counts as absent, so mStLot stays False and
                        ' the location is inserted later.
                        If Not IsDBNull(mySqldr.Item("Stcode")) Then
                            mStQty = mySqldr.Item("Quan")
                            mStLot = True
                        End If
                    End If
                    ' The reader is closed before myCmd runs again on myConn, since the SQL Server
                    ' and MySQL providers can refuse a new command while a reader is open on the
                    ' same connection.
                    mySqldr.Close()

                    ' Stocktotal is keyed by Stcode alone, so it holds one running quantity and
                    ' total cost per code across all locations.
                    mSQL = "Select * From Stocktotal Where Stcode = " & SqlPrm("Stcode") & " "
                    mycmd6 = myCmd
                    With mycmd6
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        AddSqlPrm(mycmd6, "Stcode", myDs.Tables("Apreducedetail").Rows(i).Item("Stcode"))
                    End With
                    mySqldr = mycmd6.ExecuteReader
                    mycmd6 = Nothing
                    mySqldr.Read()
                    ' Both totals restart at 0 for each line, so a code with no Stocktotal row is
                    ' computed as if it started empty.
                    mStTotalQty = 0 : mStTotalSum = 0
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("Stcode")) Then
                            mStTotalQty = mySqldr.Item("Totalquan")
                            mStTotalSum = mySqldr.Item("Sumcost")
                            mN = True
                        End If
                    End If
                    mySqldr.Close()

                    ' Costtype 1 takes the unit cost from the line's Cost and recomputes the total
                    ' cost from the new quantity; for example Totalquan 10, Stquan 2, Cost 50 with
                    ' "CUT" gives quantity 8 and Sumcost 400.
                    If myDs.Tables("Apreducedetail").Rows(i).Item("Costtype") = "1" Then
                        mArcost = myDs.Tables("Apreducedetail").Rows(i).Item("Cost")
                        If mChk = "CUT" Then
                            mStPrice = mStTotalQty - myDs.Tables("Apreducedetail").Rows(i).Item("Stquan")
                        Else
                            mStPrice = mStTotalQty + myDs.Tables("Apreducedetail").Rows(i).Item("Stquan")
                        End If
                        mStSum = mArcost * mStPrice
                    End If

                    ' Costtype 2 follows exactly the same steps as Costtype 1: the line's Cost
                    ' times the new quantity.
                    If myDs.Tables("Apreducedetail").Rows(i).Item("Costtype") = "2" Then
                        mArcost = myDs.Tables("Apreducedetail").Rows(i).Item("Cost")
                        If mChk = "CUT" Then
                            mStPrice = mStTotalQty - myDs.Tables("Apreducedetail").Rows(i).Item("Stquan")
                        Else
                            mStPrice = mStTotalQty + myDs.Tables("Apreducedetail").Rows(i).Item("Stquan")
                        End If
                        mStSum = mArcost * mStPrice
                    End If

                    ' Costtype 3 zeroes both costs and only moves the quantity; for example
                    ' Totalquan 10 and Stquan 2 without "CUT" gives 12 with Cost and Sumcost 0.
                    If myDs.Tables("Apreducedetail").Rows(i).Item("Costtype") = "3" Then
                        mStSum = 0
                        mArcost = 0
                        If mChk = "CUT" Then
                            mStPrice = mStTotalQty - myDs.Tables("Apreducedetail").Rows(i).Item("Stquan")
                        Else
                            mStPrice = mStTotalQty + myDs.Tables("Apreducedetail").Rows(i).Item("Stquan")
                        End If
                    End If

                    ' Costtype 4 carries the stored Sumcost forward and derives an average unit
                    ' cost; for example Totalquan 10, Sumcost 1000, line Stquan 2 and Sumcost 150
                    ' with "CUT" gives 850 / 8 = 106.25, and without "CUT" 1150 / 12 = 95.83.
                    If myDs.Tables("Apreducedetail").Rows(i).Item("Costtype") = "4" Then
                        mArcost = 0
                        If mChk = "CUT" Then
                            mStSum = mStTotalSum - myDs.Tables("Apreducedetail").Rows(i).Item("Sumcost")
                            mStPrice = mStTotalQty - myDs.Tables("Apreducedetail").Rows(i).Item("Stquan")
                        Else
                            mStSum = mStTotalSum + myDs.Tables("Apreducedetail").Rows(i).Item("Sumcost")
                            mStPrice = mStTotalQty + myDs.Tables("Apreducedetail").Rows(i).Item("Stquan")
                        End If
                        ' A new quantity of 0 keeps mArcost at the 0 set above and avoids dividing
                        ' by zero, while the remaining sum is still written; cutting 10 units
                        ' worth 900 from 10 units worth 1000 stores quantity 0, Cost 0, Sumcost
                        ' 100.
                        If mStPrice = 0 Then
                        Else
                            ' Round here is Math.Round from the System.Math import, to two places,
                            ' with midpoints rounded to the even digit.
                            mArcost = Round(mStSum / mStPrice, 2)
                        End If
                    End If

                    ' SNType picks how stock moves: "N" uses Stquan and the line's own
                    ' Locationcode, "Y" and "F" use Quan and spread the location change over
                    ' serial-number or lot locations, and any other value changes nothing for the
                    ' line.
                    If myDs.Tables("Apreducedetail").Rows(i).Item("SNType") = "N" Then
                        ' The existence check made above chooses Update or Insert; the numbers are
                        ' written into the SQL as invariant-culture literals, so the decimal
                        ' separator is "." on any locale, and only Stcode goes in as a parameter.
                        If mN = True Then
                            mSQL = "Update Stocktotal Set "
                            mSQL = mSQL & "Totalquan = " & mStPrice.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mSQL = mSQL & "Cost = " & mArcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mSQL = mSQL & "Sumcost = " & mStSum.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            mSQL = mSQL & "Where Stcode = " & SqlPrm("Stcode") & " "
                            mycmd2 = myCmd
                            With mycmd2
                                .CommandType = CommandType.Text
                                .CommandText = mSQL
                                .Connection = myConn
                                .Transaction = myTr
                                .Parameters.Clear()
                                AddSqlPrm(mycmd2, "Stcode", myDs.Tables("Apreducedetail").Rows(i).Item("Stcode"))
                                .ExecuteNonQuery()
                            End With
                            mycmd2 = Nothing
                        Else
                            ' With no existing row, the quantity starts from 0, so a "CUT" of 2
                            ' inserts a Stocktotal row with Totalquan -2.
                            mSQL = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                            mSQL = mSQL & " Values (" & SqlPrm("Stcode") & ","
                            mSQL = mSQL & "" & mStPrice.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mSQL = mSQL & "" & mArcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                            mSQL = mSQL & "" & mStSum.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            mycmd3 = myCmd
                            With mycmd3
                                .CommandType = CommandType.Text
                                .CommandText = mSQL
                                .Connection = myConn
                                .Transaction = myTr
                                .Parameters.Clear()
                                AddSqlPrm(mycmd3, "Stcode", myDs.Tables("Apreducedetail").Rows(i).Item("Stcode"))
                                .ExecuteNonQuery()
                            End With
                            mycmd3 = Nothing
                        End If

                        'check StockLocation
                        If mStLot = True Then
                            ' The new location quantity is computed before the statement runs:
                            ' mStQty 5 with Stquan 2 and "CUT" writes 3. CDec turns the late-bound
                            ' sum of a Decimal and a column value back into a Decimal, so the
                            ' invariant-culture ToString can format it.
                            mSQL = "Update Stocklocation "
                            If mChk = "CUT" Then
                                mSQL = mSQL & "Set Quan = " & CDec(mStQty - myDs.Tables("Apreducedetail").Rows(i).Item("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            Else
                                mSQL = mSQL & "Set Quan = " & CDec(mStQty + myDs.Tables("Apreducedetail").Rows(i).Item("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            End If
                            ' Stcode is added before Locationcode to match the placeholder order,
                            ' which OleDb binds by position.
                            mSQL = mSQL & "Where Stcode = " & SqlPrm("Stcode") & " And "
                            mSQL = mSQL & "Locationcode = " & SqlPrm("Locationcode") & " "
                            mycmd6 = myCmd
                            With mycmd6
                                .CommandType = CommandType.Text
                                .CommandText = mSQL
                                .Connection = myConn
                                .Transaction = myTr
                                .Parameters.Clear()
                                AddSqlPrm(mycmd6, "Stcode", myDs.Tables("Apreducedetail").Rows(i).Item("Stcode"))
                                AddSqlPrm(mycmd6, "Locationcode", myDs.Tables("Apreducedetail").Rows(i).Item("Locationcode"))
                                .ExecuteNonQuery()
                            End With
                            mycmd6 = Nothing
                        Else 'Insert
                            ' The location row did not exist, so the inserted quantity is 0 plus
                            ' or minus Stquan: a "CUT" of 2 inserts -2.
                            mSQL = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                            mSQL = mSQL & " Values (" & SqlPrm("Stcode") & ","
                            mSQL = mSQL & "" & SqlPrm("Locationcode") & ","
                            If mChk = "CUT" Then
                                mSQL = mSQL & "" & CDec(mStQty - myDs.Tables("Apreducedetail").Rows(i).Item("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            Else
                                mSQL = mSQL & "" & CDec(mStQty + myDs.Tables("Apreducedetail").Rows(i).Item("Stquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                            End If
                            mycmd7 = myCmd
                            With mycmd7
                                .CommandType = CommandType.Text
                                .CommandText = mSQL
                                .Connection = myConn
                                .Transaction = myTr
                                .Parameters.Clear()
                                AddSqlPrm(mycmd7, "Stcode", myDs.Tables("Apreducedetail").Rows(i).Item("Stcode"))
                                AddSqlPrm(mycmd7, "Locationcode", myDs.Tables("Apreducedetail").Rows(i).Item("Locationcode"))
                                .ExecuteNonQuery()
                            End With
                            mycmd7 = Nothing
                        End If
                    Else
                        ' For serial-numbered lines the quantity comes from Quan rather than
                        ' Stquan and replaces the mStPrice worked out in the Costtype blocks.
                        ' Sumcost is rebuilt as new quantity times mArcost, so mStSum is not used
                        ' here; for example Totalquan 10, Quan 3, cost 50 with "CUT" stores 7 and
                        ' 350.
                        If myDs.Tables("Apreducedetail").Rows(i).Item("SNType") = "Y" Then
                            If mChk = "CUT" Then
                                mStPrice = mStTotalQty - myDs.Tables("Apreducedetail").Rows(i).Item("Quan")
                            Else
                                mStPrice = mStTotalQty + myDs.Tables("Apreducedetail").Rows(i).Item("Quan")
                            End If
                            If mN = True Then
                                mSQL = "Update Stocktotal Set "
                                mSQL = mSQL & "Totalquan = " & mStPrice.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                mSQL = mSQL & "Cost = " & mArcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                mSQL = mSQL & "Sumcost = " & (mStPrice * mArcost).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                mSQL = mSQL & "Where Stcode = " & SqlPrm("Stcode") & " "
                                mycmd2 = myCmd
                                With mycmd2
                                    .CommandType = CommandType.Text
                                    .CommandText = mSQL
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .Parameters.Clear()
                                    AddSqlPrm(mycmd2, "Stcode", myDs.Tables("Apreducedetail").Rows(i).Item("Stcode"))
                                    .ExecuteNonQuery()
                                End With
                                mycmd2 = Nothing
                            Else
                                mSQL = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                                mSQL = mSQL & " Values (" & SqlPrm("Stcode") & ","
                                mSQL = mSQL & "" & mStPrice.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                mSQL = mSQL & "" & mArcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                mSQL = mSQL & "" & (mStPrice * mArcost).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                mycmd3 = myCmd
                                With mycmd3
                                    .CommandType = CommandType.Text
                                    .CommandText = mSQL
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .Parameters.Clear()
                                    AddSqlPrm(mycmd3, "Stcode", myDs.Tables("Apreducedetail").Rows(i).Item("Stcode"))
                                    .ExecuteNonQuery()
                                End With
                                mycmd3 = Nothing
                            End If
                            ' Serial rows for this document and item are grouped by location, and
                            ' COUNT gives the number of serials in each; rows at A, A, B give A 2
                            ' and B 1. Docno is added before Item to match the placeholder order.
                            mSQL = "Select  SNLocation,Count(*) As QTY  From ApreduceSN Where Docno=" & SqlPrm("Docno") & _
                                   " And Item = " & SqlPrm("Item") & " Group By  SNLocation"
                            ' Assigning a new adapter drops the one used for the detail rows,
                            ' which are already held in myDs.
                            Select Case myDatabasetype
                                Case 0
                                    myAdapter = New OleDb.OleDbDataAdapter
                                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQL, myConn, myTr)
                                Case 1
                                    myAdapter = New SqlClient.SqlDataAdapter
                                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myConn, myTr)
                                Case 2
                                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, myConn, myTr)
                            End Select
                            AddSqlPrm(myAdapter.SelectCommand, "Docno", mDocno)
                            AddSqlPrm(myAdapter.SelectCommand, "Item", myDs.Tables("Apreducedetail").Rows(i).Item("Item"))
                            mDs = New DataSet
                            myAdapter.Fill(mDs, "ApreduceSN")
                            ' Each serial location is looked up and written separately, and mStLot
                            ' restarts as False for every location so one location's result cannot
                            ' decide another's Update or Insert.
                            For ii = 0 To mDs.Tables("ApreduceSN").Rows.Count - 1
                                'Check StockLocation 
                                mStLot = False
                                mSQL = "Select * From Stocklocation Where Stcode = " & SqlPrm("Stcode") & " And "
                                mSQL = mSQL & "Locationcode = " & SqlPrm("Locationcode") & " "
                                mycmd2 = myCmd
                                With mycmd2
                                    .CommandType = CommandType.Text
                                    .CommandText = mSQL
                                    .Connection = myConn
                                    .Transaction = myTr
                                    .Parameters.Clear()
                                    AddSqlPrm(mycmd2, "Stcode", myDs.Tables("Apreducedetail").Rows(i).Item("Stcode"))
                                    AddSqlPrm(mycmd2, "Locationcode", mDs.Tables("ApreduceSN").Rows(ii).Item("SNLocation"))
                                End With
                                ' As above, only the first matching Stocklocation row is read, and
                                ' a missing row leaves mStQty at 0.
                                mySqldr = mycmd2.ExecuteReader
                                mycmd2 = Nothing
                                mySqldr.Read()
                                mStQty = 0
                                If mySqldr.HasRows = True Then
                                    If Not IsDBNull(mySqldr.Item("Stcode")) Then
                                        mStQty = mySqldr.Item("Quan")
                                        mStLot = True
                                    End If
                                End If
                                ' The reader must be closed here before the Update or Insert below
                                ' reuses myCmd on the same connection.
                                mySqldr.Close()
                                ' The location moves by its serial count: Quan 5 with 2 serials
                                ' and "CUT" writes 3.
                                If mStLot = True Then
                                    mSQL = "Update Stocklocation "
                                    If mChk = "CUT" Then
                                        mSQL = mSQL & "Set Quan = " & CDec(mStQty - mDs.Tables("ApreduceSN").Rows(ii).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                    Else
                                        mSQL = mSQL & "Set Quan = " & CDec(mStQty + mDs.Tables("ApreduceSN").Rows(ii).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                    End If
                                    mSQL = mSQL & "Where Stcode = " & SqlPrm("Stcode") & " And "
                                    mSQL = mSQL & "Locationcode = " & SqlPrm("Locationcode") & " "
                                    mycmd6 = myCmd
                                    With mycmd6
                                        .CommandType = CommandType.Text
                                        .CommandText = mSQL
                                        .Connection = myConn
                                        .Transaction = myTr
                                        .Parameters.Clear()
                                        AddSqlPrm(mycmd6, "Stcode", myDs.Tables("Apreducedetail").Rows(i).Item("Stcode"))
                                        AddSqlPrm(mycmd6, "Locationcode", mDs.Tables("ApreduceSN").Rows(ii).Item("SNLocation"))
                                        .ExecuteNonQuery()
                                    End With
                                    mycmd6 = Nothing
                                Else 'Insert
                                    ' A location with no row starts from 0, so cutting 2 serials
                                    ' there inserts -2.
                                    mSQL = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                                    mSQL = mSQL & " Values (" & SqlPrm("Stcode") & ","
                                    mSQL = mSQL & "" & SqlPrm("Locationcode") & ","
                                    If mChk = "CUT" Then
                                        mSQL = mSQL & "" & CDec(mStQty - mDs.Tables("ApreduceSN").Rows(ii).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                    Else
                                        mSQL = mSQL & "" & CDec(mStQty + mDs.Tables("ApreduceSN").Rows(ii).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                    End If
                                    mycmd7 = myCmd
                                    With mycmd7
                                        .CommandType = CommandType.Text
                                        .CommandText = mSQL
                                        .Connection = myConn
                                        .Transaction = myTr
                                        .Parameters.Clear()
                                        AddSqlPrm(mycmd7, "Stcode", myDs.Tables("Apreducedetail").Rows(i).Item("Stcode"))
                                        AddSqlPrm(mycmd7, "Locationcode", mDs.Tables("ApreduceSN").Rows(ii).Item("SNLocation"))
                                        .ExecuteNonQuery()
                                    End With
                                    mycmd7 = Nothing
                                End If
                            Next
                        Else
                            ' For lot-tracked lines Stocktotal is updated exactly as for serial
                            ' lines, from Quan and mArcost; only the source of the location split
                            ' differs.
                            If myDs.Tables("Apreducedetail").Rows(i).Item("SNType") = "F" Then
                                If mChk = "CUT" Then
                                    mStPrice = mStTotalQty - myDs.Tables("Apreducedetail").Rows(i).Item("Quan")
                                Else
                                    mStPrice = mStTotalQty + myDs.Tables("Apreducedetail").Rows(i).Item("Quan")
                                End If
                                If mN = True Then
                                    mSQL = "Update Stocktotal Set "
                                    mSQL = mSQL & "Totalquan = " & mStPrice.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                    mSQL = mSQL & "Cost = " & mArcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                    mSQL = mSQL & "Sumcost = " & (mStPrice * mArcost).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                    mSQL = mSQL & "Where Stcode = " & SqlPrm("Stcode") & " "
                                    mycmd2 = myCmd
                                    With mycmd2
                                        .CommandType = CommandType.Text
                                        .CommandText = mSQL
                                        .Connection = myConn
                                        .Transaction = myTr
                                        .Parameters.Clear()
                                        AddSqlPrm(mycmd2, "Stcode", myDs.Tables("Apreducedetail").Rows(i).Item("Stcode"))
                                        .ExecuteNonQuery()
                                    End With
                                    mycmd2 = Nothing
                                Else
                                    mSQL = "Insert Into Stocktotal(Stcode,Totalquan,Cost,Sumcost)"
                                    mSQL = mSQL & " Values (" & SqlPrm("Stcode") & ","
                                    mSQL = mSQL & "" & mStPrice.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                    mSQL = mSQL & "" & mArcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                    mSQL = mSQL & "" & (mStPrice * mArcost).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                    mycmd3 = myCmd
                                    With mycmd3
                                        .CommandType = CommandType.Text
                                        .CommandText = mSQL
                                        .Connection = myConn
                                        .Transaction = myTr
                                        .Parameters.Clear()
                                        AddSqlPrm(mycmd3, "Stcode", myDs.Tables("Apreducedetail").Rows(i).Item("Stcode"))
                                        .ExecuteNonQuery()
                                    End With
                                    mycmd3 = Nothing
                                End If

                                ' Lot rows for this document, code and item are summed per
                                ' Lotlocation; lots of 3 and 5 at L1 and 4 at L2 give L1 8 and L2
                                ' 4. Docno, Stcode and Item are added in that order to match the
                                ' placeholders.
                                mSQL = "Select  Lotlocation,Sum(Lotquan) As QTY  From Apreducelotno "
                                mSQL = mSQL & " Where Docno=" & SqlPrm("Docno") & " "
                                mSQL = mSQL & " And Stcode = " & SqlPrm("Stcode") & " "
                                mSQL = mSQL & " And Item = " & SqlPrm("Item") & " "
                                mSQL = mSQL & " Group By  Lotlocation Order by Lotlocation "
                                Select Case myDatabasetype
                                    Case 0
                                        myAdapter = New OleDb.OleDbDataAdapter
                                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSQL, myConn, myTr)
                                    Case 1
                                        myAdapter = New SqlClient.SqlDataAdapter
                                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSQL, myConn, myTr)
                                    Case 2
                                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSQL, myConn, myTr)
                                End Select
                                AddSqlPrm(myAdapter.SelectCommand, "Docno", mDocno)
                                AddSqlPrm(myAdapter.SelectCommand, "Stcode", myDs.Tables("Apreducedetail").Rows(i).Item("Stcode"))
                                AddSqlPrm(myAdapter.SelectCommand, "Item", myDs.Tables("Apreducedetail").Rows(i).Item("Item"))
                                mDsLot = New DataSet
                                myAdapter.Fill(mDsLot, "Apreducelotno")
                                ' ii is reused from the serial loop; only one of the two loops
                                ' runs for a given line, so they do not interfere.
                                For ii = 0 To mDsLot.Tables("Apreducelotno").Rows.Count - 1
                                    'Check StockLocation 
                                    mStLot = False
                                    mSQL = "Select * From Stocklocation Where Stcode = " & SqlPrm("Stcode") & " And "
                                    mSQL = mSQL & "Locationcode = " & SqlPrm("Locationcode") & " "
                                    mycmd2 = myCmd
                                    With mycmd2
                                        .CommandType = CommandType.Text
                                        .CommandText = mSQL
                                        .Connection = myConn
                                        .Transaction = myTr
                                        .Parameters.Clear()
                                        AddSqlPrm(mycmd2, "Stcode", myDs.Tables("Apreducedetail").Rows(i).Item("Stcode"))
                                        AddSqlPrm(mycmd2, "Locationcode", mDsLot.Tables("Apreducelotno").Rows(ii).Item("Lotlocation"))
                                    End With
                                    ' As in the other lookups, a missing or null-keyed row leaves
                                    ' mStQty 0 and mStLot False.
                                    mySqldr = mycmd2.ExecuteReader
                                    mycmd2 = Nothing
                                    mySqldr.Read()
                                    mStQty = 0
                                    If mySqldr.HasRows = True Then
                                        If Not IsDBNull(mySqldr.Item("Stcode")) Then
                                            mStQty = mySqldr.Item("Quan")
                                            mStLot = True
                                        End If
                                    End If
                                    mySqldr.Close()
                                    ' The location moves by the summed lot quantity: Quan 10 with
                                    ' a lot sum of 8 and "CUT" writes 2.
                                    If mStLot = True Then
                                        mSQL = "Update Stocklocation "
                                        If mChk = "CUT" Then
                                            mSQL = mSQL & "Set Quan = " & CDec(mStQty - mDsLot.Tables("Apreducelotno").Rows(ii).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                        Else
                                            mSQL = mSQL & "Set Quan = " & CDec(mStQty + mDsLot.Tables("Apreducelotno").Rows(ii).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                                        End If
                                        mSQL = mSQL & "Where Stcode = " & SqlPrm("Stcode") & " And "
                                        mSQL = mSQL & "Locationcode = " & SqlPrm("Locationcode") & " "
                                        mycmd6 = myCmd
                                        With mycmd6
                                            .CommandType = CommandType.Text
                                            .CommandText = mSQL
                                            .Connection = myConn
                                            .Transaction = myTr
                                            .Parameters.Clear()
                                            AddSqlPrm(mycmd6, "Stcode", myDs.Tables("Apreducedetail").Rows(i).Item("Stcode"))
                                            AddSqlPrm(mycmd6, "Locationcode", mDsLot.Tables("Apreducelotno").Rows(ii).Item("Lotlocation"))
                                            .ExecuteNonQuery()
                                        End With
                                        mycmd6 = Nothing
                                    Else 'Insert
                                        ' A missing lot location is inserted from 0, so a "CUT" of
                                        ' 8 inserts -8.
                                        mSQL = "Insert Into Stocklocation(Stcode,Locationcode,Quan)"
                                        mSQL = mSQL & " Values (" & SqlPrm("Stcode") & ","
                                        mSQL = mSQL & "" & SqlPrm("Locationcode") & ","
                                        If mChk = "CUT" Then
                                            mSQL = mSQL & "" & CDec(mStQty - mDsLot.Tables("Apreducelotno").Rows(ii).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                        Else
                                            mSQL = mSQL & "" & CDec(mStQty + mDsLot.Tables("Apreducelotno").Rows(ii).Item("QTY")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                                        End If
                                        mycmd7 = myCmd
                                        With mycmd7
                                            .CommandType = CommandType.Text
                                            .CommandText = mSQL
                                            .Connection = myConn
                                            .Transaction = myTr
                                            .Parameters.Clear()
                                            AddSqlPrm(mycmd7, "Stcode", myDs.Tables("Apreducedetail").Rows(i).Item("Stcode"))
                                            AddSqlPrm(mycmd7, "Locationcode", mDsLot.Tables("Apreducelotno").Rows(ii).Item("Lotlocation"))
                                            .ExecuteNonQuery()
                                        End With
                                        mycmd7 = Nothing
                                    End If
                                Next
                            End If
                        End If
                    End If
                Else 'Row Cut Not Update StockTotal
                End If
            Next i
        Catch ex As Exception
            ' The error is passed up: the caller shows it and rolls myTr back instead of committing.
            If mySqldr IsNot Nothing AndAlso Not mySqldr.IsClosed Then mySqldr.Close()
            ' The reader is closed first so the connection is free when the error leaves; a bare
            ' Throw rethrows the same exception with its original stack trace.
            Throw
        End Try
        ' Reached only when every line succeeded, this clears the last statement's parameters from
        ' the shared myCmd so its next user starts with an empty list.
        If myCmd IsNot Nothing Then myCmd.Parameters.Clear()
    End Sub

    Private Function SqlPrm(ByVal mName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    ''' <summary>
    ''' Casting to IDbCommand lets one routine serve all three providers; CreateParameter returns a
    ''' parameter of the command's own provider, the "@" name matches the markers made by SqlPrm,
    ''' and the value is passed unchanged, leaving its type for the provider to infer.
    ''' </summary>
    Private Sub AddSqlPrm(ByVal mCmd As Object, ByVal mName As String, ByVal mValue As Object)
        Dim mDbCmd As System.Data.IDbCommand = CType(mCmd, System.Data.IDbCommand)
        Dim mPrm As System.Data.IDbDataParameter = mDbCmd.CreateParameter()
        mPrm.ParameterName = "@" & mName
        mPrm.Value = mValue
        mDbCmd.Parameters.Add(mPrm)
    End Sub

#End Region

End Class
