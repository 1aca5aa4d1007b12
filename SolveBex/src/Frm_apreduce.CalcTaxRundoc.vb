' Recomputes a reduction document's totals from its grid lines, handles keyboard shortcuts in the
' grid and proposes the next document number from the Docno table. CalcTax walks every grid row by
' moving focus and separates lines marked Vatcalc "N". It then splits the remaining amount into
' trade value and tax by the first character of ComboTaxtype, and fills the "new" fields against
' TxtOldmoney. mChkLoop is False while CalcTax runs and is set back to True in its Finally block.
' BtnSeek and leaving TxtDocno both load a document through ShowApreduce, with the seek form
' returning its choice in myFormParameterStrA.
Imports Microsoft.VisualBasic
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Partial Public Class Frm_apreduce
    Inherits System.Windows.Forms.Form

    Private Sub CalcTax()
        Try
            ' An empty grid leaves every total field as it was.
            If GridView.RowCount = 0 Then Exit Sub
            Dim mRowid As Integer
            Dim mTax As String
            Dim mVatamount As Decimal
            Dim m1 As Integer
            mChkLoop = False
            ' The summary is refreshed first so that TxtTotalamount starts from the current sum of
            ' the Amount column.
            GridView.UpdateTotalSummary()
            TxtTotalamount.Value = Amount.SummaryItem.SummaryValue
            ' The loop moves focus through all rows, so the user's row is saved here and restored
            ' after the loop; without this, focus would stay on the last row.
            mRowid = GridView.FocusedRowHandle
            mVatamount = 0
            GridView.MoveFirst()
            For m1 = 0 To GridView.RowCount - 1
                ' Only rows with a non-blank Stcode and Vatcalc "N" count as no-VAT. For example,
                ' rows of 100 (N) and 200 (other) give mVatamount 100.
                If Trim(GridView.GetFocusedRowCellValue("Stcode")).Length > 0 Then
                    If GridView.GetFocusedRowCellValue("Vatcalc") = "N" Then
                        mVatamount = mVatamount + GridView.GetFocusedRowCellValue("Amount")
                    End If
                End If
                GridView.MoveNext()
            Next
            GridView.FocusedRowHandle = mRowid
            ' With a 300 total and 100 no-VAT, 200 is left as the taxable amount.
            TxtTotalamount.Value = TxtTotalamount.Value - mVatamount
            TxtTotalnovat.Value = mVatamount
            mTax = Mid(ComboTaxtype.Text, 1, 1)
            ' Type 1 treats the amount as tax-inclusive: 107 at a 7% rate gives tax 107*7/107 =
            ' 7.00, and the trade value is derived from 100.
            If mTax = "1" Then '-------- คิดรวม
                TxtTotalall.Value = Math.Round(TxtTotalamount.Value, 2, MidpointRounding.AwayFromZero)
                TxtTotaltax.Value = Math.Round((TxtTotalall.Value * TxtTaxrate.Value) / (100 + TxtTaxrate.Value), 2, MidpointRounding.AwayFromZero)
                TxtTotaltrade.Value = Math.Round(ConV2Unit(TxtTotalall.Value - TxtTotaltax.Value), 2, MidpointRounding.AwayFromZero)
            End If
            ' Type 2 adds tax on top: a trade value of 100 at 7% gives tax 7.00 and a total of
            ' 107.00.
            If mTax = "2" Then '----------- คิดแยก
                TxtTotaltrade.Value = Math.Round(TxtTotalamount.Value, 2, MidpointRounding.AwayFromZero)
                TxtTotaltax.Value = Math.Round((TxtTotaltrade.Value * TxtTaxrate.Value) / 100, 2, MidpointRounding.AwayFromZero)
                TxtTotalall.Value = Math.Round(TxtTotaltrade.Value + TxtTotaltax.Value, 2, MidpointRounding.AwayFromZero)
            End If
            ' Type 3 charges no tax. A first character other than 1, 2 or 3 leaves all three
            ' fields unchanged.
            If mTax = "3" Then '------------ ไม่คิด
                TxtTotalall.Value = Math.Round(TxtTotalamount.Value, 2, MidpointRounding.AwayFromZero)
                TxtTotaltax.Value = 0
                TxtTotaltrade.Value = Math.Round(TxtTotalamount.Value, 2, MidpointRounding.AwayFromZero)
            End If
            ' Both values are read back from the editors' text and rounded again to two places.
            TxtTotaltax.Value = Math.Round(CDec(TxtTotaltax.Text), 2, MidpointRounding.AwayFromZero)
            TxtTotaltrade.Value = Math.Round(CDec(TxtTotaltrade.Text), 2, MidpointRounding.AwayFromZero)
            TxtNewdiff.Value = Math.Round(TxtTotaltrade.Value, 2, MidpointRounding.AwayFromZero)
            ' Old money of 500 less a new difference of 100 gives 400.
            TxtNewmoney.Value = Math.Round(TxtOldmoney.Value - TxtNewdiff.Value, 2, MidpointRounding.AwayFromZero)
            If mTax = "3" Then
                TxtNewtax.Value = 0
            Else
                TxtNewtax.Value = Math.Round((TxtNewdiff.Value * TxtTaxrate.Value) / 100, 2, MidpointRounding.AwayFromZero)
            End If
            ' Whichever branch ran above, the new tax ends equal to the rounded total tax.
            TxtNewtax.Value = Math.Round(TxtTotaltax.Value, 2, MidpointRounding.AwayFromZero)
            ' The no-VAT lines are added back, so 100 + 7 + 100 gives 207.
            TxtNewall.Value = Math.Round(TxtNewdiff.Value + TxtNewtax.Value + TxtTotalnovat.Value, 2, MidpointRounding.AwayFromZero)
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            mChkLoop = True
        End Try
    End Sub

    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        ' KeyPreview is turned off while the grid has focus, so the form does not receive key
        ' events before the grid does; it is restored on LostFocus.
        Me.KeyPreview = False
    End Sub

    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        Me.KeyPreview = True
    End Sub

    Private Sub GridView_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        ' Down sends Tab then Shift+Tab, and Up sends the same pair in reverse order. The function
        ' keys run the form's save, delete, clear, print, preview, close and mode-switch actions.
        If e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            SaveData()
        ElseIf e.KeyCode = Keys.F3 Then
            DeleteData()
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            ' Ctrl+L passes this form's name to the language form through myFormParameterStrA,
            ' except when myVersion is "SS".
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim cf_langugae As New Frm_language
                If myFormSize = "ORG" Then cf_langugae.Location = New Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then cf_langugae.StartPosition = FormStartPosition.CenterScreen
                cf_langugae.ShowDialog()
                cf_langugae.Dispose()
            End If
        End If
    End Sub

    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Rundoc()
    End Sub

    Private Sub Rundoc()
        ' When myRunDoc is "N", no number is generated and TxtDocno is left alone.
        If myRunDoc = "N" Then
        Else
            ' The provider follows myDatabasetype: 0 is OleDb, 1 is SqlClient and 2 is MySQL. Any
            ' other value reuses the existing myConn and myCmd.
            Select Case myDatabasetype
                Case 0
                    myConn = New System.Data.OleDb.OleDbConnection
                    myCmd = New System.Data.OleDb.OleDbCommand
                Case 1
                    myConn = New System.Data.SqlClient.SqlConnection
                    myCmd = New System.Data.SqlClient.SqlCommand
                Case 2
                    myConn = New MySqlConnection
                    myCmd = New MySqlCommand
            End Select
            Dim mSqlstring As String
            mSqlstring = ""
            Try
                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With
                ' OleDb uses a positional "?" placeholder, so the single named parameter is still
                ' bound by position.
                If myDatabasetype = 0 Then
                    mSqlstring = "Select * From Docno Where BranchNo = ?"
                Else
                    mSqlstring = "Select * From Docno Where BranchNo = @BranchNo"
                End If
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlstring
                    .Connection = myConn
                    .Parameters.Clear()
                    ' A Nothing branch number is sent as an empty string.
                    .Parameters.AddWithValue("@BranchNo", If(myBranchNo, ""))
                    mySqldr = .ExecuteReader()
                End With
                mySqldr.Read()
                ' If no Docno row matches the branch, TxtDocno keeps its current text.
                If mySqldr.HasRows = True Then
                    If myWorkBranch = "Y" Then
                        ' The number is built from the prefix and, for work branches, the branch
                        ' and "-", followed by RunDigit of the stored run plus one, so a stored
                        ' run of 41 passes 42.
                        TxtDocno.Text = Trim(mySqldr.Item("Apreducedocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Apreducedocrun") + 1)
                    Else
                        TxtDocno.Text = Trim(mySqldr.Item("Apreducedocref")) & RunDigit(mySqldr.Item("Apreducedocrun") + 1)
                    End If
                End If
                mySqldr.Close()
                myConn.Close()
            Catch ex As Exception
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' On error only the connection is closed; the reader is closed only on the success
                ' path.
                myConn.Close()
            End Try
        End If
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim cf As New Frm_seekapreduce
        If myFormSize = "ORG" Then cf.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then cf.StartPosition = FormStartPosition.CenterScreen
        cf.ShowDialog(Me)
        cf.Dispose()
        ' A non-blank value left in myFormParameterStrA by the seek form is loaded as the
        ' document.
        If Trim(myFormParameterStrA).Length > 0 Then ShowApreduce(myFormParameterStrA)
    End Sub

    Private Sub TxtDocno_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        ' A typed document number is loaded as soon as focus leaves the box.
        If TxtDocno.Text.Length > 0 Then ShowApreduce(TxtDocno.Text)
    End Sub
End Class
