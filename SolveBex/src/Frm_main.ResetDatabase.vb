' Empties the application's document tables in one database transaction and then sets every
' running-number counter in Docno back to zero. The provider-specific connection and command are
' built from myDatabasetype and kept in the form fields myConn, myCmd and myTr, which every step
' of the method shares. Each step reuses the same command object, rebinding it to the connection
' and the transaction before it runs one unfiltered statement, and the Docno update runs last.
' Success commits and shows mResetDBCompleteMsg. Any exception shows mErrorMsg plus the exception
' text and then tries a rollback, so the deletes already done are undone when that rollback
' succeeds.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports System.Management

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing, so callers cannot tell success from failure; the
    ''' result is reported only through a message box. myDatabasetype and myStrConn must already be
    ''' set before the call, because the method reads both and checks neither.
    ''' </summary>
    Private Sub ResetDatabase()
        ' Only three provider types are handled. For any other myDatabasetype value, myConn and
        ' myCmd keep whatever objects they held before this call.
        Select Case myDatabasetype
            Case DatabaseType.MSAccess
                ' A new connection and command replace the form's previous objects on each call,
                ' so nothing from an earlier reset or query is reused when a provider matches.
                myConn = New Data.OleDb.OleDbConnection
                myCmd = New Data.OleDb.OleDbCommand
            Case DatabaseType.SQLServer
                myConn = New Data.SqlClient.SqlConnection
                myCmd = New Data.SqlClient.SqlCommand
            Case DatabaseType.MySQL
                ' MySQL goes through the MySql.Data client classes, which follow the same ADO.NET
                ' connection and command pattern as the OleDb and SqlClient branches.
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        ' Holds the text of the current step only; each block below overwrites it before the
        ' command runs.
        Dim mSQL As String = ""
        Dim dr1 As Data.OleDb.OleDbDataReader
        Dim tr1 As Data.OleDb.OleDbTransaction
        Dim dr2 As Data.SqlClient.SqlDataReader
        Dim tr2 As Data.SqlClient.SqlTransaction
        Dim dr3 As MySql.Data.MySqlClient.MySqlDataReader
        Dim tr3 As MySql.Data.MySqlClient.MySqlTransaction
        Try
            ' Setting Cursor.Current only lasts while this thread stays busy, which it does for
            ' the whole synchronous reset. The Finally block sets it back to Default on every
            ' path.
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            With myConn
                ' A connection created just above is always closed, so this branch only runs when
                ' no provider case matched and an older connection was kept. Closing first is
                ' required because ConnectionString cannot be changed on an open connection.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Every statement below joins this single ReadCommitted transaction. Nothing becomes
            ' permanent until the Commit after the Docno update.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            'ApAddHead
            mSQL = "Delete From Apaddhead "
            ' Each block reuses the one myCmd object. Transaction is assigned to myTr before every
            ' execute because SqlClient and OleDb refuse to run a command on a connection with a
            ' pending local transaction unless the command is enlisted in it.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                ' With no WHERE clause, every row is removed. The affected-row count is discarded,
                ' and an already empty table just gives 0 rather than an error.
                .ExecuteNonQuery()
            End With

            'ApAddDetail
            mSQL = "Delete From Apadddetail "
            ' Head tables are emptied before their detail tables. If the database enforces a
            ' relationship that rejects this order, the statement throws, the remaining steps are
            ' skipped, and the Catch rolls back the deletes already done.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ApAddSN
            mSQL = "Delete From ApaddSN "
            ' The SN and lotno tables come after the head/detail pair with the same prefix. A
            ' table name that does not exist in the target database makes its statement throw,
            ' which aborts the whole reset rather than skipping that table.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ApAddLotno
            mSQL = "Delete From Apaddlotno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ApCard
            mSQL = "Delete From Apcard "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ApDepositHead
            mSQL = "Delete From Apdeposithead "
            ' The Docno update at the end resets a counter whose name shares this prefix,
            ' Apdepositdocrun. A new table family added here needs its counter handled there as
            ' well.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ApDepositDetail
            mSQL = "Delete From Apdepositdetail "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ApPayHead
            mSQL = "Delete From Appayhead "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ApPayDetail
            mSQL = "Delete From Appaydetail "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ApReduceHead
            mSQL = "Delete From Apreducehead "
            ' The reduce tables follow the same head, detail, SN, lotno order as the add tables.
            ' Inside one transaction the order only matters if a constraint rejects a delete.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ApReduceDetail
            mSQL = "Delete From Apreducedetail "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ApReduceSN
            mSQL = "Delete From ApreduceSN "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ApReduceLotno
            mSQL = "Delete From Apreducelotno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ArAddHead
            mSQL = "Delete From Araddhead "
            ' The Ar group repeats the Ap families and adds invoice tables that have no Ap
            ' counterpart in this list.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ArAddDetail
            mSQL = "Delete From Aradddetail "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ArInvoiceHead
            mSQL = "Delete From Arinvoicehead "
            ' Arinvoicehead and Arinvoicedetail are also deleted near the end of the list. Inside
            ' the same transaction, that later pass finds them empty and affects 0 rows.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'arinvoicedetail
            mSQL = "Delete From Arinvoicedetail "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'AraddSN
            mSQL = "Delete From AraddSN "
            ' These statements run after the invoice pair but belong to the add family. Because
            ' every delete is unconditional, their position changes nothing unless a relationship
            ' check rejects a delete.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'AraddLotno
            mSQL = "Delete From Araddlotno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ArCard
            mSQL = "Delete From Arcard "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ArDepositHead
            mSQL = "Delete From Ardeposithead "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ArDepositDetail
            mSQL = "Delete From Ardepositdetail "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ArPayHead
            mSQL = "Delete From Arpayhead "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ArPayDetail
            mSQL = "Delete From Arpaydetail "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ArReduceHead
            mSQL = "Delete From Arreducehead "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ArReduceDetail
            mSQL = "Delete From Arreducedetail "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ArReduceSN
            mSQL = "Delete From ArreduceSN "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ArReduceLotno
            mSQL = "Delete From Arreducelotno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'CashHead
            mSQL = "Delete From Cashhead "
            ' The cash tables have no SN or lotno tables in this list, and the Docno update at the
            ' end has no cash counter.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'CashDetail
            mSQL = "Delete From Cashdetail "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'OpenHead
            mSQL = "Delete From Openhead "
            ' The opening tables are reset by Opendocrun in the Docno update.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'OpenDetail
            mSQL = "Delete From Opendetail "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'OpenSN
            mSQL = "Delete From OpenSN "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'OpenLotno
            mSQL = "Delete From Openlotno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'PoHead
            mSQL = "Delete From Pohead "
            ' The purchase order pair is reset by Podocrun. No SN or lotno tables are listed for
            ' it.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'PoDetail
            mSQL = "Delete From Podetail "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'PresaleHead
            mSQL = "Delete From Presalehead "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'PresaleDetail
            mSQL = "Delete From Presaledetail "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ProgramLog
            mSQL = "Delete From Programlog "
            ' Programlog is emptied along with the documents. The method writes no new log row for
            ' the reset itself.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'RecvHead
            mSQL = "Delete From Recvhead "
            ' The receive family has four tables, and its counter is Recvdocrun.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'RecvDetail
            mSQL = "Delete From Recvdetail "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'RecvSN
            mSQL = "Delete From RecvSN "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'RecvLotno
            mSQL = "Delete From Recvlotno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'RecvOtherHead
            mSQL = "Delete From Recvotherhead "
            ' Recvother is a separate family from Recv, with its own four tables and its own
            ' Recvotherdocrun counter.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'RecvOtherDetail
            mSQL = "Delete From Recvotherdetail "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'RecvOtherSN
            mSQL = "Delete From RecvotherSN "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'RecvOtherLotno
            mSQL = "Delete From Recvotherlotno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'SaleHead
            mSQL = "Delete From Salehead "
            ' The sale tables are cleared under the same transaction. Saledocrun, Taxdocrun,
            ' Taxslipdocrun, Tempdocrun and Holdtaxdocrun are all zeroed at the end, whatever
            ' tables they number.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'SaleDetail
            mSQL = "Delete From Saledetail "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'SaleSN
            mSQL = "Delete From SaleSN "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'SaleLotno 
            mSQL = "Delete From Salelotno  "
            ' The doubled trailing space in this statement is ignored by the SQL parser.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'TransferHead
            mSQL = "Delete From Transferhead "
            ' The transfer pair has no SN or lotno tables here, and its counter is Transferdocrun.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'TransferDetail
            mSQL = "Delete From Transferdetail "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'SetHead
            mSQL = "Delete From Sethead "
            ' The set family has four tables, matching the Recv and Sale families, and its counter
            ' is Setdocrun.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'SetDetail
            mSQL = "Delete From Setdetail "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'SetSN
            mSQL = "Delete From SetSN "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'Setlotno
            mSQL = "Delete From Setlotno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'ArInvoiceHead
            mSQL = "Delete From Arinvoicehead "
            ' The invoice tables were already emptied earlier in this transaction, so this pass
            ' normally affects 0 rows. An error here still rolls back everything.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            'Arinvoicedetail
            mSQL = "Delete From Arinvoicedetail "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' The statement is built by concatenation: every assignment except the last ends with
            ' a comma, and the last ends with a space. To add a counter, insert a line such as
            ' Xdocrun=0, before the Holdtaxdocrun line. A trailing comma left before the end of
            ' the string would make the UPDATE fail and roll back every delete above.
            mSQL = "Update Docno Set "
            mSQL &= "Apdepositdocrun=0,"
            mSQL &= "Ardepositdocrun=0,"
            mSQL &= "Podocrun=0,"
            mSQL &= "Recvdocrun=0,"
            mSQL &= "Presaledocrun=0,"
            mSQL &= "Saledocrun=0,"
            mSQL &= "Tempdocrun=0,"
            mSQL &= "Taxdocrun=0,"
            mSQL &= "Arpaydocrun=0,"
            mSQL &= "Appaydocrun=0,"
            mSQL &= "Arreducedocrun=0,"
            mSQL &= "Apreducedocrun=0,"
            mSQL &= "Aradddocrun=0,"
            mSQL &= "Apadddocrun=0,"
            mSQL &= "Recvotherdocrun=0,"
            mSQL &= "Opendocrun=0,"
            mSQL &= "Transferdocrun=0,"
            mSQL &= "Setdocrun=0,"
            mSQL &= "Arinvoicedocrun=0,"
            mSQL &= "Taxslipdocrun=0,"
            mSQL &= "Holdtaxdocrun=0 "
            ' There is no WHERE clause, so every Docno row gets all 21 counters set to 0. If Docno
            ' has no rows, 0 rows are affected and no error is raised, so no counters are reset.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' Reached only after all 60 statements (59 deletes and the Docno update) have run
            ' without an exception. After this line the changes cannot be rolled back.
            myTr.Commit()
            ' The connection is closed before the message box appears, so it is not held open
            ' while the user reads the message.
            myConn.Close()
            ' This message appears only after the commit, so seeing it means the deletes and the
            ' counter reset are permanent.
            MessageBox.Show(mResetDBCompleteMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' The error message is shown before the rollback. The transaction and its locks stay
            ' open until the user dismisses the box.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                ' If the failure happened before BeginTransaction ran, myTr is either Nothing or a
                ' finished transaction from an earlier call, and Rollback throws. The empty Catch
                ' swallows that second error so the original error message is the only one shown.
                myTr.Rollback()
            Catch

            End Try
        Finally
            ' Runs on both the success path and the error path, so the wait cursor never outlives
            ' the method.
            System.Windows.Forms.Cursor.Current = Cursors.Default
            ' On the success path the connection is already closed here. SqlConnection and
            ' OleDbConnection accept Close on a closed connection without throwing. On the error
            ' path, this line is what releases the connection.
            myConn.Close()
        End Try
    End Sub

End Class
