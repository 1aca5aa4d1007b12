' Posts a purchase-return document from this form as a journal entry in a separate accounting
' database. LinkToAccount stages debit rows first, from the cash grid or from one account. It then
' stages credit rows for tax and for a stock account, all in mDsTemp's GJtempdetail table. Finally
' it writes one GJtemphead row and one GJtempdetail row per staged line. The work uses the
' class-level myAccConn, myCmd, myTr and mySqldr, all on one transaction, so the header and
' details commit together. SetDsTemp must run before staging, and every reader is closed before
' the next command runs on the shared command object.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data
Imports DevExpress.XtraGrid.Views.Base
Imports MySql.Data.MySqlClient
Imports DevComponents.DotNetBar
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraCharts

Partial Public Class Frm_apreduce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a balanced journal in memory and then inserts it. Debit items are numbered from 1001
    ''' and credit items from 2001, and both totals go into the header row.
    ''' </summary>
    Private Sub LinkToAccount()
        ' Linking is skipped when the link flag is "0" or the connection string is "N". Nothing is
        ' opened or staged in that case.
        If myLinkaccount = "0" Or myAccStrConn = "N" Then Exit Sub

        Dim mSQL As String
        Dim mNewdiff As Decimal
        Dim mNewtax As Decimal
        Dim mAcccode As String
        Dim mAccdes As String
        Dim mAccgroup As String
        Dim mAccmain As String
        Dim mAccmaindes As String
        Dim mAcctype As String
        Dim mAmount As Decimal
        Dim mPayAmount As Decimal
        Dim mCanLink As Boolean
        Dim mLine As Integer
        Dim mAmt As Decimal
        Dim mChkFound As Boolean
        Dim mDabit As Decimal
        Dim mIndex As Integer
        Dim mRow As Integer
        Dim mItem As String
        Dim mAddNew As DataRow
        Dim mQty As Decimal
        Dim mStockacc As String

        ' The GJtempdetail table of mDsTemp is searched and filled below, so it must be set up
        ' before the first row is staged.
        SetDsTemp()
        ' The provider is chosen by myDatabasetype: 0 uses OleDb, 1 uses SqlClient and 2 uses
        ' MySQL. Any other value leaves myAccConn and myCmd as they already were.
        Select Case myDatabasetype
            Case 0
                myAccConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myAccConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myAccConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        mSQL = ""
        Try
            With myAccConn
                ' ADO.NET does not allow ConnectionString to change while a connection is open, so
                ' an open connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With

            ' Every command below sets Transaction to myTr. The header and all detail inserts
            ' therefore commit at the end or roll back in the Catch.
            myTr = myAccConn.BeginTransaction(IsolationLevel.ReadCommitted)

            Dim mTmID As Integer
            mTmID = 0

            ' The new journal ID is the current maximum plus one. SQL Server gets UPDLOCK/HOLDLOCK
            ' and MySQL gets FOR UPDATE, so the read stays locked until commit. OleDb gets no lock
            ' hint.
            mSQL = "Select Max(ID) As mMax From GJtemphead "
            If myDatabasetype = 1 Then mSQL = mSQL & "With (Updlock, Holdlock) "
            If myDatabasetype = 2 Then mSQL = mSQL & "For Update "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myAccConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            ' An aggregate query returns one row even on an empty table, but MAX is then NULL and
            ' mTmID stays 0. For example, an empty table gives ID 1, and a maximum of 41 gives ID
            ' 42.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("mMax")) Then
                    mTmID = mySqldr.Item("mMax")
                End If
            End If
            mySqldr.Close()
            mTmID = mTmID + 1

            ' Debit item numbers use mLine starting at 1. The credit section resets it further
            ' down.
            mLine = 1
            mAcccode = ""
            mAccdes = ""
            mAccgroup = ""
            mAccmain = ""
            mAccmaindes = ""
            mAcctype = ""

            mPayAmount = 0.0
            mAmt = 0.0
            mNewdiff = 0.0
            mAmount = 0.0
            mNewtax = 0.0

            ' Only the first character of ComboBuytype matters here. "1" posts one debit per cash
            ' row, "2" posts one debit to a passed-in account, and anything else exits before any
            ' insert.
            mCanLink = True
            If Mid(ComboBuytype.Text, 1, 1) = "1" Then
                For mIndex = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                    ' A cash row with a blank account code gets no debit line. mLine still
                    ' advances for it at the bottom of the loop, so item numbers can skip, for
                    ' example 1001 then 1003.
                    If Trim(myDsCash.Tables("View_cash").Rows(mIndex).Item("Acccode")).Length > 0 Then
                        mAcccode = myDsCash.Tables("View_cash").Rows(mIndex).Item("Acccode")
                        ' Single quotes are doubled so the account code can sit inside the SQL
                        ' string literal.
                        mSQL = "Select * From  Acccode Where Acccode = '" & Replace(mAcccode, "'", "''") & "' "

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSQL
                            .Connection = myAccConn
                            .Transaction = myTr
                            mySqldr = .ExecuteReader
                        End With

                        mySqldr.Read()
                        ' Only an account that exists in Acccode becomes a debit. Its cash amount
                        ' is also added to mNewdiff, which later becomes Totaldabit.
                        If mySqldr.HasRows = True Then
                            mAcccode = mySqldr.Item("Acccode")
                            mAccdes = mySqldr.Item("Accdes")
                            mAccgroup = mySqldr.Item("Accgroup")
                            mAccmain = mySqldr.Item("Accmaincode")
                            mAccmaindes = mySqldr.Item("Accmaindes")

                            mAcctype = "D"
                            mPayAmount = myDsCash.Tables("View_cash").Rows(mIndex).Item("Cashmoney")
                            mNewdiff = mNewdiff + mPayAmount
                            mAmt = 0.0
                            mCanLink = True
                        Else
                            mCanLink = False
                        End If
                        mySqldr.Close()

                        If mCanLink = True Then
                            mRow = 0
                            mChkFound = False
                            mDabit = 0.0
                            ' Cash rows that share an account are merged. The amount is added to
                            ' the staged row's Dabit instead of creating another line. The loop
                            ' does not stop at the first match.
                            For mRow = 0 To mDsTemp.Tables("GJtempdetail").Rows.Count - 1
                                If mAcccode = mDsTemp.Tables("GJtempdetail").Rows(mRow).Item("Acccode") Then
                                    mDabit = mDsTemp.Tables("GJtempdetail").Rows(mRow).Item("Dabit")
                                    mChkFound = True
                                    mDsTemp.Tables("GJtempdetail").Rows(mRow).Item("Dabit") = mDabit + mPayAmount
                                End If
                            Next


                            ' A new debit row is staged only when no earlier cash row used the
                            ' same account. mLine at that point sets its item number.
                            If mChkFound = False Then
                                mAddNew = mDsTemp.Tables("GJtempdetail").NewRow()
                                mAddNew("ID") = mTmID
                                mItem = ""
                                ' Item numbers are "1" followed by mLine padded to three digits.
                                ' mLine 3 gives 1003, 25 gives 1025 and 150 gives 1150.
                                If mLine < 10 Then
                                    mItem = "100" & mLine
                                Else
                                    If mLine >= 10 And mLine < 100 Then
                                        mItem = "10" & mLine
                                    Else
                                        mItem = "1" & mLine
                                    End If
                                End If

                                mAddNew("Item") = CInt(mItem)
                                mAddNew("Acccode") = mAcccode
                                mAddNew("Accdes") = mAccdes
                                mAddNew("Accgroup") = mAccgroup
                                mAddNew("Accmaincode") = mAccmain
                                mAddNew("Accmaindes") = mAccmaindes
                                mAddNew("Acctype") = mAcctype
                                mAddNew("Comments") = ""
                                mAddNew("Dabit") = mPayAmount
                                mAddNew("Credit") = mAmt
                                mDsTemp.Tables("GJtempdetail").Rows.Add(mAddNew)

                            End If
                        End If
                    End If
                    ' The counter advances for every cash row, whether it was merged, skipped or
                    ' added.
                    mLine = mLine + 1
                Next
            Else
                If Mid(ComboBuytype.Text, 1, 1) = "2" Then
                    ' The account code passed in through myFormParameterStrD is read once and
                    ' cleared, so a later call does not reuse it.
                    mAcccode = myFormParameterStrD
                    myFormParameterStrD = ""
                    mSQL = "Select * From  Acccode Where Acccode = '" & Replace(mAcccode, "'", "''") & "' "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSQL
                        .Connection = myAccConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With

                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        mAcccode = mySqldr.Item("Acccode")
                        mAccdes = mySqldr.Item("Accdes")
                        mAccgroup = mySqldr.Item("Accgroup")
                        mAccmain = mySqldr.Item("Accmaincode")
                        mAccmaindes = mySqldr.Item("Accmaindes")

                        mAcctype = "D"
                        ' The whole document total becomes a single debit line, numbered 1001
                        ' because mLine is still 1.
                        mPayAmount = TxtTotalall.Value
                        mNewdiff = mNewdiff + mPayAmount
                        mAmt = 0.0
                        mCanLink = True

                    Else
                        mCanLink = False
                    End If
                    mySqldr.Close()

                    If mCanLink = True Then

                        mAddNew = mDsTemp.Tables("GJtempdetail").NewRow()
                        mAddNew("ID") = mTmID
                        mItem = ""
                        If mLine < 10 Then
                            mItem = "100" & mLine
                        Else
                            If mLine >= 10 And mLine < 100 Then
                                mItem = "10" & mLine
                            Else
                                mItem = "1" & mLine
                            End If
                        End If

                        mAddNew("Item") = CInt(mItem)
                        mAddNew("Acccode") = mAcccode
                        mAddNew("Accdes") = mAccdes
                        mAddNew("Accgroup") = mAccgroup
                        mAddNew("Accmaincode") = mAccmain
                        mAddNew("Accmaindes") = mAccmaindes
                        mAddNew("Acctype") = mAcctype
                        mAddNew("Comments") = ""
                        mAddNew("Dabit") = mPayAmount
                        mAddNew("Credit") = mAmt
                        mDsTemp.Tables("GJtempdetail").Rows.Add(mAddNew)

                    End If


                Else
                    ' Leaving here still runs Finally, which closes the connection. No journal row
                    ' has been inserted at this point.
                    Exit Sub
                End If

            End If

            ' Credit items are counted again from 0. Each credit block increments mLine before
            ' staging, so the first credit line is 2001.
            mLine = 0
            ' A tax credit is posted unless the tax type starts with "3". It credits the purchase
            ' tax account with TxtNewtax.
            If Not Mid(ComboTaxtype.Text, 1, 1) = "3" Then
                mNewtax = TxtNewtax.Value
                mLine = mLine + 1
                mSQL = "Select * From  Acccode Where Acccode = '" & Replace(myBuytaxacc, "'", "''") & "' "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSQL
                    .Connection = myAccConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With

                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mCanLink = True
                    mAcccode = mySqldr.Item("Acccode")
                    mAccdes = mySqldr.Item("Accdes")
                    mAccgroup = mySqldr.Item("Accgroup")
                    mAccmain = mySqldr.Item("Accmaincode")
                    mAccmaindes = mySqldr.Item("Accmaindes")

                    mAcctype = "C"
                    mPayAmount = 0.0
                Else
                    mCanLink = False
                End If
                mySqldr.Close()

                If mCanLink = True Then
                    mAddNew = mDsTemp.Tables("GJtempdetail").NewRow()
                    mAddNew("ID") = mTmID
                    mItem = ""
                    ' This uses the same padding as the debit side but with a leading "2". mLine 1
                    ' gives 2001 and mLine 12 gives 2012.
                    If mLine < 10 Then
                        mItem = "200" & mLine
                    Else
                        If mLine >= 10 And mLine < 100 Then
                            mItem = "20" & mLine
                        Else
                            mItem = "2" & mLine
                        End If
                    End If

                    mAddNew("Item") = CInt(mItem)
                    mAddNew("Acccode") = mAcccode
                    mAddNew("Accdes") = mAccdes
                    mAddNew("Accgroup") = mAccgroup
                    mAddNew("Accmaincode") = mAccmain
                    mAddNew("Accmaindes") = mAccmaindes
                    mAddNew("Acctype") = mAcctype
                    mAddNew("Comments") = ""
                    mAddNew("Dabit") = mPayAmount
                    mAddNew("Credit") = mNewtax
                    mDsTemp.Tables("GJtempdetail").Rows.Add(mAddNew)
                End If
                ' This addition sits outside the mCanLink check. Totalcredit includes the tax even
                ' when the tax account is not found and no row was staged.
                mAmount = mAmount + mNewtax
            End If

            mQty = 0
            mStockacc = ""
            ' The Quan column is summed over all grid rows to choose the stock account. A positive
            ' total uses the purchase return account, and zero or negative uses the purchase
            ' discount account. For example, quantities 2 and 0 total 2 and select the return
            ' account.
            GridView.MoveFirst()
            For mIndex = 0 To GridView.RowCount - 1
                mQty = mQty + GridView.GetRowCellValue(mIndex, "Quan")
            Next

            If mQty > 0 Then
                mStockacc = myPurchasereturnacc
            Else
                mStockacc = myPurchasediscountacc
            End If

            ' The stock credit follows the tax line. It is 2002 when tax was posted and 2001 when
            ' tax was skipped.
            mLine = mLine + 1
            mSQL = "Select * From  Acccode Where Acccode = '" & Replace(mStockacc, "'", "''") & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myAccConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanLink = True
                mAcccode = mySqldr.Item("Acccode")
                mAccdes = mySqldr.Item("Accdes")
                mAccgroup = mySqldr.Item("Accgroup")
                mAccmain = mySqldr.Item("Accmaincode")
                mAccmaindes = mySqldr.Item("Accmaindes")

                mAcctype = "C"
                mPayAmount = 0.0
            Else
                mCanLink = False
            End If
            mySqldr.Close()

            If mCanLink = True Then
                mAddNew = mDsTemp.Tables("GJtempdetail").NewRow()
                mAddNew("ID") = mTmID
                mItem = ""
                If mLine < 10 Then
                    mItem = "200" & mLine
                Else
                    If mLine >= 10 And mLine < 100 Then
                        mItem = "20" & mLine
                    Else
                        mItem = "2" & mLine
                    End If
                End If

                mAddNew("Item") = CInt(mItem)
                mAddNew("Acccode") = mAcccode
                mAddNew("Accdes") = mAccdes
                mAddNew("Accgroup") = mAccgroup
                mAddNew("Accmaincode") = mAccmain
                mAddNew("Accmaindes") = mAccmaindes
                mAddNew("Acctype") = mAcctype
                mAddNew("Comments") = ""
                mAddNew("Dabit") = mPayAmount
                ' The stock line credits TxtNewdiff and debits nothing.
                mAddNew("Credit") = TxtNewdiff.Value
                mDsTemp.Tables("GJtempdetail").Rows.Add(mAddNew)
            End If
            ' As with the tax amount, this is added to the credit total whether or not the stock
            ' row was staged.
            mAmount = mAmount + TxtNewdiff.Value

            Dim mComments As String

            ' The header description joins mApMsg, the title and the name with single spaces.
            mComments = mApMsg & " " & TxtAptitle.Text & " " & TxtApname.Text

            ' The header stores mNewdiff, the summed debits, as Totaldabit and mAmount, tax plus
            ' TxtNewdiff, as Totalcredit. Beginacc is always 'T', Postdata is always 'N', and
            ' Mapcode and Description2 are left blank.
            mSQL = "Insert Into GJtemphead (ID,Days,Times,Mapcode,Description1,Description2,Sourcedoc,Refdoc,Beginacc,Totaldabit,Totalcredit,Usercode,Postdata) "
            mSQL = mSQL & "Values (" & mTmID & ","
            mSQL = mSQL & "'" & CheckDate(TxtDays.DateTime) & "',"
            mSQL = mSQL & "'" & Replace(TxtTimes.Text, "'", "''") & "',"
            mSQL = mSQL & "'" & "',"
            mSQL = mSQL & "'" & Replace(mComments, "'", "''") & "',"
            mSQL = mSQL & "'" & "',"
            mSQL = mSQL & "'" & Replace(mSourcedoc, "'", "''") & "',"
            mSQL = mSQL & "'" & Replace(TxtDocno.Text, "'", "''") & "',"
            mSQL = mSQL & "'" & "T',"
            ' Both decimal totals are concatenated into the SQL text without quotes.
            mSQL = mSQL & "" & mNewdiff & ","
            mSQL = mSQL & "" & mAmount & ","
            mSQL = mSQL & "'" & Replace(myUserCode, "'", "''") & "',"
            mSQL = mSQL & "'" & "N')"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mSQL
                .Connection = myAccConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            Dim mGJ As Integer
            mGJ = 0

            ' Each staged row becomes one insert, in staging order. Debit rows therefore go in
            ' before credit rows, and all of them share the header's ID.
            For mGJ = 0 To mDsTemp.Tables("GJtempdetail").Rows.Count - 1
                mSQL = "Insert Into GJtempdetail(ID,Item,Acccode,Accdes,Accgroup,Accmaincode,Accmaindes,Acctype,Comments,Dabit,Credit)"
                mSQL = mSQL & "Values (" & mDsTemp.Tables("GJtempdetail").Rows(mGJ).Item("ID") & ","
                mSQL = mSQL & "" & mDsTemp.Tables("GJtempdetail").Rows(mGJ).Item("Item") & ","
                mSQL = mSQL & "'" & Replace(mDsTemp.Tables("GJtempdetail").Rows(mGJ).Item("Acccode").ToString, "'", "''") & "',"
                mSQL = mSQL & "'" & Replace(mDsTemp.Tables("GJtempdetail").Rows(mGJ).Item("Accdes").ToString, "'", "''") & "',"
                mSQL = mSQL & "'" & Replace(mDsTemp.Tables("GJtempdetail").Rows(mGJ).Item("Accgroup").ToString, "'", "''") & "',"
                mSQL = mSQL & "'" & Replace(mDsTemp.Tables("GJtempdetail").Rows(mGJ).Item("Accmaincode").ToString, "'", "''") & "',"
                mSQL = mSQL & "'" & Replace(mDsTemp.Tables("GJtempdetail").Rows(mGJ).Item("Accmaindes").ToString, "'", "''") & "',"
                mSQL = mSQL & "'" & Replace(mDsTemp.Tables("GJtempdetail").Rows(mGJ).Item("Acctype").ToString, "'", "''") & "',"
                ' The Comments column is always written as an empty string, whatever the staged
                ' row holds.
                mSQL = mSQL & "'" & "',"
                mSQL = mSQL & "" & mDsTemp.Tables("GJtempdetail").Rows(mGJ).Item("Dabit") & ","
                mSQL = mSQL & "" & mDsTemp.Tables("GJtempdetail").Rows(mGJ).Item("Credit") & ")"

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSQL
                    .Connection = myAccConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With

            Next

            ' The commit happens only after every insert has succeeded. An exception at any
            ' earlier step skips straight to the Catch.
            myTr.Commit()
            myAccConn.Close()
        Catch ex As Exception
            ' The user is shown mErrorMsg followed by the exception text. The transaction is then
            ' rolled back.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' A failing rollback is ignored, so the message still shows and Finally still runs.
            Try
                myTr.Rollback()
            Catch

            End Try
        Finally
            ' This runs on every path, including the early Exit Sub and the Catch. Closing an
            ' ADO.NET connection that is already closed is allowed, so it is harmless after the
            ' close that follows the commit.
            myAccConn.Close()
        End Try
    End Sub

End Class
