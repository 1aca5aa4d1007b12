' Builds empty-or-filtered working tables for the other-receipt form and manages adding and
' removing lines in its detail grid. Each of the three setup routines makes a new connection of
' the kind chosen by myDatabasetype, opens it with myStrConn, runs a select on a fixed Docno
' literal through the shared myAdapter, and fills a new DataSet. The result goes either into the
' shared myDsRecvOtherSN or straight into a grid as its DataSource. The shared mChkLoop flag is
' cleared while the work runs and set back afterwards.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Windows.Forms
Partial Public Class Frm_recvother
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills table "mySN" of the form-level myDsRecvOtherSN from RecvotherSN. The column layout
    ''' comes from the table even when no rows match, so other methods of the form can read or add
    ''' to it.
    ''' </summary>
    Private Sub SetTempSN()
        mChkLoop = False
        ' 0 picks OleDb, 1 SqlClient and 2 MySQL. Any other value leaves myConn as whatever object
        ' it held before.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myDs As DataSet
        Dim k As Integer
        Dim mystr As String = ""
        Try
            With myConn
                ' ConnectionString can only be changed on a closed connection, so an open one is
                ' closed before it is reassigned.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            'SET SN
            mystr = "Select * From RecvotherSN Where Docno='XXXXBlankXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mystr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mystr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mystr, myConn)
            End Select
            ' A new DataSet replaces the previous serial-number data. Clear on the fresh set has
            ' nothing to remove.
            myDsRecvOtherSN = New DataSet
            myDsRecvOtherSN.Clear()
            myAdapter.Fill(myDsRecvOtherSN, "mySN")
            myConn.Close()
        Catch ex As Exception
            ' The error is shown and not rethrown, so the caller carries on. If Open failed,
            ' myDsRecvOtherSN keeps its earlier contents.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs on success and on error, so mChkLoop is always set back. Closing a connection
            ' that is already closed does not throw.
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Rebinds the detail grid to the Recvotherdetail rows whose Docno is 'BLANK', giving GridView
    ''' its columns, and moves the focus to the first row.
    ''' </summary>
    Private Sub SetTempBlank()
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myDs As DataSet
        Dim k As Integer
        Dim mystr As String = ""

        mystr = "Select * From Recvotherdetail Where Docno='BLANK' "

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mystr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mystr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mystr, myConn)
            End Select
            myDs = New DataSet
            myAdapter.Fill(myDs, "Recvotherdetail")
            ' The grid is bound to the DataTable itself, so later GridView edits write into this
            ' table.
            GridControl.DataSource = myDs.Tables("Recvotherdetail")
            GridView.MoveFirst()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Binds the search grid to the Openhead rows matching a fixed Docno literal. Unlike the other
    ''' two setup routines, it leaves mChkLoop untouched.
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
        Dim myDs As DataSet
        Dim mystr As String = ""
        Dim k As Integer
        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mystr = "Select * from Openhead Where Docno = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mystr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mystr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mystr, myConn)
            End Select
            myDs = New DataSet
            myAdapter.Fill(myDs, "Openhead")
            GridControlSeekrecvother.DataSource = myDs.Tables("Openhead")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Appends a detail line numbered one past the last row, filled with default codes and zero
    ''' amounts. mChkLoop stays False while the cells are set.
    ''' </summary>
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click
        mChkLoop = False
        GridView.MoveLast()
        ' The Item number is read after moving to the last row. For example, a last Item of 3
        ' gives the new row Item 4.
        Dim Lastrow As Integer = GridView.GetFocusedRowCellValue("Item")
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Item"), Lastrow + 1)

        GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0.0)

        GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
        ' The new line starts with Cuttype and Stminus set to "Y", Costtype "1" and SNtype "N",
        ' and every quantity and cost set to 0.
        GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "Y")
        GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "1")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "Y")
        GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "N")

        'sn
        GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")

        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)
        ' A second AddNewRow ends editing of the filled row and opens another blank one. DeleteRow
        ' then removes that blank focused row, so only the filled line remains.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True

    End Sub
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        mChkLoop = False
        ' Item and SNtype are read from the focused row and passed to SetdsNew before the row is
        ' deleted, because after DeleteRow those values are gone.
        SetdsNew(GridView.GetFocusedRowCellValue(GridView.Columns("Item")), GridView.GetFocusedRowCellValue(GridView.Columns("SNtype")))
        GridView.DeleteRow(GridView.FocusedRowHandle)
        ' With no rows left the total is set straight to 0. Otherwise CalcAmount recomputes it
        ' from the remaining lines.
        If GridView.RowCount = 0 Then
            TxtTotalamount.Value = 0
        Else
            CalcAmount()
        End If
        mChkLoop = True

    End Sub

End Class
