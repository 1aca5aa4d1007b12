Imports MySql.Data.MySqlClient

Partial Public Class Frm_arreduce
    Inherits Form


    ''' <summary>
    ''' Saves changes to an existing reduction document. It checks the form, confirms that the
    ''' header row exists, then opens one transaction. Inside it, the method updates the header,
    ''' deletes and rewrites the detail, lot, stock card, serial and cash rows from the grid and the
    ''' in-memory tables, and adjusts the customer's credit card. It writes a log row, re-applies
    ''' stock totals and commits. The account link is redone only after the commit.
    ''' </summary>
    Private Sub EditData()
        ' When editing is not allowed, the method ends at once and shows no message.
        If mCanedit = "N" Then
            Exit Sub
        End If
        ' An empty grid gives nothing to save, so the user gets the not-found message and nothing
        ' is written.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Every statement below finds its rows by this document number, so a blank number stops
        ' the edit before any database work.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' A sale document number is required because the credit branch further down finds the
        ' customer's Arcard row by it.
        If Trim(TxtSaledoc.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Answering No leaves the database untouched; the connection has not been opened yet.
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' The provider follows myDatabasetype: 0 is OleDb, 1 is SQL Server and 2 is MySQL. The
        ' shared myConn and myCmd are replaced with fresh objects of that provider for this edit.
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        ' One string is reused for every statement in turn; each block sets it and then runs it at
        ' once.
        Dim mySql As String = ""
        Try

            ' ADO.NET does not let the connection string change while the connection is open, so
            ' any open connection is closed first.
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Selects the cash lines stored for this document. They are matched by document number
            ' and by this form's name as the source.
            mySql = "Select * From View_cash Where Refdoc='" + TxtDocno.Text + "' And Srcdoc='" + Name + "'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select

            ' The dataset is filled through the provider-specific adapter chosen just above.
            Dim myDs As New DataSet
            myAdapter.Fill(myDs, "View_cash")

            ' Checks that the header exists before any transaction begins, so a missing document
            ' fails without writing anything.
            mySql = "Select * From  Arreducehead Where Docno='" + TxtDocno.Text + "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' A missing header closes both the reader and the connection before leaving. The
            ' Finally block further down still restores the title and closes the connection again.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If


            ' The reader is closed here because a connection with an open data reader cannot run
            ' the next command.
            mySqldr.Close()
            ' Begin Transaction By User Code
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' Stock totals are called with "CUT" here, while the old detail rows still exist. They
            ' are called with "RECALL" near the end, after the new rows are written, and both
            ' calls run in this transaction.
            UpdateStockTotal(TxtDocno.Text, "CUT", myTr)
            ' The lot recalculation takes the same transaction, so it is rolled back together with
            ' the rest on failure.
            RecalcStcardLot(myTr)
            AddCash()

            ' Holds the header's previous Newall figure. The credit branch subtracts it from
            ' Arcard's Totalreduce before adding the new total, so the old amount is not counted
            ' twice. It stays 0 if no header row is read.
            Dim myOldcashmoney As Decimal = 0
            ' The header is read again through a command that now carries myTr. A command on a
            ' connection with a pending transaction must be given that transaction before it can
            ' run.
            mySql = "Select * From Arreducehead Where Docno ='" + TxtDocno.Text + "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' For example, a saved Newall of 80.00 sets myOldcashmoney to 80.00, and the
                ' Arcard step later swaps it for the recalculated TxtNewall value.
                myOldcashmoney = mySqldr.Item("Newall")
            End If
            mySqldr.Close()

            ' The update rewrites every header column from the form. Free-text fields pass through
            ' QuoteSqlText. The combo boxes store only their first character, so a tax type shown
            ' as "1..." is saved as "1".
            mySql = "Update Arreducehead Set "
            mySql = mySql + "Days='" + CheckDate(TxtDays.DateTime) + "',"
            mySql = mySql + "Times='" + TxtTimes.Text + "',"
            mySql = mySql + "Saledoc='" + TxtSaledoc.Text + "',"
            mySql = mySql + "Saleday='" + CheckDate(TxtSaleday.DateTime) + "',"
            mySql = mySql + "Taxdoc='" + TxtTaxdoc.Text + "',"
            mySql = mySql + "Arcode='" + TxtArcode.Text + "',"
            mySql = mySql + "Artitle='" + QuoteSqlText(TxtArtitle.Text) + "',"
            mySql = mySql + "Arname='" + QuoteSqlText(TxtArname.Text) + "',"
            mySql = mySql + "Araddr1='" + QuoteSqlText(TxtAraddr1.Text) + "',"
            mySql = mySql + "Araddr2='" + QuoteSqlText(TxtAraddr2.Text) + "',"
            mySql = mySql + "Aremail='" + QuoteSqlText(TxtAremail.Text) + "',"
            mySql = mySql + "Artel='" + QuoteSqlText(TxtArtel.Text) + "',"
            mySql = mySql + "Arfax='" + QuoteSqlText(TxtArfax.Text) + "',"
            mySql = mySql + "Arpricetype='" + Mid(ComboArpricetype.Text, 1, 1) + "',"
            mySql = mySql + "Saletype='" + Mid(ComboSaletype.Text, 1, 1) + "',"
            mySql = mySql + "Taxtype='" + Mid(ComboTaxtype.Text, 1, 1) + "',"
            mySql = mySql + "Taxrate=" & TxtTaxrate.Value & ","
            mySql = mySql + "Reason='" + QuoteSqlText(TxtReason.Text) + "',"
            mySql = mySql + "Comments='" + QuoteSqlText(TxtComments.Text) + "',"
            mySql = mySql + "Totalamount=" & TxtTotalamount.Value & ","
            mySql = mySql + "Totaltrade=" & TxtTotaltrade.Value & ","
            mySql = mySql + "Totaltax=" & TxtTotaltax.Value & ","
            mySql = mySql + "Totalall=" & TxtTotalall.Value & ","
            mySql = mySql + "Oldmoney=" & TxtOldmoney.Value & ","
            mySql = mySql + "Newmoney=" & TxtNewmoney.Value & ","
            mySql = mySql + "Newdiff=" & TxtNewdiff.Value & ","
            mySql = mySql + "Newtax=" & TxtNewtax.Value & ","
            mySql = mySql + "Newall=" & TxtNewall.Value & ","
            ' The header records the user who made the latest edit, not the user who first created
            ' it.
            mySql = mySql + "Usercode='" + myUserCode + "', "
            mySql = mySql + "Artaxid='" + LbArtaxid.Text + "', "
            mySql = mySql + "Arbranchcode='" + Trim(LbArbranchcode.Text) + "',"
            mySql = mySql + "Totalnovat=" & TxtTotalnovat.Value & " "

            ' The Where clause keys on Docno, so exactly the header checked above is updated.
            mySql = mySql + " Where Docno ='" + TxtDocno.Text + "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Detail rows are not updated one by one. All rows for the document are deleted and
            ' then rebuilt from the grid, so any row removed from the grid also disappears from
            ' the table.
            mySql = "Delete From Arreducedetail "
            mySql = mySql + "Where Docno='" + TxtDocno.Text + "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            ' Lot rows follow the same pattern: they are deleted here and reinserted from
            ' myDsArLot inside the grid loop.
            mySql = "Delete From Arreducelotno "
            mySql = mySql + "Where Docno='" + TxtDocno.Text + "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Stock card rows that this form wrote for this document are removed. They are matched
            ' by document number and form name, and rebuilt below for rows whose quantity is above
            ' zero.
            mySql = "Delete From Stcard "
            mySql = mySql + "Where Refdoc='" + TxtDocno.Text + "' And Srcdoc= '" + Name + "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            Dim myStcarditem As Integer = 0
            Dim myI As Integer
            Dim myJ As Integer
            Dim myRemain As Decimal
            Dim myGreatness As Integer
            Dim myReforder As Integer
            Dim myInsumcost As Decimal
            Dim myOutsumcost As Decimal
            Dim myPrice As Decimal
            Dim myCost As Decimal
            Dim myLotremain As Decimal

            ' New stock card rows are numbered after the highest Stcarditem in the whole table.
            ' For example, a maximum of 250 makes the first new row 251. An empty table gives
            ' NULL, which leaves the counter at 0, so numbering starts at 1.
            mySql = "Select Max(Stcarditem) As MaxStcarditem From Stcard "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("MaxStcarditem")) = False Then
                    myStcarditem = mySqldr.Item("MaxStcarditem")
                End If
            End If
            mySqldr.Close()

            ' The loop reads values from the focused row, so focus starts at the first row.
            ' MoveNext sits outside the Stcode check, so rows with a blank Stcode are still
            ' stepped over.
            GridView.MoveFirst()
            For myI = 0 To GridView.RowCount - 1
                ' Rows with a blank stock code are neither saved as detail nor given stock card
                ' rows.
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    ' One detail row is written for each grid row with a stock code, whatever its
                    ' quantity. Only the stock card step further down depends on Quan.
                    mySql = "Insert Into Arreducedetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,"
                    mySql = mySql + " Costtype,Stminus,SNtype,SNshow,Oldquan,Quan,Stquan,Price,Oldsumprice,Sumprice,Cost,Sumcost,"
                    mySql = mySql + " Reduceitempercent,Reduceitemmoney,Amount,Freestatus,Freelink,Vatcalc)"
                    mySql = mySql + " Values ('" + TxtDocno.Text + "',"
                    ' Numeric cells go through SqlNumber. Text cells are placed between quotes as
                    ' they stand.
                    mySql = mySql + "" & SqlNumber(GridView.GetFocusedRowCellValue("Item")) & ","
                    mySql = mySql + "'" & GridView.GetFocusedRowCellValue("Stcode") & "',"
                    mySql = mySql + "'" & GridView.GetFocusedRowCellValue("Stdes") & "',"
                    mySql = mySql + "'" & GridView.GetFocusedRowCellValue("Stgroupcode") & "',"
                    mySql = mySql + "" & SqlNumber(GridView.GetFocusedRowCellValue("Stitem")) & ","
                    mySql = mySql + "'" & GridView.GetFocusedRowCellValue("Usecount") & "',"
                    mySql = mySql + "" & SqlNumber(GridView.GetFocusedRowCellValue("Stcut")) & ","
                    mySql = mySql + "'" & GridView.GetFocusedRowCellValue("Locationcode") & "',"
                    ' The flag columns keep only their first character, matching the single-letter
                    ' values the branches below test, such as "Y", "N" and "F".
                    mySql = mySql + "'" & Mid(GridView.GetFocusedRowCellValue("Cuttype"), 1, 1) & "',"
                    mySql = mySql + "'" & Mid(GridView.GetFocusedRowCellValue("Costtype"), 1, 1) & "',"
                    mySql = mySql + "'" & Mid(GridView.GetFocusedRowCellValue("Stminus"), 1, 1) & "',"
                    mySql = mySql + "'" & Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) & "',"
                    mySql = mySql + "'" & Mid(GridView.GetFocusedRowCellValue("SNshow"), 1, 1) & "',"
                    mySql = mySql + "" & SqlNumber(GridView.GetFocusedRowCellValue("Oldquan")) & ","
                    mySql = mySql + "" & SqlNumber(GridView.GetFocusedRowCellValue("Quan")) & ","
                    mySql = mySql + "" & SqlNumber(GridView.GetFocusedRowCellValue("Stquan")) & ","
                    mySql = mySql + "" & SqlNumber(GridView.GetFocusedRowCellValue("Price")) & ","
                    mySql = mySql + "" & SqlNumber(GridView.GetFocusedRowCellValue("Oldsumprice")) & ","
                    mySql = mySql + "" & SqlNumber(GridView.GetFocusedRowCellValue("Sumprice")) & ","
                    mySql = mySql + "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                    mySql = mySql + "" & SqlNumber(GridView.GetFocusedRowCellValue("Sumcost")) & ","
                    mySql = mySql + "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitempercent")) & ","
                    mySql = mySql + "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitemmoney")) & ","
                    mySql = mySql + "" & SqlNumber(GridView.GetFocusedRowCellValue("Amount")) & ","
                    ' Freestatus is always saved as 'N' and Freelink as 0, whatever the grid
                    ' holds.
                    mySql = mySql + "'N',"
                    mySql = mySql + "0,"
                    mySql = mySql + "'" & GridView.GetFocusedRowCellValue("Vatcalc") & "')"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                    ' ' ' ' ' Update Stcard
                    If GridView.GetFocusedRowCellValue("Quan") > 0 Then
                        ' A stock code of "-" gets a detail row but no stock card movement. Only
                        ' rows whose quantity is above zero reach this check.
                        If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then
                            myReforder = 0
                            ' Only rows with Cuttype "Y" move stock. SNtype then picks the method:
                            ' "Y" for serial numbers, "N" for a plain quantity, and "F" for lots.
                            If GridView.GetFocusedRowCellValue("Cuttype") = "Y" Then
                                If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                                    ' Serial rows write one stock card row for each serial in mySN
                                    ' that has the same Item, each with a quantity of 1.0. For
                                    ' example, three serials on item 2 give three rows with
                                    ' Instock 1.
                                    If myDataset.Tables("mySN").Rows.Count > 0 Then
                                        For myJ = 0 To myDataset.Tables("mySN").Rows.Count - 1
                                            If GridView.GetFocusedRowCellValue("Item") = myDataset.Tables("mySN").Rows(myJ)("Item") Then
                                                ' The counter is raised before each insert, so every
                                                ' new row gets a unique number above the earlier
                                                ' maximum.
                                                myStcarditem = myStcarditem + 1
                                                mySql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                                mySql = mySql + " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                                mySql = mySql + " Values (" & myStcarditem & ","
                                                mySql = mySql + "'" & GridView.GetFocusedRowCellValue("Stcode") & "',"
                                                ' Each serial row takes its location from the serial
                                                ' table, not from the grid row, so serials of one
                                                ' item can sit in different locations.
                                                mySql = mySql + "'" & myDataset.Tables("mySN").Rows(myJ)("SNLocation") & "',"
                                                mySql = mySql + "'" + CheckDate(TxtDays.DateTime) + "',"
                                                mySql = mySql + "'" + TxtTimes.Text + "',"
                                                mySql = mySql + "'" + Name + "',"
                                                mySql = mySql + "'" + TxtDocno.Text + "',"
                                                ' The Part column holds the form's display text as
                                                ' returned by ShowFormText.
                                                mySql = mySql + "'" + ShowFormText(Me.Text) + "',"
                                                mySql = mySql + "'" & myDataset.Tables("mySN").Rows(myJ)("SN") & "',"
                                                ' The serial is written into Inseries with SNstatus
                                                ' 'Y' and a cost equal to the grid's unit Cost for
                                                ' both Incost and Insumcost.
                                                mySql = mySql + "'Y',"
                                                mySql = mySql + "1.0,"
                                                mySql = mySql + "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                                                mySql = mySql + "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                                                mySql = mySql + "'',"
                                                mySql = mySql + "0,"
                                                mySql = mySql + "0.0,"
                                                mySql = mySql + "0.0,"
                                                mySql = mySql + "0.0,"
                                                mySql = mySql + "'" + myUserCode + "',"
                                                mySql = mySql + "0.0)"
                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = mySql
                                                    .Connection = myConn
                                                    .Transaction = myTr
                                                    .ExecuteNonQuery()
                                                End With
                                            End If
                                        Next
                                    End If
                                Else
                                    ' A plain-quantity row writes one stock card row for the whole
                                    ' Stquan. Its total cost is Sumcost less Reduceitemmoney, and
                                    ' its unit cost is that total divided by Stquan. For example,
                                    ' Sumcost 500 with a reduction of 100 gives 400, and Stquan 4
                                    ' gives a unit cost of 100.
                                    If GridView.GetFocusedRowCellValue("SNtype") = "N" Then
                                        myRemain = GridView.GetFocusedRowCellValue("Reduceitemmoney")
                                        myCost = GridView.GetFocusedRowCellValue("Cost")
                                        myInsumcost = GridView.GetFocusedRowCellValue("Sumcost")
                                        myOutsumcost = myInsumcost
                                        myOutsumcost = myInsumcost - myRemain
                                        ' When Stquan is 0, this decimal division raises an error,
                                        ' which the Catch block handles by rolling the transaction
                                        ' back.
                                        myCost = myOutsumcost / GridView.GetFocusedRowCellValue("Stquan")
                                        myStcarditem = myStcarditem + 1
                                        mySql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                        mySql = mySql + " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                        mySql = mySql + " Values (" & myStcarditem & ","
                                        mySql = mySql + "'" & GridView.GetFocusedRowCellValue("Stcode") & "',"
                                        mySql = mySql + "'" & GridView.GetFocusedRowCellValue("Locationcode") & "',"
                                        mySql = mySql + "'" + CheckDate(TxtDays.DateTime) + "',"
                                        mySql = mySql + "'" + TxtTimes.Text + "',"
                                        mySql = mySql + "'" + Name + "',"
                                        mySql = mySql + "'" + TxtDocno.Text + "',"
                                        mySql = mySql + "'" + ShowFormText(Me.Text) + "',"
                                        mySql = mySql + "'',"
                                        mySql = mySql + "'',"
                                        ' The figures held in the Out-named variables are written
                                        ' into the Instock, Incost and Insumcost columns. The Out
                                        ' columns stay at zero.
                                        mySql = mySql + "" & SqlNumber(GridView.GetFocusedRowCellValue("Stquan")) & ","
                                        mySql = mySql + "" & myCost & ","
                                        mySql = mySql + "" & myOutsumcost & ","
                                        mySql = mySql + "'',"
                                        mySql = mySql + "0,"
                                        mySql = mySql + "0.0,"
                                        mySql = mySql + "0.0,"
                                        mySql = mySql + "0.0,"
                                        mySql = mySql + "'" + myUserCode + "',"
                                        mySql = mySql + "0.0)"
                                        With myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = mySql
                                            .Connection = myConn
                                            .Transaction = myTr
                                            .ExecuteNonQuery()
                                        End With

                                    Else
                                        ' A lot row first scans myDsArLot for this Item, counting
                                        ' the matching lots and adding up their Lotquan.
                                        If GridView.GetFocusedRowCellValue("SNtype") = "F" Then ' Lotno
                                            myGreatness = 0
                                            myRemain = 0
                                            For myJ = 0 To myDsArLot.Tables("Arreducelotno").Rows.Count - 1
                                                If GridView.GetFocusedRowCellValue("Item") = myDsArLot.Tables("Arreducelotno").Rows(myJ)("Item") Then
                                                    myGreatness = myGreatness + 1
                                                    myRemain = myRemain + myDsArLot.Tables("Arreducelotno").Rows(myJ)("Lotquan")
                                                End If
                                            Next
                                            ' With no lot lines for the item, the edit stops with
                                            ' a message. The commit further down is never reached,
                                            ' and the Finally block still runs.
                                            If myGreatness = 0 Then
                                                MessageBox.Show(mWarningMsg9, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                Exit Sub
                                            End If
                                            ' The lot quantities must add up to the row's Quan.
                                            ' For example, lots of 2 and 3 against a Quan of 6
                                            ' show the message, set the grid's Quan to 5 and stop
                                            ' before the commit.
                                            If myRemain <> GridView.GetFocusedRowCellValue("Quan") Then
                                                MessageBox.Show(mWarningMsg10, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), myRemain)
                                                Exit Sub
                                            End If
                                            ' A second pass over the same table writes the stock
                                            ' card row, updates the lot remainder and saves the
                                            ' lot line for each matching lot.
                                            If myDsArLot.Tables("Arreducelotno").Rows.Count > 0 Then
                                                For myJ = 0 To myDsArLot.Tables("Arreducelotno").Rows.Count - 1
                                                    If GridView.GetFocusedRowCellValue("Item") = myDsArLot.Tables("Arreducelotno").Rows(myJ)("Item") Then
                                                        ' The unit cost is Lotsumcost divided by Lotquan,
                                                        ' rounded to 2 places with the default rounding
                                                        ' mode. For example, 100 over 3 gives 33.33. A
                                                        ' Lotquan of 0 raises an error and leads to a
                                                        ' rollback.
                                                        myPrice = Math.Round(myDsArLot.Tables("Arreducelotno").Rows(myJ)("Lotsumcost") / myDsArLot.Tables("Arreducelotno").Rows(myJ)("Lotquan"), 2)
                                                        myStcarditem = myStcarditem + 1
                                                        mySql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                                        mySql = mySql + " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                                        mySql = mySql + " Values (" & myStcarditem & ","
                                                        mySql = mySql + "'" & GridView.GetFocusedRowCellValue("Stcode") & "',"
                                                        mySql = mySql + "'" & myDsArLot.Tables("Arreducelotno").Rows(myJ)("Lotlocation") & "',"
                                                        mySql = mySql + "'" + CheckDate(TxtDays.DateTime) + "',"
                                                        mySql = mySql + "'" + TxtTimes.Text + "',"
                                                        mySql = mySql + "'" + Name + "',"
                                                        mySql = mySql + "'" + TxtDocno.Text + "',"
                                                        mySql = mySql + "'" + ShowFormText(Me.Text) + "',"
                                                        mySql = mySql + "'',"
                                                        mySql = mySql + "'',"
                                                        ' The lot quantity is written both as Instock and as
                                                        ' this row's Lotremain.
                                                        mySql = mySql + "" & myDsArLot.Tables("Arreducelotno").Rows(myJ)("Lotquan") & ","
                                                        mySql = mySql + "" & myPrice & ","
                                                        mySql = mySql + "" & myDsArLot.Tables("Arreducelotno").Rows(myJ)("Lotsumcost") & ","
                                                        mySql = mySql + "'',"
                                                        mySql = mySql + "0,"
                                                        mySql = mySql + "0.0,"
                                                        mySql = mySql + "0.0,"
                                                        mySql = mySql + "0.0,"
                                                        mySql = mySql + "'" + myUserCode + "',"
                                                        mySql = mySql + "" & myDsArLot.Tables("Arreducelotno").Rows(myJ)("Lotquan") & ")"

                                                        With myCmd
                                                            .CommandType = CommandType.Text
                                                            .CommandText = mySql
                                                            .Connection = myConn
                                                            .Transaction = myTr
                                                            .ExecuteNonQuery()
                                                        End With
                                                        ' Reads the Lotremain of a stock card row whose
                                                        ' Inseries equals this lot number. Only the first
                                                        ' row returned is read, and a NULL or missing value
                                                        ' counts as 0.
                                                        myLotremain = 0
                                                        mySql = "Select Lotremain From Stcard  "
                                                        mySql = mySql + "  Where Stcode ='" & GridView.GetFocusedRowCellValue("Stcode") & "' "
                                                        mySql = mySql + " And Inseries ='" & myDsArLot.Tables("Arreducelotno").Rows(myJ)("Lotno") & "' "
                                                        With myCmd
                                                            .CommandType = CommandType.Text
                                                            .CommandText = mySql
                                                            .Connection = myConn
                                                            .Transaction = myTr
                                                            mySqldr = .ExecuteReader
                                                        End With
                                                        mySqldr.Read()
                                                        If mySqldr.HasRows = True Then
                                                            If IsDBNull(mySqldr.Item("Lotremain")) = False Then
                                                                myLotremain = mySqldr.Item("Lotremain")
                                                            End If
                                                        End If
                                                        mySqldr.Close()
                                                        ' The new remainder is the stored value plus this
                                                        ' lot's quantity. A sum of 0 marks the lot 'N' and
                                                        ' any other sum marks it 'Y'. For example, -5 plus 5
                                                        ' gives 0 and 'N', while -5 plus 3 gives -2 and 'Y'.
                                                        If myLotremain + myDsArLot.Tables("Arreducelotno").Rows(myJ)("Lotquan") = 0 Then
                                                            ' The decimal is formatted with the invariant
                                                            ' culture, so the value always uses a dot as its
                                                            ' decimal separator. The update covers every stock
                                                            ' card row with this stock code and lot number.
                                                            mySql = "Update Stcard Set Lotremain=" & CDec(myLotremain + myDsArLot.Tables("Arreducelotno").Rows(myJ)("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " ,"
                                                            mySql = mySql + "SNstatus='N' "
                                                            mySql = mySql + " Where Stcode ='" & GridView.GetFocusedRowCellValue("Stcode") & "' "
                                                            mySql = mySql + " And Inseries ='" & myDsArLot.Tables("Arreducelotno").Rows(myJ)("Lotno") & "' "
                                                            With myCmd
                                                                .CommandType = CommandType.Text
                                                                .CommandText = mySql
                                                                .Connection = myConn
                                                                .Transaction = myTr
                                                                .ExecuteNonQuery()
                                                            End With
                                                        Else
                                                            mySql = "Update Stcard Set Lotremain=" & CDec(myLotremain + myDsArLot.Tables("Arreducelotno").Rows(myJ)("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
                                                            mySql = mySql + "SNstatus='Y' "
                                                            mySql = mySql + "  Where Stcode ='" & GridView.GetFocusedRowCellValue("Stcode") & "' "
                                                            mySql = mySql + " And Inseries ='" & myDsArLot.Tables("Arreducelotno").Rows(myJ)("Lotno") & "' "

                                                            With myCmd
                                                                .CommandType = CommandType.Text
                                                                .CommandText = mySql
                                                                .Connection = myConn
                                                                .Transaction = myTr
                                                                .ExecuteNonQuery()
                                                            End With
                                                        End If
                                                        ' The saved lot line copies its values straight from
                                                        ' the in-memory lot table, not from the grid row.
                                                        mySql = "Insert Into Arreducelotno(Docno,Item,Stcode,Lotno,Lotlocation,Lotquan,Lotprice,Lotsumprice,Lotcost,Lotsumcost,Lotreducemoney,Lotamount)"
                                                        mySql = mySql + " Values ('" + TxtDocno.Text + "',"
                                                        mySql = mySql + "" & myDsArLot.Tables("Arreducelotno").Rows(myJ)("Item") & ","
                                                        mySql = mySql + "'" & myDsArLot.Tables("Arreducelotno").Rows(myJ)("Stcode") & "',"
                                                        mySql = mySql + "'" & myDsArLot.Tables("Arreducelotno").Rows(myJ)("Lotno") & "',"
                                                        mySql = mySql + "'" & myDsArLot.Tables("Arreducelotno").Rows(myJ)("Lotlocation") & "',"
                                                        mySql = mySql + "" & myDsArLot.Tables("Arreducelotno").Rows(myJ)("Lotquan") & ","
                                                        mySql = mySql + "" & myDsArLot.Tables("Arreducelotno").Rows(myJ)("Lotprice") & ","
                                                        mySql = mySql + "" & myDsArLot.Tables("Arreducelotno").Rows(myJ)("Lotsumprice") & ","
                                                        mySql = mySql + "" & myDsArLot.Tables("Arreducelotno").Rows(myJ)("Lotcost") & ","
                                                        mySql = mySql + "" & myDsArLot.Tables("Arreducelotno").Rows(myJ)("Lotsumcost") & ","
                                                        mySql = mySql + "" & myDsArLot.Tables("Arreducelotno").Rows(myJ)("Lotreducemoney") & ","
                                                        mySql = mySql + "" & myDsArLot.Tables("Arreducelotno").Rows(myJ)("Lotamount") & ")"

                                                        With myCmd
                                                            .CommandType = CommandType.Text
                                                            .CommandText = mySql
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
                            myReforder = 0
                        End If
                    End If
                End If
                ' Focus moves on for every grid row, whether it was saved or skipped, so the loop
                ' visits each row once.
                GridView.MoveNext()
            Next

            ' Serial rows for the document are deleted and rebuilt from mySN, independently of the
            ' grid loop above.
            mySql = "Delete From ArreduceSN "
            mySql = mySql + "Where Docno='" + TxtDocno.Text + "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            For myI = 0 To myDataset.Tables("mySN").Rows.Count - 1
                ' Serial lines with a blank serial number are not saved.
                If Trim(myDataset.Tables("mySN").Rows(myI)("SN")).Length > 0 Then
                    mySql = "Insert Into ArreduceSN(Docno,Item,SN,SNLocation)"
                    mySql = mySql + " Values ('" + TxtDocno.Text + "',"
                    mySql = mySql + "" & myDataset.Tables("mySN").Rows(myI)("Item") & ","
                    mySql = mySql + "'" & myDataset.Tables("mySN").Rows(myI)("SN") & "',"
                    mySql = mySql + "'" & myDataset.Tables("mySN").Rows(myI)("SNLocation") & "')"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
            Next

            ' Cash header and cash detail rows for this document and form are removed before the
            ' rebuild, so a sale type other than cash leaves none behind.
            mySql = "Delete From Cashhead "
            mySql = mySql + "Where Refdoc='" + TxtDocno.Text + "' And Srcdoc='" + Name + "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            mySql = "Delete From Cashdetail "
            mySql = mySql + "Where Refdoc='" + TxtDocno.Text + "' And Srcdoc='" + Name + "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            ' For a cash sale, which is combo index 0, the cash rows are rebuilt from myDsCash
            ' rows whose Refdoc equals this document. The header is inserted once, on the first
            ' match, guarded by bCashhead. When no row matches, no cash rows remain.
            If ComboSaletype.SelectedIndex = 0 Then
                Dim bCashhead As Boolean = False
                For myI = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                    If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(myI)("Refdoc") Then
                        If Not bCashhead Then
                            bCashhead = True
                            mySql = "Insert Into Cashhead (Srcdoc,Srcdes,Refdoc,Cashstatus,Transday,Roundcode,Machineno,Totalcashmoney,"
                            mySql = mySql + " Comments,Personcode,Personname,Usercode,BranchNo) "
                            mySql = mySql + "Values ('" + Name + "',"
                            mySql = mySql + "'" + ShowFormText(Me.Text) + "',"
                            mySql = mySql + "'" + TxtDocno.Text + "',"
                            ' Cashstatus is always written as '2' for cash rows saved by this
                            ' edit.
                            mySql = mySql + "'2',"
                            mySql = mySql + "'" & CheckDate(TxtDays.DateTime) & "',"
                            mySql = mySql + "'" & myRoundcode & "',"
                            mySql = mySql + "'" + myMachineNo + "',"
                            ' Header fields such as Totalcashmoney and Comments come from the
                            ' first matching cash row only.
                            mySql = mySql + "" & myDsCash.Tables("View_cash").Rows(myI)("Totalcashmoney") & ","
                            mySql = mySql + "'" & myDsCash.Tables("View_cash").Rows(myI)("Comments") & "',"
                            mySql = mySql + "'" & myDsCash.Tables("View_cash").Rows(myI)("Personcode") & "',"
                            mySql = mySql + "'" & myDsCash.Tables("View_cash").Rows(myI)("Personname") & "',"
                            mySql = mySql + "'" + myUserCode + "',"
                            mySql = mySql + "'" + myBranchNo + "')"

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If
                        ' Each matching cash row gives one detail line, including the row that
                        ' created the header.
                        mySql = "Insert Into Cashdetail (Srcdoc,Refdoc,Item,Paytype,Part,Accnumber,Accdays,Cashmoney,Acccode)"
                        mySql = mySql + "Values ('" + Name + "',"
                        mySql = mySql + "'" + TxtDocno.Text + "',"
                        mySql = mySql + "" & myDsCash.Tables("View_cash").Rows(myI)("Item") & ","
                        mySql = mySql + "'" & myDsCash.Tables("View_cash").Rows(myI)("Paytype") & "',"
                        mySql = mySql + "'" & myDsCash.Tables("View_cash").Rows(myI)("Part") & "',"
                        mySql = mySql + "'" & myDsCash.Tables("View_cash").Rows(myI)("Accnumber") & "',"
                        ' The account date is passed through CheckDate in the same way as the
                        ' document dates.
                        mySql = mySql + "'" & CheckDate(myDsCash.Tables("View_cash").Rows(myI)("Accdays")) & "',"
                        mySql = mySql + "" & myDsCash.Tables("View_cash").Rows(myI)("Cashmoney") & ","
                        mySql = mySql + "'" & myDsCash.Tables("View_cash").Rows(myI)("Acccode") & "')"

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                Next
            End If

            ' For a credit sale, which is combo index 1, the customer's Arcard row is found by the
            ' sale document, not by this document.
            If ComboSaletype.SelectedIndex = 1 Then
                Dim myArTotalmoney As Decimal = 0
                Dim myArTotalpayment As Decimal = 0
                Dim myArTotalreduce As Decimal = 0
                Dim myArTotaladd As Decimal = 0
                Dim myArTotalcredit As Decimal = 0

                mySql = "Select * From Arcard Where Refdoc ='" + TxtSaledoc.Text + "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                ' When no Arcard row is found, every figure stays 0, and the update below then
                ' changes no rows.
                If mySqldr.HasRows = True Then
                    myArTotalmoney = mySqldr.Item("Totalmoney")
                    myArTotalpayment = mySqldr.Item("Totalpayment")
                    myArTotalreduce = mySqldr.Item("Totalreduce")
                    myArTotaladd = mySqldr.Item("Totaladd")
                End If
                mySqldr.Close()
                ' The old Newall is taken out of Totalreduce and the new one is put in, and credit
                ' is worked out again. For example, money 1000, payment 200, reduce 150 holding an
                ' old 50, new 80 and add 0 give reduce 180 and credit 620.
                myArTotalcredit = myArTotalmoney - myArTotalpayment - (myArTotalreduce - myOldcashmoney + TxtNewall.Value) + myArTotaladd

                mySql = "Update Arcard Set "
                ' Totalreduce is written with the same expression used in the credit formula, so
                ' the two columns stay consistent.
                mySql = mySql + "Totalreduce =" & (myArTotalreduce - myOldcashmoney + TxtNewall.Value) & ","
                mySql = mySql + "Totalcredit =" & myArTotalcredit & " "
                mySql = mySql + " Where Refdoc ='" + TxtSaledoc.Text + "' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If

            ' The edit is logged with code "E" through the logging routine for the current
            ' provider. It uses the same connection, command and transaction, so the log row
            ' commits or rolls back with the edit.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            End Select
            ' The shared parameter is cleared and then filled with the customer's Acccode, if one
            ' exists, before EdititemFHD runs. It stays blank when the customer row is missing or
            ' its Acccode is NULL.
            myFormParameterStrD = ""
            mySql = "Select * From Arcode Where Arcode='" + TxtArcode.Text + "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Acccode")) = False Then myFormParameterStrD = mySqldr.Item("Acccode")
            End If
            mySqldr.Close()
            ' EdititemFHD runs inside the open transaction, before the stock totals are applied
            ' again and before the commit.
            EdititemFHD()
            UpdateStockTotal(TxtDocno.Text, "RECALL", myTr)
            ' This is the only commit. Every write above becomes permanent here, or none does if
            ' an error occurs first.
            myTr.Commit()
            myConn.Close()
            ' Grid focus returns to the first row after the walk through the rows above.
            GridView.MoveFirst()
            ' The account link runs after the commit, outside the transaction. LinkToAccount runs
            ' only when RemoveFromAccount returns True.
            If RemoveFromAccount() = True Then
                LinkToAccount()
            End If
            ' The form is cleared after saving only when the myClearText setting is "Y".
            If myClearText = "Y" Then ClearText()
            ' The run-number flag set by the Rundoc button is reset once an edit has saved
            ' successfully.
            mChkrundoc = "N"
        Catch ex As Exception
            ' Any error in the steps above lands here, and the user sees the message before the
            ' rollback.
            MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The rollback has its own Try with an empty Catch, so an error from Rollback itself,
            ' for example when no transaction was started, is ignored and shows no second message.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' The title goes back to Add mode on every path, including the early exits in the lot
            ' checks. The connection is closed again even if it was already closed.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

End Class
