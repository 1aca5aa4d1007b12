' Keeps receivable card balances and this receipt form's search grid in step with the document
' number in TxtDocno. RecalcCard works inside a caller-supplied transaction. It loads the
' document's payment detail lines, then for each referenced sale reads its Arcard row and writes
' back recomputed totals. All of this goes through the shared myCmd, myConn and mySqldr. The three
' grid helpers add, refresh or remove the GridViewSeekarpay row for the document, and do nothing
' when myFormSize is "ORG".
Imports MySql.Data.MySqlClient

Partial Public Class Frm_arpay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every command is enlisted in myTr, so the caller's commit or rollback covers all the card
    ''' updates made here.
    ''' </summary>
    Private Sub RecalcCard(myTr)
        Dim mySQL As String = ""
        Dim TotalD As Integer = 0
        Dim TotalR As Integer = 0
        mySQL = ""
        ' The rows are counted first so the arrays below can be sized before the detail rows are
        ' loaded.
        mySQL = "Select Count(Refdoc) As  Refdocs From Arpaydetail "
        mySQL = mySQL & " Where Docno='" & MySqlHelper.EscapeString(TxtDocno.Text) & "' "

        With myCmd
            .CommandType = CommandType.Text
            .CommandText = mySQL
            .Connection = myConn
            .Transaction = myTr
            mySqldr = .ExecuteReader
        End With

        mySqldr.Read()
        If mySqldr.HasRows = True Then
            If Not IsDBNull(mySqldr.Item("Refdocs")) Then
                TotalD = mySqldr.Item("Refdocs")
            End If
        End If
        mySqldr.Close()
        ' VB array bounds are inclusive, so each array holds TotalD + 1 slots, and a count of 0
        ' still gives one unused slot.
        Dim Refdoc(TotalD) As String
        Dim Paymoney(TotalD) As Decimal

        mySQL = ""
        mySQL = "Select * From Arpaydetail "
        mySQL = mySQL & " Where Docno='" & MySqlHelper.EscapeString(TxtDocno.Text) & "' "

        With myCmd
            .CommandType = CommandType.Text
            .CommandText = mySQL
            .Connection = myConn
            .Transaction = myTr
            mySqldr = .ExecuteReader
        End With

        TotalR = 0
        ' All detail rows are buffered and the reader is closed before any Arcard query, because
        ' the shared connection serves only one open reader at a time.
        Do Until mySqldr.Read() = False
            Refdoc(TotalR) = mySqldr.Item("Refdoc")
            Paymoney(TotalR) = mySqldr.Item("Paymoney")
            TotalR = TotalR + 1
        Loop
        mySqldr.Close()

        For intI = 0 To TotalR - 1
            '##เลขที่ใบขาย
            mySQL = ""
            mySQL = "Select * From  Arcard Where Refdoc='" & MySqlHelper.EscapeString(Refdoc(intI)) & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With


            Dim TotalbalanceAR As Decimal = 0
            Dim Totalmoney As Decimal = 0
            Dim CreditAmount As Decimal = 0
            Dim Totalpayment As Decimal = 0
            Dim TotalReduce As Decimal = 0
            Dim Totaladd As Decimal = 0
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                Totalmoney = mySqldr.Item("Totalmoney")
                CreditAmount = mySqldr.Item("Totalpayment")
                TotalReduce = mySqldr.Item("Totalreduce")
                Totaladd = mySqldr.Item("Totaladd")
                ' The reader is closed here, ahead of the update, because the update reuses myCmd
                ' on the same connection.
                mySqldr.Close()
                ' Example: Totalmoney 1000, stored Totalpayment 600, Paymoney 200, Totalreduce 50
                ' and Totaladd 10 give a balance of 600 - 200 = 400. Totalpayment then becomes
                ' (1000 - 400) - 50 + 10 = 560, which is written to Totalcredit while 400 goes to
                ' Totalpayment.
                TotalbalanceAR = CreditAmount - Paymoney(intI)
                Totalpayment = (Totalmoney - TotalbalanceAR) - TotalReduce + Totaladd
                mySQL = "Update Arcard Set "
                mySQL = mySQL & "Totalcredit=" & Totalpayment & ","
                mySQL = mySQL & "Totalpayment=" & TotalbalanceAR & " "
                mySQL = mySQL & " Where Refdoc ='" & MySqlHelper.EscapeString(Refdoc(intI)) & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySQL
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            End If

            ' This line is reached when Arcard has no row for the Refdoc; in that case no update
            ' is made for it.
            mySqldr.Close()

        Next
    End Sub
    Private Sub AdditemFHD()
        If myFormSize = "ORG" Then Exit Sub
        With Me.GridViewSeekarpay
            .AddNewRow()
            .SetFocusedRowCellValue(.Columns("Days"), Me.TxtDays.Text)
            .SetFocusedRowCellValue(.Columns("Docno"), Me.TxtDocno.Text)
            .SetFocusedRowCellValue(.Columns("Arname"), Me.TxtArname.Text)
            .SetFocusedRowCellValue(.Columns("Totalreceivemoney"), Me.TxtTotalreceivemoney.Value)
            ' Adding a second row posts the filled one. The new empty row that takes focus is then
            ' deleted.
            .AddNewRow()
            .DeleteRow(.FocusedRowHandle)
        End With
    End Sub
    Private Sub EdititemFHD()
        If myFormSize = "ORG" Then Exit Sub
        Dim i As Integer
        For i = 0 To GridViewSeekarpay.RowCount - 1
            ' Every row whose Docno matches is refreshed, not just the first.
            If GridViewSeekarpay.GetRowCellValue(i, GridViewSeekarpay.Columns("Docno")) = Me.TxtDocno.Text Then
                GridViewSeekarpay.SetRowCellValue(i, GridViewSeekarpay.Columns("Days"), Me.TxtDays.Text)
                GridViewSeekarpay.SetRowCellValue(i, GridViewSeekarpay.Columns("Arname"), Me.TxtArname.Text)
                GridViewSeekarpay.SetRowCellValue(i, GridViewSeekarpay.Columns("Totalreceivemoney"), Me.TxtTotalreceivemoney.Value)
            End If
        Next
        ' Only an empty grid gets a new row. A non-empty grid with no matching Docno is left
        ' unchanged.
        If GridViewSeekarpay.RowCount = 0 Then
            With Me.GridViewSeekarpay
                .AddNewRow()
                .SetFocusedRowCellValue(.Columns("Days"), Me.TxtDays.Text)
                .SetFocusedRowCellValue(.Columns("Docno"), Me.TxtDocno.Text)
                .SetFocusedRowCellValue(.Columns("Arname"), Me.TxtArname.Text)
                .SetFocusedRowCellValue(.Columns("Totalreceivemoney"), Me.TxtTotalreceivemoney.Value)
                .AddNewRow()
                .DeleteRow(.FocusedRowHandle)
            End With
        End If
    End Sub

    Private Sub DeleteitemFHD()
        If myFormSize = "ORG" Then Exit Sub
        Dim i As Integer
        For i = 0 To GridViewSeekarpay.RowCount - 1
            If GridViewSeekarpay.GetRowCellValue(i, GridViewSeekarpay.Columns("Docno")) = Me.TxtDocno.Text Then
                Me.GridViewSeekarpay.DeleteRow(i)
                ' The loop stops at the first match, so at most one row is removed and no index
                ' shifted by the deletion is read.
                Exit For
            End If
        Next
    End Sub
    Private Sub ToolStripDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub


End Class
