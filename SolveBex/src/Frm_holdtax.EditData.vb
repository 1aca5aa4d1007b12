' Saves the edits on the form to an existing HoldTax row and keeps the seek grid in step with the
' saved document. EditData asks for confirmation and picks an OleDb, SQL Server or MySQL
' connection and command from myDatabasetype. It then opens a ReadCommitted transaction, checks
' that the Docno exists, runs one UPDATE and refreshes the grid, committing only after all of
' these succeed. AddSqlParam builds every value placeholder and appends to the shared myCmd
' parameter list, so the list must be cleared before each statement is assembled. The grid helpers
' do nothing while myFormSize is "ORG".
Partial Public Class Frm_holdtax
    Inherits System.Windows.Forms.Form


    Private Sub EditData()

        ' Values 0, 1 and 2 map to OleDb, SqlClient and MySQL; for any other value no new
        ' connection or command is created here.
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

        Dim myStrSql As String
        Dim myOleDr As OleDb.OleDbDataReader
        Dim mysqlTr As OleDb.OleDbTransaction
        Dim myOleDr2 As SqlClient.SqlDataReader
        Dim mysqlTr2 As SqlClient.SqlTransaction
        Dim myOleDr3 As MySql.Data.MySqlClient.MySqlDataReader
        Dim mysqlTr3 As MySql.Data.MySqlClient.MySqlTransaction

        ' Answering No returns before the Try, so the Finally block (title reset, connection
        ' close) does not run on this path.
        If MessageBox.Show(mEditMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' An ADO.NET connection rejects a new ConnectionString while it is open, so any
                ' open connection is closed before the string is assigned.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()

            End With

            With myConn
                ' The existence check, the UPDATE and the grid refresh all run under this one
                ' transaction, so a failure in any of them reaches the rollback in the Catch.
                myTr = .BeginTransaction(IsolationLevel.ReadCommitted)
            End With

            ' Clearing restarts parameter numbering, so Docno here becomes @p0, or the only "?"
            ' under OleDb.
            myCmd.Parameters.Clear()
            myStrSql = "Select * From HoldTax Where Docno=" & AddSqlParam(TxtDocno.Text) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStrSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader

            End With
            With mySqldr
                ' HasRows reports whether the query returned any row, whatever Read returned.
                .Read()
                If .HasRows = False Then
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' Returning here still runs the Finally block, which closes the connection and
                    ' resets the title to Add mode without committing.
                    Exit Sub
                End If
                ' The reader must be closed before the same connection can run the UPDATE.
                .Close()
            End With
            ' The parameter list is cleared again, so the UPDATE numbers its values from @p0.
            ' Traced in order: Refdoc @p0 through ApID @p7, Money1–13 @p8–@p20, Rate1–13
            ' @p21–@p33, Total1–13 @p34–@p46, then Comments @p47, Totaltax @p48, Totalmoney @p49,
            ' Des @p50 and the WHERE Docno @p51.
            myCmd.Parameters.Clear()
            myStrSql = "Update  HoldTax Set "
            myStrSql = myStrSql & "Refdoc=" & AddSqlParam(TxtRefdoc.Text) & ","
            myStrSql = myStrSql & "Apcode=" & AddSqlParam(TxtApcode.Text) & ","
            myStrSql = myStrSql & "Apname=" & AddSqlParam(TxtApname.Text) & ","
            myStrSql = myStrSql & "Apaddr1=" & AddSqlParam(TxtApaddr1.Text) & ","
            myStrSql = myStrSql & "Apaddr2=" & AddSqlParam(TxtApaddr2.Text) & ","
            myStrSql = myStrSql & "Aptaxid=" & AddSqlParam(TxtAptaxno.Text) & ","
            myStrSql = myStrSql & "Apbranchcode=" & AddSqlParam(TxtBranchcodeap.Text) & ","
            myStrSql = myStrSql & "ApID=" & AddSqlParam(TxtApno.Text) & ","
            ' Dates and flags are written into the SQL text as literals; amounts, rates and totals go
            ' as parameters, so that no regional decimal comma reaches the SET list.
            myStrSql = myStrSql & "Day1='" & CheckDate(TxtDay1.DateTime) & "',"
            myStrSql = myStrSql & "Day2='" & CheckDate(TxtDay2.DateTime) & "',"
            myStrSql = myStrSql & "Day3='" & CheckDate(TxtDay3.DateTime) & "',"
            myStrSql = myStrSql & "Day4='" & CheckDate(TxtDay4.DateTime) & "',"
            myStrSql = myStrSql & "Day5='" & CheckDate(TxtDay5.DateTime) & "',"
            myStrSql = myStrSql & "Day6='" & CheckDate(TxtDay6.DateTime) & "',"
            myStrSql = myStrSql & "Day7='" & CheckDate(TxtDay7.DateTime) & "',"
            myStrSql = myStrSql & "Day8='" & CheckDate(TxtDay8.DateTime) & "',"
            myStrSql = myStrSql & "Day9='" & CheckDate(TxtDay9.DateTime) & "',"
            myStrSql = myStrSql & "Day10='" & CheckDate(TxtDay10.DateTime) & "',"
            myStrSql = myStrSql & "Day11='" & CheckDate(TxtDay11.DateTime) & "',"
            myStrSql = myStrSql & "Day12='" & CheckDate(TxtDay12.DateTime) & "',"
            myStrSql = myStrSql & "Day13='" & CheckDate(TxtDay13.DateTime) & "',"
            myStrSql = myStrSql & "Money1=" & AddSqlParam(TxtMoney1.Value) & ","
            myStrSql = myStrSql & "Money2=" & AddSqlParam(TxtMoney2.Value) & ","
            myStrSql = myStrSql & "Money3=" & AddSqlParam(TxtMoney3.Value) & ","
            myStrSql = myStrSql & "Money4=" & AddSqlParam(TxtMoney4.Value) & ","
            myStrSql = myStrSql & "Money5=" & AddSqlParam(TxtMoney5.Value) & ","
            myStrSql = myStrSql & "Money6=" & AddSqlParam(TxtMoney6.Value) & ","
            myStrSql = myStrSql & "Money7=" & AddSqlParam(TxtMoney7.Value) & ","
            myStrSql = myStrSql & "Money8=" & AddSqlParam(TxtMoney8.Value) & ","
            myStrSql = myStrSql & "Money9=" & AddSqlParam(TxtMoney9.Value) & ","
            myStrSql = myStrSql & "Money10=" & AddSqlParam(TxtMoney10.Value) & ","
            myStrSql = myStrSql & "Money11=" & AddSqlParam(TxtMoney11.Value) & ","
            myStrSql = myStrSql & "Money12=" & AddSqlParam(TxtMoney12.Value) & ","
            myStrSql = myStrSql & "Money13=" & AddSqlParam(TxtMoney13.Value) & ","
            myStrSql = myStrSql & "Rate1=" & AddSqlParam(TxtRate1.Value) & ","
            myStrSql = myStrSql & "Rate2=" & AddSqlParam(TxtRate2.Value) & ","
            myStrSql = myStrSql & "Rate3=" & AddSqlParam(TxtRate3.Value) & ","
            myStrSql = myStrSql & "Rate4=" & AddSqlParam(TxtRate4.Value) & ","
            myStrSql = myStrSql & "Rate5=" & AddSqlParam(TxtRate5.Value) & ","
            myStrSql = myStrSql & "Rate6=" & AddSqlParam(TxtRate6.Value) & ","
            myStrSql = myStrSql & "Rate7=" & AddSqlParam(TxtRate7.Value) & ","
            myStrSql = myStrSql & "Rate8=" & AddSqlParam(TxtRate8.Value) & ","
            myStrSql = myStrSql & "Rate9=" & AddSqlParam(TxtRate9.Value) & ","
            myStrSql = myStrSql & "Rate10=" & AddSqlParam(TxtRate10.Value) & ","
            myStrSql = myStrSql & "Rate11=" & AddSqlParam(TxtRate11.Value) & ","
            myStrSql = myStrSql & "Rate12=" & AddSqlParam(TxtRate12.Value) & ","
            myStrSql = myStrSql & "Rate13=" & AddSqlParam(TxtRate13.Value) & ","
            myStrSql = myStrSql & "Total1=" & AddSqlParam(TxtTotal1.Value) & ","
            myStrSql = myStrSql & "Total2=" & AddSqlParam(TxtTotal2.Value) & ","
            myStrSql = myStrSql & "Total3=" & AddSqlParam(TxtTotal3.Value) & ","
            myStrSql = myStrSql & "Total4=" & AddSqlParam(TxtTotal4.Value) & ","
            myStrSql = myStrSql & "Total5=" & AddSqlParam(TxtTotal5.Value) & ","
            myStrSql = myStrSql & "Total6=" & AddSqlParam(TxtTotal6.Value) & ","
            myStrSql = myStrSql & "Total7=" & AddSqlParam(TxtTotal7.Value) & ","
            myStrSql = myStrSql & "Total8=" & AddSqlParam(TxtTotal8.Value) & ","
            myStrSql = myStrSql & "Total9=" & AddSqlParam(TxtTotal9.Value) & ","
            myStrSql = myStrSql & "Total10=" & AddSqlParam(TxtTotal10.Value) & ","
            myStrSql = myStrSql & "Total11=" & AddSqlParam(TxtTotal11.Value) & ","
            myStrSql = myStrSql & "Total12=" & AddSqlParam(TxtTotal12.Value) & ","
            myStrSql = myStrSql & "Total13=" & AddSqlParam(TxtTotal13.Value) & ","
            ' Each checkbox is stored as the literal 'Y' when checked and 'N' otherwise.
            If ChkTax1.Checked = True Then
                myStrSql = myStrSql & "Check1='Y',"
            Else
                myStrSql = myStrSql & "Check1='N',"
            End If
            If ChkTax2.Checked = True Then
                myStrSql = myStrSql & "Check2='Y',"
            Else
                myStrSql = myStrSql & "Check2='N',"
            End If
            If ChkTax3.Checked = True Then
                myStrSql = myStrSql & "Check3='Y',"
            Else
                myStrSql = myStrSql & "Check3='N',"
            End If
            If ChkTax4.Checked = True Then
                myStrSql = myStrSql & "Check4='Y',"
            Else
                myStrSql = myStrSql & "Check4='N',"
            End If
            If ChkTax5.Checked = True Then
                myStrSql = myStrSql & "Check5='Y',"
            Else
                myStrSql = myStrSql & "Check5='N',"
            End If
            If ChkTax6.Checked = True Then
                myStrSql = myStrSql & "Check6='Y',"
            Else
                myStrSql = myStrSql & "Check6='N',"
            End If
            If ChkTax7.Checked = True Then
                myStrSql = myStrSql & "Check7='Y',"
            Else
                myStrSql = myStrSql & "Check7='N',"
            End If
            If ChkTax8.Checked = True Then
                myStrSql = myStrSql & "Check8='Y',"
            Else
                myStrSql = myStrSql & "Check8='N',"
            End If
            myStrSql = myStrSql & "Comments=" & AddSqlParam(TxtComments.Text) & ","
            myStrSql = myStrSql & "Totaltax=" & AddSqlParam(TxtTotaltax.Value) & ","
            myStrSql = myStrSql & "Totalmoney=" & AddSqlParam(TxtTotalmoney.Value) & ","
            myStrSql = myStrSql & "Days='" & CheckDate(TxtDays.DateTime) & "',"
            ' Des is the last SET column, so it ends with a space instead of a comma, and the
            ' WHERE clause begins with its own leading space.
            myStrSql = myStrSql & "Des=" & AddSqlParam(TxtDes.Text) & " "
            myStrSql = myStrSql & " Where Docno=" & AddSqlParam(TxtDocno.Text) & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStrSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            ' The grid is refreshed before Commit, so an exception thrown while updating the grid
            ' also rolls back the database change.
            EdititemFHD()
            myTr.Commit()

            ' The inputs are cleared only after a successful commit, and only when myClearText is
            ' "Y".
            If myClearText = "Y" Then ClearText()
        Catch ex As Exception


            ' The exception text is shown before the rollback is attempted, so the user sees the
            ' original error.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ' The rollback has its own Try so that a failing rollback cannot replace the error
            ' already reported.
            Try
                myTr.Rollback()
            Catch
                '**Ignore if Rollback Fails
            End Try
        Finally


            ' This runs after success, failure and the not-found exit alike, returning the title
            ' to Add mode and closing the connection.
            Me.Text = SetMode(mFormtext, "Add")
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

    Private Function AddSqlParam(ByVal value As Object) As String
        Dim myParam As System.Data.IDbDataParameter = myCmd.CreateParameter()
        Dim myName As String = "@p" & myCmd.Parameters.Count
        myParam.ParameterName = myName
        myParam.Value = value
        myCmd.Parameters.Add(myParam)
        ' OleDb binds "?" placeholders by position in the Parameters collection, so only the call
        ' order links each value to its column; the other providers bind by the returned name.
        If myDatabasetype = 0 Then Return "?"
        Return myName
    End Function

    ''' <summary>
    ''' Appends the current document as a grid row. After the focused new row is filled, a second
    ''' AddNewRow moves focus to another blank new row, and DeleteRow removes that blank row,
    ''' leaving only the filled one.
    ''' </summary>
    Private Sub AdditemFHD()
        If myFormSize = "ORG" Then
        Else
            GridViewSeekholdtax.AddNewRow()
            GridViewSeekholdtax.SetFocusedRowCellValue(GridViewSeekholdtax.Columns("Days"), TxtDays.Text)
            GridViewSeekholdtax.SetFocusedRowCellValue(GridViewSeekholdtax.Columns("Docno"), TxtDocno.Text)
            GridViewSeekholdtax.SetFocusedRowCellValue(GridViewSeekholdtax.Columns("Apname"), TxtApname.Text)
            GridViewSeekholdtax.SetFocusedRowCellValue(GridViewSeekholdtax.Columns("Totaltax"), TxtTotaltax.Value)
            GridViewSeekholdtax.AddNewRow()
            GridViewSeekholdtax.DeleteRow(GridViewSeekholdtax.FocusedRowHandle)
        End If
    End Sub

    ''' <summary>
    ''' Writes the saved Days, Apname and Totaltax into the grid rows whose Docno matches the form.
    ''' </summary>
    Private Sub EdititemFHD()
        Dim myRow As Integer
        If myFormSize = "ORG" Then
        Else
            ' The scan does not stop at the first match, so every row with this Docno is updated.
            For myRow = 0 To GridViewSeekholdtax.RowCount - 1
                If GridViewSeekholdtax.GetRowCellValue(myRow, GridViewSeekholdtax.Columns("Docno")) = TxtDocno.Text Then
                    GridViewSeekholdtax.SetRowCellValue(myRow, GridViewSeekholdtax.Columns("Days"), TxtDays.Text)
                    GridViewSeekholdtax.SetRowCellValue(myRow, GridViewSeekholdtax.Columns("Apname"), TxtApname.Text)
                    GridViewSeekholdtax.SetRowCellValue(myRow, GridViewSeekholdtax.Columns("Totaltax"), TxtTotaltax.Value)

                End If
            Next
            ' A row is added only when the grid is completely empty. If the grid has rows but none
            ' matches, the grid is left unchanged.
            If GridViewSeekholdtax.RowCount = 0 Then
                GridViewSeekholdtax.AddNewRow()
                GridViewSeekholdtax.SetFocusedRowCellValue(GridViewSeekholdtax.Columns("Days"), TxtDays.Text)
                GridViewSeekholdtax.SetFocusedRowCellValue(GridViewSeekholdtax.Columns("Docno"), TxtDocno.Text)
                GridViewSeekholdtax.SetFocusedRowCellValue(GridViewSeekholdtax.Columns("Apname"), TxtApname.Text)
                GridViewSeekholdtax.SetFocusedRowCellValue(GridViewSeekholdtax.Columns("Totaltax"), TxtTotaltax.Value)
                GridViewSeekholdtax.AddNewRow()
                GridViewSeekholdtax.DeleteRow(GridViewSeekholdtax.FocusedRowHandle)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the grid row whose Docno matches the form.
    ''' </summary>
    Private Sub DeleteitemFHD()
        Dim myRow As Integer
        If myFormSize = "ORG" Then
        Else
            ' Exit For stops at the first match, so any later duplicates of the same Docno stay in
            ' the grid. Leaving the loop also avoids visiting row indices that shifted after the
            ' delete.
            For myRow = 0 To GridViewSeekholdtax.RowCount - 1
                If GridViewSeekholdtax.GetRowCellValue(myRow, GridViewSeekholdtax.Columns("Docno")) = TxtDocno.Text Then
                    GridViewSeekholdtax.DeleteRow(myRow)
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub


End Class
