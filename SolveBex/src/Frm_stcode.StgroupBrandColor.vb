' Fills the stock-code form's lookup lists for stock group, location, brand and color, and binds
' the seek grid to an empty Stcodemain result. Every loader picks OleDb, SQL Server or MySQL
' objects by myDatabasetype and stores them in the shared myConn, myCmd, myAdapter and mySqldr
' fields. It then opens with myStrConn, reads the rows into "code = description" combo items,
' closes the connection and selects the first item. GetStgroupcode and GetBrandcode split the code
' back out of that combo text. The Refresh buttons only rerun the matching loader, and any error
' is shown as a warning prefixed with mErrorMsg.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class Frm_stcode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queries Stcodemain for one fixed literal code, so the grid gets the table's columns and,
    ''' unless a row carries that exact code, no rows.
    ''' </summary>
    Private Sub SetTempSeek()
        Select Case myDatabasetype
            Case 0 : myConn = New OleDb.OleDbConnection
            Case 1 : myConn = New SqlConnection
            Case 2 : myConn = New MySqlConnection
        End Select

        Dim SqlComm As String = ""
        Try
            With myConn
                ' ConnectionString can only be set on a closed connection, so an open one is
                ' closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The value is a constant written into the SQL text, so there is no user input in this
            ' query.
            SqlComm = "Select * from Stcodemain Where Stcode = '" & "XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0 : myAdapter = New OleDbDataAdapter With {.SelectCommand = New OleDbCommand(SqlComm, myConn)}
                Case 1 : myAdapter = New SqlDataAdapter With {.SelectCommand = New SqlCommand(SqlComm, myConn)}
                Case 2 : myAdapter = New MySqlDataAdapter With {.SelectCommand = New MySqlCommand(SqlComm, myConn)}
            End Select

            Dim myDataSet As New DataSet()
            ' Fill opens and closes the connection as needed, and the result is stored as the
            ' "Stcodemain" table read back on the next line.
            myAdapter.Fill(myDataSet, "Stcodemain")
            GridControlSeekstcode.DataSource = myDataSet.Tables("Stcodemain")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Finally runs after both the success and error paths. Calling Close again on an
            ' ADO.NET connection that is already closed does nothing.
            myConn.Close()
        End Try
    End Sub
    Private Sub BtnRefreshstgroup_Click(sender As Object, e As EventArgs) Handles BtnRefreshstgroup.Click
        SetStgroupcode()
    End Sub
    Private Sub SetStgroupcode()
        Dim sSql As String = ""
        Select Case myDatabasetype
            ' This block makes the provider-specific command. The connection it makes is replaced
            ' by the next block, so only this command is kept, and it is tied to that new
            ' connection further down.
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySqlClient.MySqlConnection : myCmd = New MySqlClient.MySqlCommand
        End Select


        Select Case myDatabasetype
            Case 0 : myConn = New System.Data.OleDb.OleDbConnection
            Case 1 : myConn = New System.Data.SqlClient.SqlConnection
            Case 2 : myConn = New MySqlClient.MySqlConnection
        End Select

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            sSql = "Select * From Stgroupcode Order by Stgroupcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSql
                .Connection = myConn
                ' The reader is kept in the shared mySqldr field. It must be closed before another
                ' loader reuses the field or the connection.
                mySqldr = .ExecuteReader
            End With
            ComboStgroupcode.Items.Clear()
            While mySqldr.Read
                ' Each item is stored as code, space, "=", space, description. GetStgroupcode
                ' depends on this layout to pull the code back out.
                ComboStgroupcode.Items.Add(mySqldr.Item("Stgroupcode") & " = " & mySqldr.Item("Stgroupdes"))
            End While
            mySqldr.Close()
            myConn.Close()
            ' Selecting the first item gives the combo text that GetStgroupcode parses. When the
            ' table is empty, the text stays as it was.
            If ComboStgroupcode.Items.Count > 0 Then
                ComboStgroupcode.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Closes the connection so a failure during the read does not leave it open. Finally
            ' only restores the cursor.
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    Public Function GetStgroupcode() As String
        Dim i As Integer = 0
        GetStgroupcode = ""
        ' Scans from the second-to-last character down to the first, and every "=" found
        ' overwrites the result. The leftmost "=" therefore wins, and the text before it, minus
        ' the space, is returned. Example: "A01 = Bags" has "=" at position 5, and Mid(text, 1, 3)
        ' gives "A01". Empty text or text with no "=" returns "".
        For i = ComboStgroupcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboStgroupcode.Text, i, 1) = "=" Then
                GetStgroupcode = Mid(ComboStgroupcode.Text, 1, i - 2)
            End If
        Next
    End Function
    Private Sub BtnRefreshLocation_Click(sender As Object, e As EventArgs) Handles BtnRefreshLocation.Click
        SetLocationcode()
    End Sub
    Private Sub SetLocationcode()
        ' In edition "E" nothing is loaded, and ComboLocationmain keeps whatever items it already
        ' has.
        If myEdition = "E" Then
        Else
            Dim sSql As String = ""
            ' The same two-step setup as in SetStgroupcode: the command is made here, and its
            ' connection is replaced just below.
            Select Case myDatabasetype
                Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
                Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
                Case 2 : myConn = New MySqlClient.MySqlConnection : myCmd = New MySqlClient.MySqlCommand
            End Select

            Select Case myDatabasetype
                Case 0 : myConn = New System.Data.OleDb.OleDbConnection
                Case 1 : myConn = New System.Data.SqlClient.SqlConnection
                Case 2 : myConn = New MySqlClient.MySqlConnection
            End Select

            Try
                Cursor.Current = Cursors.WaitCursor

                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With
                sSql = "Select * From Locationcode Order by Locationcode "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = sSql
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With
                ComboLocationmain.Items.Clear()
                While mySqldr.Read
                    ' Uses the same "code = description" layout as the group list, with the
                    ' Locationcode and Locationdes columns.
                    ComboLocationmain.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
                End While
                mySqldr.Close()
                myConn.Close()
                If ComboLocationmain.Items.Count > 0 Then
                    ComboLocationmain.SelectedIndex = 0
                    ' With branch working set to "Y", the default location is the one matching
                    ' myLocationcode instead of the first row.
                    If myWorkBranch = "Y" Then
                        'Load Default Branchcode when D3=branchcode
                        For i As Integer = 0 To ComboLocationmain.Items.Count - 1
                            ' Each item is selected in turn so GetLocationcode reads the current
                            ' combo text. If nothing matches myLocationcode, the last item is left
                            ' selected.
                            ComboLocationmain.SelectedIndex = i
                            If myLocationcode = GetLocationcode() Then
                                Exit For
                            End If
                        Next
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Closes the connection on failure. The combo may already hold some items read
                ' before the error.
                myConn.Close()
            Finally
                Cursor.Current = Cursors.Default
            End Try
        End If
    End Sub
    Private Sub BtnRefreshBrand_Click(sender As Object, e As EventArgs) Handles BtnRefreshBrand.Click
        SetBrandcode()
    End Sub
    Private Sub SetBrandcode()
        Dim sSql As String = ""
        Select Case myDatabasetype
            ' The same two-step setup: the command is made here and bound further down to the
            ' connection made in the next block.
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySqlClient.MySqlConnection : myCmd = New MySqlClient.MySqlCommand
        End Select

        Select Case myDatabasetype
            Case 0 : myConn = New System.Data.OleDb.OleDbConnection
            Case 1 : myConn = New System.Data.SqlClient.SqlConnection
            Case 2 : myConn = New MySqlClient.MySqlConnection
        End Select

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            sSql = "Select * From Brandcode Order by Brandcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboBrandcode.Items.Clear()
            ' A blank first entry lets the stock item have no brand. Because of it the count check
            ' below is always true, and the default selection is blank.
            ComboBrandcode.Items.Add("")
            While mySqldr.Read
                ComboBrandcode.Items.Add(mySqldr.Item("Brandcode") & " = " & mySqldr.Item("Branddes"))
            End While
            mySqldr.Close()
            myConn.Close()
            If ComboBrandcode.Items.Count > 0 Then
                ' With the blank entry selected, GetBrandcode finds no "=" and returns "".
                ComboBrandcode.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    Public Function GetBrandcode() As String
        Dim i As Integer = 0
        GetBrandcode = ""
        ' Works like GetStgroupcode: the leftmost "=" decides the code. Example: "NK = Nike" has
        ' "=" at position 4, and Mid(text, 1, 2) gives "NK".
        For i = ComboBrandcode.Text.Length - 1 To 1 Step -1
            If Mid(ComboBrandcode.Text, i, 1) = "=" Then
                GetBrandcode = Mid(ComboBrandcode.Text, 1, i - 2)
            End If
        Next
    End Function
    Private Sub BtnRefreshColor_Click(sender As Object, e As EventArgs) Handles BtnRefreshColor.Click
        SetColorcode()
    End Sub
    Private Sub SetColorcode()
        Dim sSql As String = ""
        Select Case myDatabasetype
            ' The same setup as the other loaders: the command is made here and is later bound to
            ' the connection made in the next block.
            Case 0 : myConn = New OleDb.OleDbConnection : myCmd = New OleDb.OleDbCommand
            Case 1 : myConn = New SqlClient.SqlConnection : myCmd = New SqlClient.SqlCommand
            Case 2 : myConn = New MySqlClient.MySqlConnection : myCmd = New MySqlClient.MySqlCommand
        End Select

        Select Case myDatabasetype
            Case 0 : myConn = New System.Data.OleDb.OleDbConnection
            Case 1 : myConn = New System.Data.SqlClient.SqlConnection
            Case 2 : myConn = New MySqlClient.MySqlConnection
        End Select

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            sSql = "Select * From Colorcode Order by Colorcode "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ComboColorcode.Items.Clear()
            ' As with brands, a blank first entry allows no color and is the default selection
            ' after loading.
            ComboColorcode.Items.Add("")
            While mySqldr.Read
                ' Uses the same "code = description" layout, so the code can be split at the first
                ' "=" like the other lists.
                ComboColorcode.Items.Add(mySqldr.Item("Colorcode") & " = " & mySqldr.Item("Colordes"))
            End While
            mySqldr.Close()
            myConn.Close()
            If ComboColorcode.Items.Count > 0 Then
                ComboColorcode.SelectedIndex = 0
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Closes the connection after a failed read. Finally then restores the normal cursor.
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
End Class
