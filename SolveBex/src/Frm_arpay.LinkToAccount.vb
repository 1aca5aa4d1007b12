' Posts a receipt from this form as a journal entry in an accounting database. It opens a
' connection for the configured database kind and reserves the next GJtemphead ID. It then builds
' debit lines in the in-memory GJtempdetail table from the cash rows and any tax amount, and adds
' one credit line for the receivable account. Finally it writes one header row and every detail
' row. All reads and writes share one command object and one ReadCommitted transaction on
' myAccConn, which is committed only after the last detail insert.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_arpay
    Inherits System.Windows.Forms.Form

#Region "Link To Account"
 
    ''' <summary>
    ''' Reads the form's totals, date, time, document number and name fields directly, so these must
    ''' be filled in before the call; it returns nothing and reports a failure only through the
    ''' message box.
    ''' </summary>
    Private Sub LinkToAccount()
        ' Skips all work when linking is set to "0" or the account connection string is "N".
        If myLinkaccount = "0" Or myAccStrConn = "N" Then Exit Sub

        ' Must run before the loops below, which read, update and add rows in mDsTemp's
        ' GJtempdetail table; every row in that table is written out at the end, including any
        ' rows that were already there.
        Call SetDsTemp()

        ' Picks the matching provider classes so the same code drives Access, SQL Server or MySQL;
        ' if the value matches no case, the previous connection and command objects are reused.
        Select Case myDatabasetype
            Case DatabaseType.msAccess
                myAccConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case DatabaseType.msSqlServer
                myAccConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case DatabaseType.mySql
                myAccConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim SqlReadH As String = ""
        Try

            With myAccConn
                ' A connection string can't be changed while the connection is open, so any open
                ' connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With
            ' Every command below is tied to this transaction, so the header and detail inserts
            ' become visible together at Commit or are undone together on Rollback.
            myTr = myAccConn.BeginTransaction(IsolationLevel.ReadCommitted)

            Dim mID As Integer = 0
            ' The next ID is the largest existing ID plus one; on an empty table Max returns NULL,
            ' mID stays 0, and the first entry gets ID 1.
            SqlReadH = "Select Max(ID) As mMax From GJtemphead "
            ' For type 1 a SQL Server table hint is added, and for type 2 a FOR UPDATE clause, so
            ' the read takes locks held until the transaction ends; this is meant to stop two
            ' concurrent postings from taking the same ID.
            If myDatabasetype = 1 Then SqlReadH = SqlReadH & "With (Updlock, Holdlock) "
            If myDatabasetype = 2 Then SqlReadH = SqlReadH & "For Update "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SqlReadH
                .Connection = myAccConn
                ' Set on every reuse of myCmd, because a command run on a connection with a
                ' pending local transaction has to carry that transaction.
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("mMax")) Then mID = mySqldr.Item("mMax")
            End If
            mySqldr.Close()
            mID = mID + 1

            ' Count numbers the debit lines; it advances once per cash row even when the row is
            ' blank, its account is missing or it is merged, so Item numbers can have gaps.
            Dim Count As Integer = 1

            Dim mAcccode As String = ""
            Dim mAccDes As String = ""
            Dim mAccgroup As String = ""
            Dim mAccmaincode As String = ""
            Dim mAccmaindes As String = ""
            Dim mAcctype As String = ""

            Dim mDabit As Decimal = 0.0
            Dim mCredit As Decimal = 0.0

            ' Tcash sums all debits and becomes the header's Totaldabit; Tar holds the credit
            ' total that becomes Totalcredit.
            Dim Tcash As Decimal = 0.0
            Dim Tar As Decimal = 0.0
            Dim Tarvat As Decimal = 0.0

            Dim mhasrecord As Boolean = True
            For i As Integer = 0 To myDsCash.Tables("View_cash").Rows.Count - 1

                ' Cash rows with a blank account code are skipped, and so are rows whose code is
                ' not found in Acccode; neither kind adds anything to Tcash.
                If Trim(myDsCash.Tables("View_cash").Rows(i).Item("Acccode")).Length > 0 Then
                    mAcccode = myDsCash.Tables("View_cash").Rows(i).Item("Acccode")

                    ' The code is looked up in the chart of accounts, and its description, group
                    ' and main account are copied onto the journal line; quotes are doubled so the
                    ' value stays a single SQL string literal.
                    SqlReadH = "Select * From  Acccode Where Acccode = '" & Replace(mAcccode, "'", "''") & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = SqlReadH
                        .Connection = myAccConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mAcccode = mySqldr.Item("Acccode")
                        mAccDes = mySqldr.Item("Accdes")
                        mAccgroup = mySqldr.Item("Accgroup")
                        mAccmaincode = mySqldr.Item("Accmaincode")
                        mAccmaindes = mySqldr.Item("Accmaindes")
                        mAcctype = "D"
                        mDabit = myDsCash.Tables("View_cash").Rows(i).Item("Cashmoney")
                        Tcash = Tcash + mDabit
                        mCredit = 0.0
                        mhasrecord = True
                    Else
                        mhasrecord = False
                    End If

                    mySqldr.Close()

                    If mhasrecord = True Then
                        Dim Y As Integer = 0
                        Dim mFound As Boolean = False
                        Dim mDefdabit As Decimal = 0.0

                        ' Merges by account code: if a line for this account already exists, its
                        ' Dabit is increased, so two cash rows of 500 and 300 on the same account
                        ' give one line of 800; the loop does not stop at the first match.
                        For Y = 0 To mDsTemp.Tables("GJtempdetail").Rows.Count - 1
                            If mAcccode = mDsTemp.Tables("GJtempdetail").Rows(Y).Item("Acccode") Then
                                mDefdabit = mDsTemp.Tables("GJtempdetail").Rows(Y).Item("Dabit")
                                mFound = True
                                mDsTemp.Tables("GJtempdetail").Rows(Y).Item("Dabit") = mDefdabit + mDabit
                            End If
                        Next
                        If mFound = False Then
                            Dim Rw As DataRow
                            Rw = mDsTemp.Tables("GJtempdetail").NewRow
                            Rw("ID") = mID

                            Dim mItm As String = ""

                            ' Item is "1" followed by Count padded to three digits: Count 3 gives
                            ' 1003, Count 12 gives 1012, and Count 150 gives 1150.
                            If Count < 10 Then
                                mItm = "100" & Count
                            ElseIf Count >= 10 And Count < 100 Then
                                mItm = "10" & Count
                            Else
                                mItm = "1" & Count
                            End If

                            Rw("Item") = CInt(mItm)
                            Rw("Acccode") = mAcccode
                            Rw("Accdes") = mAccDes
                            Rw("Accgroup") = mAccgroup
                            Rw("Accmaincode") = mAccmaincode
                            Rw("Accmaindes") = mAccmaindes
                            Rw("Acctype") = mAcctype
                            Rw("Comments") = ""
                            Rw("Dabit") = mDabit
                            Rw("Credit") = mCredit
                            mDsTemp.Tables("GJtempdetail").Rows.Add(Rw)
                        End If
                    End If
                End If
                Count = Count + 1
            Next

            ' A tax amount above zero becomes its own debit line on myArholdtaxacc and is added to
            ' Tcash. It is not merged with the cash lines and takes the next Count after the cash
            ' rows, so it is Item 1004 after three cash rows.
            If TxtTotaltaxcost.Value > 0 Then
                SqlReadH = "Select * From  Acccode Where Acccode = '" & Replace(myArholdtaxacc, "'", "''") & "' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = SqlReadH
                    .Connection = myAccConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mAcccode = mySqldr.Item("Acccode")
                    mAccDes = mySqldr.Item("Accdes")
                    mAccgroup = mySqldr.Item("Accgroup")
                    mAccmaincode = mySqldr.Item("Accmaincode")
                    mAccmaindes = mySqldr.Item("Accmaindes")
                    mAcctype = "D"
                    mDabit = TxtTotaltaxcost.Value
                    Tcash = Tcash + mDabit
                    mCredit = 0.0
                    mhasrecord = True
                Else
                    mhasrecord = False
                End If

                mySqldr.Close()

                If mhasrecord = True Then
                    Dim Rw As DataRow
                    Rw = mDsTemp.Tables("GJtempdetail").NewRow
                    Rw("ID") = mID

                    Dim mItm As String = ""

                    If Count < 10 Then
                        mItm = "100" & Count
                    ElseIf Count >= 10 And Count < 100 Then
                        mItm = "10" & Count
                    Else
                        mItm = "1" & Count
                    End If

                    Rw("Item") = CInt(mItm)
                    Rw("Acccode") = mAcccode
                    Rw("Accdes") = mAccDes
                    Rw("Accgroup") = mAccgroup
                    Rw("Accmaincode") = mAccmaincode
                    Rw("Accmaindes") = mAccmaindes
                    Rw("Acctype") = mAcctype
                    Rw("Comments") = ""
                    Rw("Dabit") = mDabit
                    Rw("Credit") = mCredit
                    mDsTemp.Tables("GJtempdetail").Rows.Add(Rw)
                End If
            End If

            ' Credit lines restart numbering at 1 with the prefix 2, so the receivable line is
            ' Item 2001, higher than the debit items.
            Count = 1

            ' One credit line on mAracc carries the money received plus the tax: with 1,000
            ' received and 30 tax the credit is 1,030, matching cash debits of 1,000 plus the 30
            ' tax debit. If the account is blank or not found, no credit line is added and Tar
            ' stays 0.
            If Trim(mAracc).Length > 0 Then
                SqlReadH = "Select * From  Acccode Where Acccode = '" & Replace(mAracc, "'", "''") & "' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = SqlReadH
                    .Connection = myAccConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mhasrecord = True
                    mAcccode = mySqldr.Item("Acccode")
                    mAccDes = mySqldr.Item("Accdes")
                    mAccgroup = mySqldr.Item("Accgroup")
                    mAccmaincode = mySqldr.Item("Accmaincode")
                    mAccmaindes = mySqldr.Item("Accmaindes")
                    mAcctype = "C"
                    mDabit = 0.0
                    mCredit = TxtTotalreceivemoney.Value + TxtTotaltaxcost.Value
                    Tar = mCredit
                Else
                    mhasrecord = False
                End If

                mySqldr.Close()

                If mhasrecord = True Then
                    Dim Rw As DataRow
                    Rw = mDsTemp.Tables("GJtempdetail").NewRow
                    Rw("ID") = mID

                    Dim mItm As String = ""

                    If Count < 10 Then
                        mItm = "200" & Count
                    ElseIf Count >= 10 And Count < 100 Then
                        mItm = "20" & Count
                    Else
                        mItm = "2" & Count
                    End If

                    Rw("Item") = CInt(mItm)
                    Rw("Acccode") = mAcccode
                    Rw("Accdes") = mAccDes
                    Rw("Accgroup") = mAccgroup
                    Rw("Accmaincode") = mAccmaincode
                    Rw("Accmaindes") = mAccmaindes
                    Rw("Acctype") = mAcctype
                    Rw("Comments") = ""
                    Rw("Dabit") = mDabit
                    Rw("Credit") = mCredit
                    mDsTemp.Tables("GJtempdetail").Rows.Add(Rw)
                End If
            End If

            Dim mLinkdes As String = ""
            ' The header description joins the message prefix with the title and name fields,
            ' separated by spaces.
            mLinkdes = mARMsg & " " & TxtArtitle.Text & " " & TxtArname.Text

            ' Mapcode and Description2 are left empty, Beginacc is 'T' and Postdata is 'N'. The
            ' totals come from Tcash and Tar and are written unquoted, in their string form.
            SqlReadH = "Insert Into GJtemphead (ID,Days,Times,Mapcode,Description1,Description2,Sourcedoc,Refdoc,Beginacc,Totaldabit,Totalcredit,Usercode,Postdata) "
            SqlReadH = SqlReadH & "Values (" & mID & ","
            SqlReadH = SqlReadH & "'" & CheckDate(TxtDays.DateTime) & "',"
            SqlReadH = SqlReadH & "'" & Replace(TxtTimes.Text, "'", "''") & "',"
            SqlReadH = SqlReadH & "'',"
            SqlReadH = SqlReadH & "'" & Replace(mLinkdes, "'", "''") & "',"
            SqlReadH = SqlReadH & "'',"
            SqlReadH = SqlReadH & "'" & Replace(mSourcedoc, "'", "''") & "',"
            SqlReadH = SqlReadH & "'" & Replace(TxtDocno.Text, "'", "''") & "',"
            SqlReadH = SqlReadH & "'T',"
            SqlReadH = SqlReadH & "" & (Tcash) & ","
            SqlReadH = SqlReadH & "" & (Tar) & ","
            SqlReadH = SqlReadH & "'" & Replace(myUserCode, "'", "''") & "',"
            SqlReadH = SqlReadH & "'N')"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = SqlReadH
                .Connection = myAccConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With


            ' Writes every row of the temp table under the same transaction; Comments is always
            ' stored empty, whatever the row holds.
            For i As Integer = 0 To mDsTemp.Tables("GJtempdetail").Rows.Count - 1
                SqlReadH = "Insert Into GJtempdetail(ID,Item,Acccode,Accdes,Accgroup,Accmaincode,Accmaindes,Acctype,Comments,Dabit,Credit)"
                SqlReadH = SqlReadH & "Values (" & (mDsTemp.Tables("GJtempdetail").Rows(i).Item("ID")) & ","
                SqlReadH = SqlReadH & "" & (mDsTemp.Tables("GJtempdetail").Rows(i).Item("Item")) & ","
                SqlReadH = SqlReadH & "'" & Replace(mDsTemp.Tables("GJtempdetail").Rows(i).Item("Acccode"), "'", "''") & "',"
                SqlReadH = SqlReadH & "'" & Replace(mDsTemp.Tables("GJtempdetail").Rows(i).Item("Accdes"), "'", "''") & "',"
                SqlReadH = SqlReadH & "'" & Replace(mDsTemp.Tables("GJtempdetail").Rows(i).Item("Accgroup"), "'", "''") & "',"
                SqlReadH = SqlReadH & "'" & Replace(mDsTemp.Tables("GJtempdetail").Rows(i).Item("Accmaincode"), "'", "''") & "',"
                SqlReadH = SqlReadH & "'" & Replace(mDsTemp.Tables("GJtempdetail").Rows(i).Item("Accmaindes"), "'", "''") & "',"
                SqlReadH = SqlReadH & "'" & Replace(mDsTemp.Tables("GJtempdetail").Rows(i).Item("Acctype"), "'", "''") & "',"
                SqlReadH = SqlReadH & "'',"
                SqlReadH = SqlReadH & "" & (mDsTemp.Tables("GJtempdetail").Rows(i).Item("Dabit")) & ","
                SqlReadH = SqlReadH & "" & (mDsTemp.Tables("GJtempdetail").Rows(i).Item("Credit")) & ")"

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = SqlReadH
                    .Connection = myAccConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With

            Next

            ' Commits only after the header and all detail inserts have succeeded; the Finally
            ' block closes the connection again, which does nothing on a connection that is
            ' already closed.
            myTr.Commit()
            myAccConn.Close()

        Catch ex As Exception
            ' Shows the error prefixed by mErrorMsg, then tries to undo the inserts. A failing
            ' Rollback, for example when no transaction was begun, is swallowed so that the
            ' Finally block still runs.
            System.Windows.Forms.MessageBox.Show(mErrorMsg & ex.Message, "Message", Windows.Forms.MessageBoxButtons.OK, _
             Windows.Forms.MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch

            End Try

        Finally

            myAccConn.Close()

        End Try

    End Sub
#End Region

End Class
