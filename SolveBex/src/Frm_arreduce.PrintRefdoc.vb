' Builds the document's report from View_arreduce and either shows it for printing or opens it in
' the report designer. Afterwards it writes an access-log entry inside a transaction. PrintData
' opens the shared connection for the configured database type and fills a dataset filtered by the
' document number. It then loads and compiles the template, sets company and user variables, and
' logs the action. The remaining handlers recalculate tax when the tax type changes and load a
' sale document, typed in or chosen in a search dialog, through ShowSale.
Imports System.Data.SqlClient
Partial Public Class Frm_arreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' "P" shows the report; any other value opens the designer. Each mode exits silently when its
    ''' permission flag, mCanprint or mCandesign, is "N".
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then Exit Sub
        Else
            If mCandesign = "N" Then Exit Sub
        End If

        ' 0 is OleDb, 1 is SQL Server and 2 is MySQL; any other value leaves myConn as it was.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Dim Rptitem As New Stimulsoft.Report.StiReport

        Dim mRptfilename As String
        ' Index 2 picks the temp template; every other index, including -1 with nothing selected,
        ' picks the tax template.
        If ComboTaxtype.SelectedIndex <> 2 Then
            mRptfilename = myReportPath & "\Rep_arreducetax.mrt"
        Else
            mRptfilename = myReportPath & "\Rep_arreducetemp.mrt"
        End If

        Dim sCommand As String = ""
        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                ' Closing first lets the shared connection be reopened even if earlier code left
                ' it open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            sCommand = "Select * From View_arreduce Where Docno=@Docno  "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    ' OleDb takes positional ? markers, so the named placeholder is swapped out;
                    ' the single parameter added below still binds by position.
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(Replace(sCommand, "@Docno", "?"), myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(sCommand, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(sCommand, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)

            Dim myDataset As New DataSet
            myAdapter.Fill(myDataset, "View_arreduce")
            ' Only print mode stops on an empty result; design mode goes on with an empty dataset
            ' so the template can still be edited.
            If mChkprintdata = "P" Then
                If myDataset.Tables("View_arreduce").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            Rptitem.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            Rptitem.Load(mRptfilename)
            ' The variables below are assigned through the report indexer after Compile.
            Rptitem.Compile()
            Rptitem("Companyname") = myCompanyName
            Rptitem("Companybranchcode") = myCompanyBranchcode
            Rptitem("Companyaddr1") = myCompanyAddr1
            Rptitem("Companyaddr2") = myCompanyAddr2
            Rptitem("Companytel") = myCompanyTel
            Rptitem("Companysname") = myCompanySName
            Rptitem("Companyfax") = myCompanyFax
            Rptitem("Companymail") = myCompanyMail
            Rptitem("Companyreg") = myCompanyReg
            Rptitem("Companytax") = myCompanyTax
            Rptitem("Companyweb") = myCompanyWeb
            Rptitem("Printname") = myUserName
            ' The amount in words comes from TxtNewall only for TH; otherwise the variable gets an
            ' empty string.
            If myLanguage = "TH" Then
                Rptitem("Thaibaht") = ThaiBaht(TxtNewall.Value)
            Else
                Rptitem("Thaibaht") = ""
            End If

            Rptitem.RegData(myDataset)
            If mChkprintdata = "P" Then
                Rptitem.Show()
            Else
                Rptitem.Design()
            End If

            ' The log is written only after Show or Design returns, with action code "P" for print
            ' and "S" for design. Each entry runs in a ReadCommitted transaction committed right
            ' away; if the log call throws, no commit happens and Catch reports it.
            Select Case myDatabasetype
                Case 0
                    myCmd = New OleDb.OleDbCommand
                    Dim trn As OleDb.OleDbTransaction
                    ' Start a local transaction
                    trn = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, trn)
                    Else
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, trn)
                    End If
                    trn.Commit()
                Case 1
                    myCmd = New SqlClient.SqlCommand
                    Dim trn As SqlClient.SqlTransaction
                    trn = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, trn)
                    Else
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, trn)
                    End If
                    trn.Commit()
                Case 2
                    myCmd = New MySql.Data.MySqlClient.MySqlCommand
                    Dim trn As MySql.Data.MySqlClient.MySqlTransaction
                    trn = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, trn)
                    Else
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, trn)
                    End If
                    trn.Commit()
            End Select

            myConn.Close()
        Catch ex As Exception
            ' Any failure in connecting, filling, loading the template or logging ends here, shown
            ' after mErrorMsg.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            ' Runs on every path, including the early exit for a missing document.
            myConn.Close()
        End Try
    End Sub
    Private Sub ComboTaxtype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboTaxtype.SelectedIndexChanged
        ' Tax is recalculated on every change of tax type.
        CalcTax()
    End Sub

    Private Sub TxtRefdoc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSaledoc.Leave
        ' Text that is empty or only spaces is ignored; otherwise the untrimmed text goes to
        ' ShowSale.
        If Trim(TxtSaledoc.Text).Length > 0 Then
            ShowSale(TxtSaledoc.Text)
        End If
    End Sub
  
    Private Sub BtnSeekRefdoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekSaledoc.Click
        Dim frm As New Frm_seeksale
        ' "ORG" places the dialog at the stored screen coordinates and "FHD" centres it; other
        ' values keep its default position.
        If myFormSize = "ORG" Then
            frm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            frm.StartPosition = FormStartPosition.CenterScreen
        End If
        frm.ShowDialog(Me)
        frm.Dispose()
        ' After the dialog closes, the shared myFormParameterStrA is read; if it is blank, no sale
        ' is loaded.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowSale(myFormParameterStrA)
        End If
    End Sub

End Class
