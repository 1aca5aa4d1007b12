' Prepares the form's empty working tables and handles the exit and lookup buttons. SetTemp,
' SetTempSN and SetTempSeek each create a connection of the kind chosen by myDatabasetype (0
' OleDb, 1 SQL Server client, 2 MySQL). Each opens it with myStrConn, fills DataSets through the
' shared myAdapter field and closes the connection again. The queries filter on a fixed
' placeholder document number, so each result carries the table's columns and only rows stored
' under that number. Results are bound to grids or kept in form fields (myDsApLot, myDsCash,
' myDataset) for later use.
Partial Public Class Frm_apreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds an Apreducedetail result to GridControl and loads Apreducelotno and View_cash results
    ''' into myDsApLot and myDsCash, all over one open connection. Any failure shows mErrorMsg
    ''' followed by the exception text, and loading stops at that point.
    ''' </summary>
    Private Sub SetTemp()
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myStr As String = ""
        myStr = "Select * From Apreducedetail Where Docno='XXXXBLANKXXXX' "
        Try
            With myConn
                ' Makes sure the connection is closed before its connection string is assigned and
                ' it is opened.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' myAdapter is replaced for every query, so after this method it holds the last
            ' query's adapter. Each command is built on myConn, so the adapter type chosen here
            ' must match the connection type created above.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(myStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(myStr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myStr, myConn)
            End Select

            Dim mydataset As New DataSet
            myAdapter.Fill(mydataset, "Apreducedetail")
            ' The grid shows a DataTable from a DataSet local to this method, so that table is
            ' reachable afterwards only through the grid's DataSource.
            GridControl.DataSource = mydataset.Tables("Apreducedetail")
            ' Moves the view's focus to its first row, if there is one.
            GridView.MoveFirst()

            ' The placeholder differs in letter case from the one above; whether both match the
            ' same stored value depends on the database's collation.
            myStr = "Select * From Apreducelotno Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(myStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(myStr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myStr, myConn)
            End Select
            myDsApLot = New DataSet
            myDsApLot.Clear()
            myAdapter.Fill(myDsApLot, "Apreducelotno")


            ' View_cash is filtered on Refdoc rather than Docno.
            myStr = "Select * From View_cash Where Refdoc='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(myStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(myStr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myStr, myConn)
            End Select
            myDsCash = New DataSet
            myDsCash.Clear()
            myAdapter.Fill(myDsCash, "View_cash")

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Runs after success or failure, so mChkLoop is True again whenever this method
            ' returns. Closing an already closed connection has no effect.
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the RecvSN layout into myDataset as a table named mySN, clearing mChkLoop while it
    ''' runs.
    ''' </summary>
    Private Sub SetTempSN()
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myStrSN As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' RecvSN.* brings every column, and SN and Item appear a second time under the names
            ' Chktype and Stcarditem.
            myStrSN = "Select RecvSN.*,SN As Chktype,Item As Stcarditem From RecvSN Where Docno='XXXXBlankXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(myStrSN, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(myStrSN, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myStrSN, myConn)
            End Select

            myDataset = New DataSet
            myDataset.Clear()
            myAdapter.Fill(myDataset, "mySN")
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Binds an Apaddhead result to GridControlSeekapreduce. Unlike the other two loaders it leaves
    ''' mChkLoop unchanged.
    ''' </summary>
    Private Sub SetTempSeek()

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim myStr As String = ""

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myStr = "Select * from Apaddhead Where Docno = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(myStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(myStr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myStr, myConn)
            End Select

            Dim myDs As New DataSet
            myAdapter.Fill(myDs, "Apaddhead")
            GridControlSeekapreduce.DataSource = myDs.Tables("Apaddhead")
            myConn.Close()
            ' Exit Sub inside Try still runs the Finally block, so the connection is closed on
            ' both the success and the error path.
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Finally
            myConn.Close()
        End Try


    End Sub

    Private Sub ToolStripExit_Click(sender As Object, e As EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the Frm_seekstcode dialog modally over this form. It is placed at myScreenX, myScreenY
    ''' when myFormSize is ORG and centred on screen when it is FHD; any other value keeps the
    ''' dialog's own start position.
    ''' </summary>
    Private Sub RpStcode_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpStcode.ButtonClick

        Dim myFormX As New Frm_seekstcode

        If myFormSize = "ORG" Then
            myFormX.Location = New System.Drawing.Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            myFormX.StartPosition = FormStartPosition.CenterScreen
        End If
        myFormX.ShowDialog(Me)
        ' The dialog is disposed as soon as it closes, so anything it leaves for this form must be
        ' read from form-level values such as myFormParameterStrA.
        myFormX.Dispose()

        ' myFormParameterStrA is read after the dialog closes. A value that is blank after
        ' trimming skips ShowStcode.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowStcode(myFormParameterStrA)
        End If

        ' From here on, key events go straight to the focused control instead of passing through
        ' the form first.
        KeyPreview = False

    End Sub

End Class
