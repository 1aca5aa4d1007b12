' Prints the report for the current document or opens it in the designer, and handles the grid
' buttons for serial numbers, lots and count units on the focused row. PrintData reads View_apadd
' for the document number and fills a Stimulsoft report with company variables and the dataset. It
' then shows or designs the report and writes a log entry. The button handlers open modal
' subforms, read the results left in the shared myFormParameterStr fields, and write them back
' into the focused row. ShowStcount looks up the chosen unit in Stcodecount and then runs the
' cost, amount and tax calculations.
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls

Partial Public Class Frm_apadd
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' An mChkprintdata of "P" previews the report, and any other value opens the designer. Each
    ''' mode has its own permission flag, and the method returns silently when that flag is "N".
    ''' </summary>
    Private Sub PrintData(mChkprintdata As String)

        If mChkprintdata = "P" Then
            If mCanprint = "N" Then
                Exit Sub
            End If

        Else
            If mCandesign = "N" Then
                Exit Sub
            End If
        End If


        ' myDatabasetype 0 is OleDb, 1 is SQL Server and 2 is MySQL. The same index picks the
        ' adapter and log writer below, so all three switches must stay in step.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select


        REM Print Desin 
        Dim mReport As New StiReport()

        Dim myReportFile As String
        ' Tax type index 2 uses the Rep_apaddtemp template. Every other index, including -1 when
        ' nothing is selected, uses Rep_apaddtax.
        If ComboTaxtype.SelectedIndex <> 2 Then
            myReportFile = myReportPath & "\" & "Rep_apaddtax.mrt"
        Else
            myReportFile = myReportPath & "\" & "Rep_apaddtemp.mrt"
        End If

        Dim mySql As String = ""

        Dim myDataset As DataSet

        Try
            Cursor.Current = Cursors.WaitCursor

            Dim oCommand As Object
            ' The connection is handled as Object through late binding, so the same open code
            ' works for all three provider types.
            oCommand = myConn
            With oCommand
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            oCommand = Nothing

            ' The document number is passed as a parameter and is not joined into the SQL text.
            mySql = "Select * From View_apadd Where Docno=@Docno  "


            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySql, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySql, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", TxtDocno.Text)
            End Select

            myDataset = New DataSet
            myAdapter.Fill(myDataset, "View_apadd")

            ' Only preview mode stops on an empty result. Design mode goes on, so the template can
            ' be opened for a document with no rows. This Exit Sub is inside Try, so the Finally
            ' block still runs.
            If mChkprintdata = "P" Then
                If myDataset.Tables("View_apadd").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNotFoundMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    myConn.Close()
                    Exit Sub
                End If
            End If


            ' The report variables are assigned after Compile, on the compiled report.
            mReport.ScriptLanguage = StiReportLanguageType.VB
            mReport.Load(myReportFile)
            mReport.Compile()

            'Company 

            mReport("Companyname") = myCompanyName

            mReport("Companybranchcode") = myCompanyBranchcode
            mReport("Companyaddr1") = myCompanyAddr1
            mReport("Companyaddr2") = myCompanyAddr2
            mReport("Companytel") = myCompanyTel
            mReport("Companysname") = myCompanySName
            mReport("Companyfax") = myCompanyFax
            mReport("Companymail") = myCompanyMail
            mReport("Companyreg") = myCompanyReg         ''เลขประจำตัวผู้เสียภาษี
            mReport("Companytax") = myCompanyTax         ''เลขที่สาขา
            mReport("Companyweb") = myCompanyWeb
            mReport("Printname") = myUserName

            'Report Footer
            If myLanguage = "TH" Then
                ' The amount in words is built from TxtNewall only when the language is Thai.
                ' Other languages get an empty string.
                mReport("Thaibaht") = ThaiBaht(TxtNewall.Value)
            Else
                mReport("Thaibaht") = ""
            End If

            REM MQ Field 
            mReport.RegData(CType(myDataset, DataSet))

            REM Print Data 
            If mChkprintdata = "P" Then
                mReport.Show()
            Else
                mReport.Design()
            End If

            REM Save log Print 
            Select Case myDatabasetype
                Case 0
                    myCmd = New OleDb.OleDbCommand
                    Dim myTrans As OleDb.OleDbTransaction = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTrans)
                    Else
                        SaveLogAccess(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTrans)
                    End If
                    myTrans.Commit()
                Case 1
                    myCmd = New SqlClient.SqlCommand
                    Dim myTrans As SqlClient.SqlTransaction = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTrans)
                    Else
                        SaveLogSQLServer(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTrans)
                    End If
                    myTrans.Commit()
                Case 2
                    myCmd = New MySqlCommand
                    Dim myTrans As MySqlTransaction = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    If mChkprintdata = "P" Then
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "P", "", myConn, myCmd, myTrans)
                    Else
                        SaveLogMySQL(Me.Text, Me.Name, TxtDocno.Text, "S", "", myConn, myCmd, myTrans)
                    End If
                    myTrans.Commit()
            End Select

            ' The Finally block closes the connection again. Closing an already closed ADO.NET
            ' connection is allowed, so every path ends with the connection closed.
            myConn.Close()
        Catch ex As Exception
            ' Errors from loading, querying or logging are shown to the user and not rethrown. If
            ' the failure comes before Commit, no log entry is committed.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' A document number is required. The focused row's SNtype then picks the dialog: "Y" opens
    ''' serial numbers and "F" opens lots. Any other value only resets KeyPreview.
    ''' </summary>
    Private Sub RpSN_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles RpSN.ButtonClick
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show(mWarningMsg1, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If GridView.GetFocusedRowCellValue("SNtype") = "Y" Then
            Dim SubForm As New Frm_sntempapadd
            If myFormSize = "ORG" Then
                SubForm.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                SubForm.StartPosition = FormStartPosition.CenterScreen
            End If
            SubForm.TxtStcode.Text = CType(GridView.GetFocusedRowCellValue("Stcode"), String)
            SubForm.TxtStdes.Text = CType(GridView.GetFocusedRowCellValue("Stdes"), String)
            ' The serial form receives the document number as its reference and this form's Name
            ' as its source.
            SubForm.TxtRefdoc.Text = TxtDocno.Text
            SubForm.TxtSrcdoc.Text = Me.Name

            SubForm.TxtStcode.ForeColor = Color.Red

            ' Item is converted to String before Decimal, so a numeric cell is converted through
            ' its text form.
            SubForm.TxtItem.Value = CType(CType(GridView.GetFocusedRowCellValue("Item"), String), Decimal)

            SubForm.ShowDialog(Me)

            ' After the dialog closes, myFormParameterStrA holds the returned quantity, and an
            ' empty value leaves the row unchanged. A positive value replaces Quan only. Zero also
            ' clears Amount and recalculates tax. A negative value changes nothing.
            If Trim(myFormParameterStrA).Length > 0 Then
                If CType(myFormParameterStrA, Decimal) > 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CType(myFormParameterStrA, Decimal))
                ElseIf CType(myFormParameterStrA, Decimal) = 0 Then
                    GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CType(myFormParameterStrA, Decimal))
                    GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), CType(0, Double))
                    CalcTax()
                End If
            End If
        ElseIf GridView.GetFocusedRowCellValue("SNtype") = "F" Then
            ShowApaddlot()
        End If
        ' KeyPreview is turned off on every path except the early return for a missing document
        ' number.
        KeyPreview = False
    End Sub

    Private Sub ShowApaddlot()
        Dim mDays As String = TxtDays.DateTime.ToString("dd/MM/yyyy")

        ' SNtype is checked again, so a call for a row that is not lot-tracked does nothing but
        ' reset KeyPreview.
        If GridView.GetFocusedRowCellValue("SNtype") = "F" Then
            Dim SubForm As New Frm_apaddlotnumber
            If myFormSize = "ORG" Then
                SubForm.Location = New Point(myScreenX, myScreenY)
            End If
            If myFormSize = "FHD" Then
                SubForm.StartPosition = FormStartPosition.CenterScreen
            End If
            SubForm.TxtStcode.Text = CType(GridView.GetFocusedRowCellValue("Stcode"), String)
            SubForm.TxtStdes.Text = CType(GridView.GetFocusedRowCellValue("Stdes"), String)

            SubForm.TxtStcode.ForeColor = Color.Red

            SubForm.TxtItem.Value = CType(CType(GridView.GetFocusedRowCellValue("Item"), String), Decimal)
            ' The lot form receives both the receive document and the current document number.
            SubForm.LbRecvdoc.Text = TxtRecvdoc.Text
            SubForm.LbRefdoc.Text = TxtDocno.Text

            SubForm.ShowDialog(Me)

            ' The lot form returns the quantity in StrA, the total amount in StrB and the item
            ' discount in StrC. Unit cost is the amount divided by the quantity, rounded to two
            ' places. For example, 100 over 3 gives 33.33, while Amount is written straight from
            ' StrB and stays 100, not 99.99. A quantity of zero or less leaves the row untouched.
            If CType(myFormParameterStrA, Decimal) > 0 Then
                Dim NewCost As Decimal = 0
                If CType(myFormParameterStrA, Decimal) > 0 Then NewCost = Math.Round(CType(myFormParameterStrB, Decimal) / CType(myFormParameterStrA, Decimal), 2)
                GridView.SetFocusedRowCellValue(GridView.Columns("Quan"), CType(myFormParameterStrA, Decimal))
                GridView.SetFocusedRowCellValue(GridView.Columns("Cost"), CType(NewCost, Decimal))
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), CType(myFormParameterStrC, Decimal))                '' ส่วนลดรายการ
                GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), CType(myFormParameterStrB, Decimal))
            End If

        End If
        KeyPreview = False
    End Sub

    ''' <summary>
    ''' Opens the count-unit lookup at a fixed position for the focused stock code. A non-empty
    ''' result is applied through ShowStcount and then stored as Stitem.
    ''' </summary>
    Private Sub RpUscount_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles RpUscount.ButtonClick

        Dim SubForm As New Frm_seekstcount
        SubForm.Location = New Point(159, 101)
        SubForm.TxtStcode.Text = CType(GridView.GetFocusedRowCellValue("Stcode"), String)
        SubForm.TxtStdes.Text = CType(GridView.GetFocusedRowCellValue("Stdes"), String)

        SubForm.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here once
        ' the result is read.
        SubForm.Dispose()

        If Trim(myFormParameterStrA).Length > 0 Then
            ShowStcount(myFormParameterStrA)

            ' mChkLoop is False while Stitem is written and is restored to True afterwards, the
            ' same way ShowStcount clears it around its own grid writes.
            mChkLoop = False
            GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), myFormParameterStrA)
            mChkLoop = True
        End If
        KeyPreview = False

    End Sub

    ''' <summary>
    ''' Copies Stitem, Stcut and Usecount from Stcodecount into the focused row, then recalculates.
    ''' The lookup value comes from myFormParameterStrA, not SeekCode. SeekCode only decides the
    ''' empty case.
    ''' </summary>
    Private Sub ShowStcount(SeekCode As String)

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

        Dim mQuan As Decimal = 0
        Dim mStcode As String
        Dim mUseCount As Decimal = 0
        Dim mCostType As String
        Dim mySql As String = ""

        Try

            ' This return is inside Try, so Finally still sets mChkLoop back to True. The
            ' connection has not been opened yet at this point.
            If SeekCode.Length = 0 Then Exit Sub
            mChkLoop = False
            Dim oCommand As Object
            oCommand = myConn
            With oCommand
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            oCommand = Nothing

            mySql = ""
            mStcode = CType(GridView.GetFocusedRowCellValue("Stcode"), String)

            mySql = "Select * From Stcodecount Where Stcode =@Stcode"
            mySql &= " And Stitem =@Stitem"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                ' A null stock code is sent as an empty string, so the query runs and simply
                ' matches no row.
                .Parameters.AddWithValue("@Stcode", If(mStcode, ""))
                ' CDec throws on non-numeric text, and the Catch block then shows the error
                ' message.
                .Parameters.AddWithValue("@Stitem", CDec(myFormParameterStrA))
                mySqldr = .ExecuteReader
            End With

            mQuan = CType(GridView.GetFocusedRowCellValue("Quan"), Decimal)

            ' Read is called only once, so only the first matching row is used. When no row
            ' matches, the grid fields are not touched and mUseCount stays 0.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Stitem"), mySqldr.Item("Stitem"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Stcut"), mySqldr.Item("Stcut"))
                GridView.SetFocusedRowCellValue(GridView.Columns("Usecount"), mySqldr.Item("Usecount"))

                ' Stquan is units per count times the row quantity. For example, Stcut 12 and Quan
                ' 5 gives 60.
                GridView.SetFocusedRowCellValue(GridView.Columns("Stquan"), mySqldr.Item("Stcut") * mQuan)

                ' CalcCost receives the Stcut factor, or 0 when no row matched.
                mUseCount = mySqldr.Item("Stcut")
            End If

            mySqldr.Close()
            ' CalcCost puts its own connection in myConn, so this one is closed first.
            myConn.Close()

            mCostType = CType(GridView.GetFocusedRowCellValue("Costtype"), String)
            ' Cost, amount and tax are recalculated in this order, after the reader and connection
            ' are closed.
            CalcCost(mStcode, mUseCount, mCostType)
            CalcAmountCost()

            CalcTax()

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            ' mChkLoop is restored on every exit, including errors and the empty-code return.
            mChkLoop = True
        End Try

    End Sub

End Class
