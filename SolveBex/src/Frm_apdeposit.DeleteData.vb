' Deletes an AP deposit document together with its linked cash entries in one transaction, and
' keeps a search grid in step with the form's add, edit and delete actions. DeleteData checks the
' delete right, the document number and the user's confirmation, then picks an OleDb, SQL Server
' or MySQL provider from myDatabasetype. It confirms the head row exists, deletes from four
' tables, writes a "D" log entry and commits. The grid helpers match rows by Docno and return at
' once when myFormSize is "ORG". The print and design buttons pass "P" or "D" to PrintData.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid
Partial Public Class Frm_apdeposit
    Inherits System.Windows.Forms.Form


    Private Sub AdditemFHD()
        If myFormSize = "ORG" Then
            Exit Sub
        End If
        GridViewSeekapdeposit.AddNewRow()
        GridViewSeekapdeposit.SetFocusedRowCellValue(GridViewSeekapdeposit.Columns("Days"), TxtDays.Text)
        GridViewSeekapdeposit.SetFocusedRowCellValue(GridViewSeekapdeposit.Columns("Docno"), TxtDocno.Text)
        GridViewSeekapdeposit.SetFocusedRowCellValue(GridViewSeekapdeposit.Columns("Apname"), TxtApname.Text)
        GridViewSeekapdeposit.SetFocusedRowCellValue(GridViewSeekapdeposit.Columns("Totaldeposit"), TxtTotaldeposit.Value)

        ' Adding a second row moves focus off the filled row, and that blank row is then deleted,
        ' so only the filled row stays in the grid.
        GridViewSeekapdeposit.AddNewRow()
        GridViewSeekapdeposit.DeleteRow(GridViewSeekapdeposit.FocusedRowHandle)
    End Sub

    Private Sub EdititemFHD()
        Dim r As Integer
        If myFormSize = "ORG" Then
            Exit Sub
        End If
        ' Every row whose Docno matches is updated, so duplicate rows for one document all change
        ' together.
        For r = 0 To GridViewSeekapdeposit.RowCount - 1
            If GridViewSeekapdeposit.GetRowCellValue(r, GridViewSeekapdeposit.Columns("Docno")) = TxtDocno.Text Then
                GridViewSeekapdeposit.SetRowCellValue(r, GridViewSeekapdeposit.Columns("Days"), TxtDays.Text)
                GridViewSeekapdeposit.SetRowCellValue(r, GridViewSeekapdeposit.Columns("Apname"), TxtApname.Text)
                GridViewSeekapdeposit.SetRowCellValue(r, GridViewSeekapdeposit.Columns("Totaldeposit"), TxtTotaldeposit.Value)
            End If
        Next
        ' A row is added only when the grid is empty; with rows present but none matching
        ' TxtDocno, the loop changes nothing and nothing is added.
        If GridViewSeekapdeposit.RowCount = 0 Then
            GridViewSeekapdeposit.AddNewRow()
            GridViewSeekapdeposit.SetFocusedRowCellValue(GridViewSeekapdeposit.Columns("Days"), TxtDays.Text)
            GridViewSeekapdeposit.SetFocusedRowCellValue(GridViewSeekapdeposit.Columns("Docno"), TxtDocno.Text)
            GridViewSeekapdeposit.SetFocusedRowCellValue(GridViewSeekapdeposit.Columns("Apname"), TxtApname.Text)
            GridViewSeekapdeposit.SetFocusedRowCellValue(GridViewSeekapdeposit.Columns("Totaldeposit"), TxtTotaldeposit.Value)

            GridViewSeekapdeposit.AddNewRow()
            GridViewSeekapdeposit.DeleteRow(GridViewSeekapdeposit.FocusedRowHandle)
        End If
    End Sub

    Private Sub DeleteitemFHD()
        Dim r As Integer
        If myFormSize = "ORG" Then
            Exit Sub
        End If
        For r = 0 To GridViewSeekapdeposit.RowCount - 1
            ' Only the first matching row is removed; leaving at once also stops the loop from
            ' reading past a RowCount that has just shrunk by one.
            If GridViewSeekapdeposit.GetRowCellValue(r, GridViewSeekapdeposit.Columns("Docno")) = TxtDocno.Text Then
                GridViewSeekapdeposit.DeleteRow(r)
                Exit Sub
            End If
        Next
    End Sub
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub
    Private Sub DeleteData()
        Dim mySql As String
        Dim myDocParam As String
        ' With no delete right the method returns without any message.
        If mCandelete = "N" Then Exit Sub
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        ' OleDb takes positional "?" markers while the other providers take named ones; the single
        ' parameter added below serves all four statements, because the list is not cleared until
        ' the log step.
        If myDatabasetype = 0 Then
            myDocParam = "?"
        Else
            myDocParam = "@Docno"
        End If
        mySql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            myCmd.Parameters.Clear()
            myCmd.Parameters.AddWithValue(myDocParam, TxtDocno.Text)
            mySql = "Select * From  Apdeposithead " &
                    " Where Docno=" & myDocParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            ' When no head row exists the user is told and the method leaves, and the Finally
            ' block still runs.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            ' The reader is closed first because the same command and connection run the deletes
            ' that follow.
            mySqldr.Close()
            mySql = "Delete From Apdeposithead "
            mySql = mySql & "Where Docno=" & myDocParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            mySql = "Delete From Apdepositdetail "
            mySql = mySql & "Where Docno=" & myDocParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            mySql = "Delete From Cashhead "
            ' Cash rows are matched by Refdoc and by Srcdoc equal to this form's Name, so only
            ' cash entries that came from this form are removed.
            mySql = mySql & "Where Refdoc=" & myDocParam & " And Srcdoc='" & Me.Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            mySql = "Delete From Cashdetail "
            mySql = mySql & "Where Refdoc=" & myDocParam & " And Srcdoc='" & Me.Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            ' The parameters are cleared so each log routine starts from an empty list; it shares
            ' the connection, command and transaction, so the log entry commits or rolls back
            ' together with the deletes.
            myCmd.Parameters.Clear()
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
            End Select
            DeleteitemFHD()
            myTr.Commit()
            myConn.Close()

            ClearText()
            mChkrundoc = "N"
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                ' Rollback has its own Try, so a failed rollback, or one with no transaction
                ' begun, cannot hide the first error shown above.
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Finally runs after success, not-found and error alike, so the title always returns
            ' to Add mode.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub


End Class
