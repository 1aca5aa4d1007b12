' Recomputes stock-card serial and lot status for the transfer document in TxtDocno, and keeps the
' GridViewSeektransfer header list in step with the form's Days, Docno and Personname fields. The
' two Recalc methods share the form's myCmd, myConn and mySqldr, and run inside the caller's
' transaction myTr. Each one closes its reader before it issues the next command on myCmd.
' SqlQuote escapes every text value spliced into the SQL. The three FHD grid methods return at
' once when myFormSize is "ORG".
Imports DevExpress.XtraGrid.Columns

Partial Public Class Frm_transfer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in three passes: it counts the document's rows to size the buffers, reads the
    ''' serial-numbered lines, then marks each matching Stcard row.
    ''' </summary>
    Private Sub RecalcStcardSN(ByVal myTr As Object)
        Dim mySql As String = ""
        Dim mySQLItem As Integer
        Dim mySQLstock As Integer
        mySQLItem = 0
        mySQLstock = 0

        'หาจำนวน SN
        mySql = "Select Count(Stcode) As CountSt From View_transfer "
        mySql = mySql & " Where Docno='" & SqlQuote(TxtDocno.Text) & "' "

        With myCmd
            .CommandType = Data.CommandType.Text
            .CommandText = mySql
            .Connection = myConn
            .Transaction = myTr
            mySqldr = .ExecuteReader
        End With

        ' If the count query returns nothing or null, mySQLstock stays 0.
        mySqldr.Read()
        If mySqldr.HasRows = True Then
            If IsDBNull(mySqldr.Item("CountSt")) = False Then mySQLstock = mySqldr.Item("CountSt")
        End If
        mySqldr.Close()

        ' A VB Dim(n) array has n+1 slots, so a count of 3 gives indexes 0 to 3. The count covers
        ' all of the document's rows, so it bounds the SNtype='Y' rows read below.
        Dim mySQLStcode(mySQLstock) As String
        Dim mySQLInSeries(mySQLstock) As String
        Dim mySQLStcarditem(mySQLstock) As Integer

        'Select ข้อมูล
        mySql = "Select * From View_transfer "
        mySql = mySql & " Where Docno='" & SqlQuote(TxtDocno.Text) & "' And SNtype='Y' "

        With myCmd
            .CommandType = Data.CommandType.Text
            .CommandText = mySql
            .Connection = myConn
            .Transaction = myTr
            mySqldr = .ExecuteReader
        End With

        ' The rows are buffered in arrays because the reader must be closed before myCmd can run
        ' the updates.
        While mySqldr.Read()
            mySQLStcarditem(mySQLItem) = mySqldr.Item("Item")
            mySQLStcode(mySQLItem) = mySqldr.Item("Stcode")
            mySQLInSeries(mySQLItem) = mySqldr.Item("SN")
            mySQLItem = mySQLItem + 1
        End While
        mySqldr.Close()

        For myJ As Integer = 0 To mySQLItem - 1
            ' Sets SNstatus='Y' on the card row with the same stock code, serial and card item.
            ' Rows whose Refdoc is this document itself are left out.
            mySql = "Update Stcard Set SNstatus='Y' Where Stcode='" & SqlQuote(mySQLStcode(myJ)) & "' And Refdoc <>'" & SqlQuote(TxtDocno.Text) & "'  "
            mySql = mySql & " And Inseries='" & SqlQuote(mySQLInSeries(myJ)) & "' And Stcarditem=" & mySQLStcarditem(myJ) & " "

            With myCmd
                .CommandType = Data.CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
        Next

    End Sub

    ''' <summary>
    ''' For each SNtype='F' detail line, adds the line's Stquan back onto the referenced Stcard
    ''' row's Lotremain. For example, Lotremain 4 plus Stquan 6 gives 10.
    ''' </summary>
    Private Sub RecalcStcardLot(ByVal myTr As Object)
        Dim mySql As String = ""
        Dim myDs As DataSet

        Dim myCount As Integer
        Dim mySQLItem As Integer
        Dim mySQLstock As Integer
        Dim myTotal As Decimal

        mySQLstock = 0
        mySQLItem = 0

        mySql = "Select * From Transferdetail "
        mySql = mySql & " Where Docno='" & SqlQuote(TxtDocno.Text) & "' "
        mySql = mySql & " And  SNtype='F' "

        ' The provider is chosen by myDatabasetype: 0 is OleDb, 1 is SqlClient and 2 is MySQL. For
        ' any other value, myAdapter keeps whatever it already held.
        Select Case myDatabasetype
            Case 0 : myAdapter = New OleDb.OleDbDataAdapter
                myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn, myTr)
            Case 1 : myAdapter = New SqlClient.SqlDataAdapter
                myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn, myTr)
            Case 2 : myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySql, myConn, myTr)
        End Select

        myDs = New Data.DataSet
        ' The detail lines are loaded into a DataSet first, so myCmd is free for the per-line read
        ' and update.
        myAdapter.Fill(myDs, "Transferdetail")
        For myCount = 0 To myDs.Tables("Transferdetail").Rows.Count - 1

            ' This is reset on each line, so a missing card row or a null Lotremain counts as 0.
            myTotal = 0
            mySql = "Select Lotremain From Stcard  "
            mySql = mySql & " Where Stcode =" & "'" & SqlQuote(myDs.Tables("Transferdetail").Rows(myCount).Item("Stcode")) & "' "
            ' Refstcarditem is added without quotes, so it is used as a number.
            mySql = mySql & " And Stcarditem=" & myDs.Tables("Transferdetail").Rows(myCount).Item("Refstcarditem") & " "

            With myCmd
                .CommandType = Data.CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Lotremain")) = False Then myTotal = mySqldr.Item("Lotremain")
            End If
            mySqldr.Close()

            'Stcard
            mySql = "Update Stcard Set Lotremain=" & NumberText(myTotal + myDs.Tables("Transferdetail").Rows(myCount).Item("Stquan")) & ", "
            mySql = mySql & "SNstatus='Y' "
            mySql = mySql & " Where Stcode =" & "'" & SqlQuote(myDs.Tables("Transferdetail").Rows(myCount).Item("Stcode")) & "' "
            mySql = mySql & " And Stcarditem=" & myDs.Tables("Transferdetail").Rows(myCount).Item("Refstcarditem") & " "

            With myCmd
                .CommandType = Data.CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

        Next

    End Sub

    ''' <summary>
    ''' Nothing or DBNull becomes an empty string. Otherwise each quote is doubled, so O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Function SqlQuote(ByVal myValue As Object) As String
        If myValue Is Nothing OrElse IsDBNull(myValue) Then Return ""
        Return CStr(myValue).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Adds one grid row for the current document.
    ''' </summary>
    Private Sub AdditemFHD()
        'NO Modify FHD
        If myFormSize = "ORG" Then : Exit Sub : End If
        'Add row ใหม่
        GridViewSeektransfer.AddNewRow()
        GridViewSeektransfer.SetFocusedRowCellValue(GridViewSeektransfer.Columns("Days"), TxtDays.Text)
        GridViewSeektransfer.SetFocusedRowCellValue(GridViewSeektransfer.Columns("Docno"), TxtDocno.Text)
        GridViewSeektransfer.SetFocusedRowCellValue(GridViewSeektransfer.Columns("Personname"), TxtPersonname.Text)
        'AddNewRow ใหม่เสมอเพราะมีการ delete rows 
        GridViewSeektransfer.AddNewRow()
        GridViewSeektransfer.DeleteRow(GridViewSeektransfer.FocusedRowHandle)
    End Sub

    Private Sub EdititemFHD()
        'NO Modify FHD
        If myFormSize = "ORG" Then : Exit Sub : End If
        ' Every row whose Docno matches the form gets the new Days and Personname.
        For myCount As Integer = 0 To GridViewSeektransfer.RowCount - 1
            If GridViewSeektransfer.GetRowCellValue(myCount, GridViewSeektransfer.Columns("Docno")) = TxtDocno.Text Then
                GridViewSeektransfer.SetRowCellValue(myCount, GridViewSeektransfer.Columns("Days"), TxtDays.Text)
                GridViewSeektransfer.SetRowCellValue(myCount, GridViewSeektransfer.Columns("Personname"), TxtPersonname.Text)
            End If
        Next
        ' When the grid is empty, a row is added the same way as in AdditemFHD.
        If GridViewSeektransfer.RowCount = 0 Then
            'AddNewRow ใหม่เสมอเพราะมีการ delete rows 
            GridViewSeektransfer.AddNewRow()
            GridViewSeektransfer.SetFocusedRowCellValue(GridViewSeektransfer.Columns("Days"), TxtDays.Text)
            GridViewSeektransfer.SetFocusedRowCellValue(GridViewSeektransfer.Columns("Docno"), TxtDocno.Text)
            GridViewSeektransfer.SetFocusedRowCellValue(GridViewSeektransfer.Columns("Personname"), TxtPersonname.Text)
            GridViewSeektransfer.AddNewRow()
            GridViewSeektransfer.DeleteRow(GridViewSeektransfer.FocusedRowHandle)
        End If
    End Sub

    Private Sub DeleteitemFHD()
        'NO Modify FHD
        If myFormSize = "ORG" Then : Exit Sub : End If
        ' Only the first matching row is removed. Exit For also stops the loop from running on
        ' after DeleteRow has shifted the rows.
        For myCount As Integer = 0 To GridViewSeektransfer.RowCount - 1
            If GridViewSeektransfer.GetRowCellValue(myCount, GridViewSeektransfer.Columns("Docno")) = TxtDocno.Text Then
                GridViewSeektransfer.DeleteRow(myCount)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' The toolbar Delete button simply hands off to DeleteData.
    ''' </summary>
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub
End Class
