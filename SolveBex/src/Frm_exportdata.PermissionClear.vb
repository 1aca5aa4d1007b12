' Reads the current user's permission flags for this form from whichever database type is
' configured, and resets the form's input state. CleckPermission stores the upper-cased flags in
' shared fields. It disables saving when neither adding nor editing is allowed, and queues the
' form to close when opening is denied. The clear button routes to ClearText, which returns the
' form to add mode and re-checks all three check boxes.
Partial Public Class Frm_exportdata
    Inherits System.Windows.Forms.Form

#Region "Declarations"
#End Region

    Private Sub CleckPermission()
        'Check Permission
        Select Case myDatabasetype
            ' Connection and command come from the same provider, so the command can be bound to
            ' this connection further down.
            Case DatabaseType.Access
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case DatabaseType.SQLServer
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case DatabaseType.MySql
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim myQuery As String = ""
        Dim mFormname As String = ""
        mFormname = Me.Name
        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myQuery = "Select * From Permission Where Usercode=@Usercode "
            myQuery += "And Formname=@Formname"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myQuery
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Usercode", "" & myUserCode)
                .Parameters.AddWithValue("@Formname", "" & mFormname)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is used; when no row matches, the existing flag values
            ' are left as they were.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Flags were upper-cased above, so a stored "n" also counts as denied.
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                ' Close is queued through BeginInvoke rather than called directly, so this method
                ' still runs through to closing the connection.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()

        Catch ex As Exception

            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()

        End Try
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        ChbAp.Checked = True
        ChbAr.Checked = True
        ChbSt.Checked = True
        SetTemp()
        Showtab()
        mCheckselection = False
        ProgressBar.Minimum = 0
    End Sub

End Class
