' Builds and shows a Stimulsoft report for the current document, and also wires up the tax-type
' and sale-document controls. PrintData opens a connection for the configured database type and
' loads View_aradd rows for TxtDocno. It then fills report variables from the shared company
' settings and either previews or designs the report. The other handlers recalculate tax or load a
' sale chosen by typing or by a search dialog.
Imports Stimulsoft.Report
Partial Public Class Frm_aradd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passing "P" previews the report, and any other value opens the designer. Each mode is
    ''' skipped when its permission flag is "N".
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If
        ' A myDatabasetype other than 0, 1 or 2 creates no new connection, so the existing myConn
        ' object is reused.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select
        Dim mRep As New StiReport()
        Dim mRepname As String
        ' Tax type index 2 selects the temp template, and every other index selects the tax
        ' template.
        If ComboTaxtype.SelectedIndex <> 2 Then
            mRepname = myReportPath & "\Rep_araddtax.mrt"
        Else
            mRepname = myReportPath & "\Rep_araddtemp.mrt"
        End If
        Dim mysql As String = ""
        Dim da As DataSet
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' The connection is closed first because its ConnectionString cannot be replaced
                ' while it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mysql = "Select * From View_aradd Where Docno=@Docno"

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    ' OleDb binds placeholders by position, so "@Docno" becomes "?". The parameter
                    ' added below still binds, because it is the only one.
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mysql.Replace("@Docno", "?"), myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mysql, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mysql, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            da = New DataSet()
            myAdapter.Fill(da, "View_aradd")

            ' The empty-result warning applies only to preview, so the designer opens even when no
            ' rows match.
            If mChkprintdata = "P" Then
                If da.Tables("View_aradd").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If
            mRep.ScriptLanguage = StiReportLanguageType.VB
            mRep.Load(mRepname)
            ' The report is compiled before the variables below are assigned.
            mRep.Compile()
            mRep("Companyname") = myCompanyName
            mRep("Companybranchcode") = myCompanyBranchcode
            mRep("Companyaddr1") = myCompanyAddr1
            mRep("Companyaddr2") = myCompanyAddr2
            mRep("Companytel") = myCompanyTel
            mRep("Companysname") = myCompanySName
            mRep("Companyfax") = myCompanyFax
            mRep("Companymail") = myCompanyMail
            mRep("Companyreg") = myCompanyReg
            mRep("Companytax") = myCompanyTax
            mRep("Companyweb") = myCompanyWeb
            mRep("Printname") = myUserName
            ' Amount-in-words text is filled only for the TH language. Otherwise it is blank, so
            ' that field prints empty.
            If myLanguage = "TH" Then
                mRep("Thaibaht") = ThaiBaht(TxtNewall.Value)
            Else
                mRep("Thaibaht") = ""
            End If
            mRep.RegData(da)
            If mChkprintdata = "P" Then
                mRep.Show()
            Else
                mRep.Design()
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' This runs even after an error, so the cursor is always restored and the connection
            ' closed.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
    Private Sub ComboTaxtype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboTaxtype.SelectedIndexChanged
        CalcTax()
    End Sub
    ''' <summary>
    ''' This handles TxtSaledoc.Leave, and a blank or whitespace-only entry loads nothing.
    ''' </summary>
    Private Sub TxtRefdoc_Leave(sender As Object, e As EventArgs) Handles TxtSaledoc.Leave
        If Trim(TxtSaledoc.Text).Length > 0 Then
            ShowSale(TxtSaledoc.Text)
        End If
    End Sub
    Private Sub BtnSeekRefdoc_Click(sender As Object, e As EventArgs) Handles BtnSeekSaledoc.Click
        Dim frm As New Frm_seeksale
        ' "ORG" places the dialog at the shared screen coordinates, "FHD" centres it, and any
        ' other value keeps its default position.
        If myFormSize = "ORG" Then
            frm.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            frm.StartPosition = FormStartPosition.CenterScreen
        End If
        frm.ShowDialog(Me)
        frm.Dispose()
        ' The dialog's choice is read from myFormParameterStrA, and a blank value skips loading.
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowSale(myFormParameterStrA)
        End If
    End Sub
End Class
