' Sets up the grids and the group list of an Apcode entry form. SetTempcontact, SetTempdoclink and
' SetTempSeek each open a new connection of the kind chosen by myDatabasetype. Each runs a query
' filtered on a literal key and binds the result, so the grid gets the table's columns. The
' contact and document-link routines then append a fixed number of blank rows, more when
' myFormSize is "FHD". mChkLoop is False while these routines and the phone-row buttons edit
' grids, and True once they finish.
Imports System.Drawing.Printing
Partial Public Class Frm_apcode
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Binds GridControlContact to an Apcontact result and appends blank rows with empty text in
    ''' every contact column.
    ''' </summary>
    Private Sub SetTempcontact()
        mChkLoop = False
        ' myDatabasetype 0 selects OleDb, 1 SQL Server and 2 MySQL; any other value leaves myConn
        ' as whatever object it already held.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim myDs As DataSet
        Dim myDa As Integer
        Dim mySql As String = ""
        Dim myCurrow As Integer
        ' Only contacts whose Apcode is the literal BLANK are selected; if none exist, Fill still
        ' yields an empty table carrying the Apcontact columns the grid binds to.
        mySql = "Select * From Apcontact Where Apcode='BLANK' "
        Try
            ' ConnectionString can only be assigned while the connection is closed, so an open
            ' connection is closed first.
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            myDs = New DataSet
            myAdapter.Fill(myDs, "Apcontact")

            GridControlContact.DataSource = myDs.Tables("Apcontact")

            ' The loop runs 1 To myCurrow inclusive, so exactly 24 rows are appended, or 39 on an
            ' "FHD" form.
            myCurrow = 24
            If myFormSize = "FHD" Then
                myCurrow = 39
            End If
            For myDa = 1 To myCurrow
                ' AddNewRow leaves the new row focused, so the SetFocusedRowCellValue calls that
                ' follow write into that row.
                Me.GridViewContact.AddNewRow()
                Me.GridViewContact.SetFocusedRowCellValue(Me.GridViewContact.Columns("Apcontacttitle"), "")
                Me.GridViewContact.SetFocusedRowCellValue(Me.GridViewContact.Columns("Apcontactname"), "")
                Me.GridViewContact.SetFocusedRowCellValue(Me.GridViewContact.Columns("Apcontactposition"), "")
                Me.GridViewContact.SetFocusedRowCellValue(Me.GridViewContact.Columns("Apcontactbirthday"), "")
                Me.GridViewContact.SetFocusedRowCellValue(Me.GridViewContact.Columns("Apcontacttel"), "")
                Me.GridViewContact.SetFocusedRowCellValue(Me.GridViewContact.Columns("Apcontactmail"), "")
            Next
            Me.GridViewContact.MoveFirst()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Finally still runs after Exit Sub, so mChkLoop returns to True and the connection is
            ' closed on failure as well.
            Exit Sub
        Finally
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Works like SetTempcontact for the Apdoclink table and GridControlApdoclink, but numbers its
    ''' blank rows and stamps each with a date.
    ''' </summary>
    Private Sub SetTempdoclink()
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim myDs As DataSet
        Dim myDa As Integer
        Dim mySql As String = ""
        Dim myCurrow As Integer
        mySql = "Select * From Apdoclink Where Apcode='BLANK' "
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)

                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            myDs = New DataSet
            myAdapter.Fill(myDs, "Apdoclink")

            GridControlApdoclink.DataSource = myDs.Tables("Apdoclink")

            ' 22 rows by default and 37 on an "FHD" form, two fewer than the contact grid in each
            ' case.
            myCurrow = 22
            If myFormSize = "FHD" Then
                myCurrow = 37
            End If
            For myDa = 1 To myCurrow
                Me.GridViewApdoclink.AddNewRow()
                ' Items take the loop counter, so the third appended row gets 3. Every row's day
                ' is the current date and time, read separately on each pass.
                Me.GridViewApdoclink.SetFocusedRowCellValue(Me.GridViewApdoclink.Columns("Apdoclinkitem"), myDa)
                Me.GridViewApdoclink.SetFocusedRowCellValue(Me.GridViewApdoclink.Columns("Apdoclinkday"), Now)
                Me.GridViewApdoclink.SetFocusedRowCellValue(Me.GridViewApdoclink.Columns("Apdoclinkdes"), "")
                Me.GridViewApdoclink.SetFocusedRowCellValue(Me.GridViewApdoclink.Columns("Apdoclinkpath"), "")
            Next
            Me.GridViewApdoclink.MoveFirst()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Finally
            mChkLoop = True
            myConn.Close()

        End Try

    End Sub
    ''' <summary>
    ''' Binds GridControlSeekapcode to an Apcode result. It adds no rows and leaves mChkLoop
    ''' untouched.
    ''' </summary>
    Private Sub SetTempSeek()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myDs As DataSet

        Dim mySql As String = ""
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            ' The filter is a fixed literal key, so the grid receives the Apcode columns plus any
            ' rows that carry exactly that code.
            mySql = "Select * from Apcode Where Apcode = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)

                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn)
            End Select
            myDs = New DataSet
            myAdapter.Fill(myDs, "Apcode")

            GridControlSeekapcode.DataSource = myDs.Tables("Apcode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles BtnRefresh.Click
        SetApgroupcode()
    End Sub
    ''' <summary>
    ''' Fills ComboApgroupcode with one "code = description" entry per Apgroupcode row, sorted by
    ''' code, then selects the first entry.
    ''' </summary>
    Private Sub SetApgroupcode()
        Dim mySql As String = ""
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
        ' This replaces the connection made in the block above; only myCmd from that block is used
        ' afterwards.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Try
            Cursor.Current = Cursors.WaitCursor
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            mySql = "Select * From Apgroupcode Order by Apgroupcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                ' The reader is kept in the shared field mySqldr. It is read to the end and closed
                ' before the connection is closed.
                mySqldr = .ExecuteReader
            End With

            ComboApgroupcode.Items.Clear()
            Do While mySqldr.Read
                ' A row with code A1 and description Local becomes the entry "A1 = Local".
                ComboApgroupcode.Items.Add(mySqldr.Item("Apgroupcode") & " = " & mySqldr.Item("Apgroupdes"))
            Loop
            mySqldr.Close()
            myConn.Close()
            ' When the table has no rows, the combo is left empty with no selection.
            If ComboApgroupcode.Items.Count > 0 Then ComboApgroupcode.SelectedIndex = 0

        Catch ex As Exception
            ' The connection is closed here on failure; the success path closes it once the
            ' reader is done.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        Finally
            ' The wait cursor is restored whether the load succeeds or fails.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub ToolStripExit_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Appends one phone row with empty type, number and extension to GridView.
    ''' </summary>
    Private Sub BtnAddItem_Click(sender As System.Object, e As System.EventArgs) Handles BtnAddItem.Click
        mChkLoop = False
        Me.GridView.AddNewRow()
        Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("Apphonetype"), "")
        Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("Apphoneno"), "")
        Me.GridView.SetFocusedRowCellValue(Me.GridView.Columns("Apphoneext"), "")
        ' The second AddNewRow moves focus off the row just filled. DeleteRow then removes the row
        ' now focused, which leaves only the first addition in place.
        Me.GridView.AddNewRow()
        Me.GridView.DeleteRow(Me.GridView.FocusedRowHandle)
        mChkLoop = True

    End Sub

    Private Sub BtnRemoveItem_Click(sender As System.Object, e As System.EventArgs) Handles BtnRemoveItem.Click
        mChkLoop = False
        ' The RowCount check keeps an empty grid from having a delete attempted on it.
        If GridView.RowCount > 0 Then Me.GridView.DeleteRow(Me.GridView.FocusedRowHandle)
        mChkLoop = True

    End Sub

    Private Sub GridView_GotFocus(sender As Object, e As System.EventArgs) Handles GridView.GotFocus
        ' With KeyPreview off, the form no longer receives keystrokes before the grid does while
        ' the grid has focus.
        KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(sender As Object, e As System.EventArgs) Handles GridView.LostFocus
        ' Form-level key previewing resumes once the grid loses focus.
        KeyPreview = True
    End Sub

    Private Sub BtnRundoc_Click(sender As System.Object, e As System.EventArgs) Handles BtnRundoc.Click
        Me.Text = SetMode(mFormtext, "Add")
        ' mChkrundoc is assigned before Rundoc is called, so it already holds "Y" when Rundoc
        ' runs.
        mChkrundoc = "Y"
        Rundoc()
    End Sub


End Class
