' Loads a stored document by its number from one of three database kinds (OLE DB, SQL Server or
' MySQL, chosen by myDatabasetype) and saves the form through add or edit. ShowRecvother fills the
' header controls from Recvotherhead, binds Recvotherdetail rows to the grid, and keeps
' RecvotherSN and Recvotherlotno rows in form-level datasets. The shared fields myConn, myCmd,
' myAdapter and mySqldr are rebuilt on each load. mChkLoop is cleared at the start and set again
' only when the whole load finishes without an exception.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class Frm_recvother
    Inherits System.Windows.Forms.Form

    Private Sub ShowRecvother(ByVal SeekDoc As String)
        ' An empty document number returns at once and leaves mChkLoop unchanged.
        If SeekDoc.Length = 0 Then Exit Sub

        mChkLoop = False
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
        Dim sql As String
        Dim prmDocno As String
        sql = ""
        ' OLE DB uses positional "?" placeholders, so the "@Docno" name passed later only matters
        ' for SQL Server and MySQL. For example, type 1 gives "Where Docno=@Docno".
        If myDatabasetype = 0 Then prmDocno = "?" Else prmDocno = "@Docno"

        Try
            With myConn
                ' A connection string can't be changed while the connection is open, so an open
                ' connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            With myCmd
                sql = "Select * From Recvotherhead " & _
                    "Where Docno=" & prmDocno & " "
                .CommandType = CommandType.Text
                .CommandText = sql
                .Connection = myConn
                .Parameters.AddWithValue("@Docno", SeekDoc)
                mySqldr = .ExecuteReader
            End With

            ' Read moves to the first row, and HasRows then tells whether the document exists. If
            ' it doesn't, the controls keep their values, no child rows load, and mChkLoop still
            ' becomes True.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' Switching the title to Edit mode matters later: SaveData reads the mode back
                ' from Me.Text through ChkMode.
                Me.Text = SetMode(mFormtext, "Edit")
                TxtDocno.Text = mySqldr.Item("Docno")
                TxtRefdoc.Text = mySqldr.Item("Refdoc")
                TxtDays.DateTime = mySqldr.Item("Days")
                TxtTimes.Text = mySqldr.Item("Times")
                TxtPersoncode.Text = mySqldr.Item("Personcode")
                TxtPersonname.Text = mySqldr.Item("Personname")
                TxtProjectcode.Text = mySqldr.Item("Projectcode")
                TxtOpencode.Text = mySqldr.Item("Opencode")
                TxtOpendes.Text = mySqldr.Item("Opendes")

                TxtTotalamount.Value = mySqldr.Item("Totalall")
                TxtComments.Text = mySqldr.Item("Comments")
                ' The reader is closed before the adapters run, because they reuse the same open
                ' connection.
                mySqldr.Close()
                sql = "Select * From Recvotherdetail " & _
                    "Where Docno=" & prmDocno & " Order By Item"
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(sql, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(sql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(sql, myConn)
                End Select
                ' Each adapter gets a new command, so exactly one Docno parameter is attached each
                ' time.
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                Dim dsdata As New DataSet
                myAdapter.Fill(dsdata, "Recvotherdetail")
                ' Detail rows come back ordered by Item and are bound straight to the grid.
                GridControl.DataSource = dsdata.Tables("Recvotherdetail")

                sql = "Select * From RecvotherSN Where Docno=" & prmDocno

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(sql, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(sql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(sql, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                ' A new dataset replaces the serial rows of any earlier document. Its table is
                ' named "mySN" and it is not bound here.
                myDsRecvOtherSN = New DataSet
                myAdapter.Fill(myDsRecvOtherSN, "mySN")


                'Select * From Recvotherlotno
                sql = "Select * From Recvotherlotno " & _
                        "Where Docno=" & prmDocno & " "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(sql, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(sql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(sql, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", SeekDoc)
                myDsRecvOtherLot = New DataSet
                myAdapter.Fill(myDsRecvOtherLot, "Recvotherlotno")


            End If
            ' When no row was found, this is the only place the reader gets closed.
            mySqldr.Close()
            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' On failure the error is shown, the connection is closed, and mChkLoop stays False.
            myConn.Close()
        End Try

    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    ''' <summary>
    ''' Leaves only when both add and edit rights are "N". Otherwise, after SortItem, the mode read
    ''' from the form title picks AddData or EditData.
    ''' </summary>
    Private Sub SaveData()
        ' Check Permission
        If mCanadd = "N" And mCanedit = "N" Then Exit Sub

        SortItem()
        'Save Data "A"= Add Mode.
        If ChkMode(Me.Text) = "A" Then AddData() Else EditData()
    End Sub


End Class
