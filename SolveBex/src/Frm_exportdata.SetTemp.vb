' Builds empty tables with the right columns for the form's export grids, querying each master
' table through whichever ADO.NET provider the form's database-type field selects. SetTemp creates
' one connection and opens it once. Then, for each of twelve tables, it builds a provider-specific
' adapter in the shared adapter field, fills a named table in one local DataSet and binds that
' table to its grid. The connection string, database type, error prefix and grid controls are
' members of the class that SetTemp reads as they stand when it runs. An exception stops the
' sequence and shows a warning, and the connection is closed in every case.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Data.OleDb

Partial Public Class Frm_exportdata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each query filters its key column on one fixed literal value. When no stored row carries
    ''' that key, Fill returns zero rows but still creates the table with the source's full column
    ''' list, so each grid gets its columns without data.
    ''' </summary>
    Private Sub SetTemp()
        ' 0 picks OLE DB, 1 the SQL Server client and 2 MySQL. A fresh connection object is
        ' created on every call, so no earlier connection is reused. Any other value creates
        ' nothing and leaves myConn as it was.
        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection()
            Case 1 : myConn = New SqlClient.SqlConnection()
            Case 2 : myConn = New MySqlConnection()
        End Select
        Try
            With myConn
                If (.State = ConnectionState.Open) Then .Close()
                ' The string comes from myStrConn and must suit the provider chosen above, for
                ' example an OLE DB string when the database type is 0.
                .ConnectionString = myStrConn
                ' Opening once here matters: DataAdapter.Fill leaves an already open connection
                ' open, so all twelve fills share one session instead of each opening and closing
                ' its own.
                .Open()
            End With
            ' All tables land in this single DataSet under distinct names. The grids keep
            ' references to those tables after the method returns, so the DataSet lives on through
            ' its bindings.
            Dim myDs As New DataSet, myStr As String = ""
            '/************* 82.ข้อมูลหลัก  ***************/
            'APCODE
            myStr = "Select * From Apcode Where Apcode='XXXXBLANKXXXX'"
            ' The same three-way choice repeats for every table because the command and adapter
            ' classes are provider-specific. Each block overwrites the shared myAdapter field, so
            ' only the last table's adapter remains there when the method ends.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(myStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(myStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(myStr, myConn)
            End Select
            ' Fill names the new table Apcode. If a table of that name already existed in myDs,
            ' rows would be appended to it, but myDs is new on each call.
            myAdapter.Fill(myDs, "Apcode")
            ' Binding must follow Fill, since Tables(name) returns Nothing until Fill has created
            ' the table.
            GridControlApcode.DataSource = myDs.Tables("Apcode")
            '///////////////////
            'APCONTACT
            myStr = "Select * From Apcontact Where Apcode='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(myStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(myStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(myStr, myConn)
            End Select
            ' Apcontact is filtered on Apcode rather than a key of its own, as Apphone is below.
            ' Arcontact, Armember and Arphone likewise filter on Arcode.
            myAdapter.Fill(myDs, "Apcontact")
            GridControlApcontact.DataSource = myDs.Tables("Apcontact")
            '///////////////////
            'APGROUPCODE
            myStr = "Select * From Apgroupcode Where Apgroupcode='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(myStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(myStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(myStr, myConn)
            End Select
            myAdapter.Fill(myDs, "Apgroupcode")
            GridControlApgroupcode.DataSource = myDs.Tables("Apgroupcode")
            '///////////////////
            'APPHONE
            myStr = "Select * From Apphone Where Apcode='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(myStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(myStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(myStr, myConn)
            End Select
            myAdapter.Fill(myDs, "Apphone")
            GridControlApphone.DataSource = myDs.Tables("Apphone")
            '************* 83.ข้อมูลหลัก  ***************/

            '/************* 84.ข้อมูลหลัก  ***************/
            'ARCODE
            myStr = "Select * From Arcode Where Arcode='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(myStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(myStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(myStr, myConn)
            End Select
            myAdapter.Fill(myDs, "Arcode")
            GridControlArcode.DataSource = myDs.Tables("Arcode")
            '///////////////////
            'ARCONTACT
            myStr = "Select * From Arcontact Where Arcode='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(myStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(myStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(myStr, myConn)
            End Select
            myAdapter.Fill(myDs, "Arcontact")
            GridControlArcontact.DataSource = myDs.Tables("Arcontact")
            '///////////////////
            'ARGROUPCODE
            myStr = "Select * From Argroupcode Where Argroupcode='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(myStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(myStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(myStr, myConn)
            End Select
            myAdapter.Fill(myDs, "Argroupcode")
            GridControlArgroupcode.DataSource = myDs.Tables("Argroupcode")
            '///////////////////
            'ARMEMBER
            myStr = "Select * From Armember Where Arcode='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(myStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(myStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(myStr, myConn)
            End Select
            myAdapter.Fill(myDs, "Armember")
            GridControlArmember.DataSource = myDs.Tables("Armember")
            '///////////////////
            'ARPHONE
            myStr = "Select * From Arphone Where Arcode='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(myStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(myStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(myStr, myConn)
            End Select
            myAdapter.Fill(myDs, "Arphone")
            GridControlArphone.DataSource = myDs.Tables("Arphone")
            '************* 85.ข้อมูลหลัก  ***************/

            '/************* 77.ข้อมูลหลัก  ***************/
            'STCODEMAIN
            myStr = "Select * From Stcodemain Where Stcode='XXXXBLANKXXXX' "
            ' Stcodemain filters on a Stcode column rather than a column named after the table.
            ' The trailing space in the query text does not change the result.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(myStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(myStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(myStr, myConn)
            End Select
            myAdapter.Fill(myDs, "Stcodemain")
            GridControlStcodemain.DataSource = myDs.Tables("Stcodemain")
            '///////////////////
            'STGROUPCODE
            myStr = "Select * From Stgroupcode Where Stgroupcode='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(myStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(myStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(myStr, myConn)
            End Select
            myAdapter.Fill(myDs, "Stgroupcode")
            GridControlStgroupcode.DataSource = myDs.Tables("Stgroupcode")
            '///////////////////
            'LOCATIONCODE
            myStr = "Select * From Locationcode Where Locationcode='XXXXBLANKXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter()
                    myAdapter.SelectCommand = New OleDbCommand(myStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter()
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(myStr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter()
                    myAdapter.SelectCommand = New MySqlCommand(myStr, myConn)
            End Select
            myAdapter.Fill(myDs, "Locationcode")
            ' Locationcode is the last of the twelve tables. If every query succeeded, each grid
            ' now shows an empty table with its source columns.
            GridControlLocationcode.DataSource = myDs.Tables("Locationcode")

            ' Closing here ends the shared session on success. Finally below repeats Close on both
            ' paths, so a failure partway through the blocks still ends the connection.
            myConn.Close()
        Catch ex As Exception
            ' A failure in any block, whether opening the connection or a query, skips every later
            ' block. Grids bound before the failure keep their tables, and later grids keep
            ' whatever source they had. mErrorMsg supplies the text placed before the exception
            ' message.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub

End Class
