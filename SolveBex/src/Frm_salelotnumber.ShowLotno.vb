' Fills the lot grid of the sale-lot form for the current stock code and item. It picks OleDb,
' SqlClient or MySQL objects by myDatabasetype and keeps them in shared form fields (myConn,
' myCmd, myAdapter, mySqldr, ds). With mChktype "Y" it lists open lots from Stcard, prices them
' from View_stcode or the customer's last sale, and merges in lot lines held in myDsSaleLot.
' Otherwise it rebuilds the grid only from myDsSaleLot, giving each line its current stock
' remainder. Queries use LotParamName placeholders bound through AddLotParam, so parameters must
' be added in placeholder order. Location codes become "code = description" text, and Calcamount
' runs once the grid is bound.
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class Frm_salelotnumber
    Inherits System.Windows.Forms.Form

#Region "List Lot"
    ''' <summary>
    ''' mChktype "Y" selects the stock-driven listing; any other value selects the manual listing
    ''' built from myDsSaleLot. One open connection is reused by every reader in turn, so each
    ''' reader must be closed before the next ExecuteReader on myConn. Errors are shown in a message
    ''' box, not rethrown.
    ''' </summary>
    Private Sub ShowLotno(ByVal mChktype As String)
        ' myDatabasetype 0, 1 and 2 pick OleDb, SQL Server and MySQL objects; any other value
        ' leaves myConn and myCmd as they were.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection : myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mSql As String = ""
        ' mTotalqty holds a price, not a quantity: first PriceA, then for price type L the
        ' customer's last sale price.
        Dim mTotalqty, mPrice As Decimal
        Dim ta As DataTable
        Try
            ' Closing first lets the connection string be reassigned, which an open connection
            ' does not allow.
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            ' mPrice stays 0 if View_stcode has no row for the stock code, or if the price type is
            ' none of A to E or L.
            mPrice = 0
            If mChktype = "Y" Then

                ' Multiplying by zero gives numeric columns that start at 0, so the filled table
                ' already holds Lotquan, Lotprice and the other totals to be set later. Inseries
                ' is selected twice so it also appears as Lotno.
                mSql = "Select Stcarditem As Item,Days, Times, Inseries, Inseries As Lotno, Lotremain, Locationcode As Lotlocation, (Instock*0) As Lotquan, "
                mSql = mSql & " (Instock*0) As Lotprice, (Instock*0) As Lotsumprice, (Instock*0) As Lotreducemoney, (Instock*0) As Lotamount, Incost As Lotcost, (Incost*0) As Lotsumcost "
                ' Only lots still holding stock (Lotremain > 0) with SNstatus 'Y' are listed,
                ' oldest first by Days, Times and Inseries.
                mSql = mSql & " From Stcard Where Stcode = " & LotParamName("Stcode") & "  And Lotremain>0 And SNstatus ='Y' "
                ' The Lotno value is wrapped in % on both sides. An empty TxtLotno lists every
                ' open lot, and "12" matches any Inseries containing 12.
                mSql = mSql & " And Inseries Like " & LotParamName("Lotno") & "   "
                mSql = mSql & " Order by Days, Times, Inseries "
                Select Case myDatabasetype
                    Case 0 : myAdapter = New OleDb.OleDbDataAdapter : myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1 : myAdapter = New SqlClient.SqlDataAdapter : myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter : myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                ' Stcode then Lotno, the same order as the placeholders, which OleDb's positional
                ' ? markers depend on.
                AddLotParam(myAdapter.SelectCommand, "Stcode", TxtStcode.Text)
                AddLotParam(myAdapter.SelectCommand, "Lotno", "%" & TxtLotno.Text & "%")
                ds = New DataSet
                myAdapter.Fill(ds, "Salelotno")
                ' When no open lot matches, the Else branch below shows only the lines already
                ' held in myDsSaleLot.
                If ds.Tables("Salelotno").Rows.Count > 0 Then
                    mSql = "Select * From View_stcode  Where Stcode= " & LotParamName("Stcode") & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Parameters.Clear()
                        AddLotParam(myCmd, "Stcode", TxtStcode.Text)
                        mySqldr = .ExecuteReader
                    End With
                    With mySqldr
                        ' Read moves to the first row; HasRows then tells whether the stock code
                        ' was found at all.
                        .Read()
                        If .HasRows = True Then
                            ' LbPricetype A to E picks the matching price column. For example,
                            ' type C with PriceC 120 prices every listed lot at 120.
                            If LbPricetype.Text = "A" Then
                                mPrice = mySqldr!PriceA
                            ElseIf LbPricetype.Text = "B" Then
                                mPrice = mySqldr!PriceB
                            ElseIf LbPricetype.Text = "C" Then
                                mPrice = mySqldr!PriceC
                            ElseIf LbPricetype.Text = "D" Then
                                mPrice = mySqldr!PriceD
                            ElseIf LbPricetype.Text = "E" Then
                                mPrice = mySqldr!PriceE
                            End If
                            ' PriceA is kept as the fallback for price type L when no earlier sale
                            ' is found.
                            mTotalqty = mySqldr!PriceA
                            ' Closed here because the next query reuses myConn while this reader
                            ' is still open; the Close after the block also covers the no-row
                            ' case.
                            mySqldr.Close()
                            ''''''check Lastsale cust
                            If LbPricetype.Text = "L" Then
                                ' A blank customer code skips the lookup, so type L falls back to
                                ' PriceA.
                                If Trim(LbArcode.Text).Length > 0 Then
                                    ' Latest sale comes first, so the single Read takes the Price
                                    ' of the most recent sale of this stock code to this customer.
                                    mSql = "Select * From View_sale  Where Arcode =" & LotParamName("Arcode") & " And Stcode=" & LotParamName("Stcode") & "  " & _
                                                " Order By Days DESC , Times DESC "
                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = mSql
                                        .Connection = myConn
                                        .Parameters.Clear()
                                        AddLotParam(myCmd, "Arcode", LbArcode.Text)
                                        AddLotParam(myCmd, "Stcode", TxtStcode.Text)
                                        mySqldr = .ExecuteReader
                                    End With
                                    With mySqldr
                                        .Read()
                                        If .HasRows = True Then
                                            mTotalqty = mySqldr!Price
                                        End If
                                        mySqldr.close()
                                    End With
                                End If
                                ' For type L, mPrice ends as the last sale price when one exists,
                                ' otherwise PriceA.
                                mPrice = mTotalqty
                            End If
                        End If
                    End With
                    mySqldr.Close()
                    ' In edit mode (LbChkMode "E"), this item's lines in myDsSaleLot are merged
                    ' into the stock list. Their quantities appear against the matching lots, and
                    ' lots missing from the stock list are added back.
                    If LbChkMode.Text = "E" Then
                        For L = 0 To myDsSaleLot.Tables("Salelotno").Rows.Count - 1
                            Dim mChk As Boolean
                            Dim mChksource As Boolean
                            ' mChk records whether row L matched a fetched stock row; mChksource
                            ' records whether the line is stored under LbRefdoc.
                            mChk = False
                            mChksource = False
                            ' Only lines for the current item (TxtItem.Value) take part.
                            If TxtItem.Value = myDsSaleLot.Tables("Salelotno").Rows(L).Item("Item") Then
                                mChk = False
                                For i = 0 To ds.Tables("Salelotno").Rows.Count - 1
                                    ' Looks up whether this item and lot are stored in Salelotno
                                    ' under the referenced document LbRefdoc. The lookup uses only
                                    ' row L's values, so it gives the same answer on each pass of
                                    ' i.
                                    mSql = " Select * From Salelotno  Where Docno =" & LotParamName("Docno") & " "
                                    mSql = mSql & " And Item=" & LotParamName("Item") & " "
                                    mSql = mSql & " And Lotno =" & LotParamName("Lotno") & " "

                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = mSql
                                        .Connection = myConn
                                        .Parameters.Clear()
                                        AddLotParam(myCmd, "Docno", LbRefdoc.Text)
                                        AddLotParam(myCmd, "Item", myDsSaleLot.Tables("Salelotno").Rows(L).Item("Item"))
                                        AddLotParam(myCmd, "Lotno", myDsSaleLot.Tables("Salelotno").Rows(L).Item("Lotno"))
                                        mySqldr = .ExecuteReader
                                    End With
                                    With mySqldr
                                        .Read()
                                        If .HasRows = True Then mChksource = True
                                        .close()
                                    End With
                                    If mChksource = True Then
                                        ' For a stored line, the saved quantity is added back to
                                        ' the remainder so the document's own allocation counts as
                                        ' available. Lotremain 5 and a stored Lotquan 3 give
                                        ' Lotremain 8 and Lotquan 3.
                                        If ds.Tables("Salelotno").Rows(i).Item("Lotno") = myDsSaleLot.Tables("Salelotno").Rows(L).Item("Lotno") Then
                                            ds.Tables("Salelotno").Rows(i).Item("Lotremain") = ds.Tables("Salelotno").Rows(i).Item("Lotremain") + myDsSaleLot.Tables("Salelotno").Rows(L).Item("Lotquan")
                                            ds.Tables("Salelotno").Rows(i).Item("Lotquan") = myDsSaleLot.Tables("Salelotno").Rows(L).Item("Lotquan")
                                            mChk = True
                                        End If
                                    Else

                                        ' A line not yet stored only shows its quantity; the stock
                                        ' remainder is left as read.
                                        If ds.Tables("Salelotno").Rows(i).Item("Lotno") = myDsSaleLot.Tables("Salelotno").Rows(L).Item("Lotno") Then
                                            ds.Tables("Salelotno").Rows(i).Item("Lotquan") = myDsSaleLot.Tables("Salelotno").Rows(L).Item("Lotquan")
                                            mChk = True
                                        End If

                                    End If
                                Next
                                ' Row L's lot may not be among the open Stcard lots, for example
                                ' when its Lotremain is 0 or it fails the Lotno filter. It is then
                                ' appended with its own quantity as the remainder, so a line
                                ' holding 3 shows Lotremain 3 and Lotquan 3.
                                If mChk = False Then
                                    If TxtItem.Value = myDsSaleLot.Tables("Salelotno").Rows(L).Item("Item") Then
                                        Dim tmenu As DataRow
                                        tmenu = ds.Tables("Salelotno").NewRow
                                        tmenu("Item") = myDsSaleLot.Tables("Salelotno").Rows(L).Item("Item")
                                        tmenu("Lotno") = myDsSaleLot.Tables("Salelotno").Rows(L).Item("Lotno")
                                        tmenu("Lotremain") = myDsSaleLot.Tables("Salelotno").Rows(L).Item("Lotquan")
                                        tmenu("Lotlocation") = myDsSaleLot.Tables("Salelotno").Rows(L).Item("Lotlocation")
                                        tmenu("Lotquan") = myDsSaleLot.Tables("Salelotno").Rows(L).Item("Lotquan")
                                        tmenu("Lotprice") = myDsSaleLot.Tables("Salelotno").Rows(L).Item("Lotprice")
                                        tmenu("Lotsumprice") = myDsSaleLot.Tables("Salelotno").Rows(L).Item("Lotsumprice")
                                        tmenu("Lotcost") = myDsSaleLot.Tables("Salelotno").Rows(L).Item("Lotcost")
                                        tmenu("Lotsumcost") = myDsSaleLot.Tables("Salelotno").Rows(L).Item("Lotsumcost")
                                        tmenu("Lotreducemoney") = myDsSaleLot.Tables("Salelotno").Rows(L).Item("Lotreducemoney")
                                        tmenu("Lotamount") = myDsSaleLot.Tables("Salelotno").Rows(L).Item("Lotamount")
                                        ds.Tables("Salelotno").Rows.Add(tmenu)
                                    End If
                                End If

                            End If

                        Next
                    End If

                    If ds.Tables("Salelotno").Rows.Count = 0 Then
                        For i = 0 To myDsSaleLot.Tables("Salelotno").Rows.Count - 1
                            If TxtItem.Value = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Item") Then
                                Dim tmenu As DataRow
                                tmenu = ds.Tables("Salelotno").NewRow
                                tmenu("Item") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Item")
                                tmenu("Lotno") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotno")
                                tmenu("Lotremain") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotquan")
                                tmenu("Lotlocation") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotlocation")
                                tmenu("Lotquan") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotquan")
                                tmenu("Lotprice") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotprice")
                                tmenu("Lotsumprice") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotsumprice")
                                tmenu("Lotcost") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotcost")
                                tmenu("Lotsumcost") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotsumcost")
                                tmenu("Lotreducemoney") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotreducemoney")
                                tmenu("Lotamount") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotamount")
                                ds.Tables("Salelotno").Rows.Add(tmenu)
                            End If
                        Next
                    End If

                    ' Every row, fetched or appended, gets its location text and has its price
                    ' totals recomputed from mPrice. This replaces any price copied from
                    ' myDsSaleLot.
                    For i = 0 To ds.Tables("Salelotno").Rows.Count - 1

                        mSql = "Select * From Locationcode Where Locationcode= " & LotParamName("Locationcode") & "  "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            .Parameters.Clear()
                            AddLotParam(myCmd, "Locationcode", ds.Tables("Salelotno").Rows(i).Item("Lotlocation"))
                            mySqldr = .ExecuteReader
                        End With
                        With mySqldr
                            .Read()
                            Dim mSql2 As String = ""
                            If .HasRows = True Then
                                ' Location becomes "code = description"; an unknown code leaves an
                                ' empty string.
                                mSql2 = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                            End If
                            mySqldr.Close()
                            ds.Tables("Salelotno").Rows(i).Item("Lotlocation") = mSql2
                        End With
                        ds.Tables("Salelotno").Rows(i).Item("Lotprice") = mPrice
                        ' Example: mPrice 25, Lotquan 4 and Lotcost 18 give Lotsumprice 100,
                        ' Lotamount 100 and Lotsumcost 72. Rows with Lotquan 0 get zero totals,
                        ' and Lotreducemoney is not touched here.
                        ds.Tables("Salelotno").Rows(i).Item("Lotsumprice") = mPrice * ds.Tables("Salelotno").Rows(i).Item("Lotquan")
                        ds.Tables("Salelotno").Rows(i).Item("Lotsumcost") = ds.Tables("Salelotno").Rows(i).Item("Lotcost") * ds.Tables("Salelotno").Rows(i).Item("Lotquan")
                        ds.Tables("Salelotno").Rows(i).Item("Lotamount") = mPrice * ds.Tables("Salelotno").Rows(i).Item("Lotquan")
                    Next
                Else
                    ' With no open lots for the filter, the grid shows only this item's lines from
                    ' myDsSaleLot. They keep their saved prices and totals, and each quantity is
                    ' used as its remainder.
                    For i = 0 To myDsSaleLot.Tables("Salelotno").Rows.Count - 1
                        If TxtItem.Value = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Item") Then
                            mSql = "Select * From Locationcode Where Locationcode= " & LotParamName("Locationcode") & "  "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSql
                                .Connection = myConn
                                .Parameters.Clear()
                                AddLotParam(myCmd, "Locationcode", myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotlocation"))
                                mySqldr = .ExecuteReader
                            End With
                            With mySqldr
                                .Read()
                                Dim mSql2 As String = ""
                                If .HasRows = True Then
                                    mSql2 = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                                End If
                                mySqldr.Close()
                                Dim tmenu As DataRow
                                tmenu = ds.Tables("Salelotno").NewRow
                                tmenu("Item") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Item")
                                tmenu("Lotno") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotno")
                                tmenu("Lotremain") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotquan")
                                tmenu("Lotlocation") = mSql2
                                tmenu("Lotquan") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotquan")
                                tmenu("Lotprice") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotprice")
                                tmenu("Lotsumprice") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotsumprice")
                                tmenu("Lotcost") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotcost")
                                tmenu("Lotsumcost") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotsumcost")
                                tmenu("Lotreducemoney") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotreducemoney")
                                tmenu("Lotamount") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotamount")
                                ds.Tables("Salelotno").Rows.Add(tmenu)
                            End With
                        End If
                    Next
                End If

                ' Sorting the DefaultView by Lotno orders the grid by lot number instead of the
                ' query's Days/Times order, without reordering the table rows themselves.
                ta = ds.Tables("Salelotno")
                ta.DefaultView.Sort = "Lotno ASC"
                GridControl.DataSource = ta.DefaultView
            Else  ' Manual
                ' In the manual listing nothing is rebound when myDsSaleLot has no lines, so the
                ' grid keeps its previous source.
                If myDsSaleLot.Tables("Salelotno").Rows.Count > 0 Then
                    ' The fixed Docno literal makes this fill act as a template. The table gets
                    ' every Salelotno column plus a zero Lotremain column, and rows are then added
                    ' from myDsSaleLot.
                    mSql = "Select Salelotno.*,(Lotquan*0) As Lotremain From Salelotno Where Docno='XXXXBlankXXXX' "
                    Select Case myDatabasetype
                        Case 0 : myAdapter = New OleDb.OleDbDataAdapter : myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                        Case 1 : myAdapter = New SqlClient.SqlDataAdapter : myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                        Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter : myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                    End Select
                    ds = New DataSet
                    myAdapter.Fill(ds, "Salelotno")

                    Dim rcount As Integer = 0
                    Dim mTotalqtyold, mTotalqtyremain As Decimal
                    mTotalqtyold = 0
                    For i = 0 To myDsSaleLot.Tables("Salelotno").Rows.Count - 1
                        Dim mChkSource As Boolean = False
                        If TxtItem.Value = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Item") Then
                            ' As in edit mode, checks whether this lot line is already stored
                            ' under LbRefdoc.
                            mSql = " Select * From Salelotno  Where Docno =" & LotParamName("Docno") & " "
                            mSql = mSql & " And Item=" & LotParamName("Item") & " "
                            mSql = mSql & " And Lotno =" & LotParamName("Lotno") & " "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSql
                                .Connection = myConn
                                .Parameters.Clear()
                                AddLotParam(myCmd, "Docno", LbRefdoc.Text)
                                AddLotParam(myCmd, "Item", myDsSaleLot.Tables("Salelotno").Rows(i).Item("Item"))
                                AddLotParam(myCmd, "Lotno", myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotno"))
                                mySqldr = .ExecuteReader
                            End With
                            With mySqldr
                                .Read()
                                If .HasRows = True Then mChkSource = True
                                .Close()
                            End With

                            Dim mQtylot As Decimal = 0

                            ' Unlike the stock listing, this finds one lot exactly by the line's
                            ' own Stcode and Inseries, with no Lotremain or SNstatus filter. A
                            ' fully used lot therefore still returns its remainder of 0.
                            mSql = "Select Stcarditem As Item,Days, Times, Inseries, Inseries As Lotno, Lotremain, Locationcode As Lotlocation, (Instock*0) As Lotquan, "
                            mSql = mSql & " (Instock*0) As Lotprice, (Instock*0) As Lotsumprice, (Instock*0) As Lotreducemoney, (Instock*0) As Lotamount, Incost As Lotcost, (Incost*0) As Lotsumcost "
                            mSql = mSql & " From Stcard Where Stcode = " & LotParamName("Stcode") & " "
                            mSql = mSql & " And Inseries =" & LotParamName("Lotno") & "   "
                            mSql = mSql & " Order by Days, Times, Inseries "

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSql
                                .Connection = myConn
                                .Parameters.Clear()
                                AddLotParam(myCmd, "Stcode", myDsSaleLot.Tables("Salelotno").Rows(i).Item("Stcode"))
                                AddLotParam(myCmd, "Lotno", myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotno"))
                                mySqldr = .ExecuteReader
                            End With
                            With mySqldr
                                .Read()
                                If .HasRows = True Then
                                    ' Only the first row in Days and Times order is read; a
                                    ' missing lot leaves mQtylot at 0.
                                    mQtylot = mySqldr!Lotremain
                                End If
                                .close()
                            End With
                            mTotalqtyremain = mQtylot

                            ' A stored line adds its quantity back. A stock remainder of 2 and a
                            ' stored Lotquan of 3 give Lotremain 5; an unsaved line shows just 2.
                            If mChkSource = True Then mTotalqtyremain = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotquan") + mQtylot
                            mSql = "Select * From Locationcode Where Locationcode= " & LotParamName("Locationcode") & "  "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSql
                                .Connection = myConn
                                .Parameters.Clear()
                                AddLotParam(myCmd, "Locationcode", myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotlocation"))
                                mySqldr = .ExecuteReader
                            End With
                            With mySqldr
                                .Read()
                                Dim mSql2 As String = ""
                                If .HasRows = True Then
                                    mSql2 = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                                End If
                                mySqldr.Close()
                                Dim tmenu As DataRow
                                tmenu = ds.Tables("Salelotno").NewRow
                                ' Item and Stcode come from the form rather than the source row;
                                ' the item filter above already ensures the item matches.
                                tmenu("Item") = TxtItem.Value
                                tmenu("Stcode") = TxtStcode.Text
                                tmenu("Lotno") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotno")
                                tmenu("Lotlocation") = mSql2
                                tmenu("Lotremain") = mTotalqtyremain
                                tmenu("Lotquan") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotquan")
                                tmenu("Lotprice") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotprice")
                                tmenu("Lotsumprice") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotsumprice")
                                tmenu("Lotcost") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotcost")
                                tmenu("Lotsumcost") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotsumcost")
                                tmenu("Lotreducemoney") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotreducemoney")
                                tmenu("Lotamount") = myDsSaleLot.Tables("Salelotno").Rows(i).Item("Lotamount")
                                ds.Tables("Salelotno").Rows.Add(tmenu)
                                ' rcount counts the lines added to the manual listing.
                                rcount = rcount + 1
                            End With
                        End If
                    Next
                    ' The table is bound without a sort view, so rows keep myDsSaleLot's order.
                    GridControl.DataSource = ds.Tables("Salelotno")
                End If
            End If

            ' Runs on both paths, after the grid is bound and while myConn is still open.
            Call Calcamount()
            myConn.Close()
        Catch ex As Exception
            ' Any failure, such as a missing column or a DBNull in arithmetic, ends the listing
            ' with the mNotFoundMsg text plus the exception message. Rows already added stay in
            ' ds.
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Function LotParamName(ByVal mName As String) As String
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    ''' <summary>
    ''' Creates the parameter through the command's own provider, so one helper serves all three
    ''' database types. The name always gets an @ prefix to match LotParamName's named markers;
    ''' OleDb binds by position instead.
    ''' </summary>
    Private Sub AddLotParam(ByVal mCommand As IDbCommand, ByVal mName As String, ByVal mValue As Object)
        Dim mParam As IDbDataParameter = mCommand.CreateParameter()
        mParam.ParameterName = "@" & mName
        ' Nothing becomes DBNull.Value so the provider sends SQL NULL; a DBNull already taken from
        ' a row passes through unchanged.
        If mValue Is Nothing Then mValue = DBNull.Value
        mParam.Value = mValue
        mCommand.Parameters.Add(mParam)
    End Sub

#End Region

End Class
