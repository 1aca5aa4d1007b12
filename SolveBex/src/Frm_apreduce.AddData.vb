Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Partial Public Class Frm_apreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves a new price-reduction document against a goods-receive document inside one
    ''' transaction. It writes the header and detail lines, stock-card movements for each line,
    ''' serial and lot records, and either cash records or a supplier-card update, plus a log entry.
    ''' It then commits and calls LinkToAccount. The checks before the Try return without opening a
    ''' connection. Every exit inside the Try, including stops found mid-save, passes through
    ''' Finally. Only the Catch path calls Rollback.
    ''' </summary>
    Private Sub AddData()
        ' mCanadd "N" blocks adding silently, with no message, before any other check runs.
        If mCanadd = "N" Then
            Exit Sub
        End If

        ' An empty grid means there are no lines to reduce, so nothing is opened or saved.
        If GridView.RowCount = 0 Then
            MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        Dim mySql As String
        Dim I As Integer
        Dim myReduceitemMoney, myCostBalance As Decimal
        Dim myallcost, mymovingcost As Decimal
        Dim mystcarditem, myinstock, K1 As Integer
        Dim myinsumcost As Decimal
        Dim myLotAmountCost As Decimal
        Dim mylotinstock, myoutstock, myincost As Decimal
        Dim I1, myFifoitem, mystkfifo, mystk, myFIFO, myRow As Integer
        Dim n As Integer
        Dim mySumiss As Decimal
        Dim mytotalgetmoney, mytotalpayment, mytotalreducemoney, mytotaladdmoney, myarremain As Decimal


        ' The document number must be non-blank even when run-numbering later replaces it with a
        ' generated one.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The receive document number selects the receive lines for the stock check, the serial
        ' rows to mark and the supplier card, so it must be given.
        If Trim(TxtRecvdoc.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg6, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Confirmation is the last step before any database work; answering No leaves without
        ' creating or opening a connection.
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' myDatabasetype picks the provider: 0 OleDb, 1 SQL Server client, 2 MySQL. Any other
        ' value keeps the previous myConn and myCmd objects, which is why their state is checked
        ' below.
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

        mySql = ""

        Try

            ' myConn is a form field, so a connection object left open by an earlier run is closed
            ' before the connection string is set again.
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            ' The adapter's select command starts with empty text so SqlText can attach its
            ' parameter to that command first; the real text is set right after.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)

                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select
            ' Netstock starts as a copy of Quan so the filled table has a writable column for each
            ' receive line; the loop below overwrites it with the on-hand figure.
            mySql = "Select Recvdetail.*,Quan As Netstock From Recvdetail Where Docno=" & SqlText(myAdapter.SelectCommand, TxtRecvdoc.Text)
            myAdapter.SelectCommand.CommandText = mySql
            ds = New DataSet
            myAdapter.Fill(ds, "Recvdetail")
            Dim mysumitem1, mysumitem2, mysumitem3 As Decimal
            mysumitem1 = 0
            mysumitem2 = 0
            'ตรวจสอบสินค้าทั้งหมด
            For I1 = 0 To ds.Tables("Recvdetail").Rows.Count - 1
                ' For each receive line, on hand at its product and location is (sum Instock - sum
                ' Outstock on Stcard) + sum Stremain on Stcoderemain. For example, 100 in, 40 out
                ' and 5 remaining give Netstock 65. These reads happen before BeginTransaction, so
                ' they are not part of it.
                mysumitem1 = 0
                mysumitem2 = 0
                ' Clearing parameters before every statement restarts SqlText naming at @p0. For
                ' OleDb, it also keeps the positional ? marks matched to this statement's own
                ' values.
                myCmd.Parameters.Clear()
                mySql = "Select Sum(Instock) As Instocks,Sum(Outstock) As Outstocks From Stcard Where Stcode=" & SqlText(myCmd, ds.Tables("Recvdetail").Rows(I1).Item("Stcode")) & " And Locationcode=" & SqlText(myCmd, ds.Tables("Recvdetail").Rows(I1).Item("Locationcode")) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                ' An aggregate query always returns one row. Sum over no matching rows yields
                ' NULL, which the IsDBNull checks turn into a total of 0.
                mySqldr.Read()
                If mySqldr.HasRows Then
                    If Not IsDBNull(mySqldr("Instocks")) Then
                        mysumitem1 = mySqldr("Instocks")
                    End If
                    If Not IsDBNull(mySqldr("Outstocks")) Then
                        mysumitem2 = mySqldr("Outstocks")
                    End If
                End If
                mySqldr.Close()

                mysumitem3 = 0
                myCmd.Parameters.Clear()
                mySql = " Select Sum(Stremain) As ChkStremain From Stcoderemain  " _
                     & " Where Stcode=" & SqlText(myCmd, ds.Tables("Recvdetail").Rows(I1).Item("Stcode")) & " And Locationcode=" & SqlText(myCmd, ds.Tables("Recvdetail").Rows(I1).Item("Locationcode")) & " "
                ' The text begins with a space; Mid from position 2 drops that first character and
                ' leaves the rest of the SQL unchanged.
                mySql = Mid(mySql, 2)
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows Then
                    If Not IsDBNull(mySqldr("ChkStremain")) Then
                        mysumitem3 = mySqldr("ChkStremain")
                    End If
                End If
                mySqldr.Close()
                ' The result is written into the in-memory Recvdetail table only; the Stminus
                ' check further down compares each line's required quantity against it.
                ds.Tables("Recvdetail").Rows(I1).Item("Netstock") = (mysumitem1 - mysumitem2) + mysumitem3
            Next

            ' Every statement from here to Commit runs in this ReadCommitted transaction, and each
            ' command below is given myTr before it executes.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' Numbering runs only when both the run-document setting and mChkrundoc are "Y";
            ' otherwise the typed TxtDocno is kept as it is.
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    myCmd.Parameters.Clear()
                    ' Locks the branch row first, so only one save at a time reads and bumps the run.
                    mySql = "Update Docno Set Apreducedocrun=Apreducedocrun Where BranchNo = " & SqlText(myCmd, myBranchNo)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                    myCmd.Parameters.Clear()
                    ' Reads the branch's numbering row after the lock. If the branch has no row,
                    ' TxtDocno keeps its typed value and the run is not advanced.
                    mySql = "Select * From Docno Where BranchNo = " & SqlText(myCmd, myBranchNo)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then

                        If myWorkBranch = "Y" Then
                            ' With work branches on, the number is prefix + branch + "-" +
                            ' RunDigit(run + 1). For example, prefix "RD", branch "01" and stored
                            ' run 41 give "RD01-" followed by RunDigit(42); without work branches,
                            ' the branch part and dash are left out.
                            TxtDocno.Text = Trim(mySqldr("Apreducedocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr("Apreducedocrun") + 1)
                        Else
                            TxtDocno.Text = Trim(mySqldr("Apreducedocref")) & RunDigit(mySqldr("Apreducedocrun") + 1)
                        End If

                        ' myFifoitem is borrowed here only to hold the next run value. It is
                        ' written back so the stored run equals the number just used: 41 becomes
                        ' 42.
                        myFifoitem = mySqldr("Apreducedocrun")
                        myFifoitem = myFifoitem + 1    'set New Item

                        ' The reader must be closed before the same connection runs the update.
                        ' The Close after the If also covers the case where the branch row was
                        ' missing.
                        mySqldr.Close()
                        myCmd.Parameters.Clear()
                        mySql = "Update Docno Set Apreducedocrun=" & myFifoitem _
                                & " Where BranchNo = " & SqlText(myCmd, myBranchNo)
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    mySqldr.Close()
                End If
            End If

            myCmd.Parameters.Clear()
            ' The duplicate check uses the final number, typed or generated. A match shows mDupMsg
            ' and leaves without Commit, so the advanced run is not committed either; Finally
            ' still closes the connection.
            mySql = "Select * From  Apreducehead Where Docno=" & SqlText(myCmd, TxtDocno.Text)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()
            myCmd.Parameters.Clear()
            ' AddCash is called only after the number is final and the duplicate check has passed,
            ' and before the header is inserted.
            AddCash()

            myCmd.Parameters.Clear()
            ' The header copies supplier details, buy and tax type codes and all totals from the
            ' form. Text values become parameters, while numeric box values and CheckDate results
            ' are written straight into the SQL text.
            mySql = "Insert Into Apreducehead (Docno,Days,Times,Recvdoc,Recvday,Refdoc,Apcode,Aptitle,Apname,Apaddr1,Apaddr2,Apemail,Aptel,"
            mySql = mySql & " Apfax,Buytype,Taxtype,Taxrate,Reason,Comments,Totalamount,Totaltrade,Totaltax,Totalall,Oldmoney,Newmoney,Newdiff,"
            mySql = mySql & " Newtax,Newall,Usercode,Aptaxid,Apbranchcode,BranchNo,Totalnovat) "
            ' SqlText adds a parameter and returns its placeholder, so placeholders must appear in
            ' the text in the same order as the SqlText calls. OleDb binds ? marks by position
            ' only.
            mySql = mySql & "Values (" & SqlText(myCmd, TxtDocno.Text) & ","                '1
            mySql = mySql & "'" & CheckDate(TxtDays.DateTime) & "',"                        '2
            mySql = mySql & "" & SqlText(myCmd, TxtTimes.Text) & ","                        '3
            mySql = mySql & "" & SqlText(myCmd, TxtRecvdoc.Text) & ","                      '4
            mySql = mySql & "'" & CheckDate(TxtRecvday.DateTime) & "',"                     '5
            mySql = mySql & "" & SqlText(myCmd, TxtPodoc.Text) & ","                        '6
            mySql = mySql & "" & SqlText(myCmd, TxtApcode.Text) & ","                       '7
            mySql = mySql & "" & SqlText(myCmd, TxtAptitle.Text) & ","                      '8
            mySql = mySql & "" & SqlText(myCmd, TxtApname.Text) & ","                       '9
            mySql = mySql & "" & SqlText(myCmd, TxtApaddr1.Text) & ","                      '10
            mySql = mySql & "" & SqlText(myCmd, TxtApaddr2.Text) & ","                      '11
            mySql = mySql & "" & SqlText(myCmd, TxtApemail.Text) & ","                      '12
            mySql = mySql & "" & SqlText(myCmd, TxtAptel.Text) & ","                        '13
            mySql = mySql & "" & SqlText(myCmd, TxtApfax.Text) & ","                        '14
            ' Only the first character of the combo text is stored as the buy-type code; the tax
            ' type below uses the same rule.
            mySql = mySql & "" & SqlText(myCmd, Mid(ComboBuytype.Text, 1, 1)) & ","         '15
            mySql = mySql & "" & SqlText(myCmd, Mid(ComboTaxtype.Text, 1, 1)) & ","         '16
            mySql = mySql & "" & TxtTaxrate.Value & ","                                     '17
            mySql = mySql & "" & SqlText(myCmd, TxtReason.Text) & ","                       '18
            mySql = mySql & "" & SqlText(myCmd, TxtComments.Text) & ","                     '19
            mySql = mySql & "" & TxtTotalamount.Value & ","
            mySql = mySql & "" & TxtTotaltrade.Value & ","
            mySql = mySql & "" & TxtTotaltax.Value & ","
            mySql = mySql & "" & TxtTotalall.Value & ","
            mySql = mySql & "" & TxtOldmoney.Value & ","
            mySql = mySql & "" & TxtNewmoney.Value & ","
            mySql = mySql & "" & TxtNewdiff.Value & ","
            mySql = mySql & "" & TxtNewtax.Value & ","
            mySql = mySql & "" & TxtNewall.Value & ","
            mySql = mySql & "" & SqlText(myCmd, myUserCode) & ","
            mySql = mySql & "" & SqlText(myCmd, LbAptaxid.Text) & ","
            mySql = mySql & "" & SqlText(myCmd, Trim(LbApbranchcode.Text)) & ","
            mySql = mySql & "" & SqlText(myCmd, myBranchNo) & ","
            mySql = mySql & "" & TxtTotalnovat.Value & ")"


            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            '---Account Stcard ---
            mystcarditem = 0
            myCmd.Parameters.Clear()
            ' Stcarditem is numbered across the whole Stcard table, not per product. The maximum
            ' is read once inside the transaction and then counted up locally for each insert: max
            ' 120 gives 121, 122 and so on. An empty table gives 0, so the first new item is 1.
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
                If Not IsDBNull(mySqldr("MaxStcarditem")) Then
                    mystcarditem = mySqldr("MaxStcarditem")
                End If
            End If
            mySqldr.Close()
            '------------
            GridView.MoveFirst()
            For I = 0 To GridView.RowCount - 1
                ' Lines with a blank code or a blank description are neither saved nor moved in
                ' stock.
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 And Trim(GridView.GetFocusedRowCellValue("Stdes")).Length > 0 Then
                    myCmd.Parameters.Clear()
                    mySql = "Insert Into Apreducedetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,"
                    mySql = mySql & " Costtype,Stminus,SNtype,SNshow,Oldquan,Quan,Stquan,Cost,Oldsumcost,Sumcost,Reduceitempercent,Reduceitemmoney,Amount,Vatcalc)"
                    mySql = mySql & " Values (" & SqlText(myCmd, TxtDocno.Text) & ","                                   '1
                    ' Numeric cells go through SqlNumber straight into the SQL text; text cells
                    ' become parameters through SqlText.
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Item")) & ","                                          '2
                    mySql = mySql & "" & SqlText(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & ","                '3
                    mySql = mySql & "" & SqlText(myCmd, GridView.GetFocusedRowCellValue("Stdes")) & ","                 '4
                    mySql = mySql & "" & SqlText(myCmd, GridView.GetFocusedRowCellValue("Stgroupcode")) & ","           '5
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stitem")) & ","                                          '6
                    mySql = mySql & "" & SqlText(myCmd, GridView.GetFocusedRowCellValue("Usecount")) & ","              '7
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stcut")) & ","                              '8
                    mySql = mySql & "" & SqlText(myCmd, GridView.GetFocusedRowCellValue("Locationcode")) & ","          '9
                    mySql = mySql & "" & SqlText(myCmd, Mid(GridView.GetFocusedRowCellValue("Cuttype"), 1, 1)) & ","  '10
                    mySql = mySql & "" & SqlText(myCmd, Mid(GridView.GetFocusedRowCellValue("Costtype"), 1, 1)) & "," '11
                    mySql = mySql & "" & SqlText(myCmd, Mid(GridView.GetFocusedRowCellValue("Stminus"), 1, 1)) & ","  '12
                    mySql = mySql & "" & SqlText(myCmd, Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1)) & ","   '13
                    mySql = mySql & "" & SqlText(myCmd, Mid(GridView.GetFocusedRowCellValue("SNshow"), 1, 1)) & ","   '14
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Oldquan")) & ","                                      '15
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Quan")) & ","                                      '16
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stquan")) & ","                                      '17
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","                                 '18
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Oldsumcost")) & ","                           '19
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Sumcost")) & ","                              '20
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitempercent")) & ","                    '21
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitemmoney")) & ","                      '22
                    mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Amount")) & ","                               '23
                    mySql = mySql & "" & SqlText(myCmd, GridView.GetFocusedRowCellValue("Vatcalc")) & ")"              '24
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                    '.............. Check status Serial Number.................
                    myinstock = 0
                    ' Stock moves only for a positive quantity, a real product (code other than
                    ' "-") and Cuttype "Y". SNtype then picks serial ("Y"), plain ("N") or lot
                    ' ("F") handling; any other SNtype moves nothing.
                    If GridView.GetFocusedRowCellValue("Quan") > 0 Then
                        If GridView.GetFocusedRowCellValue("Stcode") <> "-" Then
                            mystkfifo = 0
                            If GridView.GetFocusedRowCellValue("Cuttype") = "Y" Then
                                If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
                                    ' Serial rows come from the mySN table of myDataset. Only rows
                                    ' for this line's Item with Chktype "Y" are used, and each
                                    ' gives one stock-out of a single unit.
                                    If myDataset.Tables("mySN").Rows.Count > 0 Then
                                        For K1 = 0 To myDataset.Tables("mySN").Rows.Count - 1
                                            If GridView.GetFocusedRowCellValue("Item") = myDataset.Tables("mySN").Rows(K1).Item("Item") And myDataset.Tables("mySN").Rows(K1).Item("Chktype") = "Y" Then
                                                'Check Update instock in Table Stcard

                                                myCmd.Parameters.Clear()
                                                ' Marks the serial's incoming Stcard row, the one
                                                ' holding this serial in Inseries and the receive
                                                ' document in Refdoc, with SNstatus 'N'.
                                                mySql = "Update Stcard Set"
                                                mySql = mySql & " SNstatus='N'"
                                                mySql = mySql & " Where Inseries=" & SqlText(myCmd, myDataset.Tables("mySN").Rows(K1).Item("SN")) & " "
                                                mySql = mySql & " And Refdoc=" & SqlText(myCmd, Trim(TxtRecvdoc.Text)) & " "
                                                With myCmd
                                                    .CommandType = CommandType.Text
                                                    .CommandText = mySql
                                                    .Connection = myConn
                                                    .Transaction = myTr
                                                    .ExecuteNonQuery()
                                                End With
                                                ' Each serial takes its own Stcard number from the
                                                ' shared counter.
                                                mystcarditem = mystcarditem + 1
                                                ' Insert Data Stcard
                                                myCmd.Parameters.Clear()
                                                ' The stock-out row has zero in-side values, the
                                                ' serial in Outseries, Refstcarditem from the mySN
                                                ' row, Outstock 1 and the line Cost as both unit and
                                                ' total out cost. Its location is the serial's
                                                ' SNLocation, not the line's Locationcode.
                                                mySql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                                mySql = mySql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                                mySql = mySql & " Values (" & mystcarditem & ","
                                                mySql = mySql & "" & SqlText(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & ","
                                                mySql = mySql & "" & SqlText(myCmd, myDataset.Tables("mySN").Rows(K1).Item("SNLocation")) & ","
                                                mySql = mySql & "'" & CheckDate(TxtDays.DateTime) & "',"
                                                mySql = mySql & "" & SqlText(myCmd, TxtTimes.Text) & ","
                                                mySql = mySql & "'" & Me.Name & "',"
                                                mySql = mySql & "" & SqlText(myCmd, TxtDocno.Text) & ","
                                                mySql = mySql & "'" & ShowFormText(Me.Text) & "',"
                                                mySql = mySql & "'',"
                                                mySql = mySql & "'',"
                                                mySql = mySql & "0,"
                                                mySql = mySql & "0.0,"
                                                mySql = mySql & "0.0,"
                                                mySql = mySql & "" & SqlText(myCmd, myDataset.Tables("mySN").Rows(K1).Item("SN")) & ","
                                                mySql = mySql & "" & (myDataset.Tables("mySN").Rows(K1).Item("Stcarditem")) & ","
                                                mySql = mySql & "1,"
                                                mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                                                mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                                                mySql = mySql & "" & SqlText(myCmd, myUserCode) & ","
                                                mySql = mySql & "0)"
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
                                    ' CheckSn Flase Type
                                    If GridView.GetFocusedRowCellValue("SNtype") = "N" Then
                                        ' With Stminus "N" the line may not exceed stock on hand.
                                        ' Quan × Stcut is compared with the Netstock of every
                                        ' receive line with the same Stcode: Quan 5 and Stcut 12
                                        ' need 60, so Netstock 50 stops the save with
                                        ' mWarningMsg12 and no Commit. The match is on code only,
                                        ' not location.
                                        If GridView.GetFocusedRowCellValue("Stminus") = "N" Then
                                            ' Check balance stock
                                            For n = 0 To ds.Tables("Recvdetail").Rows.Count - 1
                                                If ds.Tables("Recvdetail").Rows(n).Item("Stcode") = GridView.GetFocusedRowCellValue("Stcode") Then
                                                    mySumiss = GridView.GetFocusedRowCellValue("Quan") * GridView.GetFocusedRowCellValue("Stcut")
                                                    If mySumiss > ds.Tables("Recvdetail").Rows(n).Item("NetStock") Then
                                                        MessageBox.Show(ds.Tables("Recvdetail").Rows(n).Item("Stcode") & " " & mWarningMsg12, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                        Exit Sub
                                                    End If
                                                End If
                                            Next
                                        End If


                                        ' Out cost is the line's Sumcost less its reduction money,
                                        ' spread over Stquan. Sumcost 1000, Reduceitemmoney 100
                                        ' and Stquan 30 give Outsumcost 900 and Outcost 30. A
                                        ' Stquan of 0 raises an error, which the Catch handles
                                        ' with a rollback.
                                        myReduceitemMoney = GridView.GetFocusedRowCellValue("Reduceitemmoney")
                                        myallcost = GridView.GetFocusedRowCellValue("Cost")
                                        myCostBalance = GridView.GetFocusedRowCellValue("Sumcost")
                                        myinsumcost = myCostBalance

                                        myinsumcost = myCostBalance - myReduceitemMoney
                                        mymovingcost = myinsumcost / GridView.GetFocusedRowCellValue("Stquan")
                                        mystcarditem = mystcarditem + 1
                                        ' Insert Data Stcard
                                        myCmd.Parameters.Clear()
                                        ' One stock-out row per plain line, at the line's own
                                        ' location. In-side fields are zero and there is no
                                        ' serial; Outstock is Stquan, and Outcost and Outsumcost
                                        ' come from the figures above.
                                        mySql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                        mySql = mySql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                        mySql = mySql & " Values (" & mystcarditem & ","
                                        mySql = mySql & "" & SqlText(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & ","
                                        mySql = mySql & "" & SqlText(myCmd, GridView.GetFocusedRowCellValue("Locationcode")) & ","
                                        mySql = mySql & "'" & CheckDate(TxtDays.DateTime) & "',"
                                        mySql = mySql & "" & SqlText(myCmd, TxtTimes.Text) & ","
                                        mySql = mySql & "'" & Me.Name & "',"
                                        mySql = mySql & "" & SqlText(myCmd, TxtDocno.Text) & ","
                                        mySql = mySql & "'" & ShowFormText(Me.Text) & "',"
                                        mySql = mySql & "'',"
                                        mySql = mySql & "'',"
                                        mySql = mySql & "0.0,"
                                        mySql = mySql & "0.0,"
                                        mySql = mySql & "0.0,"
                                        mySql = mySql & "'',"
                                        mySql = mySql & "0,"
                                        mySql = mySql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stquan")) & ","
                                        mySql = mySql & "" & mymovingcost & ","
                                        mySql = mySql & "" & myinsumcost & ","
                                        mySql = mySql & "" & SqlText(myCmd, myUserCode) & ","
                                        mySql = mySql & "0)"
                                        With myCmd
                                            .CommandType = CommandType.Text
                                            .CommandText = mySql
                                            .Connection = myConn
                                            .Transaction = myTr
                                            .ExecuteNonQuery()
                                        End With

                                    Else
                                        'Insert case f
                                        If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
                                            ' The maximum Stcarditem is read again for each lot
                                            ' line and the shared counter follows it, so new
                                            ' numbers stay above every row already inserted in
                                            ' this transaction.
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
                                                If Not IsDBNull(mySqldr.item("Maxitem")) Then
                                                    myinstock = (mySqldr.item("Maxitem"))

                                                End If
                                            End If
                                            mySqldr.Close()

                                            ' A lot line needs at least one row for its Item in
                                            ' the Apreducelotno table of myDsApLot. With none, the
                                            ' save stops with mWarningMsg8 and no Commit.
                                            For mystk = 0 To myDsApLot.Tables("Apreducelotno").Rows.Count - 1
                                                If GridView.GetFocusedRowCellValue("Item") = myDsApLot.Tables("Apreducelotno").Rows(mystk).Item("Item") Then
                                                    mystkfifo = mystkfifo + 1
                                                End If
                                            Next
                                            If mystkfifo = 0 Then
                                                MessageBox.Show(mWarningMsg8, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                Exit Sub
                                            End If

                                            If myDsApLot.Tables("Apreducelotno").Rows.Count > 0 Then
                                                For myFIFO = 0 To myDsApLot.Tables("Apreducelotno").Rows.Count - 1
                                                    If GridView.GetFocusedRowCellValue("Item") = myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Item") Then
                                                        ' Unit out cost is the lot's amount cost over its
                                                        ' quantity, rounded to 2 places; for example, 250 /
                                                        ' 3 gives 83.33.
                                                        myLotAmountCost = Math.Round(myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotamountcost") / myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotquan"), 2)
                                                        myinstock = myinstock + 1
                                                        mystcarditem = myinstock
                                                        'Insert Stcard
                                                        myCmd.Parameters.Clear()
                                                        ' The stock-out row carries the lot number in
                                                        ' Outseries, the lot's location, Outstock Lotquan,
                                                        ' the rounded unit cost and the unrounded
                                                        ' Lotamountcost as its total.
                                                        mySql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                                                        mySql = mySql & " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                                                        mySql = mySql & " Values (" & myinstock & ","
                                                        mySql = mySql & "" & SqlText(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & ","
                                                        mySql = mySql & "" & SqlText(myCmd, myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotlocation")) & ","
                                                        mySql = mySql & "'" & CheckDate(TxtDays.DateTime) & "',"
                                                        mySql = mySql & "" & SqlText(myCmd, TxtTimes.Text) & ","
                                                        mySql = mySql & "'" & Me.Name & "',"
                                                        mySql = mySql & "" & SqlText(myCmd, TxtDocno.Text) & ","
                                                        mySql = mySql & "'" & ShowFormText(Me.Text) & "',"
                                                        mySql = mySql & "'',"
                                                        mySql = mySql & "'N',"
                                                        mySql = mySql & "0.0,"
                                                        mySql = mySql & "0.0,"
                                                        mySql = mySql & "0.0,"
                                                        mySql = mySql & "" & SqlText(myCmd, myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotno")) & ","
                                                        mySql = mySql & "0,"
                                                        mySql = mySql & "" & myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotquan") & ","
                                                        mySql = mySql & "" & myLotAmountCost & ","
                                                        mySql = mySql & "" & myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotamountcost") & ","
                                                        mySql = mySql & "" & SqlText(myCmd, myUserCode) & ","
                                                        mySql = mySql & "0.0)"
                                                        With myCmd
                                                            .CommandType = CommandType.Text
                                                            .CommandText = mySql
                                                            .Connection = myConn
                                                            .Transaction = myTr
                                                            .ExecuteNonQuery()
                                                        End With
                                                        'Check instock and Update
                                                        mylotinstock = 0
                                                        myoutstock = 0
                                                        myincost = 0
                                                        myinsumcost = 0

                                                        myCmd.Parameters.Clear()
                                                        ' Reads the lot's incoming Stcard row, whose
                                                        ' Inseries is the lot number. The row just inserted
                                                        ' has the lot in Outseries and a blank Inseries, so
                                                        ' it is not picked. Only the first row read is used;
                                                        ' with none found, all figures stay 0.
                                                        mySql = "Select Instock,Lotremain,Insumcost From Stcard  "
                                                        mySql = mySql & "  Where Stcode =" & SqlText(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & " "
                                                        mySql = mySql & " And Inseries =" & SqlText(myCmd, myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotno")) & " "
                                                        With myCmd
                                                            .CommandType = CommandType.Text
                                                            .CommandText = mySql
                                                            .Connection = myConn
                                                            .Transaction = myTr
                                                            mySqldr = .ExecuteReader
                                                        End With
                                                        mySqldr.Read()
                                                        If mySqldr.HasRows = True Then
                                                            If Not IsDBNull(mySqldr("Lotremain")) Then
                                                                mylotinstock = mySqldr("Instock")
                                                                myoutstock = mySqldr("Lotremain")
                                                                myinsumcost = mySqldr("Insumcost")
                                                            End If
                                                        End If
                                                        mySqldr.Close()

                                                        ' A Lotremain smaller than Lotquan stops the save
                                                        ' with mWarningMsg15 and no Commit; for example, 3
                                                        ' left with 4 asked.
                                                        If myoutstock - myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotquan") < 0 Then
                                                            MessageBox.Show(mWarningMsg15, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                            Exit Sub
                                                        End If
                                                        ' The lot's new unit cost is (Insumcost -
                                                        ' Lotamountcost) / (Instock - Lotquan), computed
                                                        ' only while stock stays above zero; otherwise it
                                                        ' stays 0 and no division by zero occurs. Instock
                                                        ' 10, Insumcost 1000, Lotquan 4 and Lotamountcost
                                                        ' 360 give 640 / 6 = 106.67.
                                                        If mylotinstock - myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotquan") > 0 Then
                                                            myincost = (myinsumcost - myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotamountcost")) / (mylotinstock - myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotquan"))
                                                        End If
                                                        ' The two updates differ only in SNstatus: 'N' when
                                                        ' Lotremain reaches exactly 0, and 'Y' while some
                                                        ' remains. With the figures above and Lotremain 10,
                                                        ' the row becomes 6 remaining and stays 'Y'.
                                                        ' InvariantCulture keeps '.' as the decimal mark in
                                                        ' the SQL.
                                                        If myoutstock - myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotquan") = 0 Then
                                                            myCmd.Parameters.Clear()
                                                            mySql = "Update Stcard Set Lotremain=" & CDec(myoutstock - myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " ,"
                                                            mySql = mySql & " Instock=" & CDec(mylotinstock - myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                                            mySql = mySql & " Incost=" & Math.Round(myincost, 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                                            mySql = mySql & " Insumcost=" & CDec(myinsumcost - myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotamountcost")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                                            mySql = mySql & " SNstatus='N' "
                                                            mySql = mySql & " Where Stcode =" & SqlText(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & " "
                                                            mySql = mySql & " And Inseries =" & SqlText(myCmd, myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotno")) & " "
                                                            With myCmd
                                                                .CommandType = CommandType.Text
                                                                .CommandText = mySql
                                                                .Connection = myConn
                                                                .Transaction = myTr
                                                                .ExecuteNonQuery()
                                                            End With
                                                        Else
                                                            '13/3/2014
                                                            myCmd.Parameters.Clear()
                                                            mySql = "Update Stcard Set Lotremain=" & CDec(myoutstock - myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
                                                            mySql = mySql & " Instock=" & CDec(mylotinstock - myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                                            mySql = mySql & " Incost=" & Math.Round(myincost, 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                                            mySql = mySql & " Insumcost=" & CDec(myinsumcost - myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotamountcost")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                                                            mySql = mySql & " SNstatus='Y' "
                                                            mySql = mySql & "  Where Stcode =" & SqlText(myCmd, GridView.GetFocusedRowCellValue("Stcode")) & " "
                                                            mySql = mySql & " And Inseries =" & SqlText(myCmd, myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotno")) & " "
                                                            With myCmd
                                                                .CommandType = CommandType.Text
                                                                .CommandText = mySql
                                                                .Connection = myConn
                                                                .Transaction = myTr
                                                                .ExecuteNonQuery()
                                                            End With
                                                        End If

                                                        myCmd.Parameters.Clear()
                                                        ' Copies the lot row from myDsApLot into
                                                        ' Apreducelotno under the new document number, so
                                                        ' each lot used by the reduction is recorded with
                                                        ' its quantity and costs.
                                                        mySql = "Insert Into Apreducelotno(Docno,Item,Stcode,Lotno,Lotlocation,Lotquan,Lotcost,Lotsumcost,Lotreducemoney,Lotamountcost)"
                                                        mySql = mySql & " Values (" & SqlText(myCmd, TxtDocno.Text) & ","
                                                        mySql = mySql & "" & myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Item") & ","
                                                        mySql = mySql & "" & SqlText(myCmd, myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Stcode")) & ","
                                                        mySql = mySql & "" & SqlText(myCmd, myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotno")) & ","
                                                        mySql = mySql & "" & SqlText(myCmd, myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotlocation")) & ","
                                                        mySql = mySql & "" & myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotquan") & ","
                                                        mySql = mySql & "" & myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotcost") & ","
                                                        mySql = mySql & "" & myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotsumcost") & ","
                                                        mySql = mySql & "" & myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotreducemoney") & ","
                                                        mySql = mySql & "" & myDsApLot.Tables("Apreducelotno").Rows(myFIFO).Item("Lotamountcost") & ")"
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
                            ' Resets the count so the next line's lot check starts from zero.
                            mystkfifo = 0
                        End If
                    End If

                End If
                GridView.MoveNext()
            Next
            '================Apreducedetail Series Number Only Type Y ================================================
            For I = 0 To myDataset.Tables("mySN").Rows.Count - 1
                ' After the line loop, every mySN row with a non-blank SN and Chktype "Y" is saved
                ' to ApreduceSN, whatever happened to its grid line.
                If Trim(myDataset.Tables("mySN").Rows(I).Item("SN")).Length > 0 And myDataset.Tables("mySN").Rows(I).Item("Chktype") = "Y" Then
                    'Insert Table mySN detail
                    myCmd.Parameters.Clear()
                    mySql = "Insert Into ApreduceSN(Docno,Item,SN,SNLocation,Stcarditem)"
                    mySql = mySql & " Values (" & SqlText(myCmd, TxtDocno.Text) & ","                               '1
                    mySql = mySql & "" & myDataset.Tables("mySN").Rows(I).Item("Item") & ","                                             '2
                    mySql = mySql & "" & SqlText(myCmd, myDataset.Tables("mySN").Rows(I).Item("SN")) & ","                   '3
                    mySql = mySql & "" & SqlText(myCmd, myDataset.Tables("mySN").Rows(I).Item("SNLocation")) & ","           '4
                    mySql = mySql & "" & myDataset.Tables("mySN").Rows(I).Item("Stcarditem") & ")"                          '5
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
            Next


            '==========================================Cash Account===============================================
            If ComboBuytype.SelectedIndex = 0 Then
                ' Buy type index 0 turns View_cash rows whose Refdoc equals the new number into
                ' cash records. The first match also writes the single Cashhead, using that row's
                ' total, comments and person, with Cashstatus '1' and the receive day. Every match
                ' writes a Cashdetail, and no match writes nothing.
                Dim bCashhead As Boolean = False
                For myRow = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                    If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(myRow).Item("Refdoc") Then
                        If Not bCashhead Then
                            bCashhead = True
                            myCmd.Parameters.Clear()
                            mySql = "Insert Into Cashhead (Srcdoc,Srcdes,Refdoc,Cashstatus,Transday,Roundcode,Machineno,Totalcashmoney,"
                            mySql = mySql & " Comments,Personcode,Personname,Usercode,BranchNo) "
                            mySql = mySql & "Values ('" & Me.Name & "',"                                                                        '1
                            mySql = mySql & "'" & ShowFormText(Me.Text) & "',"                                                                  '2
                            mySql = mySql & "" & SqlText(myCmd, TxtDocno.Text) & ","                                                            '3
                            mySql = mySql & "'1',"                                                                                              '4
                            mySql = mySql & "'" & CheckDate(TxtRecvday.DateTime) & "',"
                            mySql = mySql & "" & SqlText(myCmd, myRoundcode) & ","
                            mySql = mySql & "" & SqlText(myCmd, myMachineNo) & ","
                            mySql = mySql & "" & myDsCash.Tables("View_cash").Rows(myRow).Item("Totalcashmoney") & ","
                            mySql = mySql & "" & SqlText(myCmd, myDsCash.Tables("View_cash").Rows(myRow).Item("Comments")) & ","
                            mySql = mySql & "" & SqlText(myCmd, myDsCash.Tables("View_cash").Rows(myRow).Item("Personcode")) & ","
                            mySql = mySql & "" & SqlText(myCmd, myDsCash.Tables("View_cash").Rows(myRow).Item("Personname")) & ","
                            mySql = mySql & "" & SqlText(myCmd, myUserCode) & ","
                            mySql = mySql & "" & SqlText(myCmd, myBranchNo) & ")"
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
                        mySql = mySql & "Values ('" & Me.Name & "',"                                                                      '1
                        mySql = mySql & "" & SqlText(myCmd, TxtDocno.Text) & ","                                                          '2
                        mySql = mySql & "" & myDsCash.Tables("View_cash").Rows(myRow).Item("Item") & ","                                  '3
                        mySql = mySql & "" & SqlText(myCmd, myDsCash.Tables("View_cash").Rows(myRow).Item("Paytype")) & ","               '4
                        mySql = mySql & "" & SqlText(myCmd, myDsCash.Tables("View_cash").Rows(myRow).Item("Part")) & ","                  '5
                        mySql = mySql & "" & SqlText(myCmd, myDsCash.Tables("View_cash").Rows(myRow).Item("Accnumber")) & ","             '6
                        mySql = mySql & "'" & CheckDate(myDsCash.Tables("View_cash").Rows(myRow).Item("Accdays")) & "',"                  '7
                        mySql = mySql & "" & myDsCash.Tables("View_cash").Rows(myRow).Item("Cashmoney") & ","                             '8
                        mySql = mySql & "" & SqlText(myCmd, myDsCash.Tables("View_cash").Rows(myRow).Item("Acccode")) & ")"               '9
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

            '========================================================
            If ComboBuytype.SelectedIndex = 1 Then
                ' Buy type index 1 updates the supplier card of the receive document. Totalreduce
                ' grows by TxtNewall, and Totalcredit becomes Totalmoney - Totalpayment - new
                ' Totalreduce + Totaladd; for example, 10000 - 3000 - (500 + 200) + 0 = 6300.
                mytotalgetmoney = 0
                mytotalpayment = 0
                mytotalreducemoney = 0
                mytotaladdmoney = 0
                myarremain = 0
                myCmd.Parameters.Clear()
                mySql = "Select * From Apcard Where Refdoc=" & SqlText(myCmd, TxtRecvdoc.Text)
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                ' Without an Apcard row all figures stay 0, and the update below matches no row,
                ' so nothing changes.
                If mySqldr.HasRows = True Then
                    mytotalgetmoney = mySqldr("Totalmoney")
                    mytotalpayment = mySqldr("Totalpayment")
                    mytotalreducemoney = mySqldr("Totalreduce")
                    mytotaladdmoney = mySqldr("Totaladd")
                End If
                mySqldr.Close()
                myarremain = mytotalgetmoney - mytotalpayment - (mytotalreducemoney + TxtNewall.Value) + mytotaladdmoney
                myCmd.Parameters.Clear()
                mySql = "Update Apcard Set "
                mySql = mySql & "Totalreduce=" & (mytotalreducemoney + TxtNewall.Value) & ","                  'Apreducemoney
                mySql = mySql & "Totalcredit=" & myarremain & " "                       'Apdiff
                mySql = mySql & "Where Refdoc=" & SqlText(myCmd, TxtRecvdoc.Text) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With

            End If

            '...............Save Log Transaction....................
            myCmd.Parameters.Clear()
            ' The log call for the current provider records action "A" inside the same
            ' transaction, so it is kept or discarded together with the document.
            Select Case myDatabasetype
                Case 0
                    Call SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 1
                    Call SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 2
                    Call SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
            End Select
            '....................................
            myFormParameterStrD = ""
            ' myFormParameterStrD is a form field, set to the supplier's Acccode or left empty
            ' when the supplier code is not found; it keeps that value after this method ends.
            myCmd.Parameters.Clear()
            mySql = "Select * From Apcode Where Apcode=" & SqlText(myCmd, TxtApcode.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                myFormParameterStrD = mySqldr("Acccode")
            End If
            mySqldr.Close()

            myCmd.Parameters.Clear()
            ' AdditemFHD and UpdateStockTotal with "CUT" run inside the transaction before Commit,
            ' so an exception from either reaches the Catch and its Rollback.
            Call AdditemFHD()
            Call UpdateStockTotal(TxtDocno.Text, "CUT", myTr)
            myTr.Commit()

            myConn.Close()

            ' LinkToAccount runs only after Commit and after the connection is closed, outside the
            ' transaction.
            LinkToAccount()
            GridView.MoveFirst()
            ' The form is cleared only when the setting is "Y"; otherwise the saved values stay on
            ' screen.
            If myClearText = "Y" Then
                Call ClearText()
            End If
            ' Reached only on success. It stops numbering from running again until mChkrundoc is
            ' set to "Y" once more.
            mChkrundoc = "N"
        Catch ex As Exception
            ' Any error during the save shows mErrorMsg followed by the exception text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            '...Entry Error Before.....
            Try
                ' Rollback sits in its own Try so that an error from it is ignored, for example
                ' when the failure came before BeginTransaction.
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs on every exit from the Try, including the stops mid-save: the caption goes back
            ' to Add mode and the connection is closed.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Adds value to cmd as a string parameter and returns the placeholder to paste into the SQL
    ''' text at the matching spot.
    ''' </summary>
    Private Function SqlText(ByVal cmd As IDbCommand, ByVal value As Object) As String
        Dim prm As IDbDataParameter = cmd.CreateParameter()
        ' Names follow the current parameter count (@p0, @p1, ...). Callers clear the collection
        ' before each statement, so names restart and do not clash.
        prm.ParameterName = "@p" & cmd.Parameters.Count
        ' Every value is sent as text; Nothing becomes an empty string.
        prm.Value = Convert.ToString(value)
        cmd.Parameters.Add(prm)
        ' OleDb (type 0) uses unnamed ? marks bound by position, so the order of calls must match
        ' their order in the text. The other providers get the @p name.
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return prm.ParameterName
    End Function
    Private Function SqlNumber(ByVal value As Object) As String
        ' An empty numeric cell is saved as 0, the column's default.
        If ("" & value).Length = 0 Then Return "0"
        ' Any other value is pasted as its own text, unquoted and not parameterised, so callers
        ' pass numeric values only.
        Return "" & value
    End Function
End Class
