' Posts a sale from this form into the accounting database as one pending journal entry, a head
' row in GJtemphead plus its lines in GJtempdetail. LinkToAccount opens a connection for the
' configured provider and starts one transaction. It reserves the next entry ID, gathers debit and
' credit lines in the in-memory table mDsTemp, then inserts the head and every line and commits.
' Text values reach the SQL through LinkParam, which appends a parameter to the shared myCmd, so
' each statement clears myCmd.Parameters before its text is built. A failure rolls the whole entry
' back, and the connection is closed in Finally on every exit from the Try.
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_aradd
    Inherits Form

    ''' <summary>
    ''' Reads form fields and module-level settings (myLinkaccount, myAccStrConn, myDatabasetype,
    ''' mySaleacc, mySaletaxacc). It returns at once, without touching the database, when
    ''' myLinkaccount is "0" or myAccStrConn is "N".
    ''' </summary>
    Private Sub LinkToAccount()
        If myLinkaccount = "0" Or myAccStrConn = "N" Then Exit Sub
        ' Runs before any line is built, because later steps add rows to
        ' mDsTemp.Tables("GJtempdetail") and then insert every row that table holds.
        SetDsTemp()

        Dim sSql As String = ""
        ' myDatabasetype selects the provider: 0 is OleDb, 1 is SQL Server and 2 is MySQL. Any
        ' other value leaves myAccConn and myCmd holding whatever objects they held before.
        Select Case myDatabasetype
            Case 0 'OleDb
                myAccConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1 'Sql
                myAccConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2 'MySql
                myAccConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select
        Try

            With myAccConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With


            ' A single ReadCommitted transaction covers the ID lookup and every insert, so the
            ' entry is written whole or not at all.
            myTr = myAccConn.BeginTransaction(IsolationLevel.ReadCommitted)

            Dim mNo As Integer = 0
            'Find head
            sSql = "Select Max(ID) As mMax From GJtemphead "
            ' On SQL Server, UPDLOCK with HOLDLOCK, and on MySQL, FOR UPDATE, keep the lock until
            ' commit. Two concurrent postings therefore cannot read the same maximum and reuse an
            ' ID. The OleDb path adds no hint.
            If myDatabasetype = 1 Then sSql = sSql & "With (Updlock, Holdlock) "
            If myDatabasetype = 2 Then sSql = sSql & "For Update "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSql
                .Connection = myAccConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            ' MAX always yields one row. That value is DBNull when GJtemphead is empty, so mNo
            ' stays 0 and the first entry gets ID 1.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("mMax")) Then mNo = CInt(mySqldr.Item("mMax"))
            End If
            mySqldr.Close()
            mNo += 1

            'Insert detail
            Dim mItem As Integer = 1
            Dim mAcccode As String = ""
            Dim mAccdes As String = ""
            Dim mAccgroup As String = ""
            Dim mAccmaincode As String = ""
            Dim mAccmaindes As String = ""
            Dim mAcctype As String = ""
            Dim mDabit As Decimal = 0
            Dim mCredit As Decimal = 0
            Dim mTotalDabit As Decimal = 0
            Dim mTotalCredit As Decimal = 0
            Dim mTax1 As Decimal = 0
            Dim Isfind As Boolean = True
            ' Sale type "1" (first character of the combo text) builds one debit line per row of
            ' View_cash, using that row's account and Cashmoney.
            If Mid(ComboSaletype.Text, 1, 1) = "1" Then
                Dim l3 As Integer = 0
                For l3 = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                    ' Rows with a blank Acccode are skipped, but mItem still advances at the
                    ' bottom of the loop. Item numbers therefore follow each row's position in
                    ' View_cash, with gaps for skipped rows.
                    If Trim$(myDsCash.Tables("View_cash").Rows(l3).Item("Acccode")).Length > 0 Then
                        mAcccode = myDsCash.Tables("View_cash").Rows(l3).Item("Acccode")
                        ' Cleared before every statement because LinkParam names parameters from
                        ' the current count. Leftovers would shift the names and, for OleDb, the
                        ' positional order of the "?" markers.
                        myCmd.Parameters.Clear()
                        sSql = "Select * From  Acccode Where Acccode = " & LinkParam(mAcccode) & " "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = sSql
                            .Connection = myAccConn
                            .Transaction = myTr
                            mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()
                        ' When the account code is not in Acccode, the row adds no line and its
                        ' amount is not added to mTotalDabit.
                        If mySqldr.HasRows = True Then
                            mAcccode = mySqldr.Item("Acccode")
                            mAccdes = mySqldr.Item("Accdes")
                            mAccgroup = mySqldr.Item("Accgroup")
                            mAccmaincode = mySqldr.Item("Accmaincode")
                            mAccmaindes = mySqldr.Item("Accmaindes")
                            mAcctype = "D"
                            mDabit = myDsCash.Tables("View_cash").Rows(l3).Item("Cashmoney")
                            mTotalDabit += mDabit
                            mCredit = 0
                            Isfind = True
                        Else
                            Isfind = False
                        End If

                        mySqldr.Close()
                        'Insert Temp
                        If Isfind = True Then
                            Dim mPosition As Integer = 0
                            Dim IFound As Boolean = False
                            Dim mOldDabit As Decimal = 0
                            ' Lines for the same account are merged. For example, two cash rows on
                            ' one account for 100 and 50 give a single line with Dabit 150, and
                            ' the second row's item number goes unused. mTotalDabit still receives
                            ' both amounts.
                            For mPosition = 0 To mDsTemp.Tables("GJtempdetail").Rows.Count - 1
                                If mAcccode = mDsTemp.Tables("GJtempdetail").Rows(mPosition).Item("Acccode") Then
                                    mOldDabit = mDsTemp.Tables("GJtempdetail").Rows(mPosition).Item("Dabit")
                                    IFound = True
                                    mDsTemp.Tables("GJtempdetail").Rows(mPosition).Item("Dabit") = mOldDabit + mDabit
                                End If
                            Next
                            If IFound = False Then
                                Dim nrowheadA As DataRow
                                nrowheadA = mDsTemp.Tables("GJtempdetail").NewRow
                                nrowheadA.Item("ID") = mNo
                                Dim mstrItem As String = ""
                                ' Item is 1000 plus mItem while mItem is below 1000. So 3 gives
                                ' "1003", 25 gives "1025" and 150 gives "1150". Debit lines fall
                                ' in the 1000s and credit lines in the 2000s.
                                If mItem < 10 Then
                                    mstrItem = "100" & mItem
                                ElseIf mItem >= 10 And mItem < 100 Then
                                    mstrItem = "10" & mItem
                                Else
                                    mstrItem = "1" & mItem
                                End If
                                nrowheadA.Item("Item") = CInt(mstrItem)
                                nrowheadA.Item("Acccode") = mAcccode
                                nrowheadA.Item("Accdes") = mAccdes
                                nrowheadA.Item("Accgroup") = mAccgroup
                                nrowheadA.Item("Accmaincode") = mAccmaincode
                                nrowheadA.Item("Accmaindes") = mAccmaindes
                                nrowheadA.Item("Acctype") = mAcctype
                                nrowheadA.Item("Comments") = ""
                                nrowheadA.Item("Dabit") = mDabit
                                nrowheadA.Item("Credit") = mCredit
                                mDsTemp.Tables("GJtempdetail").Rows.Add(nrowheadA)
                            End If
                        End If
                    End If
                    mItem += 1
                Next
            ElseIf Mid(ComboSaletype.Text, 1, 1) = "2" Then
                ' Sale type "2" makes a single debit line for the account passed in
                ' myFormParameterStrD, carrying the whole TxtTotalall amount. The field is emptied
                ' right away, so a later call does not reuse the code.
                mAcccode = myFormParameterStrD
                myFormParameterStrD = ""
                myCmd.Parameters.Clear()
                sSql = "Select * From  Acccode Where Acccode = " & LinkParam(mAcccode) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = sSql
                    .Connection = myAccConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mAcccode = mySqldr.Item("Acccode")
                    mAccdes = mySqldr.Item("Accdes")
                    mAccgroup = mySqldr.Item("Accgroup")
                    mAccmaincode = mySqldr.Item("Accmaincode")
                    mAccmaindes = mySqldr.Item("Accmaindes")
                    mAcctype = "D"
                    mDabit = TxtTotalall.Value
                    mTotalDabit += mDabit
                    mCredit = 0
                    Isfind = True
                Else
                    Isfind = False
                End If

                mySqldr.Close()
                If Isfind = True Then
                    Dim nrowheadA As DataRow
                    nrowheadA = mDsTemp.Tables("GJtempdetail").NewRow
                    nrowheadA.Item("ID") = mNo
                    Dim mstrItem As String = ""
                    If mItem < 10 Then
                        mstrItem = "100" & mItem
                    ElseIf mItem >= 10 And mItem < 100 Then
                        mstrItem = "10" & mItem
                    Else
                        mstrItem = "1" & mItem
                    End If
                    nrowheadA.Item("Item") = CInt(mstrItem)
                    nrowheadA.Item("Acccode") = mAcccode
                    nrowheadA.Item("Accdes") = mAccdes
                    nrowheadA.Item("Accgroup") = mAccgroup
                    nrowheadA.Item("Accmaincode") = mAccmaincode
                    nrowheadA.Item("Accmaindes") = mAccmaindes
                    nrowheadA.Item("Acctype") = mAcctype
                    nrowheadA.Item("Comments") = ""
                    nrowheadA.Item("Dabit") = mDabit
                    nrowheadA.Item("Credit") = mCredit
                    mDsTemp.Tables("GJtempdetail").Rows.Add(nrowheadA)
                End If
            Else
                ' Any other sale type returns without writing anything. Finally still runs and
                ' closes the connection.
                Exit Sub
            End If

            ' Credit numbering restarts at 1, so the sale account line becomes item 2001 and the
            ' tax line, if present, 2002.
            mItem = 0
            'Select account Credit diff
            mItem += 1
            myCmd.Parameters.Clear()
            ' The credit side books TxtNewdiff to the sale account mySaleacc. A tax line for
            ' mySaletaxacc may follow.
            sSql = "Select * From  Acccode Where Acccode = " & LinkParam(mySaleacc) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSql
                .Connection = myAccConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                Isfind = True
                mAcccode = mySqldr.Item("Acccode")
                mAccdes = mySqldr.Item("Accdes")
                mAccgroup = mySqldr.Item("Accgroup")
                mAccmaincode = mySqldr.Item("Accmaincode")
                mAccmaindes = mySqldr.Item("Accmaindes")
                mAcctype = "C"
                mDabit = 0
            Else
                Isfind = False
            End If

            mySqldr.Close()
            'Insert Temp
            If Isfind = True Then
                Dim nrowheadA As DataRow
                nrowheadA = mDsTemp.Tables("GJtempdetail").NewRow
                nrowheadA.Item("ID") = mNo
                Dim mstrItem As String = ""
                If mItem < 10 Then
                    mstrItem = "200" & mItem
                ElseIf mItem >= 10 And mItem < 100 Then
                    mstrItem = "20" & mItem
                Else
                    mstrItem = "2" & mItem
                End If
                nrowheadA.Item("Item") = CInt(mstrItem)
                nrowheadA.Item("Acccode") = mAcccode
                nrowheadA.Item("Accdes") = mAccdes
                nrowheadA.Item("Accgroup") = mAccgroup
                nrowheadA.Item("Accmaincode") = mAccmaincode
                nrowheadA.Item("Accmaindes") = mAccmaindes
                nrowheadA.Item("Acctype") = mAcctype
                nrowheadA.Item("Comments") = ""
                nrowheadA.Item("Dabit") = mDabit
                ' The credit amount comes straight from the form here; mDabit was set to 0 above.
                nrowheadA.Item("Credit") = TxtNewdiff.Value
                mDsTemp.Tables("GJtempdetail").Rows.Add(nrowheadA)
            End If
            mTotalCredit += TxtNewdiff.Value
            ' Tax types whose text starts with "3" add no tax line and add nothing to
            ' mTotalCredit. Every other type credits TxtNewtax to mySaletaxacc.
            If Mid(ComboTaxtype.Text, 1, 1) <> "3" Then
                mTax1 = TxtNewtax.Value
                mItem += 1
                myCmd.Parameters.Clear()
                sSql = "Select * From  Acccode Where Acccode = " & LinkParam(mySaletaxacc) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = sSql
                    .Connection = myAccConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    Isfind = True
                    mAcccode = mySqldr.Item("Acccode")
                    mAccdes = mySqldr.Item("Accdes")
                    mAccgroup = mySqldr.Item("Accgroup")
                    mAccmaincode = mySqldr.Item("Accmaincode")
                    mAccmaindes = mySqldr.Item("Accmaindes")
                    mAcctype = "C"
                    mDabit = 0
                Else
                    Isfind = False
                End If

                mySqldr.Close()
                'Insert Temp
                If Isfind = True Then
                    Dim nrowheadA As DataRow
                    nrowheadA = mDsTemp.Tables("GJtempdetail").NewRow
                    nrowheadA.Item("ID") = mNo
                    Dim mstrItem As String = ""
                    If mItem < 10 Then
                        mstrItem = "200" & mItem
                    ElseIf mItem >= 10 And mItem < 100 Then
                        mstrItem = "20" & mItem
                    Else
                        mstrItem = "2" & mItem
                    End If
                    nrowheadA.Item("Item") = CInt(mstrItem)
                    nrowheadA.Item("Acccode") = mAcccode
                    nrowheadA.Item("Accdes") = mAccdes
                    nrowheadA.Item("Accgroup") = mAccgroup
                    nrowheadA.Item("Accmaincode") = mAccmaincode
                    nrowheadA.Item("Accmaindes") = mAccmaindes
                    nrowheadA.Item("Acctype") = mAcctype
                    nrowheadA.Item("Comments") = ""
                    nrowheadA.Item("Dabit") = mDabit
                    nrowheadA.Item("Credit") = mTax1
                    mDsTemp.Tables("GJtempdetail").Rows.Add(nrowheadA)

                End If
                mTotalCredit += mTax1
            End If

            Dim mDescriptions1 As String
            ' The head's first description joins mArMsg with the customer's title and name,
            ' separated by single spaces.
            mDescriptions1 = mArMsg & " " & TxtArtitle.Text & " " & TxtArname.Text

            'Insert head


            myCmd.Parameters.Clear()
            ' The ID and both totals are concatenated into the SQL as numbers, while text values
            ' go through LinkParam. Parameters are therefore added in the same left-to-right order
            ' as their markers, which OleDb's positional "?" binding relies on. Beginacc is fixed
            ' to 'T' and Postdata to 'N'.
            sSql = "Insert Into GJtemphead (ID,Days,Times,Mapcode,Description1,Description2,Sourcedoc,Refdoc,"
            sSql &= "Beginacc,Totaldabit,Totalcredit,Usercode,Postdata) "
            sSql &= "Values (" & mNo & ","
            ' The date goes through CheckDate and is quoted straight into the text rather than
            ' passed as a parameter.
            sSql &= "'" & CheckDate(TxtDays.DateTime) & "',"
            sSql &= LinkParam(TxtTimes.Text) & ","
            sSql &= "'" & "" & "',"
            sSql &= LinkParam(mDescriptions1) & ","
            sSql &= "'" & "" & "',"
            sSql &= LinkParam(mSourcedoc) & ","
            sSql &= LinkParam(TxtDocno.Text) & ","
            sSql &= "'" & "T" & "',"
            sSql &= "" & mTotalDabit & ","
            sSql &= "" & mTotalCredit & ","
            sSql &= LinkParam(myUserCode) & ","
            sSql &= "'" & "N" & "')"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSql
                .Connection = myAccConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            'Insert Detail
            Dim l4 As Integer = 0
            ' Inserts each line collected in mDsTemp. Every line carries ID mNo, tying it to the
            ' head inserted just above inside the same transaction.
            For l4 = 0 To mDsTemp.Tables("GJtempdetail").Rows.Count - 1
                ' Cleared on each pass so names restart at "@p0" and the previous line's values
                ' are not sent again.
                myCmd.Parameters.Clear()
                sSql = "Insert Into GJtempdetail(ID,Item,Acccode,Accdes,Accgroup,Accmaincode,Accmaindes,Acctype,Comments,Dabit,Credit)"
                sSql &= "Values (" & mDsTemp.Tables("GJtempdetail").Rows(l4).Item("ID") & ","
                sSql &= "" & mDsTemp.Tables("GJtempdetail").Rows(l4).Item("Item") & ","
                sSql &= LinkParam(mDsTemp.Tables("GJtempdetail").Rows(l4).Item("Acccode")) & ","
                sSql &= LinkParam(mDsTemp.Tables("GJtempdetail").Rows(l4).Item("Accdes")) & ","
                sSql &= LinkParam(mDsTemp.Tables("GJtempdetail").Rows(l4).Item("Accgroup")) & ","
                sSql &= LinkParam(mDsTemp.Tables("GJtempdetail").Rows(l4).Item("Accmaincode")) & ","
                sSql &= LinkParam(mDsTemp.Tables("GJtempdetail").Rows(l4).Item("Accmaindes")) & ","
                sSql &= LinkParam(mDsTemp.Tables("GJtempdetail").Rows(l4).Item("Acctype")) & ","
                ' Comments is written as a literal empty string, not taken from the row.
                sSql &= "'',"
                sSql &= "" & mDsTemp.Tables("GJtempdetail").Rows(l4).Item("Dabit") & ","
                sSql &= "" & mDsTemp.Tables("GJtempdetail").Rows(l4).Item("Credit") & ")"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = sSql
                    .Connection = myAccConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            Next

            ' Commits only after the head and all detail inserts have succeeded. Any exception
            ' before this point leaves the transaction uncommitted and sends control to Catch.
            myTr.Commit()
            myAccConn.Close()


        Catch ex As Exception
            ' The original error is shown first. Any exception from Rollback is swallowed so it
            ' cannot replace that message or skip Finally.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' Also runs after the Close on the success path. Closing an already closed ADO.NET
            ' connection does nothing.
            myAccConn.Close()
        End Try

    End Sub

    Private Function LinkParam(ByVal mValue As Object) As String
        ' CreateParameter on the current command yields the provider's own parameter type. It is
        ' held As Object, so ParameterName and Value are set through late binding.
        Dim mParam As Object = myCmd.CreateParameter()
        Dim mName As String = "@p" & myCmd.Parameters.Count
        mParam.ParameterName = mName
        mParam.Value = mValue
        myCmd.Parameters.Add(mParam)
        If myDatabasetype = 0 Then Return "?"
        Return mName
    End Function


End Class
