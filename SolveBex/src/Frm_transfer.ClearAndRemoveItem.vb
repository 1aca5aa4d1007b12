' Resets the transfer form for a new document and loads the grids and location lists from the
' database type chosen by myDatabasetype. ClearText reopens the shared connection, clears the
' header fields, optionally fills in the person from the current user, closes the connection and
' then calls SetTemp. SetTemp replaces myConn with a new connection of the matching provider,
' binds the detail grid to an empty Transferdetail result and fills both location lists.
' SetTempSeek does the same for the search grid with Transferhead. All of them share myConn,
' myCmd, myAdapter and mySqldr, so each reader is closed before the shared objects are used again.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_transfer
    Inherits System.Windows.Forms.Form

    Private Sub ClearText()
        Dim mOrder As String

        Try
            With myConn
                ' The connection is closed first so that its ConnectionString can be set, because
                ' a provider does not allow that change while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Text = SetMode(mFormtext, "Add")

            ' When myWorkround is "N", the date goes back to today and the round code is cleared.
            ' Otherwise the previous myTransday carries over into TxtDays.
            If myWorkround = "N" Then
                myTransday = Now.Date
                myRoundcode = ""
            End If

            TxtDocno.Text = ""
            TxtDays.DateTime = myTransday
            TxtTimes.Text = Timenow()
            TxtRefdoc.Text = ""

            If mySameuser = "Y" Then
                Select Case myDatabasetype
                    ' The OLE DB provider only binds the positional "?" and ignores the parameter
                    ' name, while the other providers match "@Personcode" by name. That is why one
                    ' parameter object serves both.
                    Case 0
                        mOrder = "Select * From Personcode Where Personcode=? "
                    Case Else
                        mOrder = "Select * From Personcode Where Personcode=@Personcode "
                End Select
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mOrder
                    .Connection = myConn
                    .Parameters.Clear()
                    Dim mParam As Object = .CreateParameter()
                    mParam.ParameterName = "@Personcode"
                    ' Appending "" turns a Nothing user code into an empty string, so the query
                    ' runs without a null value.
                    mParam.Value = myUserCode & ""
                    .Parameters.Add(mParam)
                    mySqldr = .ExecuteReader
                    .Parameters.Clear()
                End With

                mySqldr.Read()

                ' If no Personcode row matches, the form falls back to the logged-in user's own
                ' code and name.
                If mySqldr.HasRows = True Then
                    TxtPersoncode.Text = mySqldr.Item("Personcode")
                    TxtPersonname.Text = mySqldr.Item("Personname").ToString
                Else
                    TxtPersoncode.Text = myUserCode
                    TxtPersonname.Text = myUserName
                End If
                mySqldr.Close()
            Else
                TxtPersoncode.Text = ""
                TxtPersonname.Text = ""
            End If

            TxtComments.Text = ""

            ' The connection is closed before SetTemp, because SetTemp replaces myConn with a new
            ' object.
            myConn.Close()
            SetTemp()
            TxtDocno.Focus()

        Catch ex As Exception
            ' On an error the method stops here, so SetTemp does not run and the grid and location
            ' lists keep their old contents.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub SetTemp()
        Dim mSqldata As DataSet
        Dim mOrder As String

        ' mChkLoop stays False while the grid and lists load. The Finally block sets it back to
        ' True whether loading succeeds or fails.
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The query asks for a Docno that is not expected to exist. It should return no rows,
            ' yet the grid still gets every column of Transferdetail for new entries.
            mOrder = "Select * From Transferdetail Where Docno='XXXBLANKXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mOrder, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mOrder, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mOrder, myConn)
            End Select
            mSqldata = New DataSet
            myAdapter.Fill(mSqldata, "Transferdetail")
            GridControl.DataSource = mSqldata.Tables("Transferdetail")

            mOrder = "Select * From Locationcode Order by Locationcode "
            ' myCmd is pointed at the new myConn, because the object it used before was replaced
            ' above.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mOrder
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            RpLocationsrc.Items.Clear()
            RpLocationdes.Items.Clear()
            While mySqldr.Read
                ' Each entry has the form "code = description", for example "A1 = Store". The same
                ' list goes into both the source and the destination dropdowns.
                RpLocationsrc.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
                RpLocationdes.Items.Add(mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes"))
            End While

            mySqldr.Close()
            myConn.Close()
            ' Exit Sub inside Try still runs Finally, which sets mChkLoop and closes the
            ' connection again.
            Exit Sub

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub

    Private Sub SetTempSeek()
        Dim mSqldata As DataSet
        Dim mOrder As String

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' This uses the same empty-result query as SetTemp. It gives the search grid the
            ' Transferhead columns but no rows.
            mOrder = "Select * from Transferhead Where Docno = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mOrder, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mOrder, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mOrder, myConn)
            End Select
            mSqldata = New DataSet
            myAdapter.Fill(mSqldata, "Transferhead")
            GridControlSeektransfer.DataSource = mSqldata.Tables("Transferhead")
            myConn.Close()

            Exit Sub

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub BtnRemoveItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        ' This only removes the focused row from the grid's bound table. No database command runs
        ' here.
        GridView.DeleteRow(GridView.FocusedRowHandle)
    End Sub

End Class
