' Saves a new document from this form, with its lines, stock movements, serial and lot details and
' payment records, as one database transaction. AddData checks the required fields and asks for
' confirmation. It then opens a connection for the configured provider and may assign the next
' running document number. It rejects a number that already exists, writes the header and detail
' rows, posts Stcard movements per line type, and records cash or credit. Finally it writes the
' log, commits, and links to accounting. Every statement goes through the shared myConn, myCmd,
' myTr and mySqldr fields. AddSqlParam appends a parameter to myCmd and returns its placeholder,
' so each statement must clear the parameters first and add them in the order they appear in the
' SQL text.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class Frm_aradd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole save in one transaction and ends early, with a warning, when validation fails
    ''' before or during the writes. The connection is closed in Finally on every path, and
    ''' mChkrundoc is reset there to "N".
    ''' </summary>
    Private Sub AddData()
        ' These checks run before any connection is opened, so a refusal here leaves the database
        ' untouched.
        If mCanadd = "N" Then Return
        ' Trim makes a number of spaces count as empty. A number is required even when a running
        ' number will later replace the text.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' The sale document number is needed later: the credit branch finds its Arcard row by this
        ' value.
        If Trim(TxtSaledoc.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' Only exactly zero is rejected here; a negative net total passes this check.
        If TxtNewall.Value = 0 Then
            MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' With a Yes/No box the save goes on only on Yes.
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return
        ' A fresh connection and command of the provider matching myDatabasetype are made for each
        ' save: 0 gives OleDb, 1 gives SqlClient, 2 gives MySql. Any other value leaves myConn and
        ' myCmd as they were.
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
        Dim strsql As String
        ' vserrunno2 holds the highest Stcarditem last read from Stcard. il counts serial rows for
        ' the current grid line, and the iSN/jSN and iLot/jLot pairs index the serial and lot
        ' tables.
        Dim i, vrunno, vserrunno2, il, iSN, jSN, iLot, jLot As Integer
        ' These decimals carry the cost split for lines of SNtype "N": the net cost (Re_diff) and
        ' the cost per unit (vCostqan).
        Dim Re_diff, vCostqan, Sumcost2, Sumcost1 As Decimal
        strsql = ""
        Try
            With myConn
                ' An ADO.NET connection's ConnectionString cannot be changed while it is open, so
                ' an open connection is closed before the string is set again.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Every later command sets Transaction = myTr, because a command run on a connection
            ' with a pending transaction must be enlisted in it. A single Commit or Rollback then
            ' covers all writes below.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            '------------------------------เพิ่มข้อมูลเงินสด-----------------------------
            AddCash()
            ' A new number is generated only when both myRunDoc and mChkrundoc are "Y". Finally
            ' sets mChkrundoc back to "N", so each save needs it set again.
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    '------------------------------- Update running to table Docno------------------------------
                    myCmd.Parameters.Clear()
                    ' Locks the branch row first, so only one save at a time reads and bumps the run.
                    strsql = "Update Docno Set Aradddocrun=Aradddocrun Where BranchNo = " & AddSqlParam(myBranchNo)
                    ' The row count of this no-op update is not used; only its effect inside the
                    ' transaction matters.
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strsql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                    ' Parameters are cleared before each statement because AddSqlParam names new
                    ' ones from the current count, and leftovers would remain bound to the next
                    ' command.
                    myCmd.Parameters.Clear()
                    ' Reads the branch's Docno row after the update, inside the same transaction,
                    ' so the run value read is the one this save will bump.
                    strsql = "Select * From Docno Where BranchNo = " & AddSqlParam(myBranchNo)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strsql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    ' The single Read moves to the first row. HasRows reports whether the result
                    ' has any row at all.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If myWorkBranch = "Y" Then
                            ' With branch numbering the branch code and a dash go between prefix
                            ' and run. For example, prefix "AR", branch "01" and stored run 41
                            ' give "AR01-" followed by RunDigit(42).
                            TxtDocno.Text = Trim(mySqldr.Item("Aradddocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Aradddocrun") + 1)
                        Else
                            '-----------------------------------------------------------------------------------------
                            TxtDocno.Text = Trim(mySqldr.Item("Aradddocref")) & RunDigit(mySqldr.Item("Aradddocrun") + 1)
                            '------------------------------------------------------------------------------------------
                        End If
                        ' vrunno is the stored run plus one, the same value just used in the
                        ' document number, so the saved counter matches the number shown.
                        vrunno = mySqldr.Item("Aradddocrun")
                        vrunno = vrunno + 1
                        ' The reader is closed before the next command runs on the same
                        ' connection.
                        mySqldr.Close()
                        myCmd.Parameters.Clear()
                        ' Writes the bumped run back, so the next save in this branch starts from
                        ' it: a stored 41 becomes 42 here.
                        strsql = "Update Docno Set Aradddocrun=" & vrunno & " Where BranchNo = " & AddSqlParam(myBranchNo)
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strsql
                            .Connection = myConn
                            .Transaction = myTr
                            '-----------------------------------------------------------------------------------
                            .ExecuteNonQuery()
                            '------------------------------------------------------------------------------------
                        End With
                    End If
                    ' This also closes the reader when no Docno row was found, because the close
                    ' inside the branch did not run then.
                    mySqldr.Close()
                End If
            End If
            '------------------------------ เช็คเลขที่เอกสาร -----------------------------
            myCmd.Parameters.Clear()
            ' This checks the final number in TxtDocno, after any running number has been
            ' generated above.
            strsql = "Select * From  Araddhead Where Docno=" & AddSqlParam(TxtDocno.Text)
            ' An existing Araddhead row with this Docno stops the save before anything is written
            ' for the document.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strsql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' On a duplicate the method shows the warning, closes the connection and returns
                ' before any insert. Finally still runs.
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Return
            Else
                mySqldr.Close()
            End If
            '------------------------------------------------------------------------------------------------------------------
            myCmd.Parameters.Clear()
            ' The column list and the value lines below must stay in the same order, as each value
            ' is matched by position.
            strsql = "Insert Into Araddhead (Docno,Days,Times,Saledoc,Saleday,Taxdoc,Arcode,Artitle,Arname,Araddr1,Araddr2,"
            strsql &= " Aremail,Artel,Arfax,Arpricetype,Saletype,Taxtype,Taxrate,Reason,Comments,Totalamount,Totaltrade,"
            strsql &= " Totaltax,Totalall,Oldmoney,Newmoney,Newdiff,Newtax,Newall,Usercode,Artaxid,Arbranchcode,BranchNo,Totalnovat) "
            ' Text values go through AddSqlParam, so the placeholders are numbered in the order
            ' they appear in the statement text.
            strsql &= "Values (" & AddSqlParam(TxtDocno.Text) & ","
            ' Dates are written as quoted text returned by CheckDate, not as parameters, so they
            ' add no placeholder.
            strsql &= "'" & CheckDate(TxtDays.DateTime) & "',"
            strsql &= "" & AddSqlParam(TxtTimes.Text) & ","
            strsql &= "" & AddSqlParam(TxtSaledoc.Text) & ","
            strsql &= "'" & CheckDate(TxtSaleday.DateTime) & "',"
            strsql &= "" & AddSqlParam(TxtTaxdoc.Text) & ","
            strsql &= "" & AddSqlParam(TxtArcode.Text) & ","
            strsql &= "" & AddSqlParam(TxtArtitle.Text) & ","
            strsql &= "" & AddSqlParam(TxtArname.Text) & ","
            strsql &= "" & AddSqlParam(TxtAraddr1.Text) & ","
            strsql &= "" & AddSqlParam(TxtAraddr2.Text) & ","
            strsql &= "" & AddSqlParam(TxtAremail.Text) & ","
            strsql &= "" & AddSqlParam(TxtArtel.Text) & ","
            strsql &= "" & AddSqlParam(TxtArfax.Text) & ","
            ' Only the first character of each combo's text is stored, so the saved code is
            ' whatever leads the list item's text.
            strsql &= "" & AddSqlParam(Mid(ComboArpricetype.Text, 1, 1)) & ","
            strsql &= "" & AddSqlParam(Mid(ComboSaletype.Text, 1, 1)) & ","
            strsql &= "" & AddSqlParam(Mid(ComboTaxtype.Text, 1, 1)) & ","
            ' Numeric editor values are concatenated straight into the text. They add no parameter
            ' and do not shift the @p numbering.
            strsql &= "" & TxtTaxrate.Value & ","
            strsql &= "" & AddSqlParam(TxtReason.Text) & ","
            strsql &= "" & AddSqlParam(TxtComments.Text) & ","
            strsql &= "" & TxtTotalamount.Value & ","
            strsql &= "" & TxtTotaltrade.Value & ","
            strsql &= "" & TxtTotaltax.Value & ","
            strsql &= "" & TxtTotalall.Value & ","
            strsql &= "" & TxtOldmoney.Value & ","
            strsql &= "" & TxtNewmoney.Value & ","
            strsql &= "" & TxtNewdiff.Value & ","
            strsql &= "" & TxtNewtax.Value & ","
            strsql &= "" & TxtNewall.Value & ","
            ' The saving user's code is stored with the header; the same myUserCode is used for
            ' the Stcard and cash rows below.
            strsql &= "" & AddSqlParam(myUserCode) & ","
            strsql &= "" & AddSqlParam(LbArtaxid.Text) & ","
            strsql &= "" & AddSqlParam(Trim(LbArbranchcode.Text)) & ","
            strsql &= "" & AddSqlParam(myBranchNo) & ","
            ' The closing parenthesis ends the value list after the last of the header's columns.
            strsql &= "" & TxtTotalnovat.Value & ")"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strsql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            '------------------------------------------------------------------------------------------------
            GridView.MoveFirst()
            ' The loop index only counts rows. Each cell is read with GetFocusedRowCellValue from
            ' the row focused by MoveFirst and then MoveNext, so focus and index must advance
            ' together.
            For i = 0 To GridView.RowCount - 1
                ' Grid rows with a blank Stcode are skipped, but MoveNext below still runs for
                ' them.
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    myCmd.Parameters.Clear()
                    strsql = "Insert Into Aradddetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,"
                    strsql &= " Costtype,Stminus,SNtype,SNshow,Oldquan,Quan,Stquan,Price,Oldsumprice,Sumprice,Cost,Sumcost,"
                    strsql &= " Reduceitempercent,Reduceitemmoney,Amount,Freestatus,Freelink,Vatcalc)"
                    ' Each detail row is keyed by the document number and the grid's Item value.
                    strsql &= " Values (" & AddSqlParam(TxtDocno.Text) & ","
                    ' SqlNumber turns an empty numeric cell into 0, so the numeric columns never
                    ' receive empty text.
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Item")) & ","
                    strsql &= "" & AddSqlParam(GridView.GetFocusedRowCellValue("Stcode")) & ","
                    strsql &= "" & AddSqlParam(GridView.GetFocusedRowCellValue("Stdes")) & ","
                    strsql &= "" & AddSqlParam(GridView.GetFocusedRowCellValue("Stgroupcode")) & ","
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Stitem")) & ","
                    strsql &= "" & AddSqlParam(GridView.GetFocusedRowCellValue("Usecount")) & ","
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Stcut")) & ","
                    strsql &= "" & AddSqlParam(GridView.GetFocusedRowCellValue("Locationcode")) & ","
                    ' As for the header combos, only the first character of these grid texts is
                    ' stored.
                    strsql &= "" & AddSqlParam(Mid(GridView.GetFocusedRowCellValue("Cuttype"), 1, 1)) & ","
                    strsql &= "" & AddSqlParam(Mid(GridView.GetFocusedRowCellValue("Costtype"), 1, 1)) & ","
                    strsql &= "" & AddSqlParam(Mid(GridView.GetFocusedRowCellValue("Stminus"), 1, 1)) & ","
                    strsql &= "" & AddSqlParam(Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1)) & ","
                    strsql &= "" & AddSqlParam(Mid(GridView.GetFocusedRowCellValue("SNshow"), 1, 1)) & ","
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Oldquan")) & ","
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Quan")) & ","
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Stquan")) & ","
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Price")) & ","
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Oldsumprice")) & ","
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Sumprice")) & ","
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Sumcost")) & ","
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitempercent")) & ","
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitemmoney")) & ","
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Amount")) & ","
                    ' Freestatus 'N' and Freelink 0 are fixed for each detail row saved by this
                    ' method.
                    strsql &= "'N',"
                    strsql &= "0,"
                    strsql &= "" & AddSqlParam(GridView.GetFocusedRowCellValue("Vatcalc")) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strsql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                    '------------------------------------------------------------------------------------------------
                    vserrunno2 = 0
                    ' Stock card rows are written only when Quan is positive, Stcode is not "-"
                    ' and Cuttype is "Y". The SNtype value "Y", "N" or "F" then picks serial,
                    ' plain or lot handling.
                    If GridView.GetFocusedRowCellValue("Quan") > 0 Then
                        If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then
                            il = 0
                            If GridView.GetFocusedRowCellValue("Cuttype") = "Y" Then
                                If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                                    ' Counts the serial rows in mySN that belong to this grid line
                                    ' by matching Item.
                                    For iSN = 0 To myDataset.Tables("mySN").Rows.Count - 1
                                        If GridView.GetFocusedRowCellValue("Item") = myDataset.Tables("mySN").Rows(iSN).Item("Item") Then
                                            il = il + 1
                                        End If
                                    Next
                                    ' A serialised line with no serials stops the save with a
                                    ' warning. Commit is never reached on this path, and Finally
                                    ' closes the connection.
                                    If il = 0 Then
                                        MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Return
                                    End If
                                    If myDataset.Tables("mySN").Rows.Count > 0 Then
                                        For jSN = 0 To myDataset.Tables("mySN").Rows.Count - 1
                                            ' One outgoing Stcard row and one status update are
                                            ' written for each serial of this line.
                                            If GridView.GetFocusedRowCellValue("Item") = myDataset.Tables("mySN").Rows(jSN).Item("Item") Then
                                                '--------------------------------------find maxitem---------------------------------------
                                                myCmd.Parameters.Clear()
                                                ' The highest Stcarditem is read again before each
                                                ' insert. Because the query runs inside this
                                                ' transaction it sees the rows just added, so
                                                ' successive inserts get 121, then 122, when the
                                                ' table started at 120.
                                                strsql = "Select Max(Stcarditem) As Maxitem From Stcard "
                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = strsql
                                                    .Connection = myConn
                                                    .Transaction = myTr
                                                    mySqldr = .ExecuteReader
                                                End With
                                                mySqldr.Read()
                                                ' Max over an empty table still returns one row
                                                ' holding NULL, so HasRows is true and the IsDBNull
                                                ' guard keeps vserrunno2 at 0.
                                                If mySqldr.HasRows = True Then
                                                    If Not IsDBNull(mySqldr.Item("Maxitem")) Then
                                                        vserrunno2 = mySqldr.Item("Maxitem")
                                                    End If
                                                End If
                                                mySqldr.Close()
                                                '--------------------------------------end maxitem-------------------------------------------
                                                '------------------------------------------Save SN ผูก----------------------------------------
                                                myCmd.Parameters.Clear()
                                                ' Writes an outgoing serial movement. The Instock,
                                                ' Incost and Insumcost columns are zero, Outseries
                                                ' holds the serial, Refstcarditem points to the
                                                ' serial's own incoming row, and Outstock is one
                                                ' unit.
                                                strsql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                                strsql &= " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode)"
                                                ' The & operator binds more loosely than +, so
                                                ' vserrunno2 + 1 is added as a number before it is
                                                ' joined: 120 becomes "121".
                                                strsql &= " Values (" & vserrunno2 + 1 & ","
                                                strsql &= "" & AddSqlParam(GridView.GetFocusedRowCellValue("Stcode")) & ","
                                                ' The location comes from the serial row, not from
                                                ' the grid line, so each serial leaves from where it
                                                ' was recorded.
                                                strsql &= "" & AddSqlParam(myDataset.Tables("mySN").Rows(jSN).Item("SNLocation")) & ","
                                                strsql &= "'" & CheckDate(TxtDays.DateTime) & "',"
                                                strsql &= "" & AddSqlParam(TxtTimes.Text) & ","
                                                ' The form's Name is written as the source document,
                                                ' and the form caption text, through ShowFormText,
                                                ' goes into Part.
                                                strsql &= "'" & Me.Name & "',"
                                                strsql &= "" & AddSqlParam(TxtDocno.Text) & ","
                                                strsql &= "'" & ShowFormText(Text) & "',"
                                                strsql &= "'',"
                                                strsql &= "'',"
                                                strsql &= "0.0,"
                                                strsql &= "0.0,"
                                                strsql &= "0.0,"
                                                strsql &= "" & AddSqlParam(myDataset.Tables("mySN").Rows(jSN).Item("SN")) & ","
                                                ' The referenced Stcarditem is joined unquoted, as a
                                                ' number taken from the serial row.
                                                strsql &= "" & myDataset.Tables("mySN").Rows(jSN).Item("Stcarditem") & ","
                                                strsql &= "1.0,"
                                                ' Outcost and Outsumcost both take the line's Cost,
                                                ' since each row moves a single unit.
                                                strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                                                strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                                                strsql &= "" & AddSqlParam(myUserCode) & ")"
                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = strsql
                                                    .Connection = myConn
                                                    .Transaction = myTr
                                                    .ExecuteNonQuery()
                                                End With
                                                '----------------------------------Update Outgoing-------------------------------------
                                                myCmd.Parameters.Clear()
                                                ' Marks the serial's incoming row as no longer in
                                                ' stock. It matches Stcode, Inseries equal to the
                                                ' serial and that row's Stcarditem. The outgoing row
                                                ' just inserted has an empty Inseries, so it is not
                                                ' touched.
                                                strsql = "Update Stcard Set SNstatus='N' Where Stcode =" & AddSqlParam(GridView.GetFocusedRowCellValue("Stcode")) & " "
                                                strsql &= " And Inseries =" & AddSqlParam(myDataset.Tables("mySN").Rows(jSN).Item("SN")) & " And Stcarditem=" & myDataset.Tables("mySN").Rows(jSN).Item("Stcarditem")
                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = strsql
                                                    .Connection = myConn
                                                    .Transaction = myTr
                                                    .ExecuteNonQuery()
                                                End With
                                            End If
                                        Next
                                    End If
                                Else
                                    ' A line without serials or lots gets a single outgoing row
                                    ' for the whole quantity.
                                    If GridView.GetFocusedRowCellValue("SNtype") = "N" Then
                                        '--------------------------------------find maxitem---------------------------------------
                                        myCmd.Parameters.Clear()
                                        strsql = "Select Max(Stcarditem) As Maxitem From Stcard "
                                        With myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = strsql
                                            .Connection = myConn
                                            .Transaction = myTr
                                            mySqldr = .ExecuteReader
                                        End With
                                        mySqldr.Read()
                                        If mySqldr.HasRows = True Then
                                            If Not IsDBNull(mySqldr.Item("Maxitem")) Then
                                                vserrunno2 = mySqldr.Item("Maxitem")
                                            End If
                                        End If
                                        mySqldr.Close()
                                        '--------------------------------------end maxitem-------------------------------------------
                                        Sumcost2 = GridView.GetFocusedRowCellValue("Reduceitemmoney")
                                        Sumcost1 = GridView.GetFocusedRowCellValue("Sumcost")
                                        Re_diff = Sumcost1 - Sumcost2
                                        ' A zero Stquan makes this division fail with an
                                        ' exception, which reaches Catch and rolls the transaction
                                        ' back.
                                        vCostqan = Re_diff / GridView.GetFocusedRowCellValue("Stquan")
                                        '------------------------------------------------------------------------------------------------------
                                        myCmd.Parameters.Clear()
                                        strsql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                        strsql &= " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode)"
                                        strsql &= " Values (" & vserrunno2 + 1 & ","
                                        strsql &= "" & AddSqlParam(GridView.GetFocusedRowCellValue("Stcode")) & ","
                                        ' The location comes from the grid line here, unlike the
                                        ' serial and lot branches, which use the serial or lot
                                        ' row.
                                        strsql &= "" & AddSqlParam(GridView.GetFocusedRowCellValue("Locationcode")) & ","
                                        strsql &= "'" & CheckDate(TxtDays.DateTime) & "',"
                                        strsql &= "" & AddSqlParam(TxtTimes.Text) & ","
                                        strsql &= "'" & Me.Name & "',"
                                        strsql &= "" & AddSqlParam(TxtDocno.Text) & ","
                                        strsql &= "'" & ShowFormText(Text) & "',"
                                        strsql &= "'',"
                                        strsql &= "'',"
                                        strsql &= "0.0,"
                                        strsql &= "0.0,"
                                        strsql &= "0.0,"
                                        strsql &= "'',"
                                        strsql &= "0.0,"
                                        ' Outstock is the line's Stquan, Outcost is the per-unit
                                        ' cost and Outsumcost is the net total computed above.
                                        strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Stquan")) & ","
                                        strsql &= "" & vCostqan & ","
                                        strsql &= "" & Re_diff & ","
                                        strsql &= "" & AddSqlParam(myUserCode) & ")"
                                        With myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = strsql
                                            .Connection = myConn
                                            .Transaction = myTr
                                            .ExecuteNonQuery()
                                        End With
                                    Else
                                        ' Lot lines must be fully covered by the lot rows entered
                                        ' for this Item before anything is written for them.
                                        If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
                                            ' Both totals are local to this line, so lots of other
                                            ' lines do not count.
                                            Dim vlotcount As Integer = 0
                                            Dim vlotremain As Decimal = 0.0
                                            ' Sums the quantities of the lot rows whose Item
                                            ' matches this grid line and counts them.
                                            For iLot = 0 To myDsArLot.Tables("Araddlotno").Rows.Count - 1
                                                If GridView.GetFocusedRowCellValue("Item") = myDsArLot.Tables("Araddlotno").Rows(iLot).Item("Item") Then
                                                    vlotcount = vlotcount + 1
                                                    vlotremain = vlotremain + myDsArLot.Tables("Araddlotno").Rows(iLot).Item("Lotquan")
                                                End If
                                            Next
                                            ' A lot line with no lot rows stops the save with a
                                            ' warning, and commit is not reached.
                                            If vlotcount = 0 Then
                                                MessageBox.Show(mWarningMsg9, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                Return
                                            End If
                                            ' The lot quantities must add up exactly to the line
                                            ' quantity. For example, lots of 4 and 6 against Quan
                                            ' 12 put 10 into the grid's Quan, warn, and stop, so
                                            ' the user can review and save again.
                                            If vlotremain <> GridView.GetFocusedRowCellValue("Quan") Then
                                                MessageBox.Show(mWarningMsg12, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), vlotremain)
                                                Return
                                            End If
                                            If myDsArLot.Tables("Araddlotno").Rows.Count > 0 Then
                                                For jLot = 0 To myDsArLot.Tables("Araddlotno").Rows.Count - 1
                                                    ' For each lot of this line: read the next
                                                    ' Stcarditem, check the lot's stock, write the
                                                    ' outgoing row, update the lot's balance and store
                                                    ' the lot detail.
                                                    If GridView.GetFocusedRowCellValue("Item") = myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Item") Then
                                                        '--------------------------------------find maxitem---------------------------------------
                                                        myCmd.Parameters.Clear()
                                                        ' Same maximum lookup as in the serial branch; here
                                                        ' the result is incremented in a separate step
                                                        ' below.
                                                        strsql = "Select Max(Stcarditem) As Maxitem From Stcard "
                                                        With myCmd
                                                            .CommandType = CommandType.Text
                                                            .CommandText = strsql
                                                            .Connection = myConn
                                                            .Transaction = myTr
                                                            mySqldr = .ExecuteReader
                                                        End With
                                                        mySqldr.Read()
                                                        If mySqldr.HasRows = True Then
                                                            If Not IsDBNull(mySqldr.Item("Maxitem")) Then
                                                                vserrunno2 = mySqldr.Item("Maxitem")
                                                            End If
                                                        End If
                                                        mySqldr.Close()
                                                        '--------------------------------------end maxitem-------------------------------------------
                                                        '------------------------------------------Start Save Lot ผูก ----------------------------------------
                                                        Dim vlordremain As Decimal = 0.0
                                                        myCmd.Parameters.Clear()
                                                        ' Reads the remaining quantity of the lot's incoming
                                                        ' row, found by Stcode and Inseries equal to the lot
                                                        ' number. Only the first matching row is read.
                                                        strsql = "Select Lotremain From Stcard  "
                                                        strsql &= "  Where Stcode =" & AddSqlParam(GridView.GetFocusedRowCellValue("Stcode")) & " "
                                                        strsql &= " And Inseries =" & AddSqlParam(myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Lotno")) & " "
                                                        With myCmd
                                                            .CommandType = CommandType.Text
                                                            .CommandText = strsql
                                                            .Connection = myConn
                                                            .Transaction = myTr
                                                            mySqldr = .ExecuteReader
                                                        End With
                                                        mySqldr.Read()
                                                        ' When no row is found, or Lotremain is NULL,
                                                        ' vlordremain stays 0, so any positive lot quantity
                                                        ' fails the check below.
                                                        If mySqldr.HasRows = True Then
                                                            If Not IsDBNull(mySqldr.Item("Lotremain")) Then
                                                                vlordremain = mySqldr.Item("Lotremain")
                                                            End If
                                                        End If
                                                        mySqldr.Close()
                                                        '---------------------------------------- End Check Lotremain Bylord ------------------------------
                                                        If vlordremain - myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Lotquan") < 0 Then
                                                            MessageBox.Show(mWarningMsg11 & " Lot: " & myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Lotno"), "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                            Return
                                                        Else
                                                            '---------------------------------------- Insert Input Lot --------------------------------------
                                                            vserrunno2 = vserrunno2 + 1
                                                            myCmd.Parameters.Clear()
                                                            ' The outgoing lot row carries its own Lotremain of
                                                            ' zero. Its Refstcarditem is 0 and Outseries holds
                                                            ' the lot number.
                                                            strsql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                                            strsql &= " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                                            strsql &= " Values (" & vserrunno2 & ","
                                                            strsql &= "" & AddSqlParam(GridView.GetFocusedRowCellValue("Stcode")) & ","
                                                            strsql &= "" & AddSqlParam(myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Lotlocation")) & ","
                                                            strsql &= "'" & CheckDate(TxtDays.DateTime) & "',"
                                                            strsql &= "" & AddSqlParam(TxtTimes.Text) & ","
                                                            strsql &= "'" & Me.Name & "',"
                                                            strsql &= "" & AddSqlParam(TxtDocno.Text) & ","
                                                            strsql &= "'" & ShowFormText(Text) & "',"
                                                            strsql &= "'',"
                                                            strsql &= "'',"
                                                            strsql &= "0.0,"
                                                            strsql &= "0.0,"
                                                            strsql &= "0.0,"
                                                            strsql &= "" & AddSqlParam(myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Lotno")) & ","
                                                            strsql &= "" & 0 & ","
                                                            ' Outstock, Outcost and Outsumcost come from the lot
                                                            ' row's quantity, unit cost and total cost.
                                                            strsql &= "" & myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Lotquan") & ","
                                                            strsql &= "" & myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Lotcost") & ","
                                                            strsql &= "" & myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Lotsumcost") & ","
                                                            strsql &= "" & AddSqlParam(myUserCode) & ","
                                                            strsql &= "0.0)"
                                                            With myCmd
                                                                .CommandType = CommandType.Text
                                                                .CommandText = strsql
                                                                .Connection = myConn
                                                                .Transaction = myTr
                                                                .ExecuteNonQuery()
                                                            End With
                                                            '----------------------------------End insert stcard--------------------------------
                                                            If (vlordremain - myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Lotquan") = 0.0) Then
                                                                '------------------------------Start update stcard receivemore------------------------------
                                                                myCmd.Parameters.Clear()
                                                                ' A lot used up exactly gets Lotremain 0 and
                                                                ' SNstatus 'N'. InvariantCulture makes the decimal
                                                                ' point a dot whatever the machine's culture.
                                                                strsql = "Update Stcard Set Lotremain=" & CDec(vlordremain - myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " ,"
                                                                strsql &= "SNstatus='N' "
                                                                strsql &= " Where Stcode =" & AddSqlParam(GridView.GetFocusedRowCellValue("Stcode")) & " "
                                                                strsql &= " And Inseries =" & AddSqlParam(myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Lotno")) & " "
                                                                With myCmd
                                                                    .CommandType = CommandType.Text
                                                                    .CommandText = strsql
                                                                    .Connection = myConn
                                                                    .Transaction = myTr
                                                                    '-----------------------------------------------------------------------------------
                                                                    .ExecuteNonQuery()
                                                                    '------------------------------------------------------------------------------------
                                                                End With
                                                                '------------------------------End update stcard -------------------------------------
                                                            Else
                                                                '------------------------------Start update stcard receivemore------------------------------
                                                                myCmd.Parameters.Clear()
                                                                ' A lot with stock left keeps SNstatus 'Y' and the
                                                                ' reduced balance. For example, remain 10 less
                                                                ' Lotquan 4 stores 6.
                                                                strsql = "Update Stcard Set Lotremain=" & CDec(vlordremain - myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
                                                                strsql &= "SNstatus='Y' "
                                                                strsql &= "  Where Stcode =" & AddSqlParam(GridView.GetFocusedRowCellValue("Stcode")) & " "
                                                                strsql &= " And Inseries =" & AddSqlParam(myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Lotno")) & " "
                                                                With myCmd
                                                                    .CommandType = CommandType.Text
                                                                    .CommandText = strsql
                                                                    .Connection = myConn
                                                                    .Transaction = myTr
                                                                    '-----------------------------------------------------------------------------------
                                                                    .ExecuteNonQuery()
                                                                    '------------------------------------------------------------------------------------
                                                                End With
                                                            End If
                                                            '----------------------------------End Update  Outgoing Lot---------------------------
                                                            myCmd.Parameters.Clear()
                                                            ' Stores the lot row against the saved document
                                                            ' number, copying its quantity, price, cost,
                                                            ' discount and amount.
                                                            strsql = "Insert Into Araddlotno(Docno,Item,Stcode,Lotno,Lotlocation,Lotquan,Lotprice,Lotsumprice,Lotcost,Lotsumcost,Lotreducemoney,Lotamount) "
                                                            strsql &= " Values (" & AddSqlParam(TxtDocno.Text) & ","
                                                            strsql &= "" & myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Item") & ","
                                                            strsql &= "" & AddSqlParam(myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Stcode")) & ","
                                                            strsql &= "" & AddSqlParam(myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Lotno")) & ","
                                                            strsql &= "" & AddSqlParam(myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Lotlocation")) & ","
                                                            strsql &= "" & myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Lotquan") & ","
                                                            strsql &= "" & myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Lotprice") & ","
                                                            strsql &= "" & myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Lotsumprice") & ","
                                                            strsql &= "" & myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Lotcost") & ","
                                                            strsql &= "" & myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Lotsumcost") & ","
                                                            strsql &= "" & myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Lotreducemoney") & ","
                                                            strsql &= "" & myDsArLot.Tables("Araddlotno").Rows(jLot).Item("Lotamount") & ")"
                                                            With myCmd
                                                                .CommandType = CommandType.Text
                                                                .CommandText = strsql
                                                                .Connection = myConn
                                                                .Transaction = myTr
                                                                .ExecuteNonQuery()
                                                            End With
                                                            '----------------------------------End insert lot--------------------------------------
                                                        End If
                                                    End If
                                                Next
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            ' Clears the serial count once a line's stock handling is done.
                            il = 0
                        End If
                    End If
                End If
                ' Advances focus to the next grid row for the next pass of the loop, including
                ' rows skipped above.
                GridView.MoveNext()
            Next
            '--------------------------------------------------------------------------------
            For i = 0 To myDataset.Tables("mySN").Rows.Count - 1
                ' Trim means a serial made only of spaces is not stored.
                If Trim(myDataset.Tables("mySN").Rows(i).Item("SN")).Length > 0 Then
                    myCmd.Parameters.Clear()
                    strsql = "Insert Into AraddSN(Docno,Item,SN,SNLocation,Stcarditem) "
                    strsql = strsql & " Values (" & AddSqlParam(TxtDocno.Text) & ","
                    strsql = strsql & "" & myDataset.Tables("mySN").Rows(i).Item("Item") & ","
                    strsql = strsql & "" & AddSqlParam(myDataset.Tables("mySN").Rows(i).Item("SN")) & ","
                    strsql = strsql & "" & AddSqlParam(myDataset.Tables("mySN").Rows(i).Item("SNLocation")) & ","
                    ' Stcarditem is written unquoted, so the serial row must hold a number there.
                    strsql = strsql & "" & myDataset.Tables("mySN").Rows(i).Item("Stcarditem") & ") "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strsql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
            Next
            '--------------------------------------------------------------------------------
            If ComboSaletype.SelectedIndex = 0 Then
                ' Guards the header so that several matching cash rows produce one Cashhead.
                Dim bCashhead As Boolean = False
                For ix As Integer = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                    ' Rows of View_cash for other documents are passed over.
                    If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(ix).Item("Refdoc") Then
                        ' The cash header is written once per save, for the first row that
                        ' matches this document.
                        If Not bCashhead Then
                            bCashhead = True
                            myCmd.Parameters.Clear()
                            strsql = "Insert Into Cashhead (Srcdoc,Srcdes,Refdoc,Cashstatus,Transday,Roundcode,Machineno,Totalcashmoney,"
                            strsql &= " Comments,Personcode,Personname,Usercode,BranchNo) "
                            strsql = strsql & "Values ('" & Me.Name & "',"
                            strsql = strsql & "'" & ShowFormText(Text) & "',"
                            strsql = strsql & "" & AddSqlParam(TxtDocno.Text) & ","
                            ' Cashstatus is fixed at '1' for cash written by this form.
                            strsql = strsql & "'1',"
                            strsql = strsql & "'" & CheckDate(TxtDays.DateTime) & "',"
                            ' The round code and machine number are taken from myRoundcode and
                            ' myMachineNo.
                            strsql = strsql & "" & AddSqlParam(myRoundcode) & ","
                            strsql = strsql & "" & AddSqlParam(myMachineNo) & ","
                            ' The header total comes from the first matching cash row.
                            strsql = strsql & "" & myDsCash.Tables("View_cash").Rows(ix).Item("Totalcashmoney") & ","
                            strsql = strsql & "" & AddSqlParam(myDsCash.Tables("View_cash").Rows(ix).Item("Comments")) & ","
                            strsql = strsql & "" & AddSqlParam(myDsCash.Tables("View_cash").Rows(ix).Item("Personcode")) & ","
                            strsql = strsql & "" & AddSqlParam(myDsCash.Tables("View_cash").Rows(ix).Item("Personname")) & ","
                            strsql = strsql & "" & AddSqlParam(myUserCode) & ","
                            strsql = strsql & "" & AddSqlParam(myBranchNo) & ")"
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = strsql
                                .Connection = myConn
                                .Transaction = myTr
                                '--------------------------------------------------------------------
                                .ExecuteNonQuery()
                                '------------------------------------------------------------------
                            End With
                        End If
                        myCmd.Parameters.Clear()
                        ' One detail row per matching cash row, keyed by the form name, the
                        ' document number and the row's Item.
                        strsql = "Insert Into Cashdetail (Srcdoc,Refdoc,Item,Paytype,Part,Accnumber,Accdays,Cashmoney,Acccode)"
                        strsql = strsql & "Values ('" & Me.Name & "',"
                        strsql = strsql & "" & AddSqlParam(TxtDocno.Text) & ","
                        strsql = strsql & "" & myDsCash.Tables("View_cash").Rows(ix).Item("Item") & ","
                        strsql = strsql & "" & AddSqlParam(myDsCash.Tables("View_cash").Rows(ix).Item("Paytype")) & ","
                        strsql = strsql & "" & AddSqlParam(myDsCash.Tables("View_cash").Rows(ix).Item("Part")) & ","
                        strsql = strsql & "" & AddSqlParam(myDsCash.Tables("View_cash").Rows(ix).Item("Accnumber")) & ","
                        ' The account date is passed through CheckDate and quoted, like the other
                        ' dates.
                        strsql = strsql & "'" & CheckDate(myDsCash.Tables("View_cash").Rows(ix).Item("Accdays")) & "',"
                        strsql = strsql & "" & myDsCash.Tables("View_cash").Rows(ix).Item("Cashmoney") & ","
                        strsql = strsql & "" & AddSqlParam(myDsCash.Tables("View_cash").Rows(ix).Item("Acccode")) & ")"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strsql
                            .Connection = myConn
                            .Transaction = myTr
                            '--------------------------------------------------------------------
                            .ExecuteNonQuery()
                            '------------------------------------------------------------------
                        End With
                    End If
                Next
            End If
            '--------------------------------------------------------------------------------
            If ComboSaletype.SelectedIndex = 1 Then
                ' Sale type index 1 adds this document's net total to the credit account of the
                ' original sale.
                Dim vMoney As Decimal = 0.0
                Dim vpayment As Decimal = 0.0
                Dim vreduce As Decimal = 0.0
                Dim vadd As Decimal = 0.0
                Dim vcredit As Decimal = 0.0
                myCmd.Parameters.Clear()
                ' The Arcard row is found by the sale document number entered on the form.
                strsql = "Select * From Arcard Where Refdoc =" & AddSqlParam(TxtSaledoc.Text) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strsql
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                ' With no Arcard row the four totals stay 0, so vcredit equals the net total and
                ' the update below changes nothing.
                If mySqldr.HasRows = True Then
                    ' For example, Totalmoney 1000, Totalpayment 300, Totalreduce 100, Totaladd 50
                    ' and Newall 200 give a new credit of 1000 - 300 - 100 + 250 = 850.
                    vMoney = mySqldr.Item("Totalmoney")
                    vpayment = mySqldr.Item("Totalpayment")
                    vreduce = mySqldr.Item("Totalreduce")
                    vadd = mySqldr.Item("Totaladd")
                End If
                mySqldr.Close()
                '----------------------------------------------------------------------------------------------
                vcredit = vMoney - vpayment - vreduce + (vadd + TxtNewall.Value)
                '-----------------------------------------------------------------------------------------------
                myCmd.Parameters.Clear()
                strsql = "Update Arcard Set "
                ' Totaladd receives the previous added total plus this document's net total.
                strsql = strsql & "Totaladd =" & (vadd + TxtNewall.Value) & ","
                ' Totalcredit is rewritten from the values read in this transaction, not computed
                ' in SQL.
                strsql = strsql & "Totalcredit =" & vcredit & " "
                strsql = strsql & " Where Refdoc =" & AddSqlParam(TxtSaledoc.Text) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strsql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If
            '--------------------------------------------------------------------------------
            myCmd.Parameters.Clear()
            ' Writes an "A" log entry through the helper for the current provider, inside the same
            ' transaction.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
            End Select
            '-------------------------------------------------------------------------------
            myFormParameterStrD = ""
            ' myFormParameterStrD is set to empty first, so a customer without an Acccode, or with
            ' no Arcode row, leaves it empty.
            myCmd.Parameters.Clear()
            strsql = "Select * From Arcode Where Arcode=" & AddSqlParam(TxtArcode.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strsql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' The customer's account code is kept in myFormParameterStrD after the save.
                If IsDBNull(mySqldr.Item("Acccode")) = False Then myFormParameterStrD = mySqldr.Item("Acccode")
            End If
            mySqldr.Close()
            '-------------------------------------------------------------------------------------------
            myCmd.Parameters.Clear()
            ' Both calls run before Commit, so a failure in them is caught and rolls back the
            ' whole document.
            AdditemFHD()
            UpdateStockTotal(TxtDocno.Text, "CUT", myTr)
            ' Commit makes every insert and update above permanent together.
            myTr.Commit()
            ' The connection is closed before LinkToAccount and ClearText run.
            myConn.Close()
            '********************************************************************************************
            LinkToAccount()
            '********************************************************************************************
            GridView.MoveFirst()
            ' The form is cleared after a successful save only when myClearText is "Y".
            If myClearText = "Y" Then ClearText()
        Catch ex As Exception
            ' The rollback runs before the message is shown, so the transaction is ended before the
            ' dialog opens.
            ' The rollback is guarded because the transaction may already have been committed or
            ' ended when the error arrives.
            Try
                myTr.Rollback()
            Catch
            End Try
            ' The provider's error text is appended to mErrorMsg so the user sees the cause.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' mChkrundoc returns to "N" on every exit, including the early returns, so the next
            ' save does not generate a running number unless it is set again.
            mChkrundoc = "N"
            ' The form caption is reset through SetMode with mFormtext and "Add".
            Text = SetMode(mFormtext, "Add")
            ' Runs even after the close in the success path and on early returns, so the
            ' connection is closed on every exit.
            myConn.Close()
        End Try
    End Sub

    Private Function AddSqlParam(ByVal value As Object) As String
        Dim p As IDbDataParameter = myCmd.CreateParameter()
        p.ParameterName = "@p" & myCmd.Parameters.Count
        p.Value = Convert.ToString(value)
        myCmd.Parameters.Add(p)
        If myDatabasetype = 0 Then Return "?"
        Return p.ParameterName
    End Function
    Private Function SqlNumber(ByVal value As Object) As String
        ' An empty numeric cell is saved as 0, the column's default.
        If ("" & value).Length = 0 Then Return "0"
        ' Any other value is returned as its own text, for example 12.5 gives "12.5". Nothing
        ' gives an empty string above and so becomes "0".
        Return "" & value
    End Function
End Class
