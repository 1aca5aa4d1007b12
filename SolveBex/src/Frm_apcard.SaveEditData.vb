' Drives the Apcard form's edit path. SetTemp and SetTempSeek bind the two grids to Apcard rows
' filtered on a fixed placeholder code. The Save button runs SaveData, which hands off to
' EditData. EditData checks the edit right, the entered Apcode, a Yes/No confirmation and that the
' code exists. It then updates one Apcard row per grid row, writes an edit log entry and commits
' it all in one transaction. Every database step shares the form-level myConn, myCmd, myAdapter
' and myTr, built as OleDb, SQL Server or MySQL classes for myDatabasetype 0, 1 or 2, and
' EdititemFHD and DeleteitemFHD mirror changes into the seek grid unless myFormSize is "ORG".
Partial Public Class Frm_apcard
    Inherits System.Windows.Forms.Form

    Private Sub SetTemp()
        Dim ssql As String
        Dim ds As DataSet
        ' mChkLoop stays False for the whole load and is set back to True in Finally, whether the
        ' fill succeeds or fails.
        mChkLoop = False
        Select Case myDatabasetype
            Case Is = 0
                myConn = New OleDb.OleDbConnection
            Case Is = 1
                myConn = New SqlClient.SqlConnection
            Case Is = 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        ssql = ""
        ' The query filters on the fixed code 'BLANK', so the bound table has the Apcard columns
        ' and holds only rows stored under that code.
        ssql = "Select * From Apcard Where Apcode='BLANK' "
        Try
            With myConn
                ' A connection of a type outside 0 to 2 is not rebuilt, so the previous myConn is
                ' reused; closing it first lets the connection string be reassigned.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case Is = 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(ssql, myConn)
                Case Is = 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(ssql, myConn)
                Case Is = 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(ssql, myConn)
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "Apcard")
            GridControl.DataSource = ds.Tables("Apcard")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub
    Private Sub SetTempSeek()
        Dim ssql As String
        Dim ds As DataSet
        Select Case myDatabasetype
            Case Is = 0
                myConn = New OleDb.OleDbConnection
            Case Is = 1
                myConn = New SqlClient.SqlConnection
            Case Is = 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        ssql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ssql = ""
            ' Same pattern as SetTemp, but it fills the seek grid and filters on a different
            ' placeholder code.
            ssql = "Select * from Apcard Where Apcode = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case Is = 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(ssql, myConn)
                Case Is = 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(ssql, myConn)
                Case Is = 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(ssql, myConn)
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "Apcard")
            GridControlSeekapcard.DataSource = ds.Tables("Apcard")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripExit_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles GridView.GotFocus
        ' While the grid has focus the form stops previewing keys, so keystrokes reach the grid's
        ' editors first; LostFocus turns form-level key handling back on.
        Me.KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub

#Region "Save Data"
    Private Sub ToolStripSave_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    Private Sub SaveData()
        ' Only when both rights are "N" does it stop here. EditData checks mCanedit again, so a
        ' user with only the add right saves nothing through this path.
        If mCanadd = "N" And mCanedit = "N" Then
            Exit Sub
        End If
        EditData()
    End Sub

    Private Sub EditData()
        Dim ssql As String
        Dim n As Integer
        ' These focus moves run before the permission check, and they leave the first row focused,
        ' which the update loop later relies on.
        GridView.MoveLast()
        GridView.MoveFirst()
        If mCanedit = "N" Then
            Exit Sub
        End If
        If Trim(TxtApcode.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Select Case MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Case Windows.Forms.DialogResult.No
                Exit Sub
        End Select

        Select Case myDatabasetype
            Case Is = 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
                myDbType = New OleDb.OleDbType
            Case Is = 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
                myDbType = New SqlDbType
            Case Is = 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
                myDbType = New MySql.Data.MySqlClient.MySqlDbType
        End Select
        ssql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            ssql = ""
            ssql = "Select * From  Apcard Where Apcode=@Apcode"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = ssql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Apcode", Me.TxtApcode.Text)
                ' @Apcode is bound as a parameter, so the typed code is never spliced into the SQL
                ' text.
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' Read is called first, but HasRows alone decides the not-found case. The Finally
            ' block still resets mChkrundoc and closes the connection after this Exit Sub.
            If mySqldr.HasRows = False Then

                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            ' The reader must be closed before the transaction starts, because the updates run on
            ' the same connection.
            mySqldr.Close()
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            GridView.MoveFirst()
            ' Each pass reads the focused row and then calls MoveNext, so rows are visited in grid
            ' order. For example, with RowCount 3, rows 0, 1 and 2 each issue one UPDATE.
            For n = 0 To GridView.RowCount - 1
                ssql = ""
                ssql = " Update Apcard Set "
                ssql = ssql & "Days=@Days,"
                ssql = ssql & "Times=@Times,"
                ssql = ssql & "Podoc=@Podoc,"
                ssql = ssql & "Dateline=@Dateline,"
                ssql = ssql & "Part=@Part,"
                ssql = ssql & "Totalmoney=@Totalmoney,"
                ssql = ssql & "Totalpayment=@Totalpayment,"
                ssql = ssql & "Totalreduce=@Totalreduce,"
                ssql = ssql & "Totaladd=@Totaladd,"
                ssql = ssql & "Totalcredit=@Totalcredit,"
                ssql = ssql & "Status=@Status "
                ' Rows are matched by the Item and Refdoc pair taken from the grid row, not by
                ' Apcode.
                ssql = ssql & " Where Item=@Item "
                ssql = ssql & "And Refdoc=@Refdoc "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = ssql
                    .Connection = myConn
                    .Transaction = myTr
                    ' OleDb binds parameters by position, so the AddWithValue calls must stay in
                    ' the same order as the placeholders in ssql.
                    .Parameters.Clear()
                    ' Days and Dateline both pass through CheckDate. Text columns are prefixed
                    ' with "" so that a Nothing cell is sent as an empty string.
                    .Parameters.AddWithValue("@Days", CheckDate(GridView.GetFocusedRowCellValue("Days")))
                    .Parameters.AddWithValue("@Times", "" & GridView.GetFocusedRowCellValue("Times"))
                    .Parameters.AddWithValue("@Podoc", "" & GridView.GetFocusedRowCellValue("Podoc"))
                    .Parameters.AddWithValue("@Dateline", CheckDate(GridView.GetFocusedRowCellValue("Dateline")))
                    .Parameters.AddWithValue("@Part", "" & GridView.GetFocusedRowCellValue("Part"))
                    .Parameters.AddWithValue("@Totalmoney", GridView.GetFocusedRowCellValue("Totalmoney"))
                    .Parameters.AddWithValue("@Totalpayment", GridView.GetFocusedRowCellValue("Totalpayment"))
                    .Parameters.AddWithValue("@Totalreduce", GridView.GetFocusedRowCellValue("Totalreduce"))
                    .Parameters.AddWithValue("@Totaladd", GridView.GetFocusedRowCellValue("Totaladd"))
                    .Parameters.AddWithValue("@Totalcredit", GridView.GetFocusedRowCellValue("Totalcredit"))
                    ' Only the first character of Status is stored; for example, "Open" is saved
                    ' as "O".
                    .Parameters.AddWithValue("@Status", Mid(GridView.GetFocusedRowCellValue("Status"), 1, 1))
                    .Parameters.AddWithValue("@Item", GridView.GetFocusedRowCellValue("Item"))
                    .Parameters.AddWithValue("@Refdoc", "" & GridView.GetFocusedRowCellValue("Refdoc"))
                    .ExecuteNonQuery()
                End With
                GridView.MoveNext()
            Next
            myCmd.Parameters.Clear()
            ' The log entry is written with the same connection, command and transaction, so it
            ' commits or rolls back together with the row updates.
            Select Case myDatabasetype
                Case Is = 0
                    SaveLogAccess(Me.Text, Me.Name, TxtApcode.Text, "E", "", CType(myConn, OleDb.OleDbConnection), CType(myCmd, OleDb.OleDbCommand), CType(myTr, OleDb.OleDbTransaction))
                Case Is = 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtApcode.Text, "E", "", CType(myConn, SqlClient.SqlConnection), CType(myCmd, SqlClient.SqlCommand), CType(myTr, SqlClient.SqlTransaction))
                Case Is = 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtApcode.Text, "E", "", CType(myConn, MySql.Data.MySqlClient.MySqlConnection), CType(myCmd, MySql.Data.MySqlClient.MySqlCommand), CType(myTr, MySql.Data.MySqlClient.MySqlTransaction))
            End Select
            ' This runs before Commit, so the seek grid is updated while the transaction is still
            ' open.
            Call EdititemFHD()
            myTr.Commit()
            myConn.Close()
            GridView.MoveFirst()
            ' Clearing the entry fields happens only after a successful commit and only when
            ' myClearText is "Y".
            If myClearText = "Y" Then
                ClearText()
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Any rollback failure is swallowed, for example when the error happened before
            ' BeginTransaction. Only the first error message is shown.
            Try
                myTr.Rollback()
            Catch ex2 As Exception
            End Try
        Finally
            ' mChkrundoc is reset to "N" on every exit from the Try, including the not-found exit.
            mChkrundoc = "N"
            myConn.Close()
        End Try
    End Sub
    Private Sub EdititemFHD()
        Dim n As Integer
        ' In the "ORG" form size the seek grid is left untouched.
        If myFormSize = "ORG" Then
            Exit Sub
        End If
        ' The loop index is used as the row handle. Every row whose Apcode equals the entered code
        ' gets the current name and credit total.
        For n = 0 To GridViewSeekapcard.RowCount - 1
            If GridViewSeekapcard.GetRowCellValue(n, GridViewSeekapcard.Columns("Apcode")) = TxtApcode.Text Then
                GridViewSeekapcard.SetRowCellValue(n, GridViewSeekapcard.Columns("Apname"), TxtApname.Text)
                GridViewSeekapcard.SetRowCellValue(n, GridViewSeekapcard.Columns("Totalcredit"), TxtTotalcredit.Value)
            End If
        Next
        ' A new seek row is added only when the grid is empty. A code missing from a non-empty
        ' grid gets no new row.
        If GridViewSeekapcard.RowCount = 0 Then
            GridViewSeekapcard.AddNewRow()
            GridViewSeekapcard.SetFocusedRowCellValue(GridViewSeekapcard.Columns("Apcode"), TxtApcode.Text)
            GridViewSeekapcard.SetFocusedRowCellValue(GridViewSeekapcard.Columns("Apname"), TxtApname.Text)
            GridViewSeekapcard.SetFocusedRowCellValue(GridViewSeekapcard.Columns("Totalcredit"), TxtTotalcredit.Value)
            ' The second AddNewRow moves focus to a fresh blank row, which DeleteRow then removes,
            ' leaving only the filled row.
            GridViewSeekapcard.AddNewRow()
            GridViewSeekapcard.DeleteRow(GridViewSeekapcard.FocusedRowHandle)
        End If
    End Sub
    Private Sub DeleteitemFHD()
        Dim n As Integer
        If myFormSize = "ORG" Then
            Exit Sub
        End If
        ' The first seek row whose Apcode matches is removed.
        For n = 0 To GridViewSeekapcard.RowCount - 1
            If GridViewSeekapcard.GetRowCellValue(n, GridViewSeekapcard.Columns("Apcode")) = TxtApcode.Text Then
                GridViewSeekapcard.DeleteRow(n)
                ' Leaving at once after DeleteRow avoids looping on with row indices that have
                ' shifted and a RowCount bound that is now stale.
                Exit Sub
            End If
        Next
    End Sub
#End Region

#Region "Delete Data"
    Private Sub ToolStripDel_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripDel.Click
        Call DeleteData()
    End Sub

#End Region

End Class
