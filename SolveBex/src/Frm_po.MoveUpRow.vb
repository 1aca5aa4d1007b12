' Moves the focused row of GridView up one place by rebuilding the grid's whole data source, not
' by editing rows in place. The click handler opens myConn with the provider that myDatabasetype
' picks. It fills two tables from Podetail and uses them for their column layout. It copies every
' grid row into the first table, then writes them into the second with the focused row and the one
' above it swapped. The second table becomes GridControl's data source, and the focus follows the
' moved row, while failures end in a message box.
Imports DevExpress.XtraEditors.Repository
Imports Infragistics.Win
Partial Public Class Frm_po
    Inherits System.Windows.Forms.Form

    Private Sub BtnMoveuprow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMoveuprow.Click
        ' mChkLoop becomes True again after the grid has been rebound, or after a failed step.
        mChkLoop = False
        ' 0 selects OleDb, 1 SqlClient and 2 the MySQL client; any other value leaves the shared
        ' myConn and myCmd as they were, so the rest of the method runs on whatever connection
        ' object the field already holds.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim myDataset As DataSet
        Dim mIRow As Integer
        ' The handle is read before the grid is rebound, because it names both the row to move and
        ' the basis of the focus set at the end.
        Dim mIRowFocus As Integer = GridView.FocusedRowHandle
        Dim myRowcout As Integer = 0
        Dim myRow As DataRow
        Dim mySqlr As String = ""
        Dim myTable As DataTable
        Dim myTable2 As DataTable
        Dim myDataread As OleDb.OleDbDataReader
        Dim myDataread1 As SqlClient.SqlDataReader
        Dim myDataread2 As MySql.Data.MySqlClient.MySqlDataReader
        Try
            With myConn
                ' The connection is closed first because ADO.NET does not allow ConnectionString
                ' to be changed on an open connection.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The fill is used to give myTable the Podetail column layout that NewRow copies; the
            ' swap below counts positions from the start of myTable, treating them as lining up
            ' with grid row handles.
            mySqlr = "Select * From Podetail Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySqlr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySqlr, myConn)
            End Select
            myDataset = New DataSet
            myAdapter.Fill(myDataset, "Podetail")
            myTable = myDataset.Tables("Podetail")

            ' Rows are read by handle from 0 to RowCount - 1, so myTable follows the order the
            ' grid currently shows.
            For mIRow = 0 To GridView.RowCount - 1
                myRow = myTable.NewRow
                ' Only these 21 columns are carried over; any other Podetail column in the new
                ' rows keeps its DataTable default.
                myRow("Item") = GridView.GetRowCellValue(mIRow, GridView.Columns("Item"))
                myRow("Stcode") = GridView.GetRowCellValue(mIRow, GridView.Columns("Stcode"))
                myRow("Stdes") = GridView.GetRowCellValue(mIRow, GridView.Columns("Stdes"))
                myRow("Stgroupcode") = GridView.GetRowCellValue(mIRow, GridView.Columns("Stgroupcode"))
                myRow("Stitem") = GridView.GetRowCellValue(mIRow, GridView.Columns("Stitem"))
                myRow("Usecount") = GridView.GetRowCellValue(mIRow, GridView.Columns("Usecount"))
                myRow("Stcut") = GridView.GetRowCellValue(mIRow, GridView.Columns("Stcut"))
                myRow("Locationcode") = GridView.GetRowCellValue(mIRow, GridView.Columns("Locationcode"))
                myRow("Cuttype") = GridView.GetRowCellValue(mIRow, GridView.Columns("Cuttype"))
                myRow("Costtype") = GridView.GetRowCellValue(mIRow, GridView.Columns("Costtype"))
                myRow("Stminus") = GridView.GetRowCellValue(mIRow, GridView.Columns("Stminus"))
                myRow("SNtype") = GridView.GetRowCellValue(mIRow, GridView.Columns("SNtype"))
                myRow("Quan") = GridView.GetRowCellValue(mIRow, GridView.Columns("Quan"))
                myRow("Stquan") = GridView.GetRowCellValue(mIRow, GridView.Columns("Stquan"))
                myRow("Cost") = GridView.GetRowCellValue(mIRow, GridView.Columns("Cost"))
                myRow("Sumcost") = GridView.GetRowCellValue(mIRow, GridView.Columns("Sumcost"))
                myRow("Reduceitempercent") = GridView.GetRowCellValue(mIRow, GridView.Columns("Reduceitempercent"))
                myRow("Reduceitemmoney") = GridView.GetRowCellValue(mIRow, GridView.Columns("Reduceitemmoney"))
                myRow("Amount") = GridView.GetRowCellValue(mIRow, GridView.Columns("Amount"))
                myRow("Buyacc") = GridView.GetRowCellValue(mIRow, GridView.Columns("Buyacc"))
                myRow("Vatcalc") = GridView.GetRowCellValue(mIRow, GridView.Columns("Vatcalc"))
                myTable.Rows.Add(myRow)

            Next

            ' A second, separate table with the same layout is filled so the reordered rows can be
            ' built while myTable is still being read.
            mySqlr = "Select * From Podetail Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySqlr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySqlr, myConn)
            End Select
            myDataset = New DataSet
            myAdapter.Fill(myDataset, "Podetail")
            myTable2 = myDataset.Tables("Podetail")

            mIRow = 0
            ' Example with rows A, B, C, D and C focused (handle 2): at index 1 the branch adds C
            ' then B, the index is bumped to 2 and Next makes it 3, so D follows and the result is
            ' A, C, B, D.
            For mIRow = 0 To myTable.Rows.Count - 1
                ' Only the row just above the focused one triggers the swap. A focus of 0 or any
                ' negative handle never matches, so the order is copied unchanged.
                If mIRow = mIRowFocus - 1 Then
                    myRow = myTable2.NewRow
                    ' The focused row (index + 1) is added first so it lands in the slot above its
                    ' old neighbour; when the last row is focused, index + 1 is still within the
                    ' table.
                    myRow("Item") = myTable.Rows(mIRow + 1).Item("Item")
                    myRow("Stcode") = myTable.Rows(mIRow + 1).Item("Stcode")
                    myRow("Stdes") = myTable.Rows(mIRow + 1).Item("Stdes")
                    myRow("Stgroupcode") = myTable.Rows(mIRow + 1).Item("Stgroupcode")
                    myRow("Stitem") = myTable.Rows(mIRow + 1).Item("Stitem")
                    myRow("Usecount") = myTable.Rows(mIRow + 1).Item("Usecount")
                    myRow("Stcut") = myTable.Rows(mIRow + 1).Item("Stcut")
                    myRow("Locationcode") = myTable.Rows(mIRow + 1).Item("Locationcode")
                    myRow("Cuttype") = myTable.Rows(mIRow + 1).Item("Cuttype")
                    myRow("Costtype") = myTable.Rows(mIRow + 1).Item("Costtype")
                    myRow("Stminus") = myTable.Rows(mIRow + 1).Item("Stminus")
                    myRow("SNtype") = myTable.Rows(mIRow + 1).Item("SNtype")
                    myRow("Quan") = myTable.Rows(mIRow + 1).Item("Quan")
                    myRow("Stquan") = myTable.Rows(mIRow + 1).Item("Stquan")
                    myRow("Cost") = myTable.Rows(mIRow + 1).Item("Cost")
                    myRow("Sumcost") = myTable.Rows(mIRow + 1).Item("Sumcost")
                    myRow("Reduceitempercent") = myTable.Rows(mIRow + 1).Item("Reduceitempercent")
                    myRow("Reduceitemmoney") = myTable.Rows(mIRow + 1).Item("Reduceitemmoney")
                    myRow("Amount") = myTable.Rows(mIRow + 1).Item("Amount")
                    myRow("Buyacc") = myTable.Rows(mIRow + 1).Item("Buyacc")
                    myRow("Vatcalc") = myTable.Rows(mIRow + 1).Item("Vatcalc")
                    myTable2.Rows.Add(myRow)

                    ' The row that was above the focused one is added second, taking the focused
                    ' row's former position.
                    myRow = myTable2.NewRow()
                    myRow("Item") = myTable.Rows(mIRow).Item("Item")
                    myRow("Stcode") = myTable.Rows(mIRow).Item("Stcode")
                    myRow("Stdes") = myTable.Rows(mIRow).Item("Stdes")
                    myRow("Stgroupcode") = myTable.Rows(mIRow).Item("Stgroupcode")
                    myRow("Stitem") = myTable.Rows(mIRow).Item("Stitem")
                    myRow("Usecount") = myTable.Rows(mIRow).Item("Usecount")
                    myRow("Stcut") = myTable.Rows(mIRow).Item("Stcut")
                    myRow("Locationcode") = myTable.Rows(mIRow).Item("Locationcode")
                    myRow("Cuttype") = myTable.Rows(mIRow).Item("Cuttype")
                    myRow("Costtype") = myTable.Rows(mIRow).Item("Costtype")
                    myRow("Stminus") = myTable.Rows(mIRow).Item("Stminus")
                    myRow("SNtype") = myTable.Rows(mIRow).Item("SNtype")
                    myRow("Quan") = myTable.Rows(mIRow).Item("Quan")
                    myRow("Stquan") = myTable.Rows(mIRow).Item("Stquan")
                    myRow("Cost") = myTable.Rows(mIRow).Item("Cost")
                    myRow("Sumcost") = myTable.Rows(mIRow).Item("Sumcost")
                    myRow("Reduceitempercent") = myTable.Rows(mIRow).Item("Reduceitempercent")
                    myRow("Reduceitemmoney") = myTable.Rows(mIRow).Item("Reduceitemmoney")
                    myRow("Amount") = myTable.Rows(mIRow).Item("Amount")
                    myRow("Buyacc") = myTable.Rows(mIRow).Item("Buyacc")
                    myRow("Vatcalc") = myTable.Rows(mIRow).Item("Vatcalc")
                    myTable2.Rows.Add(myRow)
                    ' Bumping the loop variable skips the focused row on the next pass, since it
                    ' has already been added; without this it would appear twice.
                    mIRow += 1
                Else
                    ' Every row outside the swapped pair is copied in its original position, with
                    ' its own Item value unchanged.
                    myRow = myTable2.NewRow()
                    myRow("Item") = myTable.Rows(mIRow).Item("Item")
                    myRow("Stcode") = myTable.Rows(mIRow).Item("Stcode")
                    myRow("Stdes") = myTable.Rows(mIRow).Item("Stdes")
                    myRow("Stgroupcode") = myTable.Rows(mIRow).Item("Stgroupcode")
                    myRow("Stitem") = myTable.Rows(mIRow).Item("Stitem")
                    myRow("Usecount") = myTable.Rows(mIRow).Item("Usecount")
                    myRow("Stcut") = myTable.Rows(mIRow).Item("Stcut")
                    myRow("Locationcode") = myTable.Rows(mIRow).Item("Locationcode")
                    myRow("Cuttype") = myTable.Rows(mIRow).Item("Cuttype")
                    myRow("Costtype") = myTable.Rows(mIRow).Item("Costtype")
                    myRow("Stminus") = myTable.Rows(mIRow).Item("Stminus")
                    myRow("SNtype") = myTable.Rows(mIRow).Item("SNtype")
                    myRow("Quan") = myTable.Rows(mIRow).Item("Quan")
                    myRow("Stquan") = myTable.Rows(mIRow).Item("Stquan")
                    myRow("Cost") = myTable.Rows(mIRow).Item("Cost")
                    myRow("Sumcost") = myTable.Rows(mIRow).Item("Sumcost")
                    myRow("Reduceitempercent") = myTable.Rows(mIRow).Item("Reduceitempercent")
                    myRow("Reduceitemmoney") = myTable.Rows(mIRow).Item("Reduceitemmoney")
                    myRow("Amount") = myTable.Rows(mIRow).Item("Amount")
                    myRow("Buyacc") = myTable.Rows(mIRow).Item("Buyacc")
                    myRow("Vatcalc") = myTable.Rows(mIRow).Item("Vatcalc")
                    myTable2.Rows.Add(myRow)
                End If
            Next
            ' Binding replaces the grid's rows with the reordered table. Nothing is written back
            ' to the database, since the adapters are used only to fill.
            GridControl.DataSource = myTable2
            ' The focus follows the moved row to its new position. If the focus was on row 0, it
            ' stays there.
            If mIRowFocus > 0 Then
                ' The moved row now sits one handle lower, so in the example focus goes from 2 to
                ' 1 and stays on C.
                GridView.FocusedRowHandle = mIRowFocus - 1
            Else
                ' With a focus of 0 or below no swap happened, so the original handle is kept.
                GridView.FocusedRowHandle = mIRowFocus
            End If
            ' The flag is set only after the data source and focus have both been replaced.
            mChkLoop = True
            ' The filled DataTables are disconnected copies, so the grid keeps working after the
            ' connection closes.
            myConn.Close()
        Catch ex As Exception
            ' On failure the grid keeps its previous data and order, and the exception is not
            ' raised to the caller.
            mChkLoop = True
            ' The connection is closed here too, so a failure part-way does not leave the shared
            ' myConn open for the next call.
            myConn.Close()
            ' mErrorMsg is placed before the exception text in the message shown to the user.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
End Class
