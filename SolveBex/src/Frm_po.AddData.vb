Partial Public Class Frm_po
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the order in one transaction: it checks the document number and lines, may issue the
    ''' next number from Docno, rejects a number already in Pohead, and inserts the header and every
    ''' line with a stock code. It then writes the log and calls AdditemFHD. Every command is bound
    ''' to myTr, so nothing is committed unless all of them succeed.
    ''' </summary>
    Private Sub AddData()

        ' When mCanadd is "N" the method returns without any message.
        If mCanadd = "N" Then Exit Sub
        ' Trim makes a number of only spaces count as blank.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim I As Integer
        Dim J As Integer
        Dim K As Integer
        Dim Cnt As Integer = 0

        ' Counts the rows with a blank stock code, starting from the first row, and resets the
        ' count to 0 and stops at the first row that has one. So Cnt ends above zero only when
        ' every row is blank: three blank rows give 3 and the warning, while blank, blank, A01
        ' gives 0 and the save goes on.
        GridView.MoveFirst()
        For I = 0 To GridView.RowCount - 1
            If GridView.GetFocusedRowCellValue("Stcode") = "" Then
                Cnt = Cnt + 1
            Else
                Cnt = 0
                Exit For
            End If
            GridView.MoveNext()
        Next I
        ' Every read here uses the focused row, so focus is returned to the first row before the
        ' later loops walk the grid.
        GridView.MoveFirst()
        If Cnt > 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Nothing is opened or written unless the user answers Yes.
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        'เริ่มการบันทึกลงฐานข้อมูล
        Select Case myDatabasetype
            ' 0 selects OLE DB, 1 SQL Server and 2 MySQL. The connection and command must come
            ' from the same provider, because the command is given this connection below.
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
                myDbType = New OleDb.OleDbType
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
                myDbType = New SqlDbType
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
                myDbType = New MySql.Data.MySqlClient.MySqlDbType
        End Select

        Dim mSql As String = ""

        Try

            With myConn
                ' An open connection's string cannot be changed, so an earlier open state is
                ' closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' This one ReadCommitted transaction covers the number run, the duplicate check, the
            ' header, the lines and the log, so a failure anywhere rolls them all back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' A number is issued only when both flags are "Y". Otherwise the number already in
            ' TxtDocno is saved as it stands.
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then '**ออกเลขที่เอกสารการทำรายการ
                    ' Locks the branch row first, so only one save at a time reads and bumps the run.
                    mSql = "Update Docno Set Podocrun=Podocrun Where BranchNo = " & If(myDatabasetype = 0, "?", "@BranchNo")
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        .Parameters.AddWithValue("@BranchNo", myBranchNo)
                        .ExecuteNonQuery()
                        ' Clearing after each command matters because myCmd is reused, and stale
                        ' parameters would be bound to the next statement.
                        .Parameters.Clear()
                    End With
                    ' Reads the branch row updated above, inside the same transaction.
                    mSql = "Select * From Docno Where BranchNo = '" & myBranchNo & "'"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                        ' Read moves to the first row, and HasRows is True when the branch has a
                        ' Docno row. With no row, TxtDocno is left as it is.
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            If myWorkBranch = "Y" Then
                                ' The number is built from the stored prefix, then the branch
                                ' number and a dash when myWorkBranch is "Y", then the text
                                ' RunDigit returns for the run plus one. For example, prefix PO,
                                ' branch 01 and run 41 give PO01- followed by RunDigit(42).
                                TxtDocno.Text = Trim(mySqldr.Item("Podocref").ToString) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Podocrun") + 1)

                            Else
                                TxtDocno.Text = Trim(mySqldr.Item("Podocref").ToString) & RunDigit(mySqldr.Item("Podocrun") + 1)

                            End If
                            ' The new run is the stored run plus one, the same value used in the
                            ' number above. It is written back inside the transaction, so a
                            ' rollback leaves the old run in place.
                            Dim Mcheck As Integer
                            Mcheck = mySqldr.Item("Podocrun")
                            Mcheck = Mcheck + 1
                            ' The reader is closed before the update because the update runs on
                            ' the same connection.
                            mySqldr.Close()
                            mSql = "Update Docno Set Podocrun=" & Mcheck & " Where BranchNo = '" & myBranchNo & "'"
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            .Transaction = myTr

                            .ExecuteNonQuery()
                        End If
                        mySqldr.Close()
                    End With

                End If
            End If
            'เพิ่มใบสั่งซื้อ
            mSql = "Select * From  Pohead Where Docno=@Docno"
            ' A number already in Pohead stops the save. The transaction is never committed on
            ' this path, and Finally still runs.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
                .Parameters.Clear()
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    MessageBox.Show(mDupMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    mySqldr.Close()
                    myConn.Close()
                    Exit Sub
                End If
                mySqldr.Close()
            End With

            'Insert ข้อมูลส่วนหัว
            mSql = "Insert Into  Pohead (Docno,Refdoc,Days,Times,Apcode,Aptitle,Apname,Apaddr1,Apaddr2,Apemail,"
            mSql = mSql & " Aptel,Apfax,Buytype,Sendday,Taxtype,Taxrate,Totalamount,Totalreducepercent,Totalreducemoney,"
            mSql = mSql & " Refdeposit,Totaldeposit,Totalall,Totaltrade,Totaltax,Totalremain,Comments,Usercode,Aptaxid,Apbranchcode,BranchNo,Totalnovat)"
            mSql = mSql & " Values( @Docno, "
            mSql = mSql & "@Refdoc, "
            mSql = mSql & "'" & CheckDate(TxtDays.DateTime) & "', "
            mSql = mSql & "@Times, "
            mSql = mSql & "@Apcode, "
            mSql = mSql & "@Aptitle, "
            mSql = mSql & "@Apname, "
            mSql = mSql & "@Apaddr1, "
            mSql = mSql & "@Apaddr2, "
            mSql = mSql & "@Apemail, "
            mSql = mSql & "@Aptel, "
            mSql = mSql & "@Apfax, "
            ' The combo position is stored as a code one higher: index 0 gives '1' and index 3
            ' gives '4'.
            If ComboBuytype.SelectedIndex = 0 Then
                mSql = mSql & "'1',"
            ElseIf ComboBuytype.SelectedIndex = 1 Then
                mSql = mSql & "'2',"
            ElseIf ComboBuytype.SelectedIndex = 2 Then
                mSql = mSql & "'3',"
            ElseIf ComboBuytype.SelectedIndex = 3 Then
                mSql = mSql & "'4',"
            End If
            mSql = mSql & "'" & CheckDate(TxtSendday.DateTime) & "',"
            If ComboTaxtype.SelectedIndex = 0 Then
                mSql = mSql & "'1',"
            ElseIf ComboTaxtype.SelectedIndex = 1 Then
                mSql = mSql & "'2',"
            ElseIf ComboTaxtype.SelectedIndex = 2 Then
                mSql = mSql & "'3',"
            ElseIf ComboTaxtype.SelectedIndex = 3 Then
                mSql = mSql & "'4',"
            End If
            ' Each amount goes through SqlNumber, so an empty box becomes 0 and decimals use a
            ' point.
            mSql = mSql & "" & SqlNumber(TxtTaxrate.Value) & ", "
            mSql = mSql & "" & SqlNumber(TxtTotalamount.Value) & ", "
            mSql = mSql & "" & SqlNumber(TxtTotalreducepercent.Value) & ", "
            mSql = mSql & "" & SqlNumber(TxtTotalreducemoney.Value) & ", "
            mSql = mSql & "@Refdeposit, "
            mSql = mSql & "" & SqlNumber(TxtTotaldeposit.Value) & ", "
            mSql = mSql & "" & SqlNumber(TxtTotalall.Value) & ", "
            mSql = mSql & "" & SqlNumber(TxtTotaltrade.Value) & ", "
            mSql = mSql & "" & SqlNumber(TxtTotaltax.Value) & ", "
            mSql = mSql & "" & SqlNumber(TxtTotalremain.Value) & ", "
            mSql = mSql & "@Comments, "
            mSql = mSql & "'" & myUserCode & "',"
            mSql = mSql & "@Aptaxid,"
            mSql = mSql & "@Apbranchcode,"
            mSql = mSql & "'" & myBranchNo & "',"
            mSql = mSql & "" & SqlNumber(TxtTotalnovat.Value) & ") "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                ' The typed texts go as parameters, added in the order of their markers (OleDb binds by position).
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .Parameters.AddWithValue("@Refdoc", TxtRefdoc.Text)
                .Parameters.AddWithValue("@Times", TxtTimes.Text)
                .Parameters.AddWithValue("@Apcode", TxtApcode.Text)
                .Parameters.AddWithValue("@Aptitle", TxtAptitle.Text)
                .Parameters.AddWithValue("@Apname", TxtApname.Text)
                .Parameters.AddWithValue("@Apaddr1", TxtApaddr1.Text)
                .Parameters.AddWithValue("@Apaddr2", TxtApaddr2.Text)
                .Parameters.AddWithValue("@Apemail", TxtApemail.Text)
                .Parameters.AddWithValue("@Aptel", TxtAptel.Text)
                .Parameters.AddWithValue("@Apfax", TxtApfax.Text)
                .Parameters.AddWithValue("@Refdeposit", TxtRefdeposit.Text)
                .Parameters.AddWithValue("@Comments", TxtComments.Text)
                .Parameters.AddWithValue("@Aptaxid", TxtAptaxid.Text)
                .Parameters.AddWithValue("@Apbranchcode", Trim(TxtApbranchcode.Text))
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With

            'บันทึกส่วนรายการ
            GridView.MoveFirst()
            ' Only rows with a stock code are inserted. Item is the row's grid position plus one,
            ' so a blank row leaves a gap: rows A, blank, B are saved as items 1 and 3.
            For J = 0 To GridView.RowCount - 1
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    mSql = "Insert Into Podetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,Costtype,Stminus,SNtype,"
                    mSql = mSql & "Quan,Stquan,Cost,Sumcost,Reduceitempercent,Reduceitemmoney,Amount,Buyacc,Vatcalc)"
                    mSql = mSql & " Values (@Docno,"
                    mSql = mSql & "" & J + 1 & ","
                    mSql = mSql & "@Stcode,"
                    mSql = mSql & "@Stdes,"
                    mSql = mSql & "@Stgroupcode,"
                    ' Stitem, Cuttype, Costtype, Stminus, SNtype, Buyacc and Vatcalc are quoted
                    ' straight from the cell. Stcut is quoted after SqlNumber.
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("Stitem") & "',"
                    mSql = mSql & "@Usecount,"
                    mSql = mSql & "'" & SqlNumber(GridView.GetFocusedRowCellValue("Stcut")) & "',"
                    mSql = mSql & "@Locationcode,"
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("Cuttype") & "',"
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("Costtype") & "',"
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("Stminus") & "',"
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("SNtype") & "',"
                    mSql = mSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Quan")) & ","
                    mSql = mSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stquan")) & ","
                    mSql = mSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & ","
                    mSql = mSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Sumcost")) & ","
                    mSql = mSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitempercent")) & ","
                    mSql = mSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitemmoney")) & ","
                    mSql = mSql & "" & SqlNumber(GridView.GetFocusedRowCellValue("Amount")) & ","
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("Buyacc") & "',"
                    mSql = mSql & "'" & GridView.GetFocusedRowCellValue("Vatcalc") & "')"

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTr
                        ' The parameters are added in the order their markers appear in the
                        ' statement, which OleDb needs because it binds by position.
                        .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                        .Parameters.AddWithValue("@Stcode", "" & GridView.GetFocusedRowCellValue("Stcode"))
                        .Parameters.AddWithValue("@Stdes", "" & GridView.GetFocusedRowCellValue("Stdes"))
                        .Parameters.AddWithValue("@Stgroupcode", "" & GridView.GetFocusedRowCellValue("Stgroupcode"))
                        .Parameters.AddWithValue("@Usecount", "" & GridView.GetFocusedRowCellValue("Usecount"))
                        .Parameters.AddWithValue("@Locationcode", "" & GridView.GetFocusedRowCellValue("Locationcode"))
                        .ExecuteNonQuery()
                        .Parameters.Clear()
                    End With

                End If
                ' Focus moves on for every row, skipped ones included, so the focused row stays in
                ' step with J.
                GridView.MoveNext()
            Next J

            ' The log entry, with action "A", is written through the same connection and
            ' transaction, so it is committed or rolled back together with the order.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Text, Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Text, Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Text, Name, TxtDocno.Text, "A", "", myConn, myCmd, myTr)
            End Select

            ' AdditemFHD runs before Commit, so an exception from it reaches Catch and rolls the
            ' whole save back.
            AdditemFHD()
            myTr.Commit()
            myConn.Close()
            GridView.MoveFirst()

            If myClearText = "Y" Then ClearText()
            ' After a successful save, mChkrundoc is set to "N", so the next save issues no number
            ' unless something sets the flag to "Y" again.
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The rollback sits in its own Try, which hides its error, for example when the
            ' failure came before BeginTransaction and there is no usable transaction.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            'ปลดการขัดขวาง
            Text = SetMode(mFormtext, "Add")
            ' Finally runs after a commit, an error or the duplicate exit, resetting the form
            ' title and closing the connection. The exits before Try do not reach it.
            myConn.Close()
        End Try
    End Sub

    Private Function SqlNumber(ByVal value As Object) As String
        ' An empty numeric cell is saved as 0, the column's default; a number is written with a
        ' decimal point, whatever the regional settings.
        If ("" & value).Length = 0 Then Return "0"
        ' Under a comma-decimal culture, 1234.5 still becomes "1234.5". A value that is already a
        ' string is returned as it is.
        Return Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
