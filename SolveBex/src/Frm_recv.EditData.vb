' Saves changes to an existing goods-receipt document by rewriting its header, detail lines,
' stock-card rows, serial and lot rows, cash rows and supplier card inside one database
' transaction. EditData first checks the form and asks the user to confirm. It then checks that no
' Apreducehead or Apaddhead row refers to the document and that a Recvhead row with Buystatus 'X'
' exists. Next it deletes the old child rows and inserts them again from the grid and from the
' form's myDsRecvSN, myDsRecvLot and myDsCash datasets. The form-level myConn, myCmd, myTr and
' mySqldr objects are reused by every step, with the provider chosen by myDatabasetype. SqlParam
' adds values to whichever command is being built, so each statement clears the parameter list
' before it starts.
Partial Public Class Frm_recv
    Inherits System.Windows.Forms.Form

#Region "EditData"
    ''' <summary>
    ''' Edit path for the receipt shown on the form. Any validation failure shows a warning and
    ''' returns before the database is touched. After the user confirms, all writes up to Commit
    ''' share myTr. Calls made after Commit, namely RemoveFromAccount, LinkToAccount and ClearText,
    ''' run outside that transaction.
    ''' </summary>
    Private Sub EditData()
        Dim I As Integer
        Dim xSql As String
        Dim I1 As Integer
        Dim mDr As OLEDB.OleDbDataReader
        Dim myTr1 As OleDb.OleDbTransaction
        Dim mDr2 As SqlClient.SqlDataReader
        Dim myTr2 As SqLClient.SqlTransaction
        Dim icount As Integer = 0
        Dim mDr3 As MySql.Data.MySqlClient.MySqlDataReader
        Dim myTr3 As MySql.Data.MySqlClient.MySqlTransaction
        Dim mDsCash As DataSet
        Dim mFound As Boolean
        Dim mycount As Integer = 0

        ' mCanedit "N" blocks editing with no message.
        If mCanedit = "N" Then : Exit Sub : End If
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        ' Only the first character of the buy-type text is used as its code. For code "2" a
        ' supplier code is required before anything else is checked.
        If Mid(ComboBuytype.Text, 1, 1) = "2" Then
            If Trim(TxtApcode.Text).Length = 0 Then
                MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

        ' Counts empty-Stcode rows from the top of the grid and resets to 0 at the first row that
        ' has a code. mytotal therefore stays above zero only when every row is blank. For rows
        ' "", "", "A" the count goes 1, 2, then back to 0 and the check passes. For rows "", "" it
        ' ends at 2 and the edit is refused.
        Dim mytotal As Integer = 0
        ' GetFocusedRowCellValue reads the focused row, so the loop walks the grid by moving focus
        ' rather than by index.
        GridView.MoveFirst()
        For I = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("Stcode") = "" Then
                mytotal = mytotal + 1
            Else
                mytotal = 0
                Exit For
            End If
            GridView.MoveNext()

        Next

        ' Focus is put back on the first row so later grid reads start at the top.
        GridView.MoveFirst()

        If mytotal > 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub

        End If


        ' A grid with no rows skips the loop above and leaves mytotal at 0, so the empty case
        ' needs its own test.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' For the second buy type (SelectedIndex 1), a failed ChkCreditAp only shows a warning. It
        ' does not stop the edit.
        If ComboBuytype.SelectedIndex = 1 Then

            If ChkCreditAp() = False Then
                MessageBox.Show(mWarningMsg7, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        End If


        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Picks the ADO.NET provider family: 0 is OleDb, 1 is SQL Server and 2 is MySQL. Any other
        ' value leaves myConn and myCmd as they were.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        xSql = ""

        Try

            'Check old backup or find not found
            With myConn
                ' ADO.NET connections do not accept a new ConnectionString while open, so any open
                ' connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Refuses the edit when any Apreducehead row has this document as Recvdoc. HasRows is
            ' true for any match, whatever Read returned.
            mFound = False
            myCmd.Parameters.Clear()
            xSql = "Select * From Apreducehead Where Recvdoc= " & SqlParam(myCmd, TxtDocno.Text) & "  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mFound = True
            End If

            ' The reader must be closed before myCmd can run again on the same connection.
            mySqldr.close()

            If mFound = True Then
                MessageBox.Show(mWarningMsg9, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' Same existence test against Apaddhead. A match stops the edit with its own message.
            mFound = False
            myCmd.Parameters.Clear()
            xSql = "Select * From Apaddhead Where Recvdoc= " & SqlParam(myCmd, TxtDocno.Text) & "  "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mFound = True
            End If

            mySqldr.close()

            If mFound = True Then
                MessageBox.Show(mWarningMsg10, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' The adapter gets its own SelectCommand, so SqlParam attaches the document-number
            ' parameter to that command and not to myCmd.
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand("", myConn)
                Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand("", myConn)
                Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand("", myConn)
            End Select
            ' Srcdoc is compared with the form's Name, so only cash rows written by this form for
            ' this document are loaded. This runs before the transaction starts.
            xSql = "Select * From View_cash Where Refdoc=" & SqlParam(myAdapter.SelectCommand, TxtDocno.Text) & " And Srcdoc='" & Me.Name & "' "
            myAdapter.SelectCommand.CommandText = xSql
            mDsCash = New DataSet
            myAdapter.Fill(mDsCash, "View_cash")

            'Check Buyitem
            myCmd.Parameters.Clear()
            ' The document must already exist in Recvhead with Buystatus 'X'. Otherwise the reader
            ' and connection are closed and the edit stops.
            xSql = "Select * From  Recvhead Where Docno=" & SqlParam(myCmd, TxtDocno.Text) & " And Buystatus ='X' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()


            myCmd.Parameters.Clear()
            ' Every command from here to Commit sets Transaction = myTr. The delete-and-reinsert
            ' steps below therefore either all take effect or are all rolled back in Catch.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            'Delete StockTotal
            DeleteStockTotal(TxtDocno.Text, myTr)

            'Add Cash
            AddCash()

            'Update Recvhead
            myCmd.Parameters.Clear()
            ' Text fields go through SqlParam, but numeric totals are written into the SQL as
            ' literals taken from the controls' Value. Those totals add nothing to the parameter
            ' count, so with OleDb the "?" placeholders still match the parameter order.
            xSql = "Update Recvhead Set "
            xSql = xSql & "Refdoc=" & SqlParam(myCmd, TxtRefdoc.Text) & ","
            xSql = xSql & "Podoc=" & SqlParam(myCmd, TxtPodoc.Text) & ","
            xSql = xSql & "Days=" & SqlParam(myCmd, CheckDate(TxtDays.DateTime)) & ","
            xSql = xSql & "Times=" & SqlParam(myCmd, TxtTimes.Text) & ","
            xSql = xSql & "Apcode=" & SqlParam(myCmd, TxtApcode.Text) & ","
            xSql = xSql & "Aptitle=" & SqlParam(myCmd, TxtAptitle.Text) & ","
            xSql = xSql & "Apname=" & SqlParam(myCmd, TxtApname.Text) & ","
            xSql = xSql & "Apaddr1=" & SqlParam(myCmd, TxtApaddr1.Text) & ","
            xSql = xSql & "Apaddr2=" & SqlParam(myCmd, TxtApaddr2.Text) & ","
            xSql = xSql & "Apemail=" & SqlParam(myCmd, TxtApemail.Text) & ","
            xSql = xSql & "Aptel=" & SqlParam(myCmd, TxtAptel.Text) & ","
            xSql = xSql & "Apfax=" & SqlParam(myCmd, TxtApfax.Text) & ","
            xSql = xSql & "Buytype=" & SqlParam(myCmd, Mid(ComboBuytype.Text, 1, 1)) & ","
            xSql = xSql & "Dateline=" & SqlParam(myCmd, CheckDate(TxtDateline.DateTime)) & ","
            xSql = xSql & "Taxtype=" & SqlParam(myCmd, Mid(ComboTaxtype.Text, 1, 1)) & ","
            xSql = xSql & "Taxrate=" & TxtTaxrate.Value & ","
            xSql = xSql & "Totalamount=" & TxtTotalamount.Value & ","
            xSql = xSql & "Totalreducepercent=" & TxtTotalreducepercent.Value & ","
            xSql = xSql & "Totalreducemoney=" & TxtTotalreducemoney.Value & ","
            xSql = xSql & "Refdeposit=" & SqlParam(myCmd, TxtRefdeposit.Text) & ","
            xSql = xSql & "Totaldeposit=" & TxtTotaldeposit.Value & ","
            xSql = xSql & "Totalall=" & TxtTotalall.Value & ","
            xSql = xSql & "Totaltrade=" & TxtTotaltrade.Value & ","
            xSql = xSql & "Totaltax=" & TxtTotaltax.Value & ","
            xSql = xSql & "Totalremain=" & TxtTotalremain.Value & ","
            xSql = xSql & "Totalnovat=" & TxtTotalnovat.Value & ","
            xSql = xSql & "Comments=" & SqlParam(myCmd, TxtComments.Text) & ","
            xSql = xSql & "Usercode=" & SqlParam(myCmd, myUserCode) & ","
            xSql = xSql & "Aptaxid=" & SqlParam(myCmd, TxtAptaxid.Text) & ","
            ' The branch code is trimmed before it is stored. The other text fields are stored as
            ' typed.
            xSql = xSql & "Apbranchcode=" & SqlParam(myCmd, Trim(TxtApbranchcode.Text)) & " "

            ' The Where parameter is added last, after all the Set parameters. This keeps the
            ' positional "?" order right for OleDb.
            xSql = xSql & " Where Docno =" & SqlParam(myCmd, TxtDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With


            'Delete Recvdetail
            myCmd.Parameters.Clear()
            ' The old detail lines are removed so the grid can be written back in full below. Rows
            ' deleted from the grid simply do not come back.
            xSql = "Delete From Recvdetail "
            xSql = xSql & "Where Docno=" & SqlParam(myCmd, TxtDocno.Text) & ""
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With


            myCmd.Parameters.Clear()
            ' Removes only the stock-card rows this form wrote for the document. Rows from other
            ' source forms with the same Refdoc stay.
            xSql = "Delete From Stcard "
            xSql = xSql & "Where Refdoc=" & SqlParam(myCmd, TxtDocno.Text) & " And Srcdoc= '" & Me.Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With


            'Delete RecvSN
            myCmd.Parameters.Clear()
            ' Serial and lot rows for the document are cleared here and rebuilt from myDsRecvSN
            ' and myDsRecvLot inside the grid loop.
            xSql = "Delete From RecvSN "
            xSql = xSql & "Where Docno=" & SqlParam(myCmd, TxtDocno.Text) & ""
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'Delete RecvLotno
            myCmd.Parameters.Clear()
            xSql = "Delete From Recvlotno "
            xSql = xSql & "Where Docno=" & SqlParam(myCmd, TxtDocno.Text) & ""
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'Add Recvdetail
            Dim I2 As Integer = 0
            myCmd.Parameters.Clear()
            ' Takes the highest Stcarditem in the whole Stcard table, not just for this document.
            ' Each new card row increments I2 before it is used. If the maximum is 120, new rows
            ' get 121, 122 and so on. An empty table returns NULL, which leaves I2 at 0.
            xSql = "Select Max(Stcarditem) As MaxStcarditem From Stcard "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("MaxStcarditem")) = False Then
                    I2 = mySqldr.Item("MaxStcarditem")
                End If
            End If
            mySqldr.Close()

            GridView.MoveFirst()
            ' One pass per grid row. Rows with a blank Stcode are skipped but still get MoveNext
            ' at the bottom of the loop.
            For I = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    myCmd.Parameters.Clear()
                    xSql = "Insert Into Recvdetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,"
                    xSql = xSql & " Costtype,Stminus,SNtype,SNshow,Quan,Stquan,Cost,Sumcost,Reduceitempercent,Reduceitemmoney,Amount,Buyacc,Vatcalc)"
                    xSql = xSql & " Values (" & SqlParam(myCmd, TxtDocno.Text) & ","
                    xSql = xSql & "" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Item")) & ","
                    xSql = xSql & "" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & ","
                    xSql = xSql & "" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Stdes")) & ","
                    xSql = xSql & "" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Stgroupcode")) & ","
                    xSql = xSql & "" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Stitem")) & ","
                    xSql = xSql & "" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Usecount")) & ","
                    xSql = xSql & "" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Stcut")) & ","
                    xSql = xSql & "" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Locationcode")) & ","
                    ' Flag columns store only the first character of the grid text. For example, a
                    ' cell reading "Y ..." is saved as "Y".
                    xSql = xSql & "" & SqlParam(myCmd, Mid(GridView.GetFocusedRowCellValue("Cuttype"), 1, 1)) & ","
                    xSql = xSql & "" & SqlParam(myCmd, Mid(GridView.GetFocusedRowCellValue("Costtype"), 1, 1)) & ","
                    xSql = xSql & "" & SqlParam(myCmd, Mid(GridView.GetFocusedRowCellValue("Stminus"), 1, 1)) & ","
                    xSql = xSql & "" & SqlParam(myCmd, Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1)) & ","
                    xSql = xSql & "" & SqlParam(myCmd, Mid(GridView.GetFocusedRowCellValue("SNshow"), 1, 1)) & ","
                    xSql = xSql & "" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Quan")) & ","
                    xSql = xSql & "" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Stquan")) & ","
                    xSql = xSql & "" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Cost")) & ","
                    xSql = xSql & "" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Sumcost")) & ","
                    xSql = xSql & "" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Reduceitempercent")) & ","
                    xSql = xSql & "" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Reduceitemmoney")) & ","
                    xSql = xSql & "" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Amount")) & ","
                    xSql = xSql & "" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Buyacc")) & ","
                    xSql = xSql & "" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Vatcalc")) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = xSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    ' A Stcode of "-" still gets a detail line but no stock-card, serial or lot
                    ' rows.
                    If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then

                        'Add Into Stcard
                        Dim mySumcost1 As Decimal
                        ' mycount counts the serial or lot rows that belong to the current grid
                        ' item. It is reset here and again after the row.
                        mycount = 0

                        ' Stock-card rows are written only when Cuttype is "Y". SNtype then
                        ' chooses serial ("Y"), plain quantity ("N") or lot ("F") handling. Other
                        ' SNtype values write no card.
                        If GridView.GetFocusedRowCellValue("Cuttype") = "Y" Then

                            If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then


                                ' Every serial-tracked line must have at least one matching row in
                                ' mySN, matched on Item. If there is none, the edit leaves at this
                                ' point through the Finally block.
                                For I3 = 0 To myDsRecvSN.Tables("mySN").Rows.Count - 1
                                    If GridView.GetFocusedRowCellValue("Item") = myDsRecvSN.Tables("mySN").Rows(I3)("Item") Then
                                        mycount = mycount + 1

                                    End If
                                Next
                                If mycount = 0 Then
                                    MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    Exit Sub
                                End If

                                If myDsRecvSN.Tables("mySN").Rows.Count > 0 Then
                                    For I1 = 0 To myDsRecvSN.Tables("mySN").Rows.Count - 1
                                        If GridView.GetFocusedRowCellValue("Item") = myDsRecvSN.Tables("mySN").Rows(I1)("Item") Then
                                            ' Unit cost is Cost unless a line discount exists. In
                                            ' that case it is Amount / Quan, for example 900 / 10
                                            ' = 90. Each serial gets one card row with quantity 1
                                            ' at that cost.
                                            mySumcost1 = GridView.GetFocusedRowCellValue("Cost")
                                            If GridView.GetFocusedRowCellValue("Reduceitemmoney") > 0 Then
                                                mySumcost1 = GridView.GetFocusedRowCellValue("Amount") / GridView.GetFocusedRowCellValue("Quan")

                                            End If

                                            I2 = I2 + 1
                                            myCmd.Parameters.Clear()
                                            ' Looks for an earlier card row that issued this
                                            ' serial as Outseries. If one is found, SNstatus
                                            ' becomes "N" and that row's Refstcarditem is reused
                                            ' as the new Stcarditem instead of I2.
                                            xSql = "Select * From Stcard Where Outseries =" & SqlParam(myCmd, myDsRecvSN.Tables("mySN").Rows(I1)("SN")) & " "
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = xSql
                                                .Connection = myConn
                                                .Transaction = myTr
                                                mySqldr = .ExecuteReader
                                            End With
                                            mySqldr.Read()
                                            Dim myType1 As String
                                            Dim myNumber1 As Integer = 0
                                            myType1 = "Y"
                                            If mySqldr.HasRows = True Then
                                                myType1 = "N"
                                                myNumber1 = mySqldr.Item("Refstcarditem")
                                            End If
                                            mySqldr.Close()

                                            myCmd.Parameters.Clear()
                                            xSql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                            xSql = xSql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                            ' A found Refstcarditem of 0 falls back to I2. I2 has
                                            ' been incremented on every serial either way.
                                            If myNumber1 > 0 Then
                                                xSql = xSql & " Values (" & myNumber1 & ","
                                            Else
                                                xSql = xSql & " Values (" & I2 & ","
                                            End If

                                            xSql = xSql & "" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & ","
                                            xSql = xSql & "" & SqlParam(myCmd, myDsRecvSN.Tables("mySN").Rows(I1)("SNLocation")) & ","
                                            xSql = xSql & "" & SqlParam(myCmd, CheckDate(TxtDays.DateTime)) & ","
                                            xSql = xSql & "" & SqlParam(myCmd, TxtTimes.Text) & ","
                                            ' Srcdoc is the form Name as a literal, matching the
                                            ' Srcdoc filter used by the delete and the View_cash
                                            ' query.
                                            xSql = xSql & "'" & Me.Name & "',"
                                            xSql = xSql & "" & SqlParam(myCmd, TxtDocno.Text) & ","
                                            xSql = xSql & "" & SqlParam(myCmd, ShowFormText(Me.Text)) & ","
                                            xSql = xSql & "" & SqlParam(myCmd, myDsRecvSN.Tables("mySN").Rows(I1)("SN")) & ","
                                            ' Instock is the literal 1 and both Incost and
                                            ' Insumcost are the per-unit cost. The out columns and
                                            ' Lotremain are zero.
                                            xSql = xSql & "'" & myType1 & "',"
                                            xSql = xSql & "" & 1 & ","
                                            xSql = xSql & "" & mySumcost1 & ","
                                            xSql = xSql & "" & mySumcost1 & ","
                                            xSql = xSql & "'" & "" & "',"
                                            xSql = xSql & "" & 0 & ","
                                            xSql = xSql & "" & "0.0" & ","
                                            xSql = xSql & "" & "0.0" & ","
                                            xSql = xSql & "" & "0.0" & ","
                                            xSql = xSql & "" & SqlParam(myCmd, myUserCode) & ","
                                            xSql = xSql & "" & "0.0" & " )"
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = xSql
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With

                                            'Add Into RecvSN
                                            myCmd.Parameters.Clear()
                                            ' Writes back the serial row that was deleted earlier.
                                            ' It keeps the Item, SN and SNLocation taken from
                                            ' mySN.
                                            xSql = "Insert Into RecvSN(Docno,Item,SN,SNLocation) "
                                            xSql = xSql & " Values (" & SqlParam(myCmd, TxtDocno.Text) & ","
                                            xSql = xSql & "" & SqlParam(myCmd, myDsRecvSN.Tables("mySN").Rows(I1)("Item")) & ","
                                            xSql = xSql & "" & SqlParam(myCmd, myDsRecvSN.Tables("mySN").Rows(I1)("SN")) & ","
                                            xSql = xSql & "" & SqlParam(myCmd, myDsRecvSN.Tables("mySN").Rows(I1)("SNLocation")) & ")"
                                            With myCmd
                                                .CommandType = CommandType.Text
                                                .CommandText = xSql
                                                .Connection = myConn
                                                .Transaction = myTr
                                                .ExecuteNonQuery()
                                            End With
                                        End If
                                    Next I1
                                End If


                            Else
                                If GridView.GetFocusedRowCellValue("SNtype") = "N" Then

                                    ' Net line cost is Sumcost minus Reduceitemmoney, and unit
                                    ' cost is that net divided by Stquan. With Sumcost 1000,
                                    ' discount 100 and Stquan 9, the card gets Insumcost 900 and
                                    ' Incost 100.
                                    Dim mySumcost As Decimal = GridView.GetFocusedRowCellValue("Reduceitemmoney")
                                    Dim myCost As Decimal = GridView.GetFocusedRowCellValue("Cost")
                                    Dim mySumcost2 As Decimal = GridView.GetFocusedRowCellValue("Sumcost")
                                    mySumcost1 = mySumcost2
                                    mySumcost1 = mySumcost2 - mySumcost
                                    myCost = mySumcost1 / GridView.GetFocusedRowCellValue("Stquan")

                                    'Add Into Stcard
                                    I2 = I2 + 1
                                    myCmd.Parameters.Clear()
                                    xSql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                    xSql = xSql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                    xSql = xSql & " Values (" & I2 & ","
                                    xSql = xSql & "" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & ","
                                    xSql = xSql & "" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Locationcode")) & ","
                                    xSql = xSql & "" & SqlParam(myCmd, CheckDate(TxtDays.DateTime)) & ","
                                    xSql = xSql & "" & SqlParam(myCmd, TxtTimes.Text) & ","
                                    xSql = xSql & "'" & Me.Name & "',"
                                    xSql = xSql & "" & SqlParam(myCmd, TxtDocno.Text) & ","
                                    xSql = xSql & "" & SqlParam(myCmd, ShowFormText(Me.Text)) & ","
                                    xSql = xSql & "'" & "" & "',"
                                    xSql = xSql & "'" & "" & "',"
                                    ' Instock is the stock quantity (Stquan), not the purchase
                                    ' quantity (Quan).
                                    xSql = xSql & "" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Stquan")) & ","
                                    xSql = xSql & "" & myCost & ","
                                    xSql = xSql & "" & mySumcost1 & ","
                                    xSql = xSql & "'" & "" & "',"
                                    xSql = xSql & "" & 0 & ","
                                    xSql = xSql & "" & "0.0" & ","
                                    xSql = xSql & "" & "0.0" & ","
                                    xSql = xSql & "" & "0.0" & ","
                                    xSql = xSql & "" & SqlParam(myCmd, myUserCode) & ","
                                    xSql = xSql & "" & "0.0" & " )"
                                    With myCmd
                                        .CommandType = CommandType.Text
                                        .CommandText = xSql
                                        .Connection = myConn
                                        .Transaction = myTr
                                        .ExecuteNonQuery()
                                    End With

                                Else

                                    'Check LotNumber for IN
                                    If GridView.GetFocusedRowCellValue("SNtype") = "F" Then

                                        ' Lot-tracked lines need at least one matching lot row.
                                        ' The check and early exit work like the serial branch,
                                        ' using mWarningMsg12.
                                        For I3 = 0 To myDsRecvLot.Tables("Recvlotno").Rows.Count - 1
                                            If GridView.GetFocusedRowCellValue("Item") = myDsRecvLot.Tables("Recvlotno").Rows(I3)("Item") Then
                                                mycount = mycount + 1

                                            End If
                                        Next
                                        If mycount = 0 Then
                                            MessageBox.Show(mWarningMsg12, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                            Exit Sub
                                        End If
                                        If myDsRecvLot.Tables("Recvlotno").Rows.Count > 0 Then
                                            For I1 = 0 To myDsRecvLot.Tables("Recvlotno").Rows.Count - 1
                                                If GridView.GetFocusedRowCellValue("Item") = myDsRecvLot.Tables("Recvlotno").Rows(I1)("Item") Then

                                                    ' Lot unit cost is Lotamountcost / Lotquan rounded
                                                    ' to two decimals, so 100 / 3 gives 33.33.
                                                    ' Math.Round's default rounds midpoints to even. A
                                                    ' Lotquan of 0 makes this division fail, and the
                                                    ' Catch block handles it.
                                                    Dim mySumcost3 As Decimal = Math.Round(myDsRecvLot.Tables("Recvlotno").Rows(I1)("Lotamountcost") / myDsRecvLot.Tables("Recvlotno").Rows(I1)("Lotquan"), 2)


                                                    'Add Into Stcard
                                                    I2 = I2 + 1
                                                    myCmd.Parameters.Clear()
                                                    ' One card row per lot, with Inseries set to Lotno
                                                    ' and SNstatus "Y". Lotremain starts at the full
                                                    ' Lotquan.
                                                    xSql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                                    xSql = xSql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                                    xSql = xSql & " Values (" & I2 & ","
                                                    xSql = xSql & "" & SqlParam(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & ","
                                                    xSql = xSql & "" & SqlParam(myCmd, myDsRecvLot.Tables("Recvlotno").Rows(I1)("Lotlocation")) & ","
                                                    xSql = xSql & "" & SqlParam(myCmd, CheckDate(TxtDays.DateTime)) & ","
                                                    xSql = xSql & "" & SqlParam(myCmd, TxtTimes.Text) & ","
                                                    xSql = xSql & "'" & Me.Name & "',"
                                                    xSql = xSql & "" & SqlParam(myCmd, TxtDocno.Text) & ","
                                                    xSql = xSql & "" & SqlParam(myCmd, ShowFormText(Me.Text)) & ","
                                                    xSql = xSql & "" & SqlParam(myCmd, myDsRecvLot.Tables("Recvlotno").Rows(I1)("Lotno")) & ","
                                                    xSql = xSql & "'" & "Y" & "',"
                                                    xSql = xSql & "" & SqlParam(myCmd, myDsRecvLot.Tables("Recvlotno").Rows(I1)("Lotquan")) & ","
                                                    xSql = xSql & "" & mySumcost3 & ","
                                                    xSql = xSql & "" & SqlParam(myCmd, myDsRecvLot.Tables("Recvlotno").Rows(I1)("Lotamountcost")) & ","
                                                    xSql = xSql & "'" & "" & "',"
                                                    xSql = xSql & "" & 0 & ","
                                                    xSql = xSql & "" & "0.0" & ","
                                                    xSql = xSql & "" & "0.0" & ","
                                                    xSql = xSql & "" & "0.0" & ","
                                                    xSql = xSql & "" & SqlParam(myCmd, myUserCode) & ","
                                                    xSql = xSql & "" & SqlParam(myCmd, myDsRecvLot.Tables("Recvlotno").Rows(I1)("Lotquan")) & ")"
                                                    With myCmd
                                                        .CommandType = CommandType.Text
                                                        .CommandText = xSql
                                                        .Connection = myConn
                                                        .Transaction = myTr
                                                        .ExecuteNonQuery()
                                                    End With

                                                    'Add Into Recvlotno
                                                    myCmd.Parameters.Clear()
                                                    ' Writes back the lot row cleared earlier, copying
                                                    ' every lot column from the dataset row.
                                                    xSql = "Insert Into Recvlotno(Docno,Item,Stcode,Lotno,Lotlocation,Lotquan,Lotcost,Lotsumcost,Lotreducemoney,Lotamountcost,Expdate)"
                                                    xSql = xSql & " Values (" & SqlParam(myCmd, TxtDocno.Text) & ","
                                                    xSql = xSql & "" & SqlParam(myCmd, myDsRecvLot.Tables("Recvlotno").Rows(I1)("Item")) & ","
                                                    xSql = xSql & "" & SqlParam(myCmd, myDsRecvLot.Tables("Recvlotno").Rows(I1)("Stcode")) & ","
                                                    xSql = xSql & "" & SqlParam(myCmd, myDsRecvLot.Tables("Recvlotno").Rows(I1)("Lotno")) & ","
                                                    xSql = xSql & "" & SqlParam(myCmd, myDsRecvLot.Tables("Recvlotno").Rows(I1)("Lotlocation")) & ","
                                                    xSql = xSql & "" & SqlParam(myCmd, myDsRecvLot.Tables("Recvlotno").Rows(I1)("Lotquan")) & ","
                                                    xSql = xSql & "" & SqlParam(myCmd, myDsRecvLot.Tables("Recvlotno").Rows(I1)("Lotcost")) & ","
                                                    xSql = xSql & "" & SqlParam(myCmd, myDsRecvLot.Tables("Recvlotno").Rows(I1)("Lotsumcost")) & ","
                                                    xSql = xSql & "" & SqlParam(myCmd, myDsRecvLot.Tables("Recvlotno").Rows(I1)("Lotreducemoney")) & ","
                                                    xSql = xSql & "" & SqlParam(myCmd, myDsRecvLot.Tables("Recvlotno").Rows(I1)("Lotamountcost")) & ","
                                                    xSql = xSql & "" & SqlParam(myCmd, myDsRecvLot.Tables("Recvlotno").Rows(I1)("Expdate")) & ")"
                                                    With myCmd
                                                        .CommandType = CommandType.Text
                                                        .CommandText = xSql
                                                        .Connection = myConn
                                                        .Transaction = myTr
                                                        .ExecuteNonQuery()
                                                    End With

                                                End If

                                            Next I1

                                        End If
                                    End If
                                End If
                            End If
                        End If
                        ' Resetting after each row stops one item's serial or lot count from
                        ' carrying into the next row's missing-row check.
                        mycount = 0
                    End If

                End If
                ' Moves focus to the next row. Every GetFocusedRowCellValue call in this iteration
                ' reads the row focused here.
                GridView.MoveNext()
            Next
            myCmd.Parameters.Clear()
            ' Cash header and detail rows for this document and form are always removed. They are
            ' written again only for buy type "1".
            xSql = "Delete From Cashhead "
            xSql = xSql & "Where Refdoc=" & SqlParam(myCmd, TxtDocno.Text) & " And Srcdoc= '" & Me.Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            myCmd.Parameters.Clear()
            xSql = "Delete From Cashdetail "
            xSql = xSql & "Where Refdoc=" & SqlParam(myCmd, TxtDocno.Text) & " And Srcdoc= '" & Me.Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Rows come from myDsCash and only those whose Refdoc equals the document number are
            ' used. The header row is written only when the matching row is at index 0, with
            ' Cashstatus "2". Each matching row adds one Cashdetail row.
            If Mid(ComboBuytype.Text, 1, 1) = "1" Then
                For I = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                    If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(I)("Refdoc") Then
                        If I = 0 Then
                            myCmd.Parameters.Clear()
                            xSql = "Insert Into Cashhead (Srcdoc,Srcdes,Refdoc,Cashstatus,Transday,Roundcode,Machineno,Totalcashmoney,"
                            xSql = xSql & " Comments,Personcode,Personname,Usercode,BranchNo) "
                            xSql = xSql & "Values ('" & Me.Name & "',"
                            xSql = xSql & "" & SqlParam(myCmd, ShowFormText(Me.Text)) & ","
                            xSql = xSql & "" & SqlParam(myCmd, TxtDocno.Text) & ","
                            xSql = xSql & "'" & "2" & "',"
                            xSql = xSql & "" & SqlParam(myCmd, CheckDate(TxtDays.DateTime)) & ","
                            xSql = xSql & "" & SqlParam(myCmd, myRoundcode) & ","
                            xSql = xSql & "" & SqlParam(myCmd, myMachineNo) & ","
                            xSql = xSql & "" & SqlParam(myCmd, myDsCash.Tables("View_cash").Rows(I)("Totalcashmoney")) & ","
                            xSql = xSql & "" & SqlParam(myCmd, myDsCash.Tables("View_cash").Rows(I)("Comments")) & ","
                            xSql = xSql & "" & SqlParam(myCmd, myDsCash.Tables("View_cash").Rows(I)("Personcode")) & ","
                            xSql = xSql & "" & SqlParam(myCmd, myDsCash.Tables("View_cash").Rows(I)("Personname")) & ","
                            xSql = xSql & "" & SqlParam(myCmd, myUserCode) & ","
                            xSql = xSql & "" & SqlParam(myCmd, myBranchNo) & ")"
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = xSql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If

                        myCmd.Parameters.Clear()
                        xSql = "Insert Into Cashdetail (Srcdoc,Refdoc,Item,Paytype,Part,Accnumber,Accdays,Cashmoney,Acccode) "
                        xSql = xSql & "Values ('" & Me.Name & "',"
                        xSql = xSql & "" & SqlParam(myCmd, TxtDocno.Text) & ","
                        xSql = xSql & "" & SqlParam(myCmd, myDsCash.Tables("View_cash").Rows(I)("Item")) & ","
                        xSql = xSql & "" & SqlParam(myCmd, myDsCash.Tables("View_cash").Rows(I)("Paytype")) & ","
                        xSql = xSql & "" & SqlParam(myCmd, myDsCash.Tables("View_cash").Rows(I)("Part")) & ","
                        xSql = xSql & "" & SqlParam(myCmd, myDsCash.Tables("View_cash").Rows(I)("Accnumber")) & ","
                        ' Accdays goes through CheckDate like the form's own dates before it is
                        ' stored.
                        xSql = xSql & "" & SqlParam(myCmd, CheckDate(myDsCash.Tables("View_cash").Rows(I)("Accdays"))) & ","
                        xSql = xSql & "" & SqlParam(myCmd, myDsCash.Tables("View_cash").Rows(I)("Cashmoney")) & ","
                        xSql = xSql & "" & SqlParam(myCmd, myDsCash.Tables("View_cash").Rows(I)("Acccode")) & ")"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = xSql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If

                Next I
            End If
            'Add Apcard
            myCmd.Parameters.Clear()
            ' Next Apcard Item for this supplier is the current highest plus one, so a maximum of
            ' 7 gives 8. A supplier with no cards starts at 1. I1 is reused here and no longer
            ' counts loop iterations.
            xSql = "Select Max(Item) As Maxitem From Apcard Where Apcode=" & SqlParam(myCmd, TxtApcode.Text) & ""
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            I1 = 0
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Maxitem")) = False Then
                    I1 = mySqldr.Item("Maxitem")
                End If
            End If
            mySqldr.Close()

            myCmd.Parameters.Clear()
            ' I4 is the first matching card's Totalmoney minus Totalcredit, or 0 when no card or a
            ' NULL result comes back. The card is rebuilt or removed only when I4 is 0.
            xSql = "Select (Totalmoney-Totalcredit) As Totalremains From Apcard Where Refdoc =" & SqlParam(myCmd, TxtDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            Dim I4 As Decimal = 0
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Totalremains")) = False Then
                    I4 = mySqldr.Item("Totalremains")
                End If
            End If
            mySqldr.Close()

            ' For the second buy type the card is deleted and inserted again with Totalmoney and
            ' Totalcredit both set to TxtTotalremain. Payment, reduce and add are 0 and Status is
            ' "X". If I4 is not zero, only a warning is shown and the existing card stays.
            If ComboBuytype.SelectedIndex = 1 Then

                If I4 = 0 Then

                    myCmd.Parameters.Clear()
                    xSql = "Delete From Apcard "
                    xSql = xSql & "Where Refdoc=" & SqlParam(myCmd, TxtDocno.Text) & ""
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = xSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                    myCmd.Parameters.Clear()
                    xSql = "Insert Into Apcard (Apcode,Item,Days,Times,Refdoc,Podoc,Dateline,Part,Totalmoney,Totalpayment,Totalreduce,Totaladd,Totalcredit,Status)"
                    xSql = xSql & "Values (" & SqlParam(myCmd, TxtApcode.Text) & ","
                    ' Apcode and Item make up the card number for the supplier, using the I1 + 1
                    ' worked out above.
                    xSql = xSql & "" & I1 + 1 & ","
                    xSql = xSql & "" & SqlParam(myCmd, CheckDate(TxtDays.DateTime)) & ","
                    xSql = xSql & "" & SqlParam(myCmd, TxtTimes.Text) & ","
                    xSql = xSql & "" & SqlParam(myCmd, TxtDocno.Text) & ","
                    xSql = xSql & "" & SqlParam(myCmd, TxtPodoc.Text) & ","
                    xSql = xSql & "" & SqlParam(myCmd, CheckDate(TxtDateline.DateTime)) & ","
                    xSql = xSql & "" & SqlParam(myCmd, ShowFormText(Me.Text)) & ","
                    xSql = xSql & "" & TxtTotalremain.Value & ","
                    xSql = xSql & "" & "0.0" & ","
                    xSql = xSql & "" & "0.0" & ","
                    xSql = xSql & "" & "0.0" & ","
                    xSql = xSql & "" & TxtTotalremain.Value & ","
                    xSql = xSql & "'" & "X" & "')"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = xSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                Else
                    MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                ' For other buy types the card is only deleted, and again only when I4 is 0.
                If I4 = 0 Then

                    myCmd.Parameters.Clear()
                    xSql = "Delete From Apcard "
                    xSql = xSql & "Where Refdoc=" & SqlParam(myCmd, TxtDocno.Text) & ""
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = xSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With

                Else
                    MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                End If
            End If

            myCmd.Parameters.Clear()
            ' Writes the edit log with action "E" on the same connection and transaction, so a
            ' later rollback also removes the log entry.
            Select Case myDatabasetype
                Case 0 : SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 1 : SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 2 : SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            End Select

            ' myFormParameterStrD is cleared first. It stays empty when the supplier row is
            ' missing or its Acccode is NULL.
            myFormParameterStrD = ""
            myCmd.Parameters.Clear()
            xSql = "Select * From Apcode Where Apcode=" & SqlParam(myCmd, TxtApcode.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Acccode")) = False Then myFormParameterStrD = mySqldr.Item("Acccode")
            End If

            mySqldr.Close()

            'Add StockTotal
            myCmd.Parameters.Clear()
            ' Stock totals are added back only after every Stcard row has been rewritten. This
            ' mirrors the DeleteStockTotal call made at the start of the transaction.
            AddStockTotal(TxtDocno.Text, myTr)

            'Edit itemFHD
            EdititemFHD()

            ' Commit comes after every write, including EdititemFHD. The connection is closed
            ' before account linking runs.
            myTr.Commit()
            myConn.Close()

            ' LinkToAccount runs only when RemoveFromAccount returns True. Both run after Commit,
            ' so they are not part of the rollback above.
            If RemoveFromAccount() = True Then
                LinkToAccount()
            End If
            GridView.MoveFirst()

            ' ClearText runs only when myClearText is "Y". mChkrundoc is set to "N" after every
            ' successful save.
            If myClearText = "Y" Then ClearText()
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                ' Rollback is wrapped in its own Try because it can throw, for example when the
                ' failure came before BeginTransaction. That exception is ignored so the error
                ' message shown above stays the only report.
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Finally runs on every path, including the Exit Sub statements inside Try. The form
            ' caption is always put back to Add mode and the connection is closed.
            Text = SetMode(mFormtext, "Add")
            myCmd.Parameters.Clear()
            myConn.Close()
        End Try
    End Sub

    Private Function SqlParam(ByVal cmd As IDbCommand, ByVal value As Object) As String
        Dim prm As IDbDataParameter = cmd.CreateParameter()
        prm.ParameterName = "@p" & cmd.Parameters.Count
        If value Is Nothing OrElse IsDBNull(value) Then
            prm.Value = String.Empty
        Else
            prm.Value = value
        End If
        cmd.Parameters.Add(prm)
        ' OleDb (type 0) uses positional "?" markers, so SqlParam must be called in the same order
        ' the markers appear in the SQL. The string builders above keep that order because they
        ' append from left to right.
        If myDatabasetype = 0 Then Return "?"
        Return prm.ParameterName
    End Function
#End Region
End Class
