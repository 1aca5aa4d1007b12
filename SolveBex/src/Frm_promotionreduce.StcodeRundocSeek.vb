' Loads stock, promotion and document-number data from the database into the promotion-reduction
' form's grids and text boxes. Each routine picks an OleDb, SQL Server or MySQL connection from
' myDatabasetype, opens it with myStrConn, runs one parameterized query and closes it. The
' routines share the form-level myConn, myCmd, myAdapter and mySqldr fields. Editing the Procode
' cell triggers a stock or group lookup chosen by ComboProtype, and the shared mChkLoop flag stops
' the grid writes made during that lookup from starting another one. Rundoc proposes the next
' promotion code, and SeekDataFHD with the seek-grid click lets the user find and load an existing
' promotion.
Imports System.Data.OleDb

Partial Public Class Frm_promotionreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up SeekCode in Stcodemain and, on a match, writes Stcode and Stdes into the focused
    ''' row's Procode and Prodes cells. If CheckDup returns True for the code in the Procode column,
    ''' both cells are blanked instead. When nothing matches, the cells keep what the user typed.
    ''' </summary>
    Private Sub ShowStcode(ByVal SeekCode As String)
        Dim SqlSelect As String = ""
        ' Cleared first because the SetFocusedRowCellValue calls below raise CellValueChanged
        ' again; with the flag off, that handler skips the lookup instead of re-entering it. It is
        ' set back to True after the connection is closed, whether or not the lookup failed.
        mChkLoop = False
        If myDatabasetype = E_Database.Access Then
            myConn = New OleDbConnection
            myCmd = New OleDbCommand

        ElseIf myDatabasetype = E_Database.SQLserver Then
            myConn = New SqlClient.SqlConnection
            myCmd = New SqlClient.SqlCommand

        ElseIf myDatabasetype = E_Database.MySQL Then
            myConn = New MySql.Data.MySqlClient.MySqlConnection
            myCmd = New MySql.Data.MySqlClient.MySqlCommand

        End If

        If myDatabasetype = E_Database.Access Then
            myConn = New OleDbConnection
        ElseIf myDatabasetype = E_Database.SQLserver Then
            myConn = New SqlClient.SqlConnection
        ElseIf myDatabasetype = E_Database.MySQL Then
            myConn = New MySql.Data.MySqlClient.MySqlConnection
        End If

        Dim mOdr As OleDbDataReader
        Dim mSdr As SqlClient.SqlDataReader
        Dim mMdr As MySql.Data.MySqlClient.MySqlDataReader
        Dim Ex As Exception
        Dim i As Integer
        Try
            ' ADO.NET refuses to change ConnectionString on an open connection, so any open
            ' connection is closed before the string is assigned.
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            ' OleDb binds parameters by position rather than by name, so with this single
            ' parameter the same text works for all three providers.
            SqlSelect = "Select * From Stcodemain where Stcode = @Stcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SqlSelect
                .Connection = myConn
                .Parameters.AddWithValue("@Stcode", SeekCode)
                mySqldr = .ExecuteReader
            End With
            ' Read is called once and only the first matching row is used; the Item reads below
            ' depend on Read having moved onto that row.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' A code already present in the grid's Procode column is rejected by clearing the
                ' row, so the same product is not entered twice.
                If CheckDup(SeekCode, "Procode", GridView) = True Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Procode"), "")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Prodes"), "")
                Else
                    GridView.SetFocusedRowCellValue(GridView.Columns("Procode"), mySqldr.Item("Stcode"))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Prodes"), mySqldr.Item("Stdes"))
                End If
            End If
            mySqldr.Close()
            myConn.Close()
            mChkLoop = True
            Exit Sub
        Catch Ex
            MessageBox.Show(mErrorMsg & Ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            mChkLoop = True
        End Try
    End Sub

    ''' <summary>
    ''' Acts only while mChkLoop is True and only for the Procode column, and skips the value "-"
    ''' (after trimming). ComboProtype indices 1 and 5 look the key up as a group code; 2 and 6 look
    ''' it up as a stock code; any other index does nothing. Example: at index 6, typing a code runs
    ''' ShowStcode, whose own cell writes come back here with mChkLoop False and are ignored.
    ''' </summary>
    Private Sub GridView_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView.CellValueChanged
        Dim sKey As String
        If mChkLoop = True Then
            If e.Column.Name = "Procode" Then
                sKey = e.Value
                If Trim(sKey) <> "-" Then
                    If ComboProtype.SelectedIndex = 1 Or ComboProtype.SelectedIndex = 5 Then
                        ShowStgroupcode(sKey)
                    ElseIf ComboProtype.SelectedIndex = 2 Or ComboProtype.SelectedIndex = 6 Then
                        ShowStcode(sKey)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binds GridControl to the Proreduce rows of the promotion in TxtPromotioncode, then appends
    ''' one default row. That row has Procode "ALL", an empty Prodes, Procalc and Proreduceby "1",
    ''' and Provalue and Proreduce 0.0.
    ''' </summary>
    Private Sub SetTempByType()
        If myDatabasetype = E_Database.Access Then
            myConn = New OleDbConnection
        ElseIf myDatabasetype = E_Database.SQLserver Then
            myConn = New SqlClient.SqlConnection
        ElseIf myDatabasetype = E_Database.MySQL Then
            myConn = New MySql.Data.MySqlClient.MySqlConnection
        End If

        Dim Dsa As DataSet
        Dim i As Integer
        Dim SqlSelect As String = ""
        SqlSelect = "Select * From Proreduce Where Promotioncode = @Promotioncode "
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            ' Create Dataset 1 + add table
            If myDatabasetype = E_Database.Access Then
                myAdapter = New OleDbDataAdapter
                myAdapter.SelectCommand = New OleDbCommand(SqlSelect, myConn)
            ElseIf myDatabasetype = E_Database.SQLserver Then
                myAdapter = New SqlClient.SqlDataAdapter
                myAdapter.SelectCommand = New SqlClient.SqlCommand(SqlSelect, myConn)
            ElseIf myDatabasetype = E_Database.MySQL Then
                myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(SqlSelect, myConn)
            End If
            ' If TxtPromotioncode holds a code with no saved rows, the table fills empty and only
            ' the default row is shown.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Promotioncode", TxtPromotioncode.Text)

            Dsa = New DataSet
            Dsa.Clear()
            myAdapter.Fill(Dsa, "Proreduce")
            ' Binding to the DataTable means AddNewRow below adds its row to this same table.
            GridControl.DataSource = Dsa.Tables("Proreduce")
            For i = 1 To 1
                ' AddNewRow focuses the new row, so the following SetFocusedRowCellValue calls
                ' fill it. When reached from ComboProtype at index 0, the CellValueChanged handler
                ' matches neither index branch, so writing "ALL" starts no lookup.
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Procode"), "ALL")
                GridView.SetFocusedRowCellValue(GridView.Columns("Prodes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Procalc"), "1")
                GridView.SetFocusedRowCellValue(GridView.Columns("Provalue"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Proreduceby"), "1")
                GridView.SetFocusedRowCellValue(GridView.Columns("Proreduce"), 0.0)
            Next
            ' Moves focus back to the first row after the appended row took it.
            GridView.MoveFirst()

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Closing an already closed ADO.NET connection is allowed, so this runs safely after
            ' the Close inside the Try.
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Switches the form caption to Add mode through SetMode and records in mChkrundoc that the
    ''' code was generated, before Rundoc fills it.
    ''' </summary>
    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Rundoc()
    End Sub

    ''' <summary>
    ''' Does nothing when myRunDoc is "N", which leaves the code for manual entry. Otherwise it
    ''' reads the Docno row for myBranchNo and builds the code from the Procoderef prefix and the
    ''' Procoderun counter plus one, formatted by RunDigit. This routine only reads the counter and
    ''' writes nothing back to Docno.
    ''' </summary>
    Private Sub Rundoc()
        If myRunDoc = "N" Then
        Else
            If myDatabasetype = E_Database.Access Then
                myConn = New OleDbConnection
                myCmd = New OleDbCommand

            ElseIf myDatabasetype = E_Database.SQLserver Then
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand

            ElseIf myDatabasetype = E_Database.MySQL Then
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand

            End If
            Dim Odr As OleDbDataReader
            Dim Sdr As SqlClient.SqlDataReader
            Dim Mdr As MySql.Data.MySqlClient.MySqlDataReader
            Dim Ex As Exception
            Dim SqlSelect As String = ""
            Dim i As Integer
            Try
                If myConn.State = ConnectionState.Open Then myConn.Close()
                myConn.ConnectionString = myStrConn
                myConn.Open()

                SqlSelect = "Select * From Docno Where BranchNo = @BranchNo"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = SqlSelect
                    .Connection = myConn
                    .Parameters.AddWithValue("@BranchNo", myBranchNo)
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If myWorkBranch = "Y" Then
                        ' With branch numbering on, the branch and a hyphen sit between the prefix
                        ' and the number. Example: prefix "PR", branch "01", counter 41 gives
                        ' "PR01-" followed by RunDigit(42).
                        TxtPromotioncode.Text = Trim(mySqldr.Item("Procoderef")) & Trim(myBranchNo) & "-" & RunDigit(CInt(mySqldr.Item("Procoderun") + 1))
                    Else
                        TxtPromotioncode.Text = Trim(mySqldr.Item("Procoderef")) & RunDigit(CInt(mySqldr.Item("Procoderun") + 1))
                    End If
                End If
                mySqldr.Close()
                myConn.Close()
            Catch Ex
                MessageBox.Show(mErrorMsg & Ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                myConn.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Ignored while mChkLoop is False, so selection changes during a lookup do not reload the
    ''' grid. Index 0 reloads saved rows with the default "ALL" row, indices 1 to 3 call SetTemp,
    ''' and any higher index leaves the grid unchanged.
    ''' </summary>
    Private Sub ComboProtype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboProtype.SelectedIndexChanged
        If mChkLoop = False Then Exit Sub
        If ComboProtype.SelectedIndex = 0 Then
            SetTempByType()
        ElseIf ComboProtype.SelectedIndex = 1 Then
            SetTemp()
        ElseIf ComboProtype.SelectedIndex = 2 Then
            SetTemp()
        ElseIf ComboProtype.SelectedIndex = 3 Then
            SetTemp()
        End If

    End Sub

    Private Sub BtnSeekpromotioncode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekpromotioncode.Click
        SeekDataFHD()
    End Sub

    ''' <summary>
    ''' Finds promotions whose code or description contains the text in TxtSeekpromotioncode, sorts
    ''' them by code and binds them to the seek grid. With empty search text both patterns become
    ''' "%%", which matches every non-null code and description. The wait cursor is restored in
    ''' Finally, even when the query fails.
    ''' </summary>
    Private Sub SeekDataFHD()
        Cursor.Current = Cursors.WaitCursor
        If myDatabasetype = E_Database.Access Then
            myConn = New OleDbConnection
            myCmd = New OleDbCommand

        ElseIf myDatabasetype = E_Database.SQLserver Then
            myConn = New SqlClient.SqlConnection
            myCmd = New SqlClient.SqlCommand

        ElseIf myDatabasetype = E_Database.MySQL Then
            myConn = New MySql.Data.MySqlClient.MySqlConnection
            myCmd = New MySql.Data.MySqlClient.MySqlCommand

        End If

        Dim Dsa As DataSet
        Dim SqlSelect As String = ""
        Dim Odr As OleDbDataReader
        Dim Sdr As SqlClient.SqlDataReader
        Dim Mdr As MySql.Data.MySqlClient.MySqlDataReader
        Dim Ex As Exception
        Dim i As Integer
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            SqlSelect = "Select * From Promotionhead Where Promotioncode Like @Seekcode " & _
                        "or Promotiondes Like @Seekdes"
            SqlSelect = SqlSelect & " Order by Promotioncode "
            If myDatabasetype = E_Database.Access Then
                myAdapter = New OleDbDataAdapter
                myAdapter.SelectCommand = New OleDbCommand(SqlSelect, myConn)
            ElseIf myDatabasetype = E_Database.SQLserver Then
                myAdapter = New SqlClient.SqlDataAdapter
                myAdapter.SelectCommand = New SqlClient.SqlCommand(SqlSelect, myConn)
            ElseIf myDatabasetype = E_Database.MySQL Then
                myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(SqlSelect, myConn)
            End If
            ' Parameters are added in the order they appear in the SQL, which OleDb's positional
            ' binding needs. The same search text is used for both the code and the description
            ' pattern.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seekcode", "%" & TxtSeekpromotioncode.Text & "%")
            myAdapter.SelectCommand.Parameters.AddWithValue("@Seekdes", "%" & TxtSeekpromotioncode.Text & "%")
            Dsa = New DataSet
            myAdapter.Fill(Dsa, "Promotionhead")
            GridControlSeekpromotioncode.DataSource = Dsa.Tables("Promotionhead")
            myConn.Close()
        Catch Ex
            MessageBox.Show(mErrorMsg & Ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' The RowCount check keeps an empty result grid from being read. A click otherwise loads the
    ''' promotion whose code is in the focused row.
    ''' </summary>
    Private Sub GridViewSeekpromotioncode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridViewSeekpromotioncode.Click
        If GridViewSeekpromotioncode.RowCount > 0 Then
            ShowPromotioncode(GridViewSeekpromotioncode.GetFocusedRowCellValue("Promotioncode"))
        End If
    End Sub

    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        ' Clears only the search text; the seek grid keeps its rows until the next search.
        TxtSeekpromotioncode.Text = ""
    End Sub


End Class
