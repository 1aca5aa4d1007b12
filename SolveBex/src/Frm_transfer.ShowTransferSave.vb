' Loads a transfer document into the form and saves it, with the form's Add or Edit mode kept in
' its title text through SetMode and read back through ChkMode. ShowTransfer picks the data
' provider from myDatabasetype and opens myConn. It then reads the Transferhead row for a document
' number into the header fields and binds that document's Transferdetail rows to the grid. A found
' header switches the form to Edit mode, and the save button later uses that mode to choose
' between AddData and EditData. mChkLoop is cleared while a load runs and is set again only when
' the load ends without an exception.
Partial Public Class Frm_transfer
    Inherits System.Windows.Forms.Form

    Private Sub ShowTransfer(ByVal SeekDoc As String)
        If SeekDoc.Length = 0 Then Exit Sub
        mChkLoop = False
        Dim mData As DataSet = Nothing
        Dim mSql As String
        Dim mParam As String = "@Docno"
        Dim mDt As OleDb.OleDbDataReader
        Dim mDt1 As SqlClient.SqlDataReader
        Dim mDt2 As MySql.Data.MySqlClient.MySqlDataReader
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection()
                myCmd = New OleDb.OleDbCommand()
                ' OleDb binds parameters by position, so the SQL uses ? while the value is still
                ' added under the name @Docno.
                mParam = "?"
            Case 1
                myConn = New SqlClient.SqlConnection()
                myCmd = New SqlClient.SqlCommand()
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection()
                myCmd = New MySql.Data.MySqlClient.MySqlCommand()
        End Select
        mSql = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From Transferhead Where Docno=" & mParam & " "
            With myCmd

                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.AddWithValue("@Docno", SeekDoc)
                mySqldr = .ExecuteReader
            End With
            ' Read is called once: HasRows tells whether any header matched, and the Item reads
            ' take the first matching row.
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                Me.Text = SetMode(mFormtext, "Edit")
                TxtDocno.Text = mySqldr.Item("Docno")
                TxtDays.DateTime = mySqldr.Item("Days")
                TxtTimes.Text = mySqldr.Item("Times")
                TxtRefdoc.Text = mySqldr.Item("Refdoc")
                TxtPersoncode.Text = mySqldr.Item("Personcode")
                TxtPersonname.Text = mySqldr.Item("Personname")
                TxtComments.Text = mySqldr.Item("Comments")

                ' The reader is closed first so the detail query can run on the same open
                ' connection.
                mySqldr.Close()

                mSql = "Select * From Transferdetail Where Docno=" & mParam & " "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter()
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter()
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter()
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                mData = New DataSet
                myAdapter.Fill(mData, "Transferdetail")
                GridControl.DataSource = mData.Tables("Transferdetail")

            ElseIf ChkMode(Me.Text) = "E" Then
                ' A typed number with no header is a new transfer: as on Clear, Add mode and
                ' blank lines, but the number and header fields stay.
                mySqldr.Close()
                myConn.Close()
                Me.Text = SetMode(mFormtext, "Add")
                SetTemp()
            End If
            ' If no header matched and the form was not in Edit mode, neither branch runs, and the
            ' header fields and grid keep what they showed before.
            mySqldr.Close()
            myConn.Close()
            mChkLoop = True
        Catch myErr As Exception
            MessageBox.Show(mErrorMsg & myErr.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Function GetLocation(ByVal mLocation As String)
        Dim i As Integer = 0
        Dim mCol As String = ""
        ' The scan runs right to left from the second-last character, so the leftmost = sets mCol
        ' last. The two characters ending at = are dropped. For example, "Docno = 'X'" has = at 7,
        ' giving the first 5 characters, "Docno". With no = the result is empty.
        For i = mLocation.Length - 1 To 1 Step -1
            If Mid(mLocation, i, 1) = "=" Then
                mCol = Mid(mLocation, 1, i - 2)
            End If
        Next
        Return (mCol)
    End Function
    Private Sub ToolStripSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    Private Sub SaveData()
        ' Saving goes on when the user has either add or edit rights.
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub
        ' If this.text contain Add mode then Add  else Edit
        Select Case ChkMode(Me.Text)
            Case "A"
                AddData()
            Case Else
                EditData()

        End Select
    End Sub

End Class
