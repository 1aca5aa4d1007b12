' Sets up a deposit entry form's grids and proposes its next document number. Each query filters
' on a fixed literal key, so each grid receives the table's column layout along with any rows that
' match that key. SetTempDetail binds the detail grid, seeds it with numbered rows and loads the
' cash set into myDsCash, and SetTempSeek binds the search grid in the same way. Rundoc reads the
' branch's numbering row to build a document number, and the seek and leave handlers load a
' document through ShowApdeposit. Every database method picks its provider classes from
' myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL) and opens and closes the shared myConn itself.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Filtering.Templates
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraCharts

Partial Public Class Frm_apdeposit
    Inherits System.Windows.Forms.Form

    Private Sub SetTempDetail()
        ' mChkLoop stays False while the grid is filled in code, and the Finally block sets it
        ' back to True even when a query fails.
        mChkLoop = False

        ' A myDatabasetype outside 0 to 2 creates no new connection, so myConn keeps whatever
        ' object it already held.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlClient.MySqlConnection
        End Select
        Dim myDs As DataSet
        Dim mySql As String = ""

        mySql = "Select * From Apdepositdetail Where Docno='BLANK' "
        Try
            With myConn
                ' An ADO.NET connection string cannot be changed while the connection is open, so
                ' an open connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySql, myConn)
            End Select

            myDs = New DataSet
            myAdapter.Fill(myDs, "Apdepositdetail")
            GridControl.DataSource = myDs.Tables("Apdepositdetail")

            ' The number of blank rows follows the screen layout: 15 rows by default and 30 rows
            ' for FHD, with Item numbered 1 through mRow.
            Dim mRow As Integer = 15
            If myFormSize = "FHD" Then
                mRow = 30
            End If
            For I = 1 To mRow
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Item"), I)
                GridView.SetFocusedRowCellValue(GridView.Columns("Part"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Deposit"), 0.0)
            Next
            ' Focus returns to the first seeded row so that entry starts at Item 1.
            GridView.MoveFirst()

            '-----SetTempCash---------
            mySql = "Select * From View_cash Where Refdoc='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySql, myConn)
            End Select

            myDsCash = New DataSet
            myDsCash.Clear()
            ' The cash rows go into the form-level myDsCash rather than into a grid, so later code
            ' can use them after this method returns.
            myAdapter.Fill(myDsCash, "View_cash")
            '-----End SetTempCash--------

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
            ' Closing an already closed ADO.NET connection does nothing, so this second Close
            ' after the one in the Try block is harmless.
            myConn.Close()
        End Try
    End Sub

    Private Sub SetTempSeek()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlClient.MySqlConnection
        End Select
        Dim myDs As DataSet
        Dim mySql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mySql = "Select * from Apdeposithead Where Docno = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            myDs = New DataSet
            myAdapter.Fill(myDs, "Apdeposithead")
            GridControlSeekapdeposit.DataSource = myDs.Tables("Apdeposithead")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripExit_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub BtnAddItem_Click(sender As System.Object, e As System.EventArgs) Handles BtnAddItem.Click
        mChkLoop = False
        GridView.MoveLast()
        ' The new row continues the last row's numbering. For example, when the last Item is 15,
        ' the new row gets Item 16.
        Dim mItem As Integer = GridView.GetFocusedRowCellValue("Item")
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Item"), mItem + 1)
        GridView.SetFocusedRowCellValue(GridView.Columns("Part"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Deposit"), 0.0)
        ' Adding a second new row ends editing of the first one. Deleting the newly focused empty
        ' row then leaves only the row built above.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub

    Private Sub BtnRemoveItem_Click(sender As System.Object, e As System.EventArgs) Handles BtnRemoveItem.Click
        mChkLoop = False
        ' Nothing is deleted on an empty grid, and UpdateSummary runs only after a row has
        ' actually been removed.
        If GridView.RowCount > 0 Then
            GridView.DeleteRow(GridView.FocusedRowHandle)
            UpdateSummary()
        End If
        mChkLoop = True
    End Sub

    Private Sub GridView_GotFocus(sender As Object, e As System.EventArgs) Handles GridView.GotFocus
        ' With KeyPreview off, keys typed into grid cells are not handled first by the form's own
        ' key events. Leaving the grid turns it back on.
        Me.KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(sender As Object, e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub

    Private Sub BtnRundoc_Click(sender As System.Object, e As System.EventArgs) Handles BtnRundoc.Click
        ' The title switches to Add mode and mChkrundoc records that the number was requested with
        ' the button.
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Rundoc()
    End Sub

    Private Sub Rundoc()
        ' With myRunDoc set to "N", automatic numbering is off and TxtDocno keeps its current
        ' text.
        If myRunDoc = "N" Then Exit Sub

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        Dim mySql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb binds parameters by position through "?" and ignores the name. This query has
            ' only one parameter, so the single AddWithValue below matches it.
            If myDatabasetype = 0 Then
                mySql = "Select * From Docno Where BranchNo = ?"
            Else
                mySql = "Select * From Docno Where BranchNo = @BranchNo"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Parameters.AddWithValue("@BranchNo", myBranchNo)
                mySqldr = .ExecuteReader
            End With

            ' Only the first row for the branch is used. If no row exists, TxtDocno is left
            ' unchanged.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If myWorkBranch = "Y" Then
                    ' Example: with Apdepositdocref "AD", Apdepositdocrun 41 and branch "01", the
                    ' text is "AD01-" followed by RunDigit(42). Without work branches, it is "AD"
                    ' followed by RunDigit(42).
                    TxtDocno.Text = Trim(mySqldr("Apdepositdocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr("Apdepositdocrun") + 1)
                Else
                    TxtDocno.Text = Trim(mySqldr("Apdepositdocref")) & RunDigit(mySqldr("Apdepositdocrun") + 1)
                End If
            End If

            mySqldr.Close()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnSeek_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeek.Click
        Dim mFrmSeek As New Frm_seekapdeposit
        ' ORG places the dialog at myScreenX, myScreenY and FHD centres it. Any other size keeps
        ' the dialog's default position.
        If myFormSize = "ORG" Then
            mFrmSeek.Location = New System.Drawing.Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            mFrmSeek.StartPosition = FormStartPosition.CenterScreen
        End If
        mFrmSeek.ShowDialog(Me)
        mFrmSeek.Dispose()

        ' The value is read only after the modal dialog has closed. A blank or all-space
        ' myFormParameterStrA loads nothing.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowApdeposit(myFormParameterStrA)
        End If
    End Sub

    Private Sub TxtApcode_Leave(sender As Object, e As System.EventArgs) Handles TxtDocno.Leave
        ' Any non-empty text, spaces included, is passed untrimmed to ShowApdeposit when focus
        ' leaves TxtDocno.
        If TxtDocno.Text.Length > 0 Then
            ShowApdeposit(TxtDocno.Text)
        End If
    End Sub
End Class
