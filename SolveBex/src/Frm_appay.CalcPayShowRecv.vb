Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors

' Handlers the designer wires, and ShowRecv that GridView_CellValueChanged calls; written
' after Frm_arpay's controls of the same names.
Partial Public Class Frm_appay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens Frm_cashmoney so the user can record how the net payment is paid. It needs a document
    ''' number, and it does nothing when the net total is zero. The form receives the number, this
    ''' form's Name, the date, and the net total as the remaining amount.
    ''' </summary>
    Private Sub BtnAddMoney_Click(sender As Object, e As EventArgs) Handles BtnAddMoney.Click
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If TxtTotalnetpay.Value = 0 Then Return

        Dim uFrm_cashmoney = New Frm_cashmoney
        uFrm_cashmoney.TxtDocno.Text = Me.TxtDocno.Text
        uFrm_cashmoney.TxtForname.Text = Me.Name
        uFrm_cashmoney.TxtDays.DateTime = TxtDays.DateTime
        uFrm_cashmoney.TxtTotalremain.Value = Me.TxtTotalnetpay.Value
        ' Any mode other than "A" from ChkMode is passed on as Edit.
        If ChkMode(Me.Text) = "A" Then
            uFrm_cashmoney.LbMode.Text = "Add"
        Else
            uFrm_cashmoney.LbMode.Text = "Edit"
        End If
        If myFormSize = "ORG" Then uFrm_cashmoney.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then uFrm_cashmoney.StartPosition = FormStartPosition.CenterScreen
        uFrm_cashmoney.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Moving focus to the next row and back makes the grid post the checkbox's new value to the
    ''' row before CloseEditor ends the edit.
    ''' </summary>
    Private Sub RpChkpay_CheckedChanged(sender As Object, e As EventArgs) Handles RpChkpay.CheckedChanged
        Dim irow = GridView.FocusedRowHandle
        GridView.MoveNext()
        GridView.FocusedRowHandle = irow
        GridView.CloseEditor()
    End Sub

    ''' <summary>
    ''' Splits TxtPaymoney across rows from top to bottom, each row taking at most its Totalcredit.
    ''' </summary>
    Private Sub BtnCalcPay_Click(sender As Object, e As EventArgs) Handles BtnCalcPay.Click
        ' With mChkLoop True, each Paymoney that is set below fires CellValueChanged, which
        ' recalculates the row's Netpay and Remainmoney and the footer totals.
        mChkLoop = True

        If GridView.RowCount = 0 Then Return
        Dim i As Integer
        ' The first pass zeroes every Paymoney, so amounts from an earlier split do not remain.
        GridView.MoveFirst()
        For i = 0 To GridView.RowCount - 1
            GridView.SetFocusedRowCellValue(GridView.Columns("Paymoney"), 0.0)
            GridView.MoveNext()
        Next

        ' Example: TxtPaymoney 7000 over credits of 5000 and 3000. The first row gets 5000,
        ' leaving 2000. The second row gets 2000 and Paysum becomes -1000, so any further rows
        ' keep 0.
        Dim Paysum As Decimal = Me.TxtPaymoney.Value
        Dim Creditsum As Decimal = 0

        GridView.MoveFirst()
        For i = 0 To GridView.RowCount - 1
            Creditsum = GridView.GetFocusedRowCellValue("Totalcredit")
            ' A row whose Totalcredit is zero or negative is passed over and keeps a Paymoney of
            ' 0.
            If Creditsum > 0 Then
                If Paysum > Creditsum Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Paymoney"), Creditsum)
                    Paysum = Paysum - Creditsum
                ElseIf Paysum > 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Paymoney"), Paysum)
                    Paysum = Paysum - Creditsum
                End If
            End If
            GridView.MoveNext()
        Next
        GridView.MoveFirst()
        ' The amount box is cleared and focused again, ready for the next amount.
        TxtPaymoney.Value = 0
        TxtPaymoney.Focus()
    End Sub

    ''' <summary>
    ''' The invoice picker returns its choice in myFormParameterStrA. A non-blank value is loaded
    ''' into the focused row through ShowRecv.
    ''' </summary>
    Private Sub RpRefdoc_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpRefdoc.ButtonClick
        Dim uFrm_seekrecv As New Frm_seekrecv
        If myFormSize = "ORG" Then uFrm_seekrecv.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then uFrm_seekrecv.StartPosition = FormStartPosition.CenterScreen
        uFrm_seekrecv.ShowDialog(Me)
        uFrm_seekrecv.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowRecv(myFormParameterStrA)
        End If
    End Sub

    ''' <summary>
    ''' Loads the open payable of the received invoice SeeData (its Apcard row with Status 'X')
    ''' into the focused row.
    ''' </summary>
    Private Sub ShowRecv(SeeData As String)
        ' mChkLoop False stops the many cell writes below from each firing CellValueChanged and
        ' recalculating. Every exit path sets it back to True.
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
        ' Parameters are added in the order their placeholders appear in the SQL, SeeData first
        ' and Apcode second, which positional OleDb binding needs.
        Dim uParam As String = If(myDatabasetype = 0, "?", "@SeeData")

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Only other rows are counted, because the focused row is the one being filled and may
            ' already hold this Refdoc. Any match asks mWarningMsg4, and answering No leaves the
            ' row unchanged.
            Dim CurrentRow As Integer = GridView.FocusedRowHandle
            Dim rowcount As Integer = 0
            Dim i As Integer
            For i = 0 To GridView.RowCount - 1
                If i <> CurrentRow AndAlso GridView.GetRowCellValue(i, "Refdoc") = SeeData Then
                    rowcount = rowcount + 1
                End If
            Next
            If rowcount > 0 Then
                If MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    mChkLoop = True
                    myConn.Close()
                    Return
                End If
            End If

            uSQL = "Select * From View_apcard Where Refdoc=" & uParam & " And Status='X' "
            ' When a supplier is already chosen, only that supplier's invoices match. Otherwise
            ' the first match fills the supplier fields and mApacc.
            If Trim(TxtApcode.Text).Length > 0 Then
                uSQL = uSQL & " And Apcode=" & If(myDatabasetype = 0, "?", "@Apcode") & " "
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = uSQL
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@SeeData", SeeData)
                If Trim(TxtApcode.Text).Length > 0 Then .Parameters.AddWithValue("@Apcode", TxtApcode.Text)
                mySqldr = .ExecuteReader
                ' Clearing after ExecuteReader leaves myCmd without parameters for whichever
                ' method uses it next.
                .Parameters.Clear()
            End With

            mySqldr.Read()
            ' The amounts are copied, every entry column starts at 0, and Remainmoney starts at
            ' the full Totalcredit. For example, a credit of 5000 shows a remaining 5000 and a
            ' Netpay of 0 until a payment is entered.
            If mySqldr.HasRows = True Then
                If Trim(TxtApcode.Text).Length = 0 Then
                    TxtApcode.Text = mySqldr.Item("Apcode")
                    TxtAptitle.Text = mySqldr.Item("Aptitle")
                    TxtApname.Text = mySqldr.Item("Apname")
                    TxtApaddr1.Text = mySqldr.Item("Apaddr1")
                    TxtApaddr2.Text = mySqldr.Item("Apaddr2")
                    TxtApemail.Text = mySqldr.Item("Apemail")
                    TxtTaxid.Text = mySqldr.Item("Aptaxid")
                    TxtBranchcode.Text = mySqldr.Item("Apbranchcode")
                    mApacc = mySqldr.Item("Acccode")
                End If
                GridView.SetFocusedRowCellValue(GridView.Columns("Refdoc"), mySqldr.Item("Refdoc"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Podoc"), mySqldr.Item("Podoc"))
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
                GridView.SetFocusedRowCellValue(GridView.Columns("Netpay"), 0.0)
                GridView.SetFocusedRowCellValue(GridView.Columns("Remainmoney"), mySqldr.Item("Totalcredit"))
            Else
                ' When no open invoice is found, the row keeps only the reference that was typed.
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            mySqldr.Close()
            ' CalcMoney then refreshes the footer totals so they include the row just loaded.
            mChkLoop = True
            CalcMoney()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            mChkLoop = True
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the search list with payment heads. A blank search text filters by the date range,
    ''' while any other text matches Docno or Apname containing it. The same text is bound twice
    ''' because positional placeholders need one value for each. Results are ordered by Days, then
    ''' Docno.
    ''' </summary>
    Private Sub BtnSeektopic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeektopic.Click
        Dim SeekText As String
        Dim SeekDs As DataSet
        Dim p1 As String = If(myDatabasetype = 0, "?", "@p1")
        Dim p2 As String = If(myDatabasetype = 0, "?", "@p2")

        ' The wait cursor is set back to the default in the Finally block, whether or not the
        ' search fails.
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Docno <> '' leaves out heads without a number and gives the optional conditions an
            ' existing clause to join with And.
            SeekText = "Select * From Appayhead Where Docno <> '' "
            If Trim(Me.TxtSeektopic.Text) = "" Then
                SeekText = SeekText & " And Days Between " & SeekDate(Me.TxtBeginday.DateTime) & " And " & SeekDate(Me.TxtEndday.DateTime) & " "
            Else
                SeekText = SeekText & " And (Docno Like " & p1 & " or Apname Like " & p2 & ") "
            End If
            SeekText = SeekText & " Order by Days,Docno "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(SeekText, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(SeekText, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(SeekText, myConn)
            End Select
            If Trim(Me.TxtSeektopic.Text) <> "" Then
                myAdapter.SelectCommand.Parameters.AddWithValue("@p1", "%" & Me.TxtSeektopic.Text & "%")
                myAdapter.SelectCommand.Parameters.AddWithValue("@p2", "%" & Me.TxtSeektopic.Text & "%")
            End If
            SeekDs = New DataSet
            myAdapter.Fill(SeekDs, "Appayhead")
            GridControlSeekappay.DataSource = SeekDs.Tables("Appayhead")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' With the text cleared, the next search uses the date range.
    ''' </summary>
    Private Sub BtnCleartext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCleartext.Click
        Me.TxtSeektopic.Text = ""
    End Sub

    ''' <summary>
    ''' Clicking the list copies the focused row's Docno into TxtDocno and loads that document.
    ''' </summary>
    Private Sub GridControlSeekappay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridControlSeekappay.Click
        If GridViewSeekappay.RowCount > 0 Then
            Me.TxtDocno.Text = GridViewSeekappay.GetFocusedRowCellValue("Docno")
            ShowAppay(Me.TxtDocno.Text)
        End If
    End Sub
End Class
