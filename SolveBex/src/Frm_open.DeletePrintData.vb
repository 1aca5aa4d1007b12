' Deletes an opening-stock document and prints its report or opens the report designer for it, and
' also looks up a person code. Each path first picks an ADO.NET provider from myDatabasetype (0
' OleDb, 1 SqlClient, 2 MySQL) and reuses the form-level myConn, myCmd, myTr, mySqldr and
' myAdapter objects. DeleteData checks that the header exists, then, inside one transaction,
' reverses stock totals, recalculates serial and lot cards, deletes the header, detail, stock
' card, serial and lot rows, writes a "D" log entry and commits. PrintData fills a dataset from
' View_open, loads Rep_open.mrt, passes company and user values to it, shows or designs the
' report, and then logs the action in a short transaction of its own.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient

Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports MySql.Data.Types

Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Drawing.Printing

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports Stimulsoft.Base
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Components

Partial Public Class Frm_open
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Exits silently when the delete permission flag is "N". A blank document number shows a
    ''' warning. These checks and the confirmation happen before the Try, so the Finally block does
    ''' not run for them.
    ''' </summary>
    Private Sub DeleteData()
        If mCandelete = "N" Then Exit Sub
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim ans As Integer = MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If ans = Windows.Forms.DialogResult.No Then Exit Sub
        ' Any myDatabasetype other than 0, 1 or 2 leaves the previously assigned connection and
        ' command objects in place.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim q As String = ""
        Try
            With myConn
                ' ADO.NET does not allow ConnectionString to be changed while a connection is
                ' open, so the connection is closed first if it is already open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The existence check runs outside any transaction. Its reader has to be closed before
            ' further commands run on the same connection.
            q = "Select * From  Openhead Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = q
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader()
                .Parameters.Clear()
            End With

            ' When no header row matches, the Exit Sub inside the Try still runs the Finally
            ' block, so the form title is reset to Add mode.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            mySqldr.Close()

            ' ReadCommitted transaction shared by the stock reversal, the recalculations, every
            ' delete and the log. A failure in any of them reaches the rollback in the Catch.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' Runs before any row is deleted, so the document's rows still exist while the stock
            ' reversal and the serial and lot recalculations use the transaction.
            UpdateStockTotal(TxtDocno.Text, "RECALL", myTr)
            RecalcStcardSN(myTr)
            RecalcStcardLot(myTr)

            q = "Delete From Openhead "
            q = q & "Where Docno=@Docno "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = q
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With


            q = "Delete From Opendetail "
            q = q & "Where Docno=@Docno "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = q
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With

            ' Stock card rows must match both the document number and Srcdoc equal to this form's
            ' Name. Entries with the same Refdoc written from other forms are kept.
            q = "Delete From Stcard "
            q = q & "Where Refdoc=@Docno " & "And Srcdoc='" & Me.Name & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = q
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With

            q = "Delete From OpenSN "
            q = q & "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = q
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With

            q = "Delete From Openlotno "
            q = q & "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = q
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With

            ' Writes the delete ("D") log entry in the same transaction, so it is committed or
            ' rolled back together with the deletes.
            Select Case myDatabasetype
                Case 0
                    SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 1
                    SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
                Case 2
                    SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "D", "", myConn, myCmd, myTr)
            End Select

            ' Called before Commit inside the Try, so an exception here also rolls back every
            ' delete above.
            DeleteitemFHD()

            myTr.Commit()
            myConn.Close()

            ' The form is cleared only after a successful commit, and mChkrundoc is reset to "N".
            ClearText()
            mChkrundoc = "N"
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' The rollback has its own Try so that a failed rollback, or one attempted when no
            ' transaction was begun, does not hide the original error message, which was already
            ' shown.
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            ' Runs after success, failure and the not-found exit, returning the title to Add mode.
            ' Closing here covers the paths that did not close the connection themselves.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' "P" opens the report viewer.
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    ''' <summary>
    ''' "D" opens the report designer.
    ''' </summary>
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub

    ''' <summary>
    ''' Print mode is gated by mCanprint and design mode by mCandesign. Any value other than "P" is
    ''' treated as design.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim report As New StiReport
        ' The report template is read from a fixed file name under myReportPath.
        Dim wRepPath As String = myReportPath & "\Rep_open.mrt"
        Dim mSQL As String = ""

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSQL = "Select * From View_open Where Docno=@Docno "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mSQL, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mSQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mSQL, myConn)
            End Select
            ' The command is bound to the typed provider command created above, so the same
            ' parameter call works for all three providers.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            Dim mydataset As New DataSet
            myAdapter.Fill(mydataset, "View_open")

            ' The empty-result check applies to printing only. Design mode opens the designer even
            ' when the document has no rows, so the layout can still be edited.
            If mChkprintdata = "P" Then
                If mydataset.Tables("View_open").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            report.ScriptLanguage = StiReportLanguageType.VB
            report.Load(wRepPath)
            ' Report variables are assigned through the indexer after Compile, so they are set on
            ' the compiled report.
            report.Compile()

            report("Companyname") = myCompanyName
            report("Companyaddr") = myCompanyAddr1 & " " & myCompanyAddr2
            report("Companytel") = myCompanyTel
            report("Printname") = myUserName
            ' The Thaibaht variable is always set: it holds the ThaiBaht text of the total amount
            ' when myLanguage is "TH", and an empty string otherwise.
            If myLanguage = "TH" Then
                report("Thaibaht") = ThaiBaht(TxtTotalamount.Value)
            Else
                report("Thaibaht") = ""
            End If

            ' The dataset is registered with its table named View_open, as filled above.
            report.RegData(mydataset)
            If mChkprintdata = "P" Then
                report.Show()
            Else
                report.Design()
            End If

            'Save Log
            Dim myTr6 As OleDb.OleDbTransaction
            Dim myTr7 As SqlClient.SqlTransaction
            Dim myTr8 As MySqlClient.MySqlTransaction

            ' The log is written after the viewer or designer call returns. Printing logs action
            ' "P" and designing logs "S". Each provider branch begins its own typed transaction on
            ' the open connection and commits it immediately after the single log write.
            Select Case myDatabasetype
                Case 0
                    myCmd = New OleDbCommand
                    myTr6 = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr6)
                    Else
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr6)
                    End If

                    myTr6.Commit()
                Case 1
                    myCmd = New SqlCommand
                    myTr7 = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr7)
                    Else
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr7)
                    End If

                    myTr7.Commit()
                Case 2
                    myCmd = New MySqlCommand
                    myTr8 = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr8)
                    Else
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr8)
                    End If

                    myTr8.Commit()
            End Select


            myConn.Close()

        Catch ex As Exception
            ' No transaction is rolled back here. A failure before the log step leaves nothing
            ' written, and the message shows the exception text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Handles TxtPersoncode.Leave. The lookup runs only when the box holds text; leaving it empty
    ''' skips the lookup.
    ''' </summary>
    Private Sub TxtArcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPersoncode.Leave
        If TxtPersoncode.Text.Length > 0 Then
            ShowPersoncode(TxtPersoncode.Text)
        End If
    End Sub

    ''' <summary>
    ''' Opens the person-code search dialog modally, at myScreenX/myScreenY when myFormSize is "ORG"
    ''' and centred when it is "FHD". After the dialog is disposed, myFormParameterStrA is read and
    ''' looked up only when it is non-blank after trimming.
    ''' </summary>
    Private Sub BtnSeekArcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekPersoncode.Click
        Dim myfrm As Frm_seekpersoncode = New Frm_seekpersoncode
        If myFormSize = "ORG" Then myfrm.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then myfrm.StartPosition = FormStartPosition.CenterScreen
        myfrm.ShowDialog(Me)
        myfrm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowPersoncode(myFormParameterStrA)
        End If
    End Sub

End Class
