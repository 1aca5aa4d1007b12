' Empties the open sale document in one database transaction by walking every row of the sale grid
' and undoing what each line wrote: its stock card entries, its serial-number or lot records and,
' when stock totals are tracked, the quantities it took from the stock total and per-location
' tables. The click handler builds each statement's placeholders through DeleteAllParam and binds
' the values through BindDeleteAllParams, which numbers them in argument order, so every call site
' passes values in the order their placeholders appear in the SQL text. The shared connection,
' command, transaction, reader and adapter fields are reused for every statement, so each reader
' is closed before the next command runs. After all rows are processed, the sale header is
' rewritten with zero totals and the transaction commits. Any exception rolls back the whole
' batch.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.DateAndTime
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Engine
Imports Infragistics.Win
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports System.Net.Mail
Imports System.Management
Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ''******Delete All**********
    Private Sub BtnDeleteAll_Click(sender As System.Object, e As System.EventArgs) Handles BtnDeleteAll.Click
        Dim sql As String
        Dim row As Integer
        ' lrou and lcost hold the stock total quantity and unit cost read for a plain line, and
        ' oldquan holds that line's location quantity; all are reset before each read so a missing
        ' row leaves them at 0.
        Dim lrou, lcost As Decimal
        Dim oldquan As Decimal
        ' The guards run in this order: a status label starting with N shows mConnectMsg and
        ' stops, a POS_deleteall setting of N silently disables the action, an empty grid only
        ' returns focus, and the user must confirm before any record is touched.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            TxtInputdata.Focus()
            Exit Sub
        End If
        If Me.POS_deleteall = "N" Then
            Exit Sub
        End If
        If Me.GridView.RowCount = 0 Then
            TxtInputdata.Focus()
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Picks the ADO.NET provider from myDatabasetype: 0 uses OleDb, 1 uses SqlClient and 2
        ' uses MySqlClient. The one myCmd object is reused for every statement below, so its text,
        ' connection, transaction and parameters are set again before each execution.
        Select Case myDatabasetype
            Case 0 'Access
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1 ' Sqlserver
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 ' Mysql
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        sql = ""
        Try
            With myConn            ' create connect
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The loop never indexes rows by its counter and always works on the focused row, so
            ' focus must start at the first row and MoveNext must stay the last step of each pass,
            ' or a line would be processed twice or skipped.
            Me.GridView.MoveFirst()
            ' One ReadCommitted transaction spans every row and the header update, so a failure on
            ' any statement undoes the whole delete rather than only the current line.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' RowCount is evaluated once when the For starts, and the grid rows themselves are not
            ' removed here; only their database records are.
            For row = 0 To GridView.RowCount - 1
                ' Delete StCard
                sql = "Delete From Stcard "
                ' Removes the stock card movements that this document created for the item, with
                ' Refdoc as the document number, Srcdoc as the form name and Stcode as the row's
                ' code. For lines whose SNtype starts with Y, a fourth condition on Outseries
                ' limits the delete to the one serial sold.
                sql = sql & "Where Refdoc=" & DeleteAllParam(0) & " And " & _
                            "Srcdoc=" & DeleteAllParam(1) & " And " & _
                            "Stcode=" & DeleteAllParam(2) & " "
                If Mid$(Me.GridView.GetFocusedRowCellValue("SNtype"), 1, 1) = "Y" Then
                    sql = sql & " And Outseries =" & DeleteAllParam(3)
                    ' Under Access the parameter names are ignored and ? is matched by position,
                    ' so the argument order here must follow the placeholder order Refdoc, Srcdoc,
                    ' Stcode, Outseries.
                    BindDeleteAllParams(myCmd, Me.LabelDocno.Text, myFormName, Me.GridView.GetFocusedRowCellValue("Stcode"), Me.GridView.GetFocusedRowCellValue("SN"))
                Else
                    BindDeleteAllParams(myCmd, Me.LabelDocno.Text, myFormName, Me.GridView.GetFocusedRowCellValue("Stcode"))
                End If
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
                ' Stock total and location quantities are restored only when myCalcStockTotal is
                ' Y; the serial status, lot remainder and document deletes below run either way.
                If myCalcStockTotal = "Y" Then
                    ' Update Stock Total And quan
                    If Mid$(Me.GridView.GetFocusedRowCellValue("SNtype"), 1, 1) = "N" Then
                        lrou = 0 : lcost = 0
                        'Add Stock Total
                        sql = "Select * From Stocktotal Where Stcode =" & DeleteAllParam(0) & " "
                        BindDeleteAllParams(myCmd, Me.GridView.GetFocusedRowCellValue("Stcode"))
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            .Connection = myConn
                            .Transaction = myTr
                            ' The reader is closed straight after reading because the connection
                            ' serves one open reader at a time and myCmd is reused at once for the
                            ' update.
                            mySqldr = .ExecuteReader
                        End With
                        With mySqldr
                            .Read()
                            ' When no Stocktotal row exists, Read finds nothing, lrou and lcost
                            ' stay 0, and the update that follows matches no row.
                            If .HasRows = True Then
                                lrou = .Item("Totalquan")
                                lcost = .Item("Cost")
                            End If
                            .Close()
                        End With
                        ' update stock total quan + cost
                        lrou = lrou + Me.GridView.GetFocusedRowCellValue("Stquan")
                        ' Sumcost is recomputed as the new quantity times the unit cost rather
                        ' than adjusted. For example, Totalquan 10, Cost 5 and Stquan 3 give
                        ' Totalquan 13 and Sumcost 65. The invariant culture keeps a dot as the
                        ' decimal separator in the SQL text.
                        sql = "Update Stocktotal Set Totalquan = " & lrou.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",Sumcost = " & (lrou * lcost).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                        sql = sql & " Where Stcode =" & DeleteAllParam(0) & " "
                        BindDeleteAllParams(myCmd, Me.GridView.GetFocusedRowCellValue("Stcode"))
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                        ' Update Location
                        oldquan = 0
                        ' Uses the same read-then-write pattern for the row's Locationcode; for
                        ' example, a location Quan of 4 plus an Stquan of 3 writes a Quan of 7.
                        sql = "Select * From Stocklocation Where Stcode =" & DeleteAllParam(0) & " And Locationcode = " & DeleteAllParam(1)
                        BindDeleteAllParams(myCmd, Me.GridView.GetFocusedRowCellValue("Stcode"), Me.GridView.GetFocusedRowCellValue("Locationcode"))
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            .Connection = myConn
                            .Transaction = myTr
                            mySqldr = .ExecuteReader
                        End With
                        With mySqldr
                            .Read()
                            If .HasRows = True Then
                                oldquan = .Item("Quan")
                            End If
                            .Close()
                        End With
                        oldquan = oldquan + Me.GridView.GetFocusedRowCellValue("Stquan")
                        sql = "Update Stocklocation Set Quan = " & oldquan & " "
                        sql = sql & " Where Stcode =" & DeleteAllParam(0) & " And " & _
                                    " Locationcode = " & DeleteAllParam(1)
                        BindDeleteAllParams(myCmd, Me.GridView.GetFocusedRowCellValue("Stcode"), Me.GridView.GetFocusedRowCellValue("Locationcode"))
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                End If
                ' Serial lines flag the stock card row whose Inseries is the sold serial and whose
                ' Stcarditem matches the line with SNstatus Y.
                If Mid$(Me.GridView.GetFocusedRowCellValue("SNtype"), 1, 1) = "Y" Then
                    ' Update SNstatus = Y
                    sql = "Update Stcard Set "
                    sql = sql & "SNstatus='Y' Where Stcode=" & DeleteAllParam(0) & " And "
                    sql = sql & "Inseries=" & DeleteAllParam(1) & " And "
                    sql = sql & "Stcarditem=" & DeleteAllParam(2) & " "
                    BindDeleteAllParams(myCmd, Me.GridView.GetFocusedRowCellValue("Stcode"), Me.GridView.GetFocusedRowCellValue("SN"), Me.GridView.GetFocusedRowCellValue("Stcarditem"))

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                    ' Update Stock Total And quan
                    If myCalcStockTotal = "Y" Then
                        ' Select SN From SaleSN and update locations
                        sql = "Select * From SaleSN "
                        sql = sql & " Where Docno = " & DeleteAllParam(0) & " And Item = " & _
                                        DeleteAllParam(1) & " "
                        sql = sql & " Order by SNlocation "
                        ' The adapter's select command is built with myTr because SqlClient
                        ' rejects a command on a connection that has a pending transaction unless
                        ' the command carries that transaction.
                        Select Case myDatabasetype
                            Case 0 ' Access
                                myAdapter = New OleDbDataAdapter
                                myAdapter.SelectCommand = New OleDbCommand(sql, myConn, myTr)
                            Case 1 ' SqlServer
                                myAdapter = New SqlDataAdapter
                                myAdapter.SelectCommand = New SqlCommand(sql, myConn, myTr)

                            Case 2 ' MySql
                                myAdapter = New MySqlDataAdapter
                                myAdapter.SelectCommand = New MySqlCommand(sql, myConn, myTr)

                        End Select
                        BindDeleteAllParams(myAdapter.SelectCommand, Me.LabelDocno.Text, Me.GridView.GetFocusedRowCellValue("Item"))
                        Dim rsSN As New DataSet
                        ' Fill loads every matching serial into the DataSet and releases its
                        ' reader, so the loop can then issue its own commands on the same
                        ' connection.
                        myAdapter.Fill(rsSN, "SaleSN")
                        For j As Integer = 0 To rsSN.Tables("SaleSN").Rows.Count - 1
                            Dim LLQuan As Decimal
                            Dim SNlocation As String = rsSN.Tables("SaleSN").Rows(j).Item("SNlocation")
                            LLQuan = 0
                            Dim xcost As Decimal = 0
                            ' get cost from stock total
                            sql = "Select * From Stocktotal Where Stcode =" & DeleteAllParam(0) & " "
                            BindDeleteAllParams(myCmd, Me.GridView.GetFocusedRowCellValue("Stcode"))
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = sql
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With
                            With mySqldr
                                .Read()
                                If .HasRows = True Then
                                    LLQuan = .Item("Totalquan")
                                    xcost = .Item("Cost")
                                End If
                                .Close()
                            End With
                            ' Totalquan and Cost are read again for every serial, so each +1
                            ' builds on the previous update made inside this transaction.
                            LLQuan = LLQuan + 1
                            ' update stock total quan + cost
                            sql = "Update Stocktotal Set Totalquan = " & LLQuan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",Sumcost = " & (LLQuan * xcost).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            sql = sql & " Where Stcode =" & DeleteAllParam(0) & " "
                            BindDeleteAllParams(myCmd, Me.GridView.GetFocusedRowCellValue("Stcode"))
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = sql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                            ' update location
                            Dim snoldquan As Decimal = 0
                            sql = "Select * From Stocklocation Where Stcode =" & DeleteAllParam(0) & " And Locationcode = " & DeleteAllParam(1)
                            BindDeleteAllParams(myCmd, Me.GridView.GetFocusedRowCellValue("Stcode"), SNlocation)
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = sql
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With
                            With mySqldr
                                .Read()
                                If .HasRows = True Then
                                    snoldquan = .Item("Quan")
                                End If
                                .Close()
                            End With
                            snoldquan = snoldquan + 1
                            sql = "Update Stocklocation Set Quan = " & snoldquan & ""
                            sql = sql & " Where Stcode =" & DeleteAllParam(0) & " And " & _
                                        " Locationcode = " & DeleteAllParam(1)
                            BindDeleteAllParams(myCmd, Me.GridView.GetFocusedRowCellValue("Stcode"), SNlocation)
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = sql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With

                        Next
                    End If
                    ' delete serialno
                    sql = "Delete From SaleSN "
                    sql = sql & "Where Docno=" & DeleteAllParam(0) & " And " & _
                                "SN=" & DeleteAllParam(1) & " And "
                    sql = sql & "Item=" & DeleteAllParam(2) & " "
                    BindDeleteAllParams(myCmd, Me.LabelDocno.Text, Me.GridView.GetFocusedRowCellValue("SN"), Me.GridView.GetFocusedRowCellValue("Item"))

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                End If
                ' Lot-tracked lines (SNtype starting with F) return each Salelotno row's Lotquan
                ' to the lot's stock card Lotremain. The card is found by stock code, the lot's
                ' own location and an Inseries equal to the lot number.
                If Mid$(Me.GridView.GetFocusedRowCellValue("SNtype"), 1, 1) = "F" Then

                    ' Update Lot
                    sql = "Select Docno,Item,Stcode,Lotno,Lotlocation,Lotquan,Lotprice,Lotsumprice,Lotcost,Lotsumcost,Lotreducemoney,Lotamount From Salelotno"
                    sql = sql & " Where Docno = " & DeleteAllParam(0) & " And Stcode = " & DeleteAllParam(1) & " And Item = " & DeleteAllParam(2) & " "
                    sql = sql & " Order by Lotlocation "
                    Select Case myDatabasetype
                        Case 0 ' Access
                            myAdapter = New OleDbDataAdapter
                            myAdapter.SelectCommand = New OleDbCommand(sql, myConn, myTr)
                        Case 1 ' SqlServer
                            myAdapter = New SqlDataAdapter
                            myAdapter.SelectCommand = New SqlCommand(sql, myConn, myTr)

                        Case 2 ' MySql
                            myAdapter = New MySqlDataAdapter
                            myAdapter.SelectCommand = New MySqlCommand(sql, myConn, myTr)

                    End Select
                    BindDeleteAllParams(myAdapter.SelectCommand, Me.LabelDocno.Text, Me.GridView.GetFocusedRowCellValue("Stcode"), Me.GridView.GetFocusedRowCellValue("Item"))
                    Dim rsSN As New DataSet
                    myAdapter.Fill(rsSN, "Salelotno")
                    For j As Integer = 0 To rsSN.Tables("Salelotno").Rows.Count - 1
                        Dim lotquan As Decimal
                        Dim lotremain As Decimal
                        lotquan = 0 : lotremain = 0
                        Dim lotlocation As String = rsSN.Tables("Salelotno").Rows(j).Item("Lotlocation")
                        Dim lotno As String = rsSN.Tables("Salelotno").Rows(j).Item("Lotno")
                        'Add lot
                        sql = "Select * From Stcard Where Stcode =" & DeleteAllParam(0) & " And Locationcode=" & DeleteAllParam(1) & " And Inseries = " & DeleteAllParam(2)
                        BindDeleteAllParams(myCmd, Me.GridView.GetFocusedRowCellValue("Stcode"), lotlocation, lotno)
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            .Connection = myConn
                            .Transaction = myTr
                            mySqldr = .ExecuteReader
                        End With
                        With mySqldr
                            .Read()
                            If .HasRows = True Then
                                lotremain = .Item("Lotremain")
                            End If
                            .Close()
                        End With
                        ' For example, a Lotremain of 5 and a sold Lotquan of 2 write back 7. If
                        ' no matching card exists, lotremain stays 0 and the update matches
                        ' nothing.
                        lotquan = lotremain + rsSN.Tables("Salelotno").Rows(j).Item("Lotquan")
                        sql = "Update Stcard Set Lotremain = " & lotquan.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                        sql = sql & " Where Stcode =" & DeleteAllParam(0) & " And Locationcode=" & DeleteAllParam(1) & " And Inseries = " & DeleteAllParam(2)
                        BindDeleteAllParams(myCmd, Me.GridView.GetFocusedRowCellValue("Stcode"), lotlocation, lotno)
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = sql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                        ' Update Stocktotal
                        If myCalcStockTotal = "Y" Then
                            Dim lquan, lsumcost, locquan As Decimal
                            lquan = 0 : lsumcost = 0
                            ' Update Stock Total
                            sql = "Select * From Stocktotal Where Stcode =" & DeleteAllParam(0) & " "
                            BindDeleteAllParams(myCmd, Me.GridView.GetFocusedRowCellValue("Stcode"))
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = sql
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With
                            With mySqldr
                                .Read()
                                If .HasRows = True Then
                                    lquan = .Item("Totalquan") : lsumcost = .Item("Sumcost")
                                End If
                                .Close()
                            End With

                            ' Unlike the plain and serial branches, this branch adjusts Sumcost by
                            ' the lot's own Lotsumcost instead of recomputing it from Cost. For
                            ' example, Totalquan 20 and Sumcost 400 with Lotquan 2 and Lotsumcost
                            ' 40 become 22 and 440.
                            lsumcost = lsumcost + rsSN.Tables("Salelotno").Rows(j).Item("Lotsumcost")
                            lquan = lquan + rsSN.Tables("Salelotno").Rows(j).Item("Lotquan")
                            ' update stock total quan + cost
                            sql = "Update Stocktotal Set Totalquan = " & lquan.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",Sumcost = " & lsumcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                            sql = sql & " Where Stcode =" & DeleteAllParam(0) & " "
                            BindDeleteAllParams(myCmd, Me.GridView.GetFocusedRowCellValue("Stcode"))
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = sql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                            ' Update Location
                            locquan = 0
                            sql = "Select * From Stocklocation Where Stcode =" & DeleteAllParam(0) & " And Locationcode = " & DeleteAllParam(1)
                            BindDeleteAllParams(myCmd, Me.GridView.GetFocusedRowCellValue("Stcode"), lotlocation)
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = sql
                                .Connection = myConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader
                            End With
                            With mySqldr
                                .Read()
                                If .HasRows = True Then
                                    locquan = .Item("Quan")
                                End If
                                .Close()
                            End With
                            ' The location gaining the quantity is the lot's Lotlocation, not the
                            ' grid row's Locationcode.
                            locquan = locquan + rsSN.Tables("Salelotno").Rows(j).Item("Lotquan")
                            sql = "Update Stocklocation Set Quan = " & locquan & " "
                            sql = sql & " Where Stcode =" & DeleteAllParam(0) & " And " & _
                                        " Locationcode = " & DeleteAllParam(1)
                            BindDeleteAllParams(myCmd, Me.GridView.GetFocusedRowCellValue("Stcode"), lotlocation)
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = sql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If

                    Next
                    ' delete Lot
                    sql = "Delete From Salelotno "
                    sql = sql & "Where Docno=" & DeleteAllParam(0) & " And " & _
                                "Stcode=" & DeleteAllParam(1) & " And "
                    sql = sql & "Item=" & DeleteAllParam(2) & " "
                    BindDeleteAllParams(myCmd, Me.LabelDocno.Text, Me.GridView.GetFocusedRowCellValue("Stcode"), Me.GridView.GetFocusedRowCellValue("Item"))

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = sql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                End If
                ' Delete SaleDetail
                sql = "Delete From Saledetail "
                sql = sql & "Where Docno=" & DeleteAllParam(0) & " And " & _
                            "Stcode=" & DeleteAllParam(1) & " And "
                sql = sql & "Item=" & DeleteAllParam(2) & " "
                BindDeleteAllParams(myCmd, Me.LabelDocno.Text, Me.GridView.GetFocusedRowCellValue("Stcode"), Me.GridView.GetFocusedRowCellValue("Item"))
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = sql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
                ' Moves focus so the next pass reads the next grid row.
                Me.GridView.MoveNext()
            Next
            ' The total labels are zeroed before the header update because that update reads its
            ' values back from these labels through CDec, so every total written below is 0.
            Me.LabelTotalallshow.Text = "0.00" : Me.LabelPartNo.Text = "0.00" : Me.LabelQuan.Text = "0.00"
            Me.LabelTotalamount.Text = "0.00" : Me.LabelTotalreducemoney.Text = "0.00" : Me.LabelTotalreducepercent.Text = "0.00" : Me.LabelTotalpromotion.Text = "0.00"
            Me.LabelTotaltrade.Text = "0.00" : Me.LabelTotaltax.Text = "0.00" : Me.LabelTotalall.Text = "0.00" : Me.LabelTotalnovat.Text = "0.00"
            'Update Salehead ( totals)
            sql = "Update Salehead  Set "
            ' Days is formatted by CheckDate and quoted into the text, while Times, Usercode and
            ' Docno are bound as the first, second and third values in that order. Totalremain
            ' takes the Totalall label, and Totalcost, Recvmoney and Changemoney are written as a
            ' literal 0.
            sql = sql & "Days='" & CheckDate(Me.TxtDays.DateTime) & "',"
            sql = sql & "Times=" & DeleteAllParam(0) & ","
            sql = sql & "Totalamount=" & CDec(Me.LabelTotalamount.Text) & ","
            sql = sql & "Totalreducepercent=" & CDec(Me.LabelTotalreducepercent.Text) & ","
            sql = sql & "Totalreducemoney=" & CDec(Me.LabelTotalreducemoney.Text) & ","
            sql = sql & "Totalpromotion=" & CDec(Me.LabelTotalpromotion.Text) & ","
            sql = sql & "Totalall=" & CDec(Me.LabelTotalall.Text) & ","
            sql = sql & "Totaltrade=" & CDec(Me.LabelTotaltrade.Text) & ","
            sql = sql & "Totaltax=" & CDec(Me.LabelTotaltax.Text) & ","
            sql = sql & "Totalremain=" & CDec(Me.LabelTotalall.Text) & ","
            sql = sql & "Totalnovat=" & CDec(Me.LabelTotalnovat.Text) & ","
            sql = sql & "Totalcost=" & 0.0 & ","
            sql = sql & "Recvmoney=" & 0.0 & ","
            sql = sql & "Changemoney=" & 0.0 & ","
            sql = sql & "Usercode=" & DeleteAllParam(1) & " "
            sql = sql & "Where Docno=" & DeleteAllParam(2) & " "
            BindDeleteAllParams(myCmd, Me.LabelTimes.Text, myUserCode, Me.LabelDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' SetTemp runs only after the commit has stored every change. Closing here and again
            ' in Finally does no harm, since closing an already closed connection does nothing.
            myTr.Commit()
            myConn.Close()
            SetTemp()
        Catch ex As Exception
            ' Any failure shows the error text and rolls back the whole transaction. An error
            ' thrown by Rollback itself is swallowed so that the original message is the one the
            ' user sees.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs on both success and failure once the Try is entered, leaving the input box
            ' empty and focused for the next entry.
            myConn.Close()
            Me.TxtInputdata.Text = ""
            Me.TxtInputdata.Focus()
        End Try

    End Sub

    Private Function DeleteAllParam(ByVal index As Integer) As String
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@p" & index
    End Function

    Private Sub BindDeleteAllParams(ByVal cmd As Object, ByVal ParamArray values() As Object)
        Dim command As IDbCommand = DirectCast(cmd, IDbCommand)
        ' Clearing is needed because the reused command still holds the previous statement's
        ' parameters. Leftover values would shift the positional ? matches under Access and leave
        ' extra names under the other providers.
        command.Parameters.Clear()
        For i As Integer = 0 To values.Length - 1
            Dim p As IDbDataParameter = command.CreateParameter()
            p.ParameterName = "@p" & i
            p.Value = If(values(i) Is Nothing, DBNull.Value, values(i))
            command.Parameters.Add(p)
        Next
    End Sub

End Class
