Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Partial Public Class Frm_appay
    Inherits System.Windows.Forms.Form

#Region "Edit Data"
    Private Sub EditData()
        ' Only the exact value "N" blocks editing; any other value, including Nothing, lets it
        ' continue.
        If mCanedit = "N" Then
            Exit Sub
        End If

        ' Trim makes a number made only of spaces count as empty, so it is rejected the same way
        ' as a blank field.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Only a net pay of exactly zero is refused here. Negative totals pass this check.
        If TxtTotalnetpay.Value = 0 Then
            MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Define Variable.  
        Select Case myDatabasetype
            ' The provider chosen here decides the connection and command types for every
            ' statement below: 0 is OleDb, 1 is SqlClient and 2 is MySQL.
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        ' Begin Transaction.  
        Dim I As Integer
        ' Paymoney holds the Totalpayment already stored on a card row, so the amount from the
        ' grid can be added to it.
        Dim Paymoney As Decimal
        Dim DsViewCash As DataSet
        Dim strSql As String = ""

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            strSql = "Select * From View_cash Where Refdoc='" & SqlTextValue(TxtDocno.Text) & "' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSql, myConn)
            End Select
            DsViewCash = New DataSet
            myAdapter.Fill(DsViewCash, "View_cash")


            ' Update Header. 
            strSql = "Select * From  Appayhead Where Docno='" & SqlTextValue(TxtDocno.Text) & "' "
            ' This existence check runs before BeginTransaction, so it needs no Transaction on the
            ' command.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                mySqldr = .ExecuteReader()
            End With

            mySqldr.Read()
            ' When the header is missing, the method leaves before any transaction starts, and the
            ' Finally block still returns the form to Add mode.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            Else
                ' The reader must be closed before BeginTransaction and the next command, because
                ' SqlClient and MySQL allow only one open reader per connection.
                mySqldr.Close()
            End If

            ' The header update, the detail rebuild, the card updates, the cash rebuild and the
            ' log entry all run in this one transaction and are committed together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' Story Cash Transaction  
            AddCash()

            ' Story Card Tranaction  
            RecalcCard(myTr)

            ' RecalcCard has already run inside the transaction while the old Appaydetail rows
            ' still exist, because they are deleted below.
            strSql = "Update Appayhead Set "
            strSql = strSql & "Days='" & CheckDate(TxtDays.DateTime) & "',"
            strSql = strSql & "Times='" & SqlTextValue(TxtTimes.Text) & "',"
            strSql = strSql & "Apcode='" & SqlTextValue(TxtApcode.Text) & "',"
            strSql = strSql & "Aptitle='" & SqlTextValue(TxtAptitle.Text) & "',"
            strSql = strSql & "Apname='" & SqlTextValue(TxtApname.Text) & "',"
            strSql = strSql & "Apaddr1='" & SqlTextValue(TxtApaddr1.Text) & "',"
            strSql = strSql & "Apaddr2='" & SqlTextValue(TxtApaddr2.Text) & "',"
            strSql = strSql & "Apemail='" & SqlTextValue(TxtApemail.Text) & "',"
            strSql = strSql & "Aptel='" & SqlTextValue(TxtAptel.Text) & "',"
            strSql = strSql & "Apfax='" & SqlTextValue(TxtApfax.Text) & "',"
            strSql = strSql & "Totalpaymoney=" & TxtTotalpaymoney.Value & ","
            strSql = strSql & "Totalreduceitem=" & TxtTotalreduceitem.Value & ","
            strSql = strSql & "Totaltaxcost=" & TxtTotaltaxcost.Value & ","
            strSql = strSql & "Totalplusmoney=" & TxtTotalplusmoney.Value & ","
            strSql = strSql & "TotalNetpay=" & TxtTotalnetpay.Value & ","
            strSql = strSql & "Comments='" & SqlTextValue(TxtComments.Text) & "',"
            ' The header is stamped with the code of the user who is signed in, replacing the
            ' previous editor's code.
            strSql = strSql & "Usercode='" & myUserCode & "' "
            strSql = strSql & " Where Docno ='" & SqlTextValue(TxtDocno.Text) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Delete Table Detail  
            strSql = "Delete From Appaydetail "
            ' The detail rows are replaced rather than updated: every old row for the document is
            ' deleted, then each grid row that qualifies is inserted again.
            strSql = strSql & "Where Docno='" & SqlTextValue(TxtDocno.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Insert Table Detail
            With GridView
                ' Each pass reads the focused row, so the loop depends on MoveFirst here and
                ' MoveNext at the end to visit every row in turn.
                .MoveFirst()
                For I = 0 To GridView.RowCount - 1 Step 1
                    ' A row is saved only if it has a non-blank Refdoc and a Paymoney other than
                    ' zero. Other rows are skipped, and no card is touched for them.
                    If Trim(.GetFocusedRowCellValue("Refdoc")).Length > 0 And .GetFocusedRowCellValue("Paymoney") <> 0 Then

                        strSql = "Insert Into Appaydetail(Docno,Item,Refdoc,Podoc,Dateline,Totalmoney,Totalpayment,Totalcredit,Paymoney,"
                        strSql &= " Reduceitempercent,Reduceitemmoney,Taxcostpercent,Taxcostmoney,Plusmoney,Netpay,Remainmoney)"
                        strSql = strSql & " Values ('" & SqlTextValue(TxtDocno.Text) & "',"
                        strSql &= "" & SqlNumber(.GetFocusedRowCellValue("Item")) & ","
                        strSql &= "'" & SqlTextValue(.GetFocusedRowCellValue("Refdoc")) & "',"
                        strSql &= "'" & SqlTextValue(.GetFocusedRowCellValue("Podoc")) & "',"
                        strSql &= "'" & CheckDate(CType(.GetFocusedRowCellValue("Dateline"), Date)) & "',"
                        strSql &= "" & SqlNumber(.GetFocusedRowCellValue("Totalmoney")) & ","
                        strSql &= "" & SqlNumber(.GetFocusedRowCellValue("Totalpayment")) & ","
                        strSql &= "" & SqlNumber(.GetFocusedRowCellValue("Totalcredit")) & ","
                        strSql &= "" & SqlNumber(.GetFocusedRowCellValue("Paymoney")) & ","
                        strSql &= "" & SqlNumber(.GetFocusedRowCellValue("Reduceitempercent")) & ","
                        strSql &= "" & SqlNumber(.GetFocusedRowCellValue("Reduceitemmoney")) & ","
                        strSql &= "" & SqlNumber(.GetFocusedRowCellValue("Taxcostpercent")) & ","
                        strSql &= "" & SqlNumber(.GetFocusedRowCellValue("Taxcostmoney")) & ","
                        strSql &= "" & SqlNumber(.GetFocusedRowCellValue("Plusmoney")) & ","
                        strSql &= "" & SqlNumber(.GetFocusedRowCellValue("Netpay")) & ","
                        strSql &= "" & SqlNumber(.GetFocusedRowCellValue("Remainmoney")) & ")"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strSql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With

                        ' Update Card  
                        strSql = "Select * From  Apcard" & " Where Refdoc='" & SqlTextValue(.GetFocusedRowCellValue("Refdoc")) & "'"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strSql
                            .Connection = myConn
                            .Transaction = myTr
                            mySqldr = .ExecuteReader()
                        End With

                        ' Only cards that already exist are updated. A Refdoc with no Apcard row
                        ' gets its detail row inserted, but no card changes.
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then
                            Paymoney = 0.0
                            Paymoney = mySqldr.Item("Totalpayment")

                            ' The reader is closed before the Update runs on the same connection.
                            mySqldr.Close()

                            strSql = "Update Apcard Set "
                            strSql = strSql & "Totalcredit=" & SqlNumber(.GetFocusedRowCellValue("Remainmoney")) & ","
                            ' Because + binds tighter than &, the sum is formed before it is
                            ' appended. For example, a stored Totalpayment of 1000 and a row
                            ' Paymoney of 250 write 1250. Totalcredit is overwritten with the
                            ' row's Remainmoney rather than adjusted.
                            strSql = strSql & "Totalpayment=" & Paymoney + .GetFocusedRowCellValue("Paymoney") & " "
                            strSql = strSql & " Where Refdoc ='" & SqlTextValue(.GetFocusedRowCellValue("Refdoc")) & "' "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = strSql
                                .Connection = myConn
                                .Transaction = myTr
                                .ExecuteNonQuery()
                            End With
                        End If

                        ' This close also covers the path where no card row was found. Closing a
                        ' reader that is already closed has no effect.
                        mySqldr.Close()

                    End If
                    .MoveNext()
                Next
            End With

            ' Update Cash.  
            ' Delete Header.  
            strSql = "Delete From Cashhead "
            ' The cash entries linked to this voucher through Refdoc are deleted and then rebuilt
            ' from the rows in myDsCash.
            strSql = strSql & "Where Refdoc='" & SqlTextValue(TxtDocno.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Delete Detail.  
            strSql = "Delete From Cashdetail "
            strSql = strSql & "Where Refdoc='" & SqlTextValue(TxtDocno.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Insert Header  
            Dim bCashhead As Boolean = False
            ' Only rows whose Refdoc matches the document number are written. The bCashhead flag
            ' makes sure a single Cashhead row is inserted.
            For I = 0 To myDsCash.Tables("View_cash").Rows.Count - 1 Step 1
                If TxtDocno.Text = myDsCash.Tables("View_cash").Rows(I)("Refdoc") Then
                    If Not bCashhead Then
                        bCashhead = True
                        ' The header takes its Totalcashmoney, comments and person fields from the
                        ' first matching row only.
                        strSql = "Insert Into Cashhead (Srcdoc,Srcdes,Refdoc,Cashstatus,Transday,Roundcode,Machineno,Totalcashmoney,"
                        strSql &= " Comments,Personcode,Personname,Usercode,BranchNo) "
                        strSql = strSql & "Values ('" & Me.Name & "',"
                        strSql = strSql & "'" & ShowFormText(Me.Text) & "',"
                        strSql = strSql & "'" & SqlTextValue(TxtDocno.Text) & "',"
                        strSql &= "'2',"
                        strSql = strSql & "'" & CheckDate(TxtDays.DateTime) & "',"
                        strSql = strSql & "'" & myRoundcode & "',"
                        strSql = strSql & "'" & myMachineNo & "',"
                        strSql = strSql & "" & myDsCash.Tables("View_cash").Rows(I)("Totalcashmoney") & ","
                        strSql = strSql & "'" & SqlTextValue(myDsCash.Tables("View_cash").Rows(I)("Comments")) & "',"
                        strSql = strSql & "'" & SqlTextValue(myDsCash.Tables("View_cash").Rows(I)("Personcode")) & "',"
                        strSql = strSql & "'" & SqlTextValue(myDsCash.Tables("View_cash").Rows(I)("Personname")) & "',"
                        strSql = strSql & "'" & myUserCode & "',"
                        strSql = strSql & "'" & myBranchNo & "')"
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = strSql
                            .Connection = myConn
                            .Transaction = myTr
                            .ExecuteNonQuery()
                        End With
                    End If

                    ' Insert Detail  
                    strSql = "Insert Into Cashdetail (Srcdoc,Refdoc,Item,Paytype,Part,Accnumber,Accdays,Cashmoney,Acccode)"
                    strSql = strSql & "Values ('" & Me.Name & "',"
                    strSql = strSql & "'" & SqlTextValue(TxtDocno.Text) & "',"
                    strSql = strSql & "" & myDsCash.Tables("View_cash").Rows(I)("Item") & ","
                    strSql = strSql & "'" & SqlTextValue(myDsCash.Tables("View_cash").Rows(I)("Paytype")) & "',"
                    strSql = strSql & "'" & SqlTextValue(myDsCash.Tables("View_cash").Rows(I)("Part")) & "',"
                    strSql = strSql & "'" & SqlTextValue(myDsCash.Tables("View_cash").Rows(I)("Accnumber")) & "',"
                    strSql = strSql & "'" & CheckDate(myDsCash.Tables("View_cash").Rows(I)("Accdays")) & "',"
                    strSql = strSql & "" & myDsCash.Tables("View_cash").Rows(I)("Cashmoney") & ","
                    strSql = strSql & "'" & SqlTextValue(myDsCash.Tables("View_cash").Rows(I)("Acccode")) & "')"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = strSql
                        .Connection = myConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                End If
            Next

            ' The log entry uses action "E" and is written in the same transaction, so it is
            ' committed or rolled back together with the data changes.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, Me.TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, Me.TxtDocno.Text, "E", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, Me.TxtDocno.Text, "E", "", myConn, myCmd, myTr)
            End Select

            EdititemFHD()

            ' Nothing written above becomes permanent until this Commit, and any exception before
            ' it rolls back the whole edit.
            myTr.Commit()
            myConn.Close()

            ' Show First Record.  
            GridView.MoveFirst()
            ' These account calls run after Commit, so a failure in them cannot undo the saved
            ' edit. LinkToAccount runs only when RemoveFromAccount returns True.
            If RemoveFromAccount() = True Then LinkToAccount()
            ' If myClearText is anything other than "Y", the edited values stay on screen after a
            ' successful save.
            If myClearText = "Y" Then ClearText()
            ' The flag is reset only when the whole edit succeeds.
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                ' Rollback throws if myTr is Nothing or has already been committed. The empty
                ' Catch ignores that, so only the first error is shown.
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' This runs on every exit from the Try, including the early exit when the document is
            ' not found, so the form always returns to Add mode.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub
#End Region

End Class
