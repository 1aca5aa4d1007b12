' Moves the focused row of the sale-detail grid one place down by rebuilding the grid's data
' source in memory. The grid rows are first copied, in order, into a table with the Saledetail
' layout. They are then copied again into a second table of that layout, with the focused row and
' the row after it swapped, and that second table becomes the grid's data source. The form's
' shared connection, adapter and database-type fields decide which provider supplies the two table
' layouts. Nothing is written back to Saledetail, so the new order exists only in the bound table.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the move-down button. J holds the focused row handle taken before the grid is
    ''' rebound, and it decides both where the swap happens and where the focus goes afterwards.
    ''' </summary>
    Private Sub BtnMovedownrow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnMovedownrow.Click
        ' mChkLoop stays False while the grid is rebuilt. It is set True again after the grid has
        ' been rebound and refocused, or after a failure.
        mChkLoop = False
        ' myDatabasetype selects the provider: 0 gives OleDb, 1 the SQL Server client and 2 MySQL.
        ' Any other value leaves myConn and myCmd unchanged, so the Open below uses whatever
        ' connection object the form already holds.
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
        Dim mCmdS, mCmdC As String
        Dim myDsL As DataSet
        Dim myyRow As DataRow
        Dim I As Integer
        Dim J As Integer
        Dim InIN As Integer

        mCmdS = ""
        ' A negative handle never equals a loop index, so with no focused data row the rebuild
        ' keeps the original order.
        J = GridView.FocusedRowHandle
        InIN = 0
        Dim TabS As DataTable
        Dim TabT As DataTable
        Dim rdrr As OleDbDataReader
        Dim rdr As SqlDataReader
        Dim rdrsub As MySqlDataReader
        Try
            With myConn
                ' An open shared connection is closed first because ADO.NET does not allow
                ' ConnectionString to be reassigned while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mCmdS = "Select * From Saledetail Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mCmdS, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mCmdS, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mCmdS, myConn)
            End Select
            myDsL = New DataSet()
            myAdapter.Fill(myDsL, "Saledetail")
            TabS = myDsL.Tables("Saledetail")
            ' Copies every grid row, handles 0 to RowCount - 1, into TabS field by field.
            ' Saledetail columns not listed here stay DBNull in the new rows. An empty grid leaves
            ' TabS empty, and the rebuild then binds an empty table.
            For I = 0 To GridView.RowCount - 1
                myyRow = TabS.NewRow
                ' Item is copied as it is, so after the swap the item values travel with their
                ' rows and are not renumbered.
                myyRow("Item") = GridView.GetRowCellValue(I, GridView.Columns.Item("Item"))
                myyRow("Stcode") = GridView.GetRowCellValue(I, GridView.Columns.Item("Stcode"))
                myyRow("Stdes") = GridView.GetRowCellValue(I, GridView.Columns.Item("Stdes"))
                myyRow("Stgroupcode") = GridView.GetRowCellValue(I, GridView.Columns.Item("Stgroupcode"))
                myyRow("Stitem") = GridView.GetRowCellValue(I, GridView.Columns.Item("Stitem"))
                myyRow("Usecount") = GridView.GetRowCellValue(I, GridView.Columns.Item("Usecount"))
                myyRow("Stcut") = GridView.GetRowCellValue(I, GridView.Columns.Item("Stcut"))
                myyRow("Locationcode") = GridView.GetRowCellValue(I, GridView.Columns.Item("Locationcode"))
                myyRow("Cuttype") = GridView.GetRowCellValue(I, GridView.Columns.Item("Cuttype"))
                myyRow("Costtype") = GridView.GetRowCellValue(I, GridView.Columns.Item("Costtype"))
                myyRow("Stminus") = GridView.GetRowCellValue(I, GridView.Columns.Item("Stminus"))
                myyRow("SNtype") = GridView.GetRowCellValue(I, GridView.Columns.Item("SNtype"))
                myyRow("SNshow") = GridView.GetRowCellValue(I, GridView.Columns.Item("SNshow"))
                myyRow("Quan") = GridView.GetRowCellValue(I, GridView.Columns.Item("Quan"))
                myyRow("Stquan") = GridView.GetRowCellValue(I, GridView.Columns.Item("Stquan"))
                myyRow("Price") = GridView.GetRowCellValue(I, GridView.Columns.Item("Price"))
                myyRow("Sumprice") = GridView.GetRowCellValue(I, GridView.Columns.Item("Sumprice"))
                myyRow("Cost") = GridView.GetRowCellValue(I, GridView.Columns.Item("Cost"))
                myyRow("Sumcost") = GridView.GetRowCellValue(I, GridView.Columns.Item("Sumcost"))
                myyRow("Reduceitempercent") = GridView.GetRowCellValue(I, GridView.Columns.Item("Reduceitempercent"))
                myyRow("Reduceitemmoney") = GridView.GetRowCellValue(I, GridView.Columns.Item("Reduceitemmoney"))
                myyRow("Amount") = GridView.GetRowCellValue(I, GridView.Columns.Item("Amount"))
                myyRow("Freestatus") = GridView.GetRowCellValue(I, GridView.Columns.Item("Freestatus"))
                myyRow("Freelink") = GridView.GetRowCellValue(I, GridView.Columns.Item("Freelink"))
                myyRow("Saleacc") = GridView.GetRowCellValue(I, GridView.Columns.Item("Saleacc"))
                myyRow("Vatcalc") = GridView.GetRowCellValue(I, GridView.Columns.Item("Vatcalc"))
                TabS.Rows.Add(myyRow)
            Next

            ' A second fill with the same query gives TabT, a separate table of the same layout.
            ' The reordered rows are built there while TabS is still being read.
            mCmdS = "Select * From Saledetail Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mCmdS, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mCmdS, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mCmdS, myConn)
            End Select
            myDsL = New DataSet()
            myAdapter.Fill(myDsL, "Saledetail")
            TabT = myDsL.Tables("Saledetail")
            I = 0
            For I = 0 To TabS.Rows.Count - 1
                ' Only the focused index triggers the swap. If J is the last row, Rows(I + 1) does
                ' not exist, so the exception goes to the Catch and the grid keeps its old rows;
                ' the last row cannot move down.
                If I = J Then
                    myyRow = TabT.NewRow
                    ' The row below the focused one is written first, so it takes the focused
                    ' row's place.
                    myyRow("Item") = TabS.Rows(I + 1)("Item")
                    myyRow("Stcode") = TabS.Rows(I + 1)("Stcode")
                    myyRow("Stdes") = TabS.Rows(I + 1)("Stdes")
                    myyRow("Stgroupcode") = TabS.Rows(I + 1)("Stgroupcode")
                    myyRow("Stitem") = TabS.Rows(I + 1)("Stitem")
                    myyRow("Usecount") = TabS.Rows(I + 1)("Usecount")
                    myyRow("Stcut") = TabS.Rows(I + 1)("Stcut")
                    myyRow("Locationcode") = TabS.Rows(I + 1)("Locationcode")
                    myyRow("Cuttype") = TabS.Rows(I + 1)("Cuttype")
                    myyRow("Costtype") = TabS.Rows(I + 1)("Costtype")
                    myyRow("Stminus") = TabS.Rows(I + 1)("Stminus")
                    myyRow("SNtype") = TabS.Rows(I + 1)("SNtype")
                    myyRow("SNshow") = TabS.Rows(I + 1)("SNshow")
                    myyRow("Quan") = TabS.Rows(I + 1)("Quan")
                    myyRow("Stquan") = TabS.Rows(I + 1)("Stquan")
                    myyRow("Price") = TabS.Rows(I + 1)("Price")
                    myyRow("Sumprice") = TabS.Rows(I + 1)("Sumprice")
                    myyRow("Cost") = TabS.Rows(I + 1)("Cost")
                    myyRow("Sumcost") = TabS.Rows(I + 1)("Sumcost")
                    myyRow("Reduceitempercent") = TabS.Rows(I + 1)("Reduceitempercent")
                    myyRow("Reduceitemmoney") = TabS.Rows(I + 1)("Reduceitemmoney")
                    myyRow("Amount") = TabS.Rows(I + 1)("Amount")
                    myyRow("Freestatus") = TabS.Rows(I + 1)("Freestatus")
                    myyRow("Freelink") = TabS.Rows(I + 1)("Freelink")
                    myyRow("Saleacc") = TabS.Rows(I + 1)("Saleacc")
                    myyRow("Vatcalc") = TabS.Rows(I + 1)("Vatcalc")
                    TabT.Rows.Add(myyRow)

                    ' The focused row is added right after it, which puts it one position lower
                    ' than before.
                    myyRow = TabT.NewRow
                    myyRow("Item") = TabS.Rows(I)("Item")
                    myyRow("Stcode") = TabS.Rows(I)("Stcode")
                    myyRow("Stdes") = TabS.Rows(I)("Stdes")
                    myyRow("Stgroupcode") = TabS.Rows(I)("Stgroupcode")
                    myyRow("Stitem") = TabS.Rows(I)("Stitem")
                    myyRow("Usecount") = TabS.Rows(I)("Usecount")
                    myyRow("Stcut") = TabS.Rows(I)("Stcut")
                    myyRow("Locationcode") = TabS.Rows(I)("Locationcode")
                    myyRow("Cuttype") = TabS.Rows(I)("Cuttype")
                    myyRow("Costtype") = TabS.Rows(I)("Costtype")
                    myyRow("Stminus") = TabS.Rows(I)("Stminus")
                    myyRow("SNtype") = TabS.Rows(I)("SNtype")
                    myyRow("SNshow") = TabS.Rows(I)("SNshow")
                    myyRow("Quan") = TabS.Rows(I)("Quan")
                    myyRow("Stquan") = TabS.Rows(I)("Stquan")
                    myyRow("Price") = TabS.Rows(I)("Price")
                    myyRow("Sumprice") = TabS.Rows(I)("Sumprice")
                    myyRow("Cost") = TabS.Rows(I)("Cost")
                    myyRow("Sumcost") = TabS.Rows(I)("Sumcost")
                    myyRow("Reduceitempercent") = TabS.Rows(I)("Reduceitempercent")
                    myyRow("Reduceitemmoney") = TabS.Rows(I)("Reduceitemmoney")
                    myyRow("Amount") = TabS.Rows(I)("Amount")
                    myyRow("Freestatus") = TabS.Rows(I)("Freestatus")
                    myyRow("Freelink") = TabS.Rows(I)("Freelink")
                    myyRow("Saleacc") = TabS.Rows(I)("Saleacc")
                    myyRow("Vatcalc") = TabS.Rows(I)("Vatcalc")
                    TabT.Rows.Add(myyRow)
                    I = I + 1
                Else
                    ' Rows away from the focus are copied unchanged and in their original order.
                    myyRow = TabT.NewRow
                    myyRow("Item") = TabS.Rows(I)("Item")
                    myyRow("Stcode") = TabS.Rows(I)("Stcode")
                    myyRow("Stdes") = TabS.Rows(I)("Stdes")
                    myyRow("Stgroupcode") = TabS.Rows(I)("Stgroupcode")
                    myyRow("Stitem") = TabS.Rows(I)("Stitem")
                    myyRow("Usecount") = TabS.Rows(I)("Usecount")
                    myyRow("Stcut") = TabS.Rows(I)("Stcut")
                    myyRow("Locationcode") = TabS.Rows(I)("Locationcode")
                    myyRow("Cuttype") = TabS.Rows(I)("Cuttype")
                    myyRow("Costtype") = TabS.Rows(I)("Costtype")
                    myyRow("Stminus") = TabS.Rows(I)("Stminus")
                    myyRow("SNtype") = TabS.Rows(I)("SNtype")
                    myyRow("SNshow") = TabS.Rows(I)("SNshow")
                    myyRow("Quan") = TabS.Rows(I)("Quan")
                    myyRow("Stquan") = TabS.Rows(I)("Stquan")
                    myyRow("Price") = TabS.Rows(I)("Price")
                    myyRow("Sumprice") = TabS.Rows(I)("Sumprice")
                    myyRow("Cost") = TabS.Rows(I)("Cost")
                    myyRow("Sumcost") = TabS.Rows(I)("Sumcost")
                    myyRow("Reduceitempercent") = TabS.Rows(I)("Reduceitempercent")
                    myyRow("Reduceitemmoney") = TabS.Rows(I)("Reduceitemmoney")
                    myyRow("Amount") = TabS.Rows(I)("Amount")
                    myyRow("Freestatus") = TabS.Rows(I)("Freestatus")
                    myyRow("Freelink") = TabS.Rows(I)("Freelink")
                    myyRow("Saleacc") = TabS.Rows(I)("Saleacc")
                    myyRow("Vatcalc") = TabS.Rows(I)("Vatcalc")
                    TabT.Rows.Add(myyRow)
                End If
            Next
            ' Binding TabT replaces the grid's rows. TabS and the first DataSet are not referenced
            ' after this.
            GridControl.DataSource = TabT
            ' J + 1 is where the moved row now sits, for example B at index 2 in the example
            ' above. The focus follows the row, so repeated clicks keep moving the same row down
            ' until it reaches the end.
            GridView.FocusedRowHandle = J + 1
            mChkLoop = True
            ' The connection is only needed for the two fills, so it is closed here once both
            ' tables are built.
            myConn.Close()
        Catch ex As Exception
            ' Any failure is swallowed here, so the grid keeps its previous data source.
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub
End Class
