' Posts a receivable reduction from this form into the accounting database as one journal voucher:
' a header row in GJtemphead and its lines in GJtempdetail. LinkToAccount opens a connection of
' the kind chosen by myDatabasetype and takes the next voucher ID inside a transaction. It then
' gathers credit lines (cash rows or a single account) and debit lines (return or discount amount,
' then tax) into the in-memory table mDsTemp. Only after that does it write the header and each
' line, and commit. QuoteSqlText escapes the text values spliced into these SQL strings, and the
' shared fields myAccConn, myCmd, myTr and mySqldr carry connection, command, transaction and
' reader state from step to step.
Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class Frm_arreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds and writes one voucher; each account is looked up in Acccode before its line is kept,
    ''' and all reads and writes share one transaction so a failure leaves nothing half posted.
    ''' </summary>
    Private Sub LinkToAccount()
        Dim SqlStr As String
        Dim myDr As OleDbDataReader
        Dim myTrOle As OleDbTransaction
        Dim myDrSql As SqlDataReader
        Dim mytrsql As SqlTransaction
        Dim myDrMySql As MySql.Data.MySqlClient.MySqlDataReader
        Dim mytrMysql As MySql.Data.MySqlClient.MySqlTransaction

        Dim tDac As String, tDes As String
        Dim tDgrp As String, tDmainccode As String, tDmaindescode As String
        Dim tAcctype As String
        Dim nCredit As Decimal, nDabit As Decimal
        Dim mFound As Boolean
        Dim nRunno As Integer, JobType As Integer
        Dim nTotalCredit As Decimal, nTotalDabit As Decimal, nVat As Decimal
        Dim mExists As Boolean, nOldCredit As Decimal
        Dim mDesc1 As String
        Dim mDiscountacc As String
        Dim newRow As DataRow
        '
        Dim nSum1 As Decimal
        Dim n As Integer
        Dim n3 As Integer, n4 As Integer, n5 As Integer
        ' Posting is skipped entirely when account linking is off ("0") or the accounting
        ' connection string is the marker "N".
        If myLinkaccount = "0" Or myAccStrConn = "N" Then
        Else

            ' Called before any line is added to mDsTemp's GJtempdetail table, which collects the
            ' voucher lines until the inserts at the end.
            SetDsTemp()

            ' Declare command object. 
            Select Case myDatabasetype
                ' 0 uses OleDb, 1 SQL Server and 2 MySQL; any other value leaves myAccConn and
                ' myCmd as they already were.
                Case 0
                    myAccConn = New OleDb.OleDbConnection
                    myCmd = New OleDb.OleDbCommand
                Case 1
                    myAccConn = New SqlConnection
                    myCmd = New SqlCommand
                Case 2
                    myAccConn = New MySql.Data.MySqlClient.MySqlConnection
                    myCmd = New MySql.Data.MySqlClient.MySqlCommand
            End Select

            SqlStr = ""

            Try
                With myAccConn
                    ' The connection is closed first because ADO.NET does not allow the connection
                    ' string of an open connection to be changed.
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myAccStrConn
                    .Open()
                End With
                ' Every command below is bound to this transaction; it ends in the Commit near the
                ' end or the Rollback in the Catch.
                myTr = myAccConn.BeginTransaction(IsolationLevel.ReadCommitted)
                nRunno = 0

                Dim n1 As Integer
                ' Instantiate a new command with a query and connection.
                SqlStr = "Select Max(ID) As mMax From GJtemphead "
                ' The maximum is read under a lock held until commit, so another terminal's
                ' posting waits for it.
                If myDatabasetype = 1 Then SqlStr = SqlStr & "With (Updlock, Holdlock) "
                ' The OleDb case (0) adds no locking clause.
                If myDatabasetype = 2 Then SqlStr = SqlStr & "For Update "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = SqlStr
                    .Connection = myAccConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader()
                End With
                ' Max always returns one row, but it is DBNull on an empty table, so nRunno stays
                ' 0 and the new ID is 1; a current maximum of 57 gives 58.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If Not IsDBNull(mySqldr.Item("mMax")) Then
                        nRunno = mySqldr.Item("mMax")
                    End If
                End If
                mySqldr.Close()
                nRunno = nRunno + 1

                '---Case sale
                n1 = 1
                ' Working values for the credit side; n1 numbers the credit lines and the totals
                ' feed the header row.
                tDac = ""
                tDes = ""
                tDgrp = ""
                tDmainccode = ""
                tDmaindescode = ""
                tAcctype = ""
                nDabit = 0
                nCredit = 0
                nTotalDabit = 0
                nTotalCredit = 0
                nVat = 0
                mFound = True

                ' The first character of the sale type selects the credit side: "1" takes one
                ' credit per cash row, "2" takes one credit of the whole new amount, anything else
                ' leaves without posting.
                If Mid(ComboSaletype.Text, 1, 1) = "1" Then
                    'cash
                    For n4 = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                        ' Cash rows with a blank account code are skipped, but n1 still advances
                        ' at the loop end, so item numbers can have gaps.
                        If Trim(myDsCash.Tables("View_cash").Rows(n4).Item("Acccode")).Length > 0 Then
                            tDac = myDsCash.Tables("View_cash").Rows(n4).Item("Acccode")
                            SqlStr = "Select * From  Acccode Where Acccode = '" & QuoteSqlText(tDac) & "' "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = SqlStr
                                .Connection = myAccConn
                                .Transaction = myTr
                                mySqldr = .ExecuteReader()
                            End With
                            mySqldr.Read()
                            ' An account code not found in Acccode drops that cash row: no line is
                            ' written and its amount is not added to the credit total.
                            If mySqldr.HasRows = True Then
                                tDac = mySqldr.Item("Acccode")
                                tDes = mySqldr.Item("Accdes")
                                tDgrp = mySqldr.Item("Accgroup")
                                tDmainccode = mySqldr.Item("Accmaincode")
                                tDmaindescode = mySqldr.Item("Accmaindes")
                                tAcctype = "C"
                                nCredit = myDsCash.Tables("View_cash").Rows(n4).Item("Cashmoney")
                                nTotalCredit = nTotalCredit + nCredit
                                nDabit = 0
                                mFound = True
                            Else
                                mFound = False
                            End If
                            mySqldr.Close()
                            If mFound Then
                                n5 = 0
                                mExists = False
                                nOldCredit = 0
                                ' Rows for the same account are merged by adding to the existing
                                ' credit; cash rows of 100 and 50 on one account give a single
                                ' line of 150 and a credit total of 150.
                                For n5 = 0 To mDsTemp.Tables("GJtempdetail").Rows.Count - 1
                                    If tDac = mDsTemp.Tables("GJtempdetail").Rows(n5).Item("Acccode") Then
                                        nOldCredit = mDsTemp.Tables("GJtempdetail").Rows(n5).Item("Credit")
                                        mExists = True
                                        mDsTemp.Tables("GJtempdetail").Rows(n5).Item("Credit") = nOldCredit + nCredit
                                    End If
                                Next n5
                                If Not mExists Then
                                    newRow = mDsTemp.Tables("GJtempdetail").NewRow()
                                    newRow("ID") = nRunno
                                    Dim mItem As String = ""
                                    ' Credit item numbers sit in the 2000 range: n1 = 3 gives
                                    ' "2003", 12 gives "2012", 150 gives "2150".
                                    If n1 < 10 Then
                                        mItem = "200" & n1
                                    ElseIf n1 >= 10 And n1 < 100 Then
                                        mItem = "20" & n1
                                    Else
                                        mItem = "2" & n1
                                    End If
                                    newRow("Item") = CInt(mItem)
                                    newRow("Acccode") = tDac
                                    newRow("Accdes") = tDes
                                    newRow("Accgroup") = tDgrp
                                    newRow("Accmaincode") = tDmainccode
                                    newRow("Accmaindes") = tDmaindescode
                                    newRow("Acctype") = tAcctype
                                    newRow("Comments") = ""
                                    newRow("Dabit") = nDabit
                                    newRow("Credit") = nCredit
                                    mDsTemp.Tables("GJtempdetail").Rows.Add(newRow)
                                End If
                            End If
                        End If
                        n1 = n1 + 1
                    Next n4
                ElseIf Mid(ComboSaletype.Text, 1, 1) = "2" Then
                    ' The account code comes from a form-level parameter, which is cleared at once
                    ' so a later posting cannot reuse it.
                    tDac = myFormParameterStrD
                    myFormParameterStrD = ""
                    SqlStr = "Select * From  Acccode Where Acccode = '" & QuoteSqlText(tDac) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = SqlStr
                        .Connection = myAccConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader()
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        tDac = mySqldr.Item("Acccode")
                        tDes = mySqldr.Item("Accdes")
                        tDgrp = mySqldr.Item("Accgroup")
                        tDmainccode = mySqldr.Item("Accmaincode")
                        tDmaindescode = mySqldr.Item("Accmaindes")
                        tAcctype = "C"
                        nDabit = 0
                        ' The single credit line carries the whole new amount, so the credit total
                        ' equals TxtNewall.
                        nCredit = TxtNewall.Value
                        nTotalCredit = nTotalCredit + nCredit
                        mFound = True
                    Else
                        mFound = False
                    End If
                    mySqldr.Close()
                    If mFound Then
                        newRow = mDsTemp.Tables("GJtempdetail").NewRow()
                        newRow("ID") = nRunno
                        Dim mItem As String = ""
                        If n1 < 10 Then
                            mItem = "200" & n1
                        ElseIf n1 >= 10 And n1 < 100 Then
                            mItem = "20" & n1
                        Else
                            mItem = "2" & n1
                        End If
                        newRow("Item") = CInt(mItem)
                        newRow("Acccode") = tDac
                        newRow("Accdes") = tDes
                        newRow("Accgroup") = tDgrp
                        newRow("Accmaincode") = tDmainccode
                        newRow("Accmaindes") = tDmaindescode
                        newRow("Acctype") = tAcctype
                        newRow("Comments") = ""
                        newRow("Dabit") = nDabit
                        newRow("Credit") = nCredit
                        mDsTemp.Tables("GJtempdetail").Rows.Add(newRow)
                    End If
                Else
                    ' Nothing has been inserted yet; leaving here still runs the Finally block,
                    ' which closes the connection.
                    Exit Sub
                End If

                nSum1 = 0
                mDiscountacc = ""
                GridView.MoveFirst()
                ' Quantities are summed by moving the grid's focus row by row from the first, so
                ' the focus ends on the last row.
                For n = 0 To GridView.RowCount - 1
                    nSum1 = nSum1 + GridView.GetFocusedRowCellValue("Quan")
                    GridView.MoveNext()
                Next n
                ' A positive total quantity selects the sale-return account; zero or a negative
                ' total selects the sale-discount account.
                If nSum1 > 0 Then
                    mDiscountacc = mySalereturnacc
                Else
                    mDiscountacc = mySalediscountacc
                End If

                ' Debit lines are numbered separately from 1, so the first debit line is item
                ' 1001.
                n1 = 1
                SqlStr = "Select * From  Acccode Where Acccode = '" & QuoteSqlText(mDiscountacc) & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = SqlStr
                    .Connection = myAccConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader()
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mFound = True
                    tDac = mySqldr.Item("Acccode")
                    tDes = mySqldr.Item("Accdes")
                    tDgrp = mySqldr.Item("Accgroup")
                    tDmainccode = mySqldr.Item("Accmaincode")
                    tDmaindescode = mySqldr.Item("Accmaindes")
                    tAcctype = "D"
                    nCredit = 0
                Else
                    mFound = False
                End If
                mySqldr.Close()
                If mFound Then
                    newRow = mDsTemp.Tables("GJtempdetail").NewRow()
                    newRow("ID") = nRunno
                    Dim mItem As String = ""
                    If n1 < 10 Then
                        mItem = "100" & n1
                    ElseIf n1 >= 10 And n1 < 100 Then
                        mItem = "10" & n1
                    Else
                        mItem = "1" & n1
                    End If
                    newRow("Item") = CInt(mItem)
                    newRow("Acccode") = tDac
                    newRow("Accdes") = tDes
                    newRow("Accgroup") = tDgrp
                    newRow("Accmaincode") = tDmainccode
                    newRow("Accmaindes") = tDmaindescode
                    newRow("Acctype") = tAcctype
                    newRow("Comments") = ""
                    ' The debit amount is the difference field, not a value read from the account
                    ' row.
                    newRow("Dabit") = TxtNewdiff.Value
                    newRow("Credit") = nCredit
                    mDsTemp.Tables("GJtempdetail").Rows.Add(newRow)
                End If
                ' This amount is added to the debit total whether or not the account was found and
                ' its line written.
                nTotalDabit = nTotalDabit + TxtNewdiff.Value

                ' Tax type "3" means no tax line; any other type adds a VAT debit line, normally
                ' item 1002 after the return or discount line.
                If Not Mid(ComboTaxtype.Text, 1, 1) = "3" Then
                    nVat = TxtNewtax.Value
                    n1 = n1 + 1
                    SqlStr = "Select * From  Acccode Where Acccode = '" & QuoteSqlText(mySaletaxacc) & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = SqlStr
                        .Connection = myAccConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader()
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mFound = True
                        tDac = mySqldr.Item("Acccode")
                        tDes = mySqldr.Item("Accdes")
                        tDgrp = mySqldr.Item("Accgroup")
                        tDmainccode = mySqldr.Item("Accmaincode")
                        tDmaindescode = mySqldr.Item("Accmaindes")
                        tAcctype = "D"
                        nCredit = 0
                    Else
                        mFound = False
                    End If
                    mySqldr.Close()
                    If mFound Then
                        newRow = mDsTemp.Tables("GJtempdetail").NewRow()
                        newRow("ID") = nRunno
                        Dim mItem As String = ""
                        If n1 < 10 Then
                            mItem = "100" & n1
                        ElseIf n1 >= 10 And n1 < 100 Then
                            mItem = "10" & n1
                        Else
                            mItem = "1" & n1
                        End If
                        newRow("Item") = CInt(mItem)
                        newRow("Acccode") = tDac
                        newRow("Accdes") = tDes
                        newRow("Accgroup") = tDgrp
                        newRow("Accmaincode") = tDmainccode
                        newRow("Accmaindes") = tDmaindescode
                        newRow("Acctype") = tAcctype
                        newRow("Comments") = ""
                        newRow("Dabit") = nVat
                        newRow("Credit") = nCredit
                        mDsTemp.Tables("GJtempdetail").Rows.Add(newRow)
                    End If
                    nTotalDabit = nTotalDabit + nVat
                End If

                ' Chr(32) puts single spaces between the message prefix, title and name.
                mDesc1 = mArMsg & Chr(32) & TxtArtitle.Text & Chr(32) & TxtArname.Text

                ' The header is written with the totals gathered above, Beginacc 'T' and Postdata
                ' 'N'; Mapcode and Description2 are left empty, and the date text comes from
                ' CheckDate.
                SqlStr = "Insert Into GJtemphead (ID,Days,Times,Mapcode,Description1,Description2,Sourcedoc,Refdoc,Beginacc,Totaldabit,Totalcredit,Usercode,Postdata) "
                SqlStr = SqlStr & "Values (" & nRunno & ","
                SqlStr = SqlStr & "'" & CheckDate(TxtDays.DateTime) & "',"
                SqlStr = SqlStr & "'" & QuoteSqlText(TxtTimes.Text) & "',"
                SqlStr = SqlStr & "'',"
                SqlStr = SqlStr & "'" & QuoteSqlText(mDesc1) & "',"
                SqlStr = SqlStr & "'',"
                SqlStr = SqlStr & "'" & QuoteSqlText(mSourcedoc) & "',"
                SqlStr = SqlStr & "'" & QuoteSqlText(TxtDocno.Text) & "',"
                SqlStr = SqlStr & "'T',"
                SqlStr = SqlStr & "" & nTotalDabit & ","
                SqlStr = SqlStr & "" & nTotalCredit & ","
                SqlStr = SqlStr & "'" & QuoteSqlText(myUserCode) & "',"
                SqlStr = SqlStr & "'N')"

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = SqlStr
                    .Connection = myAccConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
                n3 = 0
                ' One insert per collected line, all carrying the same ID as the header so they
                ' form one voucher.
                For n3 = 0 To mDsTemp.Tables("GJtempdetail").Rows.Count - 1
                    SqlStr = "Insert Into GJtempdetail(ID,Item,Acccode,Accdes,Accgroup,Accmaincode,Accmaindes,Acctype,Comments,Dabit,Credit)"
                    SqlStr &= "Values (" & mDsTemp.Tables("GJtempdetail").Rows(n3).Item("ID") & ","
                    SqlStr &= "" & mDsTemp.Tables("GJtempdetail").Rows(n3).Item("Item") & ","
                    SqlStr &= "'" & QuoteSqlText(mDsTemp.Tables("GJtempdetail").Rows(n3).Item("Acccode")) & "',"
                    SqlStr &= "'" & QuoteSqlText(mDsTemp.Tables("GJtempdetail").Rows(n3).Item("Accdes")) & "',"
                    SqlStr &= "'" & QuoteSqlText(mDsTemp.Tables("GJtempdetail").Rows(n3).Item("Accgroup")) & "',"
                    SqlStr &= "'" & QuoteSqlText(mDsTemp.Tables("GJtempdetail").Rows(n3).Item("Accmaincode")) & "',"
                    SqlStr &= "'" & QuoteSqlText(mDsTemp.Tables("GJtempdetail").Rows(n3).Item("Accmaindes")) & "',"
                    SqlStr &= "'" & QuoteSqlText(mDsTemp.Tables("GJtempdetail").Rows(n3).Item("Acctype")) & "',"
                    SqlStr &= "'',"
                    SqlStr &= "" & mDsTemp.Tables("GJtempdetail").Rows(n3).Item("Dabit") & ","
                    SqlStr &= "" & mDsTemp.Tables("GJtempdetail").Rows(n3).Item("Credit") & ")"
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = SqlStr
                        .Connection = myAccConn
                        .Transaction = myTr
                        .ExecuteNonQuery()
                    End With
                Next n3
                ' Commit makes the header and all lines visible together; the Finally block runs
                ' after Exit Sub and closes the connection again.
                myTr.Commit()
                myAccConn.Close()
                Exit Sub
            Catch ex As Exception
                ' The error is shown and a rollback attempted; a failing rollback is swallowed so
                ' the Finally block still closes the connection.
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Try
                    myTr.Rollback()
                Catch

                End Try
            Finally
                myAccConn.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Makes a value usable inside a single-quoted SQL literal by doubling quotes, e.g. A'B becomes
    ''' A''B; on MySQL a\b also becomes a\\b, since MySQL reads the backslash as an escape character
    ''' in string literals.
    ''' </summary>
    Private Function QuoteSqlText(ByVal value As Object) As String
        ' Concatenating with an empty string turns Nothing into an empty string before the
        ' replacements.
        Dim mText As String = CStr(value & "")
        If myDatabasetype = 2 Then mText = Replace(mText, "\", "\\")
        Return Replace(mText, "'", "''")
    End Function

End Class
