' Prepares the form's grids and group list from the database. Each SetTemp routine picks OleDb,
' SQL Server or MySQL classes from myDatabasetype (0, 1 or 2) and opens the shared myConn with
' myStrConn. It then fills a new DataSet with a query on a fixed placeholder code rather than a
' real customer, so the grid is bound to the table's columns plus only rows stored under that
' code. The phone, contact and document-link routines then append editable blank rows, more when
' myFormSize is "FHD". All routines reuse the form-level fields myConn, myAdapter, myCmd and
' mySqldr, replacing them with new objects on each call.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Partial Public Class Frm_arcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds the phone grid to an Arphone table and appends blank rows for entry.
    ''' </summary>
    Private Sub SetTempphone()
        Dim xSql As String
        Dim mTableAdapter As DataSet
        Dim I As Integer
        Dim zMaxrow As Integer

        ' mChkLoop stays False until Finally sets it back to True, so anything reading it sees
        ' False for the whole fill, including when an exception stops it.
        mChkLoop = False

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        xSql = ""
        xSql = "Select * From Arphone Where Arcode='BLANK' "
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(xSql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(xSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(xSql, myConn)
            End Select
            mTableAdapter = New DataSet
            ' The DataSet table is named "Arphone" so the next line can fetch it by that name for
            ' binding.
            myAdapter.Fill(mTableAdapter, "Arphone")

            GridControl.DataSource = mTableAdapter.Tables("Arphone")

            ' The normal layout gets 6 blank rows and the "FHD" layout gets 21, so an FHD form
            ' ends with 21 empty phone rows plus any rows already stored under the placeholder
            ' code.
            zMaxrow = 6
            If myFormSize = "FHD" Then zMaxrow = 21
            For I = 1 To zMaxrow
                ' AddNewRow focuses the row it adds, so the following SetFocusedRowCellValue calls
                ' write into that row; each cell gets an empty string instead of staying null.
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Arphonetype"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Arphoneno"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Arphoneext"), "")
            Next
            ' The loop leaves focus on the last added row; MoveFirst puts the user back at the
            ' top.
            GridView.MoveFirst()
            myConn.Close()
        Catch ex As Exception
            ' The error text is prefixed with mErrorMsg, and the grid keeps any rows added before
            ' the failure.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True

            ' Close on an already closed ADO.NET connection does nothing, so the connection ends
            ' closed on both the success and the error path.
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as SetTempphone, but for the contact grid and the Arcontact table, with six text
    ''' columns per row.
    ''' </summary>
    Private Sub SetTempcontact()
        Dim xSql As String
        Dim mTableAdapter As DataSet
        Dim I As Integer
        Dim zMaxrow As Integer

        mChkLoop = False

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        xSql = ""
        xSql = "Select * From Arcontact Where Arcode='BLANK' "
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(xSql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(xSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(xSql, myConn)
            End Select
            mTableAdapter = New DataSet
            myAdapter.Fill(mTableAdapter, "Arcontact")

            GridControlContact.DataSource = mTableAdapter.Tables("Arcontact")


            ' 24 blank rows normally and 39 for "FHD", sized to the contact grid's visible height
            ' in each layout.
            zMaxrow = 24
            If myFormSize = "FHD" Then zMaxrow = 39
            For I = 1 To zMaxrow
                GridViewContact.AddNewRow()
                GridViewContact.SetFocusedRowCellValue(GridViewContact.Columns("Arcontacttitle"), "")
                GridViewContact.SetFocusedRowCellValue(GridViewContact.Columns("Arcontactname"), "")
                GridViewContact.SetFocusedRowCellValue(GridViewContact.Columns("Arcontactposition"), "")
                GridViewContact.SetFocusedRowCellValue(GridViewContact.Columns("Arcontactbirthday"), "")
                GridViewContact.SetFocusedRowCellValue(GridViewContact.Columns("Arcontacttel"), "")
                GridViewContact.SetFocusedRowCellValue(GridViewContact.Columns("Arcontactmail"), "")
            Next
            GridViewContact.MoveFirst()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True

            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Same steps for the document-link grid, but each blank row is numbered and dated.
    ''' </summary>
    Private Sub SetTempdoclink()
        Dim xSql As String
        Dim mTableAdapter As DataSet
        Dim I As Integer
        Dim zMaxrow As Integer

        mChkLoop = False

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        xSql = ""
        xSql = "Select * From Ardoclink Where Arcode='BLANK' "
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(xSql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(xSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(xSql, myConn)
            End Select
            mTableAdapter = New DataSet
            myAdapter.Fill(mTableAdapter, "Ardoclink")

            GridControlArdoclink.DataSource = mTableAdapter.Tables("Ardoclink")


            ' 22 blank rows normally and 37 for "FHD".
            zMaxrow = 22
            If myFormSize = "FHD" Then zMaxrow = 37
            For I = 1 To zMaxrow
                GridViewArdoclink.AddNewRow()
                ' The item number is the loop counter, so the rows are numbered 1 to 22 (or 37);
                ' the third row gets item 3 and each row gets the current date and time.
                GridViewArdoclink.SetFocusedRowCellValue(GridViewArdoclink.Columns("Ardoclinkitem"), I)
                GridViewArdoclink.SetFocusedRowCellValue(GridViewArdoclink.Columns("Ardoclinkday"), Date.Now)
                GridViewArdoclink.SetFocusedRowCellValue(GridViewArdoclink.Columns("Ardoclinkdes"), "")
                GridViewArdoclink.SetFocusedRowCellValue(GridViewArdoclink.Columns("Ardoclinkpath"), "")
            Next
            GridViewArdoclink.MoveFirst()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True

            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Binds the lookup grid to Arcode rows matching a placeholder code. Unlike the other SetTemp
    ''' routines, it adds no blank rows and does not change mChkLoop.
    ''' </summary>
    Private Sub SetTempSeek()


        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Dim mTableAdapter As DataSet
        Dim xSql As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The placeholder literal is joined into the query text, so the grid receives only
            ' rows whose Arcode equals it.
            xSql = "Select * from Arcode Where Arcode = '" & "XXXXBLANKXXXX" & "' "


            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(xSql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(xSql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(xSql, myConn)
            End Select
            mTableAdapter = New DataSet
            myAdapter.Fill(mTableAdapter, "Arcode")

            GridControlSeekarcode.DataSource = mTableAdapter.Tables("Arcode")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the group combo from the database on demand.
    ''' </summary>
    Private Sub BtnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRefresh.Click
        Call SetArgroupcode()
    End Sub

    ''' <summary>
    ''' Fills ComboArgroupcode with every Argroupcode row, read in code order through a data reader.
    ''' </summary>
    Private Sub SetArgroupcode()
        Dim xSql As String = ""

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

        ' The connection made here replaces the one created just above, so this second object is
        ' the one opened and attached to myCmd.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        Try

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            xSql = "Select * From Argroupcode Order by Argroupcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = xSql
                ' The command must be attached to the open connection before ExecuteReader, which
                ' needs an open connection.
                .Connection = myConn
                ' The reader keeps the connection busy until it is closed, which is why mySqldr is
                ' closed before myConn.
                mySqldr = .ExecuteReader
            End With

            With ComboArgroupcode
                .Items.Clear()
            End With

            Do While mySqldr.Read
                ' Each entry shows the code and its description joined by " = ", so code A01 with
                ' description Retail appears as "A01 = Retail".
                ComboArgroupcode.Items.Add(mySqldr.Item("Argroupcode") & " = " & mySqldr.Item("Argroupdes"))
            Loop
            mySqldr.Close()
            myConn.Close()

            ' Because the query orders by Argroupcode, index 0 is the lowest code. An empty table
            ' leaves the combo cleared with nothing selected.
            If ComboArgroupcode.Items.Count > 0 Then
                ComboArgroupcode.SelectedIndex = 0

            End If

        Catch ex As Exception
            ' On error the connection is closed here, because the Finally block only restores the
            ' cursor.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            ' The wait cursor is reset in Finally so it never stays on after a failed query.
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Closes the form from the toolbar Exit item.
    ''' </summary>
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()

    End Sub

End Class
