' Inserts a blank sale-detail line into the grid just above the focused row. The click handler
' opens a connection of the kind chosen by myDatabasetype and fills two tables shaped like
' Presaledetail. It copies every grid row into the first table, then rebuilds the second in
' display order with a default row slotted in at the focused position. The rebuilt table becomes
' the grid's DataSource and focus is set back to the same index. The shared fields myConn, myCmd
' and myAdapter are replaced on each click, and mChkLoop is cleared for the rebuild and set again
' whether it succeeds or fails.
Imports MySql.Data

Partial Public Class Frm_presale
    Inherits System.Windows.Forms.Form

    '-------------------------------------------

    Private Sub BtnInsertrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInsertrow.Click
        Dim DasaleD As DataSet
        ' The two tables have the same shape: tbSaleD is a snapshot of the grid as it is now, and
        ' tbGsaleD is the rebuilt list that ends up bound to the grid.
        Dim tbSaleD, tbGsaleD As DataTable
        Dim drSaleD As DataRow
        Dim Rownum, Nowrow, i As Integer
        Dim strSql As String = ""

        ' This stays False while the grid is rebuilt, and is set True again after it, or on failure.
        mChkLoop = False
        ' The provider is picked from myDatabasetype: 0 uses OleDb, 1 SqlClient and 2 MySqlClient.
        ' Any other value leaves myConn and myCmd holding whatever objects they already held.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection '--แบบ access
                myCmd = New OleDb.OleDbCommand '--แบบ access
            Case 1
                myConn = New SqlClient.SqlConnection '--แบบ sql
                myCmd = New SqlClient.SqlCommand '--แบบ sql
            Case 2
                myConn = New MySqlClient.MySqlConnection '--แบบ SQLEXPRESS mysql
                myCmd = New MySqlClient.MySqlCommand '--แบบ SQLEXPRESS mysql
        End Select
        ' Read once, before anything changes; it both picks the insertion point in the rebuild
        ' loop and is restored as the focus at the end.
        Nowrow = Me.GridView.FocusedRowHandle '------แถวที่เราเลือก
        Rownum = 0

        Try
            With myConn
                ' A connection left open by an earlier call is closed first, because ADO.NET does
                ' not allow the connection string to be changed while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The query is used for its column layout. Fill builds a Presaledetail table whose
            ' columns the loops below write by name, and the grid rows are appended after whatever
            ' rows this filter returns.
            strSql = "Select * From Presaledetail Where Docno='XXXXBlankXXXX' "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter '--แบบ access
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn) '--แบบ access
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter '--แบบ sql
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn) '--แบบ sql
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter '--แบบ SQLEXPRESS Mysql
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(strSql, myConn) '--แบบ SQLEXPRESS mysql
            End Select


            DasaleD = New DataSet
            ' myConn is already open, so Fill leaves it open afterwards and the second fill below
            ' can reuse it.
            myAdapter.Fill(DasaleD, "Presaledetail")

            tbSaleD = DasaleD.Tables("Presaledetail")


            ' Grid rows are appended in view order, so the snapshot keeps the order the user sees.
            ' An empty grid leaves tbSaleD with only the query's rows.
            For i = 0 To Me.GridView.RowCount - 1
                drSaleD = tbSaleD.NewRow
                ' The columns written here, in the blank row and in both copy branches below must
                ' stay the same set. A column left out of any one of them gets the table's default
                ' in that row.
                drSaleD("Item") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Item"))
                drSaleD("Stcode") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Stcode"))
                drSaleD("Stdes") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Stdes"))
                drSaleD("Stgroupcode") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Stgroupcode"))
                drSaleD("Stitem") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Stitem"))
                drSaleD("Usecount") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Usecount"))
                drSaleD("Stcut") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Stcut"))
                drSaleD("Locationcode") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Locationcode"))
                drSaleD("Cuttype") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Cuttype"))
                drSaleD("Costtype") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Costtype"))
                drSaleD("Stminus") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Stminus"))
                drSaleD("SNtype") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("SNtype"))
                drSaleD("SNshow") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("SNshow"))
                drSaleD("Quan") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Quan"))
                drSaleD("Stquan") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Stquan"))
                drSaleD("Price") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Price"))
                drSaleD("Sumprice") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Sumprice"))
                drSaleD("Cost") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Cost"))
                drSaleD("Sumcost") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Sumcost"))
                drSaleD("Reduceitempercent") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Reduceitempercent"))
                drSaleD("Reduceitemmoney") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Reduceitemmoney"))
                drSaleD("Amount") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Amount"))

                drSaleD("Freestatus") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Freestatus"))
                drSaleD("Freelink") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Freelink"))
                drSaleD("Saleacc") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Saleacc"))

                drSaleD("Vatcalc") = Me.GridView.GetRowCellValue(i, Me.GridView.Columns("Vatcalc"))

                tbSaleD.Rows.Add(drSaleD)
            Next

            ' A second, separate fill gives a fresh table of the same shape. Rows go into it in
            ' their final order because Rows.Add always appends at the end.
            strSql = "Select * From Presaledetail Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter '--แบบ access
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, myConn) '--แบบ access
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter '--แบบ sql
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(strSql, myConn) '--แบบ sql
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter '--แบบ SQLEXPRESS Mysql
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(strSql, myConn) '--แบบ SQLEXPRESS mysql
            End Select


            DasaleD = New DataSet
            myAdapter.Fill(DasaleD, "Presaledetail")

            tbGsaleD = DasaleD.Tables("Presaledetail")


            i = 0

            ' Example: with four rows and Nowrow = 2, the result is rows 0 and 1, then the blank
            ' line, then old rows 2 and 3, so the new line sits above the focused one. If Nowrow
            ' is negative or past the last index, no i matches and the rows are copied unchanged.
            For i = 0 To tbSaleD.Rows.Count - 1
                If i = Nowrow Then

                    ''---บรรทัดใหม่
                    drSaleD = tbGsaleD.NewRow
                    ' The new line defaults to one unit (Quan and Stquan 1) at zero price, cost,
                    ' discount and amount. Item is 1 whatever its position, and the rows after it
                    ' keep their own Item values.
                    drSaleD("Item") = 1
                    drSaleD("Stcode") = ""
                    drSaleD("Stdes") = ""
                    drSaleD("Stgroupcode") = ""
                    drSaleD("Stitem") = 1
                    drSaleD("Usecount") = ""
                    drSaleD("Stcut") = 0
                    drSaleD("Locationcode") = ""
                    drSaleD("Cuttype") = "Y"
                    drSaleD("Costtype") = "1"
                    drSaleD("Stminus") = "Y"
                    drSaleD("SNtype") = "N"
                    drSaleD("SNshow") = ""
                    drSaleD("Quan") = 1
                    drSaleD("Stquan") = 1
                    drSaleD("Price") = 0
                    drSaleD("Sumprice") = 0
                    drSaleD("Cost") = 0
                    drSaleD("Sumcost") = 0
                    drSaleD("Reduceitempercent") = 0
                    drSaleD("Reduceitemmoney") = 0
                    drSaleD("Amount") = 0

                    drSaleD("Freestatus") = "N"
                    drSaleD("Freelink") = 0
                    drSaleD("Saleacc") = ""

                    drSaleD("Vatcalc") = "Y"

                    ' The blank row is added before the copy of old row i, which pushes the
                    ' focused line down by one.
                    tbGsaleD.Rows.Add(drSaleD)

                    ''---ดึงเอาข้อมูลแถวเก่า
                    drSaleD = tbGsaleD.NewRow
                    ' This copy matches the Else branch field for field, so any field change must
                    ' be made in both.
                    drSaleD("Item") = tbSaleD.Rows(i)("Item")
                    drSaleD("Stcode") = tbSaleD.Rows(i)("Stcode")
                    drSaleD("Stdes") = tbSaleD.Rows(i)("Stdes")
                    drSaleD("Stgroupcode") = tbSaleD.Rows(i)("Stgroupcode")
                    drSaleD("Stitem") = tbSaleD.Rows(i)("Stitem")
                    drSaleD("Usecount") = tbSaleD.Rows(i)("Usecount")
                    drSaleD("Stcut") = tbSaleD.Rows(i)("Stcut")
                    drSaleD("Locationcode") = tbSaleD.Rows(i)("Locationcode")
                    drSaleD("Cuttype") = tbSaleD.Rows(i)("Cuttype")
                    drSaleD("Costtype") = tbSaleD.Rows(i)("Costtype")
                    drSaleD("Stminus") = tbSaleD.Rows(i)("Stminus")
                    drSaleD("SNtype") = tbSaleD.Rows(i)("SNtype")
                    drSaleD("SNshow") = tbSaleD.Rows(i)("SNshow")
                    drSaleD("Quan") = tbSaleD.Rows(i)("Quan")
                    drSaleD("Stquan") = tbSaleD.Rows(i)("Stquan")
                    drSaleD("Price") = tbSaleD.Rows(i)("Price")
                    drSaleD("Sumprice") = tbSaleD.Rows(i)("Sumprice")
                    drSaleD("Cost") = tbSaleD.Rows(i)("Cost")
                    drSaleD("Sumcost") = tbSaleD.Rows(i)("Sumcost")
                    drSaleD("Reduceitempercent") = tbSaleD.Rows(i)("Reduceitempercent")
                    drSaleD("Reduceitemmoney") = tbSaleD.Rows(i)("Reduceitemmoney")
                    drSaleD("Amount") = tbSaleD.Rows(i)("Amount")

                    drSaleD("Freestatus") = tbSaleD.Rows(i)("Freestatus")
                    drSaleD("Freelink") = tbSaleD.Rows(i)("Freelink")
                    drSaleD("Saleacc") = tbSaleD.Rows(i)("Saleacc")

                    drSaleD("Vatcalc") = tbSaleD.Rows(i)("Vatcalc")


                    tbGsaleD.Rows.Add(drSaleD)

                Else
                    ' Rows other than the focused one are copied across unchanged and keep their
                    ' order relative to each other.
                    drSaleD = tbGsaleD.NewRow
                    drSaleD("Item") = tbSaleD.Rows(i)("Item")
                    drSaleD("Stcode") = tbSaleD.Rows(i)("Stcode")
                    drSaleD("Stdes") = tbSaleD.Rows(i)("Stdes")
                    drSaleD("Stgroupcode") = tbSaleD.Rows(i)("Stgroupcode")
                    drSaleD("Stitem") = tbSaleD.Rows(i)("Stitem")
                    drSaleD("Usecount") = tbSaleD.Rows(i)("Usecount")
                    drSaleD("Stcut") = tbSaleD.Rows(i)("Stcut")
                    drSaleD("Locationcode") = tbSaleD.Rows(i)("Locationcode")
                    drSaleD("Cuttype") = tbSaleD.Rows(i)("Cuttype")
                    drSaleD("Costtype") = tbSaleD.Rows(i)("Costtype")
                    drSaleD("Stminus") = tbSaleD.Rows(i)("Stminus")
                    drSaleD("SNtype") = tbSaleD.Rows(i)("SNtype")
                    drSaleD("SNshow") = tbSaleD.Rows(i)("SNshow")
                    drSaleD("Quan") = tbSaleD.Rows(i)("Quan")
                    drSaleD("Stquan") = tbSaleD.Rows(i)("Stquan")
                    drSaleD("Price") = tbSaleD.Rows(i)("Price")
                    drSaleD("Sumprice") = tbSaleD.Rows(i)("Sumprice")
                    drSaleD("Cost") = tbSaleD.Rows(i)("Cost")
                    drSaleD("Sumcost") = tbSaleD.Rows(i)("Sumcost")
                    drSaleD("Reduceitempercent") = tbSaleD.Rows(i)("Reduceitempercent")
                    drSaleD("Reduceitemmoney") = tbSaleD.Rows(i)("Reduceitemmoney")
                    drSaleD("Amount") = tbSaleD.Rows(i)("Amount")

                    drSaleD("Freestatus") = tbSaleD.Rows(i)("Freestatus")
                    drSaleD("Freelink") = tbSaleD.Rows(i)("Freelink")
                    drSaleD("Saleacc") = tbSaleD.Rows(i)("Saleacc")

                    drSaleD("Vatcalc") = tbSaleD.Rows(i)("Vatcalc")

                    tbGsaleD.Rows.Add(drSaleD)
                End If
            Next
            ' Assigning the DataSource replaces the grid's rows in one step with the rebuilt
            ' table.
            Me.GridControl.DataSource = tbGsaleD
            ' When Nowrow was in range, this index now holds the blank line, so the user lands on
            ' it ready to fill it in.
            Me.GridView.FocusedRowHandle = Nowrow
            ' The connection is needed only for the two fills, so it is closed before the handler
            ' returns.
            myConn.Close()
            Me.mChkLoop = True
        Catch ex As Exception
            ' On failure the grid keeps its old DataSource.
            mChkLoop = True
            ' The connection is closed here too, so a failed fill does not leave it open until the
            ' next click.
            myConn.Close()
            ' The message shows mErrorMsg followed by the exception text, with a warning icon.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

End Class
