' Proposes the next user code on this form and lets the user search existing user codes. Rundoc
' reads the Docno row for the current branch and builds a code from its prefix and its run counter
' plus one. SeekDataFHD matches the search text against three Usercode columns and binds the
' result to the grid, where a click passes the focused Usercode to ShowUsercode. Both methods
' rebuild the shared connection and command fields for the provider chosen by myDatabasetype (0
' OleDb, 1 SqlClient, 2 MySQL), and they close the connection on both the success path and the
' error path.
Partial Public Class Frm_usercode
    Inherits System.Windows.Forms.Form

    Private Sub Rundoc()

        ' When the run flag is "N", the text box keeps its current text and no database call is
        ' made.
        If myRunDoc = "N" Then Exit Sub

        ' Fresh provider objects replace the shared myConn and myCmd fields, which SeekDataFHD
        ' also replaces in the same way.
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

        Dim mySqlx As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb binds "?" placeholders by position, while SqlClient and MySQL bind by name, so
            ' the token is chosen per provider.
            Dim myParamx As String = If(myDatabasetype = 0, "?", "@BranchNo")
            mySqlx = "Select * From Docno Where BranchNo = " & myParamx
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlx
                .Connection = myConn
                .Parameters.AddWithValue(myParamx, myBranchNo)
                mySqldr = .ExecuteReader
            End With
            ' Only the first Docno row for the branch is read; when there are no rows, the text
            ' box is left unchanged.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Example: Usercoderef "U", branch "01" and Usercoderun 41 give "U01-" followed by
                ' RunDigit(42) when the branch flag is "Y", and otherwise "U" followed by
                ' RunDigit(42); the counter itself is not written back here.
                If myWorkBranch = "Y" Then
                    TxtUsercode.Text = Trim(mySqldr.Item("Usercoderef")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Usercoderun") + 1)
                Else
                    TxtUsercode.Text = Trim(mySqldr.Item("Usercoderef")) & RunDigit(mySqldr.Item("Usercoderun") + 1)
                End If
            End If
            mySqldr.Close()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub

    Private Sub BtnSeekUsercode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekUsercode.Click
        SeekDataFHD()
    End Sub

    Private Sub SeekDataFHD()

        Cursor.Current = Cursors.WaitCursor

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

        Dim mySql As String = ""
        Dim myDS As DataSet
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Wrapping the text in % lets it match anywhere in each column, so an empty box
            ' matches every row whose column is not null.
            Dim mySeek As String = "%" & TxtSeekUsercode.Text & "%"
            Dim myParam As String = If(myDatabasetype = 0, "?", "@Seek")

            mySql = "Select * From Usercode Where Usercode Like " & myParam & " or Username Like " & myParam
            mySql = mySql & " or Usertitle Like " & myParam

            mySql = mySql & " Order by Usercode "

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

            ' OleDb's positional "?" needs one value per placeholder, so the same value is added
            ' three times; the named providers reuse a single @Seek for all three occurrences.
            If myDatabasetype = 0 Then
                myAdapter.SelectCommand.Parameters.AddWithValue(myParam, mySeek)
                myAdapter.SelectCommand.Parameters.AddWithValue(myParam, mySeek)
                myAdapter.SelectCommand.Parameters.AddWithValue(myParam, mySeek)
            Else
                myAdapter.SelectCommand.Parameters.AddWithValue(myParam, mySeek)
            End If

            myDS = New DataSet
            ' The result is loaded into a fresh DataSet table named "Usercode", and the grid is
            ' rebound to it, replacing any earlier results.
            myAdapter.Fill(myDS, "Usercode")

            GridControlSeekUsercode.DataSource = myDS.Tables("Usercode")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            ' Runs whether the search succeeded or failed, so the wait cursor is always restored.
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Private Sub GridViewSeekUsercode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridViewSeekUsercode.Click
        ' With an empty grid there is no focused row to read.
        If GridViewSeekUsercode.RowCount > 0 Then
            ShowUsercode(GridViewSeekUsercode.GetFocusedRowCellValue("Usercode"))
        End If
    End Sub

    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        ' Only the search box is cleared; the grid keeps its last results until the next search.
        TxtSeekUsercode.Text = ""
    End Sub
End Class
