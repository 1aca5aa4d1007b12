' Handles serial-number recalculation, report printing and the grid's picker dialogs for the
' document whose number is in TxtDocno. Every query is built with SqlParamName, so the same text
' can hold OleDb's positional ? markers or the named @ markers used for SQL Server and MySQL.
' Values are then bound through AddSqlParam in the order their markers appear. RecalcStcardSN runs
' on the shared myCmd and myConn inside a transaction supplied by its caller. PrintData opens its
' own connection, fills a DataSet for the report, shows or designs it, then logs the action in a
' short transaction of its own. The grid button handlers open modal dialogs and copy their
' results, read from the shared myFormParameterStr fields, into the focused row.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors

Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient

Imports MySql.Data.MySqlClient

Imports Stimulsoft.Report
Imports Stimulsoft.Report.Export
Imports Stimulsoft.Report.Dialogs
Imports System.Drawing

Partial Public Class Frm_apreduce
    Inherits System.Windows.Forms.Form

    'Message

    Private Function SqlParamName(ByVal mName As String) As String
        ' Database type 0 is the OleDb case, which uses unnamed ? markers, so the name is dropped
        ' and only the marker's position matters.
        If myDatabasetype = 0 Then Return "?"
        Return "@" & mName
    End Function

    ''' <summary>
    ''' Late-bound on Object so one routine serves all three providers' commands. The name is always
    ''' prefixed with @; under OleDb the values bind by the order they are added, so callers must
    ''' add them in the same order as the markers in the SQL.
    ''' </summary>
    Private Sub AddSqlParam(ByVal myCommand As Object, ByVal mName As String, ByVal mValue As Object)
        Dim myParam As Object = myCommand.CreateParameter()
        myParam.ParameterName = "@" & mName
        myParam.Value = mValue
        myCommand.Parameters.Add(myParam)
    End Sub

    ''' <summary>
    ''' Marks the stock-card rows of this document's serial-numbered lines with SNstatus 'Y'. It
    ''' runs on the caller's open connection and transaction, so it neither opens nor commits
    ''' anything itself.
    ''' </summary>
    Private Sub RecalcStcardSN(ByVal myTr As Object)
        Dim X As Integer
        Dim I As Integer
        Dim Arr_Str_01() As String
        Dim Arr_Str_02() As String
        Dim Arr_Str_03() As String
        Dim Arr_Str_04() As String

        Dim mSql As String
        Dim mG As Integer

        mSql = "" : mG = 0 : X = 0
        ' This first pass only counts the view's rows for the document so the buffer arrays can be
        ' sized before the rows are read.
        mSql = "Select Count(Stcode) As CountSt From View_apreduceSN "
        mSql = mSql & "Where Docno=" & SqlParamName("Docno") & " "

        myCmd.Parameters.Clear()
        AddSqlParam(myCmd, "Docno", TxtDocno.Text)
        myCmd.CommandType = CommandType.Text
        myCmd.CommandText = mSql
        myCmd.Connection = myConn
        myCmd.Transaction = myTr
        mySqldr = myCmd.ExecuteReader
        ' A count query returns one row. A NULL count leaves X at 0.
        mySqldr.Read()
        If mySqldr.HasRows = True Then
            If Not IsDBNull(mySqldr.Item("CountSt")) Then
                X = mySqldr.Item("CountSt")
            End If
        End If
        mySqldr.Close()
        ' With no rows there is nothing to update, so the second query is skipped entirely.
        If X = 0 Then
            Exit Sub
        End If
        ' ReDim with bound X gives X+1 slots. For example, a count of 3 gives indexes 0 to 3, of
        ' which the loop fills 0 to 2.
        ReDim Arr_Str_01(X) : ReDim Arr_Str_02(X) : ReDim Arr_Str_03(X) : ReDim Arr_Str_04(X)

        mSql = "Select * From View_apreduceSN "
        mSql = mSql & " Where Docno=" & SqlParamName("Docno") & " "
        myCmd.Parameters.Clear()
        AddSqlParam(myCmd, "Docno", TxtDocno.Text)
        myCmd.CommandType = CommandType.Text
        myCmd.CommandText = mSql
        myCmd.Connection = myConn
        myCmd.Transaction = myTr
        mySqldr = myCmd.ExecuteReader
        ' All rows are buffered and the reader is closed before any update runs, so no reader is
        ' still open on the connection while myCmd executes the updates.
        Do While mySqldr.Read
            Arr_Str_01(mG) = mySqldr.Item("Stcode")
            Arr_Str_02(mG) = mySqldr.Item("SNtype")
            Arr_Str_03(mG) = mySqldr.Item("SN")
            Arr_Str_04(mG) = mySqldr.Item("Stcarditem")
            mG = mG + 1
        Loop
        mySqldr.Close()

        For I = 0 To mG - 1
            ' Only lines whose SNtype is "Y" are updated. The view's SN column is matched against
            ' Stcard's Inseries, and Stcarditem is converted with CDec, so it must hold a numeric
            ' string.
            If Arr_Str_02(I) = "Y" Then
                mSql = "Update Stcard Set SNstatus='Y' Where Stcode=" & SqlParamName("Stcode") & " "
                mSql = mSql & " And Inseries=" & SqlParamName("Inseries") & " And "
                mSql = mSql & "Stcarditem=" & SqlParamName("Stcarditem") & " "
                myCmd.Parameters.Clear()
                ' These three parameters are added in the same order as their markers in the SQL
                ' above, which the OleDb positional binding depends on.
                AddSqlParam(myCmd, "Stcode", Arr_Str_01(I))
                AddSqlParam(myCmd, "Inseries", Arr_Str_03(I))
                AddSqlParam(myCmd, "Stcarditem", CDec(Arr_Str_04(I)))
                myCmd.CommandType = CommandType.Text
                myCmd.CommandText = mSql
                myCmd.Connection = myConn
                myCmd.Transaction = myTr
                myCmd.ExecuteNonQuery()
            End If
        Next I
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData("P")
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        PrintData("D")
    End Sub
    ''' <summary>
    ''' Takes "P" to preview the report or "D" to open the report designer. The matching permission
    ''' flag set to "N" stops it before anything is opened.
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim ds As DataSet
        Dim mReportName As String
        Dim report As StiReport
        Dim davDocument As String
        Dim myTr As OleDb.OleDbTransaction
        Dim mySQLTr As SqlClient.SqlTransaction
        Dim myXMLTr As MySqlTransaction

        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If
        ' A fresh connection object of the configured provider replaces myConn on every call. Type
        ' 0 is OleDb, 1 is SqlClient and 2 is MySQL.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select


        report = New StiReport
        ' Tax type index 2 selects the Rep_apreducetemp template, and every other index selects
        ' Rep_apreducetax.
        If ComboTaxtype.SelectedIndex = 2 Then
            mReportName = myReportPath & "\Rep_apreducetemp.mrt"
        Else
            mReportName = myReportPath & "\Rep_apreducetax.mrt"
        End If

        davDocument = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn : .Open()
            End With

            davDocument = "Select * From View_apreduce Where Docno=" & SqlParamName("Docno") & "  "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(davDocument, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(davDocument, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(davDocument, myConn)
            End Select
            AddSqlParam(myAdapter.SelectCommand, "Docno", TxtDocno.Text)
            ds = New DataSet
            myAdapter.Fill(ds, "View_apreduce")
            ' The empty-result check applies only to printing. In design mode the designer opens
            ' even when the document has no rows.
            If mChkprintdata = "P" Then
                If ds.Tables("View_apreduce").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            report.ScriptLanguage = StiReportLanguageType.VB
            report.Load(mReportName)
            ' The report is compiled before the company, user and amount variables are assigned.
            report.Compile()
            report("Companyname") = myCompanyName
            report("Companybranchcode") = myCompanyBranchcode
            report("Companyaddr1") = myCompanyAddr1
            report("Companyaddr2") = myCompanyAddr2
            report("Companytel") = myCompanyTel
            report("Companysname") = myCompanySName
            report("Companyfax") = myCompanyFax
            report("Companymail") = myCompanyMail
            report("Companyreg") = myCompanyReg
            report("Companytax") = myCompanyTax
            report("Companyweb") = myCompanyWeb
            report("Printname") = myUserName
            If myLanguage = "TH" Then
                ' The amount-in-words variable is filled from TxtNewall only for the TH language
                ' setting, and is an empty string otherwise.
                report("Thaibaht") = ThaiBaht(TxtNewall.Value)
            Else
                report("Thaibaht") = ""
            End If

            report.RegData(ds)
            If mChkprintdata = "P" Then
                report.Show()
            Else
                report.Design()
            End If

            ' The action is logged only after the viewer or designer call returns. It is recorded
            ' as "P" for print or "S" for design, inside a ReadCommitted transaction that is
            ' committed immediately.
            Select Case myDatabasetype
                Case 0
                    myCmd = New OleDbCommand
                    myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTr)
                    Else
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTr)
                    End If
                    myTr.Commit()
                Case 1
                    myCmd = New SqlClient.SqlCommand
                    mySQLTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, mySQLTr)
                    Else
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, mySQLTr)
                    End If
                    mySQLTr.Commit()
                Case 2
                    myCmd = New MySqlCommand
                    myXMLTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myXMLTr)
                    Else
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myXMLTr)
                    End If
                    myXMLTr.Commit()
            End Select
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Finally
            Cursor.Current = Cursors.Default
            ' Finally resets the cursor and closes the connection on every path, including after
            ' an exception has been reported.
            myConn.Close()

        End Try

    End Sub

    ''' <summary>
    ''' The grid's serial button needs a document number. SNtype "Y" opens the serial dialog, "F"
    ''' opens the lot dialog, and any other value does nothing.
    ''' </summary>
    Private Sub RpSN_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpSN.ButtonClick
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
            Dim FindForm As New Frm_sntempapreduce

            If myFormSize = "ORG" Then FindForm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then FindForm.StartPosition = FormStartPosition.CenterScreen
            ' The dialog's TxtDocno receives the receive document (TxtRecvdoc), while this form's
            ' own number goes into TxtApreducedoc.
            FindForm.TxtDocno.Text = TxtRecvdoc.Text
            FindForm.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
            FindForm.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
            FindForm.TxtItem.Value = CStr(GridView.GetFocusedRowCellValue("Item"))
            FindForm.TxtApreducedoc.Text = TxtDocno.Text
            FindForm.ShowDialog(Me)
            ' The quantity is written back only when the dialog left a numeric value in
            ' myFormParameterStrA.
            If IsNumeric(myFormParameterStrA) Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CDec(myFormParameterStrA))
            End If
        ElseIf GridView.GetFocusedRowCellValue("SNtype") = "F" Then
            ShowApreducelot()
        End If
        Me.KeyPreview = False
    End Sub
    ''' <summary>
    ''' Opens the lot dialog for an "F" line and writes its results into the focused row's quantity,
    ''' cost, reduce amount and amount cells.
    ''' </summary>
    Private Sub ShowApreducelot()
        Dim mQuan As Decimal
        Dim mDocdate As String = TxtDays.DateTime.ToString("dd/MM/yyyy")
        If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
            Dim FindForm As New Frm_apreducelotnumber
            If myFormSize = "ORG" Then FindForm.Location = New Point(myScreenX, myScreenY)
            If myFormSize = "FHD" Then FindForm.StartPosition = FormStartPosition.CenterScreen
            FindForm.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
            FindForm.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
            FindForm.TxtStcode.ForeColor = Color.Red
            FindForm.TxtItem.Value = CStr(GridView.GetFocusedRowCellValue("Item"))
            FindForm.LbRecvdoc.Text = TxtRecvdoc.Text
            FindForm.LbRefdoc.Text = TxtDocno.Text
            FindForm.ShowDialog(Me)

            ' The lot picker returns quantity in A, amount in B, reduce money in C and the total
            ' cost before it in E. Nothing is written unless the quantity is above zero.
            If CDec(myFormParameterStrA) > 0 Then
                mQuan = 0
                ' Unit cost is the total cost divided by quantity, rounded to 2 places. For example,
                ' 100 / 3 gives 33.33.
                If CDec(myFormParameterStrA) > 0 Then mQuan = Math.Round(CDec(myFormParameterStrE) / CDec(myFormParameterStrA), 2)

                ' Quantity and the derived unit cost go in first, followed by the dialog's reduce
                ' amount and amount values.
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CDec(myFormParameterStrA))
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), mQuan)

                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), CDec(myFormParameterStrC))
                GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), CDec(myFormParameterStrB))

            End If
        End If
        Me.KeyPreview = False
    End Sub

    ''' <summary>
    ''' Opens the stock-count picker at a fixed screen position and disposes it once it closes. A
    ''' non-blank result is passed to ShowStcount and written to Stitem.
    ''' </summary>
    Private Sub RpUscount_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles RpUscount.ButtonClick
        Dim FindForm As New Frm_seekstcount
        FindForm.Location = New Point(159, 101)
        FindForm.TxtStcode.Text = GridView.GetFocusedRowCellValue("Stcode")
        FindForm.TxtStdes.Text = GridView.GetFocusedRowCellValue("Stdes")
        FindForm.ShowDialog(Me)
        FindForm.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowStcount(myFormParameterStrA)
            ' mChkLoop is False only while Stitem is written and is set back to True immediately
            ' afterwards.
            mChkLoop = False
            GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), myFormParameterStrA)
            mChkLoop = True
        End If
        Me.KeyPreview = False
    End Sub

End Class
