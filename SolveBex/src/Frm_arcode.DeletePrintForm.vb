' Deletes a customer code record and prints the form. DeleteData checks permission and input and
' asks the user to confirm. It picks connection and command classes by myDatabasetype, checks that
' the code exists, then deletes it from Arcode, Arphone, Arcontact, Armember and Arcard inside one
' transaction. The FHD helpers keep the GridViewSeekarcode lookup grid in step with TxtArcode and
' TxtArname, and do nothing while myFormSize is "ORG". The Print button prints the form image on
' tab index 2 and otherwise calls PrintData with "P"; Design calls it with "D".
Partial Public Class Frm_arcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds a grid row filled from the two text boxes.
    ''' </summary>
    Private Sub AdditemFHD()
        If myFormSize = "ORG" Then : Exit Sub : End If
        GridViewSeekarcode.AddNewRow()
        GridViewSeekarcode.SetFocusedRowCellValue(GridViewSeekarcode.Columns("Arcode"), TxtArcode.Text)
        GridViewSeekarcode.SetFocusedRowCellValue(GridViewSeekarcode.Columns("Arname"), TxtArname.Text)
        ' The second AddNewRow opens another blank row, which is then deleted, leaving only the
        ' filled row.
        GridViewSeekarcode.AddNewRow() : GridViewSeekarcode.DeleteRow(GridViewSeekarcode.FocusedRowHandle)
    End Sub

    ''' <summary>
    ''' Renames every row whose Arcode matches. A row is added only when the grid is empty, so a
    ''' non-empty grid with no match is left unchanged.
    ''' </summary>
    Private Sub EdititemFHD()
        If myFormSize = "ORG" Then : Exit Sub : End If
        For Ir As Integer = 0 To GridViewSeekarcode.RowCount - 1
            If GridViewSeekarcode.GetRowCellValue(Ir, GridViewSeekarcode.Columns("Arcode")) = TxtArcode.Text Then
                GridViewSeekarcode.SetRowCellValue(Ir, GridViewSeekarcode.Columns("Arname"), TxtArname.Text)
            End If
        Next
        If GridViewSeekarcode.RowCount = 0 Then
            GridViewSeekarcode.AddNewRow()
            GridViewSeekarcode.SetFocusedRowCellValue(GridViewSeekarcode.Columns("Arcode"), TxtArcode.Text)
            GridViewSeekarcode.SetFocusedRowCellValue(GridViewSeekarcode.Columns("Arname"), TxtArname.Text)
            GridViewSeekarcode.AddNewRow() : GridViewSeekarcode.DeleteRow(GridViewSeekarcode.FocusedRowHandle)
        End If
    End Sub

    ''' <summary>
    ''' Removes only the first matching row.
    ''' </summary>
    Private Sub DeleteitemFHD()
        If myFormSize = "ORG" Then : Exit Sub : End If
        For Ir As Integer = 0 To GridViewSeekarcode.RowCount - 1
            If GridViewSeekarcode.GetRowCellValue(Ir, GridViewSeekarcode.Columns("Arcode")) = TxtArcode.Text Then
                ' Exiting straight away also avoids reading past RowCount, which shrinks after the
                ' delete.
                GridViewSeekarcode.DeleteRow(Ir) : Exit Sub
            End If
        Next
    End Sub

    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub

    Private Sub DeleteData()
        ' A value of "N" blocks deletion silently, with no message.
        If Me.mCandelete = "N" Then Exit Sub
        ' A blank or whitespace-only code shows a warning and stops before any database work.
        If Trim(TxtArcode.Text).Length = 0 Then MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : Exit Sub
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ' 0 is OleDb, 1 is SqlClient and 2 is MySql. Any other value keeps whatever myConn and
        ' myCmd already held.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySql.Data.MySqlClient.MySqlConnection : myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mySql As String = ""
        ' OleDb binds positional "?" markers; the other providers bind the named @Arcode.
        Dim myParamName As String = If(myDatabasetype = 0, "?", "@Arcode")
        Try
            ' The shared connection is closed first because its connection string can only be
            ' changed while it is closed.
            With myConn : If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn : .Open()
            End With
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            mySql = "Select * From  Arcode Where Arcode=" & myParamName
            With myCmd : .CommandType = CommandType.Text
                .CommandText = mySql : .Connection = myConn : .Transaction = myTr
                .Parameters.Clear()
                Dim myParam As Object = .CreateParameter()
                myParam.ParameterName = myParamName : myParam.Value = TxtArcode.Text
                ' The parameter is added once and stays on myCmd, so each later DELETE reuses it
                ' with the same code.
                .Parameters.Add(myParam)
                mySqldr = .ExecuteReader
            End With
            ' One Read is enough to learn whether the code exists; HasRows then decides.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' On this early exit the Finally block still resets the title and closes the
                ' connection.
                mySqldr.Close() : myConn.Close() : Exit Sub
            End If
            mySqldr.Close()
            ' The five deletes share myTr, so an error in any of them rolls back the earlier ones
            ' as well.
            mySql = "Delete From Arcode "
            mySql += "Where Arcode=" & myParamName
            With myCmd : .CommandType = CommandType.Text
                .CommandText = mySql : .Connection = myConn : .Transaction = myTr
                .ExecuteNonQuery()
            End With
            mySql = "Delete From Arphone "
            mySql += "Where Arcode=" & myParamName
            With myCmd : .CommandType = CommandType.Text
                .CommandText = mySql : .Connection = myConn : .Transaction = myTr
                .ExecuteNonQuery()
            End With
            mySql = "Delete From Arcontact "
            mySql += "Where Arcode=" & myParamName
            With myCmd : .CommandType = CommandType.Text
                .CommandText = mySql : .Connection = myConn : .Transaction = myTr
                .ExecuteNonQuery()
            End With
            mySql = "Delete From Armember "
            mySql += "Where Arcode=" & myParamName
            With myCmd : .CommandType = CommandType.Text
                .CommandText = mySql : .Connection = myConn : .Transaction = myTr
                .ExecuteNonQuery()
            End With
            mySql = "Delete From Arcard "
            mySql += "Where Arcode=" & myParamName
            With myCmd : .CommandType = CommandType.Text
                .CommandText = mySql : .Connection = myConn : .Transaction = myTr
                .ExecuteNonQuery()
            End With
            ' The grid row is removed before Commit runs.
            DeleteitemFHD()
            ' ClearText empties the fields for the next entry, and mChkrundoc is set back to "N".
            myTr.Commit() : myConn.Close() : ClearText() : mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg + ex.Message, _
                            "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Rollback has its own Try, so a failure there (for example, no transaction ever
            ' began) does not hide the message already shown.
            Try : myTr.Rollback()
            Catch : End Try
        Finally : Text = SetMode(mFormtext, "Add") : myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        ' Tab index 2 prints an image of the form; every other tab goes to PrintData.
        If TabControl.SelectedIndex = 2 Then Call PrintFormData() Else Call PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

    ''' <summary>
    ''' Margin values are in hundredths of an inch, so 50 gives a half-inch top margin and 150 gives
    ''' a 1.5-inch left margin.
    ''' </summary>
    Private Sub PrintFormData()
        PrintForm.PrinterSettings.DefaultPageSettings.Landscape = True
        PrintForm.PrinterSettings.DefaultPageSettings.Margins.Top = 50
        PrintForm.PrinterSettings.DefaultPageSettings.Margins.Left = 150
        PrintForm.Print()
    End Sub

End Class
