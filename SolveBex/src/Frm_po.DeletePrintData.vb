' Deletes the purchase-order document shown on the form and prints its report or opens it in the
' report designer, keeping the form's search grid in step with the text boxes. DeleteData picks a
' provider from myDatabasetype and confirms the Pohead row exists. It then deletes header and
' detail rows and writes a "D" log entry inside one transaction, removes the grid row through
' DeleteitemFHD, and commits. PrintData fills View_po for the current Docno, loads a Stimulsoft
' template chosen by tax type, then shows or designs it and logs "P" or "S" in a separate
' transaction. The shared fields myConn, myCmd, myTr and mySqldr are replaced on each call, and
' every grid helper does nothing when myFormSize is "ORG".
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports Stimulsoft.Report.StiExportFormat
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Partial Public Class Frm_po
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies Days, Docno, Apname and Totalremain from the text boxes into a new grid row.
    ''' </summary>
    Private Sub AdditemFHD()

        'AddItem
        If myFormSize = "ORG" Then
        Else
            GridViewSeekpo.AddNewRow()
            GridViewSeekpo.SetFocusedRowCellValue(GridViewSeekpo.Columns("Days"), TxtDays.Text)
            GridViewSeekpo.SetFocusedRowCellValue(GridViewSeekpo.Columns("Docno"), TxtDocno.Text)
            GridViewSeekpo.SetFocusedRowCellValue(GridViewSeekpo.Columns("Apname"), TxtApname.Text)
            GridViewSeekpo.SetFocusedRowCellValue(GridViewSeekpo.Columns("Totalremain"), TxtTotalremain.Value)

            ' The second AddNewRow moves focus off the row just filled, so the DeleteRow that
            ' follows removes only this extra blank row and leaves the filled one in place.
            GridViewSeekpo.AddNewRow()
            GridViewSeekpo.DeleteRow(GridViewSeekpo.FocusedRowHandle)
        End If

    End Sub

    ''' <summary>
    ''' Updates every grid row whose Docno matches the text box, not just the first one. A new row
    ''' is added only when the grid is completely empty, so a non-empty grid with no matching row is
    ''' left unchanged.
    ''' </summary>
    Private Sub EdititemFHD()

        'Edititem
        If myFormSize = "ORG" Then
        Else

            Dim mRowselect As Integer
            For mRowselect = 0 To GridViewSeekpo.RowCount - 1
                If GridViewSeekpo.GetRowCellValue(mRowselect, GridViewSeekpo.Columns("Docno")) = TxtDocno.Text Then
                    GridViewSeekpo.SetRowCellValue(mRowselect, GridViewSeekpo.Columns("Days"), TxtDays.Text)
                    GridViewSeekpo.SetRowCellValue(mRowselect, GridViewSeekpo.Columns("Apname"), TxtApname.Text)
                    GridViewSeekpo.SetRowCellValue(mRowselect, GridViewSeekpo.Columns("Totalremain"), TxtTotalremain.Value)

                End If
            Next
            If GridViewSeekpo.RowCount = 0 Then
                GridViewSeekpo.AddNewRow()
                GridViewSeekpo.SetFocusedRowCellValue(GridViewSeekpo.Columns("Days"), TxtDays.Text)
                GridViewSeekpo.SetFocusedRowCellValue(GridViewSeekpo.Columns("Docno"), TxtDocno.Text)
                GridViewSeekpo.SetFocusedRowCellValue(GridViewSeekpo.Columns("Apname"), TxtApname.Text)
                GridViewSeekpo.SetFocusedRowCellValue(GridViewSeekpo.Columns("Totalremain"), TxtTotalremain.Value)
                ' Same add-then-delete pattern as AdditemFHD, leaving only the filled row.
                GridViewSeekpo.AddNewRow()
                GridViewSeekpo.DeleteRow(GridViewSeekpo.FocusedRowHandle)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Removes at most one grid row, the first whose Docno matches the text box.
    ''' </summary>
    Private Sub DeleteitemFHD()

        'DeleteItem
        If myFormSize = "ORG" Then
        Else

            Dim mRowselect As Integer
            For mRowselect = 0 To GridViewSeekpo.RowCount - 1
                If GridViewSeekpo.GetRowCellValue(mRowselect, GridViewSeekpo.Columns("Docno")) = TxtDocno.Text Then
                    ' Exit For is needed because the upper bound was taken from RowCount before
                    ' the deletion, and the row indexes after the deleted one shift down by one.
                    GridViewSeekpo.DeleteRow(mRowselect)
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub ToolStripDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles ToolStripDel.Click
        DeleteData()
    End Sub

    Private Sub DeleteData()
        Dim mSql As String

        ' A missing delete permission exits silently, with no message.
        If mCandelete = "N" Then Exit Sub

        ' A blank or space-only Docno is rejected before any connection is opened.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Any myDatabasetype other than 0, 1 or 2 leaves myConn and myCmd holding whatever objects
        ' they held before.
        Select Case myDatabasetype
            Case 0

                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1

                myConn = New SqlClient.SqlConnection
                myCmd = New SqlCommand
            Case 2

                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        mSql = ""

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Every command below sets Transaction to myTr, because a provider command on a
            ' connection with an open transaction must be enlisted in it.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            myCmd.Parameters.Clear()
            ' This single @Docno parameter serves the existence check and both deletes, and it is
            ' cleared again before the log call.
            myCmd.Parameters.AddWithValue("@Docno", TxtDocno.Text)

            'Check Delete
            mSql = "Select * From  Pohead Where Docno=@Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            ' HasRows reports whether the query returned rows regardless of Read, and the reader
            ' must be closed before the next command runs on the same connection.
            mySqldr.Read()

            ' When no header exists the method leaves without committing, so nothing is deleted.
            ' The Finally block still resets the title and closes the connection.
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            ' The header and detail deletes share the transaction, so either both commit or the
            ' Catch block rolls both back.
            mSql = "Delete From Pohead "

            mSql = mSql & "Where Docno=@Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            mSql = "Delete From Podetail "

            mSql = mSql & "Where Docno=@Docno"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            myCmd.Parameters.Clear()

            'Savelog
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)

            End Select

            'Delete GridView 
            DeleteitemFHD()

            ' The form is cleared and mChkrundoc reset only after a successful commit.
            myTr.Commit()
            myConn.Close()
            ClearText()
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Rollback has its own Try so that a failure while rolling back cannot replace the
            ' error message already shown.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' This runs on every path, including the not-found exit and errors, so the form always
            ' returns to Add mode. Calling Close on an already closed connection does not throw.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

    ''' <summary>
    ''' "P" previews the report and any other value opens the designer, each gated by its own
    ''' permission flag.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim mRepol As String
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub

        End If

        Select Case myDatabasetype
            Case 0

                myConn = New OleDbConnection
            Case 1

                myConn = New SqlClient.SqlConnection
            Case 2

                myConn = New MySqlConnection
        End Select

        Dim stireport As New StiReport
        Dim mySqlstr As String
        mRepol = myReportPath & "\Rep_potax.mrt"
        ' Only the first character of the tax type text is tested. For example, "3 ..." selects
        ' Rep_potemp.mrt, while "1 ..." or an empty text keeps Rep_potax.mrt.
        If Mid(ComboTaxtype.Text, 1, 1) = "3" Then
            mRepol = myReportPath & "\Rep_potemp.mrt"

        End If
        mySqlstr = ""
        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mySqlstr = "Select * From View_po Where Docno=@Docno"

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySqlstr, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySqlstr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySqlstr, myConn)
            End Select
            ' The parameter is added after the provider-specific command is built, so it has the
            ' matching parameter type.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            Dim mydataset As DataSet = New DataSet

            myAdapter.Fill(mydataset, "View_po")

            ' The empty-result check applies only to printing, so the designer still opens when no
            ' rows are found.
            If mChkprintdata = "P" Then
                If mydataset.Tables("View_po").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    myConn.Close()
                    Exit Sub
                End If
            End If
            ' The script language is set before Compile, and the report variables are assigned on
            ' the compiled report afterwards.
            stireport.ScriptLanguage = StiReportLanguageType.Vb
            stireport.Load(mRepol)
            stireport.Compile()

            stireport("Companyname") = myCompanyName
            stireport("Companyaddr1") = myCompanyAddr1
            stireport("Companyaddr2") = myCompanyAddr2
            stireport("Companytax") = myCompanyTax
            stireport("Companyreg") = myCompanyReg
            stireport("Companytel") = myCompanyTel
            stireport("Printname") = myUserName
            ' The amount in words comes from the TxtTotalremain box on the form, not from the
            ' View_po data.
            stireport("Thaibaht") = ThaiBaht(TxtTotalremain.Value)

            ' The filled DataSet is registered with the report, so its View_po table is the
            ' report's data source.
            stireport.RegData(mydataset)

            Select Case mChkprintdata
                Case "P"

                    stireport.Show()
                Case Else
                    stireport.Design()
            End Select
            ' Logging runs only after Show or Design returns without throwing. It uses a
            ' transaction typed to the chosen provider because myTr is not used here, and it
            ' records "P" for print or "S" for design.
            Select Case myDatabasetype
                Case 0
                    myCmd = New OleDbCommand
                    Dim mTrAccess As OleDbTransaction = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogAccess(Me.Text, Me.Name, Me.TxtDocno.Text, "P", "", myConn, myCmd, mTrAccess)
                    Else
                        SaveLogAccess(Me.Text, Me.Name, Me.TxtDocno.Text, "S", "", myConn, myCmd, mTrAccess)

                    End If
                    mTrAccess.Commit()
                Case 1
                    myCmd = New SqlCommand
                    Dim mTrSQLServer As SqlTransaction = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogSQLServer(Me.Text, Me.Name, Me.TxtDocno.Text, "P", "", myConn, myCmd, mTrSQLServer)
                    Else
                        SaveLogSQLServer(Me.Text, Me.Name, Me.TxtDocno.Text, "S", "", myConn, myCmd, mTrSQLServer)
                    End If
                    mTrSQLServer.Commit()
                Case 2
                    myCmd = New MySqlCommand
                    Dim mTrMySQL As MySqlTransaction = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogMySQL(Me.Text, Me.Name, Me.TxtDocno.Text, "P", "", myConn, myCmd, mTrMySQL)
                    Else
                        SaveLogMySQL(Me.Text, Me.Name, Me.TxtDocno.Text, "S", "", myConn, myCmd, mTrMySQL)
                    End If
                    mTrMySQL.Commit()

            End Select
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

End Class
