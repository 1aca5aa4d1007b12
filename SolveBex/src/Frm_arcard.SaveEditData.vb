' Loads Arcard schemas into the grids, maps function keys to form actions, and saves edited rows
' back to Arcard. The save path runs SaveData, then EditData, then EdititemFHD. EditData asks for
' confirmation and checks that the code in txtArcode exists. It then updates every grid row,
' writes a log entry and refreshes the seek grid, all inside one transaction. The methods share
' the fields myConn, myCmd, myAdapter, myTr and mySqldr. Each call rebuilds these for the provider
' picked by myDatabasetype: 0 is OleDb, 1 is SQL Server and 2 is MySQL.
Imports Stimulsoft.Report
Partial Public Class Frm_arcard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filling from a query on Arcode 'BLANK' gives GridControl a table with every Arcard column,
    ''' plus any rows that happen to carry that code.
    ''' </summary>
    Private Sub SetTemp()
        ' mChkLoop stays False while the load runs and is set True in Finally, so it ends True
        ' even after an error.
        mChkLoop = False

        ' No Case Else here, so a myDatabasetype outside 0 to 2 keeps whatever connection object
        ' myConn already held.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim da As DataSet
        Dim Str As String = ""

        Str = "Select * From Arcard Where Arcode='BLANK' "

        Try
            With myConn
                ' ADO.NET rejects a ConnectionString change on an open connection, so the
                ' connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(Str, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(Str, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Str, myConn)
            End Select

            da = New DataSet
            myAdapter.Fill(da, "Arcard")
            GridControl.DataSource = da.Tables("Arcard")

            myConn.Close()


        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
            ' Closing again is harmless, since ADO.NET allows Close on a connection that is
            ' already closed.
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Does the same job as SetTemp for GridControlSeekarcard, but with a different code to filter
    ''' on, and it leaves mChkLoop untouched.
    ''' </summary>
    Private Sub SetTempSeek()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim da As DataSet
        Dim Str As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Str = "Select * from Arcard Where Arcode = 'XXXXBLANKXXXX' "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(Str, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(Str, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(Str, myConn)
            End Select

            da = New DataSet
            myAdapter.Fill(da, "Arcard")
            GridControlSeekarcard.DataSource = da.Tables("Arcard")

            myConn.Close()


        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        ' KeyPreview is turned off while the grid has focus, so a function key reaches only
        ' GridView_KeyDown and form-level key handling doesn't also fire.
        Me.KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Each key is tested on its own: F2 saves, F3 deletes, F4 clears, F5 and F6 call PrintData
    ''' with "P" and "D", F9 closes, F12 switches the title mode, and Ctrl+L opens the language
    ''' form.
    ''' </summary>
    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.F2 Then
            SaveData()
        End If
        If e.KeyCode = Keys.F3 Then
            DeleteData()
        End If
        If e.KeyCode = Keys.F4 Then
            ClearText()
        End If
        If e.KeyCode = Keys.F5 Then
            PrintData("P")
        End If
        If e.KeyCode = Keys.F6 Then
            PrintData("D")
        End If
        If e.KeyCode = Keys.F9 Then
            Me.Close()
        End If

        If e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        End If

        If e.Control = True And e.KeyCode = Keys.L Then
            If myVersion = "SS" Then
                Exit Sub
            Else
                ' The form's name goes to Frm_language through the shared myFormParameterStrA
                ' before the dialog opens.
                myFormParameterStrA = Me.Name
                Dim form As New Frm_language
                If myFormSize = "ORG" Then form.Location = New Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then form.StartPosition = FormStartPosition.CenterScreen
                form.ShowDialog()
                form.Dispose()
            End If
        End If
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    Private Sub SaveData()
        ' Nothing happens only when both rights are "N". With add allowed but edit "N", EditData
        ' returns at its own check and SeekDataFHD still runs.
        If mCanadd = "N" And mCanedit = "N" Then
        Else
            EditData()
            SeekDataFHD()
        End If
    End Sub

    Private Function AddParam(ByVal cmd As Object, ByVal name As String, ByVal value As Object) As String
        Dim prm As Object = cmd.CreateParameter()
        prm.ParameterName = "@" & name
        prm.Value = If(value Is Nothing, DBNull.Value, value)
        cmd.Parameters.Add(prm)
        If myDatabasetype = 0 Then Return "?"
        Return "@" & name
    End Function

    Private Sub EditData()
        GridView.MoveLast()
        GridView.MoveFirst()

        Dim Str As String, myDA As OleDb.OleDbDataReader, myTrOle As OleDb.OleDbTransaction
        Dim mydr As SqlClient.SqlDataReader, mytr01 As SqlClient.SqlTransaction
        Dim myDrMy As MySql.Data.MySqlClient.MySqlDataReader, myTrMy As MySql.Data.MySqlClient.MySqlTransaction

        ' The edit right is checked before the confirmation prompt. Both exits happen outside the
        ' Try, so the Finally that resets the title doesn't run.
        If mCanedit = "N" Then Exit Sub

        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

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

        Str = ""
        Dim i As Integer
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            myCmd.Parameters.Clear()
            ' Makes sure the account exists before any update. If no row matches, a message is
            ' shown and the method leaves before a transaction starts.
            Str = "Select * From  Arcard Where Arcode=" & AddParam(myCmd, "Arcode", txtArcode.Text) & " "


            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Str
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            ' The row updates, the log entry and the commit all share this ReadCommitted
            ' transaction. A failure anywhere before Commit rolls back every row.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            GridView.MoveFirst()

            ' Walks the grid by moving focus (MoveFirst, then MoveNext each pass) and reads
            ' GetFocusedRowCellValue, so RowCount passes visit each row once.
            For i = 0 To GridView.RowCount - 1

                ' myCmd is reused for every row, so the previous row's parameters are cleared
                ' first. Otherwise AddParam would keep appending to them.
                myCmd.Parameters.Clear()
                Str = " Update Arcard Set "
                Str = Str & "Days=" & AddParam(myCmd, "Days", CheckDate(GridView.GetFocusedRowCellValue("Days"))) & ","
                Str = Str & "Times=" & AddParam(myCmd, "Times", GridView.GetFocusedRowCellValue("Times")) & ","
                Str = Str & "Taxdoc=" & AddParam(myCmd, "Taxdoc", GridView.GetFocusedRowCellValue("Taxdoc")) & ","
                Str = Str & "Dateline=" & AddParam(myCmd, "Dateline", CheckDate(GridView.GetFocusedRowCellValue("Dateline"))) & ","
                Str = Str & "Part=" & AddParam(myCmd, "Part", GridView.GetFocusedRowCellValue("Part")) & ","
                Str = Str & "Totalmoney=" & AddParam(myCmd, "Totalmoney", GridView.GetFocusedRowCellValue("Totalmoney")) & ","
                Str = Str & "Totalpayment=" & AddParam(myCmd, "Totalpayment", GridView.GetFocusedRowCellValue("Totalpayment")) & ","
                Str = Str & "Totalreduce=" & AddParam(myCmd, "Totalreduce", GridView.GetFocusedRowCellValue("Totalreduce")) & ","
                Str = Str & "Totaladd=" & AddParam(myCmd, "Totaladd", GridView.GetFocusedRowCellValue("Totaladd")) & ","
                Str = Str & "Totalcredit=" & AddParam(myCmd, "Totalcredit", GridView.GetFocusedRowCellValue("Totalcredit")) & ","
                ' Only the first character of Status is stored; for example, a cell value of
                ' "Paid" is saved as "P".
                Str = Str & "Status=" & AddParam(myCmd, "Status", Mid$(GridView.GetFocusedRowCellValue("Status"), 1, 1)) & " "
                ' Each target row is matched by the pair Item and Refdoc taken from the focused
                ' grid row.
                Str = Str & " Where Item=" & AddParam(myCmd, "Item", GridView.GetFocusedRowCellValue("Item")) & " "
                Str = Str & "And Refdoc=" & AddParam(myCmd, "Refdoc", GridView.GetFocusedRowCellValue("Refdoc")) & " "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Str
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With

                GridView.MoveNext()
            Next
            ' Clears the last row's parameters from myCmd before it is handed to the logging
            ' routine.
            myCmd.Parameters.Clear()

            ' The logger is chosen by provider and given action code "E". It runs on the same
            ' connection, command and transaction, so the log entry is committed or rolled back
            ' together with the updates.
            Select Case myDatabasetype
                Case 0
                    myModule.SaveLogAccess(Me.Text, Me.Name, txtArcode.Text, "E", "", myConn, myCmd, myTr)
                Case 1
                    myModule.SaveLogSQLServer(Me.Text, Me.Name, txtArcode.Text, "E", "", myConn, myCmd, myTr)
                Case 2
                    myModule.SaveLogMySQL(Me.Text, Me.Name, txtArcode.Text, "E", "", myConn, myCmd, myTr)
            End Select

            ' Runs before Commit, so an exception in the seek-grid refresh also rolls back the
            ' database changes.
            EdititemFHD()

            myTr.Commit()
            myConn.Close()

            GridView.MoveFirst()
            If myClearText = "Y" Then ClearText()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Errors from Rollback are swallowed, for example when the failure happened before
            ' BeginTransaction and myTr holds no usable transaction.
            Try
                myTr.Rollback()
            Catch ex1 As Exception
            End Try
        Finally
            ' Runs on every path inside the Try, including the not-found exit, and puts the title
            ' back into Add mode.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    Private Sub EdititemFHD()
        ' Only updates the seek grid when the form size is not "ORG".
        If myFormSize = "ORG" Then Exit Sub

        Dim i As Integer
        'Edit Seek
        For i = 0 To GridViewSeekarcard.RowCount - 1
            ' Every seek row whose Arcode equals txtArcode gets the current name and credit total.
            ' If the grid has rows but none match, nothing is added.
            If GridViewSeekarcard.GetRowCellValue(i, GridViewSeekarcard.Columns("Arcode")) = txtArcode.Text Then
                GridViewSeekarcard.SetRowCellValue(i, GridViewSeekarcard.Columns("Arname"), txtArname.Text)
                GridViewSeekarcard.SetRowCellValue(i, GridViewSeekarcard.Columns("Totalcreditmoney"), txtTotalcreditmoney.Value)
            End If
        Next

        ' An empty seek grid gets one row built from the text boxes. The second AddNewRow moves
        ' focus off the filled row, and the blank row it creates is then deleted, leaving only the
        ' filled one.
        If (GridViewSeekarcard.RowCount = 0) Then
            GridViewSeekarcard.AddNewRow()
            GridViewSeekarcard.SetFocusedRowCellValue(GridViewSeekarcard.Columns("Arcode"), txtArcode.Text)
            GridViewSeekarcard.SetFocusedRowCellValue(GridViewSeekarcard.Columns("Arname"), txtArname.Text)
            GridViewSeekarcard.SetFocusedRowCellValue(GridViewSeekarcard.Columns("Totalcreditmoney"), txtTotalcreditmoney.Value)
            GridViewSeekarcard.AddNewRow()
            GridViewSeekarcard.DeleteRow(GridViewSeekarcard.FocusedRowHandle)
        End If
    End Sub

End Class
