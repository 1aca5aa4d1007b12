Partial Public Class Frm_po
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves edits to an existing purchase order. After its checks and a Yes/No prompt, it opens a
    ''' connection for the configured provider and runs one transaction. The transaction updates the
    ''' Pohead row, deletes all of the document's Podetail rows, re-inserts one row per grid line
    ''' that has a stock code, and writes an "E" log entry. Header values come from the form's text
    ''' boxes, including the totals that CalcTax fills; detail values are read by moving the grid's
    ''' focus row by row. The shared myConn, myCmd and myTr are replaced on each call, and one
    ''' command runs every statement, so its parameters are cleared after each execute.
    ''' </summary>
    Private Sub EditData()
        Dim AA As Integer
        Dim myGridrow As Integer
        Dim mySQL As String = ""
        Dim i As Integer

        Dim MyDr1 As OleDb.OleDbDataReader
        Dim MyTr1 As OleDb.OleDbTransaction
        Dim MyDr2 As SqlClient.SqlDataReader
        Dim MyTr2 As SqlClient.SqlTransaction
        Dim MyDr3 As MySql.Data.MySqlClient.MySqlDataReader
        Dim MyTr3 As MySql.Data.MySqlClient.MySqlTransaction

        ' An mCanedit of "N" returns silently, before any check or prompt.
        If mCanedit = "N" Then Exit Sub
        ' A blank document number warns and stops, since every statement below is keyed on Docno.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If GridView.RowCount = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' AA counts blank Stcode rows from the top and is reset to 0 at the first filled row, so
        ' it stays above 0 only when no row has a stock code. Example: rows blank, filled, blank
        ' give AA 0; three blank rows give AA 3.
        AA = 0
        GridView.MoveFirst()

        For i = 0 To GridView.RowCount - 1 Step 1
            If GridView.GetFocusedRowCellValue("Stcode") = "" Then
                AA = AA + 1
            Else
                AA = 0
                Exit For
            End If
            GridView.MoveNext()
        Next
        ' The loop leaves focus wherever it stopped, so focus is returned to the first row.
        GridView.MoveFirst()

        If AA > 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'Save and check row data
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ' A new connection and command of the configured provider replace the shared myConn and
        ' myCmd, so the command starts with no parameters.
        Select Case myDatabasetype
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
        mySQL = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' From here on every statement runs in this ReadCommitted transaction, so the header
            ' update, the detail rewrite and the log entry are committed or rolled back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            'Part 1 Save data to pohead
            'Check Exit Docno in pohead
            mySQL = "Select * From  Pohead Where Docno=@Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
                ' Parameters are cleared after each execute because the same myCmd runs every
                ' statement that follows.
                .Parameters.Clear()
            End With
            mySqldr.Read()
            ' With no Pohead row nothing has been written yet. The Exit Sub still passes through
            ' Finally, which sets the form title to Add mode.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            mySQL = "Update Pohead Set "
            mySQL = mySQL & "Refdoc=@Refdoc, "
            ' Dates, numbers and the user code are put into the SQL text through CheckDate,
            ' SqlNumber or plain concatenation; only the typed texts are bound as parameters.
            mySQL = mySQL & "Days='" & CheckDate(CDate(TxtDays.Text)) & "', "
            mySQL = mySQL & "Times=@Times, "
            mySQL = mySQL & "Apcode=@Apcode, "
            mySQL = mySQL & "Aptitle=@Aptitle, "
            mySQL = mySQL & "Apname=@Apname, "
            mySQL = mySQL & "Apaddr1=@Apaddr1, "
            mySQL = mySQL & "Apaddr2=@Apaddr2, "
            mySQL = mySQL & "Apemail=@Apemail, "
            mySQL = mySQL & "Aptel=@Aptel, "
            mySQL = mySQL & "Apfax=@Apfax, "

            ' Each clause ends with its own comma, so when none of these indexes is selected the
            ' Buytype clause is left out and the column keeps its stored value. Indexes 0 to 3
            ' write '1' to '4'.
            If ComboBuytype.SelectedIndex = 0 Then
                mySQL = mySQL & "Buytype='1', "
            ElseIf ComboBuytype.SelectedIndex = 1 Then
                mySQL = mySQL & "Buytype='2', "
            ElseIf ComboBuytype.SelectedIndex = 2 Then
                mySQL = mySQL & "Buytype='3', "
            ElseIf ComboBuytype.SelectedIndex = 3 Then
                mySQL = mySQL & "Buytype='4', "
            End If

            mySQL = mySQL & "Sendday='" & CheckDate(CDate(TxtSendday.Text)) & "', "
            ' Same pattern: indexes 0 to 2 write Taxtype '1' to '3', and any other index leaves
            ' the stored value unchanged.
            If ComboTaxtype.SelectedIndex = 0 Then
                mySQL = mySQL & "Taxtype='1', "
            ElseIf ComboTaxtype.SelectedIndex = 1 Then
                mySQL = mySQL & "Taxtype='2', "
            ElseIf ComboTaxtype.SelectedIndex = 2 Then
                mySQL = mySQL & "Taxtype='3', "
            End If

            ' These totals are saved exactly as the text boxes hold them; nothing is recalculated
            ' here.
            mySQL = mySQL & "Taxrate=" & SqlNumber(TxtTaxrate.Value) & ", "
            mySQL = mySQL & "Totalamount=" & SqlNumber(TxtTotalamount.Value) & ", "
            mySQL = mySQL & "Totalreducepercent=" & SqlNumber(TxtTotalreducepercent.Value) & ","
            mySQL = mySQL & "Totalreducemoney=" & SqlNumber(TxtTotalreducemoney.Value) & ", "
            mySQL = mySQL & "Refdeposit=@Refdeposit, "
            mySQL = mySQL & "Totaldeposit=" & SqlNumber(TxtTotaldeposit.Value) & ", "
            mySQL = mySQL & "Totalall=" & SqlNumber(TxtTotalall.Value) & ","
            mySQL = mySQL & "Totaltrade=" & SqlNumber(TxtTotaltrade.Value) & ","
            mySQL = mySQL & "Totaltax=" & SqlNumber(TxtTotaltax.Value) & ","
            mySQL = mySQL & "Totalremain=" & SqlNumber(TxtTotalremain.Value) & ", "
            mySQL = mySQL & "Totalnovat=" & SqlNumber(TxtTotalnovat.Value) & ","
            mySQL = mySQL & "Comments=@Comments, "
            mySQL = mySQL & "Usercode='" & myUserCode & "',"
            mySQL = mySQL & "Aptaxid=@Aptaxid,"
            mySQL = mySQL & "Apbranchcode=@Apbranchcode "
            mySQL = mySQL & "Where Docno=@Docno "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                ' The typed texts go as parameters, added in the order of their markers (OleDb binds by position).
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
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
            'End Save

            'Save Detail
            'Part 1 Del record in podetail
            mySQL = "Delete From Podetail "
            mySQL = mySQL & "Where Docno=@Docno "
            ' Detail lines are replaced rather than matched: every existing Podetail row of the
            ' document is deleted, then the grid is inserted afresh.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With

            ' Values are read from the focused row, so focus is moved through the grid starting at
            ' the first row.
            GridView.MoveFirst()

            For myGridrow = 0 To GridView.RowCount - 1 Step 1
                ' Rows with a blank Stcode are skipped and not saved.
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    mySQL = "Insert Into Podetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,Costtype,Stminus,SNtype,"
                    mySQL = mySQL & "Quan,Stquan,Cost,Sumcost,Reduceitempercent,Reduceitemmoney,Amount,Buyacc,Vatcalc)"
                    mySQL = mySQL & " Values (@Docno,"
                    ' Item is the grid position plus one, counting skipped rows, so the numbers
                    ' can have gaps. For example, filled rows 1 and 3 with a blank row 2 are saved
                    ' as Items 1 and 3.
                    mySQL = mySQL & "" & myGridrow + 1 & ","
                    mySQL = mySQL & "@Stcode,"
                    mySQL = mySQL & "@Stdes,"
                    mySQL = mySQL & "@Stgroupcode,"
                    ' Stitem, Stcut, Cuttype, Costtype, Stminus, SNtype, Buyacc and Vatcalc go
                    ' into the text as quoted literals, while the other numbers go in as bare
                    ' SqlNumber values.
                    mySQL = mySQL & "" & "'" & GridView.GetFocusedRowCellValue("Stitem") & "'" & ","
                    mySQL = mySQL & "@Usecount,"
                    mySQL = mySQL & "" & "'" & SqlNumber(GridView.GetFocusedRowCellValue("Stcut")) & "'" & ","
                    mySQL = mySQL & "@Locationcode,"
                    mySQL = mySQL & "" & "'" & GridView.GetFocusedRowCellValue("Cuttype") & "'" & ","
                    mySQL = mySQL & "" & "'" & GridView.GetFocusedRowCellValue("Costtype") & "'" & ","
                    mySQL = mySQL & "" & "'" & GridView.GetFocusedRowCellValue("Stminus") & "'" & ","
                    mySQL = mySQL & "" & "'" & GridView.GetFocusedRowCellValue("SNtype") & "'" & ","
                    mySQL = mySQL & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Quan")) & "" & ","
                    mySQL = mySQL & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Stquan")) & "" & ","
                    mySQL = mySQL & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Cost")) & "" & ","
                    mySQL = mySQL & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Sumcost")) & "" & ","
                    mySQL = mySQL & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitempercent")) & "" & ","
                    mySQL = mySQL & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Reduceitemmoney")) & "" & ","
                    mySQL = mySQL & "" & "" & SqlNumber(GridView.GetFocusedRowCellValue("Amount")) & "" & ","
                    mySQL = mySQL & "" & "'" & GridView.GetFocusedRowCellValue("Buyacc") & "'" & ","
                    mySQL = mySQL & "" & "'" & GridView.GetFocusedRowCellValue("Vatcalc") & "'" & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySQL
                        .Connection = myConn
                        .Transaction = myTr
                        ' The six bound values are added in the order their markers appear in the
                        ' statement.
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
                GridView.MoveNext()
            Next
            ' The log call receives the open connection, command and transaction, with "E" marking
            ' this as an edit.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            End Select

            ' EdititemFHD runs before Commit, so an exception from it is caught below and the
            ' whole edit is rolled back.
            EdititemFHD()
            myTr.Commit()
            myConn.Close()
            GridView.MoveFirst()

            'Clear Text
            If myClearText = "Y" Then
                ClearText()
            End If
            ' mChkrundoc is set to "N" only after a successful commit.
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' If the failure came before BeginTransaction, or the transaction had already ended,
            ' Rollback itself can throw. The empty Catch absorbs that so Finally still runs.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Finally runs on every path through the Try, including the not-found exit and errors,
            ' so the title always returns to Add mode and the connection is closed.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

End Class
