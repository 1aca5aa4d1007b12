' Prints the bill for the sale shown on this form and adjusts a member's loyalty score for a sale.
' PrintCustomBill loads the sale's rows by the document number in LabelDocno and works out a
' payment-method label. It then picks a tax or temporary bill template, fills report variables,
' and either prints or opens the report designer. CalcMemberscore reads the member's scoring rule
' inside a transaction, then adds or subtracts floor(total / Scorecondition) points. Both methods
' replace the shared myConn and myCmd fields with new provider objects chosen by myDatabasetype (0
' OleDb, 1 SQL Server, 2 MySQL), discarding whatever those fields held before.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevComponents.DotNetBar
Imports Infragistics.Win.UltraWinEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Dialogs
Partial Public Class Frm_receivecashmoney
    Inherits System.Windows.Forms.Form

#Region "Functions&Procedures"

#Region "Print"

   ''' <summary>
   ''' Maps the trimmed length of mNum to an offset in steps of 5: lengths 4 through 12 give 0
   ''' through 40, so "123456" (length 6) gives 10. Any other length, shorter or longer, also gives
   ''' 0.
   ''' </summary>
   Public Function CountDigit(ByVal mNum As String) As Integer

      Dim mResult As Integer = 0

      If Trim(mNum).Length = 4 Then ' หน่วย
         mResult = 0
      End If

      If Trim(mNum).Length = 5 Then ' สิบ   
         mResult = 5
      End If

      If Trim(mNum).Length = 6 Then ' ร้อย   
         mResult = 10
      End If

      If Trim(mNum).Length = 7 Then ' พัน   
         mResult = 15
      End If

      If Trim(mNum).Length = 8 Then ' หมื่น   
         mResult = 20
      End If

      If Trim(mNum).Length = 9 Then ' แสน   
         mResult = 25
      End If

      If Trim(mNum).Length = 10 Then ' ล้าน   
         mResult = 30
      End If

      If Trim(mNum).Length = 11 Then ' สิบล้าน   
         mResult = 35
      End If

      If Trim(mNum).Length = 12 Then ' ร้อยล้าน   
         mResult = 40
      End If

      Return mResult

   End Function
   Private Sub PrintCustomBill(ByVal mChkprintdata As String)

      ' Any myDatabasetype other than 0, 1 or 2 leaves myConn and myCmd as they were, and the code
      ' below then uses those objects.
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

      Dim ds As DataSet

      Dim mRepfile As String
      Dim mSql As String
      Dim mPayby As String

      Dim ProductReport As New Stimulsoft.Report.StiReport()

      mRepfile = ""
      mSql = ""
      mPayby = ""

      Try
         Cursor.Current = Cursors.WaitCursor

         ' The connection is closed before its ConnectionString is set, because ADO.NET
         ' connections only accept a new connection string while closed.
         With myConn
            If .State = ConnectionState.Open Then
               .Close()
            End If
            .ConnectionString = myStrConn
            .Open()
         End With

         mSql = "Select * From View_sale Where Docno = @Docno Order By Item "
         Select Case myDatabasetype
            Case 0
               myAdapter = New OleDbDataAdapter
               myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
            Case 1
               myAdapter = New SqlDataAdapter
               myAdapter.SelectCommand = New SqlCommand(mSql, myConn)
            Case 2
               myAdapter = New MySqlDataAdapter
               myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
         End Select
         myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", LabelDocno.Text)

         ds = New DataSet
         myAdapter.Fill(ds, "View_sale")

         '------------------------------------------------- Report -------------------------------------------------
         If mChkprintdata = "P" Then
            ' The empty-sale check applies only to printing ("P"). Any other mode opens the
            ' designer even when there are no rows, so templates can be edited without a sale.
            If ds.Tables("View_sale").Rows.Count = 0 Then
               Cursor.Current = Cursors.Default
               MessageBox.Show(mNoDataMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
               myConn.Close()
               Return
            End If
         End If

         ' A sale type label starting with "1" takes the payment method from the stored cash
         ' record. Otherwise the label itself, from its fifth character to the end, is used; for a
         ' 10-character label that is characters 5 through 10.
         If Mid(Frm_main.LabelSaletype.Text, 1, 1) = "1" Then
            mSql = "Select * From Cashdetail  Where Srcdoc ='Frm_sale' And Refdoc=@Refdoc Order by Item "
            Select Case myDatabasetype
               Case 0
                  myAdapter = New OleDbDataAdapter
                  myAdapter.SelectCommand = New OleDbCommand(mSql, myConn)
               Case 1
                  myAdapter = New SqlDataAdapter
                  myAdapter.SelectCommand = New SqlCommand(mSql, myConn)
               Case 2
                  myAdapter = New MySqlDataAdapter
                  myAdapter.SelectCommand = New MySqlCommand(mSql, myConn)
            End Select
            myAdapter.SelectCommand.Parameters.AddWithValue("@Refdoc", LabelDocno.Text)

            myAdapter.Fill(ds, "Cashdetail")

            ' Only the first Cashdetail row (lowest Item) decides the label. A Paytype outside 1
            ' to 5 leaves mPayby empty.
            If ds.Tables("Cashdetail").Rows.Count > 0 Then

               If myLanguage = "TH" Then

                  If ds.Tables("Cashdetail").Rows(0).Item("Paytype") = "1" Then
                     mPayby = "เงินสด"
                  End If

                  If ds.Tables("Cashdetail").Rows(0).Item("Paytype") = "2" Then
                     mPayby = "บัตรเครดิต"
                  End If

                  If ds.Tables("Cashdetail").Rows(0).Item("Paytype") = "3" Then
                     mPayby = "เช็ค"
                  End If

                  If ds.Tables("Cashdetail").Rows(0).Item("Paytype") = "4" Then
                     mPayby = "เงินโอน"
                  End If

                  If ds.Tables("Cashdetail").Rows(0).Item("Paytype") = "5" Then
                     mPayby = "อื่นๆ"
                  End If

               Else

                  If ds.Tables("Cashdetail").Rows(0).Item("Paytype") = "1" Then
                     mPayby = "Cash"
                  End If

                  If ds.Tables("Cashdetail").Rows(0).Item("Paytype") = "2" Then
                     mPayby = "Credit card"
                  End If

                  If ds.Tables("Cashdetail").Rows(0).Item("Paytype") = "3" Then
                     mPayby = "Chque"
                  End If

                  If ds.Tables("Cashdetail").Rows(0).Item("Paytype") = "4" Then
                     mPayby = "Transfer"
                  End If

                  If ds.Tables("Cashdetail").Rows(0).Item("Paytype") = "5" Then
                     mPayby = "Other"
                  End If

               End If

            End If

         Else
            Dim mArr1 As String
            Dim mLength As Integer
            mArr1 = Trim(Frm_main.LabelSaletype.Text)
            mLength = Trim(Frm_main.LabelSaletype.Text).Length
            mPayby = Mid(mArr1, 5, mLength)

         End If

         Dim mTaxtype As String = ""
         ' Taxtype comes from the first sale row. Values 1 and 2 choose the tax receipt template;
         ' anything else, including the empty value when there are no rows, chooses the temporary
         ' bill. Print bill type "4" swaps in the configured custom file for either case.
         If ds.Tables("View_sale").Rows.Count > 0 Then
            mTaxtype = Trim(ds.Tables("View_sale").Rows(0).Item("Taxtype"))
         End If

         If mTaxtype = "1" Or mTaxtype = "2" Then
            mRepfile = myReportPath & "\" & "Rep_saletaxbillreceipttax.mrt"

            If myPOSPrintbilltype = "4" Then
               mRepfile = myPOSBilltaxfile
            End If
         Else
            mRepfile = myReportPath & "\" & "Rep_saletempbill.mrt"

            If myPOSPrintbilltype = "4" Then
               mRepfile = myPOSBilltmpfile
            End If
         End If

         ' The template is loaded and compiled before any variables are assigned, so the indexer
         ' writes the values into the compiled report.
         ProductReport.ScriptLanguage = StiReportLanguageType.VB
         ProductReport.Load(mRepfile)
         ProductReport.Compile()

         ProductReport("Companyname") = myCompanyName
         ProductReport("Companyaddr1") = myCompanyAddr1
         ProductReport("Companyaddr2") = myCompanyAddr2
         ProductReport("Companytel") = myCompanyTel
         ProductReport("Companysname") = myCompanySName
         ProductReport("Companyfax") = myCompanyFax
         ProductReport("Companymail") = myCompanyMail
         ProductReport("Companyreg") = myCompanyReg
         ProductReport("Companytax") = myCompanyTax
         ProductReport("Companyweb") = myCompanyWeb

         ProductReport("Printname") = myUserName
         ProductReport("Personname") = LabelPersonname.Text
         ProductReport("Point") = LbMemberscore.Text
         ProductReport("Payby") = mPayby

         ' The amount in Thai words is built from TxtTotalmoney only in Thai mode; otherwise the
         ' variable is blank.
         If myLanguage = "TH" Then
            ProductReport("Thaibaht") = ThaiBaht(TxtTotalmoney.Text)
         Else
            ProductReport("Thaibaht") = ""
         End If
         ' Registering the whole DataSet exposes View_sale, and Cashdetail when it was filled, to
         ' the template under those table names.
         ProductReport.RegData(ds)

         ' In print mode, myPOSPrintbillpreview "Y" shows an on-screen preview; any other value
         ' prints directly without a printer dialog.
         If mChkprintdata = "P" Then

            If myPOSPrintbillpreview = "Y" Then
               ProductReport.Show()
            Else
               ProductReport.Print(False)
            End If

         Else
            ProductReport.Design()
         End If

         myConn.Close()


      Catch ex As Exception

         ' Errors are only reported. The Finally block resets the cursor and closes the connection
         ' on every path, including the early Return above.
         MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

      Finally

         Cursor.Current = Cursors.Default
         myConn.Close()

      End Try

   End Sub
#End Region

#Region "CalcMemberscore"
   ''' <summary>
   ''' mMode "Add" awards points for mTotalall; any other mode takes the same number of points away.
   ''' Sale types 3 and 4 never change the score, and no score changes unless the member is found.
   ''' </summary>
   Private Sub CalcMemberscore(ByVal mArcode As String, ByVal mCurrday As Date, ByVal mTotalall As Decimal, ByVal mMode As String, ByVal mSaletype As String)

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

      Dim mSql As String = ""
      Dim mXstatus As Boolean
      Dim mMemberscore As Decimal
      Dim mScorecondition As Decimal
      Dim mCalscore As String
      Dim mResultpoint As Decimal

      mXstatus = False
      mScorecondition = 0
      mMemberscore = 0

      Try

         With myConn
            If .State = ConnectionState.Open Then
               .Close()
            End If
            .ConnectionString = myStrConn
            .Open()

         End With

         ' The member read and the score update share this transaction, and the update changes the
         ' stored score by the difference rather than writing a total.
         myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

         ' A member qualifies only with Keepscore 'Y' and with mCurrday inside the membership
         ' period. The date is placed into the SQL text through SeekDate, while Arcode is passed
         ' as a parameter.
         mSql = "Select * From Armember Where Arcode=@Arcode And Keepscore = 'Y' And " & SeekDate(mCurrday) & " Between Memberbeginday And Memberendday "


         With myCmd
            .CommandType = CommandType.Text
            .CommandText = mSql
            .Connection = myConn
            .Transaction = myTr
            .Parameters.Clear()
            .Parameters.AddWithValue("@Arcode", mArcode)
            mySqldr = .ExecuteReader
         End With

         ' Read is called before HasRows is checked. When no member matches, the rule stays 0 and
         ' no update happens; when several rows match, only the first one counts.
         mySqldr.Read()

         If mySqldr.HasRows = False Then
            mScorecondition = 0
            mMemberscore = 0
            mXstatus = False
         Else
            mScorecondition = mySqldr.Item("Scorecondition")
            mMemberscore = mySqldr.Item("Memberscore")
            mXstatus = True
         End If

         mySqldr.Close()

         ' A zero Scorecondition also guards the division below against dividing by zero.
         If mScorecondition = 0 Or mTotalall = 0 Or mSaletype = "3" Or mSaletype = "4" Then
            mXstatus = False
         End If

         If mXstatus = True Then

            ' Points are whole units of Scorecondition: a total of 1,250 with a condition of 100
            ' gives 12, and 99 gives 0. The result is held in a String and implicitly converted
            ' back to a number in the arithmetic below.
            mCalscore = Math.Floor(mTotalall / mScorecondition)

            mResultpoint = 0

            If mMode = "Add" Then
               mResultpoint = mMemberscore + mCalscore
            Else
               mResultpoint = mMemberscore - mCalscore
            End If

            mSql = "Update Armember Set "
            ' The delta (mResultpoint - mMemberscore) equals plus or minus the earned points.
            ' Applying it to the stored column keeps any change made after the read, instead of
            ' overwriting it. Example: score 40, 12 points, Add gives 52, and the SQL adds (12);
            ' any other mode adds (-12).
            mSql = mSql & "Memberscore=Memberscore+(" & (mResultpoint - mMemberscore) & ") "
            mSql = mSql & " Where Arcode =@Arcode "

            With myCmd
               .CommandType = CommandType.Text
               .CommandText = mSql
               .Connection = myConn
               .Transaction = myTr
               .Parameters.Clear()
               .Parameters.AddWithValue("@Arcode", mArcode)
               .ExecuteNonQuery()

            End With

         End If

         ' The commit runs even when no update was issued, which ends the transaction that was
         ' opened for the read.
         myTr.Commit()

         myConn.Close()

      Catch ex As Exception

         MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

         Try

            ' The rollback has its own Try so that a failure here, for example when the
            ' transaction was never started, does not escape the handler.
            myTr.Rollback()

         Catch
         End Try


      Finally
         myConn.Close()
      End Try

   End Sub
#End Region

#End Region


End Class
