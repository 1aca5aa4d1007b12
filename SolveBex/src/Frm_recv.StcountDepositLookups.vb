' Runs the database lookups and picker dialogs behind the focused GridView row and several header
' fields: per-item count data, stock locations, item discounts, header discounts, deposit
' references and purchase-order references. Each lookup builds a new connection and command of the
' kind chosen by myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL), opens it with myStrConn and reads
' through the shared mySqldr field. Query values go through AddSqlParameter on the current myCmd,
' so myCmd must be replaced before any parameter is added. Modal pickers hand their choice back
' through myFormParameterStrA (and B, C), which is read after they close. Most changes end by
' calling CalcAmount and/or CalcTax so the totals follow the new values.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class Frm_recv
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds ParamValue on myCmd under "@" plus the name and returns the placeholder text to splice
    ''' into the SQL. OleDb matches parameters by position, so it gets "?" and the order of calls
    ''' must match the order of placeholders; SqlClient and MySQL match by name.
    ''' </summary>
    Private Function AddSqlParameter(ByVal ParamName As String, ByVal ParamValue As Object) As String
        Dim mParam As Object = myCmd.CreateParameter
        mParam.ParameterName = "@" & ParamName
        mParam.Value = ParamValue
        myCmd.Parameters.Add(mParam)
        If myDatabasetype = 0 Then Return "?"
        Return "@" & ParamName
    End Function

    ''' <summary>
    ''' SeekCode is only checked for being empty; the item comes from the focused row's Stcode and
    ''' the entry from myFormParameterStrA converted to Decimal, so that field must hold a number
    ''' before the call.
    ''' </summary>
    Private Sub ShowStcount(ByVal SeekCode As String)
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mQty As Decimal = 0
        Dim mStcode As String
        Dim mCost As Decimal = 0
        Dim mSqlstr As String
        Dim mCosttype As String
        Dim mSqldr As OleDb.OleDbDataReader
        Dim mSqldr2 As SqlClient.SqlDataReader
        Dim mSqldr3 As MySqlDataReader
        Try
            If SeekCode.Length = 0 Then Exit Sub
            ' mChkLoop is False while the lookup runs; the Finally block sets it back to True on
            ' every exit, including the early Exit Sub.
            mChkLoop = False
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mCosttype = ""
            mStcode = GridView.GetFocusedRowCellValue("Stcode")
            mSqlstr = "Select * From Stcodecount Where Stcode =" & AddSqlParameter("Stcode", mStcode)
            mSqlstr &= " And Stitem =" & AddSqlParameter("Stitem", CDec(myFormParameterStrA))
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' Quan is read before the match test so the stock quantity can be scaled by it.
            mQty = GridView.GetFocusedRowCellValue("Quan")
            mySqldr.Read()
            ' Worked example: Stcut 12 and Quan 3 give Stquan 36, and 12 is passed on as the cost.
            ' With no matching row the grid is left alone and the cost stays 0.
            If mySqldr.HasRows = True Then
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Stitem"), mySqldr.Item("Stitem"))
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Stcut"), mySqldr.Item("Stcut"))
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Usecount"), mySqldr.Item("Usecount"))
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Stquan"), mySqldr.Item("Stcut") * mQty)
                mCost = mySqldr.Item("Stcut")
            End If
            mySqldr.Close()
            mCosttype = GridView.GetFocusedRowCellValue("Costtype")
            ' myCalcStockTotal "N" picks CalcCost; any other value picks CalcCostStockTotal, each
            ' given the item code, the Stcut value and the row's Costtype.
            If myCalcStockTotal = "N" Then
                CalcCost(mStcode, mCost, mCosttype)
            Else
                CalcCostStockTotal(mStcode, mCost, mCosttype)
            End If
            CalcAmount()
            CalcTax()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            mChkLoop = True
        End Try
    End Sub

    Private Sub RpLocationcode_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpLocationcode.ButtonClick
        ' The picker opens only when the row's Locationcode cell is not empty.
        If GridView.GetFocusedRowCellValue("Locationcode") = "" Then
        Else
            Dim mForm As New Frm_seekstlocation
            mForm.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
            mForm.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
            mForm.TxtUsecount.Text = GridView.GetFocusedRowCellValue("Usecount")
            mForm.mStcut = GridView.GetFocusedRowCellValue("Stcut")
            mForm.ShowDialog(Me)
            mForm.Dispose()
            ' A blank result from the picker leaves the row's location unchanged.
            If Trim(myFormParameterStrA).Length > 0 Then ShowLocationcode(myFormParameterStrA)
            Me.KeyPreview = False
        End If
    End Sub

    Private Sub ShowLocationcode(ByVal SeekCode As String)
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mSqlstr As String
        Dim mSqldr As OleDb.OleDbDataReader
        Dim mSqldr2 As SqlClient.SqlDataReader
        Dim mSqldr3 As MySqlDataReader
        Try
            If SeekCode.Length = 0 Then Exit Sub
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSqlstr = "Select * From Locationcode Where Locationcode=" & AddSqlParameter("Locationcode", SeekCode)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' The cell is written only when the code exists in Locationcode, so an unknown code
            ' changes nothing.
            If mySqldr.HasRows = True Then
                GridView.SetFocusedRowCellValue(GridView.Columns.Item("Locationcode"), mySqldr.Item("Locationcode"))
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub RpReduceitemmoney_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpReduceitemmoney.ButtonClick
        Dim mForm As New Frm_calcreduce
        mForm.Location = New Point(159, 101)
        ' A positive percentage opens the calculator in percent mode ("%") with that figure;
        ' otherwise it opens in money mode ("$") with the money discount.
        If GridView.GetFocusedRowCellValue("Reduceitempercent") > 0 Then
            mForm.Calc.Text = GridView.GetFocusedRowCellValue("Reduceitempercent")
            myFormParameterStrC = "%"
        Else
            mForm.Calc.Text = Convert.ToString(GridView.GetFocusedRowCellValue("Reduceitemmoney"))
            myFormParameterStrC = "$"
        End If
        ' The base the discount applies to is Cost times Quan, e.g. cost 50 and quantity 4 give
        ' 200.
        mForm.TxtAmount.Value = GridView.GetFocusedRowCellValue("Cost") * GridView.GetFocusedRowCellValue("Quan")
        mForm.ShowDialog(Me)
        mForm.Dispose()
        ' After the dialog, myFormParameterStrA becomes the money discount and myFormParameterStrB
        ' the percentage; both must convert to Decimal when StrA is not empty.
        If myFormParameterStrA.Length > 0 Then
            GridView.SetFocusedRowCellValue(GridView.Columns.Item("Reduceitemmoney"), CDec(myFormParameterStrA))
            GridView.SetFocusedRowCellValue(GridView.Columns.Item("Reduceitempercent"), CDec(myFormParameterStrB))
        End If
        Me.KeyPreview = False
    End Sub

    Private Sub ComboTaxtype_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboTaxtype.SelectedIndexChanged
        CalcTax()
    End Sub

    Private Sub TxtTotalreducepercent_Leave(sender As Object, e As System.EventArgs) Handles TxtTotalreducepercent.Leave
        ' The percentage applies to taxable plus non-VAT totals, e.g. (900 + 100) × 5 / 100 = 50.
        TxtTotalreducemoney.Value = ((TxtTotalamount.Value + TxtTotalnovat.Value) * TxtTotalreducepercent.Value) / 100
        CalcTax()
    End Sub

    Private Sub TxtTotalreducemoney_Leave(sender As Object, e As System.EventArgs) Handles TxtTotalreducemoney.Leave
        CalcTax()
    End Sub

    Private Sub BtnSeekDeposit_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeekDeposit.Click
        Dim mForm As New Frm_seekapdeposit
        ' "ORG" places the picker at the stored screen point and "FHD" centres it; other values
        ' keep the form's own start position.
        If myFormSize = "ORG" Then mForm.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then mForm.StartPosition = FormStartPosition.CenterScreen
        mForm.ShowDialog(Me)
        mForm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then ShowApdeposit(myFormParameterStrA)
    End Sub

    Private Sub ShowApdeposit(ByVal SeekCode As String)
        ' A blank code clears the deposit and recomputes tax, so emptying TxtRefdeposit removes
        ' the deposit from the totals.
        If Trim(SeekCode).Length = 0 Then
            TxtTotaldeposit.Value = 0
            CalcTax()
            Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Dim mSqlstr As String = ""

        Dim mSqldr As OleDb.OleDbDataReader
        Dim mSqldr2 As SqlClient.SqlDataReader
        Dim mSqldr3 As MySqlDataReader
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSqlstr = "Select * From Recvhead Where Refdeposit=" & AddSqlParameter("Refdeposit", SeekCode)
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' A receipt that already uses this deposit triggers a Yes/No prompt; answering No
            ' exits before any field changes.
            If mySqldr.HasRows = True Then
                If MessageBox.Show(mWarningMsg11, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    mySqldr.Close()
                    myConn.Close()
                    Exit Sub
                End If
            End If
            mySqldr.Close()
            ' Clearing drops the Refdeposit parameter, so the next query binds only Docno; with
            ' OleDb's positional "?" the stale value would otherwise fill the placeholder.
            myCmd.Parameters.Clear()
            mSqlstr = "Select * From Apdeposithead Where Docno = " & AddSqlParameter("Docno", SeekCode) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlstr
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' With no matching deposit the reference and amount keep their old values, though
            ' amounts and tax are still recomputed.
            If mySqldr.HasRows = True Then
                TxtRefdeposit.Text = mySqldr.Item("Docno")
                TxtTotaldeposit.Value = mySqldr.Item("Totaldeposit")
            End If
            mySqldr.Close()
            myConn.Close()
            CalcAmount()
            CalcTax()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub TxtRefdeposit_Leave(sender As System.Object, e As System.EventArgs) Handles TxtRefdeposit.Leave
        ShowApdeposit(TxtRefdeposit.Text)
    End Sub

    Private Sub TxtPodoc_Leave(sender As System.Object, e As System.EventArgs) Handles TxtPodoc.Leave
        ' Only a non-blank document number triggers the purchase-order lookup.
        If Trim(TxtPodoc.Text).Length > 0 Then ShowPo(TxtPodoc.Text)
    End Sub

    Private Sub BtnSeekPo_Click(sender As System.Object, e As System.EventArgs) Handles BtnSeekPo.Click
        Dim mForm As New Frm_seekpo
        If myFormSize = "ORG" Then mForm.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then mForm.StartPosition = FormStartPosition.CenterScreen
        mForm.ShowDialog(Me)
        mForm.Dispose()
        ' A blank choice from the picker leaves the purchase-order fields unchanged.
        If Trim(myFormParameterStrA).Length > 0 Then ShowPo(myFormParameterStrA)
    End Sub

End Class
