' Moves the focused line of the sale-detail grid up one position by rebuilding the grid's data
' table in a new order. The button handler opens a connection of the kind chosen by the form's
' database-type setting. It uses a Saledetail query to get tables with that table's columns,
' copies every grid row into one, then copies those rows into a second one while swapping the
' focused row with the row above it. The second table becomes the grid's data source and focus
' follows the moved row; the code only reads from the database and never writes to it. Form-level
' fields hold the connection, adapter, connection string, provider choice and the flag cleared at
' the start.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cleared first and set to True again after the grid has been rebound, or when the move
    ''' throws part way through.
    ''' </summary>
    Private Sub BtnMoveuprow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMoveuprow.Click
        mChkLoop = False
        ' The provider is picked by myDatabasetype: 0 for OLE DB, 1 for the SQL Server client, 2
        ' for MySQL. Any other value leaves myConn and myCmd as they were before this call.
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
        Dim sqlselect As String = ""
        Dim i As Integer
        ' Captured up front, because both the swap point and the focus set at the end are worked
        ' out from this one value.
        Dim movefocusrow As Integer = GridView.FocusedRowHandle
        Dim mDs As DataSet
        Dim mDt As DataTable
        Dim mDt1 As DataTable
        Dim mR As DataRow
        Dim MyOleDbDataReader As OleDbDataReader
        Dim MysqlDataReader As SqlDataReader
        Dim MyMySqlDataReader As MySqlDataReader
        Dim ic As Integer = 0
        Try
            With myConn
                ' Closes a connection left open by an earlier call, since an ADO.NET connection's
                ' string cannot be reassigned while it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' This query supplies Saledetail's column layout: Fill creates the table with those
            ' columns. Any rows that do match the Docno literal would sit ahead of the grid rows
            ' added below.
            sqlselect = "Select * From Saledetail Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(sqlselect, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(sqlselect, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(sqlselect, myConn)
            End Select
            mDs = New DataSet
            myAdapter.Fill(mDs, "Saledetail")
            mDt = mDs.Tables("Saledetail")
            ' Copies the 26 listed columns of each grid row, using the loop index as the row
            ' handle. Saledetail columns not listed keep the new row's default value.
            For i = 0 To GridView.RowCount - 1
                mR = mDt.NewRow
                ' If a name is absent from the Saledetail table, the DataRow indexer throws and
                ' control passes to the Catch with nothing rebound.
                mR("Item") = GridView.GetRowCellValue(i, GridView.Columns("Item"))
                mR("Stcode") = GridView.GetRowCellValue(i, GridView.Columns("Stcode"))
                mR("Stdes") = GridView.GetRowCellValue(i, GridView.Columns("Stdes"))
                mR("Stgroupcode") = GridView.GetRowCellValue(i, GridView.Columns("Stgroupcode"))
                mR("Stitem") = GridView.GetRowCellValue(i, GridView.Columns("Stitem"))
                mR("Usecount") = GridView.GetRowCellValue(i, GridView.Columns("Usecount"))
                mR("Stcut") = GridView.GetRowCellValue(i, GridView.Columns("Stcut"))
                mR("Locationcode") = GridView.GetRowCellValue(i, GridView.Columns("Locationcode"))
                mR("Cuttype") = GridView.GetRowCellValue(i, GridView.Columns("Cuttype"))
                mR("Costtype") = GridView.GetRowCellValue(i, GridView.Columns("Costtype"))
                mR("Stminus") = GridView.GetRowCellValue(i, GridView.Columns("Stminus"))
                mR("SNtype") = GridView.GetRowCellValue(i, GridView.Columns("SNtype"))
                mR("SNshow") = GridView.GetRowCellValue(i, GridView.Columns("SNshow"))
                mR("Quan") = GridView.GetRowCellValue(i, GridView.Columns("Quan"))
                mR("Stquan") = GridView.GetRowCellValue(i, GridView.Columns("Stquan"))
                mR("Price") = GridView.GetRowCellValue(i, GridView.Columns("Price"))
                mR("Sumprice") = GridView.GetRowCellValue(i, GridView.Columns("Sumprice"))
                mR("Cost") = GridView.GetRowCellValue(i, GridView.Columns("Cost"))
                mR("Sumcost") = GridView.GetRowCellValue(i, GridView.Columns("Sumcost"))
                mR("Reduceitempercent") = GridView.GetRowCellValue(i, GridView.Columns("Reduceitempercent"))
                mR("Reduceitemmoney") = GridView.GetRowCellValue(i, GridView.Columns("Reduceitemmoney"))
                mR("Amount") = GridView.GetRowCellValue(i, GridView.Columns("Amount"))
                mR("Freestatus") = GridView.GetRowCellValue(i, GridView.Columns("Freestatus"))
                mR("Freelink") = GridView.GetRowCellValue(i, GridView.Columns("Freelink"))
                mR("Saleacc") = GridView.GetRowCellValue(i, GridView.Columns("Saleacc"))
                mR("Vatcalc") = GridView.GetRowCellValue(i, GridView.Columns("Vatcalc"))
                mDt.Rows.Add(mR)
            Next
            ' A second fetch gives a separate table of the same layout to receive the reordered
            ' rows, while mDt stays as the source being read.
            sqlselect = "Select * From Saledetail Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(sqlselect, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(sqlselect, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(sqlselect, myConn)
            End Select
            mDs = New DataSet
            myAdapter.Fill(mDs, "Saledetail")
            mDt1 = mDs.Tables("Saledetail")
            i = 0
            ' The counter is also advanced inside the swap branch, and in VB.NET that change
            ' carries into the next iteration, so the row pulled up is not copied twice. Example
            ' with 4 rows and focus 2: i=0 copies row 0. At i=1 the branch matches, adds row 2
            ' then row 1, and sets i to 2. Next then makes i 3, which copies row 3, giving the
            ' order 0, 2, 1, 3.
            For i = 0 To mDt.Rows.Count - 1
                ' When focus is on the first row (0) or the handle is negative, movefocusrow - 1
                ' is below every index. The branch then never matches and the table is copied
                ' unchanged.
                If i = movefocusrow - 1 Then
                    mR = mDt1.NewRow
                    ' Row i+1 is the focused row; it is added first so it takes the slot above.
                    mR("Item") = mDt.Rows(i + 1)("Item")
                    mR("Stcode") = mDt.Rows(i + 1)("Stcode")
                    mR("Stdes") = mDt.Rows(i + 1)("Stdes")
                    mR("Stgroupcode") = mDt.Rows(i + 1)("Stgroupcode")
                    mR("Stitem") = mDt.Rows(i + 1)("Stitem")
                    mR("Usecount") = mDt.Rows(i + 1)("Usecount")
                    mR("Stcut") = mDt.Rows(i + 1)("Stcut")
                    mR("Locationcode") = mDt.Rows(i + 1)("Locationcode")
                    mR("Cuttype") = mDt.Rows(i + 1)("Cuttype")
                    mR("Costtype") = mDt.Rows(i + 1)("Costtype")
                    mR("Stminus") = mDt.Rows(i + 1)("Stminus")
                    mR("SNtype") = mDt.Rows(i + 1)("SNtype")
                    mR("SNshow") = mDt.Rows(i + 1)("SNshow")
                    mR("Quan") = mDt.Rows(i + 1)("Quan")
                    mR("Stquan") = mDt.Rows(i + 1)("Stquan")
                    mR("Price") = mDt.Rows(i + 1)("Price")
                    mR("Sumprice") = mDt.Rows(i + 1)("Sumprice")
                    mR("Cost") = mDt.Rows(i + 1)("Cost")
                    mR("Sumcost") = mDt.Rows(i + 1)("Sumcost")
                    mR("Reduceitempercent") = mDt.Rows(i + 1)("Reduceitempercent")
                    mR("Reduceitemmoney") = mDt.Rows(i + 1)("Reduceitemmoney")
                    mR("Amount") = mDt.Rows(i + 1)("Amount")
                    mR("Freestatus") = mDt.Rows(i + 1)("Freestatus")
                    mR("Freelink") = mDt.Rows(i + 1)("Freelink")
                    mR("Saleacc") = mDt.Rows(i + 1)("Saleacc")
                    mR("Vatcalc") = mDt.Rows(i + 1)("Vatcalc")
                    mDt1.Rows.Add(mR)

                    ' Then the former upper neighbour goes in, one slot lower than before.
                    mR = mDt1.NewRow
                    mR("Item") = mDt.Rows(i)("Item")
                    mR("Stcode") = mDt.Rows(i)("Stcode")
                    mR("Stdes") = mDt.Rows(i)("Stdes")
                    mR("Stgroupcode") = mDt.Rows(i)("Stgroupcode")
                    mR("Stitem") = mDt.Rows(i)("Stitem")
                    mR("Usecount") = mDt.Rows(i)("Usecount")
                    mR("Stcut") = mDt.Rows(i)("Stcut")
                    mR("Locationcode") = mDt.Rows(i)("Locationcode")
                    mR("Cuttype") = mDt.Rows(i)("Cuttype")
                    mR("Costtype") = mDt.Rows(i)("Costtype")
                    mR("Stminus") = mDt.Rows(i)("Stminus")
                    mR("SNtype") = mDt.Rows(i)("SNtype")
                    mR("SNshow") = mDt.Rows(i)("SNshow")
                    mR("Quan") = mDt.Rows(i)("Quan")
                    mR("Stquan") = mDt.Rows(i)("Stquan")
                    mR("Price") = mDt.Rows(i)("Price")
                    mR("Sumprice") = mDt.Rows(i)("Sumprice")
                    mR("Cost") = mDt.Rows(i)("Cost")
                    mR("Sumcost") = mDt.Rows(i)("Sumcost")
                    mR("Reduceitempercent") = mDt.Rows(i)("Reduceitempercent")
                    mR("Reduceitemmoney") = mDt.Rows(i)("Reduceitemmoney")
                    mR("Amount") = mDt.Rows(i)("Amount")
                    mR("Freestatus") = mDt.Rows(i)("Freestatus")
                    mR("Freelink") = mDt.Rows(i)("Freelink")
                    mR("Saleacc") = mDt.Rows(i)("Saleacc")
                    mR("Vatcalc") = mDt.Rows(i)("Vatcalc")
                    mDt1.Rows.Add(mR)
                    ' Skips the focused row, which was already written just above.
                    i = i + 1
                Else
                    ' Every row outside the swapped pair keeps its position.
                    mR = mDt1.NewRow
                    mR("Item") = mDt.Rows(i)("Item")
                    mR("Stcode") = mDt.Rows(i)("Stcode")
                    mR("Stdes") = mDt.Rows(i)("Stdes")
                    mR("Stgroupcode") = mDt.Rows(i)("Stgroupcode")
                    mR("Stitem") = mDt.Rows(i)("Stitem")
                    mR("Usecount") = mDt.Rows(i)("Usecount")
                    mR("Stcut") = mDt.Rows(i)("Stcut")
                    mR("Locationcode") = mDt.Rows(i)("Locationcode")
                    mR("Cuttype") = mDt.Rows(i)("Cuttype")
                    mR("Costtype") = mDt.Rows(i)("Costtype")
                    mR("Stminus") = mDt.Rows(i)("Stminus")
                    mR("SNtype") = mDt.Rows(i)("SNtype")
                    mR("SNshow") = mDt.Rows(i)("SNshow")
                    mR("Quan") = mDt.Rows(i)("Quan")
                    mR("Stquan") = mDt.Rows(i)("Stquan")
                    mR("Price") = mDt.Rows(i)("Price")
                    mR("Sumprice") = mDt.Rows(i)("Sumprice")
                    mR("Cost") = mDt.Rows(i)("Cost")
                    mR("Sumcost") = mDt.Rows(i)("Sumcost")
                    mR("Reduceitempercent") = mDt.Rows(i)("Reduceitempercent")
                    mR("Reduceitemmoney") = mDt.Rows(i)("Reduceitemmoney")
                    mR("Amount") = mDt.Rows(i)("Amount")
                    mR("Freestatus") = mDt.Rows(i)("Freestatus")
                    mR("Freelink") = mDt.Rows(i)("Freelink")
                    mR("Saleacc") = mDt.Rows(i)("Saleacc")
                    mR("Vatcalc") = mDt.Rows(i)("Vatcalc")
                    mDt1.Rows.Add(mR)
                End If
            Next
            ' Binding the new table replaces the grid's previous data source; mDt and the first
            ' data set are no longer referenced after this.
            GridControl.DataSource = mDt1
            ' Focus moves up with the row: in the example, focus 2 becomes 1, where row 2 now
            ' sits. A focus of 0 stays at 0, matching the unchanged order.
            If movefocusrow > 0 Then
                GridView.FocusedRowHandle = movefocusrow - 1
            Else
                GridView.FocusedRowHandle = movefocusrow
            End If
            mChkLoop = True
            ' The connection is only needed for the two Fill calls and is closed once the grid has
            ' been rebound.
            myConn.Close()
        Catch ex As Exception
            ' On failure the grid is left as set above.
            mChkLoop = True
            myConn.Close()
            ' The text of mErrorMsg goes in front of the exception text. The flag and connection
            ' are reset before this modal box, so they are already restored while it is shown.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

End Class
