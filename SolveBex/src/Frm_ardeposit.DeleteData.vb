' Deletes an accounts-receivable deposit document and keeps a companion lookup grid in step with
' the form's fields. DeleteData confirms the request and opens a connection for the provider
' chosen by myDatabasetype. In one transaction it removes the deposit head and detail rows, then
' the cash head and detail rows that point back to the document, and writes a log entry. Only
' after those succeed does it call DeleteitemFHD to drop the matching grid row and then commit.
' The three grid helpers do nothing when MyFormSize is "ORG", so the grid is touched only in the
' other layout.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Stimulsoft.Report
Imports Microsoft.Office.Interop.Excel
Partial Public Class Frm_ardeposit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends a grid row from the current field values. The second AddNewRow followed by deleting
    ''' the focused row leaves the filled row in place and removes the blank one just started.
    ''' </summary>
    Private Sub AdditemFHD()
        If MyFormSize = "ORG" Then Return
        Me.GridViewSeekardeposit.AddNewRow()
        Me.GridViewSeekardeposit.SetFocusedRowCellValue(Me.GridViewSeekardeposit.Columns("Days"), Me.TxtDays.Text)
        Me.GridViewSeekardeposit.SetFocusedRowCellValue(Me.GridViewSeekardeposit.Columns("Docno"), Me.TxtDocno.Text)
        Me.GridViewSeekardeposit.SetFocusedRowCellValue(Me.GridViewSeekardeposit.Columns("Arname"), Me.TxtArname.Text)
        Me.GridViewSeekardeposit.SetFocusedRowCellValue(Me.GridViewSeekardeposit.Columns("Totaldeposit"), Me.TxtTotaldeposit.Value)

        Me.GridViewSeekardeposit.AddNewRow()
        Me.GridViewSeekardeposit.DeleteRow(Me.GridViewSeekardeposit.FocusedRowHandle)
    End Sub
    Private Sub EdititemFHD()
        Dim i As Integer
        If MyFormSize = "ORG" Then Return
        ' Every row whose Docno equals the text box is updated, not just the first, because the
        ' loop has no early exit.
        For i = 0 To Me.GridViewSeekardeposit.RowCount - 1
            If Me.GridViewSeekardeposit.GetRowCellValue(i, Me.GridViewSeekardeposit.Columns("Docno")) = Me.TxtDocno.Text Then
                Me.GridViewSeekardeposit.SetRowCellValue(i, Me.GridViewSeekardeposit.Columns("Days"), Me.TxtDays.Text)
                Me.GridViewSeekardeposit.SetRowCellValue(i, Me.GridViewSeekardeposit.Columns("Arname"), Me.TxtArname.Text)
                Me.GridViewSeekardeposit.SetRowCellValue(i, Me.GridViewSeekardeposit.Columns("Totaldeposit"), Me.TxtTotaldeposit.Value)
            End If
        Next
        ' A row is added only when the grid is empty. If the grid has rows but none matches,
        ' nothing is added.
        If Me.GridViewSeekardeposit.RowCount = 0 Then
            Me.GridViewSeekardeposit.AddNewRow()
            Me.GridViewSeekardeposit.SetFocusedRowCellValue(Me.GridViewSeekardeposit.Columns("Days"), Me.TxtDays.Text)
            Me.GridViewSeekardeposit.SetFocusedRowCellValue(Me.GridViewSeekardeposit.Columns("Docno"), Me.TxtDocno.Text)
            Me.GridViewSeekardeposit.SetFocusedRowCellValue(Me.GridViewSeekardeposit.Columns("Arname"), Me.TxtArname.Text)
            Me.GridViewSeekardeposit.SetFocusedRowCellValue(Me.GridViewSeekardeposit.Columns("Totaldeposit"), Me.TxtTotaldeposit.Value)

            Me.GridViewSeekardeposit.AddNewRow()
            Me.GridViewSeekardeposit.DeleteRow(Me.GridViewSeekardeposit.FocusedRowHandle)
        End If
    End Sub
    ''' <summary>
    ''' Removes the first row whose Docno matches.
    ''' </summary>
    Private Sub DeleteitemFHD()
        Dim i As Integer
        If MyFormSize = "ORG" Then Return
        For i = 0 To Me.GridViewSeekardeposit.RowCount - 1
            If Me.GridViewSeekardeposit.GetRowCellValue(i, Me.GridViewSeekardeposit.Columns("Docno")) = Me.TxtDocno.Text Then
                Me.GridViewSeekardeposit.DeleteRow(i)
                ' Returning right after DeleteRow avoids reading indices that have shifted once a
                ' row is gone.
                Return
            End If
        Next
    End Sub

    Private Sub ToolStripDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub


    Private Sub DeleteData()
        Dim I As Integer
        Dim mSql As String
        Dim myDbcmd As Object
        Dim grupcommand As Object
        Dim detailgrup As Object
        Dim mySqlBank As Object
        Dim ex As Exception
        Dim bankcash As Object
        Dim mParDocno As String
        Dim mParSrcdoc As String

        ' A value of "N" in mCandelete blocks deletion silently, with no message.
        If mCandelete = "N" Then Return
        If Len(Trim(TxtDocno.Text)) = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        ' Picks the ADO.NET provider: 0 is OleDb, 1 is SQL Server and 2 is MySQL. Any other value
        ' leaves the existing connection and command objects unchanged.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        ' OleDb binds parameters by position through "?" placeholders, while the other providers
        ' bind by name. The AddWithValue calls below therefore must be made in the same order as
        ' the placeholders appear in the SQL.
        If myDatabasetype = 0 Then
            mParDocno = "?"
            mParSrcdoc = "?"
        Else
            mParDocno = "@Docno"
            mParSrcdoc = "@Srcdoc"
        End If
        mSql = ""

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The existence check, the four deletes and the log entry all run in this one
            ' ReadCommitted transaction, so a failure in any of them can be rolled back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            mSql = "Select * From  Ardeposithead " & " Where Docno=" & mParDocno
            ' The same myCmd object is reused under several local names. Each block clears
            ' Parameters first so values from the previous statement do not carry over.
            myDbcmd = myCmd
            With myDbcmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            myDbcmd = Nothing
            mySqldr.Read()
            ' When no head row exists, the method closes the reader and connection and leaves
            ' without committing. The Finally block still runs and resets the form title.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            ' The reader must be closed before the same connection can run the delete commands.
            mySqldr.Close()
            mSql = "Delete From Ardeposithead "
            mSql = mSql & "Where Docno=" & mParDocno
            grupcommand = myCmd
            With grupcommand
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            grupcommand = Nothing

            mSql = "Delete From Ardepositdetail "
            mSql = mSql & "Where Docno=" & mParDocno
            detailgrup = myCmd
            With detailgrup
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            detailgrup = Nothing

            ' Cash rows are tied to the deposit through Refdoc, which holds the document number,
            ' and Srcdoc, which holds this form's Name. Only cash entries created from this form
            ' for this document are removed.
            mSql = "Delete From Cashhead "
            mSql = mSql & "Where Refdoc=" & mParDocno & " And Srcdoc=" & mParSrcdoc & " "
            mySqlBank = myCmd
            With mySqlBank
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                ' The Docno value is added before Srcdoc to match the Refdoc-then-Srcdoc order of
                ' the "?" placeholders under OleDb.
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .Parameters.AddWithValue("@Srcdoc", Name)
                .ExecuteNonQuery()
            End With
            mySqlBank = Nothing

            mSql = "Delete From Cashdetail "
            mSql = mSql & "Where Refdoc=" & mParDocno & " And Srcdoc=" & mParSrcdoc & " "
            bankcash = myCmd
            With bankcash
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .Parameters.AddWithValue("@Srcdoc", Name)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
            bankcash = Nothing
            ' Writes a log entry with action "D" through the same connection, command and
            ' transaction, so it is kept or rolled back together with the deletes.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
            End Select

            ' The grid row is removed only after every database statement has succeeded, because
            ' any earlier exception jumps to Catch first.
            Call DeleteitemFHD()

            myTr.Commit()
            myConn.Close()
            ClearText()
            mChkrundoc = "N"

        Catch ex
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Any error from Rollback is swallowed so that the message already shown stays the
            ' only one the user sees.
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            ' Runs on success, on failure and on the not-found exit alike. It puts the title back
            ' into "Add" mode and closes the connection.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' "P" is passed for the Print button and "D" for the Design button. PrintData decides what
    ''' each code does.
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

End Class
