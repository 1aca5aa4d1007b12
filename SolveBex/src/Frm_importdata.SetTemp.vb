' Gives the import screen's grids tables that carry the columns of thirteen source tables. SetTemp
' builds a connection whose provider is picked by myDatabasetype and opens it with myStrConn. For
' each table, in fixed blocks, it runs a select filtered on a placeholder key, fills the result
' into one shared DataSet and binds that table to the matching grid. The connection, the adapter
' and the DataSet are reused across blocks, so each block must set myAdapter before calling Fill.
' A failure is reported in a message box, and the Finally block closes the connection.
Imports MySql.Data.MySqlClient

Partial Public Class Frm_importdata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the shared fields myDatabasetype, myStrConn and mErrorMsg and replaces myConn and
    ''' myAdapter, so those settings must be loaded first; it returns nothing and reports errors
    ''' itself instead of throwing.
    ''' </summary>
    Private Sub SetTemp()
        'ImportData 
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        ' One DataSet holds all thirteen tables, each keyed by its own name, so every grid below
        ' is bound to a table of this same set.
        Dim myDS As DataSet
        Dim mySQL As String = ""
        Try
            With myConn
                ' A fresh connection starts closed, so the check matters only when the object is
                ' reused; an ADO.NET connection string cannot be changed while the connection is
                ' open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            'Main Data
            'Apcode
            myDS = New DataSet
            ' The where clause compares the key column with a fixed literal, so the filled table
            ' gets the source table's columns and only those rows whose key equals that literal;
            ' the grid thus shows the table layout.
            mySQL = "Select * From Apcode Where Apcode='XXXXBLANKXXXX'"
            ' Each block repeats this switch because the adapter and command types must match the
            ' connection type; for example, with myDatabasetype 2 a MySqlDataAdapter with a
            ' MySqlCommand runs over the MySqlConnection.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
            End Select
            ' Fill with a table name creates a DataTable called Apcode inside myDS; because the
            ' connection is already open, Fill leaves it open for the next block instead of
            ' opening and closing it each time.
            myAdapter.Fill(myDS, "Apcode")
            ' Binding to the named table rather than the whole DataSet lets each grid show just
            ' its own table.
            GridControlApcode.DataSource = myDS.Tables("Apcode")

            'Apcontact
            mySQL = "Select * From Apcontact Where Apcode='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
            End Select
            myAdapter.Fill(myDS, "Apcontact")
            GridControlApcontact.DataSource = myDS.Tables("Apcontact")

            'Apgroupcode
            mySQL = "Select * From Apgroupcode Where Apgroupcode='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
            End Select
            myAdapter.Fill(myDS, "Apgroupcode")
            GridControlApgroupcode.DataSource = myDS.Tables("Apgroupcode")

            'Apphone
            mySQL = "Select * From Apphone Where Apcode='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
            End Select
            myAdapter.Fill(myDS, "Apphone")
            GridControlApphone.DataSource = myDS.Tables("Apphone")
            'Main Data

            'Arcode
            mySQL = "Select * From Arcode Where Arcode='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
            End Select
            myAdapter.Fill(myDS, "Arcode")
            GridControlArcode.DataSource = myDS.Tables("Arcode")

            'Arcontact
            mySQL = "Select * From Arcontact Where Arcode='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
            End Select
            myAdapter.Fill(myDS, "Arcontact")
            GridControlArcontact.DataSource = myDS.Tables("Arcontact")

            'Argroupcode
            mySQL = "Select * From Argroupcode Where Argroupcode='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
            End Select
            myAdapter.Fill(myDS, "Argroupcode")
            GridControlArgroupcode.DataSource = myDS.Tables("Argroupcode")

            'Armember
            mySQL = "Select * From Armember Where Arcode='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
            End Select
            myAdapter.Fill(myDS, "Armember")
            GridControlArmember.DataSource = myDS.Tables("Armember")

            'Arphone
            mySQL = "Select * From Arphone Where Arcode='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
            End Select
            myAdapter.Fill(myDS, "Arphone")
            GridControlArphone.DataSource = myDS.Tables("Arphone")
            'Main Data

            'Stcodemain
            mySQL = "Select * From Stcodemain Where Stcode='XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
            End Select
            myAdapter.Fill(myDS, "Stcodemain")
            GridControlStcodemain.DataSource = myDS.Tables("Stcodemain")

            'Stcodecount 
            mySQL = "Select * From Stcodecount Where Stcode='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
            End Select
            myAdapter.Fill(myDS, "Stcodecount")
            GridControlStcodecount.DataSource = myDS.Tables("Stcodecount")

            'Stgroupcode
            mySQL = "Select * From Stgroupcode Where Stgroupcode='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
            End Select
            myAdapter.Fill(myDS, "Stgroupcode")
            GridControlStgroupcode.DataSource = myDS.Tables("Stgroupcode")

            'Locationcode
            mySQL = "Select * From Locationcode Where Locationcode='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySQL, myConn)
            End Select
            myAdapter.Fill(myDS, "Locationcode")
            GridControlLocationcode.DataSource = myDS.Tables("Locationcode")


            ' Closes right after the last bind. The Finally block closes again, which has no
            ' effect because ADO.NET connections accept Close when already closed.
            myConn.Close()
        Catch ex As Exception
            ' The message is mErrorMsg followed by the exception text. Grids bound before the
            ' failing block keep their new tables, and the remaining grids keep whatever source
            ' they had.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs after success or failure, so the connection is not left open when a Fill throws
            ' partway through the blocks.
            myConn.Close()
        End Try
    End Sub

End Class
