' Holds the tax totals, grid shortcut keys and document-number logic of Frm_apadd. CalcTax sums
' the grid's Amount column and takes out rows whose Vatcalc is "N". It then splits the rest into
' base and tax by the tax type in ComboTaxtype, and fills the total and "new" fields. BtnRundoc
' builds the next document number from the Docno row for the current branch. The seek dialog and
' leaving TxtDocno both load a record through ShowApadd, and the seek dialog passes its choice
' back in the shared myFormParameterStrA.
Partial Public Class Frm_apadd
    Inherits System.Windows.Forms.Form

    Private Sub CalcTax()
        Try
            ' An empty grid exits at once, so the totals keep their previous values.
            If GridView.RowCount = 0 Then
                Exit Sub
            End If
            ' mChkLoop stays False for the whole recalculation, and the Finally block sets it back
            ' to True even when an exception is caught.
            mChkLoop = False
            GridView.UpdateTotalSummary()
            TxtTotalamount.Value = CType(Amount.SummaryItem.SummaryValue, Decimal)
            Dim mFocusrow As Integer
            ' The loop below moves focus through every row, so the focused row is saved here and
            ' restored afterwards.
            mFocusrow = GridView.FocusedRowHandle

            Dim mItemnovats As Decimal = 0
            Dim mTaxtype As String
            GridView.MoveFirst()
            For i As Integer = 0 To GridView.RowCount - 1
                ' Rows with a blank Stcode are skipped, and only rows that have a stock code and
                ' Vatcalc "N" count toward the exempt sum.
                If Trim(CType(GridView.GetFocusedRowCellValue("Stcode"), String)).Length > 0 Then
                    If CType(GridView.GetFocusedRowCellValue("Vatcalc"), Object) = "N" Then
                        mItemnovats = mItemnovats + CType(GridView.GetFocusedRowCellValue("Amount"), Object)
                    End If
                End If
                GridView.MoveNext()
            Next
            GridView.FocusedRowHandle = mFocusrow
            '---------- ยกเว้นภาษี
            TxtTotalamount.Value = TxtTotalamount.Value - mItemnovats
            TxtTotalnovat.Value = mItemnovats

            ' Only the first character of the combo text is used, as "1", "2" or "3". Any other
            ' value runs none of the three branches and leaves the previous totals in place.
            mTaxtype = Mid(ComboTaxtype.Text, 1, 1)
            ' With type 1 the amount includes VAT. For example, amount 107 at rate 7 gives tax
            ' 107*7/107 = 7.00 and trade 100.00.
            If mTaxtype = "1" Then
                TxtTotalall.Value = Math.Round(TxtTotalamount.Value, 2, System.MidpointRounding.AwayFromZero)
                TxtTotaltax.Value = Math.Round((TxtTotalall.Value * TxtTaxrate.Value) / (100 + TxtTaxrate.Value), 2, System.MidpointRounding.AwayFromZero)
                ' ConV2Unit rounds the trade value to two places by formatting it and parsing it
                ' back.
                TxtTotaltrade.Value = Math.Round(ConV2Unit(TxtTotalall.Value - TxtTotaltax.Value), 2, System.MidpointRounding.AwayFromZero)
            End If
            ' With type 2 the amount excludes VAT. For example, amount 100 at rate 7 gives tax
            ' 7.00 and total 107.00.
            If mTaxtype = "2" Then
                TxtTotaltrade.Value = Math.Round(TxtTotalamount.Value, 2, System.MidpointRounding.AwayFromZero)
                TxtTotaltax.Value = Math.Round((TxtTotaltrade.Value * TxtTaxrate.Value) / (100), 2, System.MidpointRounding.AwayFromZero)
                TxtTotalall.Value = Math.Round(TxtTotaltrade.Value + TxtTotaltax.Value, 2, System.MidpointRounding.AwayFromZero)
            End If
            ' With type 3 no tax is charged, so the total and the trade value both equal the
            ' amount.
            If mTaxtype = "3" Then
                TxtTotalall.Value = Math.Round(TxtTotalamount.Value, 2, System.MidpointRounding.AwayFromZero)
                TxtTotaltax.Value = 0
                TxtTotaltrade.Value = Math.Round(TxtTotalamount.Value, 2, System.MidpointRounding.AwayFromZero)
            End If
            ' Tax and trade are read back from the controls' Text and rounded again to two places.
            TxtTotaltax.Value = Math.Round(CType(TxtTotaltax.Text, Decimal), 2, System.MidpointRounding.AwayFromZero)
            TxtTotaltrade.Value = Math.Round(CType(TxtTotaltrade.Text, Decimal), 2, System.MidpointRounding.AwayFromZero)

            TxtNewdiff.Value = Math.Round(TxtTotaltrade.Value, 2, System.MidpointRounding.AwayFromZero)
            ' The new running money is the old money plus this document's trade value.
            TxtNewmoney.Value = Math.Round(TxtOldmoney.Value + TxtNewdiff.Value, 2, System.MidpointRounding.AwayFromZero)

            ' Tax on the new difference is zero for type 3 and difference*rate/100 otherwise.
            If mTaxtype = "3" Then
                TxtNewtax.Value = 0
            Else
                TxtNewtax.Value = Math.Round((TxtNewdiff.Value * TxtTaxrate.Value) / (100), 2, System.MidpointRounding.AwayFromZero)
            End If

            TxtNewtax.Value = Math.Round(TxtTotaltax.Value, 2, System.MidpointRounding.AwayFromZero)


            ' The exempt amount taken out above is added back here. For example, a grid of 150
            ' with 50 exempt under type 2 at 7% gives 100 + 7 + 50 = 157.
            TxtNewall.Value = Math.Round(TxtNewdiff.Value + TxtNewtax.Value + TxtTotalnovat.Value, 2, System.MidpointRounding.AwayFromZero)

        Catch ex As Exception
            ' Errors are shown to the user and not rethrown.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            mChkLoop = True
        End Try
    End Sub
    ''' <summary>
    ''' Formats the value with digit grouping and at most two decimals, then parses the text back to
    ''' Decimal. If the parse fails it returns 0.0.
    ''' </summary>
    Public Function ConV2Unit(ByVal mNumbercon As Decimal) As Object
        Try
            Dim mNumberout As Decimal = 0
            mNumberout = CType(Format(mNumbercon, "#,###,###,###.##"), Decimal)
            Return mNumberout
        Catch
            Return 0.0
        End Try
    End Function
    Private Sub GridView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.GotFocus
        ' While the grid has focus, KeyPreview is off so the form does not see keys before the
        ' grid; GridView_KeyDown handles the shortcuts instead.
        KeyPreview = False
    End Sub
    Private Sub GridView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.LostFocus
        KeyPreview = True
    End Sub
    Private Sub GridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView.KeyDown
        If e.KeyCode = Keys.Down Then
            ' SendWait sends Tab and then Shift+Tab, leaving the cell and returning to it, and
            ' blocks until both keys are processed.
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
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim Frm As New Frm_language
                ' With "ORG" the dialog opens at the stored screen coordinates, with "FHD" it is
                ' centred, and otherwise it keeps the default position.
                If myFormSize = "ORG" Then
                    Frm.Location = New Point(myScreenX, myScreenY)
                End If
                If myFormSize = "FHD" Then
                    Frm.StartPosition = FormStartPosition.CenterScreen
                End If
                Frm.ShowDialog()
                Frm.Dispose()
            End If

        End If
    End Sub
    Private Sub BtnRundoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRundoc.Click
        ' The caption switches to Add mode and mChkrundoc is set to "Y" before the number is
        ' generated.
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Rundoc()
    End Sub
    Private Sub Rundoc()

        If myRunDoc = "N" Then
            Exit Sub
        End If

        ' A myDatabasetype of 0 uses OleDb, 1 uses SqlClient and 2 uses MySQL. Any other value
        ' leaves myConn and myCmd as they were.
        Select Case myDatabasetype
            Case 0
                myConn = New System.Data.OleDb.OleDbConnection
                myCmd = New System.Data.OleDb.OleDbCommand
            Case 1
                myConn = New System.Data.SqlClient.SqlConnection
                myCmd = New System.Data.SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mSqlStr As String = ""

        Try
            With myConn
                ' An open connection is closed first so the current myStrConn is applied before
                ' reopening.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb binds "?" placeholders by position, so the parameter name "@BranchNo" only
            ' matters for the named providers.
            mSqlStr = "Select * From Docno" & _
                      " Where BranchNo = " & If(myDatabasetype = 0, "?", "@BranchNo")

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlStr
                .Connection = myConn
                Dim mParam As IDbDataParameter = CType(myCmd, IDbCommand).CreateParameter()
                mParam.ParameterName = "@BranchNo"
                ' A Nothing branch number is sent as an empty string.
                mParam.Value = If(myBranchNo, "")
                .Parameters.Add(mParam)

                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read.
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                If myWorkBranch = "Y" Then
                    ' The number is built as prefix, branch, "-", then RunDigit(run+1). For
                    ' example, prefix "AP", branch "01" and run 41 give "AP01-" & RunDigit(42).
                    ' Without branch mode the branch and dash are left out.
                    TxtDocno.Text = Trim(CType(mySqldr.Item("Apadddocref"), String)) & Trim(myBranchNo) & "-" & _
                                                                   RunDigit(CType(mySqldr.Item("Apadddocrun") + 1, Integer))

                Else
                    TxtDocno.Text = Trim(CType(mySqldr.Item("Apadddocref"), String)) & _
                                                                  RunDigit(CType(mySqldr.Item("Apadddocrun") + 1, Integer))

                End If

            End If

            ' The number is only proposed in TxtDocno; the stored run counter is not changed here.
            mySqldr.Close()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim Frm As New Frm_seekapadd

        If myFormSize = "ORG" Then
            Frm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            Frm.StartPosition = FormStartPosition.CenterScreen
        End If
        Frm.ShowDialog(Me)
        Frm.Dispose()
        ' The record loads only when the dialog left a non-blank value in myFormParameterStrA.
        If Trim(myFormParameterStrA).Length > 0 Then
            Call ShowApadd(myFormParameterStrA)
        End If

    End Sub

    Private Sub TxtDocno_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        ' Leaving the box with any text loads that document number, including one just filled in
        ' by Rundoc.
        If TxtDocno.Text.Length > 0 Then
            ShowApadd(TxtDocno.Text)
        End If
    End Sub

End Class
