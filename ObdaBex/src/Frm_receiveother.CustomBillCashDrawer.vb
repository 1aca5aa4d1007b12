' Prints the current sale's bill through a Stimulsoft report, opens a cash drawer over a serial
' port, and hands the close-sale button off to Closesale. PrintCustomBill reuses the shared
' myConn, myCmd and myAdapter fields, choosing OleDb, SQL Server or MySQL classes from
' myDatabasetype (0, 1 or 2). It fills one DataSet with the View_sale rows for the document number
' in LabelDocno, then works out a payment label from Cashdetail or from Frm_main's sale-type text.
' It picks a layout by tax type, passes company and form values as report variables, and then
' prints, previews or opens the designer. The cash drawer code shares Frm_main's SerialPort and
' must find it closed before it will write anything.
Partial Public Class Frm_receiveother
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps the trimmed length 4 to 12 onto 0 to 40 in steps of 5, that is (length - 4) * 5; for
    ''' example "12345" has length 5 and gives 5. Any other length, including an empty string,
    ''' leaves the initial 0.
    ''' </summary>
    Public Function CountDigit(ByVal mNum As String) As Integer
        CountDigit = 0
        If Trim(mNum).Length = 4 Then : CountDigit = 0 : End If
        If Trim(mNum).Length = 5 Then : CountDigit = 5 : End If
        If Trim(mNum).Length = 6 Then : CountDigit = 10 : End If
        If Trim(mNum).Length = 7 Then : CountDigit = 15 : End If
        If Trim(mNum).Length = 8 Then : CountDigit = 20 : End If
        If Trim(mNum).Length = 9 Then : CountDigit = 25 : End If
        If Trim(mNum).Length = 10 Then : CountDigit = 30 : End If
        If Trim(mNum).Length = 11 Then : CountDigit = 35 : End If
        If Trim(mNum).Length = 12 Then : CountDigit = 40 : End If
    End Function


    ''' <summary>
    ''' "P" prints or previews the bill; any other value opens the report designer on the same data.
    ''' </summary>
    Private Sub PrintCustomBill(ByVal mChkprintdata As String)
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

        Dim myDs As DataSet
        Dim myReport As New Stimulsoft.Report.StiReport

        Dim mReportFileName As String = ""
        Dim mSql As String = ""
        Dim mPaytype As String = ""
        Dim mDataReaders As OleDb.OleDbDataReader
        Dim mDataReadersql As SqlClient.SqlDataReader
        Dim mDataReadermysql As MySql.Data.MySqlClient.MySqlDataReader
        ' OleDb binds parameters by position with "?", while SQL Server and MySQL bind by name, so
        ' the single "@Docno" parameter added later fits all three.
        Dim mParamname As String = If(myDatabasetype = 0, "?", "@Docno")

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                ' Closes a connection left open by an earlier call before its connection string is
                ' replaced.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            '------------------------------------------
            mSql = "Select * From View_sale Where Docno = " & mParamname & " Order By Item "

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
            ' Only one placeholder exists in each query, so this single value is the document
            ' number for whichever provider was chosen.
            myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", Me.LabelDocno.Text)
            myDs = New DataSet
            myAdapter.Fill(myDs, "View_sale")

            ' The empty-result check applies only when printing; design mode goes on with an empty
            ' table so the layout can still be edited.
            If mChkprintdata = "P" Then
                If myDs.Tables("View_sale").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show(mNoDataMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    myConn.Close()
                    Exit Sub
                End If
            End If

            ' A sale type starting with "1" takes the payment label from the first Cashdetail row
            ' for this document; any other type takes it from the sale-type text itself.
            If Mid(Frm_main.LabelSaletype.Text, 1, 1) = "1" Then
                mSql = "Select * From Cashdetail  Where Srcdoc ='Frm_sale' And Refdoc=" & mParamname & " Order by Item "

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
                myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", Me.LabelDocno.Text)
                ' Filling the same DataSet adds a second table, so both tables reach the report
                ' through RegData.
                myAdapter.Fill(myDs, "Cashdetail")

                ' With no Cashdetail rows, or a Paytype outside "1" to "5", mPaytype stays empty
                ' and the report shows a blank payment.
                If myDs.Tables("Cashdetail").Rows.Count > 0 Then
                    If myLanguage = "TH" Then
                        If myDs.Tables("Cashdetail").Rows(0).Item("Paytype") = "1" Then : mPaytype = "เงินสด" : End If
                        If myDs.Tables("Cashdetail").Rows(0).Item("Paytype") = "2" Then : mPaytype = "บัตรเครดิต" : End If
                        If myDs.Tables("Cashdetail").Rows(0).Item("Paytype") = "3" Then : mPaytype = "เช็ค" : End If
                        If myDs.Tables("Cashdetail").Rows(0).Item("Paytype") = "4" Then : mPaytype = "เงินโอน" : End If
                        If myDs.Tables("Cashdetail").Rows(0).Item("Paytype") = "5" Then : mPaytype = "อื่นๆ" : End If
                    Else
                        If myDs.Tables("Cashdetail").Rows(0).Item("Paytype") = "1" Then : mPaytype = "Cash" : End If
                        If myDs.Tables("Cashdetail").Rows(0).Item("Paytype") = "2" Then : mPaytype = "Credit card" : End If
                        If myDs.Tables("Cashdetail").Rows(0).Item("Paytype") = "3" Then : mPaytype = "Chque" : End If
                        If myDs.Tables("Cashdetail").Rows(0).Item("Paytype") = "4" Then : mPaytype = "Transfer" : End If
                        If myDs.Tables("Cashdetail").Rows(0).Item("Paytype") = "5" Then : mPaytype = "Other" : End If
                    End If
                End If
            Else
                Dim myString As String
                Dim x As Integer
                myString = Trim(Frm_main.LabelSaletype.Text)
                x = Trim(Frm_main.LabelSaletype.Text).Length
                ' Keeps everything from the fifth character onward; for example "2 - Transfer"
                ' yields "Transfer".
                mPaytype = Mid(myString, 5, x)
            End If

            ' Tax type comes from the first sale row; when there are no rows the empty string
            ' falls to Case Else and the temporary bill layout is used.
            Select Case If(myDs.Tables("View_sale").Rows.Count > 0, Trim(myDs.Tables("View_sale").Rows(0).Item("Taxtype")), "")
                Case "1", "2"
                    mReportFileName = myReportPath & "\" & "Rep_saletaxbillreceipttax.mrt"
                    ' Bill type "4" swaps the built-in layout for the configured file path.
                    If myPOSPrintbilltype = "4" Then
                        mReportFileName = myPOSBilltaxfile
                    End If
                Case Else
                    mReportFileName = myReportPath & "\" & "Rep_saletempbill.mrt"
                    If myPOSPrintbilltype = "4" Then
                        mReportFileName = myPOSBilltmpfile
                    End If
            End Select

            myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            myReport.Load(mReportFileName)
            ' The layout is loaded and compiled before the variable assignments that follow.
            myReport.Compile()

            myReport("Companyname") = myCompanyName
            myReport("Companyaddr1") = myCompanyAddr1
            myReport("Companyaddr2") = myCompanyAddr2
            myReport("Companytel") = myCompanyTel
            myReport("Companysname") = myCompanySName
            myReport("Companyfax") = myCompanyFax
            myReport("Companymail") = myCompanyMail
            myReport("Companyreg") = myCompanyReg
            myReport("Companytax") = myCompanyTax
            myReport("Companyweb") = myCompanyWeb
            myReport("Printname") = myUserName
            myReport("Personname") = Me.LabelPersonname.Text
            myReport("Point") = Me.LbMemberscore.Text

            myReport("Payby") = mPaytype

            If myLanguage = "TH" Then
                ' CDec throws on a non-numeric total; the Catch below reports it and nothing is
                ' printed.
                myReport("Thaibaht") = myModule.ThaiBaht(CDec(Me.TxtTotalmoney.Text))
            Else
                myReport("Thaibaht") = ""
            End If

            ' Registers both View_sale and, when loaded, Cashdetail as the report's data sources.
            myReport.RegData(myDs)

            If mChkprintdata = "P" Then
                If myPOSPrintbillpreview = "Y" Then
                    myReport.Show()
                Else
                    ' Passing False prints straight to the printer without showing a print dialog.
                    myReport.Print(False)
                End If
            Else
                myReport.Design()
            End If

            myConn.Close()
            ' Leaving here still runs the Finally block, so the cursor is reset and the connection
            ' closed again.
            Exit Sub

        Catch ex As Exception
            ' Any failure while querying, loading or printing ends here.
            MessageBox.Show(mErrorMsg & ex.Message(), "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Delegates to OpenCashdrawer so the drawer logic stays in one place.
    ''' </summary>
    Private Sub BtnOpencashdrawer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOpencashdrawer.Click
        OpenCashdrawer()
    End Sub
    ''' <summary>
    ''' Does nothing when no drawer port is configured. If the shared port is already open it is
    ''' only closed and nothing is written, so the drawer opens on the next call.
    ''' </summary>
    Private Sub OpenCashdrawer()
        Const openchr As Char = "0"c
        If Trim(myCashdrawerComport).Length = 0 Then
            Exit Sub
        End If
        Try
            If Frm_main.SerialPort.IsOpen Then
                Frm_main.SerialPort.Close()
            Else
                Frm_main.SerialPort.PortName = myCashdrawerComport
                ' Each time it is used, the port is opened at 9600 baud, sent one character and
                ' closed again, leaving it free for other users of Frm_main.SerialPort.
                Frm_main.SerialPort.BaudRate = 9600
                Frm_main.SerialPort.Open()
                Frm_main.SerialPort.Write(openchr)
                Frm_main.SerialPort.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message(), "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Delegates closing the sale to Closesale.
    ''' </summary>
    Private Sub BtnClosesale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClosesale.Click
        Closesale()
    End Sub

End Class
