' Reverses the effect of a payment document on the cards it settled, and keeps a grid of payment
' documents in step with the form's header fields. RecalcCard runs inside the caller's
' transaction. It reads the document's detail lines from Appaydetail, then loads the Apcard row
' for each referenced document. It takes the line's paid amount off that card's payment total and
' rewrites the card's credit. The grid helpers do nothing when myFormSize is "ORG", and they match
' grid rows to the form by Docno.
Option Explicit On
Imports MySql.Data.MySqlClient
Imports DevComponents.DotNetBar
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Dialogs
Imports Stimulsoft.Report.Components


Imports DevExpress.XtraGrid.Views.Base

Partial Public Class Frm_appay
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' myTr is the open transaction the caller owns; every command here is enlisted in it, so the
    ''' card updates commit or roll back together with the caller's other work.
    ''' </summary>
    Private Sub RecalcCard(ByVal myTr)
        Dim myappaydetail() As String
        Dim myappaydetailpay() As Decimal
        Dim Mystrsql As String = ""
        Dim VarTotalcredit As Decimal
        Dim VarTotalpayment As Decimal
        Dim VarTotalreduce As Decimal
        Dim VarTotalmoney As Decimal
        Dim VarTotalremain As Decimal
        Dim VarTotaladd As Decimal
        Dim Mcon As Integer
        Dim Mrow As Integer
        Dim Mc As Integer = 0

        Mystrsql = ""
        ' The count only sizes the arrays below; with no detail lines Mc stays 0 and the card loop
        ' runs zero times.
        Mystrsql = "Select Count(Refdoc) As  Refdocs From Appaydetail "
        Mystrsql = Mystrsql + " Where Docno=@Docno "

        With myCmd
            .CommandType = CommandType.Text
            .CommandText = Mystrsql
            .Connection = myConn
            .Transaction = myTr
            .Parameters.Clear()
            .Parameters.AddWithValue("@Docno", TxtDocno.Text)
            mySqldr = .ExecuteReader
            .Parameters.Clear()
        End With
        mySqldr.Read()

        If mySqldr.HasRows = True Then
            If Not IsDBNull(mySqldr.Item("Refdocs")) Then
                Mc = mySqldr.Item("Refdocs")
            End If
        End If
        mySqldr.Close()

        ' ReDim takes the upper bound, so each array gets Mc + 1 slots, one more than the counted
        ' rows.
        ReDim myappaydetail(Mc)
        ReDim myappaydetailpay(Mc)
        Mystrsql = "Select * From Appaydetail "
        Mystrsql = Mystrsql + " Where Docno=@Docno "

        With myCmd
            .CommandType = CommandType.Text
            .CommandText = Mystrsql
            .Connection = myConn
            .Transaction = myTr
            .Parameters.Clear()
            .Parameters.AddWithValue("@Docno", TxtDocno.Text)
            mySqldr = .ExecuteReader
            .Parameters.Clear()
        End With
        Mcon = 0 'Order

        ' Detail lines are copied into memory and the reader is closed because the Apcard queries
        ' and updates below reuse myCmd and myConn.
        While mySqldr.Read
            myappaydetail(Mcon) = mySqldr.Item("Refdoc")
            myappaydetailpay(Mcon) = mySqldr.Item("Paymoney")
            Mcon = Mcon + 1
        End While
        mySqldr.Close()
        ' Mcon, not Mc, bounds the loop, so only the slots actually filled are visited.
        For Mrow = 0 To Mcon - 1
            Mystrsql = "Select * From  Apcard Where Refdoc=@Refdoc"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = Mystrsql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Refdoc", myappaydetail(Mrow))
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With
            mySqldr.Read()

            VarTotalmoney = 0
            VarTotalpayment = 0
            VarTotalreduce = 0
            VarTotaladd = 0
            VarTotalcredit = 0
            VarTotalremain = 0

            ' A Refdoc with no Apcard row gets no update.
            If mySqldr.HasRows = True Then
                VarTotalmoney = mySqldr.Item("Totalmoney")
                VarTotalpayment = mySqldr.Item("Totalpayment")
                VarTotalreduce = mySqldr.Item("Totalreduce")
                VarTotaladd = mySqldr.Item("Totaladd")
                ' The reader is closed before ExecuteNonQuery so the update can run on the same
                ' connection; the Close after End If covers the path where no row was found.
                mySqldr.Close()
                ' Example: Totalmoney 1000, Totalpayment 600, Paymoney 200, Totalreduce 50 and
                ' Totaladd 10 give remain 400 and credit 1000 - 400 - 50 + 10 = 560.
                VarTotalremain = VarTotalpayment - myappaydetailpay(Mrow)

                VarTotalcredit = VarTotalmoney - VarTotalremain - VarTotalreduce + VarTotaladd

                ' Only Totalcredit and Totalpayment are rewritten; Totalmoney, Totalreduce and
                ' Totaladd keep the values just read.
                Mystrsql = "Update Apcard Set "
                Mystrsql = Mystrsql & "Totalcredit=" & VarTotalcredit & ","
                Mystrsql = Mystrsql & "Totalpayment=" & VarTotalremain & " "
                Mystrsql = Mystrsql & " Where Refdoc =@Refdoc "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = Mystrsql
                    .Connection = myConn
                    .Transaction = myTr
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Refdoc", myappaydetail(Mrow))
                    .ExecuteNonQuery()
                    .Parameters.Clear()
                End With
            End If
            mySqldr.Close()
        Next
    End Sub

    Private Sub AdditemFHD()
        ' In the "ORG" layout the grid is not maintained at all.
        If myFormSize = "ORG" Then Return
        GridViewSeekappay.AddNewRow()
        GridViewSeekappay.SetFocusedRowCellValue(GridViewSeekappay.Columns("Days"), TxtDays.Text)
        GridViewSeekappay.SetFocusedRowCellValue(GridViewSeekappay.Columns("Docno"), TxtDocno.Text)
        GridViewSeekappay.SetFocusedRowCellValue(GridViewSeekappay.Columns("Apname"), TxtApname.Text)
        GridViewSeekappay.SetFocusedRowCellValue(GridViewSeekappay.Columns("Totalnetpay"), TxtTotalnetpay.Value)
        ' The second AddNewRow moves focus off the filled row onto a fresh empty one, which
        ' DeleteRow then removes, leaving the filled row in the grid.
        GridViewSeekappay.AddNewRow()
        GridViewSeekappay.DeleteRow(GridViewSeekappay.FocusedRowHandle)
    End Sub


    Private Sub EdititemFHD()
        If myFormSize = "ORG" Then Return
        ' Every row with a matching Docno is refreshed, not just the first.
        For i As Integer = 0 To GridViewSeekappay.RowCount - 1
            If GridViewSeekappay.GetRowCellValue(i, GridViewSeekappay.Columns("Docno")) = TxtDocno.Text Then
                GridViewSeekappay.SetRowCellValue(i, GridViewSeekappay.Columns("Days"), TxtDays.Text)
                GridViewSeekappay.SetRowCellValue(i, GridViewSeekappay.Columns("Apname"), TxtApname.Text)
                GridViewSeekappay.SetRowCellValue(i, GridViewSeekappay.Columns("Totalnetpay"), TxtTotalnetpay.Value)
            End If
        Next
        ' Only an empty grid gets a new row; a non-empty grid with no matching Docno is left
        ' unchanged.
        If GridViewSeekappay.RowCount = 0 Then
            GridViewSeekappay.AddNewRow()
            GridViewSeekappay.SetFocusedRowCellValue(GridViewSeekappay.Columns("Days"), TxtDays.Text)
            GridViewSeekappay.SetFocusedRowCellValue(GridViewSeekappay.Columns("Docno"), TxtDocno.Text)
            GridViewSeekappay.SetFocusedRowCellValue(GridViewSeekappay.Columns("Apname"), TxtApname.Text)
            GridViewSeekappay.SetFocusedRowCellValue(GridViewSeekappay.Columns("Totalnetpay"), TxtTotalnetpay.Value)
            GridViewSeekappay.AddNewRow()
            GridViewSeekappay.DeleteRow(GridViewSeekappay.FocusedRowHandle)
        End If
    End Sub

    Private Sub DeleteitemFHD()

        If myFormSize = "ORG" Then Return
        ' Returning right after DeleteRow removes only the first match and stops before row
        ' indices that have shifted are read.
        For i As Integer = 0 To GridViewSeekappay.RowCount - 1
            If GridViewSeekappay.GetRowCellValue(i, GridViewSeekappay.Columns("Docno")) = TxtDocno.Text Then
                GridViewSeekappay.DeleteRow(i) : Return
            End If
        Next
    End Sub

    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub


End Class
