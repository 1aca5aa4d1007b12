' Saves a new payment document from this form in one ReadCommitted transaction on Access, SQL
' Server or MySQL, chosen by myDatabasetype. AddData validates the form and, when numbering is on,
' takes the next number from the branch's Docno row. It then rejects a number already in Arpayhead
' and writes the header and one Arpaydetail row per paid grid line, updating the matching Arcard
' row for each. It also writes the Cashhead and Cashdetail rows for View_cash lines carrying the
' number, and a log entry. Every statement goes through the shared myConn, myCmd, myTr and
' mySqldr, and each reader is closed before the next command on that connection. Only after Commit
' does it call LinkToAccount, optionally clear the form and reset mChkrundoc; SqlNumber turns grid
' cells into numeric literals for the concatenated SQL.
Imports System.Management
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevComponents.Editors
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils

Partial Public Class Frm_arpay
    Inherits Form

    ''' <summary>
    ''' Returns without saving when mCanadd is "N", when the document number is blank, when the
    ''' total received is 0 or when the user answers No. None of these early exits opens a
    ''' connection.
    ''' </summary>
    Private Sub AddData()
        Dim mSqlDReader As OleDbDataReader
        Dim mTr As OleDbTransaction
        Dim mSqlDReader1 As SqlDataReader
        Dim mTr1 As SqlTransaction
        Dim mSqlDReader2 As MySqlDataReader
        Dim mTr2 As MySqlTransaction
        ' Holds the new run value that is written back to Docno, one more than the stored
        ' Arpaydocrun.
        Dim mBranchdocno As Integer
        ' Holds the Arcard row's stored Totalpayment, before this line's Paymoney is added to it.
        Dim mTotalpayment As Decimal

        If mCanadd = "N" Then Exit Sub
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If (TxtTotalreceivemoney.Value) = 0 Then
            MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        '########################
        Select Case myDatabasetype
            ' A fresh connection and command pair is built on every save for the engine in
            ' myDatabasetype, so nothing carries over from an earlier save.
            Case DBTYPE.Access
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case DBTYPE.SQLServer
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case DBTYPE.MySQL
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        '#########################
        Dim strsql As String = ""
        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' All writes below share this transaction, including the Docno run bump, so a failure
            ' anywhere is rolled back together in the Catch.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted) ''เปิด Transaction
            ' A number is generated only when numbering is on and mChkrundoc is "Y". This method
            ' sets mChkrundoc to "N" only after a successful save, so a failed or duplicate
            ' attempt draws a number again next time.
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    ' Locks the branch row first, so only one save at a time reads and bumps the run.
                    strsql = "Update Docno Set Arpaydocrun=Arpaydocrun Where BranchNo = " & If(myDatabasetype = 0, "?", "@BranchNo")
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strsql
                        .Connection = myConn
                        .Transaction = myTr
                        ' The placeholder is "?" when myDatabasetype is 0 and "@BranchNo"
                        ' otherwise; the single AddWithValue binds the value for either form.
                        .Parameters.AddWithValue("@BranchNo", myBranchNo)
                        .ExecuteNonQuery()
                        .Parameters.Clear()
                    End With
                    ' The branch number is quoted into the text here, while the lock above binds
                    ' it; both select the same Docno row.
                    strsql = "Select * From Docno " & _
                             "Where BranchNo = '" & myBranchNo & "'"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strsql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    ' With no Docno row for the branch, HasRows is False. TxtDocno then keeps what
                    ' the user typed and no run is bumped.
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If myWorkBranch = "Y" Then
                            ' With Arpaydocref "RC", branch "01" and a stored run of 41, the
                            ' number is "RC01-" followed by RunDigit(42). Without work-branch mode
                            ' it is "RC" followed by RunDigit(42).
                            TxtDocno.Text = Trim(mySqldr.Item("Arpaydocref")) & Trim(myBranchNo) & "-" & _
                                            RunDigit(mySqldr.Item("Arpaydocrun") + 1)
                        Else
                            TxtDocno.Text = Trim(mySqldr.Item("Arpaydocref")) & _
                                            RunDigit(mySqldr.Item("Arpaydocrun") + 1)
                        End If
                        ' The run is read before the reader closes. For example, 41 becomes 42 and
                        ' is written back, matching the number just put in TxtDocno.
                        mBranchdocno = mySqldr.Item("Arpaydocrun")
                        mBranchdocno = mBranchdocno + 1

                        ' Closed here because the update below runs on the same connection. The
                        ' second Close at the end of the block covers the no-row path.
                        mySqldr.Close()
                        strsql = "Update Docno " & _
                                 "Set Arpaydocrun=" & mBranchdocno & " " & _
                                 "Where BranchNo = '" & myBranchNo & "'"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strsql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If
                    mySqldr.Close()
                End If
            End If
            '*************************** Check ซ้ำ
            strsql = "Select * From  Arpayhead Where Docno=@Docno"
            ' Checks the final number inside the same transaction. A hit exits without Commit, so
            ' the run bump above is not committed, and Finally still closes the connection.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strsql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()
            '##########################################
            AddCash()
            ' AddCash is called first. The header binds the text fields as parameters but puts the
            ' date (via CheckDate), the totals, the user code and the branch number into the SQL
            ' as literals.
            strsql = "Insert Into Arpayhead (Docno,Days,Times,Arcode,Artitle,Arname,Araddr1,Araddr2,Aremail,Artel,Arfax,"
            strsql &= " Totalpaymoney,Totalreduceitem,Totaltaxcost,Totalplusmoney,Totalreceivemoney,Comments,Usercode,Refarinvoice,BranchNo) "
            strsql &= " Values (@Docno,"
            strsql &= "'" & CheckDate(TxtDays.DateTime) & "',"
            strsql &= "@Times,"
            strsql &= "@Arcode,"
            strsql &= "@Artitle,"
            strsql &= "@Arname,"
            strsql &= "@Araddr1,"
            strsql &= "@Araddr2,"
            strsql &= "@Aremail,"
            strsql &= "@Artel,"
            strsql &= "@Arfax,"
            strsql &= "" & TxtTotalpaymoney.Value & ","
            strsql &= "" & TxtTotalreduceitem.Value & ","
            strsql &= "" & TxtTotaltaxcost.Value & ","
            strsql &= "" & TxtTotalplusmoney.Value & ","
            strsql &= "" & TxtTotalreceivemoney.Value & ","
            strsql &= "@Comments,"
            strsql &= "'" & myUserCode & "',"
            strsql &= "@Refarinvoice,"
            strsql &= "'" & myBranchNo & "')"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strsql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                ' Parameters are added in the order their placeholders appear in the SQL, which
                ' OleDb needs because it binds by position. Keep both in step when adding a
                ' column.
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .Parameters.AddWithValue("@Times", TxtTimes.Text)
                .Parameters.AddWithValue("@Arcode", TxtArcode.Text)
                .Parameters.AddWithValue("@Artitle", TxtArtitle.Text)
                .Parameters.AddWithValue("@Arname", TxtArname.Text)
                .Parameters.AddWithValue("@Araddr1", TxtAraddr1.Text)
                .Parameters.AddWithValue("@Araddr2", TxtAraddr2.Text)
                .Parameters.AddWithValue("@Aremail", TxtAremail.Text)
                .Parameters.AddWithValue("@Artel", TxtArtel.Text)
                .Parameters.AddWithValue("@Arfax", TxtArfax.Text)
                .Parameters.AddWithValue("@Comments", TxtComments.Text)
                .Parameters.AddWithValue("@Refarinvoice", TxtRefarinvoice.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
            '########################### ADD detail
            GridView.MoveFirst()
            ' Every cell is read through GetFocusedRowCellValue, so MoveFirst above and MoveNext
            ' at the loop's end keep the focused row in step with i. MoveNext also runs for
            ' skipped lines, keeping that alignment.
            For i As Integer = 0 To GridView.RowCount - 1
                ' Lines with a blank Refdoc or a Paymoney of 0 are skipped entirely: no detail row
                ' is written and no Arcard row is touched.
                If Trim(GridView.GetFocusedRowCellValue("Refdoc")).Length > 0 And GridView.GetFocusedRowCellValue("Paymoney") <> 0 Then
                    strsql = "Insert Into Arpaydetail(Docno,Item,Refdoc,Taxdoc,Dateline,Totalmoney,Totalpayment,Totalcredit,Paymoney,"
                    strsql &= " Reduceitempercent,Reduceitemmoney,Taxcostpercent,Taxcostmoney,Plusmoney,Receivemoney,Remainmoney)"
                    strsql &= " Values (@Docno,"
                    ' Numeric cells pass through SqlNumber, so an empty cell becomes 0 instead of
                    ' leaving a gap in the VALUES list.
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Item")) & ","
                    strsql &= "@Refdoc,"
                    strsql &= "@Taxdoc,"
                    strsql &= "'" & CheckDate(GridView.GetFocusedRowCellValue("Dateline")) & "',"
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Totalmoney")) & ","
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Totalpayment")) & ","
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Totalcredit")) & ","
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Paymoney")) & ","
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitempercent")) & ","
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitemmoney")) & ","
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Taxcostpercent")) & ","
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Taxcostmoney")) & ","
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Plusmoney")) & ","
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Receivemoney")) & ","
                    strsql &= "" & SqlNumber(GridView.GetFocusedRowCellValue("Remainmoney")) & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strsql
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                        ' Prefixing "" turns the cell value into a string before it is bound.
                        .Parameters.AddWithValue("@Refdoc", "" & GridView.GetFocusedRowCellValue("Refdoc"))
                        .Parameters.AddWithValue("@Taxdoc", "" & GridView.GetFocusedRowCellValue("Taxdoc"))
                        .ExecuteNonQuery()
                        .Parameters.Clear()
                    End With
                    '#########################################################
                    strsql = "Select * From  Arcard  Where Refdoc=@Refdoc "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strsql
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Refdoc", "" & GridView.GetFocusedRowCellValue("Refdoc"))
                        mySqldr = .ExecuteReader
                        .Parameters.Clear()
                    End With
                    mySqldr.Read()
                    ' Only an existing Arcard row with this Refdoc is updated. With no match, the
                    ' detail row just inserted is still kept.
                    If mySqldr.HasRows = True Then
                        'ปรับปรุง ลูกหนี้การค้าย่อย
                        mTotalpayment = 0

                        ' With a stored Totalpayment of 300 and a line Paymoney of 200, the new
                        ' Totalpayment is 500. Totalcredit is replaced by the line's Remainmoney
                        ' rather than computed here.
                        mTotalpayment = mySqldr.Item("Totalpayment")
                        ' Closed before the update, since the same connection runs it.
                        mySqldr.Close()
                        strsql = "Update Arcard Set "
                        strsql &= "Totalcredit=" & SqlNumber(GridView.GetFocusedRowCellValue("Remainmoney")) & ","
                        strsql &= "Totalpayment=" & mTotalpayment + GridView.GetFocusedRowCellValue("Paymoney") & " "
                        strsql &= " Where Refdoc =@Refdoc "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strsql
                            .Connection = myConn
                            .Transaction = myTr
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@Refdoc", "" & GridView.GetFocusedRowCellValue("Refdoc"))
                            .ExecuteNonQuery()
                            .Parameters.Clear()
                        End With
                    End If
                    ' Also closes the reader on the no-match path.
                    mySqldr.Close()
                End If
                GridView.MoveNext()
            Next
            ' Records whether Cashhead has already been written during this save.
            Dim bCashhead As Boolean = False
            ' Only View_cash rows whose Refdoc equals TxtDocno are saved, and each becomes one
            ' Cashdetail row. The Cashhead total and person fields come from the first such row
            ' alone.
            For K As Integer = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(K).Item("Refdoc") Then
                    ' Cashhead is inserted once per save, for the first View_cash row that carries
                    ' this document number.
                    If Not bCashhead Then
                        bCashhead = True

                        strsql = "Insert Into Cashhead (Srcdoc,Srcdes,Refdoc,Cashstatus,Transday,Roundcode,Machineno,Totalcashmoney,"
                        strsql &= " Comments,Personcode,Personname,Usercode,BranchNo) "
                        ' Srcdoc is the form's Name and Srcdes its caption passed through
                        ' ShowFormText; Cashdetail uses the same Srcdoc.
                        strsql &= "Values ('" & Me.Name & "',"
                        strsql &= "'" & ShowFormText(Me.Text) & "',"
                        strsql &= "@Docno,"
                        strsql &= "'1',"
                        strsql &= "'" & CheckDate(TxtDays.DateTime) & "',"
                        strsql &= "'" & myRoundcode & "',"
                        strsql &= "'" & myMachineNo & "',"
                        strsql &= "" & myDsCash.Tables("View_cash").Rows(K).Item("Totalcashmoney") & ","
                        strsql &= "@Comments,"
                        strsql &= "@Personcode,"
                        strsql &= "@Personname,"
                        strsql &= "'" & myUserCode & "',"
                        strsql &= "'" & myBranchNo & "')"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strsql
                            .Connection = myConn
                            .Transaction = myTr
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                            .Parameters.AddWithValue("@Comments", "" & myDsCash.Tables("View_cash").Rows(K).Item("Comments"))
                            .Parameters.AddWithValue("@Personcode", "" & myDsCash.Tables("View_cash").Rows(K).Item("Personcode"))
                            .Parameters.AddWithValue("@Personname", "" & myDsCash.Tables("View_cash").Rows(K).Item("Personname"))
                            .ExecuteNonQuery()
                            .Parameters.Clear()
                        End With
                    End If
                    ' Written for every matching row. Item, Cashmoney and the CheckDate date are
                    ' literals, and the text fields are bound in placeholder order.
                    strsql = "Insert Into Cashdetail (Srcdoc,Refdoc,Item,Paytype,Part,Accnumber,Accdays,Cashmoney,Acccode)"
                    strsql &= "Values ('" & Me.Name & "',"
                    strsql &= "@Docno,"
                    strsql &= "" & myDsCash.Tables("View_cash").Rows(K).Item("Item") & ","
                    strsql &= "@Paytype,"
                    strsql &= "@Part,"
                    strsql &= "@Accnumber,"
                    strsql &= "'" & CheckDate(myDsCash.Tables("View_cash").Rows(K).Item("Accdays")) & "',"
                    strsql &= "" & myDsCash.Tables("View_cash").Rows(K).Item("Cashmoney") & ","
                    strsql &= "@Acccode)"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strsql
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                        .Parameters.AddWithValue("@Paytype", "" & myDsCash.Tables("View_cash").Rows(K).Item("Paytype"))
                        .Parameters.AddWithValue("@Part", "" & myDsCash.Tables("View_cash").Rows(K).Item("Part"))
                        .Parameters.AddWithValue("@Accnumber", "" & myDsCash.Tables("View_cash").Rows(K).Item("Accnumber"))
                        .Parameters.AddWithValue("@Acccode", "" & myDsCash.Tables("View_cash").Rows(K).Item("Acccode"))
                        .ExecuteNonQuery()
                        .Parameters.Clear()
                    End With
                End If
            Next
            ' The log entry gets the same connection, command and transaction, so it commits or
            ' rolls back with the document.
            Select Case myDatabasetype
                Case DBTYPE.Access
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case DBTYPE.SQLServer
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case DBTYPE.MySQL
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
            End Select
            '**************ADDitemFHD**********
            AdditemFHD()
            ' AdditemFHD is called just before this. Commit then makes the header, details, Arcard
            ' updates, cash rows and log permanent together.
            myTr.Commit()
            myConn.Close()
            ' LinkToAccount runs after Commit and after the connection is closed, so it is outside
            ' the transaction. It shows and rolls back its own errors (Frm_arpay.LinkToAccount), so the saved
            ' receipt still goes on to clear the form and reset the flag.
            LinkToAccount()
            ' Focus returns to the first grid row, and the form is cleared only when myClearText
            ' is "Y". mChkrundoc goes to "N", so the next save draws no number unless it is set to
            ' "Y" again.
            GridView.MoveFirst()
            If myClearText = "Y" Then ClearText()
            mChkrundoc = "N"
            '*************************************
        Catch ex As Exception
            ' Any failure in the Try, such as a SQL error in a detail or cash insert, shows the
            ' message and rolls back. An error from Rollback itself is swallowed, so only the
            ' first error is shown. The form is not cleared and mChkrundoc keeps its value.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch
            End Try
            Exit Sub
        Finally
            ' Runs on every exit from the Try, including the duplicate and error paths. It puts
            ' the caption back to add mode and closes the connection, which has no effect if it is
            ' already closed.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Builds the text of a numeric SQL literal from a grid cell, for every numeric Arpaydetail
    ''' column and for Arcard's Totalcredit. A cell holding 150 is returned as "150", its own string
    ''' form placed unchanged in the SQL.
    ''' </summary>
    Private Function SqlNumber(ByVal value As Object) As String
        ' An empty numeric cell is saved as 0, the column's default.
        If ("" & value).Length = 0 Then Return "0"
        Return "" & value
    End Function
End Class
