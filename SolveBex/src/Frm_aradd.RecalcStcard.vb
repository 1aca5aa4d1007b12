' Recalculates stock-card state in the Stcard table for the document whose number is in TxtDocno,
' and keeps the GridViewSeekaradd list in step with the form's header fields. The two Recalc
' methods share the form's myCmd, myConn and mySqldr fields and run every query under the
' transaction the caller passes in, so their updates commit or roll back with the rest of the
' save. Each reader is closed before the next command runs on the shared connection. The grid
' methods act only when myModule.myFormSize is not "ORG", and they find grid rows by Docno.
Partial Public Class Frm_aradd
    Inherits System.Windows.Forms.Form

#Region "Aritem"
    ''' <summary>
    ''' Marks each serial number on this document as present in Stcard (SNstatus='Y'). It matches on
    ''' Stcode, Inseries = SN and Stcarditem.
    ''' </summary>
    Private Sub RecalcStcardSN(ByVal myTr As Object)
        Dim SQL As String = ""
        Dim myNewRow As Integer = 0
        Dim myCount As Integer = 0

        ' Counts all of the document's rows, not only the SNtype='Y' ones, so the arrays sized
        ' from it can hold every row the second query returns.
        SQL = "Select Count(Stcode) As CountSt From View_araddSN "
        SQL = SQL & " Where Docno='" & Replace(TxtDocno.Text, "'", "''") & "' "

        With myCmd
            .CommandType = CommandType.Text
            .CommandText = SQL
            .Connection = myConn
            .Transaction = myTr
            mySqldr = .ExecuteReader
        End With
        mySqldr.Read()
        ' Read is called before HasRows is tested, so myCount stays 0 when nothing matches.
        If mySqldr.HasRows = True Then
            If IsDBNull(mySqldr.Item("CountSt")) = False Then
                myCount = mySqldr.Item("CountSt")
            End If
        End If
        mySqldr.Close()

        ' The VB bound is the upper index, so a count of 3 gives four slots (0 to 3). A count of 0
        ' still gives one unused slot.
        Dim myStcode(myCount) As String
        Dim mySNtype(myCount) As String
        Dim mySN(myCount) As String
        Dim myStcarditem(myCount) As String

        SQL = "Select * From View_araddSN "
        SQL = SQL & " Where Docno='" & Replace(TxtDocno.Text, "'", "''") & "' And SNtype='Y' "

        With myCmd
            .CommandType = CommandType.Text
            .CommandText = SQL
            .Connection = myConn
            .Transaction = myTr
            mySqldr = .ExecuteReader
        End With
        ' Rows are buffered into arrays first, so no update runs while this reader is still open
        ' on the shared connection.
        Do While mySqldr.Read
            myStcode(myNewRow) = mySqldr.Item("Stcode")
            mySNtype(myNewRow) = mySqldr.Item("SNtype")
            mySN(myNewRow) = mySqldr.Item("SN")
            myStcarditem(myNewRow) = mySqldr.Item("Stcarditem")
            myNewRow = myNewRow + 1
        Loop
        mySqldr.Close()

        ' myNewRow now holds the number of rows read. The SNtype test repeats the query's own
        ' filter.
        For myR As Integer = 0 To myNewRow - 1
            If mySNtype(myR) = "Y" Then
                SQL = "Update Stcard Set SNstatus='Y' Where Stcode='" & Replace(myStcode(myR), "'", "''") & "' "
                SQL = SQL & "And Inseries='" & Replace(mySN(myR), "'", "''") & "' And "
                ' Stcarditem is added without quotes, so it is compared as a number.
                SQL = SQL & "Stcarditem=" & myStcarditem(myR) & " "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = SQL
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If
        Next

    End Sub
    ''' <summary>
    ''' Adds each lot line's quantity to the stock card's Lotremain and sets SNstatus from the sign
    ''' of the result. Lots are matched on Stcode and Inseries = Lotno.
    ''' </summary>
    Private Sub RecalcStcardLot(ByVal myTr As Object)
        Dim SQL As String
        Dim myNewRow As Integer
        Dim myOldCount As Decimal

        SQL = ""
        myNewRow = 0
        Dim myCount As Integer = 0

        SQL = "Select * From Araddlotno "
        SQL = SQL & "Where Docno='" & Replace(TxtDocno.Text, "'", "''") & "' "

        ' Picks the data adapter for the configured database type: 0 OleDb, 1 SQL Server, 2 MySQL.
        Select Case myDatabasetype
            Case 0
                myAdapter = New OleDb.OleDbDataAdapter
                myAdapter.SelectCommand = New OleDb.OleDbCommand(SQL, myConn, myTr)
            Case 1
                myAdapter = New SqlClient.SqlDataAdapter
                myAdapter.SelectCommand = New SqlClient.SqlCommand(SQL, myConn, myTr)
            Case 2
                myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(SQL, myConn, myTr)
        End Select
        ' The lot lines are filled into a DataSet before any update runs, so the per-row reads and
        ' updates below can reuse myCmd and mySqldr.
        Dim myDs As New DataSet
        myAdapter.Fill(myDs, "Araddlotno")

        For myRowLot As Integer = 0 To myDs.Tables("Araddlotno").Rows.Count - 1
            ' When no Stcard row or a null Lotremain is found, the old value counts as 0.
            myOldCount = 0
            SQL = "Select Lotremain From Stcard  "
            SQL = SQL & "  Where Stcode ='" & Replace(myDs.Tables("Araddlotno").Rows(myRowLot).Item("Stcode").ToString, "'", "''") & "' "
            SQL = SQL & " And Inseries ='" & Replace(myDs.Tables("Araddlotno").Rows(myRowLot).Item("Lotno").ToString, "'", "''") & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SQL
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                If IsDBNull(mySqldr.Item("Lotremain")) = False Then
                    myOldCount = mySqldr.Item("Lotremain")
                End If
            End If
            mySqldr.Close()

            ' For example, Lotremain 5 with Lotquan -5 gives 0, which takes this branch and sets
            ' 'N'. Lotquan -2 gives 3, which goes to the else branch and sets 'Y'.
            If myOldCount + myDs.Tables("Araddlotno").Rows(myRowLot).Item("Lotquan") <= 0 Then
                ' InvariantCulture keeps a dot as the decimal separator in the SQL text, whatever
                ' the machine's locale.
                SQL = "Update Stcard Set Lotremain=" & CDec(myOldCount + myDs.Tables("Araddlotno").Rows(myRowLot).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " ,"
                SQL = SQL & "SNstatus='N' " ' มีค่าเท่ากับ N เพราะว่า มีค่าเป็น 0
                SQL = SQL & " Where Stcode ='" & Replace(myDs.Tables("Araddlotno").Rows(myRowLot).Item("Stcode").ToString, "'", "''") & "' "
                SQL = SQL & " And Inseries ='" & Replace(myDs.Tables("Araddlotno").Rows(myRowLot).Item("Lotno").ToString, "'", "''") & "' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = SQL
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            Else
                SQL = "Update Stcard Set Lotremain=" & CDec(myOldCount + myDs.Tables("Araddlotno").Rows(myRowLot).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ", "
                SQL = SQL & "SNstatus='Y' "
                SQL = SQL & "  Where Stcode ='" & Replace(myDs.Tables("Araddlotno").Rows(myRowLot).Item("Stcode").ToString, "'", "''") & "' "
                SQL = SQL & " And Inseries ='" & Replace(myDs.Tables("Araddlotno").Rows(myRowLot).Item("Lotno").ToString, "'", "''") & "' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = SQL
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If
        Next
    End Sub
#End Region

#Region "FHD"
    ''' <summary>
    ''' Adds a grid row for the document just saved, copying Days, Docno, Arname and Newall from the
    ''' form.
    ''' </summary>
    Private Sub AdditemFHD()
        If myModule.myFormSize = "ORG" Then
        Else
            Me.GridViewSeekaradd.AddNewRow()
            Me.GridViewSeekaradd.SetFocusedRowCellValue(GridViewSeekaradd.Columns("Days"), TxtDays.Text)
            Me.GridViewSeekaradd.SetFocusedRowCellValue(GridViewSeekaradd.Columns("Docno"), TxtDocno.Text)
            Me.GridViewSeekaradd.SetFocusedRowCellValue(GridViewSeekaradd.Columns("Arname"), TxtArname.Text)
            Me.GridViewSeekaradd.SetFocusedRowCellValue(GridViewSeekaradd.Columns("Newall"), TxtNewall.Value)
            ' The second AddNewRow takes focus off the filled row. The blank row it creates is
            ' then focused and deleted.
            Me.GridViewSeekaradd.AddNewRow()
            Me.GridViewSeekaradd.DeleteRow(Me.GridViewSeekaradd.FocusedRowHandle)
        End If
    End Sub
    ''' <summary>
    ''' Rewrites Days, Arname and Newall on every grid row whose Docno matches the form.
    ''' </summary>
    Private Sub EdititemFHD()
        If myModule.myFormSize = "ORG" Then
        Else
            For myR As Integer = 0 To GridViewSeekaradd.RowCount - 1
                If GridViewSeekaradd.GetRowCellValue(myR, GridViewSeekaradd.Columns("Docno")) = TxtDocno.Text Then
                    GridViewSeekaradd.SetRowCellValue(myR, GridViewSeekaradd.Columns("Days"), TxtDays.Text)
                    GridViewSeekaradd.SetRowCellValue(myR, GridViewSeekaradd.Columns("Arname"), TxtArname.Text)
                    GridViewSeekaradd.SetRowCellValue(myR, GridViewSeekaradd.Columns("Newall"), TxtNewall.Value)
                End If
            Next
            ' A row is added only when the grid is empty. A non-empty grid with no matching Docno
            ' gets no new row.
            If Me.GridViewSeekaradd.RowCount = 0 Then
                Me.GridViewSeekaradd.AddNewRow()
                Me.GridViewSeekaradd.SetFocusedRowCellValue(GridViewSeekaradd.Columns("Days"), TxtDays.Text)
                Me.GridViewSeekaradd.SetFocusedRowCellValue(GridViewSeekaradd.Columns("Docno"), TxtDocno.Text)
                Me.GridViewSeekaradd.SetFocusedRowCellValue(GridViewSeekaradd.Columns("Arname"), TxtArname.Text)
                Me.GridViewSeekaradd.SetFocusedRowCellValue(GridViewSeekaradd.Columns("Newall"), TxtNewall.Value)
                Me.GridViewSeekaradd.AddNewRow()
                Me.GridViewSeekaradd.DeleteRow(Me.GridViewSeekaradd.FocusedRowHandle)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Removes only the first grid row whose Docno matches the form.
    ''' </summary>
    Private Sub DeleteitemFHD()
        If myModule.myFormSize = "ORG" Then
        Else
            For myR As Integer = 0 To GridViewSeekaradd.RowCount - 1
                If GridViewSeekaradd.GetRowCellValue(myR, GridViewSeekaradd.Columns("Docno")) = TxtDocno.Text Then
                    GridViewSeekaradd.DeleteRow(myR)
                    ' Leaving right after the delete avoids going on with row indexes that have
                    ' shifted under the loop's fixed bound.
                    Exit Sub
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' The toolbar delete button does no checks of its own and passes straight to DeleteData.
    ''' </summary>
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        Call DeleteData()
    End Sub
#End Region

End Class
