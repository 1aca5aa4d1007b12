' Moves the focused row of the presale detail grid up one place by rebuilding the grid's whole
' list instead of editing rows in place. The click handler opens a connection chosen by
' myDatabasetype and fills two Presaledetail tables from the same query. It copies every grid row
' into the first table, then copies that table into the second with the focused row and its upper
' neighbour swapped. The second table becomes the grid's data source, and focus follows the moved
' row. The handler assigns the shared form fields myConn, myCmd and myAdapter, which stay set
' after it returns.
Partial Public Class Frm_presale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With rows A, B, C and the focus on C (handle 2), the result is A, C, B with the focus on
    ''' handle 1; with the focus on the first row the order does not change.
    ''' </summary>
    Private Sub BtnMoveuprow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMoveuprow.Click
        ' mChkLoop becomes True again after the new list has been bound and focused, or after a
        ' failed step.
        mChkLoop = False
        ' myDatabasetype picks the provider: 0 for OleDb, 1 for the SQL Server client and 2 for
        ' MySQL. The same choice is repeated for each adapter below, so for each of these values
        ' the connection, commands and adapters come from one provider.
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

        Dim mySQL As String = ""
        Dim mAdapter As DataSet
        Dim i, n, m As Integer
        Dim mRow As DataRow
        ' The focused handle is read before anything is rebound, because setting a new DataSource
        ' replaces the grid's rows; n is the position that will be swapped with n - 1.
        n = GridView.FocusedRowHandle
        m = 0

        Dim dt, dt1 As DataTable
        Try
            With myConn
                ' Closing first lets the connection string be reassigned, since ADO.NET
                ' connections do not accept a new connection string while open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn : .Open()
            End With

            ' This query is used to obtain a DataTable with the Presaledetail columns, so NewRow
            ' below yields rows carrying the same fields the grid shows.
            mySQL = "Select * From Presaledetail Where Docno='XXXXBlankXXXX' "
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
            mAdapter = New DataSet
            myAdapter.Fill(mAdapter, "Presaledetail")
            dt = mAdapter.Tables("Presaledetail")

            ' Handles 0 through RowCount - 1 are read in order, so each row's index in dt matches
            ' the handle stored in n. The Item value is copied unchanged, so item numbers travel
            ' with their rows rather than being renumbered after the swap.
            For i = 0 To GridView.RowCount - 1
                mRow = dt.NewRow
                mRow("Item") = GridView.GetRowCellValue(i, GridView.Columns("Item"))
                mRow("Stcode") = GridView.GetRowCellValue(i, GridView.Columns("Stcode"))
                mRow("Stdes") = GridView.GetRowCellValue(i, GridView.Columns("Stdes"))
                mRow("Stgroupcode") = GridView.GetRowCellValue(i, GridView.Columns("Stgroupcode"))
                mRow("Stitem") = GridView.GetRowCellValue(i, GridView.Columns("Stitem"))
                mRow("Usecount") = GridView.GetRowCellValue(i, GridView.Columns("Usecount"))
                mRow("Stcut") = GridView.GetRowCellValue(i, GridView.Columns("Stcut"))
                mRow("Locationcode") = GridView.GetRowCellValue(i, GridView.Columns("Locationcode"))
                mRow("Cuttype") = GridView.GetRowCellValue(i, GridView.Columns("Cuttype"))
                mRow("Costtype") = GridView.GetRowCellValue(i, GridView.Columns("Costtype"))
                mRow("Stminus") = GridView.GetRowCellValue(i, GridView.Columns("Stminus"))
                mRow("SNtype") = GridView.GetRowCellValue(i, GridView.Columns("SNtype"))
                mRow("SNshow") = GridView.GetRowCellValue(i, GridView.Columns("SNshow"))
                mRow("Quan") = GridView.GetRowCellValue(i, GridView.Columns("Quan"))
                mRow("Stquan") = GridView.GetRowCellValue(i, GridView.Columns("Stquan"))
                mRow("Price") = GridView.GetRowCellValue(i, GridView.Columns("Price"))
                mRow("Sumprice") = GridView.GetRowCellValue(i, GridView.Columns("Sumprice"))
                mRow("Cost") = GridView.GetRowCellValue(i, GridView.Columns("Cost"))
                mRow("Sumcost") = GridView.GetRowCellValue(i, GridView.Columns("Sumcost"))
                mRow("Reduceitempercent") = GridView.GetRowCellValue(i, GridView.Columns("Reduceitempercent"))
                mRow("Reduceitemmoney") = GridView.GetRowCellValue(i, GridView.Columns("Reduceitemmoney"))
                mRow("Amount") = GridView.GetRowCellValue(i, GridView.Columns("Amount"))
                mRow("Freestatus") = GridView.GetRowCellValue(i, GridView.Columns("Freestatus"))
                mRow("Freelink") = GridView.GetRowCellValue(i, GridView.Columns("Freelink"))
                mRow("Saleacc") = GridView.GetRowCellValue(i, GridView.Columns("Saleacc"))
                mRow("Vatcalc") = GridView.GetRowCellValue(i, GridView.Columns("Vatcalc"))
                dt.Rows.Add(mRow)
            Next

            ' A second table is filled from the same query because dt now holds the grid rows, and
            ' the reordered rows need a separate target of the same shape.
            mySQL = "Select * From Presaledetail Where Docno='XXXXBlankXXXX' "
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
            mAdapter = New DataSet
            myAdapter.Fill(mAdapter, "Presaledetail")
            dt1 = mAdapter.Tables("Presaledetail")
            ' Everything after this point works on the in-memory tables, so the connection is
            ' closed before the reorder loop.
            myConn.Close()
            i = 0
            ' Worked case with n = 2 and rows A, B, C: i = 0 copies A; i = 1 equals n - 1, so C
            ' and then B are added and i becomes 2; Next then moves i to 3 and the loop ends,
            ' giving A, C, B.
            For i = 0 To dt.Rows.Count - 1
                ' When n is 0 or negative, n - 1 is below 0 and never matches, so every row is
                ' copied in its old order. The swap reads index i + 1, which equals n and is in
                ' range whenever n is at most dt.Rows.Count - 1.
                If i = n - 1 Then
                    ' The focused row (index i + 1, which is n) is added first so that it lands
                    ' one place higher.
                    mRow = dt1.NewRow
                    mRow("Item") = dt.Rows(i + 1).Item("Item")
                    mRow("Stcode") = dt.Rows(i + 1).Item("Stcode")
                    mRow("Stdes") = dt.Rows(i + 1).Item("Stdes")
                    mRow("Stgroupcode") = dt.Rows(i + 1).Item("Stgroupcode")
                    mRow("Stitem") = dt.Rows(i + 1).Item("Stitem")
                    mRow("Usecount") = dt.Rows(i + 1).Item("Usecount")
                    mRow("Stcut") = dt.Rows(i + 1).Item("Stcut")
                    mRow("Locationcode") = dt.Rows(i + 1).Item("Locationcode")
                    mRow("Cuttype") = dt.Rows(i + 1).Item("Cuttype")
                    mRow("Costtype") = dt.Rows(i + 1).Item("Costtype")
                    mRow("Stminus") = dt.Rows(i + 1).Item("Stminus")
                    mRow("SNtype") = dt.Rows(i + 1).Item("SNtype")
                    mRow("SNshow") = dt.Rows(i + 1).Item("SNshow")
                    mRow("Quan") = dt.Rows(i + 1).Item("Quan")
                    mRow("Stquan") = dt.Rows(i + 1).Item("Stquan")
                    mRow("Price") = dt.Rows(i + 1).Item("Price")
                    mRow("Sumprice") = dt.Rows(i + 1).Item("Sumprice")
                    mRow("Cost") = dt.Rows(i + 1).Item("Cost")
                    mRow("Sumcost") = dt.Rows(i + 1).Item("Sumcost")
                    mRow("Reduceitempercent") = dt.Rows(i + 1).Item("Reduceitempercent")
                    mRow("Reduceitemmoney") = dt.Rows(i + 1).Item("Reduceitemmoney")
                    mRow("Amount") = dt.Rows(i + 1).Item("Amount")
                    mRow("Freestatus") = dt.Rows(i + 1).Item("Freestatus")
                    mRow("Freelink") = dt.Rows(i + 1).Item("Freelink")
                    mRow("Saleacc") = dt.Rows(i + 1).Item("Saleacc")
                    mRow("Vatcalc") = dt.Rows(i + 1).Item("Vatcalc")
                    dt1.Rows.Add(mRow)
                    ' The row that was above the focused one is added second, taking the focused
                    ' row's old place.
                    mRow = dt1.NewRow
                    mRow("Item") = dt.Rows(i).Item("Item")
                    mRow("Stcode") = dt.Rows(i).Item("Stcode")
                    mRow("Stdes") = dt.Rows(i).Item("Stdes")
                    mRow("Stgroupcode") = dt.Rows(i).Item("Stgroupcode")
                    mRow("Stitem") = dt.Rows(i).Item("Stitem")
                    mRow("Usecount") = dt.Rows(i).Item("Usecount")
                    mRow("Stcut") = dt.Rows(i).Item("Stcut")
                    mRow("Locationcode") = dt.Rows(i).Item("Locationcode")
                    mRow("Cuttype") = dt.Rows(i).Item("Cuttype")
                    mRow("Costtype") = dt.Rows(i).Item("Costtype")
                    mRow("Stminus") = dt.Rows(i).Item("Stminus")
                    mRow("SNtype") = dt.Rows(i).Item("SNtype")
                    mRow("SNshow") = dt.Rows(i).Item("SNshow")
                    mRow("Quan") = dt.Rows(i).Item("Quan")
                    mRow("Stquan") = dt.Rows(i).Item("Stquan")
                    mRow("Price") = dt.Rows(i).Item("Price")
                    mRow("Sumprice") = dt.Rows(i).Item("Sumprice")
                    mRow("Cost") = dt.Rows(i).Item("Cost")
                    mRow("Sumcost") = dt.Rows(i).Item("Sumcost")
                    mRow("Reduceitempercent") = dt.Rows(i).Item("Reduceitempercent")
                    mRow("Reduceitemmoney") = dt.Rows(i).Item("Reduceitemmoney")
                    mRow("Amount") = dt.Rows(i).Item("Amount")
                    mRow("Freestatus") = dt.Rows(i).Item("Freestatus")
                    mRow("Freelink") = dt.Rows(i).Item("Freelink")
                    mRow("Saleacc") = dt.Rows(i).Item("Saleacc")
                    mRow("Vatcalc") = dt.Rows(i).Item("Vatcalc")
                    dt1.Rows.Add(mRow)
                    ' Raising i here, together with the For loop's own step, skips index n, which
                    ' was already copied as part of the swap.
                    i = i + 1
                Else
                    ' Rows away from the swap are copied unchanged and keep their relative order.
                    mRow = dt1.NewRow
                    mRow("Item") = dt.Rows(i).Item("Item")
                    mRow("Stcode") = dt.Rows(i).Item("Stcode")
                    mRow("Stdes") = dt.Rows(i).Item("Stdes")
                    mRow("Stgroupcode") = dt.Rows(i).Item("Stgroupcode")
                    mRow("Stitem") = dt.Rows(i).Item("Stitem")
                    mRow("Usecount") = dt.Rows(i).Item("Usecount")
                    mRow("Stcut") = dt.Rows(i).Item("Stcut")
                    mRow("Locationcode") = dt.Rows(i).Item("Locationcode")
                    mRow("Cuttype") = dt.Rows(i).Item("Cuttype")
                    mRow("Costtype") = dt.Rows(i).Item("Costtype")
                    mRow("Stminus") = dt.Rows(i).Item("Stminus")
                    mRow("SNtype") = dt.Rows(i).Item("SNtype")
                    mRow("SNshow") = dt.Rows(i).Item("SNshow")
                    mRow("Quan") = dt.Rows(i).Item("Quan")
                    mRow("Stquan") = dt.Rows(i).Item("Stquan")
                    mRow("Price") = dt.Rows(i).Item("Price")
                    mRow("Sumprice") = dt.Rows(i).Item("Sumprice")
                    mRow("Cost") = dt.Rows(i).Item("Cost")
                    mRow("Sumcost") = dt.Rows(i).Item("Sumcost")
                    mRow("Reduceitempercent") = dt.Rows(i).Item("Reduceitempercent")
                    mRow("Reduceitemmoney") = dt.Rows(i).Item("Reduceitemmoney")
                    mRow("Amount") = dt.Rows(i).Item("Amount")
                    mRow("Freestatus") = dt.Rows(i).Item("Freestatus")
                    mRow("Freelink") = dt.Rows(i).Item("Freelink")
                    mRow("Saleacc") = dt.Rows(i).Item("Saleacc")
                    mRow("Vatcalc") = dt.Rows(i).Item("Vatcalc")
                    dt1.Rows.Add(mRow)
                End If
            Next
            ' Binding dt1 replaces the grid's list as a whole; dt is not used after this point.
            GridControl.DataSource = dt1
            ' Focus moves to n - 1 so the moved row stays selected. At n = 0 no swap happened, so
            ' the focus stays on the first row.
            If n > 0 Then
                GridView.FocusedRowHandle = n - 1
            Else
                GridView.FocusedRowHandle = n
            End If
            mChkLoop = True
        Catch ex As Exception
            mChkLoop = True
            ' The connection is closed here as well, because a failure during the fills leaves it
            ' open.
            myConn.Close()
            ' The message shown is mErrorMsg followed by the exception text. An exception raised
            ' before the binding step leaves the grid's data source as it was.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
End Class
