' Handles deleting a received-other document, renumbering its lines, and keeping the lookup grid
' GridViewSeekrecvother in step with the header text boxes. DeleteData confirms the request, opens
' a connection of the kind set by myDatabasetype and checks that the head row exists. In one
' transaction it then calls DeleteStockTotal, deletes the head, detail, lot, stock card and serial
' rows, writes a "D" log entry and drops the lookup row before committing. SortItem renumbers grid
' lines and carries the linked serial and lot rows along with them. The FHD routines do nothing
' when myFormSize is "ORG".
Partial Public Class Frm_recvother
    Inherits System.Windows.Forms.Form

    Sub SortItem()
        Dim I As Integer
        Dim Ii As Integer
        Dim K As Integer
        Dim mItem As Integer
        For Ii = 0 To GridView.RowCount - 1
            ' The old number is read before the cell is overwritten, so linked rows can be matched
            ' against it.
            mItem = GridView.GetRowCellValue(Ii, GridView.Columns("Item"))
            GridView.SetRowCellValue(Ii, GridView.Columns("Item"), Ii + 1)

            If GridView.GetRowCellValue(Ii, GridView.Columns("SNtype")) = "Y" Then
                If myDsRecvOtherSN.Tables("mySN").Rows.Count > 0 Then
                    For I = 0 To myDsRecvOtherSN.Tables("mySN").Rows.Count - 1
                        If myDsRecvOtherSN.Tables("mySN").Rows(I).Item("Item") = mItem Then
                            ' Stored negated until every line is done, so a later old number cannot match it.
                            myDsRecvOtherSN.Tables("mySN").Rows(I).Item("Item") = -(Ii + 1)
                        End If
                    Next I
                End If
            ElseIf GridView.GetRowCellValue(Ii, GridView.Columns("SNtype")) = "F" Then
                ' Lot rows use the same negate-then-restore scheme as serial rows.
                If myDsRecvOtherLot.Tables("Recvotherlotno").Rows.Count > 0 Then
                    For K = 0 To myDsRecvOtherLot.Tables("Recvotherlotno").Rows.Count - 1
                        If myDsRecvOtherLot.Tables("Recvotherlotno").Rows(K).Item("Item") = mItem Then
                            myDsRecvOtherLot.Tables("Recvotherlotno").Rows(K).Item("Item") = -(Ii + 1)
                        End If
                    Next K
                End If
            End If

        Next Ii

        ' Turns every negated number back to positive. Rows whose number matched no grid line were
        ' never negated and keep their value.
        For I = 0 To myDsRecvOtherSN.Tables("mySN").Rows.Count - 1
            If myDsRecvOtherSN.Tables("mySN").Rows(I).Item("Item") < 0 Then myDsRecvOtherSN.Tables("mySN").Rows(I).Item("Item") = -myDsRecvOtherSN.Tables("mySN").Rows(I).Item("Item")
        Next I
        For K = 0 To myDsRecvOtherLot.Tables("Recvotherlotno").Rows.Count - 1
            If myDsRecvOtherLot.Tables("Recvotherlotno").Rows(K).Item("Item") < 0 Then myDsRecvOtherLot.Tables("Recvotherlotno").Rows(K).Item("Item") = -myDsRecvOtherLot.Tables("Recvotherlotno").Rows(K).Item("Item")
        Next K
    End Sub

    ''' <summary>
    ''' Adds one lookup-grid row built from the header boxes.
    ''' </summary>
    Private Sub AdditemFHD()
        If myFormSize = "ORG" Then Exit Sub
        With GridViewSeekrecvother
            .AddNewRow()
            .SetFocusedRowCellValue(.Columns("Days"), TxtDays.Text)
            .SetFocusedRowCellValue(.Columns("Docno"), TxtDocno.Text)
            .SetFocusedRowCellValue(.Columns("Personname"), TxtPersonname.Text)
            .SetFocusedRowCellValue(.Columns("Totalall"), Me.TxtTotalamount.Value)
            ' Starting a second new row moves focus off the filled row, and the blank focused row
            ' is then deleted, so only the filled row stays.
            .AddNewRow()
            .DeleteRow(.FocusedRowHandle)
        End With
    End Sub

    ''' <summary>
    ''' Updates every lookup row whose Docno equals TxtDocno, not just the first one.
    ''' </summary>
    Private Sub EdititemFHD()
        Dim I As Integer
        If myFormSize = "ORG" Then Exit Sub

        For I = 0 To GridViewSeekrecvother.RowCount - 1
            If GridViewSeekrecvother.GetRowCellValue(I, GridViewSeekrecvother.Columns("Docno")) = TxtDocno.Text Then
                With GridViewSeekrecvother
                    .SetRowCellValue(I, GridViewSeekrecvother.Columns("Days"), TxtDays.Text)
                    .SetRowCellValue(I, GridViewSeekrecvother.Columns("Personname"), TxtPersonname.Text)
                    .SetRowCellValue(I, GridViewSeekrecvother.Columns("Totalall"), Me.TxtTotalamount.Value)
                End With
            End If
        Next I

        ' A row is added only when the grid is empty. If the grid has rows but none match, nothing
        ' is added.
        If GridViewSeekrecvother.RowCount = 0 Then
            With GridViewSeekrecvother
                .AddNewRow()
                .SetFocusedRowCellValue(.Columns("Days"), TxtDays.Text)
                .SetFocusedRowCellValue(.Columns("Docno"), TxtDocno.Text)
                .SetFocusedRowCellValue(.Columns("Personname"), TxtPersonname.Text)
                .SetFocusedRowCellValue(.Columns("Totalall"), Me.TxtTotalamount.Value)
                .AddNewRow()
                .DeleteRow(.FocusedRowHandle)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Removes only the first lookup row whose Docno matches. Exiting right after the delete also
    ''' keeps the loop from using row indexes that the deletion has shifted.
    ''' </summary>
    Private Sub DeleteitemFHD()
        Dim I As Integer
        If myFormSize = "ORG" Then Exit Sub
        For I = 0 To GridViewSeekrecvother.RowCount - 1
            If GridViewSeekrecvother.GetRowCellValue(I, GridViewSeekrecvother.Columns("Docno")) = TxtDocno.Text Then
                GridViewSeekrecvother.DeleteRow(I)
                Exit For
            End If
        Next I
    End Sub

    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub

    Private Function DocnoParam() As String
        If myDatabasetype = 0 Then Return "?"
        Return "@Docno"
    End Function

    Private Sub DeleteData()
        Dim mSql As String

        ' A value of "N" blocks deletion without any message.
        If mCandelete = "N" Then Exit Sub

        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Fresh connection and command objects of the matching provider are created for each
        ' deletion.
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
        mSql = ""
        Try
            With myConn
                ' The connection string is set only after the connection is closed.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From  Recvotherhead Where Docno=" & DocnoParam() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()

            ' With no head row for the document, nothing is deleted. The Exit Sub still runs the
            ' Finally block.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            ' The reader is closed before the transaction starts, because the connection cannot
            ' run other commands while a reader is open.
            mySqldr.Close()
            myCmd.Parameters.Clear()

            ' Every later command is given myTr, so the deletions and the log entry commit or roll
            ' back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' Runs inside the transaction, before any document rows are removed.
            DeleteStockTotal(TxtDocno.Text, myTr)

            mSql = "Delete From Recvotherhead "
            mSql = mSql & "Where Docno=" & DocnoParam() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With

            mSql = "Delete From Recvotherdetail "
            mSql = mSql & "Where Docno=" & DocnoParam() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With

            mSql = "Delete From Recvotherlotno "
            mSql = mSql & "Where Docno=" & DocnoParam()
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With

            mSql = "Delete From Stcard "
            ' Stock card rows are matched on Refdoc and on Srcdoc equal to this form's Name, so
            ' only the rows this form wrote for this document are removed.
            mSql = mSql & "Where Refdoc=" & DocnoParam() & " And Srcdoc= '" & Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With

            mSql = "Delete From RecvotherSN "
            mSql = mSql & "Where Docno=" & DocnoParam() & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            myCmd.Parameters.Clear()

            ' The log writer is picked by the same provider code as the connection and receives
            ' the open transaction.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
            End Select

            ' The lookup row is removed while the transaction is still open.
            DeleteitemFHD()

            myTr.Commit()
            myConn.Close()
            ' The form is cleared and mChkrundoc reset only after a successful commit.
            ClearText()
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The rollback has its own Try because myTr can be unset when the failure happens
            ' before BeginTransaction. Any rollback error is ignored.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Runs on success, on error and on the early exit. It always puts the title back in
            ' Add mode and closes the connection.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        ' "P" is passed to PrintData for printing.
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        ' "D" is passed to PrintData for the design mode.
        PrintData("D")
    End Sub

End Class
