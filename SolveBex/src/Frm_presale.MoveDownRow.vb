' Moves the focused line of the presale detail grid down one place by rebuilding the grid's data
' source with that line and the one below it swapped. The handler opens a connection of the kind
' chosen by myDatabasetype and fills an untyped Presaledetail table from the database, used for
' its column layout. It appends every grid row to that table, then copies the rows into a second
' table of the same layout, swapping the pair at the focused position. Finally it binds the grid
' to the second table and moves focus so it follows the moved line. The connection, command and
' adapter live in shared form fields, and mChkLoop is cleared for the duration.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient


Partial Public Class Frm_presale
    Inherits System.Windows.Forms.Form

#Region " Button "

    ''' <summary>
    ''' Runs the whole move in one pass, with no database writes: the database only supplies the
    ''' table layout, and only the grid's data source changes. Worked case: rows A,B,C,D with B
    ''' focused (handle 1) give A,C,B,D with focus on handle 2, which is B again. Any exception is
    ''' swallowed after mChkLoop is restored and the connection closed, and the grid keeps its old
    ''' data source.
    ''' </summary>
    Private Sub BtnMovedownrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMovedownrow.Click
        Dim mStr1 As String = ""
        Dim mRow As Integer
        Dim mRow22 As Integer
        Dim mRowno As Integer
        Dim myDr1 As DataRow
        Dim myDs As DataSet
        Dim myDs2 As DataSet
        Dim myDaFill2 As DataRow
        Dim myDt As DataTable
        Dim myDt2 As DataTable


        ' Cleared while the grid is rebuilt, and set True again at the end or on a failure.
        mChkLoop = False

        ' The provider classes picked here must match the adapter classes picked below for the
        ' same myDatabasetype value (0 OleDb, 1 SqlClient, 2 MySqlClient), since both use the
        ' shared myConn.
        If myDatabasetype = 0 Then
            myConn = New OleDb.OleDbConnection
            myCmd = New OleDb.OleDbCommand
        ElseIf myDatabasetype = 1 Then
            myConn = New SqlConnection
            myCmd = New SqlCommand
        ElseIf myDatabasetype = 2 Then
            myConn = New MySqlConnection
            myCmd = New MySqlCommand
        End If

        ' Read before the grid is rebound, because binding a new data source changes which row is
        ' focused; this handle drives both the swap and the final focus.
        mRow = GridView.FocusedRowHandle
        mRowno = 0

        Try

            ' myConn was just replaced by a new object above, so this check only matters if the
            ' provider branches left the previous connection in place.
            If myConn.State = ConnectionState.Open Then
                myConn.Close()
            End If

            myConn.ConnectionString = myStrConn
            myConn.Open()
            ' Only the schema matters here: the filled table gives NewRow the Presaledetail column
            ' set, so the copies below can address columns by name.
            mStr1 = "Select * From Presaledetail Where Docno='XXXXBlankXXXX' "

            If myDatabasetype = 0 Then
                myAdapter = New OleDbDataAdapter
                myAdapter.SelectCommand = New OleDbCommand(mStr1, myConn)
            ElseIf myDatabasetype = 1 Then
                myAdapter = New SqlDataAdapter
                myAdapter.SelectCommand = New SqlCommand(mStr1, myConn)
            ElseIf myDatabasetype = 2 Then
                myAdapter = New MySqlDataAdapter
                myAdapter.SelectCommand = New MySqlCommand(mStr1, myConn)

            End If
            myDs = New DataSet
            myAdapter.Fill(myDs, "Presaledetail")
            myDt = myDs.Tables("Presaledetail")


            ' Copies the 26 named columns of each visible grid row, in display order, so the
            ' table's row positions are meant to follow grid row handles. A grid column missing
            ' any of these names makes Columns(...) fail, which ends in the Catch.
            For mRow22 = 0 To GridView.RowCount - 1
                myDr1 = myDt.NewRow
                myDr1("Item") = GridView.GetRowCellValue(mRow22, GridView.Columns("Item"))
                myDr1("Stcode") = GridView.GetRowCellValue(mRow22, GridView.Columns("Stcode"))
                myDr1("Stdes") = GridView.GetRowCellValue(mRow22, GridView.Columns("Stdes"))
                myDr1("Stgroupcode") = GridView.GetRowCellValue(mRow22, GridView.Columns("Stgroupcode"))
                myDr1("Stitem") = GridView.GetRowCellValue(mRow22, GridView.Columns("Stitem"))
                myDr1("Usecount") = GridView.GetRowCellValue(mRow22, GridView.Columns("Usecount"))
                myDr1("Stcut") = GridView.GetRowCellValue(mRow22, GridView.Columns("Stcut"))
                myDr1("Locationcode") = GridView.GetRowCellValue(mRow22, GridView.Columns("Locationcode"))
                myDr1("Cuttype") = GridView.GetRowCellValue(mRow22, GridView.Columns("Cuttype"))
                myDr1("Costtype") = GridView.GetRowCellValue(mRow22, GridView.Columns("Costtype"))
                myDr1("Stminus") = GridView.GetRowCellValue(mRow22, GridView.Columns("Stminus"))
                myDr1("SNtype") = GridView.GetRowCellValue(mRow22, GridView.Columns("SNtype"))
                myDr1("SNshow") = GridView.GetRowCellValue(mRow22, GridView.Columns("SNshow"))
                myDr1("Quan") = GridView.GetRowCellValue(mRow22, GridView.Columns("Quan"))
                myDr1("Stquan") = GridView.GetRowCellValue(mRow22, GridView.Columns("Stquan"))
                myDr1("Price") = GridView.GetRowCellValue(mRow22, GridView.Columns("Price"))
                myDr1("Sumprice") = GridView.GetRowCellValue(mRow22, GridView.Columns("Sumprice"))
                myDr1("Cost") = GridView.GetRowCellValue(mRow22, GridView.Columns("Cost"))
                myDr1("Sumcost") = GridView.GetRowCellValue(mRow22, GridView.Columns("Sumcost"))
                myDr1("Reduceitempercent") = GridView.GetRowCellValue(mRow22, GridView.Columns("Reduceitempercent"))
                myDr1("Reduceitemmoney") = GridView.GetRowCellValue(mRow22, GridView.Columns("Reduceitemmoney"))
                myDr1("Amount") = GridView.GetRowCellValue(mRow22, GridView.Columns("Amount"))
                myDr1("Freestatus") = GridView.GetRowCellValue(mRow22, GridView.Columns("Freestatus"))
                myDr1("Freelink") = GridView.GetRowCellValue(mRow22, GridView.Columns("Freelink"))
                myDr1("Saleacc") = GridView.GetRowCellValue(mRow22, GridView.Columns("Saleacc"))
                myDr1("Vatcalc") = GridView.GetRowCellValue(mRow22, GridView.Columns("Vatcalc"))
                myDt.Rows.Add(myDr1)

            Next

            ' A second table is built the same way rather than cloning the first, so it starts
            ' with the same layout.
            mStr1 = "Select * From Presaledetail Where Docno='XXXXBlankXXXX' "
            If myDatabasetype = 0 Then
                myAdapter = New OleDbDataAdapter
                myAdapter.SelectCommand = New OleDbCommand(mStr1, myConn)
            ElseIf myDatabasetype = 1 Then
                myAdapter = New SqlDataAdapter
                myAdapter.SelectCommand = New SqlCommand(mStr1, myConn)
            ElseIf myDatabasetype = 2 Then
                myAdapter = New MySqlDataAdapter
                myAdapter.SelectCommand = New MySqlCommand(mStr1, myConn)

            End If
            myDs2 = New DataSet
            myAdapter.Fill(myDs2, "Presaledetail")
            myDt2 = myDs2.Tables("Presaledetail")

            mRow22 = 0
            ' Walks the copied rows in order and writes them into the second table, so the output
            ' keeps every row once with only the focused pair reordered.
            For mRow22 = 0 To myDt.Rows.Count - 1

                ' When the focused handle is negative or past the end, this never matches and the
                ' grid is rebound with its rows unchanged.
                If mRow22 = mRow Then
                    myDaFill2 = myDt2.NewRow
                    ' Reads the row after the focused one. When the focused row is the last row,
                    ' mRow22 + 1 is past the end, Rows throws, and the move is abandoned through
                    ' the Catch.
                    myDaFill2("Item") = myDt.Rows(mRow22 + 1)("Item")
                    myDaFill2("Stcode") = myDt.Rows(mRow22 + 1)("Stcode")
                    myDaFill2("Stdes") = myDt.Rows(mRow22 + 1)("Stdes")
                    myDaFill2("Stgroupcode") = myDt.Rows(mRow22 + 1)("Stgroupcode")
                    myDaFill2("Stitem") = myDt.Rows(mRow22 + 1)("Stitem")
                    myDaFill2("Usecount") = myDt.Rows(mRow22 + 1)("Usecount")
                    myDaFill2("Stcut") = myDt.Rows(mRow22 + 1)("Stcut")
                    myDaFill2("Locationcode") = myDt.Rows(mRow22 + 1)("Locationcode")
                    myDaFill2("Cuttype") = myDt.Rows(mRow22 + 1)("Cuttype")
                    myDaFill2("Costtype") = myDt.Rows(mRow22 + 1)("Costtype")
                    myDaFill2("Stminus") = myDt.Rows(mRow22 + 1)("Stminus")
                    myDaFill2("SNtype") = myDt.Rows(mRow22 + 1)("SNtype")
                    myDaFill2("SNshow") = myDt.Rows(mRow22 + 1)("SNshow")
                    myDaFill2("Quan") = myDt.Rows(mRow22 + 1)("Quan")
                    myDaFill2("Stquan") = myDt.Rows(mRow22 + 1)("Stquan")
                    myDaFill2("Price") = myDt.Rows(mRow22 + 1)("Price")
                    myDaFill2("Sumprice") = myDt.Rows(mRow22 + 1)("Sumprice")
                    myDaFill2("Cost") = myDt.Rows(mRow22 + 1)("Cost")
                    myDaFill2("Sumcost") = myDt.Rows(mRow22 + 1)("Sumcost")
                    myDaFill2("Reduceitempercent") = myDt.Rows(mRow22 + 1)("Reduceitempercent")
                    myDaFill2("Reduceitemmoney") = myDt.Rows(mRow22 + 1)("Reduceitemmoney")
                    myDaFill2("Amount") = myDt.Rows(mRow22 + 1)("Amount")
                    myDaFill2("Freestatus") = myDt.Rows(mRow22 + 1)("Freestatus")
                    myDaFill2("Freelink") = myDt.Rows(mRow22 + 1)("Freelink")
                    myDaFill2("Saleacc") = myDt.Rows(mRow22 + 1)("Saleacc")
                    myDaFill2("Vatcalc") = myDt.Rows(mRow22 + 1)("Vatcalc")
                    myDt2.Rows.Add(myDaFill2)
                    ' The focused row itself goes in second, which is what puts it one place
                    ' lower.
                    myDaFill2 = myDt2.NewRow
                    myDaFill2("Item") = myDt.Rows(mRow22)("Item")
                    myDaFill2("Stcode") = myDt.Rows(mRow22)("Stcode")
                    myDaFill2("Stdes") = myDt.Rows(mRow22)("Stdes")
                    myDaFill2("Stgroupcode") = myDt.Rows(mRow22)("Stgroupcode")
                    myDaFill2("Stitem") = myDt.Rows(mRow22)("Stitem")
                    myDaFill2("Usecount") = myDt.Rows(mRow22)("Usecount")
                    myDaFill2("Stcut") = myDt.Rows(mRow22)("Stcut")
                    myDaFill2("Locationcode") = myDt.Rows(mRow22)("Locationcode")
                    myDaFill2("Cuttype") = myDt.Rows(mRow22)("Cuttype")
                    myDaFill2("Costtype") = myDt.Rows(mRow22)("Costtype")
                    myDaFill2("Stminus") = myDt.Rows(mRow22)("Stminus")
                    myDaFill2("SNtype") = myDt.Rows(mRow22)("SNtype")
                    myDaFill2("SNshow") = myDt.Rows(mRow22)("SNshow")
                    myDaFill2("Quan") = myDt.Rows(mRow22)("Quan")
                    myDaFill2("Stquan") = myDt.Rows(mRow22)("Stquan")
                    myDaFill2("Price") = myDt.Rows(mRow22)("Price")
                    myDaFill2("Sumprice") = myDt.Rows(mRow22)("Sumprice")
                    myDaFill2("Cost") = myDt.Rows(mRow22)("Cost")
                    myDaFill2("Sumcost") = myDt.Rows(mRow22)("Sumcost")
                    myDaFill2("Reduceitempercent") = myDt.Rows(mRow22)("Reduceitempercent")
                    myDaFill2("Reduceitemmoney") = myDt.Rows(mRow22)("Reduceitemmoney")
                    myDaFill2("Amount") = myDt.Rows(mRow22)("Amount")
                    myDaFill2("Freestatus") = myDt.Rows(mRow22)("Freestatus")
                    myDaFill2("Freelink") = myDt.Rows(mRow22)("Freelink")
                    myDaFill2("Saleacc") = myDt.Rows(mRow22)("Saleacc")
                    myDaFill2("Vatcalc") = myDt.Rows(mRow22)("Vatcalc")
                    myDt2.Rows.Add(myDaFill2)
                    ' Changing the For counter inside the loop works in Visual Basic: with this
                    ' extra step plus Next, the counter jumps from mRow to mRow + 2, so the row
                    ' already written first is not copied again.
                    mRow22 += 1
                Else
                    ' Rows outside the swapped pair are copied unchanged at their own position.
                    myDaFill2 = myDt2.NewRow
                    myDaFill2("Item") = myDt.Rows(mRow22)("Item")
                    myDaFill2("Stcode") = myDt.Rows(mRow22)("Stcode")
                    myDaFill2("Stdes") = myDt.Rows(mRow22)("Stdes")
                    myDaFill2("Stgroupcode") = myDt.Rows(mRow22)("Stgroupcode")
                    myDaFill2("Stitem") = myDt.Rows(mRow22)("Stitem")
                    myDaFill2("Usecount") = myDt.Rows(mRow22)("Usecount")
                    myDaFill2("Stcut") = myDt.Rows(mRow22)("Stcut")
                    myDaFill2("Locationcode") = myDt.Rows(mRow22)("Locationcode")
                    myDaFill2("Cuttype") = myDt.Rows(mRow22)("Cuttype")
                    myDaFill2("Costtype") = myDt.Rows(mRow22)("Costtype")
                    myDaFill2("Stminus") = myDt.Rows(mRow22)("Stminus")
                    myDaFill2("SNtype") = myDt.Rows(mRow22)("SNtype")
                    myDaFill2("SNshow") = myDt.Rows(mRow22)("SNshow")
                    myDaFill2("Quan") = myDt.Rows(mRow22)("Quan")
                    myDaFill2("Stquan") = myDt.Rows(mRow22)("Stquan")
                    myDaFill2("Price") = myDt.Rows(mRow22)("Price")
                    myDaFill2("Sumprice") = myDt.Rows(mRow22)("Sumprice")
                    myDaFill2("Cost") = myDt.Rows(mRow22)("Cost")
                    myDaFill2("Sumcost") = myDt.Rows(mRow22)("Sumcost")
                    myDaFill2("Reduceitempercent") = myDt.Rows(mRow22)("Reduceitempercent")
                    myDaFill2("Reduceitemmoney") = myDt.Rows(mRow22)("Reduceitemmoney")
                    myDaFill2("Amount") = myDt.Rows(mRow22)("Amount")
                    myDaFill2("Freestatus") = myDt.Rows(mRow22)("Freestatus")
                    myDaFill2("Freelink") = myDt.Rows(mRow22)("Freelink")
                    myDaFill2("Saleacc") = myDt.Rows(mRow22)("Saleacc")
                    myDaFill2("Vatcalc") = myDt.Rows(mRow22)("Vatcalc")
                    myDt2.Rows.Add(myDaFill2)

                End If

            Next
            ' Binding the new table replaces the grid's rows, so any value not among the 26 copied
            ' columns is lost from the grid.
            GridControl.DataSource = myDt2
            ' Focus follows the moved row to its new position. With no focused row (-1) this sets
            ' focus to the first row.
            GridView.FocusedRowHandle = mRow + 1
            mChkLoop = True
            myConn.Close()
        Catch ex As Exception
            ' Restores the flag and closes the connection just as the success path does. No
            ' message is shown, so a failed move, such as on the last row, leaves the grid
            ' unchanged without notice.
            mChkLoop = True
            myConn.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Delegates entirely to SeekDataFHD.
    ''' </summary>
    Private Sub BtnSeekpresale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekpresale.Click
        SeekDataFHD()
    End Sub
#End Region

End Class
