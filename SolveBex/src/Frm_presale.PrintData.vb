' Builds the presale document report, either showing it or opening it in the report designer, and
' handles customer-code entry for the form. PrintData opens the shared connection myConn for the
' provider chosen by myDatabasetype and fills a DataSet with the document's item rows. It reads
' the salesperson's name, then fills in brand data for each row through per-row lookups. It loads
' and compiles the template, passes company and user values, binds the DataSet, and finally writes
' a log entry in its own transaction. The shared myConn, myCmd and mySqldr are reused by each
' query in turn, so each reader is closed before the next command runs.
Imports MySql.Data.MySqlClient
Imports VB = Microsoft.VisualBasic

Partial Public Class Frm_presale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A value of "P" prints and is allowed only when mCanprint is not "N". Any other value opens
    ''' the designer and is allowed only when mCandesign is not "N".
    ''' </summary>
    Private Sub PrintData(ByVal mChkprintdata As String)
        Dim n As Integer
        Dim mCode2 As String
        Dim mSql As String
        Dim Dset As DataSet
        Dim ReportFile As String
        Dim Report As Stimulsoft.Report.StiReport
        Dim mPersonname As String
        Dim mParamname As String
        Dim TrAccess As OleDb.OleDbTransaction
        Dim TrSQLServer As SqlClient.SqlTransaction
        Dim TrMySQL As MySql.Data.MySqlClient.MySqlTransaction

        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If
        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If
        ' The connection type must match myDatabasetype, because every command and adapter built
        ' later is tied to that same provider.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
        End Select

        Report = New Stimulsoft.Report.StiReport
        ReportFile = myReportPath & "\Rep_presaletax.mrt"
        ' When the tax type text starts with "3", the temp template is used instead of the tax
        ' template.
        If Mid(ComboTaxtype.Text, 1, 1) = 3 Then
            ReportFile = myReportPath & "\Rep_presaletemp.mrt"
        End If


        mSql = ""
        mPersonname = ""
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The OleDb provider binds parameters by position using "?", so the "@Code" name added
            ' below matters only for SQL Server and MySQL.
            If myDatabasetype = 0 Then
                mParamname = "?"
            Else
                mParamname = "@Code"
            End If

            'get master
            mSql = "Select View_presale.*,Stcode As Brandcode,Stdes As Branddes From View_presale Where Docno=" & mParamname & " Order By Item"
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
            myAdapter.SelectCommand.Parameters.AddWithValue("@Code", TxtDocno.Text)

            Dset = New DataSet
            myAdapter.Fill(Dset, "View_presale")

            mSql = "Select * From  Personcode Where Personcode=" & mParamname & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Parameters.Clear()
                .Parameters.AddWithValue("@Code", TxtPersoncode.Text)
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            ' If no person row exists, Read returns no data, HasRows is false and mPersonname
            ' stays empty.
            mySqldr.Read()
            If mySqldr.HasRows Then
                mPersonname = mySqldr.Item("Persontitle") & " " & mySqldr.Item("Personname")
            End If
            mySqldr.Close()

            If mChkprintdata = "P" Then
                ' The empty-document check applies only when printing; design mode continues with
                ' an empty DataSet so the template can still be edited.
                If Dset.Tables("View_presale").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    myConn.Close()

                    ' Exit Sub inside Try still runs the Finally block, which resets the cursor.
                    Exit Sub
                End If
            End If


            ' Each item row is resolved in two steps: its Stcode gives a brand code from
            ' Stcodemain, and that code gives the description from Brandcode. For example, a row
            ' whose stock code maps to brand B with description D ends up with Brandcode B and
            ' Branddes D.
            For n = 0 To Dset.Tables("View_presale").Rows.Count - 1
                mSql = "Select * From  Stcodemain Where Stcode=" & mParamname & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Code", Dset.Tables("View_presale").Rows(n)("Stcode"))
                    .Connection = myConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                mCode2 = ""
                ' If the stock code is not in Stcodemain, the row gets an empty Brandcode and
                ' Branddes, replacing the values preset by the query aliases.
                If mySqldr.HasRows = True Then
                    mCode2 = mySqldr.Item("Brandcode")
                    mySqldr.Close()

                    mSql = "Select * From  Brandcode Where Brandcode=" & mParamname & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Code", mCode2)
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        Dset.Tables("View_presale").Rows(n)("Brandcode") = mySqldr.Item("Brandcode")
                        Dset.Tables("View_presale").Rows(n)("Branddes") = mySqldr.Item("Branddes")
                    Else
                        ' A brand code with no Brandcode row keeps the code but gets a blank
                        ' description.
                        Dset.Tables("View_presale").Rows(n)("Brandcode") = mCode2
                        Dset.Tables("View_presale").Rows(n)("Branddes") = ""
                    End If
                    mySqldr.Close()
                Else
                    Dset.Tables("View_presale").Rows(n)("Brandcode") = mCode2
                    Dset.Tables("View_presale").Rows(n)("Branddes") = ""

                End If

                mySqldr.Close()
            Next

            Report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            ' The template is loaded and compiled before its variables are assigned, so the values
            ' are set on the compiled report.
            Report.Load(ReportFile)
            Report.Compile()
            Report.Item("Companyname") = myCompanyName
            Report.Item("Companyaddr") = myCompanyAddr1 & " " & myCompanyAddr2
            Report.Item("Companytel") = myCompanyTel
            Report.Item("Companyfax") = myCompanyFax
            Report.Item("Printname") = myUserName
            Report.Item("Personname") = mPersonname
            Report.Item("Companyreg") = myCompanyReg
            Report.Item("Companytax") = myCompanyTax
            ' The amount in words comes from ThaiBaht on the remaining total and is filled only
            ' for the TH language; other languages get an empty string.
            If myLanguage = "TH" Then
                Report.Item("Thaibaht") = ThaiBaht(TxtTotalremain.Value)
            Else
                Report.Item("Thaibaht") = ""
            End If
            ' The DataSet is registered with the report after the brand columns have been filled
            ' in.
            Report.RegData(Dset)
            If mChkprintdata = "P" Then
                Report.Show()
            Else
                Report.Design()
            End If
            ' The log records "P" for a print and "S" for a design session. Each provider gets a
            ' fresh command and a ReadCommitted transaction that is committed right after the log
            ' call.
            Select Case myDatabasetype
                Case 0
                    myCmd = New OleDb.OleDbCommand
                    TrAccess = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, TrAccess)
                    Else
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, TrAccess)
                    End If
                    TrAccess.Commit()
                Case 1
                    myCmd = New SqlClient.SqlCommand
                    TrSQLServer = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, TrSQLServer)
                    Else
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, TrSQLServer)
                    End If
                    TrSQLServer.Commit()
                Case 2
                    myCmd = New MySql.Data.MySqlClient.MySqlCommand
                    TrMySQL = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, TrMySQL)
                    Else
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, TrMySQL)
                    End If
                    TrMySQL.Commit()
            End Select

            myConn.Close()


        Catch ex As Exception
            ' A failure at any step, including a missing template file or a failed query, is
            ' reported with mErrorMsg followed by the exception text.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Finally
            Cursor.Current = Cursors.Default
            ' The connection is closed here on every path, whether the method succeeds, fails or
            ' exits early.
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A non-empty customer code is looked up with ShowArcode. Clearing the code sets the member
    ''' flag to "N" and recomputes promotions for the document date.
    ''' </summary>
    Private Sub TxtApcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtArcode.Leave
        If TxtArcode.Text.Length > 0 Then
            ShowArcode(TxtArcode.Text)
        Else
            ComboArmember.Text = "N"
            SetPromotion(TxtDays.DateTime)
        End If

    End Sub


    ''' <summary>
    ''' The dialog is placed at the stored screen position for "ORG" and centred for "FHD". The
    ''' chosen code comes back through myFormParameterStrA, and a blank or whitespace-only result
    ''' changes nothing.
    ''' </summary>
    Private Sub BtnSeekApcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekApcode.Click
        Dim dialog As New Frm_seekarcode
        If myFormSize = "ORG" Then
            dialog.Location = New Point(myScreenX, myScreenY)
        End If
        If myFormSize = "FHD" Then
            dialog.StartPosition = FormStartPosition.CenterScreen
        End If
        dialog.ShowDialog(Me)
        dialog.Dispose()
        If Trim(myFormParameterStrA).Length > 0 Then
            ShowArcode(myFormParameterStrA)
        End If
    End Sub
End Class
