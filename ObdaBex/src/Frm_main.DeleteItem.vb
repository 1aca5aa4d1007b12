' Removes the focused line of a point-of-sale document and reverses its stock effects inside one
' database transaction, then rewrites the document header totals. BtnDeleteitem_Click picks an
' OleDb, SQL Server or MySQL provider, opens the shared connection, and deletes the line's Stcard
' and Saledetail rows. Depending on the line's SNtype it also adds quantities back to Stocktotal
' and Stocklocation, resets serial numbers, or restores lot balances. After the commit it
' recalculates promotion and tax and updates Salehead on a reopened connection. Every statement
' gets its values through AddSqlParam, which numbers parameters on the command, so parameters must
' be cleared before each new statement.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Management

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

#Region " Close "


    ''' <summary>
    ''' Deletes the focused grid line. Every read and write uses the focused row's values, and the
    ''' row is only removed from the grid after the database deletes, so the focus must not move
    ''' while the handler runs.
    ''' </summary>
    Private Sub BtnDeleteitem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnDeleteitem.Click
        Dim StrSql As String
        ' A DataStatus text starting with "N" stops the deletion with mConnectMsg before any
        ' connection is made.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TxtInputdata.Focus()
            Exit Sub
        End If
        ' When POS_deleteitem is "N" the click is ignored silently, with no message and no change
        ' of focus.
        If POS_deleteitem = "N" Then Exit Sub
        ' With no rows there is no focused line to read, so the handler returns before touching
        ' the database.
        If GridView.RowCount = 0 Then
            TxtInputdata.Focus()
            Exit Sub
        End If

        ' myDatabasetype picks the provider: 0 is OleDb, 1 is SqlClient and 2 is MySQL. Any other
        ' value leaves whatever connection and command objects myModule already holds.
        Select Case myModule.myDatabasetype
            Case 0
                myModule.myConn = New OleDbConnection
                myModule.myCmd = New OleDbCommand

            Case 1
                myModule.myConn = New SqlConnection
                myModule.myCmd = New SqlCommand

            Case 2
                myModule.myConn = New MySqlConnection
                myModule.myCmd = New MySqlCommand
        End Select
        StrSql = ""
        Try
            With myModule.myConn

                ' The connection is rebuilt from myStrConn each time and opened before
                ' BeginTransaction, which needs an open connection.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With

            ' Every delete and stock update up to the Commit shares this transaction, so a failure
            ' in the middle is rolled back in the Catch block as one unit.
            myModule.myTr = myModule.myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' myCommand is the same object as myModule.myCmd, seen through IDbCommand. Parameters
            ' added through myCommand are therefore sent with the statements run through
            ' myModule.myCmd.
            Dim myCommand As IDbCommand = CType(myModule.myCmd, IDbCommand)

            Dim myPart As String

            ' Stcard rows of this sale are matched on this Part value. For example, an Item value
            ' of 3 gives "POS 3".
            myPart = "POS " & Trim(GridView.GetFocusedRowCellValue("Item"))
            'ลบใน Stcard
            myCommand.Parameters.Clear()
            ' Clearing the parameters first restarts AddSqlParam's numbering at @p0 for this
            ' statement.
            StrSql = "Delete From Stcard "
            StrSql = StrSql & "Where Refdoc=" & AddSqlParam(myCommand, LabelDocno.Text) & " And Srcdoc=" & AddSqlParam(myCommand, Convert.ToString(myModule.myFormName)) & " And Stcode=" & AddSqlParam(myCommand, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "
            StrSql = StrSql & " And Part = " & AddSqlParam(myCommand, myPart) & " "

            ' For serial-numbered lines (SNtype "Y") the delete is narrowed to the Stcard row
            ' whose Outseries equals the line's SN, so other units on the same document and stock
            ' code stay.
            If Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) = "Y" Then
                StrSql = StrSql & " And Outseries =" & AddSqlParam(myCommand, Convert.ToString(GridView.GetFocusedRowCellValue("SN")))
            End If

            'Manage Sale Cmd 
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql
                .Connection = myModule.myConn
                .Transaction = myModule.myTr
                .ExecuteNonQuery()
            End With


            ' Totals are adjusted here only when stock totals are kept (myCalcStockTotal "Y") and
            ' the line has no serials or lots (SNtype "N"). Serial lines and lot lines add their
            ' quantities back further down.
            If myModule.myCalcStockTotal = "Y" Then
                If Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) = "N" Then
                    Dim myTotalquan As Decimal = 0
                    Dim myCost As Decimal = 0

                    myCommand.Parameters.Clear()
                    StrSql = "Select * From Stocktotal Where Stcode =" & AddSqlParam(myCommand, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                    With myModule.myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myModule.myConn
                        .Transaction = myModule.myTr
                        myModule.mySqldr = .ExecuteReader
                    End With
                    ' Read is called once, so only the first matching row counts. If there is
                    ' none, HasRows is False and the quantity and cost stay at 0.
                    myModule.mySqldr.Read()
                    If myModule.mySqldr.HasRows = True Then
                        myTotalquan = myModule.mySqldr.Item("Totalquan")
                        myCost = myModule.mySqldr.Item("Cost")
                    End If
                    myModule.mySqldr.close()

                    ' The line's Stquan is added back to the total. Sumcost is then recomputed
                    ' from the unit Cost: Totalquan 10 plus Stquan 2 gives 12, and with Cost 5
                    ' Sumcost becomes 60.
                    myTotalquan = myTotalquan + GridView.GetFocusedRowCellValue("Stquan")

                    myCommand.Parameters.Clear()
                    ' Numbers are formatted with the invariant culture, so the SQL literal always
                    ' uses a dot as the decimal separator whatever the machine's regional
                    ' settings.
                    StrSql = "Update Stocktotal Set Totalquan = " & myTotalquan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",Sumcost = " & (myTotalquan * myCost).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                    StrSql = StrSql & " Where Stcode =" & AddSqlParam(myCommand, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "

                    With myModule.myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myModule.myConn
                        .Transaction = myModule.myTr
                        .ExecuteNonQuery()
                    End With

                    'ยอดใน Stocklocation
                    'ยอดปัจจุบัน
                    Dim myQuanLocation As Decimal = 0
                    ' Does the same for the line's own Locationcode: reads the current Quan, adds
                    ' Stquan and writes it back. A missing Stocklocation row counts as 0, and the
                    ' UPDATE then changes no rows.
                    myCommand.Parameters.Clear()
                    StrSql = "Select * From Stocklocation Where Stcode =" & AddSqlParam(myCommand, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " And Locationcode = " & AddSqlParam(myCommand, Convert.ToString(GridView.GetFocusedRowCellValue("Locationcode")))
                    With myModule.myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myModule.myConn
                        .Transaction = myModule.myTr
                        myModule.mySqldr = .ExecuteReader
                    End With
                    myModule.mySqldr.Read()
                    If myModule.mySqldr.HasRows = True Then
                        myQuanLocation = myModule.mySqldr.Item("Quan")
                    End If
                    myModule.mySqldr.close()

                    myQuanLocation = myQuanLocation + GridView.GetFocusedRowCellValue("Stquan")


                    myCommand.Parameters.Clear()
                    StrSql = "Update Stocklocation Set Quan = " & myQuanLocation & " "
                    StrSql = StrSql & " Where Stcode =" & AddSqlParam(myCommand, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " And  Locationcode = " & AddSqlParam(myCommand, Convert.ToString(GridView.GetFocusedRowCellValue("Locationcode")))
                    With myModule.myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myModule.myConn
                        .Transaction = myModule.myTr
                        .ExecuteNonQuery()
                    End With

                End If
            End If

            ' For serial-numbered lines, the Stcard row whose Inseries is this SN and whose
            ' Stcarditem matches the grid value gets SNstatus 'Y' again, so the serial can be
            ' picked for a later sale.
            If Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) = "Y" Then
                'เปลี่ยนสถานะ Outseries ใน Stcard ให้ตรงกับตอนเบิก
                myCommand.Parameters.Clear()
                StrSql = "Update Stcard Set "
                StrSql = StrSql & "SNstatus='Y' Where Stcode=" & AddSqlParam(myCommand, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " And "
                StrSql = StrSql & "Inseries=" & AddSqlParam(myCommand, Convert.ToString(GridView.GetFocusedRowCellValue("SN"))) & " And "
                StrSql = StrSql & "Stcarditem=" & AddSqlParam(myCommand, GridView.GetFocusedRowCellValue("Stcarditem")) & " "
                With myModule.myCmd
                    .CommandType = CommandType.Text
                    .CommandText = StrSql
                    .Connection = myModule.myConn
                    .Transaction = myModule.myTr
                    .ExecuteNonQuery()
                End With


                ' SaleSN rows for this document, Item and SN are read through a data adapter. Each
                ' row found adds one unit to Stocktotal and one unit to Stocklocation at that
                ' row's SNlocation.
                If myModule.myCalcStockTotal = "Y" Then
                    'อ่านจาก SaleSN
                    Select Case myModule.myDatabasetype
                        Case 0
                            myModule.myAdapter = New OleDbDataAdapter
                            ' The select command is built with the open connection and the current
                            ' transaction. Commands on a connection with a pending transaction
                            ' must be enlisted in it, and SqlClient refuses to run them otherwise.
                            myModule.myAdapter.SelectCommand = New OleDbCommand("", myModule.myConn, myModule.myTr)
                        Case 1
                            myModule.myAdapter = New SqlDataAdapter
                            myModule.myAdapter.SelectCommand = New SqlCommand("", myModule.myConn, myModule.myTr)
                        Case 2
                            myModule.myAdapter = New MySqlDataAdapter
                            myModule.myAdapter.SelectCommand = New MySqlCommand("", myModule.myConn, myModule.myTr)

                    End Select

                    Dim mySelectCommand As IDbCommand = CType(myModule.myAdapter.SelectCommand, IDbCommand)
                    StrSql = "Select * From SaleSN "
                    StrSql = StrSql & " Where Docno = " & AddSqlParam(mySelectCommand, LabelDocno.Text) & " And Item = " & AddSqlParam(mySelectCommand, GridView.GetFocusedRowCellValue("Item")) & " And SN = " & AddSqlParam(mySelectCommand, Convert.ToString(GridView.GetFocusedRowCellValue("SN"))) & " "
                    StrSql = StrSql & " Order by SNlocation "
                    mySelectCommand.CommandText = StrSql

                    Dim myDs As New DataSet
                    ' Fill runs the query and loads all rows into the "SaleSN" table before the
                    ' loop starts. The loop can then reuse myModule.myCmd and mySqldr without a
                    ' reader still open on the same connection.
                    myModule.myAdapter.Fill(myDs, "SaleSN")

                    For I As Integer = 0 To myDs.Tables("SaleSN").Rows.Count - 1
                        Dim myLocationCode As String
                        Dim myTotalquan As Decimal
                        Dim myQuan As Decimal
                        Dim myCost As Decimal

                        ' The serial's stored location decides which Stocklocation row gets the
                        ' unit back, not the grid's Locationcode.
                        myLocationCode = myDs.Tables("SaleSN").Rows(I).Item("SNlocation")


                        'ยอดรวม
                        'ยอดปัจจุบัน
                        myTotalquan = 0
                        ' Reset on each pass, so a Stcode missing from Stocktotal starts from 0
                        ' instead of carrying over the previous row's values.
                        myCost = 0


                        myCommand.Parameters.Clear()
                        StrSql = "Select * From Stocktotal Where Stcode =" & AddSqlParam(myCommand, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                        With myModule.myCmd
                            .CommandType = CommandType.Text
                            .CommandText = StrSql
                            .Connection = myModule.myConn
                            .Transaction = myModule.myTr
                            myModule.mySqldr = .ExecuteReader
                        End With
                        myModule.mySqldr.Read()
                        If myModule.mySqldr.HasRows = True Then
                            myTotalquan = myModule.mySqldr.Item("Totalquan")
                            myCost = myModule.mySqldr.Item("Cost")
                        End If
                        myModule.mySqldr.close()

                        ' Each serial row is one unit. With Totalquan 7 and Cost 20, one row makes
                        ' it 8 and Sumcost 160.
                        myTotalquan = myTotalquan + 1

                        myCommand.Parameters.Clear()
                        StrSql = "Update Stocktotal Set Totalquan = " & myTotalquan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",Sumcost = " & (myTotalquan * myCost).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                        StrSql = StrSql & " Where Stcode =" & AddSqlParam(myCommand, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "

                        With myModule.myCmd
                            .CommandType = CommandType.Text
                            .CommandText = StrSql
                            .Connection = myModule.myConn
                            .Transaction = myModule.myTr
                            .ExecuteNonQuery()
                        End With

                        'ยอดแถว
                        'ยอดปัจจุบัน
                        Dim myQuanLocation As Decimal = 0
                        myCommand.Parameters.Clear()
                        StrSql = "Select * From Stocklocation Where Stcode =" & AddSqlParam(myCommand, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " And Locationcode = " & AddSqlParam(myCommand, myLocationCode)
                        With myModule.myCmd
                            .CommandType = CommandType.Text
                            .CommandText = StrSql
                            .Connection = myModule.myConn
                            .Transaction = myModule.myTr
                            myModule.mySqldr = .ExecuteReader
                        End With
                        myModule.mySqldr.Read()
                        If myModule.mySqldr.HasRows = True Then
                            myQuanLocation = myModule.mySqldr.Item("Quan")
                        End If
                        myModule.mySqldr.close()

                        ' The location count also rises by exactly one per serial row, for example
                        ' Quan 3 becomes 4.
                        myQuanLocation = myQuanLocation + 1


                        myCommand.Parameters.Clear()
                        StrSql = "Update Stocklocation Set Quan = " & myQuanLocation & " "
                        StrSql = StrSql & " Where Stcode =" & AddSqlParam(myCommand, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " And  Locationcode = " & AddSqlParam(myCommand, myLocationCode)
                        With myModule.myCmd
                            .CommandType = CommandType.Text
                            .CommandText = StrSql
                            .Connection = myModule.myConn
                            .Transaction = myModule.myTr
                            .ExecuteNonQuery()
                        End With

                    Next

                End If

                'ลบ SaleSN
                myCommand.Parameters.Clear()
                ' Only the SaleSN row for this line's own SN is removed, the same row the loop
                ' above counted.
                StrSql = "Delete From SaleSN "
                StrSql = StrSql & "Where Docno=" & AddSqlParam(myCommand, LabelDocno.Text) & " And SN=" & AddSqlParam(myCommand, Convert.ToString(GridView.GetFocusedRowCellValue("SN"))) & " And "
                StrSql = StrSql & "Item=" & AddSqlParam(myCommand, GridView.GetFocusedRowCellValue("Item")) & " "
                With myModule.myCmd
                    .CommandType = CommandType.Text
                    .CommandText = StrSql
                    .Connection = myModule.myConn
                    .Transaction = myModule.myTr
                    .ExecuteNonQuery()
                End With

            End If

            ' Lot-tracked lines (SNtype "F") return each Salelotno quantity to its lot and
            ' location, then delete those Salelotno rows. Lotlocation orders the rows only; the
            ' sums come out the same in any order.
            If Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) = "F" Then

                Select Case myModule.myDatabasetype
                    Case 0
                        myModule.myAdapter = New OleDbDataAdapter
                        myModule.myAdapter.SelectCommand = New OleDbCommand("", myModule.myConn, myModule.myTr)
                    Case 1
                        myModule.myAdapter = New SqlDataAdapter
                        myModule.myAdapter.SelectCommand = New SqlCommand("", myModule.myConn, myModule.myTr)
                    Case 2
                        myModule.myAdapter = New MySqlDataAdapter
                        myModule.myAdapter.SelectCommand = New MySqlCommand("", myModule.myConn, myModule.myTr)

                End Select

                Dim mySelectCommand As IDbCommand = CType(myModule.myAdapter.SelectCommand, IDbCommand)
                StrSql = "Select Docno,Item,Stcode,Lotno,Lotlocation,Lotquan,Lotprice,Lotsumprice,Lotcost,Lotsumcost,Lotreducemoney,Lotamount From Salelotno"
                StrSql = StrSql & " Where Docno = " & AddSqlParam(mySelectCommand, LabelDocno.Text) & " And Stcode = " & AddSqlParam(mySelectCommand, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " And Item = " & AddSqlParam(mySelectCommand, GridView.GetFocusedRowCellValue("Item")) & " "
                StrSql = StrSql & " Order by Lotlocation "
                mySelectCommand.CommandText = StrSql

                Dim myDs As New DataSet
                myModule.myAdapter.Fill(myDs, "Salelotno")

                ' One pass per Salelotno row. Two lots of the same item give two passes, and each
                ' pass reads the current balances again, so the second pass builds on the first
                ' pass's update.
                For I As Integer = 0 To myDs.Tables("Salelotno").Rows.Count - 1
                    Dim myLocationCode As String
                    Dim myTotalquan As Decimal
                    Dim myTotalremain As Decimal = 0
                    Dim myQuan As Decimal = 0
                    Dim myCost As Decimal

                    myLocationCode = myDs.Tables("Salelotno").Rows(I).Item("Lotlocation")
                    ' The lot number is matched against Stcard.Inseries to find the receipt row
                    ' that holds the lot's remaining quantity.
                    Dim myLotno As String = myDs.Tables("Salelotno").Rows(I).Item("Lotno")

                    'อัพเดทยอดคงเหลือของแต่ละ Lotno
                    myCommand.Parameters.Clear()
                    StrSql = "Select * From Stcard Where Stcode =" & AddSqlParam(myCommand, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " And Locationcode=" & AddSqlParam(myCommand, myLocationCode) & " And Inseries = " & AddSqlParam(myCommand, myLotno)
                    With myModule.myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myModule.myConn
                        .Transaction = myModule.myTr
                        myModule.mySqldr = .ExecuteReader
                    End With
                    ' Only the first matching Stcard row is read. Without a match Lotremain counts
                    ' as 0, and the UPDATE below then changes nothing.
                    myModule.mySqldr.Read()
                    If myModule.mySqldr.HasRows = True Then
                        myTotalremain = myModule.mySqldr.Item("Lotremain")
                    End If
                    myModule.mySqldr.close()

                    'คำนวณยอดยกมา
                    myQuan = myTotalremain + myDs.Tables("Salelotno").Rows(I).Item("Lotquan")

                    myCommand.Parameters.Clear()
                    ' The restored balance is the stored Lotremain plus the sold Lotquan, for
                    ' example 4 plus 3 gives 7. It is passed as a Decimal parameter, not as a
                    ' literal.
                    StrSql = "Update Stcard Set Lotremain = " & AddSqlParam(myCommand, myQuan) & " "
                    StrSql = StrSql & " Where Stcode =" & AddSqlParam(myCommand, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " And Locationcode=" & AddSqlParam(myCommand, myLocationCode) & " And Inseries = " & AddSqlParam(myCommand, myLotno)
                    With myModule.myCmd
                        .CommandType = CommandType.Text
                        .CommandText = StrSql
                        .Connection = myModule.myConn
                        .Transaction = myModule.myTr
                        .ExecuteNonQuery()
                    End With


                    ' Lot lines move cost by the recorded Lotsumcost, not by quantity times unit
                    ' cost. Totalquan 10 and Sumcost 500, with Lotquan 2 and Lotsumcost 90, become
                    ' 12 and 590.
                    If myModule.myCalcStockTotal = "Y" Then


                        'ยอดรวม
                        'ยอดปัจจุบัน
                        Dim myTotalCost As Decimal = 0
                        ' Zeroed on each pass, so a missing Stocktotal row starts from 0 and
                        ' values never carry over from the previous lot.
                        myTotalquan = 0

                        myCommand.Parameters.Clear()
                        StrSql = "Select * From Stocktotal Where Stcode =" & AddSqlParam(myCommand, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                        With myModule.myCmd
                            .CommandType = CommandType.Text
                            .CommandText = StrSql
                            .Connection = myModule.myConn
                            .Transaction = myModule.myTr
                            myModule.mySqldr = .ExecuteReader
                        End With
                        myModule.mySqldr.Read()
                        If myModule.mySqldr.HasRows = True Then
                            myTotalquan = myModule.mySqldr.Item("Totalquan")
                            myTotalCost = myModule.mySqldr.Item("Sumcost")
                        End If
                        myModule.mySqldr.close()


                        'คำนวณยอดยกมา
                        myTotalCost = myTotalCost + myDs.Tables("Salelotno").Rows(I).Item("Lotsumcost")
                        myTotalquan = myTotalquan + myDs.Tables("Salelotno").Rows(I).Item("Lotquan")

                        myCommand.Parameters.Clear()
                        StrSql = "Update Stocktotal Set Totalquan = " & myTotalquan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",Sumcost = " & myTotalCost.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                        StrSql = StrSql & " Where Stcode =" & AddSqlParam(myCommand, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "

                        With myModule.myCmd
                            .CommandType = CommandType.Text
                            .CommandText = StrSql
                            .Connection = myModule.myConn
                            .Transaction = myModule.myTr
                            .ExecuteNonQuery()
                        End With

                        'ยอดแถว

                        'ยอดปัจจุบัน
                        Dim myQuanLocation As Decimal = 0
                        myCommand.Parameters.Clear()
                        StrSql = "Select * From Stocklocation Where Stcode =" & AddSqlParam(myCommand, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " And Locationcode = " & AddSqlParam(myCommand, myLocationCode)
                        With myModule.myCmd
                            .CommandType = CommandType.Text
                            .CommandText = StrSql
                            .Connection = myModule.myConn
                            .Transaction = myModule.myTr
                            myModule.mySqldr = .ExecuteReader
                        End With
                        myModule.mySqldr.Read()
                        If myModule.mySqldr.HasRows = True Then
                            myQuanLocation = myModule.mySqldr.Item("Quan")
                        End If
                        myModule.mySqldr.close()

                        'คำนวณยอดยกมา
                        myQuanLocation = myQuanLocation + myDs.Tables("Salelotno").Rows(I).Item("Lotquan")

                        myCommand.Parameters.Clear()
                        StrSql = "Update Stocklocation Set Quan = " & myQuanLocation & " "
                        StrSql = StrSql & " Where Stcode =" & AddSqlParam(myCommand, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " And  Locationcode = " & AddSqlParam(myCommand, myLocationCode)
                        With myModule.myCmd
                            .CommandType = CommandType.Text
                            .CommandText = StrSql
                            .Connection = myModule.myConn
                            .Transaction = myModule.myTr
                            .ExecuteNonQuery()
                        End With

                    End If
                Next
                'ลบ Salelotno
                myCommand.Parameters.Clear()
                ' Deletes all Salelotno rows for this document, Item and Stcode at once, after
                ' every row has been added back in the loop.
                StrSql = "Delete From Salelotno "
                StrSql = StrSql & "Where Docno=" & AddSqlParam(myCommand, LabelDocno.Text) & " And Item=" & AddSqlParam(myCommand, GridView.GetFocusedRowCellValue("Item")) & "  And Stcode=" & AddSqlParam(myCommand, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                With myModule.myCmd
                    .CommandType = CommandType.Text
                    .CommandText = StrSql
                    .Connection = myModule.myConn
                    .Transaction = myModule.myTr
                    .ExecuteNonQuery()
                End With

            End If


            'Delete Saledetail
            myCommand.Parameters.Clear()
            ' The Saledetail line is deleted for every SNtype. It is matched on Docno, Stcode and
            ' Item, so only this one line of the document is removed.
            StrSql = "Delete From Saledetail "
            StrSql = StrSql & "Where Docno=" & AddSqlParam(myCommand, LabelDocno.Text) & " And Stcode=" & AddSqlParam(myCommand, Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " And "
            StrSql = StrSql & "Item=" & AddSqlParam(myCommand, GridView.GetFocusedRowCellValue("Item")) & " "
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql
                .Connection = myModule.myConn
                .Transaction = myModule.myTr
                .ExecuteNonQuery()
            End With

            ' กรณี GridControl
            GridView.DeleteSelectedRows()
            Dim mySum As Decimal = 0

            ' The footer summary is recomputed first, so Sumcost reads the cost total of the rows
            ' still left in the grid.
            GridView.UpdateTotalSummary()
            mySum = Sumcost.SummaryItem.SummaryValue

            ' With the last line gone, every total label is reset to "0.00". The CDec conversions
            ' below then read zeros instead of stale totals.
            If GridView.RowCount = 0 Then
                LabelTotalallshow.Text = "0.00"
                LabelPartNo.Text = "0.00"
                LabelQuan.Text = "0.00"
                LabelTotalamount.Text = "0.00"
                LabelTotalreducemoney.Text = "0.00"
                LabelTotalreducepercent.Text = "0.00"
                LabelTotalpromotion.Text = "0.00"
                LabelTotaltrade.Text = "0.00"
                LabelTotaltax.Text = "0.00"
                LabelTotalall.Text = "0.00"
                LabelTotalnovat.Text = "0.00"
                mySum = 0
                TxtInputdata.Focus()
            End If

            ' The item deletion and stock changes become permanent here. Everything after this
            ' runs outside the transaction.
            myModule.myTr.Commit()
            myModule.myConn.Close()
            myCommand.Parameters.Clear()

            ' Promotion and tax are recalculated after the commit. The Salehead update below reads
            ' the label values as they stand after these two calls.
            CalcPromotion(LabelPromotioncode.Text)
            'คำนวณภาษี
            CalcTax()


            ' The connection was closed after the commit, so it is opened again for the header
            ' update.
            With myModule.myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myModule.myStrConn
                .Open()
            End With
            'อัพเดทใน Salehead
            myCommand.Parameters.Clear()
            StrSql = "Update Salehead  Set "
            StrSql = StrSql & "Days=" & AddSqlParam(myCommand, Convert.ToString(myModule.CheckDate(TxtDays.DateTime))) & ","
            StrSql = StrSql & "Times=" & AddSqlParam(myCommand, LabelTimes.Text) & ","
            ' CDec parses the label text with the current culture. ToString with the invariant
            ' culture then writes a dot-decimal literal into the SQL.
            StrSql = StrSql & "Totalamount=" & CDec(LabelTotalamount.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            StrSql = StrSql & "Totalreducepercent=" & CDec(LabelTotalreducepercent.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            StrSql = StrSql & "Totalreducemoney=" & CDec(LabelTotalreducemoney.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            StrSql = StrSql & "Totalpromotion=" & CDec(LabelTotalpromotion.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            StrSql = StrSql & "Totalall=" & CDec(LabelTotalall.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            StrSql = StrSql & "Totaltrade=" & CDec(LabelTotaltrade.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            StrSql = StrSql & "Totaltax=" & CDec(LabelTotaltax.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            ' Totalremain takes the same value as Totalall, and Recvmoney and Changemoney are
            ' reset to 0, so any payment recorded for the document is cleared.
            StrSql = StrSql & "Totalremain=" & CDec(LabelTotalall.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            StrSql = StrSql & "Totalcost=" & mySum & ","
            StrSql = StrSql & "Totalnovat=" & CDec(LabelTotalnovat.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            StrSql = StrSql & "Recvmoney=" & 0 & ","
            StrSql = StrSql & "Changemoney=" & 0 & ","
            StrSql = StrSql & "Usercode=" & AddSqlParam(myCommand, Convert.ToString(myModule.myUserCode)) & " "
            StrSql = StrSql & "Where Docno=" & AddSqlParam(myCommand, LabelDocno.Text) & " "
            With myModule.myCmd
                .CommandType = CommandType.Text
                .CommandText = StrSql
                .Connection = myModule.myConn
                ' This UPDATE is not assigned the transaction, so it stands alone and is not
                ' undone by the rollback in the Catch block.
                .ExecuteNonQuery()
            End With
            myCommand.Parameters.Clear()
            myModule.myConn.Close()

        Catch ex As Exception
            ' A failure shows mErrorMsg with the exception text, then tries to roll back. If the
            ' transaction has already been committed, for example when the Salehead update fails,
            ' Rollback throws and the empty Catch ignores it.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myModule.myTr.Rollback()
            Catch
            End Try
        Finally
            ' The Finally block runs on success, on failure and on the early exits inside the Try.
            ' It closes the connection and clears the input box, ready for the next scan.
            myModule.myConn.Close()
            TxtInputdata.Text = ""
            TxtInputdata.Focus()
        End Try

    End Sub

    Private Function AddSqlParam(ByVal cmd As IDbCommand, ByVal value As Object) As String
        Dim p As IDbDataParameter = cmd.CreateParameter()
        ' The name comes from the current parameter count, so it is only unique if the caller
        ' clears the parameters at the start of each statement.
        p.ParameterName = "@p" & cmd.Parameters.Count
        p.Value = If(value Is Nothing, DBNull.Value, value)
        cmd.Parameters.Add(p)
        ' OleDb (type 0) binds parameters by position and uses "?" markers. This works because the
        ' concatenations evaluate left to right, adding parameters in the same order their markers
        ' appear in the text.
        If myModule.myDatabasetype = 0 Then Return "?"
        Return p.ParameterName
    End Function


#End Region

End Class
