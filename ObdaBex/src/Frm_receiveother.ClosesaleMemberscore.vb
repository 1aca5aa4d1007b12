' Closes a sale from the receive form, credits the customer's member score and maps function keys
' to printing, the cash drawer, closing and language selection. Closesale reads the customer's
' credit days, then in one transaction may add an Arcard row, zeroes the received and change money
' on Salehead, and writes a log entry. After that commit it calls CalcMemberscore, which uses its
' own transaction. Both methods reuse the shared myConn, myCmd, myTr and mySqldr fields, and
' SqlParam attaches parameters to whatever command myCmd holds at the time.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports MySql.Data.MySqlClient


Partial Public Class Frm_receiveother
   Inherits System.Windows.Forms.Form

   Private Sub Closesale()
      Dim mStr As String = ""
      Dim mSqldr As OleDb.OleDbDataReader
      Dim mTr As OleDb.OleDbTransaction
      Dim mSqlSqldr As SqlClient.SqlDataReader
      Dim mSqlTr As SqlClient.SqlTransaction
      Dim mMySqldr As MySqlDataReader
      Dim mMyTr As MySqlTransaction
      Dim mRecvAr As Decimal
      Dim mKeepItem As Integer

      ' A blank tax document number stops the close before any connection is opened.
      If Trim(LabelTaxdoc.Text) = "" Then
         MessageBox.Show(mClosesaleMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
         Exit Sub
      End If

      ' Provider choice: 0 is OleDb, 1 is SQL Server and 2 is MySQL. Any other value keeps the
      ' previous myConn and myCmd objects.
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

      Try
         ' The shared connection is closed if it is already open, then reopened with the current
         ' connection string.
         With myConn
            If .State = ConnectionState.Open Then
               .Close()
            End If
            .ConnectionString = myStrConn
            .Open()
         End With
         mRecvAr = 0
         ' SqlParam adds to myCmd.Parameters, so the collection is cleared before each statement
         ' is built.
         myCmd.Parameters.Clear()
         mStr = "Select * From Arcode Where Arcode=" & SqlParam("Arcode", Me.LabelArcode.Text)
         With myCmd
            .CommandType = CommandType.Text
            .CommandText = mStr
            .Connection = myConn
            mySqldr = .ExecuteReader
         End With
         ' HasRows is true when the Arcode exists. The due date is then the transaction day plus
         ' Arcreditday, so 30 credit days give a date 30 days after myTransday.
         mySqldr.Read()
         If mySqldr.HasRows = True Then
            mRecvAr = mySqldr.Item("Arcreditmoney")
            With TxtDateline
               .DateTime = DateAdd(DateInterval.Day, mySqldr.Item("Arcreditday"), myTransday)
            End With
         End If
         mySqldr.Close()

         ' The Arcode lookup above runs outside this transaction. Everything from here to the
         ' commit succeeds or is rolled back together.
         myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)


         ' Only sales whose type label starts with "2" get an Arcard row.
         If Mid(LabelSaletype.Text, 1, 1) = "2" Then
            myCmd.Parameters.Clear()
            mStr = "Select Max(Item) As Maxitem " & _
                   "From Arcard "
            ' The maximum is read under a lock held until commit, so another till's close waits for it.
            If myDatabasetype = 1 Then mStr = mStr & "With (Updlock, Holdlock) "
            If myDatabasetype = 2 Then mStr = mStr & "For Update "
            With myCmd
               .CommandType = CommandType.Text
               .CommandText = mStr
               .Connection = myConn
               .Transaction = myTr
               mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' An empty table or a null maximum leaves this at 0, so the first row gets Item 1. A
            ' maximum of 41 gives Item 42.
            mKeepItem = 0
            If mySqldr.HasRows = True Then
               If IsDBNull(mySqldr.Item("Maxitem")) = False Then
                  mKeepItem = mySqldr.Item("Maxitem")
               End If
            End If
            mySqldr.Close()

            myCmd.Parameters.Clear()
            mStr = "Insert Into Arcard (Arcode,Item,Days,Times,Refdoc,Taxdoc,Dateline,Part," & _
                   " Totalmoney,Totalpayment,Totalreduce,Totaladd,Totalcredit,Status,Refarinvoice) " & _
                   "Values (" & SqlParam("Arcode", Me.LabelArcode.Text) & ","
            ' Only Arcode, Refdoc and Taxdoc are bound as parameters. The item, dates, time and
            ' amounts are written as literals. Totalmoney and Totalcredit both take the form
            ' total, and the payment, reduce and add columns start at zero.
            mStr = mStr & "" & mKeepItem + 1 & ","
            mStr = mStr & "'" & CheckDate(myTransday) & "',"
            mStr = mStr & "'" & Timenow() & "',"
            mStr = mStr & SqlParam("Refdoc", Me.LabelDocno.Text) & ","
            mStr = mStr & SqlParam("Taxdoc", Me.LabelTaxdoc.Text) & ","
            mStr = mStr & "'" & CheckDate(TxtDateline.DateTime) & "',"
            mStr = mStr & "'POS',"
            ' A non-numeric total makes CDec throw, which sends control to the Catch and rolls
            ' back the transaction.
            mStr = mStr & "" & CDec(TxtTotalmoney.Text) & ","
            mStr = mStr & "0.0,"
            mStr = mStr & "0.0,"
            mStr = mStr & "0.0,"
            mStr = mStr & "" & CDec(TxtTotalmoney.Text) & ","
            mStr = mStr & "'X',"
            mStr = mStr & "'')"
            With myCmd
               .CommandType = CommandType.Text
               .CommandText = mStr
               .Connection = myConn
               .Transaction = myTr
               .ExecuteNonQuery()
            End With
         End If


         myCmd.Parameters.Clear()
         ' Received money and change on the sale header are reset to zero for this document.
         mStr = "Update Salehead  Set "
         mStr = mStr & "Recvmoney=" & 0.0 & ","
         mStr = mStr & "Changemoney=" & 0.0 & " "
         mStr = mStr & "Where Docno=" & SqlParam("Docno", Me.LabelDocno.Text) & " "
         With myCmd
            .CommandType = CommandType.Text
            .CommandText = mStr
            .Connection = myConn
            .Transaction = myTr
            .ExecuteNonQuery()
         End With

         myCmd.Parameters.Clear()
         ' The log writer matches the provider. Each one receives the open connection, command and
         ' transaction so the "A" entry commits with the sale.
         Select Case myDatabasetype
            Case 0
               SaveLogAccess("POS " & myMachineNo, myFormName, Me.LabelDocno.Text, "A", "", myConn, myCmd, myTr)
            Case 1
               SaveLogSQLServer("POS " & myMachineNo, myFormName, Me.LabelDocno.Text, "A", "", myConn, myCmd, myTr)
            Case 2
               SaveLogMySQL("POS " & myMachineNo, myFormName, Me.LabelDocno.Text, "A", "", myConn, myCmd, myTr)
         End Select
         ' The score update runs after this commit. A failure inside CalcMemberscore is caught and
         ' reported there, so the sale stays committed and the form still closes.
         myTr.Commit()
         myConn.Close()

         '********* คำนวณคะแนน MemberScore **********

         CalcMemberscore( _
                          Frm_main.LabelArcode.Text, _
                          Frm_main.TxtDays.DateTime, _
                          CDec(TxtTotalmoney.Text), _
                          "Add", _
                          Mid(Frm_main.LabelTaxtype.Text, 1, 1))

         ' The result flag is set before Me.Close so it can still be read after the form is gone.
         myFormParameterStrB = "CloseSale"
         Me.Close()

      Catch ex As Exception
         MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
         ' The inner Try ignores a failed rollback, for example when the error happened before
         ' BeginTransaction and myTr is not from this connection.
         Try
            myTr.Rollback()
         Catch
         End Try
      Finally
         ' The connection is closed on every path, including after a successful commit.
         myConn.Close()
      End Try

   End Sub

   ''' <summary>
   ''' Changes a member's score by one point per whole Scorecondition amount. For example, a total
   ''' of 1250 with Scorecondition 100 gives floor(12.5) = 12 points, added in "Add" mode and
   ''' subtracted otherwise. Points are given only if the member has an Armember row with Keepscore
   ''' 'Y' whose membership period covers mCurrday. They are skipped when Scorecondition or the
   ''' total is zero, or the sale type is "3" or "4". The zero check also prevents division by zero.
   ''' Errors are shown and rolled back here, not passed to the caller.
   ''' </summary>
   Private Sub CalcMemberscore(ByVal mArcode As String, ByVal mCurrday As Date, ByVal mTotalall As Decimal, ByVal mMode As String, ByVal mSaletype As String)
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

      Dim mStr As String = ""
      Dim mSqldr As OleDb.OleDbDataReader
      Dim mTr As OleDb.OleDbTransaction
      Dim mSqlSqldr As SqlClient.SqlDataReader
      Dim mSqlTr As OleDb.OleDbTransaction
      Dim mMySqldr As MySqlDataReader
      Dim mMyTr As OleDb.OleDbTransaction
      Dim mKeepscore As Boolean = False
      Dim mCalcItem As String
      Dim mCheckScorecondition As Decimal = 0
      Dim mCheckMemberscore As Decimal = 0
      Dim mCalcMemberscore As Decimal

      Try
         With myConn
            If .State = ConnectionState.Open Then
               .Close()
            End If
            .ConnectionString = myStrConn
            .Open()
         End With
         myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

         myCmd.Parameters.Clear()
         mStr = "Select * From Armember " & _
                "Where Arcode=" & SqlParam("Arcode", mArcode) & " " & _
                "And Keepscore = 'Y' " & _
                "And " & SeekDate(mCurrday) & " " & _
                "Between Memberbeginday And Memberendday "

         With myCmd
            .CommandType = CommandType.Text
            .CommandText = mStr
            .Connection = myConn
            .Transaction = myTr
            mySqldr = .ExecuteReader
         End With
         ' When several rows match, only the first row read supplies Scorecondition and the
         ' current score.
         mySqldr.Read()
         If mySqldr.HasRows = False Then
            mCheckScorecondition = 0
            mCheckMemberscore = 0
            mKeepscore = False
         Else
            mCheckScorecondition = mySqldr.Item("Scorecondition")
            mCheckMemberscore = mySqldr.Item("Memberscore")
            mKeepscore = True
         End If
         mySqldr.Close()

         If mCheckScorecondition = 0 Or mTotalall = 0 Or mSaletype = "3" Or mSaletype = "4" Then
            mKeepscore = False
         End If

         If mKeepscore Then
            mCalcItem = Math.Floor(mTotalall / mCheckScorecondition)
            mCalcMemberscore = 0
            If mMode = "Add" Then
               mCalcMemberscore = mCheckMemberscore + CDec(mCalcItem)
            Else
               mCalcMemberscore = mCheckMemberscore - CDec(mCalcItem)
            End If
            myCmd.Parameters.Clear()
            mStr = "Update Armember Set "
            ' The statement adds the difference to the stored score instead of writing an absolute
            ' value, so a change made by another session between the read and this update is kept.
            ' The WHERE clause filters by Arcode alone.
            mStr = mStr & "Memberscore=Memberscore+(" & (mCalcMemberscore - mCheckMemberscore) & ") "
            mStr = mStr & " Where Arcode =" & SqlParam("Arcode", mArcode) & " "
            With myCmd
               .CommandType = CommandType.Text
               .CommandText = mStr
               .Connection = myConn
               .Transaction = myTr
               .ExecuteNonQuery()
            End With
         End If


         ' Without this commit, a run where no points apply would still leave the read transaction
         ' open.
         myTr.Commit()
         myConn.Close()

      Catch ex As Exception
         MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
         Try
            myTr.Rollback()
         Catch
         End Try
      Finally
         myConn.Close()
      End Try
   End Sub

   Private Function SqlParam(ByVal mName As String, ByVal mValue As Object) As String
      Dim mParam As IDbDataParameter = myCmd.CreateParameter()
      mParam.ParameterName = "@" & mName
      mParam.Value = mValue
      myCmd.Parameters.Add(mParam)
      If myDatabasetype = 0 Then
         Return "?"
      End If
      Return "@" & mName
   End Function

   ''' <summary>
   ''' F5 prints, F6 opens the cash drawer and F12 runs Closesale. Ctrl+L opens the language form
   ''' for this screen unless myVersion is "SS".
   ''' </summary>
   Private Sub Frm_receiveother_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
      If e.KeyCode = Keys.F5 Then
         PrintBilling()
      End If
      If e.KeyCode = Keys.F6 Then
         OpenCashdrawer()
      End If
      If e.KeyCode = Keys.F12 Then
         Closesale()
      End If
      If e.Control And e.KeyCode = Keys.L Then
         If myVersion = "SS" Then
            Exit Sub
         End If
         ' The form name is passed to the language dialog through this shared field before the
         ' dialog opens.
         myFormParameterStrA = "Frm_posreceiveother"
         Dim p As New Frm_language
         With p
            .Location = New Point(129, 101)
         End With
         p.ShowDialog()
         p.Dispose()
      End If
   End Sub


End Class
