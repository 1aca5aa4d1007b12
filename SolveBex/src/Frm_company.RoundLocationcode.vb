' Three routines for the company form each rebuild the shared provider-specific connection and
' command for the database kind in myDatabasetype (0, 1 or 2), open with myStrConn, run one query
' and close. CleckPermission looks up the Permission row for the current user and this form's
' Name, disables saving when Canadd is N and schedules the form to close when Canopen is N.
' SetRoundcode and SetLocationcode refill their combo boxes from the Roundcode and Locationcode
' tables, with a blank first entry left selected. All three share myConn, myCmd and mySqldr, so
' one must finish before another starts; failures are shown in a message box prefixed by
' mErrorMsg.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_company
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' A new command is built on every call, so its parameter list starts empty and the two
    ''' AddWithValue calls below never stack duplicate names. For a myDatabasetype outside 0 to 2
    ''' the previous connection and command objects are kept.
    ''' </summary>
    Private Sub CleckPermission()
        Select Case myDatabasetype
            Case Is = 0 'MS_ACCESS
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case Is = 1 ' MSSQLSERVER
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case Is = 2 ' MY SQL
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim mName As String
        Dim mSqlstr As String = ""

        ' Permissions are keyed by the form's Name, so renaming the form changes which Permission
        ' row applies.
        mName = Me.Name

        Try


            With myConn

                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .open()
            End With

            mSqlstr = "Select * From Permission Where Usercode=@Usercode "
            mSqlstr = mSqlstr & "And Formname=@Formname"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", mName)

                mySqldr = .ExecuteReader
            End With

            ' Only the first returned row is read; if the user has several rows for this form, the
            ' rest are ignored.
            mySqldr.Read()


            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper

                ' The value is upper-cased first, so "n" also restricts; any other value,
                ' including an empty field, leaves the control as it was.
                If mCanadd = "N" Then
                    ToolStripSave.Enabled = False
                End If

                If mCanopen = "N" Then
                    myConn.Close()
                    ' BeginInvoke posts Close to the message loop, so the form closes after the
                    ' current handler returns rather than partway through it.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))

                End If

            End If


            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

    End Sub


    Private Sub SetRoundcode()
        Dim mSqlstr As String = ""


        Select Case myDatabasetype
            Case Is = 0 'MS_ACCESS
                myConn = New OleDb.OleDbConnection

                myCmd = New OleDb.OleDbCommand
            Case Is = 1 ' MSSQLSERVER
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case Is = 2 ' MY SQL
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select


        Select Case myDatabasetype
            Case Is = 0 'MS_ACCESS
                myConn = New OleDb.OleDbConnection
            Case Is = 1 ' MSSQLSERVER
                myConn = New SqlClient.SqlConnection
            Case Is = 2 ' MY SQL
                myConn = New MySqlConnection
        End Select



        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn

                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .open()
            End With


            Me.ComboRoundcode.Items.Clear()

            ' The blank entry sits at index 0, so the selection below picks "no round code";
            ' because of this entry the Count check always passes.
            Me.ComboRoundcode.Items.Add("")

            mSqlstr = "Select * From Roundcode Order by Roundcode "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With


            While mySqldr.Read
                ' Raw field values are added, not strings, so a null Roundcode adds a DBNull
                ' entry.
                Me.ComboRoundcode.Items.Add(mySqldr.Item("Roundcode"))
            End While

            mySqldr.Close()

            If Me.ComboRoundcode.Items.Count > 0 Then
                Me.ComboRoundcode.SelectedIndex = 0
            End If

            myConn.Close()

            ' Exit Sub still runs the Finally block, so the cursor is restored on success as well
            ' as on error.
            Exit Sub

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Private Sub SetLocationcode()
        Dim mSqlstr As String = ""



        Select Case myDatabasetype
            Case Is = 0 'MS_ACCESS
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case Is = 1 ' MSSQLSERVER
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case Is = 2 ' MY SQL
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Select Case myDatabasetype
            Case Is = 0 'MS_ACCESS
                myConn = New OleDb.OleDbConnection
            Case Is = 1 ' MSSQLSERVER
                myConn = New SqlClient.SqlConnection
            Case Is = 2 ' MY SQL
                myConn = New MySqlConnection
        End Select


        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn

                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .open()
            End With

            mSqlstr = "Select * From Locationcode Order by Locationcode "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ' Here the list is cleared only after the query has run, so if opening or querying
            ' fails the previous items stay in the box.
            Me.ComboLocationcode.Items.Clear()

            Me.ComboLocationcode.Items.Add("")

            While mySqldr.Read
                Me.ComboLocationcode.Items.Add(mySqldr.Item("Locationcode"))
            End While

            mySqldr.Close()

            If Me.ComboLocationcode.Items.Count > 0 Then
                Me.ComboLocationcode.SelectedIndex = 0
            End If

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub


End Class
