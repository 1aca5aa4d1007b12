' Loads empty result sets from the Setdetail, Setlotno, SetSN and Sethead tables by filtering on
' placeholder document numbers, so grids and datasets get each table's columns ready for a new set
' document. myDatabasetype picks the provider for both connection and adapter: 0 uses OleDb for
' Access, 1 uses SQL Server and 2 uses MySQL, all opened with myStrConn. SetTemp binds Setdetail
' to GridView and seeds numbered blank rows; the add button appends the next number, and the
' remove button passes the focused row's Item and SNtype to SetdsNew before deleting it and
' recalculating through CalcAmount. The shared flag mChkLoop is cleared while rows are built or
' removed and set again at the end.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_set
    Inherits System.Windows.Forms.Form

#Region "Set table"

    ''' <summary>
    ''' A new connection object is created on every call; the placeholder Docno filter exists to
    ''' return the Setdetail columns, though any rows that did match would also be loaded above the
    ''' seeded rows.
    ''' </summary>
    Private Sub SetTemp()
        mChkLoop = False
        ' A myDatabasetype outside 0 to 2 matches no case, so myConn keeps whatever object it
        ' already held.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection   'For Access
            Case 1
                myConn = New SqlConnection   'For Sql Server
            Case 2
                myConn = New MySqlConnection   'For MySql
        End Select
        Dim myDataset As DataSet
        Dim i As Integer
        Dim mstr As String = ""
        mstr = "Select * From Setdetail Where Docno='BLANK' "
        Try
            With myConn
                ' Closing first matters when the connection is reused, because ADO.NET connections
                ' refuse a new ConnectionString while open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter   'For Access
                    myAdapter.SelectCommand = New OleDbCommand(mstr, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter   'For Sql Server
                    myAdapter.SelectCommand = New SqlCommand(mstr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter   'For MySql
                    myAdapter.SelectCommand = New MySqlCommand(mstr, myConn)

            End Select

            myDataset = New DataSet
            myAdapter.Fill(myDataset, "Setdetail")
            GridControl.DataSource = myDataset.Tables("Setdetail")

            ' 14 seed rows are the default and 29 when myFormSize is "FHD"; Items run 1 to mCount,
            ' so the add button continues from 15 or 30.
            Dim mCount As Integer = 14
            If myFormSize = "FHD" Then mCount = 29
            For i = 1 To mCount
                ' AddNewRow focuses the new row, so the following SetFocusedRowCellValue calls
                ' fill that row; the next loop pass moves on to another new row.
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Item"), i)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0.00)
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.00)
                GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
                ' Seeded defaults: Cuttype "Y", Costtype "1", Stminus "Y", SNtype "N", text
                ' columns empty and numeric columns zero, the same values the add button uses.
                GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "Y")
                GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "1")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "Y")
                GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "N")
                GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.00)
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.00)
            Next
            ' Focus returns to Item 1 so entry starts at the top of the grid.
            GridView.MoveFirst()

            ' The Setlotno columns go into the form-level myDsStLot rather than to a grid, reusing
            ' the connection that is still open.
            mstr = "Select * From Setlotno Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter   'For Access
                    myAdapter.SelectCommand = New OleDbCommand(mstr, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter   'For Sql Server
                    myAdapter.SelectCommand = New SqlCommand(mstr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter   'For MySql
                    myAdapter.SelectCommand = New MySqlCommand(mstr, myConn)

            End Select

            myDsStLot = New DataSet
            myDsStLot.Clear()
            myAdapter.Fill(myDsStLot, "Setlotno")

            ' Closing again in Finally is harmless for an already-closed connection and makes sure
            ' it closes when Fill throws.
            myConn.Close()
        Catch ex As Exception
            ' Errors are shown with the mErrorMsg prefix and not rethrown, so the grid keeps
            ' whatever it held when the failure occurred.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Restoring the flag in Finally re-enables it even when loading failed.
            mChkLoop = True
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Unlike SetTemp, no local myDataset is declared here, so the SetSN columns land in the
    ''' form-level myDataset as table "mySN", replacing whatever that dataset held.
    ''' </summary>
    Private Sub SetTempSN()
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection   'For Access
            Case 1
                myConn = New SqlConnection   'For Sql Server
            Case 2
                myConn = New MySqlConnection   'For MySql
        End Select
        Dim i As Integer
        Dim mstr As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mstr = "Select * From SetSN Where Docno='XXXXBlankXXXX'"
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter   'For Access
                    myAdapter.SelectCommand = New OleDbCommand(mstr, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter   'For Sql Server
                    myAdapter.SelectCommand = New SqlCommand(mstr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter    'For MySql
                    myAdapter.SelectCommand = New MySqlCommand(mstr, myConn)
            End Select
            myDataset = New DataSet
            myDataset.Clear()
            myAdapter.Fill(myDataset, "mySN")
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Binds the Sethead columns to GridControlSeekset; this loader does not touch mChkLoop.
    ''' </summary>
    Private Sub SetTempSeek()
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection   'For Access
            Case 1
                myConn = New SqlConnection  'For Sql Server
            Case 2
                myConn = New MySqlConnection  'For MySql
        End Select
        Dim myDataset As DataSet
        Dim mstr As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mstr = "Select * from Sethead Where Docno = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter  'For Access
                    myAdapter.SelectCommand = New OleDbCommand(mstr, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter   'For Sql Server
                    myAdapter.SelectCommand = New SqlCommand(mstr, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter    'For MySql
                    myAdapter.SelectCommand = New MySqlCommand(mstr, myConn)
            End Select
            myDataset = New DataSet
            myAdapter.Fill(myDataset, "Sethead")
            GridControlSeekset.DataSource = myDataset.Tables("Sethead")

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try

    End Sub

#End Region

#Region "Main Menu"

    Private Sub ToolStripExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

#End Region

#Region "Additem and Removeitem"

    ''' <summary>
    ''' The new Item is the last row's Item plus one: after SetTemp's 14 rows, the last Item is 14
    ''' and the added row gets 15.
    ''' </summary>
    Private Sub BtnAddItem_Click(sender As Object, e As EventArgs) Handles BtnAddItem.Click
        mChkLoop = False
        Dim row_last As Integer
        GridView.MoveLast()  'LastRow

        ' The cell value is converted implicitly to Integer, so the last row needs a numeric Item.
        row_last = GridView.GetFocusedRowCellValue("Item")
        GridView.AddNewRow()

        GridView.SetFocusedRowCellValue(GridView.Columns("Item"), row_last + 1)
        GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stdes"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stgroupcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 0.00)
        GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), 0.00)
        GridView.SetFocusedRowCellValue(GridView.Columns("Locationcode"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Cuttype"), "Y")
        GridView.SetFocusedRowCellValue(GridView.Columns("Costtype"), "1")
        GridView.SetFocusedRowCellValue(GridView.Columns("Stminus"), "Y")
        GridView.SetFocusedRowCellValue(GridView.Columns("SNtype"), "N")
        GridView.SetFocusedRowCellValue(GridView.Columns("SNshow"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), 0.00)
        GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), 0.00)
        GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), 0.00)
        GridView.SetFocusedRowCellValue(GridView.Columns("Sumcost"), 0.00)

        ' Opening another new row moves focus off the filled row, and DeleteRow then removes that
        ' extra blank row, leaving only the filled row added.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        mChkLoop = True

    End Sub

    ''' <summary>
    ''' Remaining rows are not renumbered, so gaps can appear: removing Item 5 of 1 to 14 and then
    ''' adding gives 15, because numbering follows the last row.
    ''' </summary>
    Private Sub BtnRemoveItem_Click(sender As Object, e As EventArgs) Handles BtnRemoveItem.Click
        mChkLoop = False
        ' SetdsNew receives the Item and SNtype of the focused row, so it must run before
        ' DeleteRow removes that row.
        SetdsNew(GridView.GetFocusedRowCellValue(GridView.Columns("Item")), GridView.GetFocusedRowCellValue(GridView.Columns("SNtype")))
        GridView.DeleteRow(GridView.FocusedRowHandle)
        ' The total is recalculated only when rows remain; with an empty grid CalcAmount is
        ' skipped.
        If GridView.RowCount > 0 Then CalcAmount("")
        mChkLoop = True
    End Sub

#End Region

End Class
