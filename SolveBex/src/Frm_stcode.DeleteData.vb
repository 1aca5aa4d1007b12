' Deletes the stock code typed in TxtStcode from the stock tables in one database transaction, and
' wires the toolbar's delete, print and design buttons. The delete button runs DeleteData, which
' needs the delete flag to allow it, a non-blank code and a Yes answer before it opens a
' connection for the provider chosen by myDatabasetype. It then checks that the code exists in
' Stcodemain, deletes its rows from seven tables and calls DeleteitemFHD, and commits only if
' every step succeeds. The connection, command, transaction and reader are held in variables
' outside the method and are reassigned on each call.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Partial Public Class Frm_stcode
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub

    ''' <summary>
    ''' Escapes a value for a single-quoted SQL literal by doubling each quote, so ab'c becomes
    ''' ab''c. When myDatabasetype is 2, the MySQL branch below, each backslash is also doubled, so
    ''' a\b becomes a\\b, because MySQL reads a backslash inside a string as an escape character.
    ''' </summary>
    Private Function SqlValue(ByVal value As String) As String
        Dim result As String = Replace(value, "'", "''")
        If myDatabasetype = 2 Then result = Replace(result, "\", "\\")
        Return result
    End Function

    Private Sub DeleteData()
        Dim cmdSql As String
        Dim aconn As OleDb.OleDbDataReader
        Dim bconn As OleDb.OleDbTransaction
        Dim cconn As SqlDataReader
        Dim dconn As SqlTransaction
        Dim FDS As MySqlDataReader
        Dim FT As MySqlTransaction
        Dim ex As Exception
        Dim i As Integer
        ' A value of "N" in mCandelete stops here without any message; any other value allows
        ' deletion.
        If mCandelete = "N" Then
            Exit Sub
        End If
        ' A code of only spaces counts as empty, so no connection is opened for it.
        If Trim(TxtStcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' 0 uses OLE DB, 1 uses SqlClient and 2 uses MySQL, which matches the extra backslash
        ' escaping in SqlValue.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySqlCommand
        End Select
        cmdSql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The existence check and all the deletes share this ReadCommitted transaction, so a
            ' failure at any step can undo them together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            cmdSql = "Select * From  Stcodemain Where Stcode='" & SqlValue(TxtStcode.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = cmdSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            ' Only HasRows after one Read decides whether the code exists; the row's contents are
            ' not used.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                ' Leaving here still runs the Finally block, which resets the title to Add mode
                ' and closes the connection again.
                Exit Sub
            End If
            mySqldr.Close()
            ' Stcodemain goes first, then six related tables. Each uses the same escaped code
            ' filter and reuses one command object in the same transaction.
            cmdSql = "Delete From Stcodemain "
            cmdSql = cmdSql & "Where Stcode='" & SqlValue(TxtStcode.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = cmdSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            cmdSql = "Delete From Stcoderemain "
            cmdSql = cmdSql & "Where Stcode='" & SqlValue(TxtStcode.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = cmdSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            cmdSql = "Delete From Stcodecount "
            cmdSql = cmdSql & "Where Stcode='" & SqlValue(TxtStcode.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = cmdSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            cmdSql = "Delete From Stdoclink "
            cmdSql = cmdSql & "Where Stcode='" & SqlValue(TxtStcode.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = cmdSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            cmdSql = "Delete From Stcard "
            cmdSql = cmdSql & "Where Stcode='" & SqlValue(TxtStcode.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = cmdSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            cmdSql = "Delete From Stocktotal "
            cmdSql = cmdSql & "Where Stcode='" & SqlValue(TxtStcode.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = cmdSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            cmdSql = "Delete From Stocklocation "
            cmdSql = cmdSql & "Where Stcode='" & SqlValue(TxtStcode.Text) & "'"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = cmdSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            ' This runs inside the Try after the table deletes, so an exception from it makes the
            ' Catch roll back everything deleted above.
            DeleteitemFHD()
            ' The fields are cleared and mChkrundoc is reset only after a successful commit.
            myTr.Commit()
            myConn.Close()
            ClearText()
            mChkrundoc = "N"
        Catch ex
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                ' The rollback has its own empty Try, so a rollback that fails cannot raise a
                ' second error from inside the handler.
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' This runs after a success, a failure and the not-found exit alike.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The Print and Design buttons share PrintData and differ only in the mode letter they pass,
    ''' "P" or "D".
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

End Class
