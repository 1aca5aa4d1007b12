' Saves the company settings form to the Company row of the current branch and copies each saved
' value into the program-wide variables the rest of the application reads. AddData builds one
' UPDATE statement by string concatenation and runs it in a transaction on a connection whose
' provider is chosen by myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL). After the commit it
' refreshes the globals, writes the option file and restyles the main window. The Seek handlers
' fill the report-path boxes from a file dialog, and the Design handlers pass a non-blank path to
' DesignReport, which opens the report designer bound to View_sale data. myConn, myCmd, myTr and
' myAdapter are shared fields that are reassigned on each call.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_company

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a '...' SQL literal, for example
    ''' O'Neil becomes O''Neil. AddData applies it to each quoted text value; numeric control values
    ''' are concatenated without it.
    ''' </summary>
    Private Function QuoteSqlText(ByVal mText As String) As String
        Return Replace(mText, "'", "''")
    End Function

    ''' <summary>
    ''' The steps run in a fixed order: permission check, confirmation, connection, digit mapping,
    ''' transaction, UPDATE, commit, globals, option file, then UI. The globals are assigned only
    ''' after Commit returns, so an exception before that point leaves every my* variable unchanged.
    ''' </summary>
    Private Sub AddData()
        Dim mQuery As String
        Dim oleDbDataReader As OleDbDataReader
        Dim oleDbTransaction As OleDbTransaction
        Dim sqlDataReader As SqlDataReader
        Dim sqlTransaction As SqlTransaction
        Dim mySqlDataReader As MySqlDataReader
        Dim mySqlTransaction As MySqlTransaction
        Dim mPriceDigit, mSTDigit As Integer

        ' When mCanadd is "N" the save is skipped with no message shown.
        If mCanadd = "N" Then
            Exit Sub
        End If

        ' Answering No leaves the form and the database untouched.
        If MessageBox.Show(mAddMsg, "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        mQuery = ""
        Try
            '*** Open Connection ***
            With myConn
                ' An open connection is closed before ConnectionString is reassigned, because
                ' ADO.NET connections reject a connection string change while they are open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()

            End With

            '*** Running decimal ***
            mSTDigit = CInt(ComboDigitalstcode.Text)
            ' The price decimals are derived from the stock-code digit count so that the two add
            ' up to 10: 4 gives 6, 5 gives 5, 6 gives 4. Any other count leaves mPriceDigit at 0
            ' and does not change ComboDigitalprice. Text that CInt cannot convert throws into
            ' Catch before any transaction is begun.
            mPriceDigit = 0
            If mSTDigit = 4 Then
                mPriceDigit = 6
                ComboDigitalprice.SelectedIndex = 0
            End If
            If mSTDigit = 5 Then
                mPriceDigit = 5
                ComboDigitalprice.SelectedIndex = 1
            End If
            If mSTDigit = 6 Then
                mPriceDigit = 4
                ComboDigitalprice.SelectedIndex = 2
            End If

            '*** Begin Transaction ***
            With myConn
                ' The transaction is kept in the shared myTr and attached to myCmd below. The
                ' command has to carry it because the connection now has a pending transaction.
                myTr = .BeginTransaction(IsolationLevel.ReadCommitted)
            End With

            ' Every SET clause ends with a comma except the last one, Calcstocktotal, which ends
            ' with a space before Where. A new column must be added before that clause, or the
            ' comma pattern has to be adjusted.
            mQuery = "Update Company Set "
            mQuery = mQuery & "Companyname='" & QuoteSqlText(TxtCompanyname.Text) & "',"
            mQuery = mQuery & "Companyshortname='" & QuoteSqlText(TxtCompanyshortname.Text) & "',"
            mQuery = mQuery & "Companybranchcode='" & QuoteSqlText(Trim(TxtCompanybranchcode.Text)) & "',"
            mQuery = mQuery & "Companyaddr1='" & QuoteSqlText(TxtCompanyaddr1.Text) & "',"
            mQuery = mQuery & "Companyaddr2='" & QuoteSqlText(TxtCompanyaddr2.Text) & "',"
            mQuery = mQuery & "Companytel='" & QuoteSqlText(TxtCompanytel.Text) & "',"
            mQuery = mQuery & "Companyfax='" & QuoteSqlText(TxtCompanyfax.Text) & "',"
            mQuery = mQuery & "Companymail='" & QuoteSqlText(TxtCompanymail.Text) & "',"
            mQuery = mQuery & "Companyweb='" & QuoteSqlText(TxtCompanyweb.Text) & "',"
            mQuery = mQuery & "Companytax='" & QuoteSqlText(TxtCompanytax.Text) & "',"
            mQuery = mQuery & "Companyreg='" & QuoteSqlText(TxtCompanyreg.Text) & "',"
            ' Only the first character of this combo's text is stored, so the leading character of
            ' the selected item is the saved code. Formcolor, Printbilltype, POSPrintbilltype and
            ' Linkaccount use the same rule.
            mQuery = mQuery & "Settax='" & QuoteSqlText(Mid(ComboSettax.Text, 1, 1)) & "',"
            ' Numeric values such as Taxrate, Logclear, Pointchg and Pointmoney go in unquoted, so
            ' the column receives a numeric literal built from the value's string form.
            mQuery = mQuery & "Taxrate=" & TxtTaxrate.Value & ","
            mQuery = mQuery & "Runningdoc='" & QuoteSqlText(ComboRunningdoc.Text) & "',"
            ' Runningdigit also goes in unquoted, as the raw combo text.
            mQuery = mQuery & "Runningdigit=" & ComboRunningdigit.Text & ","
            mQuery = mQuery & "Cleartext='" & QuoteSqlText(ComboCleartext.Text) & "',"
            mQuery = mQuery & "Seekauto='" & QuoteSqlText(ComboSeekauto.Text) & "',"
            mQuery = mQuery & "Logclear=" & TxtLogclear.Value & ","
            mQuery = mQuery & "Formcolor='" & QuoteSqlText(Mid(ComboFormcolor.Text, 1, 1)) & "',"
            mQuery = mQuery & "Setbarcode='" & QuoteSqlText(ComboSetbarcode.Text) & "',"
            mQuery = mQuery & "Pricetype='" & QuoteSqlText(ComboPricetype.Text) & "',"
            mQuery = mQuery & "Workround='" & QuoteSqlText(ComboWorkround.Text) & "',"
            ' The SQL branch tests the first character of the combo text. The later global
            ' assignment tests the whole trimmed text against "Y", so both agree only when the
            ' item text is exactly "Y". With work-round on, the chosen transaction date and round
            ' code are saved; otherwise today's date and an empty round code are saved.
            If Mid(ComboWorkround.Text, 1, 1) = "Y" Then
                ' The date is written as whatever CheckDate returns, wrapped in single quotes.
                mQuery = mQuery & "Transday='" & CheckDate(TxtTransday.DateTime) & "',"
                mQuery = mQuery & "Roundcode='" & QuoteSqlText(ComboRoundcode.Text) & "',"
            Else
                mQuery = mQuery & "Transday='" & CheckDate(Now.Date) & "',"
                mQuery = mQuery & "Roundcode='',"
            End If
            mQuery = mQuery & "Printbilltype='" & QuoteSqlText(Mid(ComboPrintbilltype.Text, 1, 1)) & "',"
            mQuery = mQuery & "Printbillpreview='" & QuoteSqlText(ComboPrintbillpreview.Text) & "',"
            mQuery = mQuery & "Billtaxfile1='" & QuoteSqlText(TxtBilltaxfile1.Text) & "',"
            mQuery = mQuery & "Billtaxfile2='" & QuoteSqlText(TxtBilltaxfile2.Text) & "',"
            mQuery = mQuery & "Billtaxfile3='" & QuoteSqlText(TxtBilltaxfile3.Text) & "',"
            mQuery = mQuery & "Billtaxfile4='" & QuoteSqlText(TxtBilltaxfile4.Text) & "',"
            mQuery = mQuery & "Billtaxfile5='" & QuoteSqlText(TxtBilltaxfile5.Text) & "',"
            mQuery = mQuery & "Billtmpfile1='" & QuoteSqlText(TxtBilltmpfile1.Text) & "',"
            mQuery = mQuery & "Billtmpfile2='" & QuoteSqlText(TxtBilltmpfile2.Text) & "',"
            mQuery = mQuery & "POSPrintbilltype='" & QuoteSqlText(Mid(ComboPOSPrintbilltype.Text, 1, 1)) & "',"
            mQuery = mQuery & "POSBilltaxfile='" & QuoteSqlText(TxtPOSBilltaxfile.Text) & "',"
            mQuery = mQuery & "POSBilltmpfile='" & QuoteSqlText(TxtPOSBilltmpfile.Text) & "',"
            mQuery = mQuery & "POSBilladv='" & QuoteSqlText(TxtPOSBilladv.Text) & "',"
            mQuery = mQuery & "POSPrintbillpreview='" & QuoteSqlText(ComboPOSPrintBillpreview.Text) & "',"
            mQuery = mQuery & "Linkaccount='" & QuoteSqlText(Mid(ComboLinkaccount.Text, 1, 1)) & "',"
            mQuery = mQuery & "Pointchg=" & TxtPointchg.Value & ","
            mQuery = mQuery & "Pointmoney=" & TxtPointmoney.Value & ","
            mQuery = mQuery & "POSPrintnow='" & QuoteSqlText(ComboPOSPrintnow.Text) & "',"
            mQuery = mQuery & "Digitalscale='" & QuoteSqlText(Trim(TxtDigitalscale.Text)) & "',"
            mQuery = mQuery & "Digitalstcode=" & mSTDigit & ","
            mQuery = mQuery & "Digitalprice=" & mPriceDigit & ","
            mQuery = mQuery & "Calcstocktotal='" & QuoteSqlText(ComboCalcstocktotal.Text) & "' "
            ' Only the row of the current branch is updated. If no row matches, ExecuteNonQuery
            ' affects zero rows without error, the commit still happens and the globals are still
            ' refreshed.
            mQuery = mQuery & "Where BranchNo = '" & QuoteSqlText(myBranchNo) & "'"

            ' MySQL treats a backslash as an escape inside string literals, so each one is doubled
            ' after quoting. A path such as C:\Reports\bill.mrt is sent as C:\\Reports\\bill.mrt
            ' and stored as the original path.
            If myDatabasetype = 2 Then
                mQuery = Replace(mQuery, "\", "\\")
            End If

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mQuery
                .Connection = myConn
                .Transaction = myTr
                ' The affected-row count is not checked.
                .ExecuteNonQuery()
            End With

            '*** Commit Transaction ***
            myTr.Commit()

            '*** Assign global variable ***
            myCompanyName = TxtCompanyname.Text
            ' The globals mirror what was just saved, using the same first-character rule for the
            ' coded fields so memory and database hold the same codes.
            myCompanySName = TxtCompanyshortname.Text
            myCompanyBranchcode = TxtCompanybranchcode.Text
            myCompanyAddr1 = TxtCompanyaddr1.Text
            myCompanyAddr2 = TxtCompanyaddr2.Text
            myCompanyTel = TxtCompanytel.Text
            myCompanyFax = TxtCompanyfax.Text
            myCompanyMail = TxtCompanymail.Text
            myCompanyWeb = TxtCompanyweb.Text
            myCompanyTax = TxtCompanytax.Text
            myCompanyReg = TxtCompanyreg.Text
            mySetTax = Mid(ComboSettax.Text, 1, 1)
            myTaxrate = TxtTaxrate.Value
            myRunDoc = ComboRunningdoc.Text
            myRunDigit = ComboRunningdigit.Text
            myClearText = ComboCleartext.Text
            mySeekauto = ComboSeekauto.Text
            myLogclear = TxtLogclear.Value
            myFormcolor = Mid(ComboFormcolor.Text, 1, 1)
            mySetbarcode = ComboSetbarcode.Text
            ' Pricetype and Workround are trimmed for the globals, but their untrimmed text was
            ' written to the database.
            myPricetype = Trim(ComboPricetype.Text)
            myWorkround = Trim(ComboWorkround.Text)
            ' With work-round off, the transaction date falls back to today and the round code to
            ' empty, matching the values written in the UPDATE.
            If myWorkround = "Y" Then
                myRoundcode = ComboRoundcode.Text
                myTransday = TxtTransday.DateTime
            Else
                myTransday = Now.Date
                myRoundcode = ""
            End If

            myPrintbilltype = Mid(ComboPrintbilltype.Text, 1, 1)
            myPrintbillpreview = ComboPrintbillpreview.Text
            myBilltaxfile1 = TxtBilltaxfile1.Text
            myBilltaxfile2 = TxtBilltaxfile2.Text
            myBilltaxfile3 = TxtBilltaxfile3.Text
            myBilltaxfile4 = TxtBilltaxfile4.Text
            myBilltaxfile5 = TxtBilltaxfile5.Text
            myBilltmpfile1 = TxtBilltmpfile1.Text
            myBilltmpfile2 = TxtBilltmpfile2.Text

            myPOSPrintbilltype = Mid(ComboPOSPrintbilltype.Text, 1, 1)
            myPOSBilltaxfile = TxtPOSBilltaxfile.Text
            myPOSBilltmpfile = TxtPOSBilltmpfile.Text
            myPOSBilladv = TxtPOSBilladv.Text
            myPOSPrintbillpreview = ComboPOSPrintBillpreview.Text
            myPOSPrintnow = ComboPOSPrintnow.Text
            ' Machine number, location, COM ports, Sameuser, customer display, form size and
            ' display IP are not in the UPDATE. They are only copied into globals here, before
            ' CreateProgramOption runs.
            myMachineNo = TxtMachineNo.Text
            myLocationcode = ComboLocationcode.Text

            myCashdrawerComport = Trim(ComboCashdrawerComport.Text)
            myDisplayComport = Trim(ComboDisplayComport.Text)
            mySameuser = ComboSameuser.Text

            myLinkaccount = Mid(ComboLinkaccount.Text, 1, 1)
            myPointchg = TxtPointchg.Value
            myPointmoney = TxtPointmoney.Value
            myDigitalscale = Trim(TxtDigitalscale.Text)
            myDigitalstcode = mSTDigit
            myDigitalprice = mPriceDigit
            myCusDisplay = ComboCusdisplay.Text
            myFormSize = ComboFormSize.Text
            myCalcStockTotal = ComboCalcstocktotal.Text

            ' A blank IP box is replaced with "Local" both on the form and in
            ' myCusDisplayIPAddress.
            If Trim(TxtIPAddr.Text).Length = 0 Then
                TxtIPAddr.Text = "Local"
            End If
            myCusDisplayIPAddress = TxtIPAddr.Text

            ' The status label is set only when the link code is not "0" and myAccStrConn is not
            ' "N". Otherwise the label keeps its previous text and is not cleared.
            If myLinkaccount <> "0" Then
                If myAccStrConn <> "N" Then
                    Frm_main.AccountLinkStatus.Text = "Accounting Connect : OK ! ( " & myLinkaccount & " )"
                End If
            End If

            '*** Create Program Option File ***
            CreateProgramOption()

            '*** Close Connection ***
            myConn.Close()

            '*** ให้โปรม show screen color ***
            If myFormcolor = "1" Then
                ' Form color codes 1, 2 and 3 map to the Office 2007 Black, Silver and Blue
                ' styles. Any other code leaves the current style in place.
                Frm_main.StyleManager.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Black
            End If
            If myFormcolor = "2" Then
                Frm_main.StyleManager.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Silver
            End If
            If myFormcolor = "3" Then
                Frm_main.StyleManager.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Blue
            End If
            ' The title uses TxtTransday.Text, the control's display text, not myTransday. With
            ' work-round off and no machine number, the title is left unchanged.
            If myWorkround = "Y" Then
                If Trim(myMachineNo).Length > 0 Then
                    Frm_main.Text = "SolveBex.NET  [ " & myMachineNo & " : " & TxtTransday.Text & " ]"
                Else
                    Frm_main.Text = "SolveBex.NET  [ " & TxtTransday.Text & " ]"
                End If
            Else
                If Trim(myMachineNo).Length > 0 Then Frm_main.Text = "SolveBex.NET  [ " & myMachineNo & " ]"
            End If

        Catch ex As Exception
            ' Any failure shows mErrorMsg plus the exception text, and then a rollback is
            ' attempted. Exceptions from Rollback are discarded, which covers a failure raised
            ' before the transaction existed or after it had already committed.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch
            End Try

        Finally
            '*** Close Connection ***
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' All the Seek buttons share one dialog. The box is updated only when the dialog returns
    ''' OK. FilterIndex is one-based, so 1 selects *.mrt.
    ''' </summary>
    Private Sub BtnSeekBilltaxfile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBilltaxfile1.Click
        OpenFileDialog.Filter = "Report file (*.mrt)|*.mrt|All files (*.*)|*.*"
        OpenFileDialog.FilterIndex = 1
        If OpenFileDialog.ShowDialog() = DialogResult.OK Then TxtBilltaxfile1.Text = OpenFileDialog.FileName
    End Sub

    Private Sub BtnSeekBilltaxfile2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBilltaxfile2.Click
        OpenFileDialog.Filter = "Report file (*.mrt)|*.mrt|All files (*.*)|*.*"
        OpenFileDialog.FilterIndex = 1
        If OpenFileDialog.ShowDialog() = DialogResult.OK Then TxtBilltaxfile2.Text = OpenFileDialog.FileName
    End Sub

    Private Sub BtnSeekBilltaxfile3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBilltaxfile3.Click
        OpenFileDialog.Filter = "Report file (*.mrt)|*.mrt|All files (*.*)|*.*"
        OpenFileDialog.FilterIndex = 1
        If OpenFileDialog.ShowDialog() = DialogResult.OK Then TxtBilltaxfile3.Text = OpenFileDialog.FileName
    End Sub

    Private Sub BtnSeekBilltaxfile4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBilltaxfile4.Click
        OpenFileDialog.Filter = "Report file (*.mrt)|*.mrt|All files (*.*)|*.*"
        OpenFileDialog.FilterIndex = 1
        If OpenFileDialog.ShowDialog() = DialogResult.OK Then TxtBilltaxfile4.Text = OpenFileDialog.FileName
    End Sub

    Private Sub BtnSeekBilltaxfile5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBilltaxfile5.Click
        OpenFileDialog.Filter = "Report file (*.mrt)|*.mrt|All files (*.*)|*.*"
        OpenFileDialog.FilterIndex = 1
        If OpenFileDialog.ShowDialog() = DialogResult.OK Then TxtBilltaxfile5.Text = OpenFileDialog.FileName
    End Sub

    ''' <summary>
    ''' The template-file boxes use the same report filter as the tax-file boxes.
    ''' </summary>
    Private Sub BtnSeekBilltmpfile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBilltmpfile1.Click
        OpenFileDialog.Filter = "Report file (*.mrt)|*.mrt|All files (*.*)|*.*"
        OpenFileDialog.FilterIndex = 1
        If OpenFileDialog.ShowDialog() = DialogResult.OK Then TxtBilltmpfile1.Text = OpenFileDialog.FileName
    End Sub

    Private Sub BtnSeekBilltmpfile2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBilltmpfile2.Click
        OpenFileDialog.Filter = "Report file (*.mrt)|*.mrt|All files (*.*)|*.*"
        OpenFileDialog.FilterIndex = 1
        If OpenFileDialog.ShowDialog() = DialogResult.OK Then TxtBilltmpfile2.Text = OpenFileDialog.FileName
    End Sub

    ''' <summary>
    ''' The POS paths are picked the same way. The chosen path is taken as returned and only checked
    ''' later, when the report is loaded.
    ''' </summary>
    Private Sub BtnSeekPOSBilltaxfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekPOSBilltaxfile.Click
        OpenFileDialog.Filter = "Report file (*.mrt)|*.mrt|All files (*.*)|*.*"
        OpenFileDialog.FilterIndex = 1
        If OpenFileDialog.ShowDialog() = DialogResult.OK Then TxtPOSBilltaxfile.Text = OpenFileDialog.FileName
    End Sub

    Private Sub BtnSeekPOSBilltmpfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekPOSBilltmpfile.Click
        OpenFileDialog.Filter = "Report file (*.mrt)|*.mrt|All files (*.*)|*.*"
        OpenFileDialog.FilterIndex = 1
        If OpenFileDialog.ShowDialog() = DialogResult.OK Then TxtPOSBilltmpfile.Text = OpenFileDialog.FileName
    End Sub


    ''' <summary>
    ''' A path that is empty or only whitespace does nothing. A non-blank path is passed to
    ''' DesignReport untrimmed. Each Design button below follows this pattern for its own box.
    ''' </summary>
    Private Sub BtnDesignBilltaxfile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDesignBilltaxfile1.Click
        If Trim(TxtBilltaxfile1.Text).Length > 0 Then
            DesignReport(TxtBilltaxfile1.Text)
        End If
    End Sub

    Private Sub BtnDesignBilltaxfile2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDesignBilltaxfile2.Click
        If Trim(TxtBilltaxfile2.Text).Length > 0 Then
            DesignReport(TxtBilltaxfile2.Text)
        End If
    End Sub

    Private Sub BtnDesignBilltaxfile3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDesignBilltaxfile3.Click
        If Trim(TxtBilltaxfile3.Text).Length > 0 Then
            DesignReport(TxtBilltaxfile3.Text)
        End If
    End Sub

    Private Sub BtnDesignBilltaxfile4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDesignBilltaxfile4.Click
        If Trim(TxtBilltaxfile4.Text).Length > 0 Then
            DesignReport(TxtBilltaxfile4.Text)
        End If
    End Sub

    Private Sub BtnDesignBilltaxfile5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDesignBilltaxfile5.Click
        If Trim(TxtBilltaxfile5.Text).Length > 0 Then
            DesignReport(TxtBilltaxfile5.Text)
        End If
    End Sub

    Private Sub BtnDesignBilltmpfile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDesignBilltmpfile1.Click
        If Trim(TxtBilltmpfile1.Text).Length > 0 Then
            DesignReport(TxtBilltmpfile1.Text)
        End If
    End Sub

    Private Sub BtnDesignBilltmpfile2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDesignBilltmpfile2.Click
        If Trim(TxtBilltmpfile2.Text).Length > 0 Then
            DesignReport(TxtBilltmpfile2.Text)
        End If
    End Sub

    ''' <summary>
    ''' The POS boxes open in the same designer as the other bill layouts, with the same View_sale
    ''' data.
    ''' </summary>
    Private Sub BtnDesignPOSBilltaxfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDesignPOSBilltaxfile.Click
        If Trim(TxtPOSBilltaxfile.Text).Length > 0 Then
            DesignReport(TxtPOSBilltaxfile.Text)
        End If
    End Sub

    Private Sub BtnDesignPOSBilltmpfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDesignPOSBilltmpfile.Click
        If Trim(TxtPOSBilltmpfile.Text).Length > 0 Then
            DesignReport(TxtPOSBilltmpfile.Text)
        End If
    End Sub

    ''' <summary>
    ''' Opens a fresh connection of the configured provider, fills a DataSet from View_sale, loads
    ''' the layout file at mPathfile and opens the Stimulsoft designer with that data registered.
    ''' This lets the layout be edited against View_sale's columns. If myDatabasetype is outside 0
    ''' to 2, neither myConn nor myAdapter is replaced.
    ''' </summary>
    Private Sub DesignReport(ByVal mPathfile As String)

        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select

        ' The report object is created outside Try, so a missing or unreadable layout file raises
        ' its error from Load and is reported by the Catch.
        Dim myReport As New Stimulsoft.Report.StiReport
        Dim mData As DataSet
        Dim mPath, mQuery As String

        mPath = mPathfile
        mQuery = ""
        Try
            ' The wait cursor is restored in Finally, whether or not the designer opened.
            Cursor.Current = Cursors.WaitCursor

            '*** Open Connection ***
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            '*** เรียกพวก fields tables ***
            mQuery = "Select * From View_sale Where Docno='BLANK' "

            '*** เรียกพวกข้อมูลในบิล ***
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    ' myConn is cast to the concrete connection type because each provider's
                    ' command constructor needs its own connection class. The adapter type matches
                    ' the connection created at the start of the method.
                    myAdapter.SelectCommand = New OleDbCommand(mQuery, CType(myConn, OleDbConnection))
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mQuery, CType(myConn, SqlConnection))
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mQuery, CType(myConn, MySqlConnection))
            End Select

            mData = New DataSet
            ' The table is registered under the name View_sale, which is the data source name the
            ' report layout sees.
            myAdapter.Fill(mData, "View_sale")

            '*** เรียกใช้ report ***
            myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            myReport.Load(mPath)
            ' The data is registered after Load, so it binds to the layout just read.
            myReport.RegData(mData)
            myReport.Design()

            '*** Close Connection ***
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Finally closes the connection even after the Try block has already closed it, and
            ' calling Close on a closed ADO.NET connection raises no error.
            Cursor.Current = Cursors.Default
            '*** Close Connection ***
            myConn.Close()
        End Try


    End Sub

End Class
