' Handles row reordering in the purchase order detail grid and the search for purchase orders. The
' move-down handler copies every row shown in the detail grid into a table with Podetail's
' columns. It then builds a second table with the focused row and the row below it swapped, and
' binds the grid to that table. The search routine reads Pohead either by a date range or by a
' text match on Docno or Apname and shows the result in the search grid, where a click loads the
' chosen order through ShowPo. Both open their own connection from myStrConn, pick the provider by
' myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL) and close it before returning.
Imports DevExpress
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class Frm_po
    Inherits System.Windows.Forms.Form

    Private Sub BtnMovedownrow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMovedownrow.Click
        ' mChkLoop stays False for the whole rebuild, including the DataSource and focus changes,
        ' and is set back to True on both the success path and the error path.
        mChkLoop = False
        ' Each click creates new connection and command objects for the configured provider, so
        ' nothing is reused from an earlier handler.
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

        Dim myDatasetTemp As DataSet
        Dim i As Integer
        Dim myRow As DataRow
        Dim mStr As String = ""
        ' The focused handle is read before the grid is rebound, because it decides which row is
        ' swapped and where focus goes afterwards.
        Dim k As Integer = GridView.FocusedRowHandle
        Dim m As Integer = 0
        Dim mTable As DataTable
        Dim mTable2 As DataTable
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            ' This query relies on no Podetail row having this Docno, so Fill returns a table with
            ' Podetail's columns and no rows, ready to take the grid's rows.
            mStr = "Select * From Podetail Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mStr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mStr, myConn)
            End Select
            myDatasetTemp = New DataSet
            myAdapter.Fill(myDatasetTemp, "Podetail")
            mTable = myDatasetTemp.Tables("Podetail")

            ' Handles 0 to RowCount-1 are read as the grid's rows in display order. Only the
            ' columns listed here are copied, so every other Podetail column stays at its default
            ' in the new rows.
            For i = 0 To GridView.RowCount - 1
                myRow = mTable.NewRow
                myRow("Item") = GridView.GetRowCellValue(i, GridView.Columns("Item"))
                myRow("Stcode") = GridView.GetRowCellValue(i, GridView.Columns("Stcode"))
                myRow("Stdes") = GridView.GetRowCellValue(i, GridView.Columns("Stdes"))
                myRow("Stgroupcode") = GridView.GetRowCellValue(i, GridView.Columns("Stgroupcode"))
                myRow("Stitem") = GridView.GetRowCellValue(i, GridView.Columns("Stitem"))
                myRow("Usecount") = GridView.GetRowCellValue(i, GridView.Columns("Usecount"))
                myRow("Stcut") = GridView.GetRowCellValue(i, GridView.Columns("Stcut"))
                myRow("Locationcode") = GridView.GetRowCellValue(i, GridView.Columns("Locationcode"))
                myRow("Cuttype") = GridView.GetRowCellValue(i, GridView.Columns("Cuttype"))
                myRow("Costtype") = GridView.GetRowCellValue(i, GridView.Columns("Costtype"))
                myRow("Stminus") = GridView.GetRowCellValue(i, GridView.Columns("Stminus"))
                myRow("SNtype") = GridView.GetRowCellValue(i, GridView.Columns("SNtype"))
                myRow("Quan") = GridView.GetRowCellValue(i, GridView.Columns("Quan"))
                myRow("Stquan") = GridView.GetRowCellValue(i, GridView.Columns("Stquan"))
                myRow("Cost") = GridView.GetRowCellValue(i, GridView.Columns("Cost"))
                myRow("Sumcost") = GridView.GetRowCellValue(i, GridView.Columns("Sumcost"))
                myRow("Reduceitempercent") = GridView.GetRowCellValue(i, GridView.Columns("Reduceitempercent"))
                myRow("Reduceitemmoney") = GridView.GetRowCellValue(i, GridView.Columns("Reduceitemmoney"))
                myRow("Amount") = GridView.GetRowCellValue(i, GridView.Columns("Amount"))
                myRow("Buyacc") = GridView.GetRowCellValue(i, GridView.Columns("Buyacc"))
                myRow("Vatcalc") = GridView.GetRowCellValue(i, GridView.Columns("Vatcalc"))
                mTable.Rows.Add(myRow)
            Next

            ' A second empty table is filled, so that mTable can still be read by index while the
            ' reordered rows are written to mTable2.
            mStr = "Select * From Podetail Where Docno='XXXXBlankXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mStr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mStr, myConn)
            End Select
            myDatasetTemp = New DataSet
            myAdapter.Fill(myDatasetTemp, "Podetail")
            mTable2 = myDatasetTemp.Tables("Podetail")
            i = 0
            ' The loop bound is fixed at entry, and the body may step i forward itself. For
            ' example, with rows A,B,C,D and k=1, the loop adds A, then C and B at i=1, skips to
            ' i=3 and adds D, which gives A,C,B,D.
            For i = 0 To mTable.Rows.Count - 1
                ' At the focused index, row k+1 is added first and row k second, which swaps the
                ' pair. Every other index is copied as it is.
                If i = k Then
                    myRow = mTable2.NewRow
                    myRow("Item") = mTable.Rows(i + 1)("Item")
                    myRow("Stcode") = mTable.Rows(i + 1)("Stcode")
                    myRow("Stdes") = mTable.Rows(i + 1)("Stdes")
                    myRow("Stgroupcode") = mTable.Rows(i + 1)("Stgroupcode")
                    myRow("Stitem") = mTable.Rows(i + 1)("Stitem")
                    myRow("Usecount") = mTable.Rows(i + 1)("Usecount")
                    myRow("Stcut") = mTable.Rows(i + 1)("Stcut")
                    myRow("Locationcode") = mTable.Rows(i + 1)("Locationcode")
                    myRow("Cuttype") = mTable.Rows(i + 1)("Cuttype")
                    myRow("Costtype") = mTable.Rows(i + 1)("Costtype")
                    myRow("Stminus") = mTable.Rows(i + 1)("Stminus")
                    myRow("SNtype") = mTable.Rows(i + 1)("SNtype")
                    myRow("Quan") = mTable.Rows(i + 1)("Quan")
                    myRow("Stquan") = mTable.Rows(i + 1)("Stquan")
                    myRow("Cost") = mTable.Rows(i + 1)("Cost")
                    myRow("Sumcost") = mTable.Rows(i + 1)("Sumcost")
                    myRow("Reduceitempercent") = mTable.Rows(i + 1)("Reduceitempercent")
                    myRow("Reduceitemmoney") = mTable.Rows(i + 1)("Reduceitemmoney")
                    myRow("Amount") = mTable.Rows(i + 1)("Amount")
                    myRow("Buyacc") = mTable.Rows(i + 1)("Buyacc")
                    myRow("Vatcalc") = mTable.Rows(i + 1)("Vatcalc")
                    mTable2.Rows.Add(myRow)

                    myRow = mTable2.NewRow
                    myRow("Item") = mTable.Rows(i)("Item")
                    myRow("Stcode") = mTable.Rows(i)("Stcode")
                    myRow("Stdes") = mTable.Rows(i)("Stdes")
                    myRow("Stgroupcode") = mTable.Rows(i)("Stgroupcode")
                    myRow("Stitem") = mTable.Rows(i)("Stitem")
                    myRow("Usecount") = mTable.Rows(i)("Usecount")
                    myRow("Stcut") = mTable.Rows(i)("Stcut")
                    myRow("Locationcode") = mTable.Rows(i)("Locationcode")
                    myRow("Cuttype") = mTable.Rows(i)("Cuttype")
                    myRow("Costtype") = mTable.Rows(i)("Costtype")
                    myRow("Stminus") = mTable.Rows(i)("Stminus")
                    myRow("SNtype") = mTable.Rows(i)("SNtype")
                    myRow("Quan") = mTable.Rows(i)("Quan")
                    myRow("Stquan") = mTable.Rows(i)("Stquan")
                    myRow("Cost") = mTable.Rows(i)("Cost")
                    myRow("Sumcost") = mTable.Rows(i)("Sumcost")
                    myRow("Reduceitempercent") = mTable.Rows(i)("Reduceitempercent")
                    myRow("Reduceitemmoney") = mTable.Rows(i)("Reduceitemmoney")
                    myRow("Amount") = mTable.Rows(i)("Amount")
                    myRow("Buyacc") = mTable.Rows(i)("Buyacc")
                    myRow("Vatcalc") = mTable.Rows(i)("Vatcalc")
                    mTable2.Rows.Add(myRow)
                    ' This extra step, together with Next, skips row k+1, which was already added
                    ' above, so it is not added twice.
                    i = i + 1
                Else
                    myRow = mTable2.NewRow
                    myRow("Item") = mTable.Rows(i)("Item")
                    myRow("Stcode") = mTable.Rows(i)("Stcode")
                    myRow("Stdes") = mTable.Rows(i)("Stdes")
                    myRow("Stgroupcode") = mTable.Rows(i)("Stgroupcode")
                    myRow("Stitem") = mTable.Rows(i)("Stitem")
                    myRow("Usecount") = mTable.Rows(i)("Usecount")
                    myRow("Stcut") = mTable.Rows(i)("Stcut")
                    myRow("Locationcode") = mTable.Rows(i)("Locationcode")
                    myRow("Cuttype") = mTable.Rows(i)("Cuttype")
                    myRow("Costtype") = mTable.Rows(i)("Costtype")
                    myRow("Stminus") = mTable.Rows(i)("Stminus")
                    myRow("SNtype") = mTable.Rows(i)("SNtype")
                    myRow("Quan") = mTable.Rows(i)("Quan")
                    myRow("Stquan") = mTable.Rows(i)("Stquan")
                    myRow("Cost") = mTable.Rows(i)("Cost")
                    myRow("Sumcost") = mTable.Rows(i)("Sumcost")
                    myRow("Reduceitempercent") = mTable.Rows(i)("Reduceitempercent")
                    myRow("Reduceitemmoney") = mTable.Rows(i)("Reduceitemmoney")
                    myRow("Amount") = mTable.Rows(i)("Amount")
                    myRow("Buyacc") = mTable.Rows(i)("Buyacc")
                    myRow("Vatcalc") = mTable.Rows(i)("Vatcalc")
                    mTable2.Rows.Add(myRow)
                End If
            Next
            ' Item values move with their rows and are not renumbered, so the grid now shows the
            ' new order with the original Item values.
            GridControl.DataSource = mTable2
            ' Focus moves to k+1, where the moved row now sits, so repeated clicks keep pushing
            ' the same row down.
            GridView.FocusedRowHandle = k + 1
            mChkLoop = True
            myConn.Close()
        Catch ex As Exception
            ' Any failure, including trying to move the last row down, closes the connection and
            ' shows no message.
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnSeekpo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekpo.Click
        SeekDataFHD()
    End Sub

    Private Sub SeekDataFHD()
        ' The wait cursor is restored in the Finally block, whether the query succeeds or fails.
        Cursor.Current = Cursors.WaitCursor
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
        Dim myDatasetTemp As DataSet
        Dim mStr As String = ""
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            ' The Docno <> '' condition comes first, so each optional filter can be added with a
            ' leading And.
            mStr = "Select * From Pohead Where Docno <> '' "
            ' Blank search text filters by the TxtBeginday to TxtEndday range. Any text replaces
            ' the date filter entirely with a match on Docno or Apname.
            If Trim(TxtSeekpo.Text) = "" Then
                mStr = mStr & " And Days Between " & SeekDate(TxtBeginday.DateTime) & " And " & SeekDate(TxtEndday.DateTime) & " "
            Else
                ' OleDb uses positional ? placeholders, so the two values bind in the order they
                ' are added below and their names are ignored. The other providers bind by the @
                ' names.
                If myDatabasetype = 0 Then
                    mStr = mStr & " And (Docno Like ? or Apname Like ?)"
                Else
                    mStr = mStr & " And (Docno Like @Seekpo1 or Apname Like @Seekpo2)"
                End If
            End If
            mStr = mStr & " Order by Days,Docno "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mStr, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mStr, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mStr, myConn)
            End Select
            ' This uses the same condition as the query text, so parameters are added only when
            ' the placeholders exist.
            If Trim(TxtSeekpo.Text) <> "" Then
                ' The untrimmed text is wrapped in % wildcards, so typing PO1 matches any Docno or
                ' Apname containing PO1. Leading or trailing spaces become part of the pattern.
                myAdapter.SelectCommand.Parameters.AddWithValue("@Seekpo1", "%" & TxtSeekpo.Text & "%")
                myAdapter.SelectCommand.Parameters.AddWithValue("@Seekpo2", "%" & TxtSeekpo.Text & "%")
            End If
            myDatasetTemp = New DataSet
            myAdapter.Fill(myDatasetTemp, "Pohead")
            ' The search grid is bound directly to the filled table, replacing the previous
            ' result. On an error, the old result stays and the message is shown.
            GridControlSeekpo.DataSource = myDatasetTemp.Tables("Pohead")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg + ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub GridViewSeekpo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridViewSeekpo.Click
        ' Clicks on an empty result grid are ignored. Otherwise the focused row's Docno is put in
        ' TxtDocno and that text is passed to ShowPo to load the order.
        If GridViewSeekpo.RowCount > 0 Then
            TxtDocno.Text = CStr(GridViewSeekpo.GetFocusedRowCellValue("Docno"))
            ShowPo(TxtDocno.Text)
        End If
    End Sub

    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        ' Clearing the text makes the next search use the date range again.
        TxtSeekpo.Text = ""
    End Sub

End Class
