' Loads one set document, looked up by its document number, into the form for editing, using
' whichever of three database providers `myDatabasetype` selects (0 OleDb, 1 SQL Server, 2 MySQL).
' A single shared connection is opened once and reused for every query. The header row from
' Sethead fills the input controls, and its location code drives a second lookup in Locationcode.
' Setdetail rows are then bound to the grid, while SetSN and Setlotno rows are kept in the
' form-level datasets `myDataset` and `myDsStLot`. `mChkLoop` is false while loading and becomes
' true only when every step finishes without an exception.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class Frm_set
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' An empty SeekDoc returns at once, leaving the controls and `mChkLoop` untouched.
    ''' </summary>
    Private Sub ShowSet(ByVal SeekDoc As String)
        If SeekDoc.Length = 0 Then
            Exit Sub
        End If
        ' Stays false if any query throws, because the reset to true at the end is skipped.
        mChkLoop = False

        ' The connection, command and adapter types must all come from the same provider, so each
        ' query below repeats this three-way choice.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        ' OleDb binds parameters by position with "?", while SqlClient and MySql bind by name.
        ' Only one parameter is used per query, so either style works.
        Dim prmDocno As String = If(myDatabasetype = 0, "?", "@Docno")
        Dim prmLocationcode As String = If(myDatabasetype = 0, "?", "@Locationcode")

        Dim str As String = ""
        Try
            With myConn
                ' The connection string is reassigned below, which cannot be done while the shared
                ' connection is still open from an earlier call.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            str = "Select * From Sethead Where Docno=" & prmDocno & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = str
                .Parameters.Clear()
                .Parameters.AddWithValue(prmDocno, SeekDoc)
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With

            ' If no header row matches, the form keeps its previous values and none of the detail,
            ' serial or lot data is reloaded.
            mySqldr.Read()

            ' Hidden by default and shown again only when SetSNtype is "F".
            BtnRundocLot.Visible = False
            If mySqldr.HasRows = True Then
                Me.Text = SetMode(mFormtext, "Edit")
                TxtDocno.Text = mySqldr.Item("Docno")
                TxtDays.DateTime = mySqldr.Item("Days")
                TxtTimes.Text = mySqldr.Item("Times")

                TxtProjectcode.Text = mySqldr.Item("Projectcode")
                TxtProjectdes.Text = mySqldr.Item("Projectdes")
                TxtSetcode.Text = mySqldr.Item("Setcode")
                TxtSetdes.Text = mySqldr.Item("Setdes")
                TxtSetgroupcode.Text = mySqldr.Item("Setgroupcode")
                TxtSetitem.Value = mySqldr.Item("Setitem")
                TxtSetusecount.Text = mySqldr.Item("Setusecount")
                TxtSetcut.Value = mySqldr.Item("Setcut")
                TxtSetSN.Text = mySqldr.Item("SetSN")
                ' "Y" maps to the first entry and any other value maps to the second.
                If mySqldr.Item("Setcuttype") = "Y" Then
                    ComboSetcuttype.SelectedIndex = 0
                Else
                    ComboSetcuttype.SelectedIndex = 1
                End If

                ' Setcosttype is stored 1-based, so a stored 2 selects index 1.
                ComboSetcosttype.SelectedIndex = CInt(mySqldr.Item("Setcosttype")) - 1

                ComboSetminus.Text = mySqldr.Item("Setminus")
                ' "N", "Y" and "F" select indexes 0, 1 and 2. Any other value leaves the previous
                ' selection in place.
                If mySqldr.Item("SetSNtype") = "N" Then
                    ComboSetSNtype.SelectedIndex = 0
                Else
                    If mySqldr.Item("SetSNtype") = "Y" Then
                        ComboSetSNtype.SelectedIndex = 1
                    Else
                        If mySqldr.Item("SetSNtype") = "F" Then
                            ComboSetSNtype.SelectedIndex = 2
                            BtnRundocLot.Visible = True
                        End If
                    End If
                End If


                TxtSetinputquan.Value = mySqldr.Item("Setinputquan")
                TxtSetquan.Value = mySqldr.Item("Setquan")
                TxtSetcost.Value = mySqldr.Item("Setcost")
                TxtTotalsetcost.Value = mySqldr.Item("Totalsetcost")

                TxtComments.Text = mySqldr.Item("Comments")
                ' Read into a local now, because the reader's fields cannot be read after it is
                ' closed on the next line.
                Dim Getlocationcode As String = mySqldr.Item("Setlocationcode")

                ' The reader must be closed before the next ExecuteReader runs on this same
                ' connection.
                mySqldr.Close()

                str = "Select * From Locationcode  Where Locationcode=" & prmLocationcode & " "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = str
                    .Parameters.Clear()
                    .Parameters.AddWithValue(prmLocationcode, Getlocationcode)
                    .Connection = myConn
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()

                ' When the location code is not found, the combo keeps whatever text it had
                ' before.
                If mySqldr.HasRows = True Then
                    ComboSetLocationcode.Text = mySqldr.Item("Locationcode") & " = " & mySqldr.Item("Locationdes")
                End If

                mySqldr.Close()

                ' Each query gets a fresh command object, so its parameter is added after the
                ' provider switch rather than reused from `myCmd`.
                str = "Select * From Setdetail Where Docno=" & prmDocno & " Order By Item"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(str, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(str, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(str, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue(prmDocno, SeekDoc)

                Dim myDs As New DataSet

                ' The connection is already open, so Fill leaves it open for the two fills that
                ' follow.
                myAdapter.Fill(myDs, "Setdetail")
                GridControl.DataSource = myDs.Tables("Setdetail")

                str = "Select * From SetSN Where Docno=" & prmDocno
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(str, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(str, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(str, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue(prmDocno, SeekDoc)
                ' Serial rows go into the shared `myDataset` under the table name "mySN".
                myDataset = New DataSet

                myAdapter.Fill(myDataset, "mySN")

                str = "Select * From Setlotno Where Docno=" & prmDocno
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(str, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(str, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(str, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue(prmDocno, SeekDoc)
                ' Lot rows go into the shared `myDsStLot` under the table name "Setlotno".
                myDsStLot = New DataSet

                myAdapter.Fill(myDsStLot, "Setlotno")
            End If

            ' When no header row matched, this closes the first reader. Otherwise it closes the
            ' already-closed location reader.
            mySqldr.Close()
            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            ' The error text is appended to `mErrorMsg`. The connection is closed, and `mChkLoop`
            ' remains false.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()

        End Try

    End Sub

End Class
