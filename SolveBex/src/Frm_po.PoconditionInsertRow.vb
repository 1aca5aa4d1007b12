' Fills the line grid from the rows of the Stcodemain table, and inserts a blank line into the
' grid at the focused position. Both routines open the shared myConn with myStrConn, using an
' OleDb, SQL Server or MySQL provider chosen by myDatabasetype. Each also fills a Podetail-shaped
' table, selected with a placeholder Docno, to give the grid its columns. ShowPocondition adds one
' grid row per Stcodemain row and then runs CalcTax once. BtnInsertrow_Click copies every grid
' row, rebuilds the list with a default line before the focused row, renumbers Item and rebinds
' the grid.
Partial Public Class Frm_po
    Inherits System.Windows.Forms.Form

    Private Sub ShowPocondition()

        ' Nothing is done when Stcodemain is empty, so the grid and the connection are left as
        ' they were.
        If myDataset.Tables("Stcodemain").Rows.Count = 0 Then
            Exit Sub
        End If

        ' Provider objects are picked by myDatabasetype: 0 is OleDb, 1 is SQL Server and 2 is
        ' MySQL. The adapter switch further down uses the same values, so both switches must
        ' agree.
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

        Dim mSql, mTaxgroup, mDay, mLocationcode As String
        Dim mTotalvat As Decimal
        mSql = ""
        mDay = ""
        mLocationcode = ""
        mTotalvat = 0
        Try
            With myConn
                ' A connection left open from earlier use is closed first, because ADO.NET does
                ' not allow ConnectionString to change while a connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The Docno filter is a fixed placeholder. The query is used to get a table with
            ' Podetail's columns for the grid to bind to, and lines are then added through the
            ' grid.
            mSql = "Select * From Podetail Where Docno='XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter With {.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)}
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)}
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter With {.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)}
            End Select
            Dim mDataset = New DataSet
            myAdapter.Fill(mDataset, "Podetail")
            ' Binding here replaces the grid's previous data source, so lines shown before this
            ' call are dropped.
            GridControl.DataSource = mDataset.Tables("Podetail")
            Dim i As Integer
            Dim mStcode As String
            For i = 0 To myDataset.Tables("Stcodemain").Rows.Count - 1
                ' The SetFocusedRowCellValue calls below write into the row that AddNewRow has
                ' just added and focused. Item counts from 1, so the third Stcodemain row becomes
                ' Item 3.
                GridView.AddNewRow()
                GridView.SetFocusedRowCellValue(GridView.Columns("Item"), i + 1)
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcode"), myDataset.Tables("Stcodemain").Rows(i)("Stcode"))
                mStcode = myDataset.Tables("Stcodemain").Rows(i)("Stcode")
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), 1)
                ' ShowStcode runs while the new row is still focused, and it is given the stock
                ' code and 1.
                ShowStcode(mStcode, 1)
                ' The two reduction fields are written after ShowStcode, so the row ends up
                ' holding 0 for both whatever that call did to them.
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
            Next

            ' Tax is worked out once, after every line has been added, not once per row.
            CalcTax()
            GridView.MoveFirst()
            myConn.Close()
        Catch ex As Exception
            ' On failure, any lines added so far stay in the grid, and CalcTax and MoveFirst are
            ' skipped.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnInsertrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInsertrow.Click
        ' This stays False while the grid is rebuilt and is set True again at the end or on failure.
        mChkLoop = False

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

        Dim mSql, mTaxgroup, mDay, mLocationcode As String
        Dim mRow, mRemainrow, i As Integer
        Dim mMydataset, mDataset As DataSet
        Dim mMydatatable, mDatatable As DataTable
        Dim mMydatarow As DataRow

        mSql = ""
        ' The focused row handle is read before the rebuild. It is both the insert position and
        ' the row refocused at the end. For example, with lines A, B and C and B focused, mRow is
        ' 1.
        mRow = GridView.FocusedRowHandle
        mRemainrow = 0
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' This is the same placeholder query. It only supplies an empty Podetail-shaped table
            ' to hold the snapshot.
            mSql = "Select * From Podetail Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter With {.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)}
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)}
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter With {.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)}
            End Select
            mMydataset = New DataSet
            myAdapter.Fill(mMydataset, "Podetail")
            mMydatatable = mMydataset.Tables("Podetail")
            ' The first pass copies every grid row's values, column by column, into mMydatatable,
            ' because the grid's own source is replaced later. The column names here must exist in
            ' Podetail and in the grid, or the indexer throws and the Catch block runs.
            For i = 0 To GridView.RowCount - 1
                mMydatarow = mMydatatable.NewRow
                mMydatarow("Item") = GridView.GetRowCellValue(i, GridView.Columns("Item"))
                mMydatarow("Stcode") = GridView.GetRowCellValue(i, GridView.Columns("Stcode"))
                mMydatarow("Stdes") = GridView.GetRowCellValue(i, GridView.Columns("Stdes"))
                mMydatarow("Stgroupcode") = GridView.GetRowCellValue(i, GridView.Columns("Stgroupcode"))
                mMydatarow("Stitem") = GridView.GetRowCellValue(i, GridView.Columns("Stitem"))
                mMydatarow("Usecount") = GridView.GetRowCellValue(i, GridView.Columns("Usecount"))
                mMydatarow("Stcut") = GridView.GetRowCellValue(i, GridView.Columns("Stcut"))
                mMydatarow("Locationcode") = GridView.GetRowCellValue(i, GridView.Columns("Locationcode"))
                mMydatarow("Cuttype") = GridView.GetRowCellValue(i, GridView.Columns("Cuttype"))
                mMydatarow("Costtype") = GridView.GetRowCellValue(i, GridView.Columns("Costtype"))
                mMydatarow("Stminus") = GridView.GetRowCellValue(i, GridView.Columns("Stminus"))
                mMydatarow("SNtype") = GridView.GetRowCellValue(i, GridView.Columns("SNtype"))
                mMydatarow("Quan") = GridView.GetRowCellValue(i, GridView.Columns("Quan"))
                mMydatarow("Stquan") = GridView.GetRowCellValue(i, GridView.Columns("Stquan"))
                mMydatarow("Cost") = GridView.GetRowCellValue(i, GridView.Columns("Cost"))
                mMydatarow("Sumcost") = GridView.GetRowCellValue(i, GridView.Columns("Sumcost"))
                mMydatarow("Reduceitempercent") = GridView.GetRowCellValue(i, GridView.Columns("Reduceitempercent"))
                mMydatarow("Reduceitemmoney") = GridView.GetRowCellValue(i, GridView.Columns("Reduceitemmoney"))
                mMydatarow("Amount") = GridView.GetRowCellValue(i, GridView.Columns("Amount"))
                mMydatarow("Buyacc") = GridView.GetRowCellValue(i, GridView.Columns("Buyacc"))
                mMydatarow("Vatcalc") = GridView.GetRowCellValue(i, GridView.Columns("Vatcalc"))
                mMydatatable.Rows.Add(mMydatarow)
            Next

            ' A second Podetail-shaped table receives the new order, so the snapshot can be read
            ' while this one is written.
            mSql = "Select * From Podetail Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter With {.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)}
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter With {.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)}
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter With {.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)}
            End Select
            mDataset = New DataSet
            myAdapter.Fill(mDataset, "Podetail")
            mDatatable = mDataset.Tables("Podetail")
            i = 0
            ' The second pass walks the snapshot in order. In the example, i=0 copies A, i=1 adds
            ' the blank line and then B, and i=2 copies C, which gives A, blank, B, C.
            For i = 0 To mMydatatable.Rows.Count - 1
                ' If mRow is outside 0 to count-1, no index matches it. In that case no blank line
                ' is added, and the grid is rebuilt with the same lines.
                If i = mRow Then
                    mMydatarow = mDatatable.NewRow
                    ' Item is set to 1 here. Every line is renumbered in order once the copy is
                    ' done.
                    mMydatarow("Item") = 1
                    ' The new line takes the fixed defaults below, and nothing for it is read from
                    ' the grid.
                    mMydatarow("Stcode") = ""
                    mMydatarow("Stdes") = ""
                    mMydatarow("Stgroupcode") = ""
                    mMydatarow("Stitem") = 1
                    mMydatarow("Usecount") = ""
                    mMydatarow("Stcut") = 0
                    mMydatarow("Locationcode") = ""
                    mMydatarow("Cuttype") = "Y"
                    mMydatarow("Costtype") = "1"
                    mMydatarow("Stminus") = "Y"
                    mMydatarow("SNtype") = "N"
                    mMydatarow("Quan") = 1
                    mMydatarow("Stquan") = 1
                    mMydatarow("Cost") = 0
                    mMydatarow("Sumcost") = 0
                    mMydatarow("Reduceitempercent") = 0
                    mMydatarow("Reduceitemmoney") = 0
                    mMydatarow("Amount") = 0
                    mMydatarow("Buyacc") = ""
                    mMydatarow("Vatcalc") = "Y"
                    mDatatable.Rows.Add(mMydatarow)
                    ' The line that was at mRow is copied right after the blank, so the blank
                    ' takes over its position and the rest move down by one.
                    mMydatarow = mDatatable.NewRow
                    mMydatarow("Item") = mMydatatable.Rows(i)("Item")
                    mMydatarow("Stcode") = mMydatatable.Rows(i)("Stcode")
                    mMydatarow("Stdes") = mMydatatable.Rows(i)("Stdes")
                    mMydatarow("Stgroupcode") = mMydatatable.Rows(i)("Stgroupcode")
                    mMydatarow("Stitem") = mMydatatable.Rows(i)("Stitem")
                    mMydatarow("Usecount") = mMydatatable.Rows(i)("Usecount")
                    mMydatarow("Stcut") = mMydatatable.Rows(i)("Stcut")
                    mMydatarow("Locationcode") = mMydatatable.Rows(i)("Locationcode")
                    mMydatarow("Cuttype") = mMydatatable.Rows(i)("Cuttype")
                    mMydatarow("Costtype") = mMydatatable.Rows(i)("Costtype")
                    mMydatarow("Stminus") = mMydatatable.Rows(i)("Stminus")
                    mMydatarow("SNtype") = mMydatatable.Rows(i)("SNtype")
                    mMydatarow("Quan") = mMydatatable.Rows(i)("Quan")
                    mMydatarow("Stquan") = mMydatatable.Rows(i)("Stquan")
                    mMydatarow("Cost") = mMydatatable.Rows(i)("Cost")
                    mMydatarow("Sumcost") = mMydatatable.Rows(i)("Sumcost")
                    mMydatarow("Reduceitempercent") = mMydatatable.Rows(i)("Reduceitempercent")
                    mMydatarow("Reduceitemmoney") = mMydatatable.Rows(i)("Reduceitemmoney")
                    mMydatarow("Amount") = mMydatatable.Rows(i)("Amount")
                    mMydatarow("Buyacc") = mMydatatable.Rows(i)("Buyacc")
                    mMydatarow("Vatcalc") = mMydatatable.Rows(i)("Vatcalc")
                    mDatatable.Rows.Add(mMydatarow)
                Else
                    mMydatarow = mDatatable.NewRow
                    mMydatarow("Item") = mMydatatable.Rows(i)("Item")
                    mMydatarow("Stcode") = mMydatatable.Rows(i)("Stcode")
                    mMydatarow("Stdes") = mMydatatable.Rows(i)("Stdes")
                    mMydatarow("Stgroupcode") = mMydatatable.Rows(i)("Stgroupcode")
                    mMydatarow("Stitem") = mMydatatable.Rows(i)("Stitem")
                    mMydatarow("Usecount") = mMydatatable.Rows(i)("Usecount")
                    mMydatarow("Stcut") = mMydatatable.Rows(i)("Stcut")
                    mMydatarow("Locationcode") = mMydatatable.Rows(i)("Locationcode")
                    mMydatarow("Cuttype") = mMydatatable.Rows(i)("Cuttype")
                    mMydatarow("Costtype") = mMydatatable.Rows(i)("Costtype")
                    mMydatarow("Stminus") = mMydatatable.Rows(i)("Stminus")
                    mMydatarow("SNtype") = mMydatatable.Rows(i)("SNtype")
                    mMydatarow("Quan") = mMydatatable.Rows(i)("Quan")
                    mMydatarow("Stquan") = mMydatatable.Rows(i)("Stquan")
                    mMydatarow("Cost") = mMydatatable.Rows(i)("Cost")
                    mMydatarow("Sumcost") = mMydatatable.Rows(i)("Sumcost")
                    mMydatarow("Reduceitempercent") = mMydatatable.Rows(i)("Reduceitempercent")
                    mMydatarow("Reduceitemmoney") = mMydatatable.Rows(i)("Reduceitemmoney")
                    mMydatarow("Amount") = mMydatatable.Rows(i)("Amount")
                    mMydatarow("Buyacc") = mMydatatable.Rows(i)("Buyacc")
                    mMydatarow("Vatcalc") = mMydatatable.Rows(i)("Vatcalc")
                    mDatatable.Rows.Add(mMydatarow)
                End If
            Next
            ' Item is renumbered from 1 to n in table order. In the example this gives A=1,
            ' blank=2, B=3 and C=4.
            For i = 0 To mDatatable.Rows.Count - 1
                mDatatable.Rows(i)("Item") = i + 1
            Next
            ' Rebinding to the rebuilt table replaces the grid's rows. Focusing mRow afterwards
            ' selects the blank line.
            GridControl.DataSource = mDatatable
            GridView.FocusedRowHandle = mRow
            myConn.Close()
            mChkLoop = True
        Catch ex As Exception
            ' On failure, mChkLoop is set back before the message is shown. If the failure came
            ' before the rebind, the grid keeps its old lines.
            mChkLoop = True
            myConn.Close()
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub
End Class
