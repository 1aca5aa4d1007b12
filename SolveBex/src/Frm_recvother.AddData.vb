Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks

Partial Public Class Frm_recvother
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' AddData saves the form as a new document within one transaction. It checks the header and
    ''' the grid, takes a document number from the Docno table when running numbers are on, and
    ''' writes the head row. For each line it writes a detail row and the stock-card rows its cut
    ''' and serial or lot settings call for. It then writes the serial rows, the stock totals and
    ''' the log before committing. An exception rolls everything back.
    ''' </summary>
    Private Sub AddData()
        ' A setting of "N" in mCanadd blocks adding without showing any message.
        If mCanadd = "N" Then Exit Sub
        ' The number box must hold text even when running numbers are on, because this check runs
        ' before the number is generated and replaces the text.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' chkv counts blank Stcode rows from the top and drops back to 0 at the first row that has
        ' a code. The warning therefore fires only when no row has a stock code. For example, rows
        ' "", "", "A01" give chkv 0 and the save goes on, while "", "" give chkv 2.
        Dim chkv As Integer = 0
        GridView.MoveFirst()
        For i As Integer = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("Stcode") = "" Then
                chkv = chkv + 1
            Else
                chkv = 0
                Exit For
            End If
            GridView.MoveNext()
        Next
        ' The scan leaves focus on the first row, so the grid is at its start again before
        ' anything is written.
        GridView.MoveFirst()
        If chkv > 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' An empty grid gets through the scan with chkv 0, so it is caught here with the same
        ' warning.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Answering No ends the save before any connection is opened.
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Each save builds a fresh connection and command of the configured provider type. Every
        ' statement below runs on this pair and on myTr.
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

        Dim mySql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Every write below shares this transaction. The document, its stock cards, the run
            ' counter and the log are all kept together on Commit, or all undone by the Rollback
            ' in Catch.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' A number is generated only when both myRunDoc and mChkrundoc are "Y". Otherwise the
            ' number typed in TxtDocno is used as it is.
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    ' Locks the branch row first, so only one save at a time reads and bumps the run.
                    mySql = "Update Docno Set Recvotherdocrun=Recvotherdocrun Where BranchNo = " & If(myDatabasetype = 0, "?", "@BranchNo")
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.AddWithValue("@BranchNo", myBranchNo)
                        .ExecuteNonQuery()
                        ' Clearing the parameters here means the later statements, which carry
                        ' their values in the SQL text, run on the shared command with no leftover
                        ' parameters.
                        .Parameters.Clear()
                    End With
                    ' The counter row is read after the locking update and inside the same
                    ' transaction, so the read and the increment below act on the locked row.
                    mySql = "Select * From Docno Where BranchNo = '" & myBranchNo & "'"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    ' If the branch has no Docno row, nothing is generated and the typed number is
                    ' kept.
                    If mySqldr.HasRows = True Then
                        ' The number is the prefix, then the branch and "-" when myWorkBranch is
                        ' "Y", then RunDigit of the stored run plus one. For example, prefix "RO",
                        ' branch "01" and run 41 give "RO01-" followed by RunDigit(42).
                        If myWorkBranch = "Y" Then
                            TxtDocno.Text = Trim(mySqldr.Item("Recvotherdocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Recvotherdocrun") + 1)
                        Else
                            TxtDocno.Text = Trim(mySqldr.Item("Recvotherdocref")) & RunDigit(mySqldr.Item("Recvotherdocrun") + 1)
                        End If
                        ' The run is written back as run plus one in the same transaction, so a
                        ' rollback also restores the counter.
                        Dim Run As Integer = mySqldr.Item("Recvotherdocrun")
                        Run = Run + 1
                        mySqldr.Close()
                        mySql = "Update Docno Set Recvotherdocrun=" & Run & " Where BranchNo = '" & myBranchNo & "'"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySql

                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    ' This closes the reader on the path where no branch row was found, because
                    ' the reader is only closed earlier when a row exists.
                    mySqldr.Close()
                End If
            End If
            ' The duplicate check runs after numbering, so it tests the final number, whether
            ' typed or generated. If it finds a duplicate, the save ends here and Finally still
            ' resets the caption.
            mySql = "Select * From  Recvotherhead Where Docno='" & Replace(TxtDocno.Text, "'", "''") & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            '****************** Master ******************************
            mySql = "Insert Into Recvotherhead (Docno,Refdoc,Days,Times,Personcode,Personname,Projectcode,"
            mySql &= "Opencode,Opendes,Totalall,Comments,Usercode,BranchNo) "
            ' Text values are written inside single quotes with any embedded quote doubled, so
            ' O'Neil becomes O''Neil. Numbers are added as text by VB's own conversion, and the
            ' date is whatever CheckDate returns for TxtDays.
            mySql &= "Values ('" & Replace(TxtDocno.Text, "'", "''") & "',"
            mySql &= "'" & Replace(TxtRefdoc.Text, "'", "''") & "',"
            mySql &= "'" & CheckDate(TxtDays.DateTime) & "',"
            mySql &= "'" & Replace(TxtTimes.Text, "'", "''") & "',"
            mySql &= "'" & Replace(TxtPersoncode.Text, "'", "''") & "',"
            mySql &= "'" & Replace(TxtPersonname.Text, "'", "''") & "',"
            mySql &= "'" & Replace(TxtProjectcode.Text, "'", "''") & "',"
            mySql &= "'" & Replace(TxtOpencode.Text, "'", "''") & "',"
            mySql &= "'" & Replace(TxtOpendes.Text, "'", "''") & "',"
            ' The head's Totalall column takes the value of TxtTotalamount.
            mySql &= "" & TxtTotalamount.Value & ","
            mySql &= "'" & Replace(TxtComments.Text, "'", "''") & "',"
            mySql &= "'" & myUserCode & "',"
            mySql &= "'" & myBranchNo & "')"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' The stock-card number is read once as the current maximum, and each stock-card row
            ' inserted below takes the next value from this local counter. An empty Stcard table
            ' returns DBNull, which leaves 0, so the first row gets 1.
            Dim StcardMaxitem As Integer = 0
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
                If Not IsDBNull(mySqldr.Item("MaxStcarditem")) Then
                    StcardMaxitem = mySqldr.Item("MaxStcarditem")
                End If
            End If
            mySqldr.Close()

            GridView.MoveFirst()
            ' The loop walks the grid by moving focus, and every GetFocusedRowCellValue reads the
            ' current line. The MoveNext at the bottom must run on every pass, including skipped
            ' rows.
            For i As Integer = 0 To GridView.RowCount - 1
                ' A line with a blank stock code gets no detail row and no stock card.
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    '****************** Detail ******************************
                    mySql = "Insert Into Recvotherdetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,"
                    mySql &= " Costtype,Stminus,SNtype,SNshow,Quan,Stquan,Cost,Sumcost,Amount)"
                    mySql &= " Values ('" & Replace(TxtDocno.Text, "'", "''") & "',"
                    ' Numeric cells go through CDec. A non-numeric or DBNull cell throws, and the
                    ' whole save rolls back.
                    mySql &= "" & CDec(GridView.GetFocusedRowCellValue("Item")) & ","
                    mySql &= "'" & Replace(GridView.GetFocusedRowCellValue("Stcode") & "", "'", "''") & "',"
                    mySql &= "'" & Replace(GridView.GetFocusedRowCellValue("Stdes") & "", "'", "''") & "',"
                    mySql &= "'" & Replace(GridView.GetFocusedRowCellValue("Stgroupcode") & "", "'", "''") & "',"
                    mySql &= "" & CDec(GridView.GetFocusedRowCellValue("Stitem")) & ","
                    mySql &= "'" & Replace(GridView.GetFocusedRowCellValue("Usecount") & "", "'", "''") & "',"
                    mySql &= "" & CDec(GridView.GetFocusedRowCellValue("Stcut")) & ","
                    mySql &= "'" & Replace(GridView.GetFocusedRowCellValue("Locationcode") & "", "'", "''") & "',"
                    ' Only the first character of each flag column is stored, so "Yes" would be
                    ' saved as "Y".
                    mySql &= "'" & Replace(Mid(GridView.GetFocusedRowCellValue("Cuttype"), 1, 1), "'", "''") & "',"
                    mySql &= "'" & Replace(Mid(GridView.GetFocusedRowCellValue("Costtype"), 1, 1), "'", "''") & "',"
                    mySql &= "'" & Replace(Mid(GridView.GetFocusedRowCellValue("Stminus"), 1, 1), "'", "''") & "',"
                    mySql &= "'" & Replace(Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1), "'", "''") & "',"
                    mySql &= "'" & Replace(Mid(GridView.GetFocusedRowCellValue("SNshow"), 1, 1), "'", "''") & "',"
                    mySql &= "" & CDec(GridView.GetFocusedRowCellValue("Quan")) & ","
                    mySql &= "" & CDec(GridView.GetFocusedRowCellValue("Stquan")) & ","
                    mySql &= "" & CDec(GridView.GetFocusedRowCellValue("Cost")) & ","
                    mySql &= "" & CDec(GridView.GetFocusedRowCellValue("Sumcost")) & ","
                    mySql &= "" & CDec(GridView.GetFocusedRowCellValue("Amount")) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    '******************** stock card ******************************
                    If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then
                        ' Veriflot counts the serial or lot rows that belong to this line. It is
                        ' reset after each line.
                        Dim Veriflot As Integer = 0
                        ' Only lines with Cuttype "Y" move stock. Any other value stops at the
                        ' detail row.
                        If GridView.GetFocusedRowCellValue("Cuttype") = "Y" Then
                            '********************** Serial Number ************************
                            If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                                ' Every serial in the list is looked up in Stcard under this
                                ' line's stock code. Any match with SNstatus 'Y' stops the save
                                ' with a warning.
                                For j As Integer = 0 To myDsRecvOtherSN.Tables("mySN").Rows.Count - 1
                                    mySql = "Select * From  Stcard Where Stcode ='" & Replace(GridView.GetFocusedRowCellValue("Stcode") & "", "'", "''") & "' "
                                    mySql &= " And Inseries='" & Replace(myDsRecvOtherSN.Tables("mySN").Rows(j)("SN") & "", "'", "''") & "' "
                                    mySql &= " And SNstatus='Y' "
                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = mySql
                                        .Connection = myConn
                                        .Transaction = myTr
                                        mySqldr = .ExecuteReader
                                    End With
                                    mySqldr.Read()
                                    If mySqldr.HasRows = True Then
                                        MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        mySqldr.Close()
                                        ' Leaving here still runs Finally, which resets the
                                        ' caption and closes the connection.
                                        Exit Sub
                                    End If
                                    mySqldr.Close()
                                    ' A serial counts toward this line only when its Item equals
                                    ' the line's Item.
                                    If GridView.GetFocusedRowCellValue("Item") = myDsRecvOtherSN.Tables("mySN").Rows(j)("Item") Then
                                        Veriflot = Veriflot + 1
                                    End If
                                Next
                                ' A serial-tracked line with no serial rows stops the save.
                                If Veriflot = 0 Then
                                    MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If
                                If myDsRecvOtherSN.Tables("mySN").Rows.Count > 0 Then
                                    Dim Incost As Decimal
                                    For ii As Integer = 0 To myDsRecvOtherSN.Tables("mySN").Rows.Count - 1
                                        If GridView.GetFocusedRowCellValue("Item") = myDsRecvOtherSN.Tables("mySN").Rows(ii)("Item") Then
                                            ' Each serial is one unit, costed at the line's Cost.
                                            ' When the line has a money discount, the cost is
                                            ' Amount divided by Quan instead, e.g. Amount 90 and
                                            ' Quan 3 give 30 per serial.
                                            Incost = GridView.GetFocusedRowCellValue("Cost")
                                            If GridView.GetFocusedRowCellValue("Reduceitemmoney") > 0 Then
                                                Incost = GridView.GetFocusedRowCellValue("Amount") / GridView.GetFocusedRowCellValue("Quan")
                                            End If
                                            StcardMaxitem = StcardMaxitem + 1
                                            ' Each serial gets its own stock-card row at its own
                                            ' SNLocation. The row has Instock 1, Incost equal to
                                            ' Insumcost, SNstatus 'Y', every outgoing column set
                                            ' to zero and Lotremain 0.
                                            mySql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                            mySql &= " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                            mySql &= " Values (" & StcardMaxitem & ","
                                            mySql &= "'" & Replace(GridView.GetFocusedRowCellValue("Stcode") & "", "'", "''") & "',"
                                            mySql &= "'" & Replace(myDsRecvOtherSN.Tables("mySN").Rows(ii)("SNLocation") & "", "'", "''") & "',"
                                            mySql &= "'" & CheckDate(TxtDays.DateTime) & "',"
                                            mySql &= "'" & Replace(TxtTimes.Text, "'", "''") & "',"
                                            ' Srcdoc holds the form name, Refdoc holds the
                                            ' document number and Part holds ShowFormText of the
                                            ' caption. The lot and plain rows below use the same
                                            ' three values.
                                            mySql &= "'" & Me.Name & "',"
                                            mySql &= "'" & Replace(TxtDocno.Text, "'", "''") & "',"
                                            mySql &= "'" & ShowFormText(Me.Text) & "',"
                                            mySql &= "'" & Replace(myDsRecvOtherSN.Tables("mySN").Rows(ii)("SN") & "", "'", "''") & "',"
                                            mySql &= "'Y',"
                                            mySql &= "1,"
                                            mySql &= "" & Incost & ","
                                            mySql &= "" & Incost & ","
                                            mySql &= "'',"
                                            mySql &= "0,"
                                            mySql &= "0.0,"
                                            mySql &= "0.0,"
                                            mySql &= "0.0,"
                                            mySql &= "'" & myUserCode & "',"
                                            mySql &= "0.0)"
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
                                '********************** Lot Number ************************
                                If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
                                    ' A lot-tracked line must have at least one lot row with the
                                    ' same Item, or the save stops with a warning.
                                    For k As Integer = 0 To myDsRecvOtherLot.Tables("Recvotherlotno").Rows.Count - 1
                                        If GridView.GetFocusedRowCellValue("Item") = myDsRecvOtherLot.Tables("Recvotherlotno").Rows(k)("Item") Then
                                            Veriflot = Veriflot + 1
                                        End If
                                    Next
                                    If Veriflot = 0 Then
                                        MessageBox.Show(mWarningMsg7, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                        Exit Sub
                                    End If
                                    If myDsRecvOtherLot.Tables("Recvotherlotno").Rows.Count > 0 Then
                                        Dim Incostlot As Decimal
                                        For i2 As Integer = 0 To myDsRecvOtherLot.Tables("Recvotherlotno").Rows.Count - 1
                                            If GridView.GetFocusedRowCellValue("Item") = myDsRecvOtherLot.Tables("Recvotherlotno").Rows(i2)("Item") Then
                                                ' The lot's unit cost is Lotamountcost divided by
                                                ' Lotquan, rounded to two places, while Insumcost
                                                ' keeps the full lot amount. For example, 100 over 3
                                                ' units gives Incost 33.33 and Insumcost 100.
                                                Incostlot = Math.Round(myDsRecvOtherLot.Tables("Recvotherlotno").Rows(i2)("Lotamountcost") / myDsRecvOtherLot.Tables("Recvotherlotno").Rows(i2)("Lotquan"), 2)
                                                StcardMaxitem = StcardMaxitem + 1
                                                mySql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                                mySql &= " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                                mySql &= " Values (" & StcardMaxitem & ","
                                                mySql &= "'" & Replace(GridView.GetFocusedRowCellValue("Stcode") & "", "'", "''") & "',"
                                                mySql &= "'" & Replace(myDsRecvOtherLot.Tables("Recvotherlotno").Rows(i2)("Lotlocation") & "", "'", "''") & "',"
                                                mySql &= "'" & CheckDate(TxtDays.DateTime) & "',"
                                                mySql &= "'" & Replace(TxtTimes.Text, "'", "''") & "',"
                                                mySql &= "'" & Me.Name & "',"
                                                mySql &= "'" & Replace(TxtDocno.Text, "'", "''") & "',"
                                                mySql &= "'" & ShowFormText(Me.Text) & "',"
                                                mySql &= "'" & Replace(myDsRecvOtherLot.Tables("Recvotherlotno").Rows(i2)("Lotno") & "", "'", "''") & "',"
                                                mySql &= "'Y',"
                                                mySql &= "" & CDec(myDsRecvOtherLot.Tables("Recvotherlotno").Rows(i2)("Lotquan")) & ","
                                                mySql &= "" & Incostlot & ","
                                                mySql &= "" & CDec(myDsRecvOtherLot.Tables("Recvotherlotno").Rows(i2)("Lotamountcost")) & ","
                                                mySql &= "'',"
                                                mySql &= "0,"
                                                mySql &= "0.0,"
                                                mySql &= "0.0,"
                                                mySql &= "0.0,"
                                                mySql &= "'" & myUserCode & "',"
                                                ' Lotremain starts at the received lot quantity,
                                                ' while serial and plain stock-card rows write 0.
                                                mySql &= "" & CDec(myDsRecvOtherLot.Tables("Recvotherlotno").Rows(i2)("Lotquan")) & ")"
                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = mySql
                                                    .Connection = myConn
                                                    .Transaction = myTr
                                                    .ExecuteNonQuery()
                                                End With

                                                '******************** Insert Recvotherlotno *****************************
                                                mySql = "Insert Into Recvotherlotno(Docno,Item,Stcode,Lotno,Lotlocation,Lotquan,Lotcost,Lotsumcost,Lotreducemoney,Lotamountcost,Expdate)"
                                                mySql &= " Values ('" & Replace(TxtDocno.Text, "'", "''") & "',"
                                                mySql &= "" & CDec(myDsRecvOtherLot.Tables("Recvotherlotno").Rows(i2)("Item")) & ","
                                                mySql &= "'" & Replace(myDsRecvOtherLot.Tables("Recvotherlotno").Rows(i2)("Stcode") & "", "'", "''") & "',"
                                                mySql &= "'" & Replace(myDsRecvOtherLot.Tables("Recvotherlotno").Rows(i2)("Lotno") & "", "'", "''") & "',"
                                                mySql &= "'" & Replace(myDsRecvOtherLot.Tables("Recvotherlotno").Rows(i2)("Lotlocation") & "", "'", "''") & "',"
                                                mySql &= "" & CDec(myDsRecvOtherLot.Tables("Recvotherlotno").Rows(i2)("Lotquan")) & ","
                                                mySql &= "" & CDec(myDsRecvOtherLot.Tables("Recvotherlotno").Rows(i2)("Lotcost")) & ","
                                                mySql &= "" & CDec(myDsRecvOtherLot.Tables("Recvotherlotno").Rows(i2)("Lotsumcost")) & ","
                                                mySql &= "" & CDec(myDsRecvOtherLot.Tables("Recvotherlotno").Rows(i2)("Lotreducemoney")) & ","
                                                mySql &= "" & CDec(myDsRecvOtherLot.Tables("Recvotherlotno").Rows(i2)("Lotamountcost")) & ","
                                                mySql &= "'" & Replace(myDsRecvOtherLot.Tables("Recvotherlotno").Rows(i2)("Expdate") & "", "'", "''") & "')"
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
                                    ' For plain stock, the line's Sumcost minus its money discount
                                    ' is spread over the stock units. For example, Sumcost 120,
                                    ' discount 20 and Stquan 50 give Insumcost 100 and Incost 2.
                                    Dim usecost As Decimal = GridView.GetFocusedRowCellValue("Reduceitemmoney")
                                    Dim Incost As Decimal = GridView.GetFocusedRowCellValue("Cost")
                                    Dim Sumcost As Decimal = GridView.GetFocusedRowCellValue("Sumcost")
                                    Dim insumcost As Decimal = Sumcost
                                    insumcost = Sumcost - usecost
                                    Incost = insumcost / GridView.GetFocusedRowCellValue("Stquan")

                                    StcardMaxitem = StcardMaxitem + 1
                                    mySql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                    mySql &= " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                    mySql &= " Values (" & StcardMaxitem & ","
                                    mySql &= "'" & Replace(GridView.GetFocusedRowCellValue("Stcode") & "", "'", "''") & "',"
                                    ' Plain stock goes to the line's own Locationcode, with
                                    ' Inseries and SNstatus left blank.
                                    mySql &= "'" & Replace(GridView.GetFocusedRowCellValue("Locationcode") & "", "'", "''") & "',"
                                    mySql &= "'" & CheckDate(TxtDays.DateTime) & "',"
                                    mySql &= "'" & Replace(TxtTimes.Text, "'", "''") & "',"
                                    mySql &= "'" & Me.Name & "',"
                                    mySql &= "'" & Replace(TxtDocno.Text, "'", "''") & "',"
                                    mySql &= "'" & ShowFormText(Me.Text) & "',"
                                    mySql &= "'',"
                                    mySql &= "'',"
                                    mySql &= "" & CDec(GridView.GetFocusedRowCellValue("Stquan")) & ","
                                    mySql &= "" & Incost & ","
                                    mySql &= "" & insumcost & ","
                                    mySql &= "'',"
                                    mySql &= "0,"
                                    mySql &= "0.0,"
                                    mySql &= "0.0,"
                                    mySql &= "0.0,"
                                    mySql &= "'" & myUserCode & "',"
                                    mySql &= "0.0)"
                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = mySql
                                        .Connection = myConn
                                        .Transaction = myTr
                                        .ExecuteNonQuery()
                                    End With
                                End If
                            End If
                        End If
                        ' The count is cleared so the next line starts from zero.
                        Veriflot = 0
                    End If
                End If
                ' This runs on every pass, so skipped lines still move focus forward and the loop
                ' covers each row once.
                GridView.MoveNext()
            Next

            '********************** Update SN ******************************
            For j As Integer = 0 To myDsRecvOtherSN.Tables("mySN").Rows.Count - 1
                ' Serial rows are saved once for the whole document after the line loop. Only rows
                ' with a blank SN are left out.
                If Trim(myDsRecvOtherSN.Tables("mySN").Rows(j)("SN")).Length > 0 Then
                    mySql = "Insert Into RecvotherSN(Docno,Item,SN,SNLocation)"
                    mySql &= " Values ('" & Replace(TxtDocno.Text, "'", "''") & "',"
                    mySql &= "" & CDec(myDsRecvOtherSN.Tables("mySN").Rows(j)("Item")) & ","
                    mySql &= "'" & Replace(myDsRecvOtherSN.Tables("mySN").Rows(j)("SN") & "", "'", "''") & "',"
                    mySql &= "'" & Replace(myDsRecvOtherSN.Tables("mySN").Rows(j)("SNLocation") & "", "'", "''") & "')"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
            Next

            ' The stock totals are updated inside the same transaction, after all stock-card rows
            ' for this document exist.
            AddStockTotal(TxtDocno.Text, myTr)

            ' The log writer matches the provider and records action "A". Because it gets the same
            ' connection, command and transaction, the log entry is committed or rolled back
            ' together with the document.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
            End Select
            ' AdditemFHD runs while the transaction is still open, just before Commit.
            AdditemFHD()
            ' Nothing is made permanent until this Commit. Every earlier exit or exception leaves
            ' the saved data uncommitted.
            myTr.Commit()
            myConn.Close()

            ' After a successful save, focus goes back to the first line. The form is cleared only
            ' when myClearText is "Y".
            GridView.MoveFirst()
            If myClearText = "Y" Then ClearText()
            ' Setting mChkrundoc to "N" means the next save reuses TxtDocno unless something sets
            ' the flag back to "Y".
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' A failure during rollback is swallowed, so only the first error message is shown.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' On every exit from the Try block, the caption is reset to Add mode and the
            ' connection is closed.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

End Class
