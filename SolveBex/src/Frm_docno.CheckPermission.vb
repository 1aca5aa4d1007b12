' Looks up the current user's row for this form in the Permission table and applies it: saving is
' disabled when Canadd is "N", and the form closes when Canopen is "N". A connection and command
' for OleDb, SQL Server or MySQL are chosen by myDatabasetype, opened with myStrConn, and given a
' query keyed by user code and form name. Any error is shown in a message box.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class Frm_docno
    Inherits System.Windows.Forms.Form

    Private Sub CleckPermission()

        ' A myDatabasetype outside 0 to 2 leaves the previous myConn and myCmd objects in place.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim strSql As String
        Dim SqlComm As String = ""
        ' The form's Name is the value matched against Formname.
        strSql = Me.Name

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' OleDb uses positional ? markers, so Usercode must be added before Formname; the
            ' other providers match parameters by name.
            If myDatabasetype = 0 Then
                SqlComm = "Select * From Permission Where Usercode=? "
                SqlComm = SqlComm & "And Formname=?"
            Else
                SqlComm = "Select * From Permission Where Usercode=@Usercode "
                SqlComm = SqlComm & "And Formname=@Formname"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SqlComm
                .Connection = myConn
                Dim prmUser As Object = .CreateParameter()
                prmUser.ParameterName = "@Usercode"
                prmUser.Value = "" & myUserCode
                .Parameters.Add(prmUser)
                Dim prmForm As Object = .CreateParameter()
                prmForm.ParameterName = "@Formname"
                prmForm.Value = "" & strSql
                .Parameters.Add(prmForm)
                mySqldr = .ExecuteReader

            End With
            Call mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper

                If mCanadd = "N" Then ToolStripSave.Enabled = False
                ' BeginInvoke defers Close until the current handler returns to the message loop.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

End Class
