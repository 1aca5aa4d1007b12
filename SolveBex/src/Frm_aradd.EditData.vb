' Saves changes to an existing customer add-on document as one database transaction, driven by the
' form's fields, its line grid and two in-memory tables of serial numbers (mySN) and lots
' (Araddlotno). EditData checks the input and confirms with the user. It then rewrites the
' Araddhead header and deletes and re-inserts the document's detail, stock-card, lot, serial and
' cash rows, or adjusts the Arcard credit balance. It logs the edit and commits, and only after
' the commit touches the accounting link. The connection, command, reader and transaction are
' shared fields reused by every step, and the steps run in a fixed order: stock totals are called
' with "RECALL" before the old rows go and with "CUT" after the new ones are written. AddSqlParam
' binds a value to the shared command and returns the placeholder text, so each statement's
' parameters must be added in the same order they appear in its SQL.
Partial Public Class Frm_aradd
  Inherits Form

  ''' <summary>
  ''' Every early return above the Try leaves the database untouched. Returns inside the Try still
  ''' pass through the Finally block, which resets the run flag, resets the title and closes the
  ''' connection.
  ''' </summary>
  Private Sub EditData()
    ' When the form's edit flag is "N" the method does nothing and shows no message.
    If mCanedit = "N" Then
      Exit Sub
    End If
    ' Three required values are checked before asking the user: a non-blank document number, a
    ' non-blank sale document, and a Newall total that is not zero.
    If Trim(TxtDocno.Text).Length = 0 Then
      MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Exit Sub
    End If
    If Trim(TxtSaledoc.Text).Length = 0 Then
      MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Exit Sub
    End If
    If TxtNewall.Value = 0 Then
      MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Exit Sub
    End If


    Dim I, K, L, S As Integer
    Dim mT, mQ, mC, mS As Decimal
    Dim mLotCount As Integer
    Dim mLotQuan, mLotRemain As Decimal
    Dim mTotaladd, mTX, mTotalmoney, mTotalpayment, mTotalReduce As Decimal


    ' The user must confirm before any connection is opened; answering No leaves everything as it
    ' was.
    If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
      Exit Sub
    End If

    ' myDatabasetype picks the provider: 0 is OleDb, 1 is SQL Server and 2 is MySQL. Any other
    ' value leaves myConn and myCmd holding whatever objects they had before.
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
    Dim mySql As String = ""


    Try
      With myConn
        ' A connection string can only be assigned while the connection is closed, so a connection
        ' left open is closed first.
        If .State = ConnectionState.Open Then .Close()
        .ConnectionString = myStrConn
        .Open()
      End With

      ' The adapter's select command starts with empty text because AddSqlParam needs the command
      ' object to attach the Refdoc parameter to. The real SQL is assigned only after that
      ' parameter exists.
      Select Case myDatabasetype
        Case 0
          myAdapter = New OleDb.OleDbDataAdapter()
          myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
        Case 1
          myAdapter = New SqlClient.SqlDataAdapter()
          myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
        Case 2
          myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter()
          myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
      End Select
      mySql = "Select * From View_cash Where Refdoc=" & AddSqlParam(myAdapter.SelectCommand, "Refdoc", TxtDocno.Text) & " "
      myAdapter.SelectCommand.CommandText = mySql
      Dim myDs As New DataSet
      ' Loads this document's View_cash rows into a local dataset, outside any transaction.
      myAdapter.Fill(myDs, "View_cash")
      'ตรวจสอบใบรับเต็ม
      myCmd.Parameters.Clear()
      ' Checks that the document exists before anything changes. The lookup runs without a
      ' transaction because none has been started yet.
      mySql = "Select * From  Araddhead Where Docno=" & AddSqlParam(myCmd, "Docno", TxtDocno.Text) & " "
      With myCmd
        .CommandType = CommandType.Text
        .CommandText = mySql
        .Connection = myConn
        mySqldr = .ExecuteReader
      End With
      ' Read is called before HasRows is tested; HasRows reports whether the query returned any
      ' row at all.
      mySqldr.Read()
      If mySqldr.HasRows = False Then
        ' A missing document ends the edit here, with the reader and connection closed and no
        ' transaction opened.
        MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        mySqldr.Close()
        myConn.Close()
        Exit Sub
      End If

      mySqldr.Close()
      myCmd.Parameters.Clear()
      ' From here until Commit every statement is enlisted in myTr, so a failure anywhere below is
      ' undone as a unit by the Catch block.
      myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
      ' Called with "RECALL" before this document's old stock-card rows are deleted. Its "CUT"
      ' call comes only after the replacement rows are written, so the two calls bracket the
      ' rewrite.
      UpdateStockTotal(TxtDocno.Text, "RECALL", myTr)
      AddCash()

      'คำนวณเงินเก่า
      Dim mOldall As Decimal = 0

      myCmd.Parameters.Clear()
      ' Re-reads the header inside the transaction to capture the Newall value as it was before
      ' this edit. The credit adjustment further down needs that old figure.
      mySql = "Select * From Araddhead Where Docno =" & AddSqlParam(myCmd, "Docno", TxtDocno.Text) & " "
      With myCmd
        .CommandType = CommandType.Text
        .CommandText = mySql
        .Connection = myConn
        .Transaction = myTr
        mySqldr = .ExecuteReader
      End With
      mySqldr.Read()
      ' If the header row is not found here, mOldall stays 0, and the credit step then treats the
      ' document as having had no previous charge.
      If mySqldr.HasRows = True Then mOldall = mySqldr.Item("Newall")
      mySqldr.Close()

      myCmd.Parameters.Clear()
      ' Text values are bound through AddSqlParam, while the tax rate and the money totals are
      ' written into the SQL as the text of each control's Value. Docno is bound last because it
      ' belongs to the WHERE clause, which comes last; with OleDb's positional "?" markers that
      ' order is required.
      mySql = "Update Araddhead Set "
      mySql = mySql & "Days=" & AddSqlParam(myCmd, "Days", CheckDate(TxtDays.DateTime)) & ","
      mySql = mySql & "Times=" & AddSqlParam(myCmd, "Times", TxtTimes.Text) & ","
      mySql = mySql & "Saledoc=" & AddSqlParam(myCmd, "Saledoc", TxtSaledoc.Text) & ","
      mySql = mySql & "Saleday=" & AddSqlParam(myCmd, "Saleday", CheckDate(TxtSaleday.DateTime)) & ","
      mySql = mySql & "Taxdoc=" & AddSqlParam(myCmd, "Taxdoc", TxtTaxdoc.Text) & ","
      mySql = mySql & "Arcode=" & AddSqlParam(myCmd, "Arcode", TxtArcode.Text) & ","
      mySql = mySql & "Artitle=" & AddSqlParam(myCmd, "Artitle", TxtArtitle.Text) & ","
      mySql = mySql & "Arname=" & AddSqlParam(myCmd, "Arname", TxtArname.Text) & ","
      mySql = mySql & "Araddr1=" & AddSqlParam(myCmd, "Araddr1", TxtAraddr1.Text) & ","
      mySql = mySql & "Araddr2=" & AddSqlParam(myCmd, "Araddr2", TxtAraddr2.Text) & ","
      mySql = mySql & "Aremail=" & AddSqlParam(myCmd, "Aremail", TxtAremail.Text) & ","
      mySql = mySql & "Artel=" & AddSqlParam(myCmd, "Artel", TxtArtel.Text) & ","
      mySql = mySql & "Arfax=" & AddSqlParam(myCmd, "Arfax", TxtArfax.Text) & ","
      ' Only the first character of each combo's text is stored as the code, for example "C" from
      ' a display text beginning with "C".
      mySql = mySql & "Arpricetype=" & AddSqlParam(myCmd, "Arpricetype", Mid(ComboArpricetype.Text, 1, 1)) & ","
      mySql = mySql & "Saletype=" & AddSqlParam(myCmd, "Saletype", Mid(ComboSaletype.Text, 1, 1)) & ","
      mySql = mySql & "Taxtype=" & AddSqlParam(myCmd, "Taxtype", Mid(ComboTaxtype.Text, 1, 1)) & ","
      mySql = mySql & "Taxrate=" & TxtTaxrate.Value & ","
      mySql = mySql & "Reason=" & AddSqlParam(myCmd, "Reason", TxtReason.Text) & ","
      mySql = mySql & "Comments=" & AddSqlParam(myCmd, "Comments", TxtComments.Text) & ","
      mySql = mySql & "Totalamount=" & TxtTotalamount.Value & ","
      mySql = mySql & "Totaltrade=" & TxtTotaltrade.Value & ","
      mySql = mySql & "Totaltax=" & TxtTotaltax.Value & ","
      mySql = mySql & "Totalall=" & TxtTotalall.Value & ","
      mySql = mySql & "Oldmoney=" & TxtOldmoney.Value & ","
      mySql = mySql & "Newmoney=" & TxtNewmoney.Value & ","
      mySql = mySql & "Newdiff=" & TxtNewdiff.Value & ","
      mySql = mySql & "Newtax=" & TxtNewtax.Value & ","
      mySql = mySql & "Newall=" & TxtNewall.Value & ","
      mySql = mySql & "Usercode=" & AddSqlParam(myCmd, "Usercode", Convert.ToString(myUserCode)) & ","
      mySql = mySql & "Artaxid=" & AddSqlParam(myCmd, "Artaxid", LbArtaxid.Text) & ","
      mySql = mySql & "Arbranchcode=" & AddSqlParam(myCmd, "Arbranchcode", Trim(LbArbranchcode.Text)) & ","
      mySql = mySql & "Totalnovat=" & TxtTotalnovat.Value & " "
      mySql = mySql & " Where Docno =" & AddSqlParam(myCmd, "Docno", TxtDocno.Text) & " "
      With myCmd
        .CommandType = CommandType.Text
        .CommandText = mySql
        .Connection = myConn
        .Transaction = myTr
        .ExecuteNonQuery()
      End With

      myCmd.Parameters.Clear()
      ' Both recalculation routines receive the open transaction and run before the detail,
      ' stock-card and lot rows of this document are deleted below.
      RecalcStcardSN(myTr)
      RecalcStcardLot(myTr)


      myCmd.Parameters.Clear()
      ' The detail lines are replaced wholesale: everything for the document is deleted and the
      ' grid is written back row by row, so lines removed in the grid simply disappear.
      mySql = "Delete From Aradddetail "
      mySql = mySql & "Where Docno=" & AddSqlParam(myCmd, "Docno", TxtDocno.Text) & ""
      With myCmd
        .CommandType = CommandType.Text
        .CommandText = mySql
        .Connection = myConn
        .Transaction = myTr
        .ExecuteNonQuery()
      End With

      myCmd.Parameters.Clear()
      ' Only stock-card rows whose Srcdoc is this form's name are removed. Rows that another form
      ' wrote under the same Refdoc are kept.
      mySql = "Delete From Stcard "
      mySql = mySql & "Where Refdoc=" & AddSqlParam(myCmd, "Refdoc", TxtDocno.Text) & " And Srcdoc=" & AddSqlParam(myCmd, "Srcdoc", Me.Name) & " "
      With myCmd
        .CommandType = CommandType.Text
        .CommandText = mySql
        .Connection = myConn
        .Transaction = myTr
        .ExecuteNonQuery()
      End With


      myCmd.Parameters.Clear()
      ' The lot rows are deleted here and re-inserted further down, only for grid lines of SNtype
      ' "F".
      mySql = "Delete From Araddlotno "
      mySql = mySql & "Where Docno=" & AddSqlParam(myCmd, "Docno", TxtDocno.Text) & " "
      With myCmd
        .CommandType = CommandType.Text
        .CommandText = mySql
        .Connection = myConn
        .Transaction = myTr
        .ExecuteNonQuery()
      End With

      ' The grid is walked through its focused row: MoveFirst here and MoveNext at the end of each
      ' pass. Every GetFocusedRowCellValue call therefore reads the current line, and a line with
      ' a blank Stcode is skipped but still advanced past.
      GridView.MoveFirst()
      For I = 0 To GridView.RowCount - 1
        If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
          myCmd.Parameters.Clear()
          ' Freestatus is always written as 'N' and Freelink as 0, whatever the grid holds for
          ' them.
          mySql = "Insert Into Aradddetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,"
          mySql = mySql & " Costtype,Stminus,SNtype,SNshow,Oldquan,Quan,Stquan,Price,Oldsumprice,Sumprice,Cost,Sumcost,"
          mySql = mySql & " Reduceitempercent,Reduceitemmoney,Amount,Freestatus,Freelink,Vatcalc)"
          mySql = mySql & " Values (" & AddSqlParam(myCmd, "Docno", TxtDocno.Text) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Item", GridView.GetFocusedRowCellValue("Item")) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Stcode", Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Stdes", Convert.ToString(GridView.GetFocusedRowCellValue("Stdes"))) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Stgroupcode", Convert.ToString(GridView.GetFocusedRowCellValue("Stgroupcode"))) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Stitem", GridView.GetFocusedRowCellValue("Stitem")) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Usecount", Convert.ToString(GridView.GetFocusedRowCellValue("Usecount"))) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Stcut", GridView.GetFocusedRowCellValue("Stcut")) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Locationcode", Convert.ToString(GridView.GetFocusedRowCellValue("Locationcode"))) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Cuttype", Mid(GridView.GetFocusedRowCellValue("Cuttype"), 1, 1)) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Costtype", Mid(GridView.GetFocusedRowCellValue("Costtype"), 1, 1)) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Stminus", Mid(GridView.GetFocusedRowCellValue("Stminus"), 1, 1)) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "SNtype", Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1)) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "SNshow", Mid(GridView.GetFocusedRowCellValue("SNshow"), 1, 1)) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Oldquan", GridView.GetFocusedRowCellValue("Oldquan")) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Quan", GridView.GetFocusedRowCellValue("Quan")) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Stquan", GridView.GetFocusedRowCellValue("Stquan")) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Price", GridView.GetFocusedRowCellValue("Price")) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Oldsumprice", GridView.GetFocusedRowCellValue("Oldsumprice")) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Sumprice", GridView.GetFocusedRowCellValue("Sumprice")) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Cost", GridView.GetFocusedRowCellValue("Cost")) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Sumcost", GridView.GetFocusedRowCellValue("Sumcost")) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Reduceitempercent", GridView.GetFocusedRowCellValue("Reduceitempercent")) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Reduceitemmoney", GridView.GetFocusedRowCellValue("Reduceitemmoney")) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Amount", GridView.GetFocusedRowCellValue("Amount")) & ","
          mySql = mySql & "'N',"
          mySql = mySql & "0,"
          mySql = mySql & "" & AddSqlParam(myCmd, "Vatcalc", Convert.ToString(GridView.GetFocusedRowCellValue("Vatcalc"))) & ")"
          With myCmd
            .CommandType = CommandType.Text
            .CommandText = mySql
            .Connection = myConn
            .Transaction = myTr
            .ExecuteNonQuery()
          End With

          'Update Stock Card
          K = 0
          ' Stock-card rows are written only for lines with a positive quantity, a real Stcode
          ' (not "-") and Cuttype "Y". SNtype then chooses the serial path ("Y"), the plain path
          ' ("N") or the lot path ("F"); any other SNtype writes nothing.
          If GridView.GetFocusedRowCellValue("Quan") > 0 Then
            If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then
              L = 0
              If GridView.GetFocusedRowCellValue("Cuttype") = "Y" Then
                If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                  ' Counts the serial rows that belong to this line's Item. If there are none, the
                  ' method shows a warning and leaves without committing, and the Finally block
                  ' closes the connection.
                  For S = 0 To myDataset.Tables("mySN").Rows.Count - 1
                    If GridView.GetFocusedRowCellValue("Item") = myDataset.Tables("mySN").Rows(S).Item("Item") Then
                      L += 1
                    End If
                  Next
                  If L = 0 Then
                    MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                  End If
                  If myDataset.Tables("mySN").Rows.Count > 0 Then
                    For S = 0 To myDataset.Tables("mySN").Rows.Count - 1
                      If GridView.GetFocusedRowCellValue("Item") = myDataset.Tables("mySN").Rows(S).Item("Item") Then
                        myCmd.Parameters.Clear()
                        ' The new stock-card number is the current table maximum plus one, re-read
                        ' before every insert so each insert in the loop gets the next number. For
                        ' example, a maximum of 120 gives 121. A NULL maximum (empty table) leaves
                        ' K at its previous value, which is 0 at the start of each grid line.
                        mySql = "Select Max(Stcarditem) As Maxitem From Stcard "
                        With myCmd
                          .CommandType = CommandType.Text
                          .CommandText = mySql
                          .Connection = myConn
                          .Transaction = myTr
                          mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                          If IsDBNull(mySqldr.Item("Maxitem")) = False Then K = mySqldr.Item("Maxitem")
                        End If
                        mySqldr.Close()

                        ' Writes one outgoing row per serial: Outstock is 1.0, both Outcost and
                        ' Outsumcost take the line's unit Cost, and the incoming columns are zero
                        ' or empty. Refstcarditem points at the stock-card row the serial
                        ' originally came in on.
                        mySql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                        mySql = mySql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode)"
                        mySql = mySql & " Values (" & K + 1 & ","
                        mySql = mySql & "" & AddSqlParam(myCmd, "Stcode", Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & ","
                        mySql = mySql & "" & AddSqlParam(myCmd, "Locationcode", Convert.ToString(myDataset.Tables("mySN").Rows(S).Item("SNLocation"))) & ","
                        mySql = mySql & "" & AddSqlParam(myCmd, "Days", CheckDate(TxtDays.DateTime)) & ","
                        mySql = mySql & "" & AddSqlParam(myCmd, "Times", TxtTimes.Text) & ","
                        mySql = mySql & "" & AddSqlParam(myCmd, "Srcdoc", Me.Name) & ","
                        mySql = mySql & "" & AddSqlParam(myCmd, "Refdoc", TxtDocno.Text) & ","
                        mySql = mySql & "" & AddSqlParam(myCmd, "Part", Convert.ToString(ShowFormText(Me.Text))) & ","
                        mySql = mySql & "'',"
                        mySql = mySql & "'',"
                        mySql = mySql & "0.0,"
                        mySql = mySql & "0.0,"
                        mySql = mySql & "0.0,"
                        mySql = mySql & "" & AddSqlParam(myCmd, "Outseries", Convert.ToString(myDataset.Tables("mySN").Rows(S).Item("SN"))) & ","
                        mySql = mySql & "" & AddSqlParam(myCmd, "Refstcarditem", myDataset.Tables("mySN").Rows(S).Item("Stcarditem")) & ","
                        mySql = mySql & "1.0,"
                        mySql = mySql & "" & AddSqlParam(myCmd, "Outcost", GridView.GetFocusedRowCellValue("Cost")) & ","
                        mySql = mySql & "" & AddSqlParam(myCmd, "Outsumcost", GridView.GetFocusedRowCellValue("Cost")) & ","
                        mySql = mySql & "" & AddSqlParam(myCmd, "Usercode", Convert.ToString(myUserCode)) & ")"

                        With myCmd
                          .CommandType = CommandType.Text
                          .CommandText = mySql
                          .Connection = myConn
                          .Transaction = myTr
                          .ExecuteNonQuery()
                        End With

                        myCmd.Parameters.Clear()
                        ' Flags the serial's incoming stock-card row, matched on Stcode, Inseries
                        ' equal to the serial and its Stcarditem, with SNstatus 'N'.
                        mySql = "Update Stcard Set SNstatus='N' Where Stcode =" & AddSqlParam(myCmd, "Stcode", Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                        mySql = mySql & " And Inseries =" & AddSqlParam(myCmd, "Inseries", Convert.ToString(myDataset.Tables("mySN").Rows(S).Item("SN"))) & " And Stcarditem=" & AddSqlParam(myCmd, "Stcarditem", myDataset.Tables("mySN").Rows(S).Item("Stcarditem"))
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
                  If GridView.GetFocusedRowCellValue("SNtype") = "N" Then
                    myCmd.Parameters.Clear()
                    mySql = "Select Max(Stcarditem) As Maxitem From Stcard "
                    With myCmd
                      .CommandType = CommandType.Text
                      .CommandText = mySql
                      .Connection = myConn
                      .Transaction = myTr
                      mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                      If IsDBNull(mySqldr.Item("Maxitem")) = False Then K = mySqldr.Item("Maxitem")
                    End If
                    mySqldr.Close()
                    ' The outgoing cost is the line's Sumcost less its item discount, spread over
                    ' Stquan. For example, Sumcost 500, Reduceitemmoney 50 and Stquan 9 give mT =
                    ' 450 and mQ = 50. A zero Stquan makes the division raise an exception, and
                    ' the Catch block then rolls back.
                    mC = GridView.GetFocusedRowCellValue("Reduceitemmoney")
                    mS = GridView.GetFocusedRowCellValue("Sumcost")
                    mT = mS - mC
                    mQ = mT / GridView.GetFocusedRowCellValue("Stquan")

                    myCmd.Parameters.Clear()
                    mySql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                    mySql = mySql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode)"
                    mySql = mySql & " Values (" & K + 1 & ","
                    mySql = mySql & "" & AddSqlParam(myCmd, "Stcode", Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & ","
                    mySql = mySql & "" & AddSqlParam(myCmd, "Locationcode", Convert.ToString(GridView.GetFocusedRowCellValue("Locationcode"))) & ","
                    mySql = mySql & "" & AddSqlParam(myCmd, "Days", CheckDate(TxtDays.DateTime)) & ","
                    mySql = mySql & "" & AddSqlParam(myCmd, "Times", TxtTimes.Text) & ","
                    mySql = mySql & "" & AddSqlParam(myCmd, "Srcdoc", Me.Name) & ","
                    mySql = mySql & "" & AddSqlParam(myCmd, "Refdoc", TxtDocno.Text) & ","
                    mySql = mySql & "" & AddSqlParam(myCmd, "Part", Convert.ToString(ShowFormText(Me.Text))) & ","
                    mySql = mySql & "'',"
                    mySql = mySql & "'',"
                    mySql = mySql & "0.0,"
                    mySql = mySql & "0.0,"
                    mySql = mySql & "0.0,"
                    mySql = mySql & "'',"
                    mySql = mySql & "0.0,"
                    mySql = mySql & "" & AddSqlParam(myCmd, "Outstock", GridView.GetFocusedRowCellValue("Stquan")) & ","
                    ' The unit cost mQ and the total mT are written into the SQL as the text of
                    ' their Decimal values, not as bound parameters.
                    mySql = mySql & "" & mQ & ","
                    mySql = mySql & "" & mT & ","
                    mySql = mySql & "" & AddSqlParam(myCmd, "Usercode", Convert.ToString(myUserCode)) & ")"

                    With myCmd
                      .CommandType = CommandType.Text
                      .CommandText = mySql
                      .Connection = myConn
                      .Transaction = myTr
                      .ExecuteNonQuery()
                    End With
                  Else
                    If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
                      'ตรวจสอบข้อมูล Lot 
                      mLotCount = 0
                      mLotQuan = 0
                      For S = 0 To myDsArLot.Tables("Araddlotno").Rows.Count - 1
                        If GridView.GetFocusedRowCellValue("Item") = myDsArLot.Tables("Araddlotno").Rows(S).Item("Item") Then
                          mLotCount += 1
                          mLotQuan = mLotQuan + myDsArLot.Tables("Araddlotno").Rows(S).Item("Lotquan")
                        End If
                      Next
                      If mLotCount = 0 Then
                        MessageBox.Show(mWarningMsg9, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                      End If

                      If mLotQuan <> GridView.GetFocusedRowCellValue("Quan") Then
                        MessageBox.Show(mWarningMsg12, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ' On a mismatch the grid's Quan is overwritten with the lot total. For
                        ' example, lots of 3 and 2 against Quan 6 change Quan to 5, so saving
                        ' again can pass this check.
                        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), mLotQuan)
                        Exit Sub
                      End If
                      If myDsArLot.Tables("Araddlotno").Rows.Count > 0 Then
                        For S = 0 To myDsArLot.Tables("Araddlotno").Rows.Count - 1
                          If GridView.GetFocusedRowCellValue("Item") = myDsArLot.Tables("Araddlotno").Rows(S).Item("Item") Then
                            myCmd.Parameters.Clear()
                            mySql = "Select Max(Stcarditem) As Maxitem From Stcard "
                            With myCmd
                              .CommandType = CommandType.Text
                              .CommandText = mySql
                              .Connection = myConn
                              .Transaction = myTr
                              mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            If mySqldr.HasRows = True Then
                              If IsDBNull(mySqldr.Item("Maxitem")) = False Then K = mySqldr.Item("Maxitem")
                            End If
                            mySqldr.Close()

                            'เช็ค LotRemain
                            mLotRemain = 0
                            myCmd.Parameters.Clear()
                            mySql = "Select Lotremain From Stcard  "
                            mySql = mySql & "  Where Stcode =" & AddSqlParam(myCmd, "Stcode", Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                            mySql = mySql & " And Inseries =" & AddSqlParam(myCmd, "Inseries", Convert.ToString(myDsArLot.Tables("Araddlotno").Rows(S).Item("Lotno"))) & " "
                            With myCmd
                              .CommandType = CommandType.Text
                              .CommandText = mySql
                              .Connection = myConn
                              .Transaction = myTr
                              mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            If mySqldr.HasRows = True Then
                              If IsDBNull(mySqldr.Item("Lotremain")) = False Then mLotRemain = mySqldr.Item("Lotremain")
                            End If
                            mySqldr.Close()

                            ' The lot must still hold enough stock. With Lotremain 4 and Lotquan 5
                            ' the result is -1, so the user is warned with the lot number and the
                            ' edit stops before this lot's row is written.
                            If mLotRemain - myDsArLot.Tables("Araddlotno").Rows(S).Item("Lotquan") < 0 Then
                              MessageBox.Show(mWarningMsg11 & " Lot: " & myDsArLot.Tables("Araddlotno").Rows(S).Item("Lotno"), "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                              Exit Sub
                            Else
                              ' K is incremented here, so the insert below uses K itself, where
                              ' the serial and plain paths use K + 1.
                              K = K + 1
                            End If

                            'เขียน STCARD
                            myCmd.Parameters.Clear()
                            mySql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                            mySql = mySql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                            mySql = mySql & " Values (" & K & ","
                            mySql = mySql & "" & AddSqlParam(myCmd, "Stcode", Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & ","
                            mySql = mySql & "" & AddSqlParam(myCmd, "Locationcode", Convert.ToString(myDsArLot.Tables("Araddlotno").Rows(S).Item("Lotlocation"))) & ","
                            mySql = mySql & "" & AddSqlParam(myCmd, "Days", CheckDate(TxtDays.DateTime)) & ","
                            mySql = mySql & "" & AddSqlParam(myCmd, "Times", TxtTimes.Text) & ","
                            mySql = mySql & "" & AddSqlParam(myCmd, "Srcdoc", Me.Name) & ","
                            mySql = mySql & "" & AddSqlParam(myCmd, "Refdoc", TxtDocno.Text) & ","
                            mySql = mySql & "" & AddSqlParam(myCmd, "Part", Convert.ToString(ShowFormText(Me.Text))) & ","
                            mySql = mySql & "'',"
                            mySql = mySql & "'',"
                            mySql = mySql & "0.0,"
                            mySql = mySql & "0.0,"
                            mySql = mySql & "0.0,"
                            mySql = mySql & "" & AddSqlParam(myCmd, "Outseries", Convert.ToString(myDsArLot.Tables("Araddlotno").Rows(S).Item("Lotno"))) & ","
                            ' Lot outgoing rows carry Refstcarditem 0 and their own Lotremain 0.0.
                            ' Quantity and costs come from the in-memory lot row, not from the
                            ' grid line.
                            mySql = mySql & "" & 0 & ","
                            mySql = mySql & "" & AddSqlParam(myCmd, "Outstock", myDsArLot.Tables("Araddlotno").Rows(S).Item("Lotquan")) & ","
                            mySql = mySql & "" & AddSqlParam(myCmd, "Outcost", myDsArLot.Tables("Araddlotno").Rows(S).Item("Lotcost")) & ","
                            mySql = mySql & "" & AddSqlParam(myCmd, "Outsumcost", myDsArLot.Tables("Araddlotno").Rows(S).Item("Lotsumcost")) & ","
                            mySql = mySql & "" & AddSqlParam(myCmd, "Usercode", Convert.ToString(myUserCode)) & ","
                            mySql = mySql & "0.0)"
                            With myCmd
                              .CommandType = CommandType.Text
                              .CommandText = mySql
                              .Connection = myConn
                              .Transaction = myTr
                              .ExecuteNonQuery()
                            End With

                            ' The incoming lot row gets its new remainder and a status: exactly
                            ' zero marks it 'N', anything above marks it 'Y'. For example,
                            ' remaining 10 less 4 leaves 6 with status 'Y'.
                            If mLotRemain - myDsArLot.Tables("Araddlotno").Rows(S).Item("Lotquan") = 0 Then
                              myCmd.Parameters.Clear()
                              mySql = "Update Stcard Set Lotremain=" & AddSqlParam(myCmd, "Lotremain", mLotRemain - myDsArLot.Tables("Araddlotno").Rows(S).Item("Lotquan")) & " ,"
                              mySql = mySql & "SNstatus='N' "
                              mySql = mySql & " Where Stcode =" & AddSqlParam(myCmd, "Stcode", Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                              mySql = mySql & " And Inseries =" & AddSqlParam(myCmd, "Inseries", Convert.ToString(myDsArLot.Tables("Araddlotno").Rows(S).Item("Lotno"))) & " "
                              With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                              End With
                            Else
                              myCmd.Parameters.Clear()
                              mySql = "Update Stcard Set Lotremain=" & AddSqlParam(myCmd, "Lotremain", mLotRemain - myDsArLot.Tables("Araddlotno").Rows(S).Item("Lotquan")) & ", "
                              mySql = mySql & "SNstatus='Y' "
                              mySql = mySql & "  Where Stcode =" & AddSqlParam(myCmd, "Stcode", Convert.ToString(GridView.GetFocusedRowCellValue("Stcode"))) & " "
                              mySql = mySql & " And Inseries =" & AddSqlParam(myCmd, "Inseries", Convert.ToString(myDsArLot.Tables("Araddlotno").Rows(S).Item("Lotno"))) & " "
                              With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                              End With
                            End If

                            myCmd.Parameters.Clear()
                            ' Each lot row is re-inserted from the in-memory table within the same
                            ' pass that wrote its stock-card row.
                            mySql = "Insert Into Araddlotno(Docno,Item,Stcode,Lotno,Lotlocation,Lotquan,Lotprice,Lotsumprice,Lotcost,Lotsumcost,Lotreducemoney,Lotamount) "
                            mySql = mySql & " Values (" & AddSqlParam(myCmd, "Docno", TxtDocno.Text) & ","
                            mySql = mySql & "" & AddSqlParam(myCmd, "Item", myDsArLot.Tables("Araddlotno").Rows(S).Item("Item")) & ","
                            mySql = mySql & "" & AddSqlParam(myCmd, "Stcode", Convert.ToString(myDsArLot.Tables("Araddlotno").Rows(S).Item("Stcode"))) & ","
                            mySql = mySql & "" & AddSqlParam(myCmd, "Lotno", Convert.ToString(myDsArLot.Tables("Araddlotno").Rows(S).Item("Lotno"))) & ","
                            mySql = mySql & "" & AddSqlParam(myCmd, "Lotlocation", Convert.ToString(myDsArLot.Tables("Araddlotno").Rows(S).Item("Lotlocation"))) & ","
                            mySql = mySql & "" & AddSqlParam(myCmd, "Lotquan", myDsArLot.Tables("Araddlotno").Rows(S).Item("Lotquan")) & ","
                            mySql = mySql & "" & AddSqlParam(myCmd, "Lotprice", myDsArLot.Tables("Araddlotno").Rows(S).Item("Lotprice")) & ","
                            mySql = mySql & "" & AddSqlParam(myCmd, "Lotsumprice", myDsArLot.Tables("Araddlotno").Rows(S).Item("Lotsumprice")) & ","
                            mySql = mySql & "" & AddSqlParam(myCmd, "Lotcost", myDsArLot.Tables("Araddlotno").Rows(S).Item("Lotcost")) & ","
                            mySql = mySql & "" & AddSqlParam(myCmd, "Lotsumcost", myDsArLot.Tables("Araddlotno").Rows(S).Item("Lotsumcost")) & ","
                            mySql = mySql & "" & AddSqlParam(myCmd, "Lotreducemoney", myDsArLot.Tables("Araddlotno").Rows(S).Item("Lotreducemoney")) & ","
                            mySql = mySql & "" & AddSqlParam(myCmd, "Lotamount", myDsArLot.Tables("Araddlotno").Rows(S).Item("Lotamount")) & ")"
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

              ' L only counts serial rows for one line, so it is cleared before the next grid
              ' line.
              L = 0

            End If
          End If
        End If

        GridView.MoveNext()
      Next
      '-----------------------------------------บันทึกTABLE SN---------------------------------------------------------------
      myCmd.Parameters.Clear()
      ' The serial table is rebuilt from mySN for the whole document. Rows with a blank SN are
      ' skipped, and a row is stored whatever the Cuttype of its line.
      mySql = "Delete From AraddSN "
      mySql = mySql & "Where Docno=" & AddSqlParam(myCmd, "Docno", TxtDocno.Text) & ""
      With myCmd
        .CommandType = CommandType.Text
        .CommandText = mySql
        .Connection = myConn
        .Transaction = myTr
        .ExecuteNonQuery()
      End With
      For I = 0 To myDataset.Tables("mySN").Rows.Count - 1
        If Trim(myDataset.Tables("mySN").Rows(I).Item("SN")).Length > 0 Then
          myCmd.Parameters.Clear()
          mySql = "Insert Into AraddSN(Docno,Item,SN,SNLocation,Stcarditem)"
          mySql = mySql & " Values (" & AddSqlParam(myCmd, "Docno", TxtDocno.Text) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Item", myDataset.Tables("mySN").Rows(I).Item("Item")) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "SN", Convert.ToString(myDataset.Tables("mySN").Rows(I).Item("SN"))) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "SNLocation", Convert.ToString(myDataset.Tables("mySN").Rows(I).Item("SNLocation"))) & ","
          mySql = mySql & "" & AddSqlParam(myCmd, "Stcarditem", myDataset.Tables("mySN").Rows(I).Item("Stcarditem")) & ")"
          With myCmd
            .CommandType = CommandType.Text
            .CommandText = mySql
            .Connection = myConn
            .Transaction = myTr
            .ExecuteNonQuery()
          End With
        End If
      Next

      '-----------------------------------------ลบจากบัญชี---------------------------------------------------------------
      myCmd.Parameters.Clear()
      ' Both cash tables are cleared for this document and form on every edit. They are
      ' repopulated only when the sale type is cash, so switching the sale type away from cash
      ' leaves no cash rows.
      mySql = "Delete From Cashhead "
      mySql = mySql & "Where Refdoc=" & AddSqlParam(myCmd, "Refdoc", TxtDocno.Text) & "  And Srcdoc=" & AddSqlParam(myCmd, "Srcdoc", Me.Name) & " "
      With myCmd
        .CommandType = CommandType.Text
        .CommandText = mySql
        .Connection = myConn
        .Transaction = myTr
        .ExecuteNonQuery()
      End With

      myCmd.Parameters.Clear()
      mySql = "Delete From Cashdetail "
      mySql = mySql & "Where Refdoc=" & AddSqlParam(myCmd, "Refdoc", TxtDocno.Text) & " And Srcdoc=" & AddSqlParam(myCmd, "Srcdoc", Me.Name) & " "
      With myCmd
        .CommandType = CommandType.Text
        .CommandText = mySql
        .Connection = myConn
        .Transaction = myTr
        .ExecuteNonQuery()
      End With

      ' Index 0 of ComboSaletype takes the cash path and index 1 the credit path below; any other
      ' index writes neither. Cash rows come from myDsCash, and only rows whose Refdoc equals the
      ' form's document number are copied.
      If ComboSaletype.SelectedIndex = 0 Then
        ' Cashhead is written once, from the first View_cash row that belongs to this document.
        ' Every matching row becomes one Cashdetail line with its own Item.
        Dim bCashhead As Boolean = False
        For I = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
          If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(I).Item("Refdoc") Then
            If Not bCashhead Then
              bCashhead = True
              myCmd.Parameters.Clear()
              mySql = "Insert Into Cashhead (Srcdoc,Srcdes,Refdoc,Cashstatus,Transday,Roundcode,Machineno,Totalcashmoney,"
              mySql = mySql & " Comments,Personcode,Personname,Usercode,BranchNo) "
              mySql = mySql & "Values (" & AddSqlParam(myCmd, "Srcdoc", Me.Name) & ","
              mySql = mySql & "" & AddSqlParam(myCmd, "Srcdes", Convert.ToString(ShowFormText(Me.Text))) & ","
              mySql = mySql & "" & AddSqlParam(myCmd, "Refdoc", TxtDocno.Text) & ","
              ' Cashstatus is always stored as the literal '1'.
              mySql = mySql & "'1',"
              mySql = mySql & "" & AddSqlParam(myCmd, "Transday", CheckDate(TxtDays.DateTime)) & ","
              mySql = mySql & "" & AddSqlParam(myCmd, "Roundcode", Convert.ToString(myRoundcode)) & ","
              mySql = mySql & "" & AddSqlParam(myCmd, "Machineno", Convert.ToString(myMachineNo)) & ","
              mySql = mySql & "" & AddSqlParam(myCmd, "Totalcashmoney", myDsCash.Tables("View_cash").Rows(I).Item("Totalcashmoney")) & ","
              mySql = mySql & "" & AddSqlParam(myCmd, "Comments", Convert.ToString(myDsCash.Tables("View_cash").Rows(I).Item("Comments"))) & ","
              mySql = mySql & "" & AddSqlParam(myCmd, "Personcode", Convert.ToString(myDsCash.Tables("View_cash").Rows(I).Item("Personcode"))) & ","
              mySql = mySql & "" & AddSqlParam(myCmd, "Personname", Convert.ToString(myDsCash.Tables("View_cash").Rows(I).Item("Personname"))) & ","
              mySql = mySql & "" & AddSqlParam(myCmd, "Usercode", Convert.ToString(myUserCode)) & ","
              mySql = mySql & "" & AddSqlParam(myCmd, "BranchNo", Convert.ToString(myBranchNo)) & ")"
              With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
              End With
            End If
            myCmd.Parameters.Clear()
            mySql = "Insert Into Cashdetail (Srcdoc,Refdoc,Item,Paytype,Part,Accnumber,Accdays,Cashmoney,Acccode)"
            mySql = mySql & "Values (" & AddSqlParam(myCmd, "Srcdoc", Me.Name) & ","
            mySql = mySql & "" & AddSqlParam(myCmd, "Refdoc", TxtDocno.Text) & ","
            mySql = mySql & "" & AddSqlParam(myCmd, "Item", myDsCash.Tables("View_cash").Rows(I).Item("Item")) & ","
            mySql = mySql & "" & AddSqlParam(myCmd, "Paytype", Convert.ToString(myDsCash.Tables("View_cash").Rows(I).Item("Paytype"))) & ","
            mySql = mySql & "" & AddSqlParam(myCmd, "Part", Convert.ToString(myDsCash.Tables("View_cash").Rows(I).Item("Part"))) & ","
            mySql = mySql & "" & AddSqlParam(myCmd, "Accnumber", Convert.ToString(myDsCash.Tables("View_cash").Rows(I).Item("Accnumber"))) & ","
            ' Each row's Accdays value is passed through CheckDate before it is bound.
            mySql = mySql & "" & AddSqlParam(myCmd, "Accdays", CheckDate(myDsCash.Tables("View_cash").Rows(I).Item("Accdays"))) & ","
            mySql = mySql & "" & AddSqlParam(myCmd, "Cashmoney", myDsCash.Tables("View_cash").Rows(I).Item("Cashmoney")) & ","
            mySql = mySql & "" & AddSqlParam(myCmd, "Acccode", Convert.ToString(myDsCash.Tables("View_cash").Rows(I).Item("Acccode"))) & ")"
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

      'เคลียร์เครดิต -----------------------------------------------------------------------------------------------------------
      If ComboSaletype.SelectedIndex = 1 Then
        ' All balances start at zero, so a sale document with no Arcard row yields zero figures.
        ' The UPDATE's WHERE then matches nothing and no card changes.
        mTotalmoney = 0
        mTotalpayment = 0
        mTotalReduce = 0
        mTotaladd = 0
        mTX = 0
        myCmd.Parameters.Clear()
        ' The credit card is keyed by the sale document number from TxtSaledoc, not by this add-on
        ' document's number.
        mySql = "Select * From Arcard Where Refdoc =" & AddSqlParam(myCmd, "Refdoc", TxtSaledoc.Text) & " "
        With myCmd
          .CommandType = CommandType.Text
          .CommandText = mySql
          .Connection = myConn
          .Transaction = myTr
          mySqldr = .ExecuteReader
        End With
        mySqldr.Read()
        If mySqldr.HasRows = True Then
          mTotalmoney = mySqldr.Item("Totalmoney")
          mTotalpayment = mySqldr.Item("Totalpayment")
          mTotalReduce = mySqldr.Item("Totalreduce")
          mTotaladd = mySqldr.Item("Totaladd")
        End If
        mySqldr.Close()
        ' The outstanding credit is recomputed as money less payments less reductions plus the
        ' adjusted add-on total. For example, Totalmoney 1000, Totalpayment 300, Totalreduce 50,
        ' Totaladd 200, old Newall 120 and new Newall 150 give Totaladd 230 and Totalcredit 880.
        mTX = mTotalmoney - mTotalpayment - mTotalReduce + (mTotaladd - mOldall + TxtNewall.Value)
        myCmd.Parameters.Clear()
        mySql = "Update Arcard Set "
        ' Totaladd has this document's old charge taken out and the new one added.
        mySql = mySql & "Totaladd =" & (mTotaladd - mOldall + TxtNewall.Value) & ","
        mySql = mySql & "Totalcredit =" & mTX & " "
        mySql = mySql & " Where Refdoc =" & AddSqlParam(myCmd, "Refdoc", TxtSaledoc.Text) & " "
        With myCmd
          .CommandType = CommandType.Text
          .CommandText = mySql
          .Connection = myConn
          .Transaction = myTr
          .ExecuteNonQuery()
        End With
      End If

      '----------------------------------------------------------------------------------------------------------------------
      myCmd.Parameters.Clear()
      ' The audit entry uses action code "E". The routine is chosen by provider and runs on the
      ' same connection, command and transaction, so the log is committed or rolled back together
      ' with the edit.
      Select Case myDatabasetype
        Case Is = 0
          SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
        Case Is = 1
          SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
        Case Is = 2
          SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
      End Select


      ' Cleared first so that a customer with no Arcode row, or a NULL Acccode, leaves it empty
      ' rather than holding a value from an earlier save.
      myFormParameterStrD = ""
      myCmd.Parameters.Clear()
      mySql = "Select * From Arcode Where Arcode=" & AddSqlParam(myCmd, "Arcode", TxtArcode.Text) & " "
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
      myCmd.Parameters.Clear()

      ' EdititemFHD runs inside the transaction. UpdateStockTotal with "CUT" is the last step
      ' before Commit, after every stock-card row has been rewritten.
      EdititemFHD()
      UpdateStockTotal(TxtDocno.Text, "CUT", myTr)

      ' Commit makes all the changes above permanent together. The grid is then refocused on its
      ' first line.
      myTr.Commit()
      myConn.Close()
      GridView.MoveFirst()

      ' The accounting link runs after the commit and outside the transaction: LinkToAccount is
      ' called only when RemoveFromAccount returns True. The form is then cleared only when
      ' myClearText is "Y".
      If RemoveFromAccount() = True Then LinkToAccount()
      If myClearText = "Y" Then ClearText()

    Catch ex As Exception
      ' Any exception shows the error text and attempts a rollback. A failing rollback, for
      ' example when the error came before BeginTransaction, is swallowed so that the Finally
      ' block still runs.
      MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Try
        myTr.Rollback()
      Catch
      End Try
    Finally
      ' Runs after success, after any exception and after every Exit Sub inside the Try. It clears
      ' the run-document flag, puts the title back into Add mode and closes the connection again.
      mChkrundoc = "N"
      Me.Text = SetMode(mFormtext, "Add")
      myConn.Close()
    End Try
  End Sub

  Private Function AddSqlParam(ByVal cmd As IDbCommand, ByVal name As String, ByVal value As Object) As String
    Dim p As IDbDataParameter = cmd.CreateParameter()
    p.ParameterName = "@" & name
    p.Value = If(value Is Nothing, CObj(DBNull.Value), value)
    cmd.Parameters.Add(p)
    If myDatabasetype = 0 Then Return "?"
    Return "@" & name
  End Function


End Class
