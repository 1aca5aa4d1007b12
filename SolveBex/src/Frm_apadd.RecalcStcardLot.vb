' Subtracts each lot line of the current document from its stock card and keeps a summary grid in
' step with the form's header fields. RecalcStcardLot runs inside the caller's transaction. It
' loads the document's lot lines, reads the matching Stcard row for each one, subtracts the lot's
' quantity and cost, and writes back stock, remaining lot, average cost and status. All SQL goes
' through ParamMark and the shared myAdapter, myCmd and mySqldr fields, and parameters are added
' in the same order as their placeholders. The three grid helpers copy Days, Docno, Apname and
' Newall into GridViewSeekapadd rows matched by Docno, and they do nothing when myFormSize is
' "ORG".
Imports System.Data
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports DevExpress.XtraCharts

Partial Public Class Frm_apadd
    Inherits System.Windows.Forms.Form

    ' Parameter placeholder for the current database type
    Private Function ParamMark(ByVal name As String) As String
        ' Type 0 is the OleDb branch used below. OleDb placeholders are positional "?" marks, so
        ' parameter names are ignored there and only the order in which values are added counts.
        ' Types 1 and 2 bind by the "@name" text.
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & name
    End Function

    ''' <summary>
    ''' myTr arrives untyped and is handed straight to each provider's command, so it must be a
    ''' transaction of the same provider as myConn. Every read and update here then commits or rolls
    ''' back with the caller's work.
    ''' </summary>
    Private Sub RecalcStcardLot(ByVal myTr As Object)
        Dim strSqlx As String = ""
        Dim Mydatasetstcardx As DataSet
        Dim rowStIndex As Integer = 0
        Dim rowLotIndex As Integer = 0
        ' Recalc Lot cost
        ' Get apsub Lot
        strSqlx = "Select * From Apaddlotno "
        ' Docno is bound from TxtDocno rather than spliced into the text, so only lot lines of the
        ' document shown on the form are loaded.
        strSqlx += "Where Docno=" & ParamMark("Docno") & " "
        Select Case myDatabasetype
            Case 0
                myAdapter = New OleDb.OleDbDataAdapter
                myAdapter.SelectCommand = New OleDbCommand(strSqlx, myConn, myTr)
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            Case 1
                myAdapter = New SqlClient.SqlDataAdapter
                myAdapter.SelectCommand = New SqlClient.SqlCommand(strSqlx, myConn, myTr)
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            Case 2
                myAdapter = New MySqlDataAdapter
                myAdapter.SelectCommand = New MySqlCommand(strSqlx, myConn, myTr)
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
        End Select
        Mydatasetstcardx = New DataSet
        myAdapter.Fill(Mydatasetstcardx, "Apaddlotno")
        ' One Stcard lookup and one update run per lot line. If the document has no lot lines, no
        ' stock card is touched.
        For rowLotIndex = 0 To Mydatasetstcardx.Tables("Apaddlotno").Rows.Count - 1
            Dim myStinstockx As Decimal = 0
            Dim myStlotremainx As Decimal = 0
            Dim myStinsumcostx As Decimal = 0
            Dim myStincostx As Decimal = 0
            strSqlx = "Select Instock,Lotremain,Insumcost From Stcard  "
            ' A stock card row is identified by item code plus Inseries, and the lot line's Lotno
            ' supplies the Inseries value. Stcode is added before Lotno to match the placeholder
            ' order for OleDb.
            strSqlx += "  Where Stcode =" & ParamMark("Stcode") & " "
            strSqlx += " And Inseries =" & ParamMark("Lotno") & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSqlx
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Stcode", Mydatasetstcardx.Tables("Apaddlotno").Rows(rowLotIndex).Item("Stcode"))
                .Parameters.AddWithValue("@Lotno", Mydatasetstcardx.Tables("Apaddlotno").Rows(rowLotIndex).Item("Lotno"))
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' With no Stcard row all three values stay 0, and a null column leaves only its own
                ' value at 0, so the update below writes zero minus the lot quantity and cost.
                If Not IsDBNull(mySqldr.Item("Instock")) Then
                    myStinstockx = CDec(mySqldr.Item("Instock"))
                End If
                If Not IsDBNull(mySqldr.Item("Lotremain")) Then
                    myStlotremainx = CDec(mySqldr.Item("Lotremain"))
                End If
                If Not IsDBNull(mySqldr.Item("Insumcost")) Then
                    myStinsumcostx = CDec(mySqldr.Item("Insumcost"))
                End If
            End If
            ' The reader is closed before myCmd is reused on the same connection for the update.
            ' Parameters are cleared so the update starts with none.
            mySqldr.Close()
            myCmd.Parameters.Clear()
            ' Average cost is recomputed only while stock stays above zero after the reversal.
            ' Otherwise it stays 0 and Incost is written as 0. Example: Instock 100, Insumcost
            ' 1000, Lotquan 40, Lotamountcost 400 gives (1000-400)/(100-40) = 10.
            If myStinstockx - Mydatasetstcardx.Tables("Apaddlotno").Rows(rowLotIndex).Item("Lotquan") > 0 Then
                myStincostx = CDec((myStinsumcostx - Mydatasetstcardx.Tables("Apaddlotno").Rows(rowLotIndex).Item("Lotamountcost")) / (myStinstockx - Mydatasetstcardx.Tables("Apaddlotno").Rows(rowLotIndex).Item("Lotquan")))
            End If
            ' The match must be exact. Example: Lotremain 40 minus Lotquan 40 gives 0, which takes
            ' this branch and marks the lot 'N'. Lotremain 50 gives 10, and an overdrawn -5 also
            ' falls to the 'Y' branch.
            If myStlotremainx - Mydatasetstcardx.Tables("Apaddlotno").Rows(rowLotIndex).Item("Lotquan") = 0 Then
                ' New values are put into the SQL as literals using the invariant culture, so the
                ' decimal separator is always "." whatever the machine's locale. Only the WHERE
                ' keys are bound parameters.
                strSqlx = "Update Stcard Set Lotremain=" & CDec(myStlotremainx - Mydatasetstcardx.Tables("Apaddlotno").Rows(rowLotIndex).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                strSqlx += " Instock=" & CDec(myStinstockx - Mydatasetstcardx.Tables("Apaddlotno").Rows(rowLotIndex).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                ' Math.Round with no mode rounds midpoints to even, so 2.345 is stored as 2.34.
                ' Incost is 0 when the stock after subtraction is not positive.
                strSqlx += " Incost=" & Math.Round(myStincostx, 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                strSqlx += " Insumcost=" & CDec(myStinsumcostx - Mydatasetstcardx.Tables("Apaddlotno").Rows(rowLotIndex).Item("Lotamountcost")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                strSqlx += " SNstatus='N' "
                strSqlx += " Where Stcode =" & ParamMark("Stcode") & " "
                strSqlx += " And Inseries =" & ParamMark("Lotno") & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSqlx
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Stcode", Mydatasetstcardx.Tables("Apaddlotno").Rows(rowLotIndex).Item("Stcode"))
                    .Parameters.AddWithValue("@Lotno", Mydatasetstcardx.Tables("Apaddlotno").Rows(rowLotIndex).Item("Lotno"))
                    .ExecuteNonQuery()
                    .Parameters.Clear()
                End With
            Else
                ' This branch matches the one above except for SNstatus 'Y', which leaves the lot
                ' marked as still holding stock.
                strSqlx = "Update Stcard Set Lotremain=" & CDec(myStlotremainx - Mydatasetstcardx.Tables("Apaddlotno").Rows(rowLotIndex).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
                strSqlx += " Instock=" & CDec(myStinstockx - Mydatasetstcardx.Tables("Apaddlotno").Rows(rowLotIndex).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                strSqlx += " Incost=" & Math.Round(myStincostx, 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                strSqlx += " Insumcost=" & CDec(myStinsumcostx - Mydatasetstcardx.Tables("Apaddlotno").Rows(rowLotIndex).Item("Lotamountcost")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                strSqlx += " SNstatus='Y' "
                strSqlx += "  Where Stcode =" & ParamMark("Stcode") & " "
                strSqlx += " And Inseries =" & ParamMark("Lotno") & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = strSqlx
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Stcode", Mydatasetstcardx.Tables("Apaddlotno").Rows(rowLotIndex).Item("Stcode"))
                    .Parameters.AddWithValue("@Lotno", Mydatasetstcardx.Tables("Apaddlotno").Rows(rowLotIndex).Item("Lotno"))
                    .ExecuteNonQuery()
                    .Parameters.Clear()
                End With
            End If
        Next
    End Sub
    ' Additem
    Private Sub AdditemFHD()
        ' The "ORG" layout skips all grid syncing here and in EdititemFHD and DeleteitemFHD.
        If myFormSize = "ORG" Then
        Else
            ' The new row is filled through the focused row, so each SetFocusedRowCellValue relies
            ' on AddNewRow having moved focus to it.
            GridViewSeekapadd.AddNewRow()
            GridViewSeekapadd.SetFocusedRowCellValue(GridViewSeekapadd.Columns("Days"), TxtDays.Text)
            GridViewSeekapadd.SetFocusedRowCellValue(GridViewSeekapadd.Columns("Docno"), TxtDocno.Text)
            GridViewSeekapadd.SetFocusedRowCellValue(GridViewSeekapadd.Columns("Apname"), TxtApname.Text)
            GridViewSeekapadd.SetFocusedRowCellValue(GridViewSeekapadd.Columns("Newall"), TxtNewall.Value)
            ' No fire Validate of Merge OrderDetail
            GridViewSeekapadd.AddNewRow()
            GridViewSeekapadd.DeleteRow(GridViewSeekapadd.FocusedRowHandle)
        End If
    End Sub

    ' Edititem
    Private Sub EdititemFHD()
        If myFormSize = "ORG" Then
        Else
            Dim rowCount As Integer
            For rowCount = 0 To GridViewSeekapadd.RowCount - 1
                ' Every row whose Docno equals the form's value is updated, not just the first. If
                ' the grid has rows but none match, nothing is changed or added.
                If GridViewSeekapadd.GetRowCellValue(rowCount, GridViewSeekapadd.Columns("Docno")) = TxtDocno.Text Then
                    GridViewSeekapadd.SetRowCellValue(rowCount, GridViewSeekapadd.Columns("Days"), TxtDays.Text)
                    GridViewSeekapadd.SetRowCellValue(rowCount, GridViewSeekapadd.Columns("Apname"), TxtApname.Text)
                    GridViewSeekapadd.SetRowCellValue(rowCount, GridViewSeekapadd.Columns("Newall"), TxtNewall.Value)

                End If
            Next
            ' A row is created only when the grid is empty, in the same way as AdditemFHD.
            If GridViewSeekapadd.RowCount = 0 Then
                GridViewSeekapadd.AddNewRow()
                GridViewSeekapadd.SetFocusedRowCellValue(GridViewSeekapadd.Columns("Days"), TxtDays.Text)
                GridViewSeekapadd.SetFocusedRowCellValue(GridViewSeekapadd.Columns("Docno"), TxtDocno.Text)
                GridViewSeekapadd.SetFocusedRowCellValue(GridViewSeekapadd.Columns("Apname"), TxtApname.Text)
                GridViewSeekapadd.SetFocusedRowCellValue(GridViewSeekapadd.Columns("Newall"), TxtNewall.Value)
                ' No fire Validate of Merge OrderDetail
                GridViewSeekapadd.AddNewRow()
                GridViewSeekapadd.DeleteRow(GridViewSeekapadd.FocusedRowHandle)

            End If
        End If
    End Sub

    ' Deleteitem
    Private Sub DeleteitemFHD()
        If myFormSize = "ORG" Then
        Else
            Dim rowCount As Integer
            For rowCount = 0 To GridViewSeekapadd.RowCount - 1
                ' Only the first matching row is deleted. Returning at once also avoids reading
                ' rows whose indexes shifted after the deletion.
                If GridViewSeekapadd.GetRowCellValue(rowCount, GridViewSeekapadd.Columns("Docno")) = TxtDocno.Text Then
                    GridViewSeekapadd.DeleteRow(rowCount)
                    Return
                End If
            Next
        End If
    End Sub

    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        ' The toolbar Delete button runs DeleteData. The grid is not touched in this handler.
        DeleteData()
        Exit Sub
    End Sub

End Class
