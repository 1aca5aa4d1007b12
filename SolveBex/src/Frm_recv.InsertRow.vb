' Inserts a blank detail line into the receiving grid above the focused row, and renumbers grid
' lines so their serial-number and lot records stay with them. BtnInsertrow_Click copies every
' grid row into a table with the Recvdetail column layout. It then builds a second table with a
' default line placed before the focused index and binds GridControl to it. SortItem walks the
' grid in display order, sets each line's Item to its position plus one, and moves matching
' records in myDsRecvSN and myDsRecvLot along with their line. Both methods share the form's
' GridView; the click handler also uses the form-level connection, command and adapter fields
' chosen by myDatabasetype.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports System.Drawing.Imaging
Imports VB = Microsoft.VisualBasic
Imports System.Data.DataTable
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.GridControl

Imports DevExpress.Utils.Menu
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_recv
    Inherits System.Windows.Forms.Form

    Public Sub SortItem()
        ' Holds the line's number from before this pass; child records are matched on this old
        ' value.
        Dim myStitem As Integer = 0
        ' Every child DataRow already renumbered during this call, compared by row reference
        ' across both tables. Without it, a record could be moved again by a later line whose old
        ' number equals the record's new one.
        Dim myMoved As New System.Collections.Generic.List(Of DataRow)
        Dim i As Integer
        For i = 0 To GridView.RowCount - 1
            ' Read before the cell is overwritten, because the matching below needs the old
            ' number.
            myStitem = GridView.GetRowCellValue(i, GridView.Columns("Item"))
            ' Numbers are 1-based positions in the grid's current order, so gaps and duplicates,
            ' such as the Item 1 given to an inserted blank line, disappear.
            GridView.SetRowCellValue(i, GridView.Columns("Item"), i + 1)

            ' SNtype "Y" rows own records in the mySN table. Every record carrying the old number
            ' and not moved yet is moved to the new one.
            If GridView.GetRowCellValue(i, GridView.Columns("SNtype")) = "Y" Then
                If myDsRecvSN.Tables("mySN").Rows.Count > 0 Then
                    For kk = 0 To myDsRecvSN.Tables("mySN").Rows.Count - 1
                        ' A record is renumbered only if its Item equals this line's old number
                        ' and it has not already been moved earlier in this call.
                        If myDsRecvSN.Tables("mySN").Rows(kk).Item("Item") = myStitem AndAlso Not myMoved.Contains(myDsRecvSN.Tables("mySN").Rows(kk)) Then
                            myDsRecvSN.Tables("mySN").Rows(kk).Item("Item") = i + 1
                            myMoved.Add(myDsRecvSN.Tables("mySN").Rows(kk))
                        End If
                    Next
                End If
            ElseIf GridView.GetRowCellValue(i, GridView.Columns("SNtype")) = "F" Then
                If myDsRecvLot.Tables("Recvlotno").Rows.Count > 0 Then
                    For kk = 0 To myDsRecvLot.Tables("Recvlotno").Rows.Count - 1
                        If myDsRecvLot.Tables("Recvlotno").Rows(kk).Item("Item") = myStitem AndAlso Not myMoved.Contains(myDsRecvLot.Tables("Recvlotno").Rows(kk)) Then
                            myDsRecvLot.Tables("Recvlotno").Rows(kk).Item("Item") = i + 1
                            myMoved.Add(myDsRecvLot.Tables("Recvlotno").Rows(kk))
                        End If
                    Next
                End If
            End If

        Next
    End Sub
    ''' <summary>
    ''' Rebuilds the grid's rows with a default line inserted before the focused row, then focuses
    ''' the new line. On an empty grid the copy loops never run, so the grid is bound to an empty
    ''' table. If FocusedRowHandle is not an index from 0 to RowCount-1, no blank line is added and
    ''' the rows are rebound unchanged. Item numbers are left out of sequence here; SortItem is the
    ''' method in this file that reassigns them by position.
    ''' </summary>
    Private Sub BtnInsertrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInsertrow.Click
        ' The flag stays False while the grid is rebuilt and becomes True again when the rebuild
        ' finishes or fails.
        mChkLoop = False
        ' myDatabasetype selects the provider: 0 is OleDb, 1 is SQL Server, 2 is MySQL. Any other
        ' value leaves myConn and myCmd as they were.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand

            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim mySql As String = ""
        ' Captured before the grid is rebound; it is both the index where the blank line goes and
        ' the row focused at the end.
        Dim mycurrentrow As Integer = GridView.FocusedRowHandle
        Dim mycountfirstitem As Integer = 0
        Dim dsup As DataSet
        Try

            With myConn
                ' An open connection is closed first because ConnectionString cannot be reassigned
                ' while the connection is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()

            End With
            ' The query supplies a table with the Recvdetail column layout, into which the grid's
            ' values are written.
            mySql = "Select * From Recvdetail Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)

                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select

            dsup = New DataSet
            ' Fill adds the table under the name Recvdetail, which the next line reads back.
            myAdapter.Fill(dsup, "Recvdetail")
            Dim dt As DataTable = dsup.Tables("Recvdetail")
            Dim dRow As DataRow
            ' Copies every grid row in display order, since the grid's data source is replaced at
            ' the end.
            For i = 0 To GridView.RowCount - 1
                dRow = dt.NewRow()
                ' Only these 22 columns are copied; any other Recvdetail column stays DBNull in
                ' these rows.
                dRow.Item("Item") = GridView.GetRowCellValue(i, GridView.Columns("Item"))
                dRow.Item("Stcode") = GridView.GetRowCellValue(i, GridView.Columns("Stcode"))
                dRow.Item("Stdes") = GridView.GetRowCellValue(i, GridView.Columns("Stdes"))
                dRow.Item("Stgroupcode") = GridView.GetRowCellValue(i, GridView.Columns("Stgroupcode"))
                dRow.Item("Stitem") = GridView.GetRowCellValue(i, GridView.Columns("Stitem"))
                dRow.Item("Usecount") = GridView.GetRowCellValue(i, GridView.Columns("Usecount"))
                dRow.Item("Stcut") = GridView.GetRowCellValue(i, GridView.Columns("Stcut"))
                dRow.Item("Locationcode") = GridView.GetRowCellValue(i, GridView.Columns("Locationcode"))
                dRow.Item("Cuttype") = GridView.GetRowCellValue(i, GridView.Columns("Cuttype"))
                dRow.Item("Costtype") = GridView.GetRowCellValue(i, GridView.Columns("Costtype"))
                dRow.Item("Stminus") = GridView.GetRowCellValue(i, GridView.Columns("Stminus"))
                dRow.Item("SNtype") = GridView.GetRowCellValue(i, GridView.Columns("SNtype"))
                dRow.Item("SNshow") = GridView.GetRowCellValue(i, GridView.Columns("SNshow"))
                dRow.Item("Quan") = GridView.GetRowCellValue(i, GridView.Columns("Quan"))
                dRow.Item("Stquan") = GridView.GetRowCellValue(i, GridView.Columns("Stquan"))
                dRow.Item("Cost") = GridView.GetRowCellValue(i, GridView.Columns("Cost"))
                dRow.Item("Sumcost") = GridView.GetRowCellValue(i, GridView.Columns("Sumcost"))
                dRow.Item("Reduceitempercent") = GridView.GetRowCellValue(i, GridView.Columns("Reduceitempercent"))
                dRow.Item("Reduceitemmoney") = GridView.GetRowCellValue(i, GridView.Columns("Reduceitemmoney"))
                dRow.Item("Amount") = GridView.GetRowCellValue(i, GridView.Columns("Amount"))
                dRow.Item("Buyacc") = GridView.GetRowCellValue(i, GridView.Columns("Buyacc"))
                dRow.Item("Vatcalc") = GridView.GetRowCellValue(i, GridView.Columns("Vatcalc"))
                dt.Rows.Add(dRow)
            Next
            ' A second table with the same layout is fetched, so the rebuilt rows can be built
            ' while dt still holds the copied rows being read.
            mySql = "Select * From Recvdetail Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select
            dsup = New DataSet
            myAdapter.Fill(dsup, "Recvdetail")
            Dim dtSearch As DataTable = dsup.Tables("Recvdetail")
            Dim dtSearchRow As DataRow

            ' Copies each row in order and adds the blank line just before the row at the focused
            ' index. Example: with 3 rows and row 1 focused, the result is old row 0, blank, old
            ' row 1, old row 2.
            For index = 0 To dt.Rows.Count - 1

                If index = mycurrentrow Then
                    dtSearchRow = dtSearch.NewRow()
                    ' Defaults for the new line: Item and Stitem are 1, quantities are 1, money
                    ' fields are 0, text fields are empty, and the flag columns are set as below.
                    ' Because SNtype is N, SortItem moves no serial or lot records for this line.
                    dtSearchRow.Item("Item") = 1
                    dtSearchRow.Item("Stcode") = ""
                    dtSearchRow.Item("Stdes") = ""
                    dtSearchRow.Item("Stgroupcode") = ""
                    dtSearchRow.Item("Stitem") = 1
                    dtSearchRow.Item("Usecount") = ""
                    dtSearchRow.Item("Stcut") = 0
                    dtSearchRow.Item("Locationcode") = ""
                    dtSearchRow.Item("Cuttype") = "Y"
                    dtSearchRow.Item("Costtype") = "1"
                    dtSearchRow.Item("Stminus") = "Y"
                    dtSearchRow.Item("SNtype") = "N"
                    dtSearchRow.Item("SNshow") = ""

                    dtSearchRow.Item("Quan") = 1
                    dtSearchRow.Item("Stquan") = 1
                    dtSearchRow.Item("Cost") = 0
                    dtSearchRow.Item("Sumcost") = 0
                    dtSearchRow.Item("Reduceitempercent") = 0
                    dtSearchRow.Item("Reduceitemmoney") = 0
                    dtSearchRow.Item("Amount") = 0
                    dtSearchRow.Item("Buyacc") = ""
                    dtSearchRow.Item("Vatcalc") = "Y"
                    dtSearch.Rows.Add(dtSearchRow)
                    ' The focused row itself follows the blank line, so it and every later row
                    ' shift down one position.
                    dtSearchRow = dtSearch.NewRow()
                    dtSearchRow.Item("Item") = dt.Rows(index).Item("Item")
                    dtSearchRow.Item("Stcode") = dt.Rows(index).Item("Stcode")
                    dtSearchRow.Item("Stdes") = dt.Rows(index).Item("Stdes")
                    dtSearchRow.Item("Stgroupcode") = dt.Rows(index).Item("Stgroupcode")
                    dtSearchRow.Item("Stitem") = dt.Rows(index).Item("Stitem")
                    dtSearchRow.Item("Usecount") = dt.Rows(index).Item("Usecount")
                    dtSearchRow.Item("Stcut") = dt.Rows(index).Item("Stcut")
                    dtSearchRow.Item("Locationcode") = dt.Rows(index).Item("Locationcode")
                    dtSearchRow.Item("Cuttype") = dt.Rows(index).Item("Cuttype")
                    dtSearchRow.Item("Costtype") = dt.Rows(index).Item("Costtype")
                    dtSearchRow.Item("Stminus") = dt.Rows(index).Item("Stminus")
                    dtSearchRow.Item("SNtype") = dt.Rows(index).Item("SNtype")
                    dtSearchRow.Item("SNshow") = dt.Rows(index).Item("SNshow")

                    dtSearchRow.Item("Quan") = dt.Rows(index).Item("Quan")
                    dtSearchRow.Item("Stquan") = dt.Rows(index).Item("Stquan")
                    dtSearchRow.Item("Cost") = dt.Rows(index).Item("Cost")
                    dtSearchRow.Item("Sumcost") = dt.Rows(index).Item("Sumcost")
                    dtSearchRow.Item("Reduceitempercent") = dt.Rows(index).Item("Reduceitempercent")
                    dtSearchRow.Item("Reduceitemmoney") = dt.Rows(index).Item("Reduceitemmoney")
                    dtSearchRow.Item("Amount") = dt.Rows(index).Item("Amount")
                    dtSearchRow.Item("Buyacc") = dt.Rows(index).Item("Buyacc")
                    dtSearchRow.Item("Vatcalc") = dt.Rows(index).Item("Vatcalc")
                    dtSearch.Rows.Add(dtSearchRow)

                Else
                    ' All other rows are copied unchanged, keeping their original Item value.
                    dtSearchRow = dtSearch.NewRow()
                    dtSearchRow.Item("Item") = dt.Rows(index).Item("Item")
                    dtSearchRow.Item("Stcode") = dt.Rows(index).Item("Stcode")
                    dtSearchRow.Item("Stdes") = dt.Rows(index).Item("Stdes")
                    dtSearchRow.Item("Stgroupcode") = dt.Rows(index).Item("Stgroupcode")
                    dtSearchRow.Item("Stitem") = dt.Rows(index).Item("Stitem")
                    dtSearchRow.Item("Usecount") = dt.Rows(index).Item("Usecount")
                    dtSearchRow.Item("Stcut") = dt.Rows(index).Item("Stcut")
                    dtSearchRow.Item("Locationcode") = dt.Rows(index).Item("Locationcode")
                    dtSearchRow.Item("Cuttype") = dt.Rows(index).Item("Cuttype")
                    dtSearchRow.Item("Costtype") = dt.Rows(index).Item("Costtype")
                    dtSearchRow.Item("Stminus") = dt.Rows(index).Item("Stminus")
                    dtSearchRow.Item("SNtype") = dt.Rows(index).Item("SNtype")
                    dtSearchRow.Item("SNshow") = dt.Rows(index).Item("SNshow")

                    dtSearchRow.Item("Quan") = dt.Rows(index).Item("Quan")
                    dtSearchRow.Item("Stquan") = dt.Rows(index).Item("Stquan")
                    dtSearchRow.Item("Cost") = dt.Rows(index).Item("Cost")
                    dtSearchRow.Item("Sumcost") = dt.Rows(index).Item("Sumcost")
                    dtSearchRow.Item("Reduceitempercent") = dt.Rows(index).Item("Reduceitempercent")
                    dtSearchRow.Item("Reduceitemmoney") = dt.Rows(index).Item("Reduceitemmoney")
                    dtSearchRow.Item("Amount") = dt.Rows(index).Item("Amount")
                    dtSearchRow.Item("Buyacc") = dt.Rows(index).Item("Buyacc")
                    dtSearchRow.Item("Vatcalc") = dt.Rows(index).Item("Vatcalc")

                    dtSearch.Rows.Add(dtSearchRow)
                End If

            Next
            ' Binding replaces the grid's rows with the rebuilt table, whose old rows still carry
            ' their previous Item values.
            GridControl.DataSource = dtSearch
            ' The blank line now sits at the old focused index, so this focuses it.
            GridView.FocusedRowHandle = mycurrentrow
            myConn.Close()
            ' The flag is restored only after the grid is rebound and the connection is closed.
            mChkLoop = True
        Catch ex As Exception
            ' If the failure happens before the DataSource assignment, the grid keeps its previous
            ' rows.
            mChkLoop = True
            myConn.Close()
            ' The message shown is mErrorMsg followed by the exception text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        End Try

    End Sub

End Class
