' Loads empty or placeholder tables from the Openhead, openSN and Opendetail tables into the form,
' and handles adding and removing detail rows on the main grid. Each loader opens a fresh
' connection of the provider chosen by myDatabasetype, fills a DataSet through myAdapter, then
' binds or keeps the result. SetTempBlank's grid is what the Add and Remove buttons edit. The
' shared flag mChkLoop is cleared while these routines reshape data and set back afterwards.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
Imports VB = Microsoft.VisualBasic
Partial Public Class Frm_open
    Inherits System.Windows.Forms.Form

#Region " SetTempSeek "

    ''' <summary>
    ''' Binds GridControlSeekopen to the Openhead rows whose Docno equals a fixed literal, giving
    ''' the grid the table's full column schema. Values 0, 1 and 2 of myDatabasetype pick OleDb, SQL
    ''' Server or MySQL; any other value leaves myConn and myAdapter as they were.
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
        Dim myDS As DataSet
        Dim mySQL As String = ""
        Try
            With myConn
                ' myConn is a new object here, so this check only matters if the Select above kept
                ' an earlier connection.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            mySQL = "Select * from Openhead Where Docno = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
            End Select
            myDS = New DataSet
            myAdapter.Fill(myDS, "Openhead")
            Me.GridControlSeekopen.DataSource = myDS.Tables("Openhead")
            myConn.Close()
            ' Exit Sub still runs Finally, so Close is called twice; closing an already closed
            ' ADO.NET connection does nothing.
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub

#End Region

#Region " SetTempSN "

    ''' <summary>
    ''' Refills the shared myDsOpenSN with openSN rows matching a fixed Docno literal, under the
    ''' table name "mySN", without binding it to any grid here.
    ''' </summary>
    Private Sub SetTempSN()
        Dim i As Integer


        mChkLoop = False

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myDS As DataSet
        Dim mySQL As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            mySQL = "Select * From openSN Where Docno='XXXXBlankXXXX'"

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
            End Select

            myDsOpenSN = New DataSet
            myDsOpenSN.Clear()
            myAdapter.Fill(myDsOpenSN, "mySN")
            myConn.Close()
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Runs on success and on error, so mChkLoop is never left False after this routine.
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub

#End Region

#Region " SetTempBlank "

    ''' <summary>
    ''' Binds the main detail GridControl to Opendetail rows whose Docno is the literal 'BLANK',
    ''' then focuses the first row, so the item buttons below work on this table.
    ''' </summary>
    Private Sub SetTempBlank()
        Dim i As Integer

        mChkLoop = False

        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myDS As DataSet
        Dim mySQL As String = ""
        mySQL = "Select * From Opendetail Where Docno='BLANK' "
        Try
            With myConn
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySQL, myConn)
            End Select
            myDS = New DataSet
            myAdapter.Fill(myDS, "Opendetail")
            Me.GridControl.DataSource = myDS.Tables("Opendetail")
            Me.GridView.MoveFirst()
            myConn.Close()
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Restoring mChkLoop in Finally means a failed load still leaves the flag set.
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub

#End Region

#Region " Button Event "

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Appends a detail row numbered one above the last row's Item, filled with default text, flag
    ''' and zero numeric values.
    ''' </summary>
    Private Sub BtnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddItem.Click

        Dim Item As Integer

        mChkLoop = False

        GridView.MoveLast()
        ' MoveLast first makes this the highest-positioned row's Item; e.g. a last Item of 3 gives
        ' the new row 4. On an empty grid the value is Nothing, which converts to 0, so the first
        ' row gets 1.
        Item = (GridView.GetFocusedRowCellValue("Item"))
        GridView.AddNewRow()

        GridView.SetFocusedRowCellValue(GridView.Columns("Item"), Item + 1)
        GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "Y")
        GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "1")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "Y")
        GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "N")
        GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.0)
        GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), 0.0)

        ' Adding a second new row ends editing of the filled one, and deleting the now focused
        ' blank row leaves only the filled row in the grid.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True
    End Sub

    ''' <summary>
    ''' Removes the focused detail row and refreshes the total.
    ''' </summary>
    Private Sub BtnRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveItem.Click
        mChkLoop = False
        ' Item and SNtype must be read before DeleteRow, because the focused row changes once this
        ' row is gone.
        SetdsNew(CInt(GridView.GetFocusedRowCellValue(GridView.Columns("Item"))), CStr(GridView.GetFocusedRowCellValue(GridView.Columns("SNtype"))))
        GridView.DeleteRow(GridView.FocusedRowHandle)
        ' With no rows left the total is set straight to 0; otherwise CalcAmount recomputes it
        ' from the remaining rows.
        If Me.GridView.RowCount = 0 Then
            Me.TxtTotalamount.Value = 0
        Else
            CalcAmount()
        End If
        mChkLoop = True
    End Sub

#End Region

End Class
