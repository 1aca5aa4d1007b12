' Puts back the stock of each lot listed on the current document and keeps a search grid in step
' with that document's header fields. RecalcStcardLot reads the document's lot rows and, inside
' the caller's transaction, adds each lot's quantity and cost back to the matching Stcard record.
' It shares the form's connection, command and reader fields, so it must run on an open connection
' with a transaction started on it. AdditemFHD, EdititemFHD and DeleteitemFHD add, update and
' remove the grid row matched by Docno, and all three do nothing when myFormSize is "ORG".
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.SqlClient
Partial Public Class Frm_apreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' myTr must be a transaction opened on myConn, because every read and update here is enlisted
    ''' in it so that all lot changes are kept or rolled back together by the caller.
    ''' </summary>
    Private Sub RecalcStcardLot(ByVal myTr)
        Dim mydt As DataSet
        Dim I, X As Integer
        Dim mystr As String = ""
        X = 0
        I = 0
        mystr = "Select * From Apreducelotno "
        mystr = mystr & "Where Docno='" & Replace(TxtDocno.Text, "'", "''") & "' "
        ' The adapter type follows myDatabasetype: 0 uses OleDb, 1 uses SqlClient and 2 uses
        ' MySQL. The select runs inside myTr so it can see rows the caller has already written in
        ' that transaction.
        Select Case myDatabasetype
            Case 0
                myAdapter = New OleDb.OleDbDataAdapter
                myAdapter.SelectCommand = New OleDb.OleDbCommand(mystr, myConn, myTr)
            Case 1
                myAdapter = New SqlClient.SqlDataAdapter
                myAdapter.SelectCommand = New SqlClient.SqlCommand(mystr, myConn, myTr)
            Case 2
                myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mystr, myConn, myTr)
        End Select
        mydt = New DataSet
        myAdapter.Fill(mydt, "Apreducelotno")
        Dim Instock, Lotremain, Totalremain As Decimal
        For I = 0 To mydt.Tables("Apreducelotno").Rows.Count - 1
            Instock = 0
            Lotremain = 0
            Totalremain = 0
            Dim Aveitem As Decimal = 0
            mystr = "Select Instock,Lotremain,Insumcost From Stcard  "
            mystr = mystr & "  Where Stcode ='" & Replace(mydt.Tables("Apreducelotno").Rows(I)("Stcode") & "", "'", "''") & "' "
            mystr = mystr & " And Inseries ='" & Replace(mydt.Tables("Apreducelotno").Rows(I)("Lotno") & "", "'", "''") & "' "
            ' The Stcard lookup matches the item code and uses the lot's Lotno as the Inseries
            ' value.
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mystr
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            ' If no Stcard row matches, or its Lotremain is null, Instock, Lotremain and
            ' Totalremain stay 0. The updates below then match no row, because they use the same
            ' Where clause.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Lotremain")) = False Then
                    Instock = mySqldr.Item("Instock")
                    Lotremain = mySqldr.Item("Lotremain")
                    Totalremain = mySqldr.Item("Insumcost")
                End If
            End If
            ' The reader is closed before the update runs on the same command and connection,
            ' since the connection cannot run another command while a reader is still open on it.
            mySqldr.Close()
            ' The average cost is worked out only when the new stock is above zero, which avoids a
            ' division by zero. Otherwise Incost is written as 0. For example, Instock 10,
            ' Insumcost 500, Lotquan 2 and Lotamountcost 120 give (500 + 120) / 12 = 51.67 after
            ' rounding.
            If (Instock + mydt.Tables("Apreducelotno").Rows(I)("Lotquan")) > 0 Then
                Aveitem = (Totalremain + mydt.Tables("Apreducelotno").Rows(I)("Lotamountcost")) / (Instock + mydt.Tables("Apreducelotno").Rows(I)("Lotquan"))
            End If
            ' Both branches write the same values and differ only in SNstatus. A new Lotremain of
            ' exactly 0 writes 'N', and any other value writes 'Y'. For example, Lotremain 4 with
            ' Lotquan -4 gives 0 and 'N', while Lotremain 4 with Lotquan 2 gives 6 and 'Y'.
            If (Lotremain + mydt.Tables("Apreducelotno").Rows(I)("Lotquan")) = 0 Then
                ' Numbers are formatted with InvariantCulture so the SQL text always uses a period
                ' as the decimal separator, whatever the machine's regional settings are.
                mystr = "Update Stcard Set Lotremain=" & CDec(Lotremain + mydt.Tables("Apreducelotno").Rows(I)("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                mystr = mystr & " Instock=" & CDec(Instock + mydt.Tables("Apreducelotno").Rows(I)("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                mystr = mystr & " Incost=" & Math.Round(Aveitem, 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                mystr = mystr & " Insumcost=" & CDec(Totalremain + mydt.Tables("Apreducelotno").Rows(I)("Lotamountcost")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                mystr = mystr & " SNstatus='N' "
                mystr = mystr & " Where Stcode ='" & Replace(mydt.Tables("Apreducelotno").Rows(I)("Stcode") & "", "'", "''") & "' "
                mystr = mystr & " And Inseries ='" & Replace(mydt.Tables("Apreducelotno").Rows(I)("Lotno") & "", "'", "''") & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mystr
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            Else
                mystr = "Update Stcard Set Lotremain=" & CDec(Lotremain + mydt.Tables("Apreducelotno").Rows(I)("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
                mystr = mystr & " Instock=" & CDec(Instock + mydt.Tables("Apreducelotno").Rows(I)("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                mystr = mystr & " Incost=" & Math.Round(Aveitem, 2).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                mystr = mystr & " Insumcost=" & CDec(Totalremain + mydt.Tables("Apreducelotno").Rows(I)("Lotamountcost")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                mystr = mystr & " SNstatus='Y' "
                mystr = mystr & "  Where Stcode ='" & Replace(mydt.Tables("Apreducelotno").Rows(I)("Stcode") & "", "'", "''") & "' "
                mystr = mystr & " And Inseries ='" & Replace(mydt.Tables("Apreducelotno").Rows(I)("Lotno") & "", "'", "''") & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mystr
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If
        Next

    End Sub

    Private Sub AdditemFHD()
        ' Adds the current header as a new row, so the grid shows a newly saved document without a
        ' reload.
        If myFormSize = "ORG" Then Exit Sub
        GridViewSeekapreduce.AddNewRow()
        GridViewSeekapreduce.SetFocusedRowCellValue(GridViewSeekapreduce.Columns("Days"), TxtDays.Text)
        GridViewSeekapreduce.SetFocusedRowCellValue(GridViewSeekapreduce.Columns("Docno"), TxtDocno.Text)
        GridViewSeekapreduce.SetFocusedRowCellValue(GridViewSeekapreduce.Columns("Apname"), TxtApname.Text)
        GridViewSeekapreduce.SetFocusedRowCellValue(GridViewSeekapreduce.Columns("Newall"), TxtNewall.Value)
        ' Starting a second new row moves focus off the filled row, which posts it. The blank row
        ' this creates is then deleted.
        GridViewSeekapreduce.AddNewRow()
        GridViewSeekapreduce.DeleteRow(GridViewSeekapreduce.FocusedRowHandle)
    End Sub

    Private Sub EdititemFHD()
        If myFormSize = "ORG" Then Exit Sub
        ' Every row whose Docno equals the document number gets the new Days, Apname and Newall
        ' values.
        For i = 0 To GridViewSeekapreduce.RowCount - 1
            If GridViewSeekapreduce.GetRowCellValue(i, GridViewSeekapreduce.Columns("Docno")) = TxtDocno.Text Then
                GridViewSeekapreduce.SetRowCellValue(i, GridViewSeekapreduce.Columns("Days"), TxtDays.Text)
                GridViewSeekapreduce.SetRowCellValue(i, GridViewSeekapreduce.Columns("Apname"), TxtApname.Text)
                GridViewSeekapreduce.SetRowCellValue(i, GridViewSeekapreduce.Columns("Newall"), TxtNewall.Value)
            End If
        Next
        ' A row is added only when the grid is empty. A grid that has rows but none for this Docno
        ' is left unchanged.
        If GridViewSeekapreduce.RowCount = 0 Then
            GridViewSeekapreduce.AddNewRow()
            GridViewSeekapreduce.SetFocusedRowCellValue(GridViewSeekapreduce.Columns("Days"), TxtDays.Text)
            GridViewSeekapreduce.SetFocusedRowCellValue(GridViewSeekapreduce.Columns("Docno"), TxtDocno.Text)
            GridViewSeekapreduce.SetFocusedRowCellValue(GridViewSeekapreduce.Columns("Apname"), TxtApname.Text)
            GridViewSeekapreduce.SetFocusedRowCellValue(GridViewSeekapreduce.Columns("Newall"), TxtNewall.Value)
            GridViewSeekapreduce.AddNewRow()
            GridViewSeekapreduce.DeleteRow(GridViewSeekapreduce.FocusedRowHandle)
        End If
    End Sub

    Private Sub DeleteitemFHD()
        If myFormSize = "ORG" Then Exit Sub
        ' Removes the first row whose Docno matches. The method exits right away because deleting
        ' shifts the row indexes, and RowCount was fixed when the loop started.
        For i = 0 To GridViewSeekapreduce.RowCount - 1
            If GridViewSeekapreduce.GetRowCellValue(i, GridViewSeekapreduce.Columns("Docno")) = TxtDocno.Text Then
                GridViewSeekapreduce.DeleteRow(i)
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' The Delete toolbar button does no work of its own and passes the request on to DeleteData.
    ''' </summary>
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub

End Class
