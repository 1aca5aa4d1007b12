' Deletes and prints set documents, each identified by the document number in TxtDocno, and wires
' the toolbar and set-code controls to that work. DeleteData and PrintData each check a permission
' flag first. They then build a connection of the provider chosen by myModule.myDatabasetype (0
' OleDb, 1 SQL Server, 2 MySQL) into the shared form fields myConn and myCmd, open it fresh and
' close it again in Finally. Each completed delete, print or design writes an audit entry through
' the matching myModule.SaveLog routine inside a transaction that is then committed. The set-code
' textbox and its lookup button both end in ShowSetcode.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports DevExpress.XtraPrinting
Imports DevExpress.Data
Imports DevExpress.Export
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Services
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Office.Interop

Partial Public Class Frm_set
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes the current document from the GridViewSeekset search grid after a delete, so the
    ''' grid matches the database without a reload.
    ''' </summary>
    Private Sub DeleteitemFHD()
        Dim I As Integer
        ' The ORG layout is left untouched, so only other form sizes have their grid row removed.
        If myModule.myFormSize = "ORG" Then Exit Sub
        For I = 0 To GridViewSeekset.RowCount - 1
            ' Only the first row whose Docno equals TxtDocno is deleted; Exit For stops the loop
            ' there, so a later duplicate row would stay.
            If GridViewSeekset.GetRowCellValue(I, GridViewSeekset.Columns("Docno")) = TxtDocno.Text Then
                GridViewSeekset.DeleteRow(I)
                Exit For
            End If
        Next


    End Sub
    Private Sub DeleteData()
        Dim mSql As String

        ' A user without delete rights gets no message; the routine just returns.
        If mCandelete = "N" Then Exit Sub

        ' A number made only of spaces counts as blank, so "  " shows mWarningMsg1 instead of
        ' querying.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' When ChkLotDoc returns False, the delete is refused and the message names the lot in
        ' TxtSetSN, where focus is then placed.
        If ChkLotDoc() = False Then
            MessageBox.Show(mWarningMsg19 & " Lot: " & TxtSetSN.Text, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TxtSetSN.Focus()
            Exit Sub
        End If

        ' With YesNo buttons, any answer other than No continues, so only Yes reaches the
        ' database.
        Select Case MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Case Windows.Forms.DialogResult.No
                Exit Sub
        End Select

        Select Case myModule.myDatabasetype
            Case 0
                myConn = New OleDbConnection()
                myCmd = New OleDbCommand()
            Case 1
                myConn = New SqlConnection()
                myCmd = New SqlCommand()
            Case 2
                myConn = New MySqlConnection()
                myCmd = New MySqlCommand()
        End Select
        mSql = ""
        Try
            With myConn
                ' Any connection still open from an earlier call is closed so its connection
                ' string can be set again.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From  Sethead "
            mSql = mSql & "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader()
            End With
            ' Read moves to the first row and HasRows tells whether the header exists; the reader
            ' is closed before the transaction starts so the same connection can run the later
            ' commands.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                mySqldr.Close()
                myCmd.Parameters.Clear()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()
            myCmd.Parameters.Clear()

            ' Everything from here to Commit shares myTr, so a failure at any step makes the Catch
            ' block roll back all deletes and recalculations together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' The stock total and the SN and lot stock-card recalculations run inside myTr before
            ' any row is deleted, so an error in them rolls back with the deletes.
            Call UpdateStockTotal(TxtDocno.Text, "RECALL", myTr)
            Call RecalcStcardSN(myTr)
            Call RecalcStcardLot(myTr)

            mSql = "Delete From Sethead "
            mSql = mSql & "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With

            mSql = "Delete From Setdetail "
            mSql = mSql & "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With

            ' Stock-card rows are matched on both Refdoc and Srcdoc = Me.Name, so rows from other
            ' forms that carry the same document number are kept.
            mSql = "Delete From Stcard "
            mSql = mSql & "Where Refdoc=@Docno And Srcdoc=@Srcdoc "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .Parameters.AddWithValue("@Srcdoc", Me.Name)
                .ExecuteNonQuery()
            End With

            mSql = "Delete From SetSN "
            mSql = mSql & "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With

            mSql = "Delete From Setlotno "
            mSql = mSql & "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
                ' Parameters are cleared after the last delete so myCmd reaches the SaveLog
                ' routine without a leftover @Docno.
                .Parameters.Clear()
            End With

            ' The audit entry uses action code D and is written in the same transaction as the
            ' deletes.
            Select Case myModule.myDatabasetype
                Case 0
                    myModule.SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1
                    myModule.SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2
                    myModule.SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
            End Select
            ' The grid row is removed just before Commit, still inside the Try block.
            Call DeleteitemFHD()
            myTr.Commit()
            myConn.Close()

            ' On success the fields are cleared and mChkrundoc is reset to N.
            ClearText()
            mChkrundoc = "N"
        Catch ex As Exception
            ' Rollback has its own Try because myTr may be Nothing or already committed when the
            ' error occurred, and a rollback failure must not replace the original message.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Finally runs for the not-found exit and for errors as well, so the title always
            ' returns to Add mode once the Try block has been entered; the checks above the Try
            ' skip it.
            Me.Text = myModule.SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub
    '****************************************************************
    'Print Data
    '****************************************************************
    Private Sub PrintData(ByVal mChkprintdata As String)
        ' The argument P previews the report and checks mCanprint; any other value opens the
        ' designer and checks mCandesign instead.
        Dim mSql As String = ""
        Dim MyDs As DataSet
        Dim mReportFile As String
        Dim mTrAccess As OleDbTransaction
        Dim mTrSQLServer As SqlTransaction
        Dim mTrMySQL As MySqlTransaction

        Dim mRep As StiReport

        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        Select Case myModule.myDatabasetype
            Case 0
                myConn = New OleDbConnection()
            Case 1
                myConn = New SqlConnection()
            Case 2
                myConn = New MySqlConnection()
        End Select
        mRep = New StiReport()
        ' The layout file Rep_set.mrt is expected in myModule.myReportPath.
        mReportFile = myModule.myReportPath & "\Rep_set.mrt"

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSql = "Select * From View_set Where Docno=@Docno "
            '*** สร้าง Command
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            '*** สร้าง Dataset 
            myDs = New DataSet
            myAdapter.Fill(myDs, "View_set")

            '*** ตรวจสอบว่า Printing หรือ Designing
            If mChkprintdata = "P" Then
                ' The empty-result check applies only to printing, so the designer still opens for
                ' a document with no rows and its layout can be edited.
                If myDs.Tables("View_set").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            ' Variables are assigned after Compile, through the compiled report's indexer, and the
            ' company and user values come from myModule.
            mRep.ScriptLanguage = StiReportLanguageType.VB
            mRep.Load(mReportFile)
            mRep.Compile()
            mRep("Companyname") = myModule.myCompanyName
            mRep("Companyaddr") = myModule.myCompanyAddr1 & " " & myModule.myCompanyAddr2
            mRep("Companytel") = myModule.myCompanyTel
            mRep("Printname") = myModule.myUserName
            '*** ต้องทำ Table และ Fields ก่อน
            mRep.RegData(MyDs)
            ' The data is registered before Show or Design so the report finds the View_set table
            ' and its fields.
            If mChkprintdata = "P" Then
                mRep.Show()
            Else
                mRep.Design()
            End If

            '*** Save Log และ Commit ด้วย เพื่อเก็บ User Print
            Select Case myDatabasetype
                ' Logging starts only after Show or Design returns. Each provider uses its own
                ' typed transaction, and the action code is P for a print and S for a design
                ' session.
                Case 0
                    myCmd = New OleDbCommand()
                    mTrAccess = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        myModule.SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, mTrAccess)
                    Else
                        myModule.SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, mTrAccess)
                    End If
                    mTrAccess.Commit()
                Case 1
                    myCmd = New SqlCommand()
                    mTrSQLServer = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        myModule.SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, mTrSQLServer)
                    Else
                        myModule.SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, mTrSQLServer)
                    End If
                    mTrSQLServer.Commit()
                Case 2
                    myCmd = New MySqlCommand()
                    mTrMySQL = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        myModule.SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, mTrMySQL)
                    Else
                        myModule.SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, mTrMySQL)
                    End If
                    mTrMySQL.Commit()
            End Select
            myConn.Close()
        Catch ex As Exception
            ' Errors are shown only; Finally still restores the cursor and closes the connection.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

    Private Sub ToolStripDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        ' The Delete button passes straight to DeleteData, which does its own permission and
        ' confirmation checks.
        Call DeleteData()
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        ' P selects preview and print in PrintData.
        Call PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        ' D selects the report designer; PrintData treats every value other than P this way.
        Call PrintData("D")
    End Sub
    Private Sub TxtSetcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSetcode.Leave
        ' Leaving an empty set-code box does nothing, so tabbing through the field does not
        ' trigger a lookup.
        If TxtSetcode.Text.Length = 0 Then Exit Sub
        Call ShowSetcode(TxtSetcode.Text)
    End Sub

    Private Sub BtnSeekSetcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekSetcode.Click
        ' Opens the set-code lookup as a modal dialog and shows the code it returns.
        Dim myFrm As New Frm_seekstcode

        ' ORG places the dialog at myScreenX and myScreenY; FHD centres it on screen, and other
        ' sizes keep the dialog's own start position.
        If myModule.myFormSize = "ORG" Then
            myFrm.Location = New Point(myScreenX, myScreenY)
        End If
        If myModule.myFormSize = "FHD" Then
            myFrm.StartPosition = FormStartPosition.CenterScreen
        End If

        myFrm.ShowDialog(Me)
        myFrm.Dispose()
        ' The result is read from myFormParameterStrA and not from the disposed dialog, and it is
        ' used only when it is not blank after trimming.
        If Trim(myFormParameterStrA).Length > 0 Then
            Call ShowSetcode(myFormParameterStrA)
        End If
    End Sub
End Class
