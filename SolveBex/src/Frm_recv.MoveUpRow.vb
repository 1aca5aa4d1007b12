' Moves the focused line of the receiving-detail grid up by one place by rebuilding the grid's
' whole data source. The click handler first opens a connection for the provider picked by
' myDatabasetype and loads a Recvdetail query to get a table with its columns. It copies every
' grid row into that table, then loads a second table the same way and refills it in the new order
' with the focused row and the row above it swapped. Finally it binds the second table to the grid
' and moves the focus with the row.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_recv
    Inherits System.Windows.Forms.Form

    Private Sub BtnMoveuprow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMoveuprow.Click
        ' mChkLoop is set True again after the new source is bound, or after a failed step.
        mChkLoop = False
        ' The form-level myConn and myCmd are replaced on each click, with 0 meaning OleDb, 1
        ' meaning SQL Server and 2 meaning MySQL; any other value leaves the objects from before
        ' in place.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim ds As DataSet
        Dim strSQL As String = ""
        Dim ia As Integer
        Dim RowIndex As Integer
        Dim NewRowIndex As Integer
        Dim tbl As DataTable
        Dim tblTRG As DataTable
        Dim objdr As OleDb.OleDbDataReader
        Dim objdrSQL As SqlDataReader
        Dim objdrMySQL As MySqlDataReader
        Dim dr As DataRow
        ' The focused handle is read before the grid is rebound, because binding a new source
        ' resets what the grid shows.
        RowIndex = GridView.FocusedRowHandle
        NewRowIndex = 0
        Try

            With myConn
                ' A connection's ConnectionString cannot be changed while it is open, so a
                ' connection left open from earlier use is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' This query serves only to give a DataTable whose columns match Recvdetail; the grid
            ' rows are then added to it.
            strSQL = "Select * From Recvdetail Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSQL, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(strSQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSQL, myConn)
            End Select
            ds = New DataSet
            myAdapter.Fill(ds, "Recvdetail")
            tbl = ds.Tables("Recvdetail")

            ' Copies the grid rows in index order from 0 to RowCount - 1, so tbl row n equals grid
            ' row n; an empty grid leaves tbl with no added rows. Only these 22 columns are
            ' filled, and any other Recvdetail column keeps its DataTable default.
            For ia = 0 To GridView.RowCount - 1
                dr = tbl.NewRow
                dr.Item("Item") = GridView.GetRowCellValue(ia, GridView.Columns("Item"))
                dr.Item("Stcode") = GridView.GetRowCellValue(ia, GridView.Columns("Stcode"))
                dr.Item("Stdes") = GridView.GetRowCellValue(ia, GridView.Columns("Stdes"))
                dr.Item("Stgroupcode") = GridView.GetRowCellValue(ia, GridView.Columns("Stgroupcode"))
                dr.Item("Stitem") = GridView.GetRowCellValue(ia, GridView.Columns("Stitem"))
                dr.Item("Usecount") = GridView.GetRowCellValue(ia, GridView.Columns("Usecount"))
                dr.Item("Stcut") = GridView.GetRowCellValue(ia, GridView.Columns("Stcut"))
                dr.Item("Locationcode") = GridView.GetRowCellValue(ia, GridView.Columns("Locationcode"))
                dr.Item("Cuttype") = GridView.GetRowCellValue(ia, GridView.Columns("Cuttype"))
                dr.Item("Costtype") = GridView.GetRowCellValue(ia, GridView.Columns("Costtype"))
                dr.Item("Stminus") = GridView.GetRowCellValue(ia, GridView.Columns("Stminus"))
                dr.Item("SNtype") = GridView.GetRowCellValue(ia, GridView.Columns("SNtype"))
                dr.Item("SNshow") = GridView.GetRowCellValue(ia, GridView.Columns("SNshow"))
                dr.Item("Quan") = GridView.GetRowCellValue(ia, GridView.Columns("Quan"))
                dr.Item("Stquan") = GridView.GetRowCellValue(ia, GridView.Columns("Stquan"))
                dr.Item("Cost") = GridView.GetRowCellValue(ia, GridView.Columns("Cost"))
                dr.Item("Sumcost") = GridView.GetRowCellValue(ia, GridView.Columns("Sumcost"))
                dr.Item("Reduceitempercent") = GridView.GetRowCellValue(ia, GridView.Columns("Reduceitempercent"))
                dr.Item("Reduceitemmoney") = GridView.GetRowCellValue(ia, GridView.Columns("Reduceitemmoney"))
                dr.Item("Amount") = GridView.GetRowCellValue(ia, GridView.Columns("Amount"))
                dr.Item("Buyacc") = GridView.GetRowCellValue(ia, GridView.Columns("Buyacc"))
                dr.Item("Vatcalc") = GridView.GetRowCellValue(ia, GridView.Columns("Vatcalc"))
                tbl.Rows.Add(dr)
            Next ia

            ' A second table with the same columns is needed, because a DataRow belongs to one
            ' table and cannot be added to another; each row is rebuilt with NewRow instead.
            strSQL = "Select * From Recvdetail Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(strSQL, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(strSQL, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strSQL, myConn)
            End Select

            ds = New DataSet
            myAdapter.Fill(ds, "Recvdetail")
            tblTRG = ds.Tables("Recvdetail")

            ia = 0
            ' Walks tbl once and writes each row to tblTRG. For example, with rows A, B, C, D and
            ' C focused (RowIndex 2), ia 0 writes A, ia 1 writes C then B and skips to 3, and ia 3
            ' writes D, giving A, C, B, D.
            For ia = 0 To tbl.Rows.Count - 1
                ' Only the row just above the focused one triggers the swap. When RowIndex is 0 or
                ' negative, no index matches, and the table is copied unchanged.
                If ia = RowIndex - 1 Then
                    dr = tblTRG.NewRow
                    ' Writes the focused row, at index ia + 1, first. It is always within range,
                    ' because RowIndex is at most the last row index.
                    dr.Item("Item") = tbl.Rows(ia + 1).Item("Item")
                    dr.Item("Stcode") = tbl.Rows(ia + 1).Item("Stcode")
                    dr.Item("Stdes") = tbl.Rows(ia + 1).Item("Stdes")
                    dr.Item("Stgroupcode") = tbl.Rows(ia + 1).Item("Stgroupcode")
                    dr.Item("Stitem") = tbl.Rows(ia + 1).Item("Stitem")
                    dr.Item("Usecount") = tbl.Rows(ia + 1).Item("Usecount")
                    dr.Item("Stcut") = tbl.Rows(ia + 1).Item("Stcut")
                    dr.Item("Locationcode") = tbl.Rows(ia + 1).Item("Locationcode")
                    dr.Item("Cuttype") = tbl.Rows(ia + 1).Item("Cuttype")
                    dr.Item("Costtype") = tbl.Rows(ia + 1).Item("Costtype")
                    dr.Item("Stminus") = tbl.Rows(ia + 1).Item("Stminus")
                    dr.Item("SNtype") = tbl.Rows(ia + 1).Item("SNtype")
                    dr.Item("SNshow") = tbl.Rows(ia + 1).Item("SNshow")
                    dr.Item("Quan") = tbl.Rows(ia + 1).Item("Quan")
                    dr.Item("Stquan") = tbl.Rows(ia + 1).Item("Stquan")
                    dr.Item("Cost") = tbl.Rows(ia + 1).Item("Cost")
                    dr.Item("Sumcost") = tbl.Rows(ia + 1).Item("Sumcost")
                    dr.Item("Reduceitempercent") = tbl.Rows(ia + 1).Item("Reduceitempercent")
                    dr.Item("Reduceitemmoney") = tbl.Rows(ia + 1).Item("Reduceitemmoney")
                    dr.Item("Amount") = tbl.Rows(ia + 1).Item("Amount")
                    dr.Item("Buyacc") = tbl.Rows(ia + 1).Item("Buyacc")
                    dr.Item("Vatcalc") = tbl.Rows(ia + 1).Item("Vatcalc")
                    tblTRG.Rows.Add(dr)
                    dr = tblTRG.NewRow
                    ' Writes the row that was above second, so it ends up one place lower. The
                    ' Item values move with their rows and are not renumbered.
                    dr.Item("Item") = tbl.Rows(ia).Item("Item")
                    dr.Item("Stcode") = tbl.Rows(ia).Item("Stcode")
                    dr.Item("Stdes") = tbl.Rows(ia).Item("Stdes")
                    dr.Item("Stgroupcode") = tbl.Rows(ia).Item("Stgroupcode")
                    dr.Item("Stitem") = tbl.Rows(ia).Item("Stitem")
                    dr.Item("Usecount") = tbl.Rows(ia).Item("Usecount")
                    dr.Item("Stcut") = tbl.Rows(ia).Item("Stcut")
                    dr.Item("Locationcode") = tbl.Rows(ia).Item("Locationcode")
                    dr.Item("Cuttype") = tbl.Rows(ia).Item("Cuttype")
                    dr.Item("Costtype") = tbl.Rows(ia).Item("Costtype")
                    dr.Item("Stminus") = tbl.Rows(ia).Item("Stminus")
                    dr.Item("SNtype") = tbl.Rows(ia).Item("SNtype")
                    dr.Item("SNshow") = tbl.Rows(ia).Item("SNshow")
                    dr.Item("Quan") = tbl.Rows(ia).Item("Quan")
                    dr.Item("Stquan") = tbl.Rows(ia).Item("Stquan")
                    dr.Item("Cost") = tbl.Rows(ia).Item("Cost")
                    dr.Item("Sumcost") = tbl.Rows(ia).Item("Sumcost")
                    dr.Item("Reduceitempercent") = tbl.Rows(ia).Item("Reduceitempercent")
                    dr.Item("Reduceitemmoney") = tbl.Rows(ia).Item("Reduceitemmoney")
                    dr.Item("Amount") = tbl.Rows(ia).Item("Amount")
                    dr.Item("Buyacc") = tbl.Rows(ia).Item("Buyacc")
                    dr.Item("Vatcalc") = tbl.Rows(ia).Item("Vatcalc")
                    tblTRG.Rows.Add(dr)
                    ' Raising the loop variable here, together with the For step, skips index ia +
                    ' 1, which was already written above.
                    ia += 1
                Else
                    ' Every row outside the swapped pair is copied in its original position.
                    dr = tblTRG.NewRow
                    dr.Item("Item") = tbl.Rows(ia).Item("Item")
                    dr.Item("Stcode") = tbl.Rows(ia).Item("Stcode")
                    dr.Item("Stdes") = tbl.Rows(ia).Item("Stdes")
                    dr.Item("Stgroupcode") = tbl.Rows(ia).Item("Stgroupcode")
                    dr.Item("Stitem") = tbl.Rows(ia).Item("Stitem")
                    dr.Item("Usecount") = tbl.Rows(ia).Item("Usecount")
                    dr.Item("Stcut") = tbl.Rows(ia).Item("Stcut")
                    dr.Item("Locationcode") = tbl.Rows(ia).Item("Locationcode")
                    dr.Item("Cuttype") = tbl.Rows(ia).Item("Cuttype")
                    dr.Item("Costtype") = tbl.Rows(ia).Item("Costtype")
                    dr.Item("Stminus") = tbl.Rows(ia).Item("Stminus")
                    dr.Item("SNtype") = tbl.Rows(ia).Item("SNtype")
                    dr.Item("SNshow") = tbl.Rows(ia).Item("SNshow")
                    dr.Item("Quan") = tbl.Rows(ia).Item("Quan")
                    dr.Item("Stquan") = tbl.Rows(ia).Item("Stquan")
                    dr.Item("Cost") = tbl.Rows(ia).Item("Cost")
                    dr.Item("Sumcost") = tbl.Rows(ia).Item("Sumcost")
                    dr.Item("Reduceitempercent") = tbl.Rows(ia).Item("Reduceitempercent")
                    dr.Item("Reduceitemmoney") = tbl.Rows(ia).Item("Reduceitemmoney")
                    dr.Item("Amount") = tbl.Rows(ia).Item("Amount")
                    dr.Item("Buyacc") = tbl.Rows(ia).Item("Buyacc")
                    dr.Item("Vatcalc") = tbl.Rows(ia).Item("Vatcalc")
                    tblTRG.Rows.Add(dr)
                End If
            Next
            ' Rebinding replaces the grid's rows with tblTRG. The in-memory tables are the only
            ' thing changed, and nothing is written back to the database.
            GridControl.DataSource = tblTRG
            ' The focus follows the moved row to its new index. When RowIndex is 0 or less, no
            ' move happened, so the focus stays where it was.
            If RowIndex > 0 Then
                GridView.FocusedRowHandle = RowIndex - 1
            Else
                GridView.FocusedRowHandle = RowIndex
            End If
            mChkLoop = True
            ' The connection is closed after each click, and the next click opens it again.
            myConn.Close()
        Catch ex As Exception
            ' On any failure the grid keeps its previous data source.
            mChkLoop = True
            ' The connection is closed here too, so a failed step does not leave it open.
            myConn.Close()
            ' mErrorMsg is put before the exception text, and the message is shown as a warning.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub


End Class
