#Region "Imports"
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports Microsoft.Office.Interop
#End Region




Partial Public Class Frm_apreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves changes to an existing return document. It first checks permission, a non-empty grid,
    ''' both document numbers and the user's answer. It then works out the stock available for each
    ''' line of the receipt. In one transaction it recalls this document's stock effect, rewrites
    ''' the header, and deletes and rebuilds the detail, lot, serial and stock-card rows. Depending
    ''' on Buytype it redoes either the cash rows or the supplier card, then logs the edit and
    ''' reapplies stock with "CUT". Only after Commit does it redo the account link.
    ''' </summary>
    Private Sub EditData()
        Dim mSql As String
        Dim myDrOledb As OleDbDataReader
        Dim myTrOledb As OleDbTransaction
        Dim myDrSQLTrSQLDataReader As SqlDataReader
        Dim myTrsql As SqlTransaction
        Dim myDrmysql As MySqlDataReader
        Dim myTrmysql As MySqlTransaction
        Dim mDataset As DataSet
        Dim i, ii As Integer
        Dim myInstocks, myOutstocks, myStremain As Decimal
        ' mRowlot counts the lot rows found for the grid item being saved and is set back to 0
        ' after each stock line, while mRowdetail only counts loop passes.
        Dim mRowlot, mRowsn, mRowdetail, mRowaddcash As Integer
        Dim mRowkeyinapremain, mRowcuttype As Integer
        Dim mReducemoney, mCost, mSumcost, mRemaincost As Decimal
        ' mRowstartdetail holds the last Stcarditem number used, and every stock-card insert in
        ' this method raises it by one first, so the numbers written in one save do not repeat.
        Dim mRowstartdetail As Integer
        Dim mAddstockLot As String
        ' The lot variables hold one lot's receipt-row figures while that lot is reduced, and they
        ' are set back to 0 before each lot.
        Dim mLotIncost, mLotIncostnew, mLotInstock, myChkstremain, myRemainsumcost, mChkAprecv As Decimal
        ' These hold the supplier card figures read from Apcard for the receipt and are used only
        ' when Buytype index 1 is selected.
        Dim mTotalApcash, mTotalpayment, mTotalreduce, mTotaladd, mTotalcredit As Decimal
        Dim mRowcash As Integer
        ' myTar is the returned quantity expressed in stock units, compared with Netstock for
        ' plain items.
        Dim myTar As Decimal

        ' With edit permission off, this leaves without a message.
        If mCanedit = "N" Then
            Exit Sub
        End If
        ' An empty grid is reported as not found. These early exits come before the Try, so the
        ' Finally that resets the title and closes the connection does not run for them.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        'ถ้าเลขที่เอกสารเป็น Blank ออกเลย
        If Trim(TxtDocno.Text).Length = 0 Then
            ' The Trim makes a number of only spaces count as blank too.
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        'ถ้าไม่ได้ใส่เลขที่เอกสารอ้างอิง ออกเลย
        If Trim(TxtRecvdoc.Text).Length = 0 Then
            ' The receipt number is required because the stock check, the serial status updates
            ' and the supplier card are all keyed on it.
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Answering No leaves before any connection is opened, so nothing is read or written.
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' 0 is OleDb, 1 is SqlClient and 2 is MySQL. The same number also picks the log writer and
        ' the placeholder style.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        ' mSql starts empty and is also the text handed to the adapter commands built just below,
        ' before their real text is set.
        mSql = ""
        ' From here on an exception at any step, before or inside the transaction, goes to the
        ' Catch below.
        Try
            'Open Connection
            With myConn
                ' A connection left open elsewhere is closed first, since its connection string
                ' cannot be changed while open.
                If .State = ConnectionState.Open Then .Close()
                ' myStrConn is the same shared connection string that Rundoc and DeleteData use.
                .ConnectionString = myStrConn
                .Open()
            End With

            'Load Cash
            Select Case myDatabasetype
                ' The adapter's select command is created on the open connection with the current
                ' mSql, and its text is replaced once AddSqlParam has added the parameter and
                ' returned the placeholder.
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
            End Select
            ' This parameter is added to the adapter's own select command, so myCmd's parameter
            ' numbering is unaffected.
            mSql = "Select * From View_cash Where Refdoc=" & AddSqlParam(myAdapter.SelectCommand, TxtDocno.Text) & " "
            ' The command text can only be set after AddSqlParam returns, because the placeholder
            ' is "?" for database type 0 and "@p0" otherwise.
            myAdapter.SelectCommand.CommandText = mSql
            mDataset = New DataSet
            ' Fill finds the connection already open and leaves it open for the commands that
            ' follow.
            myAdapter.Fill(mDataset, "View_cash")

            'เช็คข้อมูลก่อนเก่า
            myCmd.Parameters.Clear()
            ' The document must still exist before anything is changed. This check runs outside
            ' the transaction.
            mSql = "Select * From  Apreducehead Where Docno=" & AddSqlParam(myCmd, TxtDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                ' No Transaction is set on this command because none has begun yet.
                mySqldr = .ExecuteReader
            End With
            ' Read moves to the first row if there is one, and HasRows below tells whether the
            ' query returned any row at all.
            mySqldr.Read()

            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                ' This Exit Sub is inside the Try, so the Finally still sets the title back to Add
                ' mode and closes the connection again.
                Exit Sub
            End If

            ' The reader is closed before the next command on this connection, since SqlClient and
            ' MySQL refuse a new command while a reader is open on it.
            mySqldr.Close()

            'Load Recvdetail For Check Qty Sold
            Select Case myDatabasetype
                ' mSql still holds the Apreducehead query at this point, and the adapter command
                ' gets its proper text a few lines below.
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
            End Select
            ' Quan is selected a second time as Netstock so the table has a writable column of
            ' that name. Its value is replaced for every row in the loop below.
            mSql = "Select Recvdetail.*,Quan As Netstock From Recvdetail Where Docno=" & AddSqlParam(myAdapter.SelectCommand, TxtRecvdoc.Text)
            ' The receipt number is bound on the adapter's own command, so myCmd's parameter list
            ' is left alone.
            myAdapter.SelectCommand.CommandText = mSql
            mDataset = New DataSet
            ' A new DataSet replaces the one filled from View_cash, so from here mDataset means
            ' the receipt's detail lines.
            myAdapter.Fill(mDataset, "Recvdetail")
            ' This stock check runs on the open connection before the transaction begins.
            For i = 0 To mDataset.Tables("Recvdetail").Rows.Count - 1
                ' Reset for each receipt line so a line with no stock-card rows does not take the
                ' previous line's sums.
                myInstocks = 0
                myOutstocks = 0

                ' AddSqlParam names parameters by the current count, so clearing first makes this
                ' query's two values @p0 and @p1.
                myCmd.Parameters.Clear()
                ' Stock is summed per item and location across the whole stock card, not only over
                ' the rows of this document.
                mSql = "Select Sum(Instock) As Instocks,Sum(Outstock) As Outstocks From Stcard Where Stcode=" & AddSqlParam(myCmd, mDataset.Tables("Recvdetail").Rows(i).Item("Stcode")) & " And Locationcode=" & AddSqlParam(myCmd, mDataset.Tables("Recvdetail").Rows(i).Item("Locationcode")) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                ' An aggregate without GROUP BY returns one row even when nothing matches, so
                ' HasRows is True and the sums come back as NULL, which the IsDBNull checks turn
                ' into 0.
                mySqldr.Read()
                If mySqldr.HasRows Then
                    If Not IsDBNull(mySqldr.Item("Instocks")) Then
                        myInstocks = mySqldr.Item("Instocks")
                    End If
                    If Not IsDBNull(mySqldr.Item("Outstocks")) Then
                        myOutstocks = mySqldr.Item("Outstocks")
                    End If
                End If

                mySqldr.Close()


                'Sum New Stock
                myStremain = 0
                myCmd.Parameters.Clear()
                ' The same item and location key is used on Stcoderemain, so both sums describe
                ' the same stock.
                mSql = "Select Sum(Stremain) As ChkStremain From Stcoderemain  Where Stcode=" & AddSqlParam(myCmd, mDataset.Tables("Recvdetail").Rows(i).Item("Stcode")) & " And Locationcode=" & AddSqlParam(myCmd, mDataset.Tables("Recvdetail").Rows(i).Item("Locationcode")) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                ' As above, the single row may hold NULL when the item has no Stcoderemain rows,
                ' and myStremain then stays 0.
                mySqldr.Read()
                If mySqldr.HasRows Then
                    If Not IsDBNull(mySqldr.Item("ChkStremain")) Then
                        myStremain = mySqldr.Item("ChkStremain")
                    End If
                End If
                mySqldr.Close()

                ' Stock available for the item and location is all stock-card in, minus out, plus
                ' Stcoderemain. Example: 100 in, 30 out and 5 remaining give 75.
                mDataset.Tables("Recvdetail").Rows(i).Item("Netstock") = myInstocks - myOutstocks + myStremain

            Next

            ' Everything from here to Commit runs in this one ReadCommitted transaction. Each
            ' command below sets .Transaction = myTr, because SqlClient rejects a command on a
            ' connection with a pending transaction when its Transaction is not set.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' Cleared so the first command inside the transaction starts numbering at @p0.
            myCmd.Parameters.Clear()

            'Recalc Stock
            UpdateStockTotal(TxtDocno.Text, "RECALL", myTr)
            ' Both recalculations take myTr, so what they change is committed or rolled back
            ' together with the rest of the edit.
            RecalcStcardLot(myTr)
            RecalcStcardSN(myTr)

            'Add Cash
            AddCash()


            'Get Old AP
            mChkAprecv = 0

            ' Reads the stored Newall inside the transaction, before the header update below
            ' overwrites it. The supplier credit calculation needs this old figure to undo the
            ' previous reduction.
            myCmd.Parameters.Clear()
            mSql = "Select * From Apreducehead Where Docno =" & AddSqlParam(myCmd, TxtDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' If the header has vanished since the first check, mChkAprecv stays 0 and the
            ' supplier card update later backs out no old reduction.
            If mySqldr.HasRows = True Then
                mChkAprecv = mySqldr.Item("Newall")
            End If
            mySqldr.Close()

            'Update Apreducehead
            myCmd.Parameters.Clear()
            ' Every header column is overwritten from the form, including the totals CalcTax
            ' leaves in the text boxes. The stored totals match the lines only if CalcTax ran
            ' after the last grid change. Docno itself is never changed here.
            mSql = "Update Apreducehead Set "
            ' Dates go through CheckDate before being bound, here and for Recvday.
            mSql = mSql & "Days=" & AddSqlParam(myCmd, CheckDate(TxtDays.DateTime)) & ","
            mSql = mSql & "Times=" & AddSqlParam(myCmd, TxtTimes.Text) & ","
            mSql = mSql & "Recvdoc=" & AddSqlParam(myCmd, TxtRecvdoc.Text) & ","
            mSql = mSql & "Recvday=" & AddSqlParam(myCmd, CheckDate(TxtRecvday.DateTime)) & ","
            ' The header's Refdoc is filled from TxtPodoc, while Recvdoc holds the receipt number
            ' used for the stock and supplier lookups.
            mSql = mSql & "Refdoc=" & AddSqlParam(myCmd, TxtPodoc.Text) & ","
            mSql = mSql & "Apcode=" & AddSqlParam(myCmd, TxtApcode.Text) & ","
            mSql = mSql & "Aptitle=" & AddSqlParam(myCmd, TxtAptitle.Text) & ","
            mSql = mSql & "Apname=" & AddSqlParam(myCmd, TxtApname.Text) & ","
            mSql = mSql & "Apaddr1=" & AddSqlParam(myCmd, TxtApaddr1.Text) & ","
            mSql = mSql & "Apaddr2=" & AddSqlParam(myCmd, TxtApaddr2.Text) & ","
            mSql = mSql & "Apemail=" & AddSqlParam(myCmd, TxtApemail.Text) & ","
            mSql = mSql & "Aptel=" & AddSqlParam(myCmd, TxtAptel.Text) & ","
            mSql = mSql & "Apfax=" & AddSqlParam(myCmd, TxtApfax.Text) & ","
            ' The first character of the combo text is stored as the code.
            mSql = mSql & "Buytype=" & AddSqlParam(myCmd, Mid$(ComboBuytype.Text, 1, 1)) & ","
            ' Only the leading digit is stored, the same character that CalcTax reads from
            ' ComboTaxtype to choose inclusive, exclusive or no tax.
            mSql = mSql & "Taxtype=" & AddSqlParam(myCmd, Mid$(ComboTaxtype.Text, 1, 1)) & ","
            ' Numeric fields are concatenated into the text rather than passed as parameters. They
            ' take no parameter slot, so only the AddSqlParam calls count toward the positional
            ' order.
            mSql = mSql & "Taxrate=" & TxtTaxrate.Value & ","
            mSql = mSql & "Reason=" & AddSqlParam(myCmd, TxtReason.Text) & ","
            mSql = mSql & "Comments=" & AddSqlParam(myCmd, TxtComments.Text) & ","
            ' These totals come straight from the text boxes' Value, so what is stored carries
            ' whatever rounding CalcTax applied.
            mSql = mSql & "Totalamount=" & TxtTotalamount.Value & ","
            mSql = mSql & "Totaltrade=" & TxtTotaltrade.Value & ","
            mSql = mSql & "Totaltax=" & TxtTotaltax.Value & ","
            mSql = mSql & "Totalall=" & TxtTotalall.Value & ","
            mSql = mSql & "Oldmoney=" & TxtOldmoney.Value & ","
            mSql = mSql & "Newmoney=" & TxtNewmoney.Value & ","
            mSql = mSql & "Newdiff=" & TxtNewdiff.Value & ","
            mSql = mSql & "Newtax=" & TxtNewtax.Value & ","
            ' Newall is the figure that the supplier card update below and DeleteData both treat
            ' as this document's reduction.
            mSql = mSql & "Newall=" & TxtNewall.Value & ","
            ' Usercode is replaced with the current user, so the header records who saved it last.
            mSql = mSql & "Usercode=" & AddSqlParam(myCmd, myUserCode) & ","
            mSql = mSql & "Aptaxid=" & AddSqlParam(myCmd, LbAptaxid.Text) & ","
            mSql = mSql & "Apbranchcode=" & AddSqlParam(myCmd, Trim(LbApbranchcode.Text)) & ","
            ' Totalnovat is the sum of the Vatcalc "N" lines, which CalcTax keeps out of the taxed
            ' total.
            mSql = mSql & "Totalnovat=" & TxtTotalnovat.Value & " "
            ' The key parameter is added last, matching its place at the end of the text.
            mSql = mSql & " Where Docno =" & AddSqlParam(myCmd, TxtDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                ' This runs inside myTr, so if a later step fails the rollback brings the old
                ' header back.
                .ExecuteNonQuery()
            End With

            'Delete Apreducedetail
            myCmd.Parameters.Clear()
            ' The detail is removed whole and rebuilt from the grid below, so a row deleted from
            ' the grid disappears from the table.
            mSql = "Delete From Apreducedetail "
            mSql = mSql & "Where Docno=" & AddSqlParam(myCmd, TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'Delete Apreducelotno
            myCmd.Parameters.Clear()
            ' Lot rows are not rebuilt in bulk. They come back only for lot-tracked lines inside
            ' the grid loop.
            mSql = "Delete From Apreducelotno "
            mSql = mSql & "Where Docno=" & AddSqlParam(myCmd, TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'Delete Old  Stcard
            myCmd.Parameters.Clear()
            ' Only stock-card rows this form wrote for this document are removed. Rows that other
            ' forms wrote under the same Refdoc stay.
            mSql = "Delete From Stcard "
            mSql = mSql & "Where Refdoc=" & AddSqlParam(myCmd, TxtDocno.Text) & " And Srcdoc=" & AddSqlParam(myCmd, Me.Name) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' New stock-card rows are numbered on from the current maximum Stcarditem. Each insert
            ' below adds 1 first, so an empty table starts at 1.
            mRowstartdetail = 0
            myCmd.Parameters.Clear()
            ' The maximum is taken over the whole Stcard table inside the transaction, after this
            ' document's own rows were deleted above.
            mSql = "Select Max(Stcarditem) As MaxStcarditem From Stcard "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' Max over an empty table returns one NULL, so mRowstartdetail stays 0 and the first
            ' insert uses 1.
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("MaxStcarditem")) Then
                    mRowstartdetail = mySqldr.Item("MaxStcarditem")
                End If
            End If

            mySqldr.Close()



            'Add Apreducedetail
            GridView.MoveFirst()
            ' Rows are visited through the focused row: MoveFirst above, then MoveNext at the end
            ' of each pass. mRowdetail only counts, and GetFocusedRowCellValue always reads the
            ' current row.
            For mRowdetail = 0 To GridView.RowCount - 1
                ' Rows without a code or description write nothing but still advance the focus.
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 And Trim(GridView.GetFocusedRowCellValue("Stdes")).Length > 0 Then

                    ' Cleared for each line so its 24 values are numbered @p0 to @p23 in column
                    ' order.
                    myCmd.Parameters.Clear()
                    mSql = "Insert Into Apreducedetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,"
                    mSql = mSql & " Costtype,Stminus,SNtype,SNshow,Oldquan,Quan,Stquan,Cost,Oldsumcost,Sumcost,Reduceitempercent,Reduceitemmoney,Amount,Vatcalc)"
                    ' The values follow the column list one for one, which OleDb's positional "?"
                    ' binding depends on.
                    mSql = mSql & " Values (" & AddSqlParam(myCmd, TxtDocno.Text) & ","
                    ' Item is the key that ties each detail line to its serial rows in mySN and
                    ' its lot rows in myDsApLot.
                    mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Item")) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Stdes")) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Stgroupcode")) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Stitem")) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Usecount")) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Stcut")) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Locationcode")) & ","
                    ' Flags are stored as their first character only, the same as the header
                    ' combos.
                    mSql = mSql & "" & AddSqlParam(myCmd, Mid$(GridView.GetFocusedRowCellValue("Cuttype"), 1, 1)) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, Mid$(GridView.GetFocusedRowCellValue("Costtype"), 1, 1)) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, Mid$(GridView.GetFocusedRowCellValue("Stminus"), 1, 1)) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, Mid$(GridView.GetFocusedRowCellValue("SNtype"), 1, 1)) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, Mid$(GridView.GetFocusedRowCellValue("SNshow"), 1, 1)) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Oldquan")) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Quan")) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Stquan")) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Cost")) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Oldsumcost")) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Sumcost")) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Reduceitempercent")) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Reduceitemmoney")) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Amount")) & ","
                    ' Vatcalc is saved whole, unlike the single-character flags above.
                    mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Vatcalc")) & ")"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        ' Each detail row is inserted before that line's stock-card rows are
                        ' written.
                        .ExecuteNonQuery()
                    End With


                    ' Stock-card movements are written only for positive quantities, codes other
                    ' than "-", and Cuttype "Y".
                    If GridView.GetFocusedRowCellValue("Quan") > 0 Then
                        ' A "-" code marks a line that keeps its detail row but moves no stock.
                        If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then
                            mRowlot = 0
                            ' Lines with any other Cuttype keep their detail row and write no
                            ' stock-card row.
                            If GridView.GetFocusedRowCellValue("Cuttype") = "Y" Then
                                ' SNtype picks the stock path: "Y" writes per-serial rows, "N" one
                                ' row for the line and "F" one row per lot. Any other value writes
                                ' nothing.
                                If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then

                                    ' Each ticked serial (Chktype "Y") of this item closes its
                                    ' receipt row by setting SNstatus 'N' on the row with that
                                    ' Inseries under the receipt document. It also gets an out row
                                    ' of one unit at the line's Cost, linked back through
                                    ' Refstcarditem.
                                    If myDataset.Tables("mySN").Rows.Count > 0 Then

                                        ' Every serial row is scanned for each serial line, and
                                        ' the Item and Chktype test below picks out this line's
                                        ' ticked serials.
                                        For i = 0 To myDataset.Tables("mySN").Rows.Count - 1
                                            mAddstockLot = myDataset.Tables("mySN").Rows(i).Item("SN")
                                            If GridView.GetFocusedRowCellValue("Item") = myDataset.Tables("mySN").Rows(i).Item("Item") And myDataset.Tables("mySN").Rows(i).Item("Chktype") = "Y" Then
                                                myCmd.Parameters.Clear()
                                                mSql = "Update Stcard Set"
                                                mSql = mSql & " SNstatus='N'"
                                                ' The serial's receipt row is found by serial number
                                                ' within the receipt document, trimmed as in the
                                                ' other receipt lookups.
                                                mSql = mSql & " Where Inseries=" & AddSqlParam(myCmd, myDataset.Tables("mySN").Rows(i).Item("SN")) & " "
                                                mSql = mSql & " And Refdoc=" & AddSqlParam(myCmd, Trim(TxtRecvdoc.Text)) & " "
                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = mSql
                                                    .Connection = myConn
                                                    .Transaction = myTr
                                                    .ExecuteNonQuery()
                                                End With

                                                ' Raised before the insert so each serial gets its
                                                ' own Stcarditem.
                                                mRowstartdetail = mRowstartdetail + 1

                                                myCmd.Parameters.Clear()
                                                mSql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                                mSql = mSql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                                ' The Stcarditem is written as a literal number, so
                                                ' it takes no parameter slot.
                                                mSql = mSql & " Values (" & mRowstartdetail & ","
                                                mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & ","
                                                mSql = mSql & "" & AddSqlParam(myCmd, myDataset.Tables("mySN").Rows(i).Item("SNLocation")) & ","
                                                mSql = mSql & "" & AddSqlParam(myCmd, CheckDate(TxtDays.DateTime)) & ","
                                                mSql = mSql & "" & AddSqlParam(myCmd, TxtTimes.Text) & ","
                                                mSql = mSql & "" & AddSqlParam(myCmd, Me.Name) & ","
                                                mSql = mSql & "" & AddSqlParam(myCmd, TxtDocno.Text) & ","
                                                ' Part holds the form caption as returned by
                                                ' ShowFormText.
                                                mSql = mSql & "" & AddSqlParam(myCmd, ShowFormText(Me.Text)) & ","
                                                ' The in-side columns are fixed: blank Inseries and
                                                ' SNstatus, and zero Instock, Incost and Insumcost.
                                                mSql = mSql & "'',"
                                                mSql = mSql & "'',"
                                                mSql = mSql & "0,"
                                                mSql = mSql & "0.0,"
                                                mSql = mSql & "0.0,"
                                                ' Outseries carries the serial number and
                                                ' Refstcarditem the receipt row's Stcarditem from
                                                ' mySN, linking this out row to the row just closed.
                                                mSql = mSql & "" & AddSqlParam(myCmd, myDataset.Tables("mySN").Rows(i).Item("SN")) & ","
                                                mSql = mSql & "" & AddSqlParam(myCmd, myDataset.Tables("mySN").Rows(i).Item("Stcarditem")) & ","
                                                ' One serial is one unit out.
                                                mSql = mSql & "1,"
                                                ' With one unit, Outcost and Outsumcost are both the
                                                ' line's Cost.
                                                mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Cost")) & ","
                                                mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Cost")) & ","
                                                mSql = mSql & "" & AddSqlParam(myCmd, myUserCode) & ","
                                                ' Lotremain is 0 because a serial out row keeps no
                                                ' remaining quantity.
                                                mSql = mSql & "0.0)"

                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = mSql
                                                    .Connection = myConn
                                                    .Transaction = myTr
                                                    .ExecuteNonQuery()
                                                End With
                                            End If
                                        Next
                                    End If


                                Else
                                    ' Plain items, with neither serial nor lot tracking.
                                    If GridView.GetFocusedRowCellValue("SNtype") = "N" Then
                                        ' The availability check runs only when Stminus is "N".
                                        ' With any other value the quantity is not compared with
                                        ' stock.
                                        If GridView.GetFocusedRowCellValue("Stminus") = "N" Then
                                            'เช็คจำนวนที่จะตัด ว่ามากกว่าจำนวนคงเหลือหรือไม่
                                            For ii = 0 To mDataset.Tables("Recvdetail").Rows.Count - 1
                                                ' Lines are matched on Stcode alone, so each receipt
                                                ' line with that code must cover the whole quantity.
                                                If mDataset.Tables("Recvdetail").Rows(ii).Item("Stcode") = GridView.GetFocusedRowCellValue("Stcode") Then
                                                    ' Example: Quan 3 and Stcut 12 give 36, which a
                                                    ' Netstock of 30 refuses. Every Recvdetail row with
                                                    ' the same Stcode is checked.
                                                    myTar = GridView.GetFocusedRowCellValue("Quan") * GridView.GetFocusedRowCellValue("Stcut")
                                                    ' The alias is Netstock, and DataRow lookup by
                                                    ' column name ignores case when no other column
                                                    ' differs only by case, so "NetStock" finds it.
                                                    If myTar > mDataset.Tables("Recvdetail").Rows(ii).Item("NetStock") Then
                                                        MessageBox.Show(mDataset.Tables("Recvdetail").Rows(ii).Item("Stcode") & " " & mWarningMsg12, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                        ' This exit is inside the open transaction, after
                                                        ' some rows are written. No Commit is reached on
                                                        ' this path, and the Finally closes the connection.
                                                        Exit Sub
                                                    End If
                                                End If
                                            Next
                                        End If

                                        ' Out cost for a plain item is the line's value after the
                                        ' reduction, spread over its stock quantity. Example:
                                        ' Sumcost 1000, Reduceitemmoney 100 and Stquan 9 give 900
                                        ' / 9 = 100 per unit, with 900 in Outsumcost. A zero
                                        ' Stquan raises an exception, which ends in the Catch and
                                        ' the rollback.
                                        mReducemoney = GridView.GetFocusedRowCellValue("Reduceitemmoney")
                                        mCost = GridView.GetFocusedRowCellValue("Cost")
                                        mSumcost = GridView.GetFocusedRowCellValue("Sumcost")
                                        mRemaincost = mSumcost
                                        mRemaincost = mSumcost - mReducemoney
                                        mCost = mRemaincost / GridView.GetFocusedRowCellValue("Stquan")
                                        ' A plain item writes one out row for the whole line.
                                        mRowstartdetail = mRowstartdetail + 1
                                        myCmd.Parameters.Clear()
                                        mSql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                        mSql = mSql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                        ' Again a literal Stcarditem, outside the parameter order.
                                        mSql = mSql & " Values (" & mRowstartdetail & ","
                                        mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & ","
                                        ' Plain items use the line's own Locationcode, while
                                        ' serials use SNLocation and lots use Lotlocation.
                                        mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Locationcode")) & ","
                                        mSql = mSql & "" & AddSqlParam(myCmd, CheckDate(TxtDays.DateTime)) & ","
                                        mSql = mSql & "" & AddSqlParam(myCmd, TxtTimes.Text) & ","
                                        mSql = mSql & "" & AddSqlParam(myCmd, Me.Name) & ","
                                        mSql = mSql & "" & AddSqlParam(myCmd, TxtDocno.Text) & ","
                                        mSql = mSql & "" & AddSqlParam(myCmd, ShowFormText(Me.Text)) & ","
                                        ' The in-side columns, SNstatus and Outseries are blank or
                                        ' zero, and Refstcarditem is 0 because no single receipt
                                        ' row is referenced.
                                        mSql = mSql & "'',"
                                        mSql = mSql & "'',"
                                        mSql = mSql & "0.0,"
                                        mSql = mSql & "0.0,"
                                        mSql = mSql & "0.0,"
                                        mSql = mSql & "'',"
                                        mSql = mSql & "0,"
                                        ' Outstock is Stquan, the quantity in stock units, which
                                        ' is also the divisor of mCost.
                                        mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Stquan")) & ","
                                        ' Both cost figures are concatenated as text rather than
                                        ' bound.
                                        mSql = mSql & "" & mCost & ","
                                        mSql = mSql & "" & mRemaincost & ","
                                        mSql = mSql & "" & AddSqlParam(myCmd, myUserCode) & ","
                                        mSql = mSql & "0.0)"

                                        With myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = mSql
                                            .Connection = myConn
                                            .Transaction = myTr
                                            .ExecuteNonQuery()
                                        End With
                                    Else
                                        ' Lot-tracked items.
                                        If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
                                            ' Counts the lot rows entered for this grid item, and
                                            ' a lot-tracked line with none is refused.
                                            For i = 0 To myDsApLot.Tables("Apreducelotno").Rows.Count - 1
                                                If GridView.GetFocusedRowCellValue("Item") = myDsApLot.Tables("Apreducelotno").Rows(i).Item("Item") Then
                                                    mRowlot = mRowlot + 1
                                                End If
                                            Next
                                            ' Refused when no lot was entered for this line. Like
                                            ' the stock check, this exits inside the open
                                            ' transaction without a Commit.
                                            If mRowlot = 0 Then
                                                MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                Exit Sub
                                            End If

                                            ' Lots are visited in table order. Each lot matching
                                            ' this Item is handled in full, from its out row
                                            ' through the receipt-row update to its Apreducelotno
                                            ' insert, before the next one.
                                            If myDsApLot.Tables("Apreducelotno").Rows.Count > 0 Then

                                                For i = 0 To myDsApLot.Tables("Apreducelotno").Rows.Count - 1
                                                    If GridView.GetFocusedRowCellValue("Item") = myDsApLot.Tables("Apreducelotno").Rows(i).Item("Item") Then
                                                        ' Per-unit out cost of the lot, rounded to 2 places.
                                                        ' Example: Lotamountcost 1000 over Lotquan 3 gives
                                                        ' 333.33, while Outsumcost keeps the full 1000.
                                                        mLotIncost = Math.Round((myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotamountcost") / myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotquan")), 2)
                                                        ' Each lot gets its own out row and Stcarditem.
                                                        mRowstartdetail = mRowstartdetail + 1

                                                        myCmd.Parameters.Clear()
                                                        ' Out row for the lot: lot number in Outseries,
                                                        ' SNstatus 'N', Refstcarditem 0, and Outstock equal
                                                        ' to Lotquan.
                                                        mSql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                                        mSql = mSql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                                        mSql = mSql & " Values (" & mRowstartdetail & ","
                                                        mSql = mSql & "" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & ","
                                                        ' The lot's own location is written on the out row,
                                                        ' not the line's.
                                                        mSql = mSql & "" & AddSqlParam(myCmd, myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotlocation")) & ","
                                                        mSql = mSql & "" & AddSqlParam(myCmd, CheckDate(TxtDays.DateTime)) & ","
                                                        mSql = mSql & "" & AddSqlParam(myCmd, TxtTimes.Text) & ","
                                                        mSql = mSql & "" & AddSqlParam(myCmd, Me.Name) & ","
                                                        mSql = mSql & "" & AddSqlParam(myCmd, TxtDocno.Text) & ","
                                                        mSql = mSql & "" & AddSqlParam(myCmd, ShowFormText(Me.Text)) & ","
                                                        mSql = mSql & "'',"
                                                        ' Unlike the serial and plain out rows, which leave
                                                        ' SNstatus blank, the lot out row carries 'N'.
                                                        mSql = mSql & "'N',"
                                                        mSql = mSql & "0.0,"
                                                        mSql = mSql & "0.0,"
                                                        mSql = mSql & "0.0,"
                                                        mSql = mSql & "" & AddSqlParam(myCmd, myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotno")) & ","
                                                        mSql = mSql & "0,"
                                                        ' Outstock is the lot quantity being returned.
                                                        mSql = mSql & "" & AddSqlParam(myCmd, myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotquan")) & ","
                                                        mSql = mSql & "" & mLotIncost & ","
                                                        ' Outsumcost is bound from the lot entry, while
                                                        ' Outcost is the rounded figure concatenated above.
                                                        mSql = mSql & "" & AddSqlParam(myCmd, myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotamountcost")) & ","
                                                        mSql = mSql & "" & AddSqlParam(myCmd, myUserCode) & ","
                                                        mSql = mSql & "0.0)"

                                                        With myCmd
                                                            .CommandType = CommandType.Text
                                                            .CommandText = mSql
                                                            .Connection = myConn
                                                            .Transaction = myTr
                                                            .ExecuteNonQuery()
                                                        End With

                                                        ' Reset per lot so that a lot with no receipt row,
                                                        ' or with a NULL Lotremain, is refused rather than
                                                        ' taking the last lot's figures.
                                                        mLotInstock = 0
                                                        myChkstremain = 0
                                                        mLotIncostnew = 0
                                                        myRemainsumcost = 0
                                                        'Recalc Instock,InCost

                                                        myCmd.Parameters.Clear()
                                                        ' Finds the lot's own receipt row by Stcode and
                                                        ' Inseries, and only the first matching row is read.
                                                        ' The out row just inserted carries the lot number
                                                        ' in Outseries with a blank Inseries, so it is not
                                                        ' matched here.
                                                        mSql = "Select Instock,Lotremain,Insumcost From Stcard  "
                                                        ' The match uses Stcode and lot number only, not
                                                        ' location or receipt document.
                                                        mSql = mSql & "  Where Stcode =" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & " "
                                                        mSql = mSql & " And Inseries =" & AddSqlParam(myCmd, myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotno")) & " "
                                                        With myCmd
                                                            .CommandType = CommandType.Text
                                                            .CommandText = mSql
                                                            .Connection = myConn
                                                            .Transaction = myTr
                                                            ' Read inside myTr, so it sees any update already
                                                            ' made to this lot earlier in the same save.
                                                            mySqldr = .ExecuteReader
                                                        End With
                                                        mySqldr.Read()
                                                        If mySqldr.HasRows = True Then
                                                            ' The three values are taken only when Lotremain is
                                                            ' not NULL. Otherwise all stay 0, and any positive
                                                            ' Lotquan fails the check below.
                                                            If Not IsDBNull(mySqldr.Item("Lotremain")) Then
                                                                mLotInstock = mySqldr.Item("Instock")
                                                                myChkstremain = mySqldr.Item("Lotremain")
                                                                myRemainsumcost = mySqldr.Item("Insumcost")
                                                            End If
                                                        End If
                                                        mySqldr.Close()
                                                        ' Lotremain must cover the quantity being returned.
                                                        ' The out row above is already written when this
                                                        ' check fails, and no Commit is reached on this
                                                        ' path.
                                                        If myChkstremain - myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotquan") < 0 Then
                                                            MessageBox.Show(mWarningMsg15, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                            ' As with the other refusals, this is an Exit Sub
                                                            ' inside the transaction with no Commit.
                                                            Exit Sub
                                                        End If

                                                        ' Unit cost of what stays in the lot after this
                                                        ' return. Example: Instock 10, Insumcost 1000,
                                                        ' Lotquan 4 and Lotamountcost 400 give (1000 - 400) /
                                                        ' (10 - 4) = 100. When nothing would remain, the
                                                        ' cost stays 0 and the division does not run.
                                                        If mLotInstock - myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotquan") > 0 Then
                                                            mLotIncostnew = (myRemainsumcost - myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotamountcost")) / (mLotInstock - myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotquan"))
                                                        End If
                                                        ' A lot that reaches exactly zero remaining is
                                                        ' marked SNstatus 'N', and any remainder keeps it
                                                        ' 'Y'. Both branches write the same reduced
                                                        ' Lotremain, Instock, Incost and Insumcost onto the
                                                        ' lot's receipt row.
                                                        If myChkstremain - myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotquan") = 0 Then
                                                            myCmd.Parameters.Clear()
                                                            ' The new values are computed here and bound as
                                                            ' parameters, so they take @p0 to @p3 ahead of the
                                                            ' two key values.
                                                            mSql = "Update Stcard Set Lotremain=" & AddSqlParam(myCmd, myChkstremain - myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotquan")) & " ,"
                                                            mSql = mSql & " Instock=" & AddSqlParam(myCmd, mLotInstock - myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotquan")) & ","
                                                            ' Math.Round on a Decimal with two places rounds
                                                            ' half to even, so 12.345 is stored as 12.34.
                                                            ' CalcTax instead rounds away from zero.
                                                            mSql = mSql & " Incost=" & AddSqlParam(myCmd, Math.Round(mLotIncostnew, 2)) & ","
                                                            ' Insumcost is the plain difference without
                                                            ' rounding. In the example above, 1000 - 400 leaves
                                                            ' 600.
                                                            mSql = mSql & " Insumcost=" & AddSqlParam(myCmd, myRemainsumcost - myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotamountcost")) & ","
                                                            mSql = mSql & " SNstatus='N' "
                                                            ' The Where clause repeats the key of the select
                                                            ' above, so the same receipt row is updated.
                                                            mSql = mSql & " Where Stcode =" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & " "
                                                            mSql = mSql & " And Inseries =" & AddSqlParam(myCmd, myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotno")) & " "
                                                            With myCmd
                                                                .CommandType = CommandType.Text
                                                                .CommandText = mSql
                                                                .Connection = myConn
                                                                .Transaction = myTr
                                                                .ExecuteNonQuery()
                                                            End With
                                                        Else
                                                            myCmd.Parameters.Clear()
                                                            ' The same four values as in the zero case. Only
                                                            ' SNstatus differs.
                                                            mSql = "Update Stcard Set Lotremain=" & AddSqlParam(myCmd, myChkstremain - myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotquan")) & ", "
                                                            mSql = mSql & " Instock=" & AddSqlParam(myCmd, mLotInstock - myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotquan")) & ","
                                                            mSql = mSql & " Incost=" & AddSqlParam(myCmd, Math.Round(mLotIncostnew, 2)) & ","
                                                            mSql = mSql & " Insumcost=" & AddSqlParam(myCmd, myRemainsumcost - myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotamountcost")) & ","
                                                            mSql = mSql & " SNstatus='Y' "
                                                            mSql = mSql & "  Where Stcode =" & AddSqlParam(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & " "
                                                            mSql = mSql & " And Inseries =" & AddSqlParam(myCmd, myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotno")) & " "
                                                            With myCmd
                                                                .CommandType = CommandType.Text
                                                                .CommandText = mSql
                                                                .Connection = myConn
                                                                .Transaction = myTr
                                                                .ExecuteNonQuery()
                                                            End With
                                                        End If

                                                        ' Lot rows are written back to Apreducelotno here,
                                                        ' one item at a time, after the bulk delete above.
                                                        myCmd.Parameters.Clear()
                                                        ' One Apreducelotno row is written per lot, after
                                                        ' its stock-card updates, copying the lot entry as
                                                        ' it was entered.
                                                        mSql = "Insert Into Apreducelotno(Docno,Item,Stcode,Lotno,Lotlocation,Lotquan,Lotcost,Lotsumcost,Lotreducemoney,Lotamountcost)"
                                                        mSql = mSql & " Values (" & AddSqlParam(myCmd, TxtDocno.Text) & ","
                                                        mSql = mSql & "" & AddSqlParam(myCmd, myDsApLot.Tables("Apreducelotno").Rows(i).Item("Item")) & ","
                                                        mSql = mSql & "" & AddSqlParam(myCmd, myDsApLot.Tables("Apreducelotno").Rows(i).Item("Stcode")) & ","
                                                        mSql = mSql & "" & AddSqlParam(myCmd, myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotno")) & ","
                                                        mSql = mSql & "" & AddSqlParam(myCmd, myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotlocation")) & ","
                                                        ' Lotquan and the cost fields are stored as entered,
                                                        ' not as the recalculated receipt-row figures.
                                                        mSql = mSql & "" & AddSqlParam(myCmd, myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotquan")) & ","
                                                        mSql = mSql & "" & AddSqlParam(myCmd, myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotcost")) & ","
                                                        mSql = mSql & "" & AddSqlParam(myCmd, myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotsumcost")) & ","
                                                        mSql = mSql & "" & AddSqlParam(myCmd, myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotreducemoney")) & ","
                                                        mSql = mSql & "" & AddSqlParam(myCmd, myDsApLot.Tables("Apreducelotno").Rows(i).Item("Lotamountcost")) & ")"
                                                        With myCmd
                                                            .CommandType = CommandType.Text
                                                            .CommandText = mSql
                                                            .Connection = myConn
                                                            .Transaction = myTr
                                                            .ExecuteNonQuery()
                                                        End With
                                                    End If
                                                Next

                                            End If

                                        End If

                                    End If
                                End If
                            End If
                            ' Cleared after each stock line so the next line's lot count starts
                            ' from 0.
                            mRowlot = 0
                        End If
                    End If

                End If

                ' Focus moves on for every row, written or skipped, so the loop count and the
                ' focused row stay in step.
                GridView.MoveNext()

            Next

            'Delete ApreduceSN
            myCmd.Parameters.Clear()
            ' The grid loop reads serials from mySN, not from ApreduceSN, so deleting these rows
            ' after the loop does not change what it wrote.
            mSql = "Delete From ApreduceSN "
            mSql = mSql & "Where Docno=" & AddSqlParam(myCmd, TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' ApreduceSN is rebuilt from every ticked, non-blank serial in mySN, independent of
            ' the grid rows.
            For i = 0 To myDataset.Tables("mySN").Rows.Count - 1
                If Trim(myDataset.Tables("mySN").Rows(i).Item("SN")).Length > 0 And myDataset.Tables("mySN").Rows(i).Item("Chktype") = "Y" Then
                    myCmd.Parameters.Clear()
                    ' Each saved serial keeps its location and the receipt row's Stcarditem, the
                    ' same link the stock-card out row uses.
                    mSql = "Insert Into ApreduceSN(Docno,Item,SN,SNLocation,Stcarditem)"
                    mSql = mSql & " Values (" & AddSqlParam(myCmd, TxtDocno.Text) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, myDataset.Tables("mySN").Rows(i).Item("Item")) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, myDataset.Tables("mySN").Rows(i).Item("SN")) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, myDataset.Tables("mySN").Rows(i).Item("SNLocation")) & ","
                    mSql = mSql & "" & AddSqlParam(myCmd, myDataset.Tables("mySN").Rows(i).Item("Stcarditem")) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                End If
            Next

            'Delete Cash
            myCmd.Parameters.Clear()
            ' Cash lines this form wrote for this document are removed. They are rebuilt from
            ' myDsCash only for the first Buytype and stay removed for any other.
            mSql = "Delete From Cashhead "
            ' Srcdoc is bound as a parameter holding the form name, so only this form's cash rows
            ' are touched.
            mSql = mSql & "Where Refdoc=" & AddSqlParam(myCmd, TxtDocno.Text) & " And Srcdoc=" & AddSqlParam(myCmd, Me.Name)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            myCmd.Parameters.Clear()
            mSql = "Delete From Cashdetail "
            ' Cashdetail is cleared with the same key as Cashhead.
            mSql = mSql & "Where Refdoc=" & AddSqlParam(myCmd, TxtDocno.Text) & " And Srcdoc=" & AddSqlParam(myCmd, Me.Name)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With


            'Save Cash
            If ComboBuytype.SelectedIndex = 0 Then
                'Add Detail
                Dim bCashhead As Boolean = False
                ' The rows come from myDsCash, not from the View_cash fill at the start of this
                ' method.
                For mRowcash = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                    ' Only rows of myDsCash whose Refdoc equals this document are written.
                    If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(mRowcash).Item("Refdoc") Then
                        ' Cashhead is written once, from the first row that matches. Later rows add
                        ' Cashdetail lines only.
                        If Not bCashhead Then
                            bCashhead = True
                            myCmd.Parameters.Clear()
                            mSql = "Insert Into Cashhead (Srcdoc,Srcdes,Refdoc,Cashstatus,Transday,Roundcode,Machineno,Totalcashmoney,"
                            mSql = mSql & " Comments,Personcode,Personname,Usercode,BranchNo) "
                            mSql = mSql & "Values (" & AddSqlParam(myCmd, Me.Name) & ","
                            mSql = mSql & "" & AddSqlParam(myCmd, ShowFormText(Me.Text)) & ","
                            mSql = mSql & "" & AddSqlParam(myCmd, TxtDocno.Text) & ","
                            ' Cashstatus is written as the fixed string '1'.
                            mSql = mSql & "'1',"
                            ' The cash transaction day is the receipt date, not the document date.
                            mSql = mSql & "" & AddSqlParam(myCmd, CheckDate(TxtRecvday.DateTime)) & ","
                            ' The round code, machine number, user and branch come from the shared
                            ' session values rather than from the cash rows.
                            mSql = mSql & "" & AddSqlParam(myCmd, myRoundcode) & ","
                            mSql = mSql & "" & AddSqlParam(myCmd, myMachineNo) & ","
                            ' Totalcashmoney, Comments and the person fields are taken from the
                            ' first matching row only.
                            mSql = mSql & "" & AddSqlParam(myCmd, myDsCash.Tables("View_cash").Rows(mRowcash).Item("Totalcashmoney")) & ","
                            mSql = mSql & "" & AddSqlParam(myCmd, myDsCash.Tables("View_cash").Rows(mRowcash).Item("Comments")) & ","
                            mSql = mSql & "" & AddSqlParam(myCmd, myDsCash.Tables("View_cash").Rows(mRowcash).Item("Personcode")) & ","
                            mSql = mSql & "" & AddSqlParam(myCmd, myDsCash.Tables("View_cash").Rows(mRowcash).Item("Personname")) & ","
                            mSql = mSql & "" & AddSqlParam(myCmd, myUserCode) & ","
                            ' A Nothing branch number reaches the database as NULL through
                            ' AddSqlParam.
                            mSql = mSql & "" & AddSqlParam(myCmd, myBranchNo) & ")"
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mSql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If

                        ' Every matching row adds a Cashdetail line, including the row that
                        ' produced the header.
                        myCmd.Parameters.Clear()
                        mSql = "Insert Into Cashdetail (Srcdoc,Refdoc,Item,Paytype,Part,Accnumber,Accdays,Cashmoney,Acccode)"
                        mSql = mSql & "Values (" & AddSqlParam(myCmd, Me.Name) & ","
                        mSql = mSql & "" & AddSqlParam(myCmd, TxtDocno.Text) & ","
                        mSql = mSql & "" & AddSqlParam(myCmd, myDsCash.Tables("View_cash").Rows(mRowcash).Item("Item")) & ","
                        mSql = mSql & "" & AddSqlParam(myCmd, myDsCash.Tables("View_cash").Rows(mRowcash).Item("Paytype")) & ","
                        mSql = mSql & "" & AddSqlParam(myCmd, myDsCash.Tables("View_cash").Rows(mRowcash).Item("Part")) & ","
                        mSql = mSql & "" & AddSqlParam(myCmd, myDsCash.Tables("View_cash").Rows(mRowcash).Item("Accnumber")) & ","
                        ' Each detail keeps its own Accdays date, passed through CheckDate.
                        mSql = mSql & "" & AddSqlParam(myCmd, CheckDate(myDsCash.Tables("View_cash").Rows(mRowcash).Item("Accdays"))) & ","
                        mSql = mSql & "" & AddSqlParam(myCmd, myDsCash.Tables("View_cash").Rows(mRowcash).Item("Cashmoney")) & ","
                        mSql = mSql & "" & AddSqlParam(myCmd, myDsCash.Tables("View_cash").Rows(mRowcash).Item("Acccode")) & ")"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                Next
            End If


            ' Buytype index 1 adjusts the supplier card of the original receipt instead of writing
            ' cash.
            If ComboBuytype.SelectedIndex = 1 Then

                ' Cleared first. With no Apcard row for the receipt, the update below matches no
                ' row and changes nothing.
                mTotalApcash = 0
                mTotalpayment = 0
                mTotalreduce = 0
                mTotaladd = 0
                mTotalcredit = 0
                myCmd.Parameters.Clear()
                ' The supplier card is keyed by the receipt document, so every return against one
                ' receipt adjusts the same row.
                mSql = "Select * From Apcard Where Refdoc=" & AddSqlParam(myCmd, TxtRecvdoc.Text)
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    ' The four totals are taken from the first Apcard row for the receipt.
                    mTotalApcash = mySqldr.Item("Totalmoney")
                    mTotalpayment = mySqldr.Item("Totalpayment")
                    mTotalreduce = mySqldr.Item("Totalreduce")
                    mTotaladd = mySqldr.Item("Totaladd")
                End If
                mySqldr.Close()
                ' Backs the previous reduction out of the supplier balance and applies the new
                ' one. Example: Totalmoney 10000, Totalpayment 2000, Totalreduce 500, old Newall
                ' 500, new Newall 800 and Totaladd 0 give 10000 - 2000 - (500 - 500 + 800) + 0 =
                ' 7200.
                mTotalcredit = mTotalApcash - mTotalpayment - (mTotalreduce - mChkAprecv + TxtNewall.Value) + mTotaladd
                myCmd.Parameters.Clear()
                mSql = "Update Apcard Set "
                ' Totalreduce has this document's old total taken out and the new one added.
                mSql = mSql & "Totalreduce=" & (mTotalreduce - mChkAprecv + TxtNewall.Value) & ","
                mSql = mSql & "Totalcredit=" & mTotalcredit & " "
                ' The key is the only parameter, placed after the two concatenated totals that
                ' take no slot.
                mSql = mSql & "Where Refdoc=" & AddSqlParam(myCmd, TxtRecvdoc.Text) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With

            End If


            ' The transaction is passed to the log writer, along with the connection and command
            ' cast to the provider's own types.
            myCmd.Parameters.Clear()
            ' The log writers get provider-typed objects. The casts hold because the connection
            ' and command were created from the same myDatabasetype at the top, and the
            ' transaction came from that connection.
            Select Case myDatabasetype
                Case 0
                    ' "E" marks this log entry as an edit, where DeleteData writes "D".
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "E", "", CType(myConn, OleDbConnection), CType(myCmd, OleDbCommand), CType(myTr, OleDbTransaction))
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "E", "", CType(myConn, SqlConnection), CType(myCmd, SqlCommand), CType(myTr, SqlTransaction))
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "E", "", CType(myConn, MySqlConnection), CType(myCmd, MySqlCommand), CType(myTr, MySqlTransaction))
            End Select

            'Link To Account
            myFormParameterStrD = ""
            ' The account code was cleared first, so a supplier that is not found leaves it blank
            ' rather than reusing an earlier one.
            myCmd.Parameters.Clear()
            ' The supplier lookup runs inside myTr, after the log write.
            mSql = "Select * From Apcode Where Apcode=" & AddSqlParam(myCmd, TxtApcode.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' A NULL Acccode also leaves myFormParameterStrD blank.
                If IsDBNull(mySqldr.Item("Acccode")) = False Then myFormParameterStrD = mySqldr.Item("Acccode")
            End If
            mySqldr.Close()

            myCmd.Parameters.Clear()
            ' EdititemFHD takes no transaction argument and runs while myTr is still open.
            EdititemFHD()

            ' Applied with "CUT" after the new lines are written, mirroring the "RECALL" call made
            ' when the transaction opened. Both run before Commit on myTr.
            UpdateStockTotal(TxtDocno.Text, "CUT", myTr)
            ' Commit makes the header, lines, stock, cash, supplier card and log changes permanent
            ' together.
            myTr.Commit()


            ' Closed after Commit, so RemoveFromAccount and LinkToAccount run outside the
            ' transaction. LinkToAccount runs only when RemoveFromAccount returns True.
            myConn.Close()
            ' The grid loop left focus past the last row, and this puts it back on the first.
            GridView.MoveFirst()
            If RemoveFromAccount() Then
                LinkToAccount()
            End If
            ' With myClearText anything other than "Y", the saved document stays on screen.
            If myClearText = "Y" Then
                ClearText()
            End If

            ' mChkrundoc goes back to "N" after a save, as it does after DeleteData. BtnRundoc
            ' sets it to "Y".
            mChkrundoc = "N"

        Catch ex As Exception
            ' The message shows the exception text after the shared error prefix.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                ' This sits in its own Try because myTr is Nothing if the failure came before
                ' BeginTransaction. It is already committed if the failure came from the account
                ' link steps, and either way the Rollback error is swallowed.
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs on every exit, including the early Exit Sub paths inside the Try.
            Me.Text = SetMode(mFormtext, "Add")
            ' Closing a connection that is already closed raises no error, so this also runs
            ' cleanly after the Close calls above.
            myConn.Close()
        End Try

    End Sub

    Private Function AddSqlParam(ByVal mCommand As IDbCommand, ByVal mValue As Object) As String
        ' CreateParameter returns the provider's own parameter type through the IDbCommand
        ' interface, so one helper serves all three providers.
        Dim mParam As IDbDataParameter = mCommand.CreateParameter()
        ' The count before adding is the new index, e.g. with 2 parameters already present this
        ' one becomes @p2.
        mParam.ParameterName = "@p" & mCommand.Parameters.Count
        ' Nothing is sent as DBNull.Value, so an empty grid cell becomes SQL NULL.
        If mValue Is Nothing Then
            mParam.Value = DBNull.Value
        Else
            mParam.Value = mValue
        End If
        ' Added after naming, so the next call sees a count one higher.
        mCommand.Parameters.Add(mParam)
        ' OleDb gets a bare "?" and binds by position, so for database type 0 the order of calls
        ' is the only thing tying values to placeholders.
        If myDatabasetype = 0 Then
            Return "?"
        End If
        ' For SqlClient and MySQL the name itself is the placeholder, so values bind by name.
        Return mParam.ParameterName
    End Function

End Class
