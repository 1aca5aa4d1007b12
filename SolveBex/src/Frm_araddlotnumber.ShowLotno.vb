' Loads the stock lots for the stock code in TxtStcode into a DataSet table named Araddlotno and
' binds it to GridControl, choosing the ADO.NET provider from myDatabasetype (0 OleDb, 1
' SqlClient, 2 MySQL). Lot availability comes from Stcard, the unit price from View_stcode or the
' customer's last sale in View_sale, and location captions from Locationcode. Lots already held in
' the form-level table myDsArLot for the current TxtItem are merged in, so their chosen quantities
' reappear. All queries run one after another over one shared connection and one reused command,
' so each reader is closed before the next ExecuteReader. Calcamount runs after the grid is bound,
' and the connection is closed on both success and failure.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class Frm_araddlotnumber
    Inherits Form

    ''' <summary>
    ''' mChktype "Y" searches Stcard for lots still in stock whose Inseries contains TxtLotno; any
    ''' other value only rebuilds the grid from the lots already chosen in myDsArLot. Lots saved in
    ''' the document named by LbRefdoc get their own quantity added back to the remaining figure, so
    ''' that document's lots do not appear used up.
    ''' </summary>
    Private Sub ShowLotno(ByVal mChktype As String)
        ' myConn and myCmd are reassigned so their concrete types match the adapter created below;
        ' a myDatabasetype other than 0, 1 or 2 leaves whatever the fields already held.
        If myDatabasetype = 0 Then
            myConn = New OleDbConnection
            myCmd = New OleDbCommand
        ElseIf myDatabasetype = 1 Then
            myConn = New SqlConnection
            myCmd = New SqlCommand
        ElseIf myDatabasetype = 2 Then
            myConn = New MySql.Data.MySqlClient.MySqlConnection
            myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End If
        Dim mySql As String = ""
        Dim mAmount As Decimal
        Dim mPrice As Decimal
        Try
            With myConn
                ' The connection field is shared, so it is closed first because its connection
                ' string cannot be changed while it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mPrice = 0
            If mChktype = "Y" Then
                ' The Instock*0 and Incost*0 expressions add numeric columns that start at zero,
                ' giving the grid quantity, price and total columns that Stcard does not carry;
                ' Lotcost alone takes the real Incost value.
                mySql = "Select Stcarditem As Item,Days, Times, Inseries, Inseries As Lotno, Lotremain, Locationcode As Lotlocation, (Instock*0) As Lotquan, "
                mySql = mySql & " (Instock*0) As Lotprice, (Instock*0) As Lotsumprice, (Instock*0) As Lotreducemoney, (Instock*0) As Lotamount, Incost As Lotcost, (Incost*0) As Lotsumcost "
                ' Only lots with Lotremain above zero and SNstatus 'Y' are offered; single quotes
                ' in the typed text are doubled so they stay inside the SQL literal.
                mySql = mySql & " From Stcard Where Stcode = '" & Replace(TxtStcode.Text, "'", "''") & "' " & " And Lotremain>0 And SNstatus ='Y' "
                ' The lot filter is a contains-match, so an empty TxtLotno lists every open lot of
                ' the stock code.
                mySql = mySql & " And Inseries Like '%" & Replace(TxtLotno.Text, "'", "''") & "%'   "
                mySql = mySql & " Order by Days, Times, Inseries "
                If myDatabasetype = 0 Then
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                ElseIf myDatabasetype = 1 Then
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                ElseIf myDatabasetype = 2 Then
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
                End If
                ' ds is replaced on every call, so the grid table is always rebuilt from the
                ' database and myDsArLot rather than from the previous grid rows.
                ds = New DataSet
                myAdapter.Fill(ds, "Araddlotno")
                ' Pricing and merging run only when Stcard returned at least one open lot;
                ' otherwise the Else branch lists the previously chosen lots with their stored
                ' prices.
                If ds.Tables("Araddlotno").Rows.Count > 0 Then
                    mySql = "Select * From View_stcode  Where Stcode= '" & Replace(TxtStcode.Text, "'", "''") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        mySqldr = .ExecuteReader
                    End With
                    ' Read moves to the first row, so only the first View_stcode row for the stock
                    ' code is used.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        ' LbPricetype A to E picks the matching price column; any other letter
                        ' leaves mPrice at zero unless it is L, handled below.
                        If LbPricetype.Text = "A" Then
                            mPrice = mySqldr.Item("PriceA")
                        ElseIf LbPricetype.Text = "B" Then
                            mPrice = mySqldr.Item("PriceB")
                        ElseIf LbPricetype.Text = "C" Then
                            mPrice = mySqldr.Item("PriceC")
                        ElseIf LbPricetype.Text = "D" Then
                            mPrice = mySqldr.Item("PriceD")
                        ElseIf LbPricetype.Text = "E" Then
                            mPrice = mySqldr.Item("PriceE")
                        End If
                        ' PriceA is kept as the fallback for price type L, used when no earlier
                        ' sale is found or LbArcode is blank.
                        mAmount = mySqldr.Item("PriceA")
                        mySqldr.Close()
                        If LbPricetype.Text = "L" Then
                            If Trim(LbArcode.Text).Length > 0 Then
                                ' The most recent sale of this stock code to the customer in
                                ' LbArcode is read (Days then Times descending) and its Price
                                ' replaces the PriceA fallback. Example: PriceA 120 with a last
                                ' sale at 110 gives mPrice 110; no sale gives 120.
                                mySql = "Select * From View_sale  Where Arcode ='" & Replace(LbArcode.Text, "'", "''") & "' And Stcode='" & Replace(TxtStcode.Text, "'", "''") & "'  " & _
                                    " Order By Days DESC , Times DESC "
                                With myCmd
                                    .CommandType = CommandType.Text
                                    .CommandText = mySql
                                    .Connection = myConn
                                    mySqldr = .ExecuteReader
                                End With
                                mySqldr.Read()

                                If mySqldr.HasRows = True Then
                                    mAmount = mySqldr.Item("Price")
                                End If
                                mySqldr.close()
                            End If
                            mPrice = mAmount
                        End If
                    End If
                    ' Also reached when View_stcode returned no row; in that case this is the only
                    ' Close of that reader, and mPrice stays zero.
                    mySqldr.Close()
                    ' In mode E each lot already chosen for the current item in myDsArLot is
                    ' matched by Lotno against the fetched Stcard lots.
                    If LbChkMode.Text = "E" Then
                        For I As Integer = 0 To myDsArLot.Tables("Araddlotno").Rows.Count - 1
                            Dim Chk As Boolean = False
                            Dim kk As Boolean = False
                            If TxtItem.Value = myDsArLot.Tables("Araddlotno").Rows(I).Item("Item") Then
                                Chk = False
                                For VR As Integer = 0 To ds.Tables("Araddlotno").Rows.Count - 1
                                    ' Checks whether this lot is already stored under the
                                    ' referenced document; the query does not depend on VR, so
                                    ' every pass of the inner loop gets the same answer.
                                    mySql = " Select * From Araddlotno  Where Docno ='" & Replace(LbRefdoc.Text, "'", "''") & "' "
                                    mySql = mySql & " And Item=" & myDsArLot.Tables("Araddlotno").Rows(I).Item("Item") & " "
                                    mySql = mySql & " And Lotno ='" & SqlText(myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotno")) & "' "
                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = mySql
                                        .Connection = myConn
                                        mySqldr = .ExecuteReader
                                    End With
                                    mySqldr.Read()
                                    If mySqldr.HasRows = True Then kk = True
                                    mySqldr.close()
                                    If kk = True Then
                                        If ds.Tables("Araddlotno").Rows(VR).Item("Lotno") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotno") Then
                                            ' A lot saved in the referenced document has its saved
                                            ' quantity added back to Lotremain, so the quantity
                                            ' this document holds counts as available again.
                                            ' Example: Lotremain 4 and saved Lotquan 3 show 7
                                            ' remaining with 3 chosen.
                                            ds.Tables("Araddlotno").Rows(VR).Item("Lotremain") += myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotquan")
                                            ds.Tables("Araddlotno").Rows(VR).Item("Lotquan") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotquan")
                                            Chk = True
                                        End If
                                    Else
                                        ' A lot chosen but not saved under the referenced document
                                        ' keeps Stcard's remaining figure; only its chosen
                                        ' quantity is carried over.
                                        If ds.Tables("Araddlotno").Rows(VR).Item("Lotno") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotno") Then
                                            ds.Tables("Araddlotno").Rows(VR).Item("Lotquan") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotquan")
                                            Chk = True
                                        End If
                                    End If
                                Next
                                ' A chosen lot that is absent from the Stcard result, for instance
                                ' because it fails the TxtLotno filter or has no remaining stock,
                                ' is appended with its chosen quantity as its remaining amount so
                                ' it still shows.
                                If Chk = False Then
                                    If TxtItem.Value = myDsArLot.Tables("Araddlotno").Rows(I).Item("Item") Then
                                        Dim myNewRow As DataRow
                                        myNewRow = ds.Tables("Araddlotno").NewRow
                                        myNewRow.Item("Item") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Item")
                                        myNewRow.Item("Lotno") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotno")
                                        myNewRow.Item("Lotremain") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotquan")
                                        myNewRow.Item("Lotlocation") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotlocation")
                                        myNewRow.Item("Lotquan") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotquan")
                                        myNewRow.Item("Lotprice") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotprice")
                                        myNewRow.Item("Lotsumprice") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotsumprice")
                                        myNewRow.Item("Lotcost") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotcost")
                                        myNewRow.Item("Lotsumcost") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotsumcost")
                                        myNewRow.Item("Lotreducemoney") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotreducemoney")
                                        myNewRow.Item("Lotamount") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotamount")
                                        ds.Tables("Araddlotno").Rows.Add(myNewRow)
                                    End If
                                End If
                            End If
                        Next
                    End If
                    If ds.Tables("Araddlotno").Rows.Count = 0 Then
                        For I As Integer = 0 To myDsArLot.Tables("Araddlotno").Rows.Count - 1
                            If TxtItem.Value = myDsArLot.Tables("Araddlotno").Rows(I).Item("Item") Then
                                Dim myNewRow As DataRow
                                myNewRow = ds.Tables("Araddlotno").NewRow
                                myNewRow.Item("Item") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Item")
                                myNewRow.Item("Lotno") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotno")
                                myNewRow.Item("Lotremain") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotquan")
                                myNewRow.Item("Lotlocation") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotlocation")
                                myNewRow.Item("Lotquan") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotquan")
                                myNewRow.Item("Lotprice") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotprice")
                                myNewRow.Item("Lotsumprice") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotsumprice")
                                myNewRow.Item("Lotcost") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotcost")
                                myNewRow.Item("Lotsumcost") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotsumcost")
                                myNewRow.Item("Lotreducemoney") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotreducemoney")
                                myNewRow.Item("Lotamount") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotamount")
                                ds.Tables("Araddlotno").Rows.Add(myNewRow)
                            End If
                        Next
                    End If
                    ' Every row, whether fetched or appended, gets its location caption and money
                    ' columns recomputed from mPrice, so prices copied from myDsArLot above are
                    ' overwritten here.
                    For J As Integer = 0 To ds.Tables("Araddlotno").Rows.Count - 1
                        ' Lotlocation is looked up as a location code and becomes "code =
                        ' description", or an empty string when Locationcode has no match.
                        mySql = "Select * From Locationcode Where Locationcode= '" & SqlText(ds.Tables("Araddlotno").Rows(J).Item("Lotlocation")) & "'  "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySql
                            .Connection = myConn
                            mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()
                        Dim mLotlocation As String = ""
                        If mySqldr.HasRows = True Then
                            mLotlocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                        End If
                        mySqldr.Close()
                        ds.Tables("Araddlotno").Rows(J).Item("Lotlocation") = mLotlocation
                        ds.Tables("Araddlotno").Rows(J).Item("Lotprice") = mPrice
                        ' Sum price and amount are both price times chosen quantity, and sum cost
                        ' is cost times quantity; Lotreducemoney is not applied. Example: mPrice
                        ' 50, Lotcost 30 and Lotquan 3 give Lotsumprice 150, Lotamount 150 and
                        ' Lotsumcost 90. A row with Lotquan zero totals zero.
                        ds.Tables("Araddlotno").Rows(J).Item("Lotsumprice") = mPrice * ds.Tables("Araddlotno").Rows(J).Item("Lotquan")
                        ds.Tables("Araddlotno").Rows(J).Item("Lotsumcost") = ds.Tables("Araddlotno").Rows(J).Item("Lotcost") * ds.Tables("Araddlotno").Rows(J).Item("Lotquan")
                        ds.Tables("Araddlotno").Rows(J).Item("Lotamount") = mPrice * ds.Tables("Araddlotno").Rows(J).Item("Lotquan")
                    Next
                Else
                    ' No open Stcard lot matched, so the grid shows only the lots already chosen
                    ' for this item, with their stored prices and totals and with their chosen
                    ' quantity as the remaining amount.
                    For I As Integer = 0 To myDsArLot.Tables("Araddlotno").Rows.Count - 1
                        If TxtItem.Value = myDsArLot.Tables("Araddlotno").Rows(I).Item("Item") Then
                            mySql = "Select * From Locationcode Where Locationcode= '" & SqlText(myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotlocation")) & "'  "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            Dim mLotlocation As String = ""
                            If mySqldr.HasRows = True Then
                                mLotlocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                            End If
                            mySqldr.Close()
                            Dim myNewRow As DataRow
                            myNewRow = ds.Tables("Araddlotno").NewRow
                            myNewRow.Item("Item") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Item")
                            myNewRow.Item("Lotno") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotno")
                            myNewRow.Item("Lotremain") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotquan")
                            myNewRow.Item("Lotlocation") = mLotlocation
                            myNewRow.Item("Lotquan") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotquan")
                            myNewRow.Item("Lotprice") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotprice")
                            myNewRow.Item("Lotsumprice") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotsumprice")
                            myNewRow.Item("Lotcost") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotcost")
                            myNewRow.Item("Lotsumcost") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotsumcost")
                            myNewRow.Item("Lotreducemoney") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotreducemoney")
                            myNewRow.Item("Lotamount") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotamount")
                            ds.Tables("Araddlotno").Rows.Add(myNewRow)
                        End If
                    Next
                End If
                With ds.Tables("Araddlotno")
                    ' Binding the sorted DefaultView orders the grid by lot number rather than by
                    ' the query's Days and Times order.
                    .DefaultView.Sort = "Lotno ASC"
                    GridControl.DataSource = .DefaultView
                End With
            Else
                ' When myDsArLot is empty, nothing is rebound and GridControl keeps its previous
                ' source.
                If myDsArLot.Tables("Araddlotno").Rows.Count > 0 Then
                    Dim Chk As Boolean
                    ' Reads Araddlotno with a fixed document number to get its column layout plus
                    ' a zero Lotremain column; the grid rows are appended below to whatever this
                    ' returns.
                    mySql = "Select Araddlotno.*,(Lotquan*0) As Lotremain From Araddlotno Where Docno='XXXXBlankXXXX' "
                    If myDatabasetype = 0 Then
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                    ElseIf myDatabasetype = 1 Then
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                    ElseIf myDatabasetype = 2 Then
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
                    End If
                    ds = New DataSet
                    myAdapter.Fill(ds, "Araddlotno")
                    Dim IRow As Integer = 0
                    Dim mComa As Decimal = 0
                    For I As Integer = 0 To myDsArLot.Tables("Araddlotno").Rows.Count - 1
                        Chk = False
                        ' Only lots of the item in TxtItem are listed.
                        If TxtItem.Value = myDsArLot.Tables("Araddlotno").Rows(I).Item("Item") Then
                            ' Chk records whether this lot is already saved under the referenced
                            ' document.
                            mySql = " Select * From Araddlotno  Where Docno ='" & Replace(LbRefdoc.Text, "'", "''") & "' "
                            mySql = mySql & " And Item=" & myDsArLot.Tables("Araddlotno").Rows(I).Item("Item") & " "
                            mySql = mySql & " And Lotno ='" & SqlText(myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotno")) & "' "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            If mySqldr.HasRows = True Then Chk = True
                            mySqldr.close()
                            Dim mtotret As Decimal = 0
                            ' Looks up the exact lot in Stcard without the Lotremain and SNstatus
                            ' filters, so a lot with nothing left still reports its figure;
                            ' mtotret stays zero when the lot is not found.
                            mySql = "Select Stcarditem As Item,Days, Times, Inseries, Inseries As Lotno, Lotremain, Locationcode As Lotlocation, (Instock*0) As Lotquan, "
                            mySql = mySql & " (Instock*0) As Lotprice, (Instock*0) As Lotsumprice, (Instock*0) As Lotreducemoney, (Instock*0) As Lotamount, Incost As Lotcost, (Incost*0) As Lotsumcost "
                            mySql = mySql & " From Stcard Where Stcode = '" & SqlText(myDsArLot.Tables("Araddlotno").Rows(I).Item("Stcode")) & "' "
                            mySql = mySql & " And Inseries ='" & SqlText(myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotno")) & "'   "
                            mySql = mySql & " Order by Days, Times, Inseries "

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                mySqldr = .ExecuteReader
                            End With
                            ' Only the first matching row's Lotremain is read.
                            mySqldr.Read()
                            If mySqldr.HasRows = True Then
                                mtotret = mySqldr.Item("Lotremain")
                            End If
                            mySqldr.close()
                            ' The remaining amount shown is Stcard's remaining figure, plus this
                            ' lot's chosen quantity when it is saved in the referenced document.
                            ' Example: remaining 5 and saved Lotquan 2 give 7; if the lot is
                            ' unsaved, 5.
                            Dim mr As Decimal = mtotret
                            If Chk = True Then
                                mr = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotquan") + mtotret
                            End If
                            mySql = "Select * From Locationcode Where Locationcode= '" & SqlText(myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotlocation")) & "'  "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            Dim mLotlocation As String = ""
                            If mySqldr.HasRows = True Then
                                mLotlocation = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                            End If
                            mySqldr.Close()
                            Dim myNewRow As DataRow
                            myNewRow = ds.Tables("Araddlotno").NewRow
                            ' Item and Stcode come from the form fields rather than from the
                            ' source row, while quantities and money columns are copied unchanged.
                            myNewRow.Item("Item") = TxtItem.Value
                            myNewRow.Item("Stcode") = TxtStcode.Text
                            myNewRow.Item("Lotno") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotno")
                            myNewRow.Item("Lotlocation") = mLotlocation
                            myNewRow.Item("Lotremain") = mr
                            myNewRow.Item("Lotquan") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotquan")
                            myNewRow.Item("Lotprice") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotprice")
                            myNewRow.Item("Lotsumprice") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotsumprice")
                            myNewRow.Item("Lotcost") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotcost")
                            myNewRow.Item("Lotsumcost") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotsumcost")
                            myNewRow.Item("Lotreducemoney") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotreducemoney")
                            myNewRow.Item("Lotamount") = myDsArLot.Tables("Araddlotno").Rows(I).Item("Lotamount")
                            ds.Tables("Araddlotno").Rows.Add(myNewRow)
                            IRow = IRow + 1
                        End If
                    Next
                    ' The table is bound directly, so these rows keep insertion order instead of
                    ' being sorted by Lotno.
                    GridControl.DataSource = ds.Tables("Araddlotno")
                End If
            End If
            ' Calcamount runs on every successful path, including the one where nothing was
            ' rebound.
            Calcamount()
            myConn.Close()
        Catch ex As Exception
            ' Any database or conversion error is shown after the mNotFoundMsg prefix, and the
            ' connection is closed; the grid is not reset here.
            MessageBox.Show(mNotFoundMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Converts a row value to text, giving an empty string for Nothing or DBNull, and doubles
    ''' single quotes so the value can sit inside a quoted SQL literal.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Replace(Convert.ToString(value), "'", "''")
    End Function

End Class
