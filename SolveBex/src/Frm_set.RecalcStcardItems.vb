Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Windows.Forms
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class Frm_set
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs inside the caller's transaction on the already open myConn, and every command carries
    ''' myTr. For each serial number on this document whose SNtype is Y, it marks that serial's most
    ''' recent Stcard entry from other documents with SNstatus Y.
    ''' </summary>
    Private Sub RecalcStcardSN(ByVal myTr As Object)
        Dim I, J As Integer
        Dim myStr As String = ""
        Dim myPlace(), mySN(), mySNtype() As String
        Dim Maxdays As Date
        Dim Maxtimes As String
        J = 0
        I = 0
        ' This count covers all of the document's rows, whatever their SNtype. It is used only to
        ' size the arrays.
        myStr = "Select Count(Stcode) As CountSt From View_setSN "
        myStr = myStr & " Where Docno='" & QuoteSql(TxtDocno.Text) & "' "
        myCmd.CommandType = CommandType.Text
        myCmd.CommandText = myStr
        myCmd.Connection = myConn
        myCmd.Transaction = myTr
        mySqldr = myCmd.ExecuteReader
        mySqldr.Read()
        If mySqldr.HasRows = True Then
            If IsDBNull(mySqldr.Item("CountSt")) = False Then
                I = mySqldr.Item("CountSt")
            End If
        End If
        mySqldr.Close()
        ReDim myPlace(I)
        ReDim mySNtype(I)
        ReDim mySN(I)
        ' The reader is closed before this query because myCmd and myConn are reused and hold one
        ' open reader at a time.
        myStr = "Select * From View_setSN "
        myStr = myStr & " Where Docno='" & QuoteSql(TxtDocno.Text) & "' And SNtype='Y' "
        myCmd.CommandType = CommandType.Text
        myCmd.CommandText = myStr
        myCmd.Connection = myConn
        myCmd.Transaction = myTr
        mySqldr = myCmd.ExecuteReader
        Do While mySqldr.Read
            myPlace(J) = mySqldr.Item("Stcode")
            mySNtype(J) = mySqldr.Item("SNtype")
            mySN(J) = mySqldr.Item("SN")
            J = J + 1
        Loop
        mySqldr.Close()
        ' J is the number of rows read, so the loop skips the empty slots at the end of the
        ' arrays. The SNtype test always passes, because the query already kept only Y rows.
        For I = 0 To J - 1
            If mySNtype(I) = "Y" Then
                ' The subquery picks the latest Days for this Stcode and serial, and Max(Times)
                ' then works only within that day. With entries (day 3, "16:00"), (day 5, "09:00")
                ' and (day 5, "14:00"), this gives day 5 and "14:00". Times are compared as text.
                myStr = "Select Max(Days) As Maxdays, Max(Times) As Maxtimes From Stcard  Where Stcode='" & myPlace(I) & "' "
                myStr = myStr & " And Inseries='" & mySN(I) & "' "
                myStr = myStr & " And Days=(Select Max(Days) From Stcard Where Stcode='" & QuoteSql(myPlace(I)) & "' And Inseries='" & QuoteSql(mySN(I)) & "') "
                myCmd.CommandType = CommandType.Text
                myCmd.CommandText = myStr
                myCmd.Connection = myConn
                myCmd.Transaction = myTr
                mySqldr = myCmd.ExecuteReader
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    Maxdays = mySqldr.Item("Maxdays")
                    Maxtimes = mySqldr.Item("Maxtimes")
                End If
                mySqldr.Close()
                ' Rows whose Refdoc is this document are left out, so only the serial's latest
                ' movement from another document is flagged. The Days value is formatted by
                ' SeekDate before it goes into the SQL.
                myStr = "Update Stcard Set SNstatus='Y' Where Stcode='" & myPlace(I) & "' And Refdoc <> '" & QuoteSql(TxtDocno.Text) & "'  "
                myStr = myStr & " And Inseries='" & mySN(I) & "' And Days=" & SeekDate(Maxdays) & " And Times='" & Maxtimes & "'  "
                myCmd.CommandType = CommandType.Text
                myCmd.CommandText = myStr
                myCmd.Connection = myConn
                myCmd.Transaction = myTr
                myCmd.ExecuteNonQuery()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Adds each lot quantity on this document back to the matching Stcard lot balance inside the
    ''' caller's transaction, and marks the lot N when the result is exactly zero, or Y otherwise.
    ''' </summary>
    Private Sub RecalcStcardLot(ByVal myTr As Object)
        Dim I, J As Integer
        Dim myology As DataSet
        Dim myStr As String
        myStr = ""

        J = 0
        I = 0
        ' The lot rows are first loaded into a DataSet and the reader is closed, so the loop below
        ' can run its own reader and updates on the same connection.
        myStr = "Select * From Setlotno "
        myStr = myStr & "Where Docno='" & QuoteSql(TxtDocno.Text) & "' "
        ' Any database type other than 0, 1 or 2 leaves myAdapter as it was before this call.
        Select Case myDatabasetype
            Case 0
                myAdapter = New OleDb.OleDbDataAdapter
                myAdapter.SelectCommand = New OleDb.OleDbCommand(myStr, myConn, myTr)
            Case 1
                myAdapter = New SqlClient.SqlDataAdapter
                myAdapter.SelectCommand = New SqlClient.SqlCommand(myStr, myConn, myTr)
            Case 2
                myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(myStr, myConn, myTr)
        End Select
        myology = New DataSet
        myAdapter.Fill(myology, "Setlotno")
        Dim myRemain As Decimal
        For I = 0 To myology.Tables("Setlotno").Rows.Count - 1
            myRemain = 0
            ' Only the first matching Stcard row is read. A missing row or a null Lotremain counts
            ' as 0.
            myStr = "Select Lotremain From Stcard  "
            myStr = myStr & "  Where Stcode ='" & myology.Tables("Setlotno").Rows(I).Item("Stcode") & "' "
            myStr = myStr & " And Inseries ='" & myology.Tables("Setlotno").Rows(I).Item("Lotno") & "' "
            myCmd.CommandType = CommandType.Text
            myCmd.CommandText = myStr
            myCmd.Connection = myConn
            myCmd.Transaction = myTr
            mySqldr = myCmd.ExecuteReader
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Lotremain")) = False Then
                    myRemain = mySqldr.Item("Lotremain")
                End If
            End If
            mySqldr.Close()
            ' For example, Lotremain -5 plus Lotquan 5 gives 0, so the lot becomes N. Lotremain 0
            ' plus Lotquan 5 gives 5, so it becomes Y. Both branches write the same new balance.
            If myRemain + myology.Tables("Setlotno").Rows(I).Item("Lotquan") = 0 Then
                ' InvariantCulture keeps a dot as the decimal separator in the SQL text, whatever
                ' the user's regional settings. The update reaches every Stcard row with this
                ' Stcode and Inseries, not only the one that was read.
                myStr = "Update Stcard Set Lotremain=" & CDec(myRemain + myology.Tables("Setlotno").Rows(I).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " ,"
                myStr = myStr & "SNstatus='N' "
                myStr = myStr & " Where Stcode ='" & myology.Tables("Setlotno").Rows(I).Item("Stcode") & "' "
                myStr = myStr & " And Inseries ='" & myology.Tables("Setlotno").Rows(I).Item("Lotno") & "' "
                myCmd.CommandType = CommandType.Text
                myCmd.CommandText = myStr
                myCmd.Connection = myConn
                myCmd.Transaction = myTr
                myCmd.ExecuteNonQuery()
            Else
                myStr = "Update Stcard Set Lotremain=" & CDec(myRemain + myology.Tables("Setlotno").Rows(I).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
                myStr = myStr & "SNstatus='Y' "
                myStr = myStr & "  Where Stcode ='" & myology.Tables("Setlotno").Rows(I).Item("Stcode") & "' "
                myStr = myStr & " And Inseries ='" & myology.Tables("Setlotno").Rows(I).Item("Lotno") & "' "
                myCmd.CommandType = CommandType.Text
                myCmd.CommandText = myStr
                myCmd.Connection = myConn
                myCmd.Transaction = myTr
                myCmd.ExecuteNonQuery()
            End If

        Next
    End Sub
    ''' <summary>
    ''' Does nothing when myFormSize is "ORG". Otherwise it adds the saved document to the
    ''' GridViewSeekset list, which SetLanguageFHD translates.
    ''' </summary>
    Private Sub AdditemFHD()
        If myFormSize = "ORG" Then
        Else
            GridViewSeekset.AddNewRow()
            ' Days is stored as the editor's display text, not as a date value.
            GridViewSeekset.SetFocusedRowCellValue(GridViewSeekset.Columns("Days"), TxtDays.Text)
            GridViewSeekset.SetFocusedRowCellValue(GridViewSeekset.Columns("Docno"), TxtDocno.Text)
            GridViewSeekset.SetFocusedRowCellValue(GridViewSeekset.Columns("Setcode"), TxtSetcode.Text)
            GridViewSeekset.SetFocusedRowCellValue(GridViewSeekset.Columns("Setdes"), TxtSetdes.Text)
            GridViewSeekset.SetFocusedRowCellValue(GridViewSeekset.Columns("Totalsetcost"), TxtTotalsetcost.Value)
            ' Calling AddNewRow again ends the pending row, which holds the values set above.
            ' DeleteRow then removes the new blank row, so only the filled row stays.
            GridViewSeekset.AddNewRow()
            GridViewSeekset.DeleteRow(GridViewSeekset.FocusedRowHandle)
        End If
    End Sub
    ''' <summary>
    ''' Puts the current header values into every GridViewSeekset row whose Docno matches TxtDocno,
    ''' and skips this when myFormSize is "ORG".
    ''' </summary>
    Private Sub EdititemFHD()
        Dim I As Integer
        If myFormSize = "ORG" Then
        Else
            For I = 0 To GridViewSeekset.RowCount - 1
                ' The cell value is an Object, so this comparison with the text box is late-bound.
                If GridViewSeekset.GetRowCellValue(I, GridViewSeekset.Columns("Docno")) = TxtDocno.Text Then
                    GridViewSeekset.SetRowCellValue(I, GridViewSeekset.Columns("Days"), TxtDays.Text)
                    GridViewSeekset.SetRowCellValue(I, GridViewSeekset.Columns("Setcode"), TxtSetcode.Text)
                    GridViewSeekset.SetRowCellValue(I, GridViewSeekset.Columns("Setdes"), TxtSetdes.Text)
                    GridViewSeekset.SetRowCellValue(I, GridViewSeekset.Columns("Totalsetcost"), TxtTotalsetcost.Value)
                End If
            Next
            ' A new row is added only when the grid is empty. If the grid has rows but none match
            ' this document, nothing is added.
            If GridViewSeekset.RowCount = 0 Then
                GridViewSeekset.AddNewRow()
                GridViewSeekset.SetFocusedRowCellValue(GridViewSeekset.Columns("Days"), TxtDays.Text)
                GridViewSeekset.SetFocusedRowCellValue(GridViewSeekset.Columns("Docno"), TxtDocno.Text)
                GridViewSeekset.SetFocusedRowCellValue(GridViewSeekset.Columns("Setcode"), TxtSetcode.Text)
                GridViewSeekset.SetFocusedRowCellValue(GridViewSeekset.Columns("Setdes"), TxtSetdes.Text)
                GridViewSeekset.SetFocusedRowCellValue(GridViewSeekset.Columns("Totalsetcost"), TxtTotalsetcost.Value)
                GridViewSeekset.AddNewRow()
                GridViewSeekset.DeleteRow(GridViewSeekset.FocusedRowHandle)
            End If
        End If
    End Sub

End Class
