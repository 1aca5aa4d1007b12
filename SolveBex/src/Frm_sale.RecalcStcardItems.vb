' Re-derives stock-card serial and lot status from a sale document, and keeps the sales grid in
' step with the form's header fields. Both recalculation routines take the caller's transaction
' and bind it to every command on the shared myConn and myCmd, so their reads and updates commit
' or roll back together. Every string value placed in their SQL goes through SqlText. The three
' grid routines do nothing when myFormSize is "ORG", and they find rows by matching the Docno
' column to TxtDocno.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Data


Partial Public Class Frm_sale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal by doubling each quote, so it's becomes
    ''' it''s; when myDatabasetype is 2 (the MySql branch), backslashes are doubled first, since
    ''' MySQL reads them as escape characters.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Dim text As String = Convert.ToString(value)
        If myDatabasetype = 2 Then
            text = text.Replace("\", "\\")
        End If
        Return text.Replace("'", "''")
    End Function

    Private Sub RecalcStcardSN(ByVal myTr)
        Dim mySql As String
        Dim i As Integer
        Dim j As Integer
        mySql = ""

        j = 0
        i = 0
        ' Counts the document's serial rows so the arrays can be sized; a count query returns one
        ' row, and a null count leaves i at 0.
        mySql = "Select Count(Stcode) As CountSt From View_saleSN "
        mySql = mySql & "Where Docno='" & SqlText(TxtDocno.Text) & "' "
        With myCmd
            .CommandType = CommandType.Text
            .CommandText = mySql
            .Connection = myConn
            .Transaction = myTr
            mySqldr = .ExecuteReader
        End With
        mySqldr.Read()


        If mySqldr.HasRows = True Then
            If Not IsDBNull(mySqldr.Item("CountSt")) Then
                i = CInt(mySqldr.Item("CountSt"))
            End If
        End If
        mySqldr.Close()

        ' Each array runs 0 To i, one slot more than the count; with no rows j stays 0 and the
        ' update loop never runs.
        Dim Arstcode(0 To i) As String
        Dim ArSNtype(0 To i) As String
        Dim ArSNno(0 To i) As String
        Dim ArItem(0 To i) As String

        mySql = "Select * From View_saleSN "
        mySql = mySql & " Where Docno='" & SqlText(TxtDocno.Text) & "' "

        With myCmd
            .CommandType = CommandType.Text
            .CommandText = mySql
            .Connection = myConn
            .Transaction = myTr
            mySqldr = .ExecuteReader
        End With


        ' Rows are copied into arrays and the reader is closed before any update, so no update
        ' runs while this reader is still open on the shared connection and command.
        Do While mySqldr.Read
            Arstcode(j) = mySqldr.Item("Stcode")
            ArSNtype(j) = mySqldr.Item("SNtype")
            ArSNno(j) = mySqldr.Item("SN")
            ArItem(j) = mySqldr.Item("Stcarditem")

            j = j + 1
        Loop
        mySqldr.Close()
        For A As Integer = 0 To j - 1 Step 1
            ' Only rows whose SNtype is Y mark a stock-card entry, matched on item code, serial
            ' number in Inseries, and Stcarditem.
            If ArSNtype(A) = "Y" Then
                mySql = "Update Stcard Set SNstatus='Y' Where Stcode='" & SqlText(Arstcode(A)) & "' "
                mySql = mySql & "And Inseries='" & SqlText(ArSNno(A)) & "' And "
                ' The invariant culture writes 3.5 as 3.5 rather than 3,5 under a comma-decimal
                ' locale, keeping the SQL number valid.
                mySql = mySql & "Stcarditem=" & CDec(ArItem(A)).ToString(Globalization.CultureInfo.InvariantCulture) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If
        Next
    End Sub
    Private Sub RecalcStcardLot(ByVal myTr)
        Dim mySql As String
        Dim mydt As DataSet
        Dim i As Integer
        Dim k As Integer
        Dim Remainold As Decimal
        mySql = ""

        k = 0
        i = 0
        mySql = "Select * From Salelotno "
        mySql = mySql & "Where Docno='" & SqlText(TxtDocno.Text) & "' "


        ' The adapter follows myDatabasetype (0 OleDb, 1 SqlClient, 2 MySql), and each select
        ' command is bound to the caller's transaction.
        Select Case myDatabasetype
            Case 0
                myAdapter = New OleDbDataAdapter
                myAdapter.SelectCommand = New OleDbCommand(mySql, myConn, myTr)
            Case 1
                myAdapter = New SqlDataAdapter
                myAdapter.SelectCommand = New SqlCommand(mySql, myConn, myTr)

            Case 2
                myAdapter = New MySqlDataAdapter
                myAdapter.SelectCommand = New MySqlCommand(mySql, myConn, myTr)

        End Select
        ' Filling a DataSet loads every lot row up front, so the per-row reader and the updates
        ' below can reuse myCmd freely.
        mydt = New DataSet
        myAdapter.Fill(mydt, "Salelotno")
        For i = 0 To mydt.Tables("Salelotno").Rows.Count - 1 Step 1
            ' Resetting to 0 for each row means a missing Stcard row or a null Lotremain counts as
            ' zero.
            Remainold = 0
            mySql = "Select Lotremain From Stcard  "
            mySql = mySql & "  Where Stcode ='" & SqlText(mydt.Tables("Salelotno").Rows(i).Item("Stcode")) & "' "
            mySql = mySql & " And Inseries ='" & SqlText(mydt.Tables("Salelotno").Rows(i).Item("Lotno")) & "' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("Lotremain")) Then
                    Remainold = CDec(mySqldr.Item("Lotremain"))
                End If
            End If
            mySqldr.Close()

            ' The new remainder is the stored Lotremain plus this row's Lotquan: 5 plus -5 gives
            ' 0, stored with SNstatus N; 2 plus 3 gives 5, stored with SNstatus Y.
            If (Remainold + mydt.Tables("Salelotno").Rows(i).Item("Lotquan")) = 0 Then
                mySql = "Update Stcard Set Lotremain=" & CDec(Remainold + mydt.Tables("Salelotno").Rows(i).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " ,"
                mySql = mySql & "SNstatus='N' "
                mySql = mySql & " Where Stcode ='" & SqlText(mydt.Tables("Salelotno").Rows(i).Item("Stcode")) & "' "
                mySql = mySql & " And Inseries ='" & SqlText(mydt.Tables("Salelotno").Rows(i).Item("Lotno")) & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            Else
                mySql = "Update Stcard Set Lotremain=" & CDec(Remainold + mydt.Tables("Salelotno").Rows(i).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
                mySql = mySql & "SNstatus='Y' "
                mySql = mySql & "  Where Stcode ='" & SqlText(mydt.Tables("Salelotno").Rows(i).Item("Stcode")) & "' "
                mySql = mySql & " And Inseries ='" & SqlText(mydt.Tables("Salelotno").Rows(i).Item("Lotno")) & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If
        Next
    End Sub

    Private Sub AdditemFHD()
        ' Appends a grid row with the form's days, document number, customer name and total
        ' remain; the second AddNewRow moves focus off the filled row, and the blank row it starts
        ' is then deleted.
        If myFormSize = "ORG" Then Exit Sub
        GridViewSeeksale.AddNewRow()
        GridViewSeeksale.SetFocusedRowCellValue(GridViewSeeksale.Columns("Days"), TxtDays.Text)
        GridViewSeeksale.SetFocusedRowCellValue(GridViewSeeksale.Columns("Docno"), TxtDocno.Text)
        GridViewSeeksale.SetFocusedRowCellValue(GridViewSeeksale.Columns("Arname"), TxtArname.Text)
        GridViewSeeksale.SetFocusedRowCellValue(GridViewSeeksale.Columns("Totalremain"), TxtTotalremain.Value)
        GridViewSeeksale.AddNewRow()
        GridViewSeeksale.DeleteRow(GridViewSeeksale.FocusedRowHandle)
    End Sub

    Private Sub EdititemFHD()
        If myFormSize = "ORG" Then Exit Sub
        ' Every row whose Docno matches is updated, not just the first.
        For I As Integer = 0 To GridViewSeeksale.RowCount - 1 Step 1
            If GridViewSeeksale.GetRowCellValue(I, GridViewSeeksale.Columns("Docno")) = TxtDocno.Text Then
                GridViewSeeksale.SetRowCellValue(I, GridViewSeeksale.Columns("Days"), TxtDays.Text)
                GridViewSeeksale.SetRowCellValue(I, GridViewSeeksale.Columns("Arname"), TxtArname.Text)
                GridViewSeeksale.SetRowCellValue(I, GridViewSeeksale.Columns("Totalremain"), TxtTotalremain.Value)
            End If
        Next
        ' A row is added only when the grid is empty; a non-empty grid with no matching Docno
        ' stays unchanged.
        If GridViewSeeksale.RowCount = 0 Then
            GridViewSeeksale.AddNewRow()
            GridViewSeeksale.SetFocusedRowCellValue(GridViewSeeksale.Columns("Days"), TxtDays.Text)
            GridViewSeeksale.SetFocusedRowCellValue(GridViewSeeksale.Columns("Docno"), TxtDocno.Text)
            GridViewSeeksale.SetFocusedRowCellValue(GridViewSeeksale.Columns("Arname"), TxtArname.Text)
            GridViewSeeksale.SetFocusedRowCellValue(GridViewSeeksale.Columns("Totalremain"), TxtTotalremain.Value)
            GridViewSeeksale.AddNewRow()
            GridViewSeeksale.DeleteRow(GridViewSeeksale.FocusedRowHandle)
        End If
    End Sub

    Private Sub DeleteitemFHD()
        If myFormSize = "ORG" Then Exit Sub
        ' Only the first matching row is removed; leaving at once also avoids walking row indexes
        ' that shifted after the delete.
        For I As Integer = 0 To GridViewSeeksale.RowCount - 1 Step 1
            If GridViewSeeksale.GetRowCellValue(I, GridViewSeeksale.Columns("Docno")) = TxtDocno.Text Then
                GridViewSeeksale.DeleteRow(I)
                Exit Sub
            End If
        Next
    End Sub

    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        ' The toolbar delete hands off entirely to DeleteData.
        DeleteData()
    End Sub
End Class
