' Deletes the current presale document from the database and keeps the side grid in step with the
' form; the print and design toolbar buttons are also wired here. DeleteData checks the delete
' right, a non-blank document number and a user confirmation. It then opens a connection of the
' kind chosen by myDatabasetype and checks that the header row exists. In one transaction it
' deletes the header and detail rows and writes a log entry. The FHD helpers mirror add, edit and
' delete onto GridViewSeekpresale rows matched by Docno, and do nothing when myFormSize is "ORG".
' myConn, myCmd, mySqldr and myTr are not declared in these methods and carry the connection state
' through every step.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports VB = Microsoft.VisualBasic
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports System.Globalization.CultureInfo
Imports DevComponents.DotNetBar
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports System.Drawing.Printing
Imports System.Management

Partial Public Class Frm_presale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one grid row built from the form's text boxes for the current document.
    ''' </summary>
    Private Sub AdditemFHD()
        If myFormSize = "ORG" Then
            Exit Sub
        End If
        GridViewSeekpresale.AddNewRow()
        GridViewSeekpresale.SetFocusedRowCellValue(GridViewSeekpresale.Columns("Days"), TxtDays.Text)
        GridViewSeekpresale.SetFocusedRowCellValue(GridViewSeekpresale.Columns("Docno"), TxtDocno.Text)
        GridViewSeekpresale.SetFocusedRowCellValue(GridViewSeekpresale.Columns("Arname"), TxtArname.Text)
        GridViewSeekpresale.SetFocusedRowCellValue(GridViewSeekpresale.Columns("Totalremain"), TxtTotalremain.Value)
        ' Starting a second new row ends editing of the filled one, and deleting the focused,
        ' still empty row leaves just the filled row in the grid.
        GridViewSeekpresale.AddNewRow()
        GridViewSeekpresale.DeleteRow(GridViewSeekpresale.FocusedRowHandle)
    End Sub
    ''' <summary>
    ''' Overwrites Days, Arname and Totalremain in every row whose Docno matches TxtDocno. A new row
    ''' is added only when the grid has no rows at all, not when the grid has rows but none of them
    ''' match.
    ''' </summary>
    Private Sub EdititemFHD()
        If myFormSize = "ORG" Then
            Exit Sub
        End If
        For n1 As Integer = 0 To GridViewSeekpresale.RowCount - 1
            If GridViewSeekpresale.GetRowCellValue(n1, GridViewSeekpresale.Columns("Docno")) = TxtDocno.Text Then
                GridViewSeekpresale.SetRowCellValue(n1, GridViewSeekpresale.Columns("Days"), TxtDays.Text)
                GridViewSeekpresale.SetRowCellValue(n1, GridViewSeekpresale.Columns("Arname"), TxtArname.Text)
                GridViewSeekpresale.SetRowCellValue(n1, GridViewSeekpresale.Columns("Totalremain"), TxtTotalremain.Value)
            End If
        Next
        If GridViewSeekpresale.RowCount = 0 Then
            GridViewSeekpresale.AddNewRow()
            GridViewSeekpresale.SetFocusedRowCellValue(GridViewSeekpresale.Columns("Days"), TxtDays.Text)
            GridViewSeekpresale.SetFocusedRowCellValue(GridViewSeekpresale.Columns("Docno"), TxtDocno.Text)
            GridViewSeekpresale.SetFocusedRowCellValue(GridViewSeekpresale.Columns("Arname"), TxtArname.Text)
            GridViewSeekpresale.SetFocusedRowCellValue(GridViewSeekpresale.Columns("Totalremain"), TxtTotalremain.Value)
            GridViewSeekpresale.AddNewRow()
            GridViewSeekpresale.DeleteRow(GridViewSeekpresale.FocusedRowHandle)
        End If
    End Sub
    ''' <summary>
    ''' Removes only the first row whose Docno matches, so any later duplicates stay. Leaving right
    ''' after DeleteRow also stops the loop from reading indices that shifted after the deletion.
    ''' </summary>
    Private Sub DeleteitemFHD()
        If myFormSize = "ORG" Then
            Exit Sub
        End If
        For n1 As Integer = 0 To GridViewSeekpresale.RowCount - 1
            If GridViewSeekpresale.GetRowCellValue(n1, GridViewSeekpresale.Columns("Docno")) = TxtDocno.Text Then
                GridViewSeekpresale.DeleteRow(n1)
                Exit Sub
            End If
        Next
    End Sub
    Private Sub ToolStripDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub
    Private Sub DeleteData()


        Dim strsql As String = ""
        Dim ddr As OleDbDataReader
        Dim Tr As OleDbTransaction
        Dim ddr1 As SqlDataReader
        Dim tr1 As SqlTransaction
        Dim ddr2 As MySqlDataReader
        Dim tr2 As MySqlTransaction

        ' When mCandelete is "N" the method returns without any message.
        If mCandelete = "N" Then
            Exit Sub
        End If
        ' A number made only of spaces counts as blank and shows a warning.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' 0 selects OLE DB, 1 SQL Server and 2 MySQL; any other value leaves myConn and myCmd as
        ' they were.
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

        strsql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The existence check runs before the transaction, so a missing document fails with a
            ' notice and nothing is deleted.
            strsql = "Select * From  Presalehead Where Docno=@Docno "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strsql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mySqldr.Close()
                myConn.Close()
                Exit Sub
            End If
            ' The reader must be closed before BeginTransaction, because the connection cannot run
            ' further commands while a reader is open on it.
            mySqldr.Close()
            ' Both deletes and the log entry share this transaction, so they are committed or
            ' rolled back together.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            strsql = "Delete From Presalehead "
            strsql = strsql & "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strsql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            strsql = "Delete From Presaledetail "
            strsql = strsql & "Where Docno=@Docno "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strsql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With


            ' Writes a log entry with action "D" through the same connection, command and
            ' transaction, so the log is rolled back if a later step fails.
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
            ' mChkrundoc is reset to "N" only after a successful commit.
            mChkrundoc = "N"

        Catch ex As Exception
            ' Errors from Rollback are ignored, which covers a failure that happens before
            ' BeginTransaction, when no open transaction exists.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch ex2 As Exception

            End Try
        Finally
            ' Finally also runs after the early Exit Sub for a missing document, so the title
            ' returns to Add mode and the connection is closed on every path.
            Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' "P" asks PrintData to print; the design button passes "D" instead.
    ''' </summary>
    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub


End Class
