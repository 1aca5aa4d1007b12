' Posts an accounts-payable payment as a temporary journal entry in an accounting database that
' may be OLE DB, SQL Server or MySQL, depending on myDatabasetype. LinkToAccount opens myAccConn,
' starts one transaction and reserves the next GJtemphead ID. It then stages detail lines in
' mDsTemp's GJtempdetail table: a debit for the payable account, a credit for each cash row and a
' credit for withheld tax. Finally it inserts the head and the staged lines through the same
' command and transaction, and commits only after every insert succeeds. SetDsTemp is called
' before anything is staged in mDsTemp.
Imports VB = Microsoft.VisualBasic
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data

Partial Public Class Frm_appay
    Inherits System.Windows.Forms.Form

#Region "Save Data"

    ''' <summary>
    ''' Builds and writes the whole entry in one transaction, so a failure at any step leaves
    ''' neither head nor detail rows behind. Debits come from the payable account and credits from
    ''' the cash and tax accounts.
    ''' </summary>
    Private Sub LinkToAccount()
        Dim myStr As String = ""
        Dim myOleTr As OleDbTransaction
        Dim mySqlTr As SqlTransaction
        Dim myMySqlTr As MySqlTransaction
        Dim myOledr As OleDbDataReader
        Dim mySqlSqldr As SqlDataReader
        Dim myMySqlSqldr As MySqlDataReader
        Dim D_id As Integer

        ' These D_ variables describe the line currently being built and are reused for every
        ' line. The payable debit's values are overwritten by the first cash line, except D_Total.
        Dim D_Acccode As String = ""
        Dim D_Accdes As String = ""
        Dim D_Accgroup As String = ""
        Dim D_Accmaincode As String = ""
        Dim D_Accmaindes As String = ""
        Dim D_Acctype As String = ""
        Dim D_Dabit As Decimal = 0
        Dim D_Credit As Decimal = 0
        Dim C_Total As Decimal = 0
        Dim D_Total As Decimal = 0

        ' myItemNo numbers lines within their group: the debit is in the 1xxx range and the
        ' credits are in the 2xxx range.
        Dim myItemNo As Integer = 0
        Dim Is_Acccode As Boolean = True
        ' M_Ap adds up every credit staged, including cash amounts merged into an existing row,
        ' and becomes the head's Totalcredit.
        Dim M_Ap As Decimal = 0

        ' Leaves the databases untouched when linking is switched off or the accounting connection
        ' string is "N".
        If myLinkaccount = "0" Or myAccStrConn = "N" Then Exit Sub

        SetDsTemp()

        ' Picks the provider classes; any other value leaves myAccConn and myCmd as they already
        ' were.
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

        myStr = ""
        Try
            With myAccConn
                ' The connection is closed first because ConnectionString cannot be changed on an
                ' open connection.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()

            End With
            ' Every command below is given myTr, so all reads and writes belong to this one
            ' ReadCommitted transaction.
            myTr = myAccConn.BeginTransaction(IsolationLevel.ReadCommitted)

            Dim mAutoId As Integer = 0
            ' The next ID is Max(ID)+1. The UPDLOCK/HOLDLOCK hint on SQL Server and FOR UPDATE on
            ' MySQL hold the lock until commit, so two concurrent postings cannot read the same
            ' maximum. OLE DB gets no hint.
            myStr = "Select Max(ID) As mMax From GJtemphead "
            If myDatabasetype = 1 Then myStr = myStr & "With (Updlock, Holdlock) "
            If myDatabasetype = 2 Then myStr = myStr & "For Update "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myAccConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With

            ' An aggregate query returns one row even on an empty table, with a NULL value. In
            ' that case mAutoId stays 0 and becomes 1; a maximum of 57 gives 58.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr("mMax")) Then
                    mAutoId = mySqldr("mMax")
                End If
            End If
            mySqldr.Close()
            mAutoId = mAutoId + 1

            myItemNo = 1

            D_Acccode = ""
            D_Accdes = ""
            D_Accgroup = ""
            D_Accmaincode = ""
            D_Accmaindes = ""
            D_Acctype = ""
            D_Dabit = 0
            D_Credit = 0
            M_Ap = 0
            D_Total = 0
            C_Total = 0


            Is_Acccode = True
            ' A debit line is staged only when mApacc is non-blank and exists in Acccode.
            ' Otherwise there is no debit row and D_Total stays 0 in the head.
            If Trim$(mApacc).Length > 0 Then
                myStr = "Select * From  Acccode Where Acccode = '" & Replace(mApacc, "'", "''") & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = myStr
                    .Connection = myAccConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    Is_Acccode = True
                    D_Acccode = mySqldr("Acccode")
                    D_Accdes = mySqldr("Accdes")
                    D_Accgroup = mySqldr("Accgroup")
                    D_Accmaincode = mySqldr("Accmaincode")
                    D_Accmaindes = mySqldr("Accmaindes")
                    D_Acctype = "D"
                    ' The debit covers the net payment plus the tax, so it balances the cash
                    ' credits plus the tax credit. For example, 1000 net and 30 tax give a debit
                    ' of 1030.
                    D_Dabit = TxtTotalnetpay.Value + TxtTotaltaxcost.Value
                    D_Credit = 0
                    D_Total = D_Dabit
                Else
                    Is_Acccode = False
                End If
                mySqldr.Close()

                If Is_Acccode = True Then
                    Dim myRow As DataRow = mDsTemp.Tables("GJtempdetail").NewRow()
                    myRow("ID") = mAutoId
                    Dim myNo As String = ""
                    ' Item numbers are formed as text: a group digit, then the counter padded to
                    ' three digits. For example, 1 gives 1001, 12 gives 1012 and 150 gives 1150.
                    ' The debit is always 1001.
                    If myItemNo < 10 Then
                        myNo = "100" & myItemNo
                    ElseIf myItemNo >= 10 And myItemNo < 100 Then
                        myNo = "10" & myItemNo
                    Else
                        myNo = "1" & myItemNo
                    End If
                    myRow("Item") = CInt(myNo)
                    myRow("Acccode") = D_Acccode
                    myRow("Accdes") = D_Accdes
                    myRow("Accgroup") = D_Accgroup
                    myRow("Accmaincode") = D_Accmaincode
                    myRow("Accmaindes") = D_Accmaindes
                    myRow("Acctype") = D_Acctype
                    myRow("Comments") = ""
                    myRow("Dabit") = D_Dabit
                    myRow("Credit") = D_Credit
                    mDsTemp.Tables("GJtempdetail").Rows.Add(myRow)
                End If
            End If

            ' Credit numbering restarts at 1. myItemNo advances for every cash row, including
            ' skipped ones, so items can have gaps: if only rows 1 and 3 post, they become 2001
            ' and 2003.
            myItemNo = 1

            For I As Integer = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                ' Cash rows with a blank account code are skipped, and so are rows whose code is
                ' missing from Acccode.
                If Trim$(CStr(myDsCash.Tables("View_cash").Rows(I)("Acccode"))).Length > 0 Then
                    D_Acccode = CStr(myDsCash.Tables("View_cash").Rows(I)("Acccode"))
                    myStr = "Select * From  Acccode Where Acccode = '" & Replace(D_Acccode, "'", "''") & "' "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = myStr
                        .Connection = myAccConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        D_Acccode = mySqldr("Acccode")
                        D_Accdes = mySqldr("Accdes")
                        D_Accgroup = mySqldr("Accgroup")
                        D_Accmaincode = mySqldr("Accmaincode")
                        D_Accmaindes = mySqldr("Accmaindes")
                        D_Acctype = "C"
                        ' Cashmoney becomes the credit and is added to M_Ap before knowing whether
                        ' it merges into an existing row.
                        D_Credit = myDsCash.Tables("View_cash").Rows(I)("Cashmoney")
                        M_Ap += D_Credit
                        D_Dabit = 0
                        Is_Acccode = True
                    Else
                        Is_Acccode = False
                    End If
                    mySqldr.Close()

                    If Is_Acccode = True Then
                        Dim mIxd As Integer = 0
                        Dim myfind As Boolean = False
                        Dim myAmount As Decimal = 0

                        ' An account already in the list gets no new row; only that row's Credit is
                        ' increased by this line's D_Credit.
                        For IX As Integer = 0 To mDsTemp.Tables("GJtempdetail").Rows.Count - 1
                            ' The search includes the debit row. A cash account equal to mApacc
                            ' therefore has its amount added to the debit row's Credit column
                            ' instead of getting a row of its own.
                            If D_Acccode = mDsTemp.Tables("GJtempdetail").Rows(IX)("Acccode") Then
                                myAmount = mDsTemp.Tables("GJtempdetail").Rows(IX)("Credit")
                                myfind = True
                                mDsTemp.Tables("GJtempdetail").Rows(IX)("Credit") = myAmount + D_Credit
                            End If
                        Next IX

                        ' A first-seen account gets a new 2xxx row numbered from its cash row
                        ' position, so the first cash row gives 2001.
                        If myfind = False Then
                            Dim myRow As DataRow = mDsTemp.Tables("GJtempdetail").NewRow()
                            myRow("ID") = mAutoId
                            Dim myNo As String = ""
                            If myItemNo < 10 Then
                                myNo = "200" & myItemNo
                            ElseIf myItemNo >= 10 And myItemNo < 100 Then
                                myNo = "20" & myItemNo
                            Else
                                myNo = "2" & myItemNo
                            End If
                            myRow("Item") = CInt(myNo)
                            myRow("Acccode") = D_Acccode
                            myRow("Accdes") = D_Accdes
                            myRow("Accgroup") = D_Accgroup
                            myRow("Accmaincode") = D_Accmaincode
                            myRow("Accmaindes") = D_Accmaindes
                            myRow("Acctype") = D_Acctype
                            myRow("Comments") = ""
                            myRow("Dabit") = D_Dabit
                            myRow("Credit") = D_Credit
                            mDsTemp.Tables("GJtempdetail").Rows.Add(myRow)
                        End If
                    End If

                End If
                myItemNo += 1
            Next I

            'tax account 
            If TxtTotaltaxcost.Value > 0 Then
                myStr = "Select * From  Acccode Where Acccode = '" & Replace(myApholdtaxacc, "'", "''") & "' "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = myStr
                    .Connection = myAccConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    D_Acccode = mySqldr("Acccode")
                    D_Accdes = mySqldr("Accdes")
                    D_Accgroup = mySqldr("Accgroup")
                    D_Accmaincode = mySqldr("Accmaincode")
                    D_Accmaindes = mySqldr("Accmaindes")
                    D_Acctype = "C"
                    D_Credit = TxtTotaltaxcost.Value
                    M_Ap += D_Credit
                    D_Dabit = 0
                    Is_Acccode = True
                Else
                    Is_Acccode = False
                End If
                mySqldr.Close()

                If Is_Acccode = True Then
                    Dim myRow As DataRow = mDsTemp.Tables("GJtempdetail").NewRow()
                    myRow("ID") = mAutoId
                    Dim myNo As String = ""
                    If myItemNo < 10 Then
                        myNo = "200" & myItemNo
                    ElseIf myItemNo >= 10 And myItemNo < 100 Then
                        myNo = "20" & myItemNo
                    Else
                        myNo = "2" & myItemNo
                    End If
                    myRow("Item") = CInt(myNo)
                    myRow("Acccode") = D_Acccode
                    myRow("Accdes") = D_Accdes
                    myRow("Accgroup") = D_Accgroup
                    myRow("Accmaincode") = D_Accmaincode
                    myRow("Accmaindes") = D_Accmaindes
                    myRow("Acctype") = D_Acctype
                    myRow("Comments") = ""
                    myRow("Dabit") = D_Dabit
                    myRow("Credit") = D_Credit
                    mDsTemp.Tables("GJtempdetail").Rows.Add(myRow)
                End If
            End If


            'insert Gjtemp head
            Dim myTitle As String = mAPMsg & " " & TxtAptitle.Text & " " & TxtApname.Text
            ' Writes the head with Totaldabit from D_Total and Totalcredit from M_Ap, which
            ' balance when every account is found. For example, a debit of 1030 against cash of
            ' 1000 and tax of 30. Beginacc is set to 'T' and Postdata to 'N'. Text values have
            ' single quotes doubled so they stay inside the SQL string literals.
            myStr = "Insert Into GJtemphead (ID,Days,Times,Mapcode,Description1,Description2,Sourcedoc,Refdoc," &
                    "Beginacc,Totaldabit,Totalcredit,Usercode,Postdata) "
            myStr += "Values (" & mAutoId & ","
            myStr += "'" & CheckDate(TxtDays.DateTime) & "',"
            myStr += "'" & Replace(TxtTimes.Text, "'", "''") & "',"
            myStr += "'" & "" & "',"
            myStr += "'" & Replace(myTitle, "'", "''") & "',"
            myStr += "'" & "" & "',"
            myStr += "'" & mSourcedoc & "',"
            myStr += "'" & Replace(TxtDocno.Text, "'", "''") & "',"
            myStr += "'" & "T" & "',"
            myStr += "" & D_Total & ","
            myStr += "" & M_Ap & ","
            myStr += "'" & myUserCode & "',"
            myStr += "'" & "N" & "')"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStr
                .Connection = myAccConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            Dim mItem As Integer = 0

            ' Inserts one detail row per staged row, in staging order, under the same ID as the
            ' head. Comments is always written empty.
            For I As Integer = 0 To mDsTemp.Tables("GJtempdetail").Rows.Count - 1
                myStr = "Insert Into GJtempdetail(ID,Item,Acccode,Accdes,Accgroup,Accmaincode," &
                        "Accmaindes,Acctype,Comments,Dabit,Credit)"

                myStr += "Values (" & mDsTemp.Tables("GJtempdetail").Rows(I)("ID") & ","
                myStr += "" & mDsTemp.Tables("GJtempdetail").Rows(I)("Item") & ","
                myStr += "'" & Replace(CStr(mDsTemp.Tables("GJtempdetail").Rows(I)("Acccode")), "'", "''") & "',"
                myStr += "'" & Replace(CStr(mDsTemp.Tables("GJtempdetail").Rows(I)("Accdes")), "'", "''") & "',"
                myStr += "'" & Replace(CStr(mDsTemp.Tables("GJtempdetail").Rows(I)("Accgroup")), "'", "''") & "',"
                myStr += "'" & Replace(CStr(mDsTemp.Tables("GJtempdetail").Rows(I)("Accmaincode")), "'", "''") & "',"
                myStr += "'" & Replace(CStr(mDsTemp.Tables("GJtempdetail").Rows(I)("Accmaindes")), "'", "''") & "',"
                myStr += "'" & mDsTemp.Tables("GJtempdetail").Rows(I)("Acctype") & "',"
                myStr += "'" & "" & "',"
                myStr += "" & mDsTemp.Tables("GJtempdetail").Rows(I)("Dabit") & ","
                myStr += "" & mDsTemp.Tables("GJtempdetail").Rows(I)("Credit") & ")"

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = myStr
                    .Connection = myAccConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            Next I

            ' Commit comes only after the head and all detail inserts have run, so the entry is
            ' stored whole or not at all.
            myTr.Commit()
            myAccConn.Close()

        Catch ex As Exception
            ' The error text is prefixed with mErrorMsg. A failing rollback is ignored so the
            ' original error is the one shown and Finally still runs.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' The connection is closed on both success and failure. Closing an already closed
            ' ADO.NET connection does nothing, so the earlier Close causes no error.
            myAccConn.Close()
        End Try

    End Sub
#End Region

End Class
