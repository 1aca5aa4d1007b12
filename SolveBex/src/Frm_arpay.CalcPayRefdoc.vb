' Handles the payment-allocation and reference-document actions of the Frm_arpay form. Two
' lookups, a sale chosen with Frm_seeksale or an invoice with Frm_seekarinvoice or typed in, each
' return their pick through the shared myFormParameterStrA and hand it on to ShowSale or
' ShowRefarinvoice. ShowSale fills the focused grid row from the Salehead and Arcard tables, and
' BtnCalcPay spreads the entered payment over the grid rows. ShowSale clears mChkLoop while it
' loads and sets it again on its normal exit paths; BtnCalcPay also sets it.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors

Partial Public Class Frm_arpay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the cash-money dialog for this document; a blank document number stops with a warning,
    ''' and a zero receive total does nothing.
    ''' </summary>
    Private Sub BtnAddMoney_Click(sender As Object, e As EventArgs) Handles BtnAddMoney.Click
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If TxtTotalreceivemoney.Value = 0 Then Return

        ' The dialog gets the document number, this form's name, the transaction day and the
        ' amount still to be received; its mode label is "Add" only when ChkMode on the caption
        ' returns "A".
        Dim uFrm_cashmoney = New Frm_cashmoney
        uFrm_cashmoney.TxtDocno.Text = Me.TxtDocno.Text
        uFrm_cashmoney.TxtForname.Text = Me.Name
        uFrm_cashmoney.TxtDays.DateTime = myTransday
        uFrm_cashmoney.TxtTotalremain.Value = Me.TxtTotalreceivemoney.Value
        If ChkMode(Me.Text) = "A" Then
            uFrm_cashmoney.LbMode.Text = "Add"
        Else
            uFrm_cashmoney.LbMode.Text = "Edit"
        End If
        If myFormSize = "ORG" Then uFrm_cashmoney.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then uFrm_cashmoney.StartPosition = FormStartPosition.CenterScreen
        uFrm_cashmoney.ShowDialog(Me)
    End Sub

    Private Sub RpChkpay_CheckedChanged(sender As Object, e As EventArgs) Handles RpChkpay.CheckedChanged
        ' Moving focus off the row and back makes the grid post the pending check value before the
        ' editor closes.
        Dim irow = GridView.FocusedRowHandle
        GridView.MoveNext()
        GridView.FocusedRowHandle = irow
        GridView.CloseEditor()
    End Sub

    Private Sub BtnCalcPay_Click(sender As Object, e As EventArgs) Handles BtnCalcPay.Click
        mChkLoop = True

        ' Every Paymoney cell is cleared by walking the focused row from the first row to the
        ' last.
        If GridView.RowCount = 0 Then Return
        'รีเซ็ตตัวเลขก่อน
        Dim i As Integer
        GridView.MoveFirst()
        For i = 0 To GridView.RowCount - 1
            GridView.SetFocusedRowCellValue(GridView.Columns("Paymoney"), 0.0)
            GridView.MoveNext()
        Next

        GridView.MoveFirst()

        Dim Paysum As Decimal = Me.TxtPaymoney.Value
        Dim Receivesum As Decimal = 0

        GridView.MoveFirst()
        ' Fills rows in grid order, each up to its Totalcredit; rows with zero or negative credit
        ' are skipped. With 1500 to pay and credits of 1000 and 800, the first row gets 1000 and
        ' the second the remaining 500. Paysum then becomes -300, so later rows get nothing.
        For i = 0 To GridView.RowCount - 1
            Receivesum = GridView.GetFocusedRowCellValue("Totalcredit")
            If Receivesum > 0 Then
                If Paysum > Receivesum Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Paymoney"), Receivesum)
                    Paysum = Paysum - Receivesum
                ElseIf Paysum > 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Paymoney"), Paysum)
                    Paysum = Paysum - Receivesum
                End If
            End If
            GridView.MoveNext()
        Next
        GridView.MoveFirst()
        ' The entered amount is cleared once it has been spread over the rows.
        TxtPaymoney.Value = 0
        TxtPaymoney.Focus()
    End Sub

    Private Sub RpRefdoc_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpRefdoc.ButtonClick
        Dim uFrm_seeksale As New Frm_seeksale
        If myFormSize = "ORG" Then uFrm_seeksale.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then uFrm_seeksale.StartPosition = FormStartPosition.CenterScreen
        ' After the dialog closes, the chosen document number is read from myFormParameterStrA; a
        ' blank value means nothing was picked.
        uFrm_seeksale.ShowDialog(Me)
        uFrm_seeksale.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowSale(myFormParameterStrA)
        End If
    End Sub

    Private Sub ShowSale(SeeData As String)
        ' mChkLoop stays False while the row is loaded and is set back to True before returning on
        ' the normal paths.
        mChkLoop = False
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim uSQL As String = ""
        Dim uCheck As Integer
        ' OleDb takes positional "?" markers, so the name given to AddWithValue only matters for
        ' the SqlClient and MySQL providers.
        Dim uParam As String = If(myDatabasetype = 0, "?", "@SeeData")

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' ดึงหาจำนวนในตาราง
            Dim CurrentRow As Integer = GridView.FocusedRowHandle
            Dim rowcount As Integer = 0
            GridView.MoveFirst()
            Dim i As Integer
            For i = 0 To GridView.RowCount - 1
                If GridView.GetFocusedRowCellValue("Refdoc") = SeeData Then
                    rowcount = rowcount + 1
                End If
                GridView.MoveNext()
            Next
            GridView.FocusedRowHandle = CurrentRow
            If rowcount > 0 Then
                ' Answering No keeps the grid unchanged.
                If MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    mChkLoop = True
                    Return
                End If
            End If

            ' Only sales with Saletype '2' are accepted; if none matches, the grid is left alone.
            uSQL = "Select * From Salehead Where Docno=" & uParam & " And Saletype='2' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = uSQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@SeeData", SeeData)
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' The reader must be closed before the same connection runs the Arcard query.
                mySqldr.Close()
                uSQL = "Select * From Arcard Where Refdoc=" & uParam & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = uSQL
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@SeeData", SeeData)
                    mySqldr = .ExecuteReader
                    .Parameters.Clear()
                End With

                mySqldr.Read()
                ' The focused row is overwritten instead of adding a new one; Remainmoney starts
                ' at the outstanding Totalcredit and every entered amount resets to zero.
                If mySqldr.HasRows = True Then
                    'ไม่เพิ่มแถวใหม่ให้ แต่ Update แถวปัจจุบัน
                    GridView.SetFocusedRowCellValue(GridView.Columns("Chkpay"), "Y")
                    GridView.SetFocusedRowCellValue(GridView.Columns("Item"), 0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Refdoc"), mySqldr.Item("Refdoc"))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Taxdoc"), mySqldr.Item("Taxdoc"))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Dateline"), mySqldr.Item("Dateline"))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Totalmoney"), mySqldr.Item("Totalmoney"))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Totalpayment"), mySqldr.Item("Totalpayment"))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Totalcredit"), mySqldr.Item("Totalcredit"))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Paymoney"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Taxcostpercent"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Taxcostmoney"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Plusmoney"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Receivemoney"), 0.0)
                    GridView.SetFocusedRowCellValue(GridView.Columns("Remainmoney"), mySqldr.Item("Totalcredit"))
                End If
                mySqldr.Close()
            End If
            ' This second Close also covers the path where no sale was found.
            mySqldr.Close()
            mChkLoop = True
            Me.KeyPreview = False
            ' CalcMoney runs after the row is filled so that totals include the loaded values.
            CalcMoney()
            myConn.Close()
        Catch ex As Exception
            ' Any database or conversion error shows mErrorMsg with the exception text, and the
            ' connection is closed.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub TxtRefarinvoice_Leave(sender As Object, e As EventArgs) Handles TxtRefarinvoice.Leave
        ' The invoice lookup only runs when the box holds non-blank text on leaving.
        If Trim(TxtRefarinvoice.Text).Length > 0 Then
            ShowRefarinvoice(TxtRefarinvoice.Text)
        End If
    End Sub

    Private Sub BtnRefarinvoice_Click(sender As Object, e As EventArgs) Handles BtnRefarinvoice.Click
        Dim uFrm_seekarinvoice As New Frm_seekarinvoice
        If myFormSize = "ORG" Then uFrm_seekarinvoice.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then uFrm_seekarinvoice.StartPosition = FormStartPosition.CenterScreen
        uFrm_seekarinvoice.ShowDialog(Me)
        uFrm_seekarinvoice.Dispose()
        ' As with the sale lookup, the pick comes back through myFormParameterStrA and is ignored
        ' when blank.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowRefarinvoice(myFormParameterStrA)
        End If
    End Sub
End Class
