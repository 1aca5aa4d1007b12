' Saves a new Arreducehead document and everything tied to it in one database transaction, on
' Access, SQL Server or MySQL depending on myDatabasetype. AddData checks the form, opens myConn
' and optionally issues the next run number. It then writes the header, one Arreducedetail row per
' grid line, Stcard rows for serial, plain and lot items, lot and serial records, cash rows or an
' Arcard update and a log entry, and commits. Each statement here is text built in Sql and run
' through the shared myCmd, myConn, myTr and mySqldr fields. SqlParam adds a parameter to myCmd
' for each text value and returns its placeholder, while SqlNumber places numbers straight into
' the text, so parameters are cleared after each statement runs.
Imports MySql.Data.MySqlClient
Partial Public Class Frm_arreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any exception after the connection is set up lands in the Catch, which rolls back everything
    ''' written since BeginTransaction; the checks at the top exit before any connection work.
    ''' </summary>
    Private Sub AddData()
        Dim Sql As String = ""
        Dim iRun As Integer
        Dim Dr1 As OleDb.OleDbDataReader
        Dim Tr1 As OleDb.OleDbTransaction
        Dim Dr11 As SqlClient.SqlDataReader
        Dim Tr11 As SqlClient.SqlTransaction
        Dim Dr111 As MySqlDataReader
        Dim Tr111 As MySqlTransaction
        Dim i, j, iFirst, iSum, y, b, iLotcount As Integer
        Dim Price, Reducemoney, Cost, Sumcost As Decimal
        Dim ivatSNLot As Integer
        Dim SumLotQuan As Decimal
        Dim Lotremain, calcost As Decimal
        ' An mCanadd of "N" ends the save silently, with no message.
        If mCanadd = "N" Then
            Exit Sub
        End If
        ' An empty grid is refused before the field checks or any database work.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        'เช็คความถูกต้องของข้อมูล
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Saledoc is required because it is the key used later to find the Arcard row when
        ' ComboSaletype is at index 1.
        If Trim(TxtSaledoc.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        'จบการเช็ค
        'ยืนยันการเพิ่ม
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ' New provider objects are created on each save; myConn and myCmd are used through the
        ' same calls for every provider, and only the log call further down needs the concrete
        ' types.
        Select Case myDatabasetype
            Case 0 'ACCESS
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1 'SQL-SERVER
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2 'MySql
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Try
            With myConn
                ' ConnectionString can only be set on a closed connection, so an open one is
                ' closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Every command below is bound to this one transaction and Commit comes only near the
            ' end, so the header, details, stock cards and cash rows succeed or roll back
            ' together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' AddCash is called after the transaction starts and before the duplicate check; the
            ' Clear after it drops any parameters left on myCmd so SqlParam naming for the next
            ' statement restarts at @p0.
            AddCash()
            myCmd.Parameters.Clear()
            ' Refuses a document number already present in Arreducehead, using the number as it
            ' stands in TxtDocno at this point.
            Sql = "Select * From  Arreducehead Where Docno=" & SqlParam(TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With
            ' Read only moves to the first row; HasRows is what tells whether the query matched
            ' anything.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                ' Exit Sub inside Try still runs Finally, which resets the title and closes the
                ' connection again; Commit is never reached.
                Exit Sub
            Else
                mySqldr.Close()
            End If
            ' The run number replaces the typed number only when both myRunDoc and mChkrundoc are
            ' "Y"; mChkrundoc goes back to "N" after a successful save.
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    ' Locks the branch row first, so only one save at a time reads and bumps the run.
                    Sql = "Update Docno Set Arreducedocrun=Arreducedocrun Where BranchNo = " & SqlParam(myBranchNo)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                    myCmd.Parameters.Clear()
                    ' Only the first Docno row for the branch is read; when the branch has none,
                    ' TxtDocno keeps the typed number and no counter is written.
                    Sql = "Select * From Docno Where BranchNo = '" & myBranchNo & "'"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If myWorkBranch = "Y" Then
                            ' Example: with Arreducedocref "AR", branch "01" and a stored run of
                            ' 41, the number becomes "AR01-" followed by RunDigit(42) when
                            ' myWorkBranch is "Y", or "AR" followed by RunDigit(42) otherwise.
                            TxtDocno.Text = Trim(mySqldr.Item("Arreducedocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Arreducedocrun") + 1)
                        Else
                            TxtDocno.Text = Trim(mySqldr.Item("Arreducedocref")) & RunDigit(mySqldr.Item("Arreducedocrun") + 1)
                        End If
                        ' The stored counter is raised by the same one used in the number above,
                        ' so the next issue starts after the number just given out.
                        iRun = mySqldr.Item("Arreducedocrun")
                        iRun = iRun + 1
                        mySqldr.Close()
                        Sql = "Update Docno Set Arreducedocrun=" & iRun & " Where BranchNo = '" & myBranchNo & "'"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = Sql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    ' Closes the reader for the no-row case; on the row path it was already closed
                    ' before the Update, and closing it again has no effect.
                    mySqldr.Close()
                End If
            End If

            ' The header copies the form's customer, type and total fields; combo values keep only
            ' their first character and dates go through CheckDate inside quotes.
            Sql = "Insert Into Arreducehead (Docno,Days,Times,Saledoc,Saleday,Taxdoc,Arcode,Artitle,Arname,Araddr1,Araddr2,"
            Sql = Sql & " Aremail,Artel,Arfax,Arpricetype,Saletype,Taxtype,Taxrate,Reason,Comments,Totalamount,Totaltrade,"
            Sql = Sql & " Totaltax,Totalall,Oldmoney,Newmoney,Newdiff,Newtax,Newall,Usercode,Artaxid,Arbranchcode,BranchNo,Totalnovat) "
            ' SqlParam adds each parameter while the text is built left to right, so parameter
            ' order always matches placeholder order, which Access needs because its "?" markers
            ' are matched by position.
            Sql = Sql & "Values (" & SqlParam(TxtDocno.Text) & ","
            Sql = Sql & "'" & CheckDate(TxtDays.DateTime) & "',"
            Sql = Sql & SqlParam(TxtTimes.Text) & ","
            Sql = Sql & SqlParam(TxtSaledoc.Text) & ","
            Sql = Sql & "'" & CheckDate(TxtSaleday.DateTime) & "',"
            Sql = Sql & SqlParam(TxtTaxdoc.Text) & ","
            Sql = Sql & SqlParam(TxtArcode.Text) & ","
            Sql = Sql & SqlParam(TxtArtitle.Text) & ","
            Sql = Sql & SqlParam(TxtArname.Text) & ","
            Sql = Sql & SqlParam(TxtAraddr1.Text) & ","
            Sql = Sql & SqlParam(TxtAraddr2.Text) & ","
            Sql = Sql & SqlParam(TxtAremail.Text) & ","
            Sql = Sql & SqlParam(TxtArtel.Text) & ","
            Sql = Sql & SqlParam(TxtArfax.Text) & ","
            Sql = Sql & SqlParam(Mid(ComboArpricetype.Text, 1, 1)) & ","
            Sql = Sql & SqlParam(Mid(ComboSaletype.Text, 1, 1)) & ","
            Sql = Sql & SqlParam(Mid(ComboTaxtype.Text, 1, 1)) & ","
            ' Taxrate and the totals come from numeric editors and are appended to the text
            ' unquoted.
            Sql = Sql & "" & TxtTaxrate.Value & ","
            Sql = Sql & SqlParam(TxtReason.Text) & ","
            Sql = Sql & SqlParam(TxtComments.Text) & ","
            Sql = Sql & "" & TxtTotalamount.Value & ","
            Sql = Sql & "" & TxtTotaltrade.Value & ","
            Sql = Sql & "" & TxtTotaltax.Value & ","
            Sql = Sql & "" & TxtTotalall.Value & ","
            Sql = Sql & "" & TxtOldmoney.Value & ","
            Sql = Sql & "" & TxtNewmoney.Value & ","
            Sql = Sql & "" & TxtNewdiff.Value & ","
            Sql = Sql & "" & TxtNewtax.Value & ","
            Sql = Sql & "" & TxtNewall.Value & ","
            ' myUserCode and myBranchNo are quoted straight into the text rather than passed
            ' through SqlParam.
            Sql = Sql & "'" & myUserCode & "',"
            Sql = Sql & SqlParam(LbArtaxid.Text) & ","
            Sql = Sql & SqlParam(Trim(LbArbranchcode.Text)) & ","
            Sql = Sql & "'" & myBranchNo & "',"
            Sql = Sql & "" & TxtTotalnovat.Value & ")"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
                ' Clearing after execution restarts SqlParam naming at @p0; old parameters left in
                ' front would shift the positional "?" markers on Access.
                .Parameters.Clear()
            End With
            ' Stcarditem numbers start from the current maximum and rise by one for each Stcard
            ' row inserted below. Example: a maximum of 120 makes the first new row 121 and the
            ' next 122; an empty table or null maximum leaves iSum at 0, so the first row is 1.
            iSum = 0
            Sql = "Select Max(Stcarditem) As MaxStcarditem From Stcard "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("MaxStcarditem")) = False Then iSum = mySqldr.Item("MaxStcarditem")
            End If
            mySqldr.Close()
            ' The loop walks the grid by moving the focused row, because every value is read with
            ' GetFocusedRowCellValue; i only counts the passes.
            GridView.MoveFirst()
            For i = 0 To GridView.RowCount - 1
                ' Lines with a blank Stcode are skipped, but MoveNext at the end of the loop still
                ' advances the focus.
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    Sql = "Insert Into Arreducedetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,"
                    Sql = Sql & " Costtype,Stminus,SNtype,SNshow,Oldquan,Quan,Stquan,Price,Oldsumprice,Sumprice,Cost,Sumcost,"
                    Sql = Sql & " Reduceitempercent,Reduceitemmoney,Amount,Freestatus,Freelink,Vatcalc)"
                    ' Each detail is keyed by the document number and the grid's Item; Freestatus
                    ' and Freelink are always written as 'N' and 0.
                    Sql = Sql & " Values (" & SqlParam(TxtDocno.Text) & ","
                    Sql = Sql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Item")) & ","
                    Sql = Sql & SqlParam(GridView.GetFocusedRowCellValue("Stcode")) & ","
                    Sql = Sql & SqlParam(GridView.GetFocusedRowCellValue("Stdes")) & ","
                    Sql = Sql & SqlParam(GridView.GetFocusedRowCellValue("Stgroupcode")) & ","
                    Sql = Sql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stitem")) & ","
                    Sql = Sql & SqlParam(GridView.GetFocusedRowCellValue("Usecount")) & ","
                    Sql = Sql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stcut")) & ","
                    Sql = Sql & SqlParam(GridView.GetFocusedRowCellValue("Locationcode")) & ","
                    Sql = Sql & SqlParam(Mid(GridView.GetFocusedRowCellValue("Cuttype"), 1, 1)) & ","
                    Sql = Sql & SqlParam(Mid(GridView.GetFocusedRowCellValue("Costtype"), 1, 1)) & ","
                    Sql = Sql & SqlParam(Mid(GridView.GetFocusedRowCellValue("Stminus"), 1, 1)) & ","
                    Sql = Sql & SqlParam(Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1)) & ","
                    Sql = Sql & SqlParam(Mid(GridView.GetFocusedRowCellValue("SNshow"), 1, 1)) & ","
                    Sql = Sql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Oldquan")) & ","
                    Sql = Sql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Quan")) & ","
                    Sql = Sql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stquan")) & ","
                    Sql = Sql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Price")) & ","
                    Sql = Sql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Oldsumprice")) & ","
                    Sql = Sql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Sumprice")) & ","
                    Sql = Sql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                    Sql = Sql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Sumcost")) & ","
                    Sql = Sql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitempercent")) & ","
                    Sql = Sql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitemmoney")) & ","
                    Sql = Sql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Amount")) & ","
                    Sql = Sql & "'N',"
                    Sql = Sql & "0,"
                    Sql = Sql & SqlParam(GridView.GetFocusedRowCellValue("Vatcalc")) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                        .Parameters.Clear()
                    End With
                    ' Stock cards are written only for lines with Quan above zero, a Stcode other
                    ' than "-" and Cuttype "Y"; SNtype then picks one of three ways to fill the
                    ' Instock columns.
                    If GridView.GetFocusedRowCellValue("Quan") > 0 Then
                        If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then
                            'บันทึก สต๊อกการ์ด
                            ivatSNLot = 0
                            If GridView.GetFocusedRowCellValue("Cuttype") = "Y" Then
                                ' Serial items get one Stcard row per mySN row whose Item matches
                                ' this line, each with Instock 1 at that serial's SNLocation and
                                ' with Incost and Insumcost both equal to the line Cost, since the
                                ' quantity is one.
                                If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                                    If myDataset.Tables("mySN").Rows.Count > 0 Then
                                        For y = 0 To myDataset.Tables("mySN").Rows.Count - 1
                                            If GridView.GetFocusedRowCellValue("Item") = myDataset.Tables("mySN").Rows(y).Item("Item") Then
                                                iSum = iSum + 1
                                                Sql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                                Sql = Sql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                                Sql = Sql & " Values (" & iSum & ","
                                                Sql = Sql & SqlParam(GridView.GetFocusedRowCellValue("Stcode")) & ","
                                                Sql = Sql & SqlParam(myDataset.Tables("mySN").Rows(y).Item("SNLocation")) & ","
                                                Sql = Sql & "'" & CheckDate(TxtDays.DateTime) & "',"
                                                Sql = Sql & SqlParam(TxtTimes.Text) & ","
                                                ' Srcdoc holds the form's Name and Part holds the
                                                ' title from ShowFormText, which ties the card row
                                                ' to this form; Refdoc holds the document number.
                                                Sql = Sql & "'" & Me.Name & "',"
                                                Sql = Sql & SqlParam(TxtDocno.Text) & ","
                                                Sql = Sql & "'" & ShowFormText(Me.Text) & "',"
                                                Sql = Sql & SqlParam(myDataset.Tables("mySN").Rows(y).Item("SN")) & ","
                                                Sql = Sql & "'Y',"
                                                Sql = Sql & "1.0,"
                                                Sql = Sql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                                                Sql = Sql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                                                Sql = Sql & "'',"
                                                ' The Out columns are zero and Outseries is empty,
                                                ' so these rows only add stock.
                                                Sql = Sql & "0,"
                                                Sql = Sql & "0.0,"
                                                Sql = Sql & "0.0,"
                                                Sql = Sql & "0.0,"
                                                Sql = Sql & "'" & myUserCode & "',"
                                                ' Lotremain is 0 for serial and plain rows; only lot
                                                ' rows carry a remaining quantity.
                                                Sql = Sql & "0.0)"
                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = Sql
                                                    .Connection = myConn
                                                    .Transaction = myTr
                                                    .ExecuteNonQuery()
                                                    .Parameters.Clear()
                                                End With
                                            End If
                                        Next
                                    End If
                                ElseIf GridView.GetFocusedRowCellValue("SNtype") = "N" Then
                                    ' Plain items get a single Stcard row whose cost is the line's
                                    ' Sumcost less its Reduceitemmoney, spread over Stquan.
                                    ' Example: Sumcost 1000 and Reduceitemmoney 200 give
                                    ' Reducemoney 800; with Stquan 4 the unit Cost is 200, and the
                                    ' row stores Instock 4, Incost 200 and Insumcost 800.
                                    Price = GridView.GetFocusedRowCellValue("Reduceitemmoney")
                                    Cost = GridView.GetFocusedRowCellValue("Cost")
                                    Sumcost = GridView.GetFocusedRowCellValue("Sumcost")
                                    Reducemoney = Sumcost
                                    Reducemoney = Sumcost - Price
                                    Cost = Reducemoney / GridView.GetFocusedRowCellValue("Stquan")
                                    iSum = iSum + 1
                                    Sql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                    Sql = Sql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                    Sql = Sql & " Values (" & iSum & ","
                                    Sql = Sql & SqlParam(GridView.GetFocusedRowCellValue("Stcode")) & ","
                                    Sql = Sql & SqlParam(GridView.GetFocusedRowCellValue("Locationcode")) & ","
                                    Sql = Sql & "'" & CheckDate(TxtDays.DateTime) & "',"
                                    Sql = Sql & SqlParam(TxtTimes.Text) & ","
                                    Sql = Sql & "'" & Me.Name & "',"
                                    Sql = Sql & SqlParam(TxtDocno.Text) & ","
                                    Sql = Sql & "'" & ShowFormText(Me.Text) & "',"
                                    Sql = Sql & "'',"
                                    Sql = Sql & "'',"
                                    Sql = Sql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stquan")) & ","
                                    Sql = Sql & "" & Cost & ","
                                    Sql = Sql & "" & Reducemoney & ","
                                    Sql = Sql & "'',"
                                    Sql = Sql & "0,"
                                    Sql = Sql & "0.0,"
                                    Sql = Sql & "0.0,"
                                    Sql = Sql & "0.0,"
                                    Sql = Sql & "'" & myUserCode & "',"
                                    Sql = Sql & "0.0)"
                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = Sql
                                        .Connection = myConn
                                        .Transaction = myTr
                                        .ExecuteNonQuery()
                                        .Parameters.Clear()
                                    End With
                                ElseIf GridView.GetFocusedRowCellValue("SNtype") = "F" Then
                                    ' Lot items first total the Arreducelotno rows whose Item
                                    ' matches this line; no matching lot rows, or a lot total that
                                    ' differs from Quan, stops the save with a warning.
                                    iLotcount = 0
                                    SumLotQuan = 0
                                    For j = 0 To myDsArLot.Tables("Arreducelotno").Rows.Count - 1
                                        If GridView.GetFocusedRowCellValue("Item") = myDsArLot.Tables("Arreducelotno").Rows(j).Item("Item") Then
                                            iLotcount = iLotcount + 1
                                            SumLotQuan = SumLotQuan + myDsArLot.Tables("Arreducelotno").Rows(j).Item("Lotquan")
                                        End If
                                    Next
                                    If iLotcount = 0 Then
                                        MessageBox.Show(mWarningMsg9, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        ' Leaving here skips Commit; rows already written for
                                        ' earlier lines are never committed, and Finally closes
                                        ' the connection.
                                        Exit Sub
                                    End If
                                    If SumLotQuan <> GridView.GetFocusedRowCellValue("Quan") Then
                                        MessageBox.Show(mWarningMsg10, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        ' Quan is set to the lot total so that the line matches
                                        ' its lots when the user saves again. Example: lots of 2
                                        ' and 3 against a Quan of 4 set Quan to 5.
                                        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), SumLotQuan)
                                        Exit Sub
                                    End If
                                    If myDsArLot.Tables("Arreducelotno").Rows.Count > 0 Then
                                        For j = 0 To myDsArLot.Tables("Arreducelotno").Rows.Count - 1
                                            If GridView.GetFocusedRowCellValue("Item") = myDsArLot.Tables("Arreducelotno").Rows(j).Item("Item") Then
                                                ' Unit cost of the lot, rounded to two places.
                                                ' Example: Lotsumcost 100 over Lotquan 3 gives
                                                ' Incost 33.33, while Insumcost keeps the full 100.
                                                calcost = Math.Round(myDsArLot.Tables("Arreducelotno").Rows(j).Item("Lotsumcost") / myDsArLot.Tables("Arreducelotno").Rows(j).Item("Lotquan"), 2)
                                                iSum = iSum + 1
                                                Sql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                                Sql = Sql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                                Sql = Sql & " Values (" & iSum & ","
                                                Sql = Sql & SqlParam(GridView.GetFocusedRowCellValue("Stcode")) & ","
                                                Sql = Sql & SqlParam(myDsArLot.Tables("Arreducelotno").Rows(j).Item("Lotlocation")) & ","
                                                Sql = Sql & "'" & CheckDate(TxtDays.DateTime) & "',"
                                                Sql = Sql & SqlParam(TxtTimes.Text) & ","
                                                Sql = Sql & "'" & Me.Name & "',"
                                                Sql = Sql & SqlParam(TxtDocno.Text) & ","
                                                Sql = Sql & "'" & ShowFormText(Me.Text) & "',"
                                                Sql = Sql & "'',"
                                                Sql = Sql & "'',"
                                                ' Instock and Lotremain both start at the lot
                                                ' quantity, so the new card row carries the whole
                                                ' lot as remaining.
                                                Sql = Sql & "" & myDsArLot.Tables("Arreducelotno").Rows(j).Item("Lotquan") & ","
                                                Sql = Sql & "" & calcost & ","
                                                Sql = Sql & "" & myDsArLot.Tables("Arreducelotno").Rows(j).Item("Lotsumcost") & ","
                                                Sql = Sql & "'',"
                                                Sql = Sql & "0,"
                                                Sql = Sql & "0.0,"
                                                Sql = Sql & "0.0,"
                                                Sql = Sql & "0.0,"
                                                Sql = Sql & "'" & myUserCode & "',"
                                                Sql = Sql & "" & myDsArLot.Tables("Arreducelotno").Rows(j).Item("Lotquan") & ")"
                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = Sql
                                                    .Connection = myConn
                                                    .Transaction = myTr
                                                    .ExecuteNonQuery()
                                                    .Parameters.Clear()
                                                End With
                                                Lotremain = 0
                                                ' Finds the card whose Inseries is this lot number;
                                                ' the row just inserted has an empty Inseries, so it
                                                ' is not matched unless Lotno is empty. Only the
                                                ' first row read supplies Lotremain, and a missing
                                                ' or null value counts as 0.
                                                Sql = "Select Lotremain From Stcard  "
                                                Sql = Sql & "  Where Stcode =" & SqlParam(GridView.GetFocusedRowCellValue("Stcode")) & " "
                                                Sql = Sql & " And Inseries =" & SqlParam(myDsArLot.Tables("Arreducelotno").Rows(j).Item("Lotno")) & " "
                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = Sql
                                                    .Connection = myConn
                                                    .Transaction = myTr
                                                    mySqldr = .ExecuteReader
                                                    .Parameters.Clear()
                                                End With
                                                mySqldr.Read()
                                                If mySqldr.HasRows = True Then
                                                    If IsDBNull(mySqldr.Item("Lotremain")) = False Then Lotremain = mySqldr.Item("Lotremain")
                                                End If
                                                mySqldr.Close()
                                                ' The lot's remaining quantity becomes the old
                                                ' Lotremain plus Lotquan; a result of 0 sets
                                                ' SNstatus 'N', anything else 'Y'. Example:
                                                ' Lotremain -5 with Lotquan 5 gives 0 and 'N';
                                                ' Lotremain 2 with Lotquan 3 gives 5 and 'Y'. The
                                                ' Update changes every card with this Stcode and
                                                ' Inseries.
                                                If Lotremain + myDsArLot.Tables("Arreducelotno").Rows(j).Item("Lotquan") = 0 Then
                                                    Sql = "Update Stcard Set Lotremain=" & CDec(Lotremain + myDsArLot.Tables("Arreducelotno").Rows(j).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " ,"
                                                    Sql = Sql & "SNstatus='N' "
                                                    Sql = Sql & " Where Stcode =" & SqlParam(GridView.GetFocusedRowCellValue("Stcode")) & " "
                                                    Sql = Sql & " And Inseries =" & SqlParam(myDsArLot.Tables("Arreducelotno").Rows(j).Item("Lotno")) & " "
                                                    With myCmd
                                                        .CommandType = CommandType.Text
                                                        .CommandText = Sql
                                                        .Connection = myConn
                                                        .Transaction = myTr
                                                        .ExecuteNonQuery()
                                                        .Parameters.Clear()
                                                    End With
                                                Else
                                                    Sql = "Update Stcard Set Lotremain=" & CDec(Lotremain + myDsArLot.Tables("Arreducelotno").Rows(j).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
                                                    Sql = Sql & "SNstatus='Y' "
                                                    Sql = Sql & "  Where Stcode =" & SqlParam(GridView.GetFocusedRowCellValue("Stcode")) & " "
                                                    Sql = Sql & " And Inseries =" & SqlParam(myDsArLot.Tables("Arreducelotno").Rows(j).Item("Lotno")) & " "
                                                    With myCmd
                                                        .CommandType = CommandType.Text
                                                        .CommandText = Sql
                                                        .Connection = myConn
                                                        .Transaction = myTr
                                                        .ExecuteNonQuery()
                                                        .Parameters.Clear()
                                                    End With
                                                End If
                                                ' Each lot used is copied to Arreducelotno under the
                                                ' document number as it stands after any
                                                ' renumbering, keeping its own quantities, prices
                                                ' and costs.
                                                Sql = "Insert Into Arreducelotno(Docno,Item,Stcode,Lotno,Lotlocation,Lotquan,Lotprice,Lotsumprice,Lotcost,Lotsumcost,Lotreducemoney,Lotamount)"
                                                Sql = Sql & " Values (" & SqlParam(TxtDocno.Text) & ","
                                                Sql = Sql & "" & myDsArLot.Tables("Arreducelotno").Rows(j).Item("Item") & ","
                                                Sql = Sql & SqlParam(myDsArLot.Tables("Arreducelotno").Rows(j).Item("Stcode")) & ","
                                                Sql = Sql & SqlParam(myDsArLot.Tables("Arreducelotno").Rows(j).Item("Lotno")) & ","
                                                Sql = Sql & SqlParam(myDsArLot.Tables("Arreducelotno").Rows(j).Item("Lotlocation")) & ","
                                                Sql = Sql & "" & myDsArLot.Tables("Arreducelotno").Rows(j).Item("Lotquan") & ","
                                                Sql = Sql & "" & myDsArLot.Tables("Arreducelotno").Rows(j).Item("Lotprice") & ","
                                                Sql = Sql & "" & myDsArLot.Tables("Arreducelotno").Rows(j).Item("Lotsumprice") & ","
                                                Sql = Sql & "" & myDsArLot.Tables("Arreducelotno").Rows(j).Item("Lotcost") & ","
                                                Sql = Sql & "" & myDsArLot.Tables("Arreducelotno").Rows(j).Item("Lotsumcost") & ","
                                                Sql = Sql & "" & myDsArLot.Tables("Arreducelotno").Rows(j).Item("Lotreducemoney") & ","
                                                Sql = Sql & "" & myDsArLot.Tables("Arreducelotno").Rows(j).Item("Lotamount") & ")"
                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = Sql
                                                    .Connection = myConn
                                                    .Transaction = myTr
                                                    .ExecuteNonQuery()
                                                    .Parameters.Clear()
                                                End With
                                            End If
                                        Next
                                    End If
                                End If
                            End If
                            ivatSNLot = 0
                        End If
                    End If
                End If
                GridView.MoveNext()
            Next
            'บันทึกรายละเอียด Serial Number
            For b = 0 To myDataset.Tables("mySN").Rows.Count - 1
                If Trim(myDataset.Tables("mySN").Rows(b).Item("SN")).Length > 0 Then
                    Sql = "Insert Into ArreduceSN(Docno,Item,SN,SNLocation)"
                    Sql = Sql & " Values (" & SqlParam(TxtDocno.Text) & ","
                    Sql = Sql & "" & myDataset.Tables("mySN").Rows(b).Item("Item") & ","
                    Sql = Sql & SqlParam(myDataset.Tables("mySN").Rows(b).Item("SN")) & ","
                    Sql = Sql & SqlParam(myDataset.Tables("mySN").Rows(b).Item("SNLocation")) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                        .Parameters.Clear()
                    End With
                End If
            Next
            'บันทึกเงินสด
            If ComboSaletype.SelectedIndex = 0 Then
                Dim bCashhead As Boolean = False
                For i = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                    ' Rows are compared with TxtDocno as it stands now, which is the issued run
                    ' number when one was taken above.
                    If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(i).Item("Refdoc") Then
                        ' Cashhead is inserted once, for the first row whose Refdoc matches, so
                        ' its totals, comments and person come from that row. Each row whose
                        ' Refdoc matches adds one Cashdetail line.
                        If Not bCashhead Then
                            bCashhead = True
                            Sql = "Insert Into Cashhead (Srcdoc,Srcdes,Refdoc,Cashstatus,Transday,Roundcode,Machineno,Totalcashmoney,"
                            Sql = Sql & " Comments,Personcode,Personname,Usercode,BranchNo) "
                            Sql = Sql & "Values ('" & Me.Name & "',"
                            Sql = Sql & "'" & ShowFormText(Me.Text) & "',"
                            Sql = Sql & SqlParam(TxtDocno.Text) & ","
                            Sql = Sql & "'2',"
                            Sql = Sql & "'" & CheckDate(TxtDays.DateTime) & "',"
                            Sql = Sql & "'" & myRoundcode & "',"
                            Sql = Sql & "'" & myMachineNo & "',"
                            Sql = Sql & "" & myDsCash.Tables("View_cash").Rows(i).Item("Totalcashmoney") & ","
                            Sql = Sql & SqlParam(myDsCash.Tables("View_cash").Rows(i).Item("Comments")) & ","
                            Sql = Sql & SqlParam(myDsCash.Tables("View_cash").Rows(i).Item("Personcode")) & ","
                            Sql = Sql & SqlParam(myDsCash.Tables("View_cash").Rows(i).Item("Personname")) & ","
                            Sql = Sql & "'" & myUserCode & "',"
                            Sql = Sql & "'" & myBranchNo & "')"
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = Sql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                                .Parameters.Clear()
                            End With
                        End If
                        Sql = "Insert Into Cashdetail (Srcdoc,Refdoc,Item,Paytype,Part,Accnumber,Accdays,Cashmoney,Acccode)"
                        Sql = Sql & "Values ('" & Me.Name & "',"
                        Sql = Sql & SqlParam(TxtDocno.Text) & ","
                        Sql = Sql & "" & myDsCash.Tables("View_cash").Rows(i).Item("Item") & ","
                        Sql = Sql & SqlParam(myDsCash.Tables("View_cash").Rows(i).Item("Paytype")) & ","
                        Sql = Sql & SqlParam(myDsCash.Tables("View_cash").Rows(i).Item("Part")) & ","
                        Sql = Sql & SqlParam(myDsCash.Tables("View_cash").Rows(i).Item("Accnumber")) & ","
                        ' Accdays passes through CheckDate in the same way as the document dates,
                        ' and Cashmoney is appended to the text as it is.
                        Sql = Sql & "'" & CheckDate(myDsCash.Tables("View_cash").Rows(i).Item("Accdays")) & "',"
                        Sql = Sql & "" & myDsCash.Tables("View_cash").Rows(i).Item("Cashmoney") & ","
                        Sql = Sql & SqlParam(myDsCash.Tables("View_cash").Rows(i).Item("Acccode")) & ")"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = Sql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                            .Parameters.Clear()
                        End With
                    End If
                Next
            End If
            'บันทึกลูกหนี้การค้า
            If ComboSaletype.SelectedIndex = 1 Then
                Dim Totalmoney, Totalpayment, Totalreduce, Totaladd, Totalarcard As Decimal
                Totalmoney = 0
                Totalpayment = 0
                Totalreduce = 0
                Totaladd = 0
                Totalarcard = 0
                Sql = "Select * From Arcard Where Refdoc =" & SqlParam(TxtSaledoc.Text) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Sql
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                    .Parameters.Clear()
                End With
                mySqldr.Read()
                ' Only the first Arcard row is read; when there is none, all totals stay 0 and the
                ' Update below matches no row.
                If mySqldr.HasRows = True Then
                    Totalmoney = mySqldr.Item("Totalmoney")
                    Totalpayment = mySqldr.Item("Totalpayment")
                    Totalreduce = mySqldr.Item("Totalreduce")
                    Totaladd = mySqldr.Item("Totaladd")
                End If
                mySqldr.Close()
                ' Example: Totalmoney 1000, Totalpayment 300, Totalreduce 0, Totaladd 50 and
                ' TxtNewall 100 give Totalcredit 1000 - 300 - 100 + 50 = 650.
                Totalarcard = Totalmoney - Totalpayment - (Totalreduce + TxtNewall.Value) + Totaladd
                Sql = "Update Arcard Set "
                ' Totalreduce adds this note's TxtNewall value to the Totalreduce that was read
                ' before, matching the Totalcredit above.
                Sql = Sql & "Totalreduce =" & (Totalreduce + TxtNewall.Value) & ","
                Sql = Sql & "Totalcredit =" & Totalarcard & " "
                Sql = Sql & " Where Refdoc =" & SqlParam(TxtSaledoc.Text) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Sql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                    .Parameters.Clear()
                End With

            End If
            ' The log call takes the concrete provider types, so the shared objects are cast for
            ' each database; it runs on the open transaction with the flag "A".
            Select Case myDatabasetype
                Case 0 'ACCESS
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "A", "", DirectCast(myConn, OleDb.OleDbConnection), DirectCast(myCmd, OleDb.OleDbCommand), DirectCast(myTr, OleDb.OleDbTransaction))
                Case 1 'SQL-SERVER
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "A", "", DirectCast(myConn, SqlClient.SqlConnection), DirectCast(myCmd, SqlClient.SqlCommand), DirectCast(myTr, SqlClient.SqlTransaction))
                Case 2 'MySql
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "A", "", DirectCast(myConn, MySql.Data.MySqlClient.MySqlConnection), DirectCast(myCmd, MySql.Data.MySqlClient.MySqlCommand), DirectCast(myTr, MySql.Data.MySqlClient.MySqlTransaction))
            End Select
            ' myFormParameterStrD takes the Acccode of the Arcode row matching TxtArcode, or stays
            ' empty when no row is found or Acccode is null; AdditemFHD is called right after it
            ' is set.
            myFormParameterStrD = ""
            Sql = "Select * From Arcode Where Arcode=" & SqlParam(TxtArcode.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Acccode")) = False Then myFormParameterStrD = mySqldr.Item("Acccode")
            End If
            mySqldr.Close()
            AdditemFHD()
            ' UpdateStockTotal is handed myTr and called before Commit, after all stock cards for
            ' this document have been written.
            UpdateStockTotal(TxtDocno.Text, "RECALL", myTr)
            myTr.Commit()
            myConn.Close()
            ' LinkToAccount is reached only after Commit and after the connection is closed, so it
            ' runs only when the save succeeded.
            LinkToAccount()
            GridView.MoveFirst()
            ' With mChkrundoc back at "N", the next save keeps its typed number unless the run
            ' flag is set again.
            If myClearText = "Y" Then ClearText()
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                ' Rollback sits in its own Try because it can throw as well, for example when the
                ' connection has already failed; that error is ignored so the message above is the
                ' one the user sees.
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Finally runs on every path, including each Exit Sub inside Try, restoring the title
            ' through SetMode and closing the connection.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    Private Function SqlParam(ByVal Value As Object) As String
        Dim Cmd As IDbCommand = DirectCast(myCmd, IDbCommand)
        Dim P As IDbDataParameter = Cmd.CreateParameter()
        Dim S As String = ""
        If Not (Value Is Nothing OrElse IsDBNull(Value)) Then S = CStr(Value)
        P.ParameterName = "@p" & Cmd.Parameters.Count
        P.Value = S
        Cmd.Parameters.Add(P)
        If myDatabasetype = 0 Then Return "?"
        Return P.ParameterName
    End Function
    ''' <summary>
    ''' The value goes into the SQL text as its own string form rather than as a parameter. Example:
    ''' 3 gives "3", while Nothing or DBNull concatenate to an empty string and give "0".
    ''' </summary>
    Private Function SqlNumber(ByVal value As Object) As String
        ' An empty numeric cell is saved as 0, the column's default.
        If ("" & value).Length = 0 Then Return "0"
        Return "" & value
    End Function
End Class
