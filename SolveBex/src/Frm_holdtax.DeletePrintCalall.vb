' Deletes a HoldTax document, prints or designs its report, and keeps thirteen money, rate and tax
' rows and their grand totals in step. DeleteData and PrintData both choose OleDb, SqlClient or
' MySql from myDatabasetype and reuse the shared myConn, myCmd and myAdapter fields, so each
' closes and reopens the connection before use. OleDb gets the positional "?" placeholder and the
' other providers get "@Docno". Each row's Leave handler recomputes that row's tax as money times
' rate over 100, rounded to two places, then calls Calall to refresh both grand totals. The delete
' commits only after DeleteitemFHD returns.
Imports System.Data
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Partial Public Class Frm_holdtax
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks the delete permission, asks for confirmation, checks that the document exists, and
    ''' then deletes it. All database work runs in one transaction, and any exception rolls that
    ''' transaction back.
    ''' </summary>
    Private Sub DeleteData()
        Dim sql As String
        ' Runs before any connection object is created, so a user without delete rights causes no
        ' database work at all.
        If mCandelete = "N" Then Exit Sub
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        ' The question comes before the Try, so answering No skips the Finally block and leaves
        ' the caption and the connection as they were.
        If MessageBox.Show(mDeleteMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' myConn is a shared field, so it may still be open from earlier use; it is closed
                ' before the connection string is set again.
                If .State = ConnectionState.Open Then .close()
                .connectionstring = myStrConn
                .open()
            End With
            ' The same myTr is attached to both commands below, so the check and the delete see
            ' one consistent view under ReadCommitted.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            Dim mParam As String = "@Docno"
            ' OleDb binds parameters by position, not by name, so the "@Docno" name given to
            ' AddWithValue only matters for SqlClient and MySql.
            If myDatabasetype = 0 Then mParam = "?"
            sql = "Select * From HoldTax" & _
                  " Where Docno=" & mParam & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sql
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                mySqldr = .ExecuteReader
            End With
            ' HasRows tells whether the query returned any row, so a wrong document number
            ' produces the not-found warning instead of an empty delete.
            mySqldr.Read()
            If mySqldr.HasRows = False Then
                MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' The reader has to be closed before the same connection can run the delete command.
            mySqldr.Close()

            sql = "Delete From  HoldTax "
            ' No parameter is added here; the Docno parameter added for the select is still on
            ' myCmd and binds to this placeholder. That is why Parameters.Clear comes only after
            ' ExecuteNonQuery.
            sql = sql & "Where Docno=" & mParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
                .Parameters.Clear()
            End With
            ' Runs inside the same Try before Commit, so an exception here rolls back the HoldTax
            ' delete as well.
            DeleteitemFHD()
            myTr.Commit()
            ' Clears the form only after a successful commit, so a failed delete leaves the
            ' entered data visible.
            ClearText()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Rollback is wrapped in its own Try so that a failing rollback does not escape the
            ' handler. This matters, for example, when the error happened before BeginTransaction
            ' ran.
            Try
                myTr.Rollback()
            Catch ex2 As Exception
            End Try
        Finally
            ' Runs on success, on failure and on the not-found exit, so the form always returns to
            ' Add mode once the Try has been entered.
            Text = SetMode(mFormtext, "Add")
            Cursor.Current = Cursors.Default
            myConn.close()
        End Try
    End Sub
    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
    ''' <summary>
    ''' Loads the HoldTax row for the current document number into a DataSet, passes company details
    ''' and the amount in words to the report, and then previews it or opens it in the designer.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        ' Each mode has its own permission flag, so a user may be allowed to print but not to
        ' design, or the other way round.
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim myReport As New Stimulsoft.Report.StiReport
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .close()
                .connectionstring = myStrConn
                .open()
            End With
            Dim mReportName As String
            Dim mParam As String = "@Docno"
            If myDatabasetype = 0 Then mParam = "?"
            Dim mSql As String = "Select *" & _
                             " From HoldTax  Where Docno=" & mParam & _
                             " Order By Docno "
            ' The adapter type has to match the connection type chosen above, so both Select Case
            ' blocks must stay in step when a provider is added.
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mSql, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mSql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mSql, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            Dim myDataset As New DataSet
            ' The table name given here is the name the data carries into RegData below.
            myAdapter.Fill(myDataset, "HoldTax")
            ' An empty result shows a warning and exits; the Finally block still resets the cursor
            ' and closes the connection.
            If myDataset.Tables("HoldTax").Rows.Count = 0 Then
                Cursor.Current = Cursors.Default
                MessageBox.Show(mNotFoundMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                myConn.close()
                Exit Sub
            End If
            mReportName = myReportPath & "\Rep_holdtax.mrt"
            myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            myReport.Load(mReportName)
            ' Variables are assigned after Compile through the report indexer, so they set values
            ' on the compiled report and not only on its definition.
            myReport.Compile()
            myReport("CompanyName") = myCompanyName
            myReport("CompanyAddr1") = myCompanyAddr1
            myReport("CompanyAddr2") = myCompanyAddr2
            myReport("CompanyTax") = myCompanyTax
            myReport("CompanyReg") = myCompanyReg
            myReport("CompanyTel") = myCompanyTel
            myReport("BranchNo") = myBranchNo
            ' Uses the grand tax total, so the printed wording only matches the totals if Calall
            ' has run since the last edit.
            myReport("Thaibaht") = ThaiBaht(TxtTotaltax.Value)
            myReport.RegData(myDataset)
            ' Any value other than "P" reaches this point only after passing the design-permission
            ' check, so it opens the designer.
            If mChkprintdata = "P" Then
                myReport.Show()
            Else
                myReport.Design()
            End If
            myConn.close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.close()
        End Try
    End Sub
    ''' <summary>
    ''' Adds the thirteen row amounts into TxtTotalmoney and the thirteen row taxes into
    ''' TxtTotaltax, rounding each sum to two places with halves rounded away from zero. For
    ''' example, a sum of 10.125 becomes 10.13, whereas the default banker's rounding would give
    ''' 10.12.
    ''' </summary>
    Private Sub Calall()
        TxtTotalmoney.Value = 0
        TxtTotaltax.Value = 0

        TxtTotalmoney.Value = Math.Round(TxtMoney1.Value + TxtMoney2.Value + TxtMoney3.Value + TxtMoney4.Value + TxtMoney5.Value + TxtMoney6.Value + TxtMoney7.Value + TxtMoney8.Value + TxtMoney9.Value + TxtMoney10.Value + TxtMoney11.Value + TxtMoney12.Value + _
                                     TxtMoney13.Value, 2, MidpointRounding.AwayFromZero)

        ' Sums the row tax fields as they currently stand, including any value typed by hand,
        ' rather than recomputing them from money and rate.
        TxtTotaltax.Value = Math.Round(TxtTotal1.Value + TxtTotal2.Value + TxtTotal3.Value + TxtTotal4.Value + TxtTotal5.Value + TxtTotal6.Value + TxtTotal7.Value + TxtTotal8.Value + TxtTotal9.Value + TxtTotal10.Value + TxtTotal11.Value + _
                                  TxtTotal12.Value + TxtTotal13.Value, 2, MidpointRounding.AwayFromZero)
    End Sub
    ''' <summary>
    ''' Row tax is money times rate divided by 100. For example, 333.50 at 1.5 gives 5.0025, which
    ''' rounds to 5.00.
    ''' </summary>
    Private Sub TxtMoney1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoney1.Leave
        TxtTotal1.Value = Math.Round(((TxtMoney1.Value * TxtRate1.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    ''' <summary>
    ''' Uses the same formula when leaving the rate field, so changing either the money or the rate
    ''' updates the row.
    ''' </summary>
    Private Sub TxtRate1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRate1.Leave
        TxtTotal1.Value = Math.Round(((TxtMoney1.Value * TxtRate1.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    ''' <summary>
    ''' Leaving the tax field only re-sums, so a hand-typed tax is kept until the row's money or
    ''' rate field is left again.
    ''' </summary>
    Private Sub TxtTotal1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotal1.Leave
        Calall()
    End Sub

    Private Sub TxtMoney2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoney2.Leave
        TxtTotal2.Value = Math.Round(((TxtMoney2.Value * TxtRate2.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    Private Sub TxtRate2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRate2.Leave
        TxtTotal2.Value = Math.Round(((TxtMoney2.Value * TxtRate2.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub
    Private Sub TxtTotal2_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtTotal2.EditValueChanged
        Calall()
    End Sub
    ''' <summary>
    ''' Rows 3 to 13 follow row 1's pattern: money and rate recompute the row tax, and the tax field
    ''' only re-sums.
    ''' </summary>
    Private Sub TxtMoney3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoney3.Leave
        TxtTotal3.Value = Math.Round(((TxtMoney3.Value * TxtRate3.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    Private Sub TxtRate3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRate3.Leave
        TxtTotal3.Value = Math.Round(((TxtMoney3.Value * TxtRate3.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    Private Sub TxtTotal3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotal3.Leave
        Calall()
    End Sub

    Private Sub TxtMoney4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoney4.Leave
        TxtTotal4.Value = Math.Round(((TxtMoney4.Value * TxtRate4.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    Private Sub TxtRate4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRate4.Leave
        TxtTotal4.Value = Math.Round(((TxtMoney4.Value * TxtRate4.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    Private Sub TxtTotal4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotal4.Leave
        Calall()
    End Sub

    Private Sub TxtMoney5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoney5.Leave
        TxtTotal5.Value = Math.Round(((TxtMoney5.Value * TxtRate5.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    Private Sub TxtRate5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRate5.Leave
        TxtTotal5.Value = Math.Round(((TxtMoney5.Value * TxtRate5.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    Private Sub TxtTotal5_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotal5.Leave
        Calall()
    End Sub

    Private Sub TxtMoney6_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoney6.Leave
        TxtTotal6.Value = Math.Round(((TxtMoney6.Value * TxtRate6.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    Private Sub TxtRate6_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRate6.Leave
        TxtTotal6.Value = Math.Round(((TxtMoney6.Value * TxtRate6.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    Private Sub TxtTotal6_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotal6.Leave
        Calall()
    End Sub

    Private Sub TxtMoney7_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoney7.Leave
        TxtTotal7.Value = Math.Round(((TxtMoney7.Value * TxtRate7.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    Private Sub TxtRate7_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRate7.Leave
        TxtTotal7.Value = Math.Round(((TxtMoney7.Value * TxtRate7.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    Private Sub TxtTotal7_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotal7.Leave
        Calall()
    End Sub

    Private Sub TxtMoney8_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoney8.Leave
        TxtTotal8.Value = Math.Round(((TxtMoney8.Value * TxtRate8.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    Private Sub TxtRate8_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRate8.Leave
        TxtTotal8.Value = Math.Round(((TxtMoney8.Value * TxtRate8.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    Private Sub TxtTotal8_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotal8.Leave
        Calall()
    End Sub

    Private Sub TxtMoney9_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoney9.Leave
        TxtTotal9.Value = Math.Round(((TxtMoney9.Value * TxtRate9.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    Private Sub TxtRate9_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRate9.Leave
        TxtTotal9.Value = Math.Round(((TxtMoney9.Value * TxtRate9.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    Private Sub TxtTotal9_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotal9.Leave
        Calall()
    End Sub

    Private Sub TxtMoney10_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoney10.Leave
        TxtTotal10.Value = Math.Round(((TxtMoney10.Value * TxtRate10.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    Private Sub TxtRate10_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRate10.Leave
        TxtTotal10.Value = Math.Round(((TxtMoney10.Value * TxtRate10.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    Private Sub TxtTotal10_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotal10.Leave
        Calall()
    End Sub

    Private Sub TxtMoney11_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoney11.Leave
        TxtTotal11.Value = Math.Round(((TxtMoney11.Value * TxtRate11.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    Private Sub TxtRate11_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRate11.Leave
        TxtTotal11.Value = Math.Round(((TxtMoney11.Value * TxtRate11.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    Private Sub TxtTotal11_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotal11.Leave
        Calall()
    End Sub

    Private Sub TxtMoney12_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoney12.Leave
        TxtTotal12.Value = Math.Round(((TxtMoney12.Value * TxtRate12.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    Private Sub TxtRate12_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRate12.Leave
        TxtTotal12.Value = Math.Round(((TxtMoney12.Value * TxtRate12.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    Private Sub TxtTotal12_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotal12.Leave
        Calall()
    End Sub

    ''' <summary>
    ''' Row 13 is the last row included in both sums in Calall; adding a row means extending those
    ''' two expressions as well.
    ''' </summary>
    Private Sub TxtMoney13_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtMoney13.Leave
        TxtTotal13.Value = Math.Round(((TxtMoney13.Value * TxtRate13.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    Private Sub TxtRate13_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtRate13.Leave
        TxtTotal13.Value = Math.Round(((TxtMoney13.Value * TxtRate13.Value) / 100), 2, MidpointRounding.AwayFromZero)
        Calall()
    End Sub

    Private Sub TxtTotal13_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTotal13.Leave
        Calall()
    End Sub
    ''' <summary>
    ''' Sets mChkrundoc to "Y", switches the caption to Add mode and calls Rundoc. It then puts
    ''' focus on the document number so the result can be checked or edited.
    ''' </summary>
    Private Sub BtnAutorun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAutorun.Click
        mChkrundoc = "Y"
        Text = SetMode(mFormtext, "Add")
        Rundoc()
        TxtDocno.Focus()
    End Sub
End Class
