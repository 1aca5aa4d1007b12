' Posts a purchase as one journal entry in the accounting database, inside a single transaction.
' LinkToAccount builds the entry's lines in the in-memory GJtempdetail table of mDsTemp: credit
' lines from the cash rows or from one account total, then a debit for the purchase account and an
' optional tax debit. It then writes one GJtemphead header and one GJtempdetail row for each
' in-memory line. Every statement runs on the shared myCmd, myAccConn and myTr fields, and values
' are passed through AccParam, which adds to myCmd.Parameters, so the list is cleared before each
' statement is built.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Frm_apadd
    Inherits System.Windows.Forms.Form
#Region "Validate Data 14"
    ''' <summary>
    ''' Runs only when account linking is on. Credit lines get Item numbers in the 2000 range and
    ''' debit lines in the 1000 range, and all lines share the one new header ID.
    ''' </summary>
    Private Sub LinkToAccount()
#Region "Variable"
        Dim mQuery As String
        Dim mDescription2 As String
        Dim mDebit As Decimal
        Dim mCredit As Decimal
        ' For account.
        Dim mAcccode As String
        Dim mAccdes As String
        Dim mAccgroup As String
        Dim mAccmaincode As String
        Dim mAccmaindes As String
        Dim mType As String
        Dim mFound As Boolean
        ' Data type of GL.
        Dim mGlID As Integer
        ' Running line counter that feeds the Item numbers. It restarts at 1 for the debit side.
        Dim mJvrunning As Integer
        ' Value of table.
        Dim mTotalD As Decimal
        Dim mTotalC As Decimal
        Dim mValue As Decimal
        Dim mNettotal As Decimal
        ' Record of dataset and loop.
        Dim I As Integer
        Dim j As Integer
        Dim mFoundGl As Boolean
        Dim mGlItem As String
#End Region

        ' Stops when linking is off ("0") or the connection string holds the "N" marker. Or
        ' evaluates both sides, but neither has side effects.
        If myLinkaccount = "0" Or myAccStrConn = "N" Then Exit Sub
        ' Called before any line is added, so the GJtempdetail table in mDsTemp exists for the
        ' code below.
        SetDsTemp()
        ' 0 = OLE DB, 1 = SQL Server, 2 = MySQL. The same number later chooses the lock hint and
        ' AccParam's placeholder style.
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
        mQuery = ""
        Try
            With myAccConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With
            ' Every statement below joins this transaction, so the header and its details commit
            ' or roll back together.
            myTr = myAccConn.BeginTransaction(IsolationLevel.ReadCommitted)
            mGlID = 0
            ' Step 2 : Get max gl id from table gjtemphead.
            mQuery = "Select Max(ID) As mMax From GJtemphead "
            ' The lock hints (SQL Server Updlock/Holdlock, MySQL For Update) ask the engine to
            ' hold locks on what it reads until commit, so a concurrent post blocks instead of
            ' taking the same maximum. OLE DB gets no hint.
            If myDatabasetype = 1 Then mQuery = mQuery & "With (Updlock, Holdlock) "
            If myDatabasetype = 2 Then mQuery = mQuery & "For Update "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mQuery
                .Connection = myAccConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            ' Max always returns one row, which is NULL on an empty table. mGlID then stays 0 and
            ' becomes 1. With a maximum of 41, the new ID is 42.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                If Not IsDBNull(mySqldr.Item("mMax")) Then mGlID = mySqldr.Item("mMax")
            End If
            ' The reader must be closed before myCmd runs again on the same connection.
            mySqldr.Close()
            mGlID += 1
            mJvrunning = 1
            mAcccode = ""
            mAccdes = ""
            mAccgroup = ""
            mAccmaincode = ""
            mAccmaindes = ""
            mType = ""
            mDebit = 0 : mCredit = 0 : mTotalD = 0 : mTotalC = 0
            mNettotal = 0
            mFound = True
            ' The first character of the buy type picks the credit side: "1" spreads the credit
            ' over the cash rows, "2" posts the whole total to one account, and anything else
            ' leaves without posting.
            If Mid(ComboBuytype.Text, 1, 1) = "1" Then
                For I = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                    ' Rows with a blank account code are skipped, but mJvrunning still advances
                    ' for them at the end of the loop.
                    If Trim(myDsCash.Tables("View_cash").Rows(I).Item("Acccode")).Length > 0 Then
                        mAcccode = myDsCash.Tables("View_cash").Rows(I).Item("Acccode")
                        ' Earlier parameters would otherwise remain on myCmd, and with OLE DB's
                        ' positional "?" they would be bound in the wrong place.
                        myCmd.Parameters.Clear()
                        mQuery = "Select * From  Acccode Where Acccode = " & AccParam("Acccode", mAcccode) & " "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mQuery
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
                            mType = "C"
                            ' The credit is added to mTotalC here, before the duplicate check. A
                            ' merged line therefore still counts toward the header total.
                            mCredit = myDsCash.Tables("View_cash").Rows(I).Item("Cashmoney")
                            mTotalC += mCredit
                            mDebit = 0
                            mFound = True
                        Else
                            mFound = False
                        End If
                        mySqldr.Close()
                        If mFound = True Then
                            '' Check duplicate item.
                            j = 0
                            mFoundGl = False
                            mValue = 0
                            For j = 0 To mDsTemp.Tables("GJtempdetail").Rows.Count - 1
                                If mAcccode = mDsTemp.Tables("GJtempdetail").Rows(j).Item("Acccode") Then
                                    mValue = mDsTemp.Tables("GJtempdetail").Rows(j).Item("Credit")
                                    mFoundGl = True
                                    mDsTemp.Tables("GJtempdetail").Rows(j).Item("Credit") = mValue + mCredit
                                End If
                            Next
                            If mFoundGl = False Then
                                Dim myRow As DataRow
                                myRow = mDsTemp.Tables("GJtempdetail").NewRow
                                myRow("ID") = mGlID

                                mGlItem = ""
                                ' Pads the counter into a four-digit code with a leading 2, for
                                ' example 3 gives "2003" and 15 gives "2015". From 100 up the
                                ' result is "2" plus the digits, for example 123 gives 2123.
                                If mJvrunning < 10 Then
                                    mGlItem = "200" & mJvrunning
                                ElseIf mJvrunning >= 10 And mJvrunning < 100 Then
                                    mGlItem = "20" & mJvrunning
                                Else
                                    mGlItem = "2" & mJvrunning
                                End If
                                myRow("Item") = CInt(mGlItem)

                                myRow("Acccode") = mAcccode
                                myRow("Accdes") = mAccdes
                                myRow("Accgroup") = mAccgroup
                                myRow("Accmaincode") = mAccmaincode
                                myRow("Accmaindes") = mAccmaindes
                                myRow("Acctype") = mType
                                myRow("Comments") = ""
                                myRow("Dabit") = mDebit
                                myRow("Credit") = mCredit
                                mDsTemp.Tables("GJtempdetail").Rows.Add(myRow)
                            End If
                        End If
                    End If
                    mJvrunning += 1
                Next
            ElseIf Mid(ComboBuytype.Text, 1, 1) = "2" Then
                ' The account code is taken from the shared string and then emptied, so it is used
                ' for only one post.
                mAcccode = myFormParameterStrD
                myFormParameterStrD = ""
                myCmd.Parameters.Clear()
                mQuery = "Select * From  Acccode Where Acccode = " & AccParam("Acccode", mAcccode) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mQuery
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
                    mType = "C"
                    mDebit = 0
                    mCredit = TxtTotalall.Value
                    mTotalC += mCredit
                    mFound = True
                Else
                    mFound = False
                End If
                mySqldr.Close()
                ' This single credit line always gets Item 2001, because mJvrunning is still 1.
                If mFound = True Then
                    Dim myRow As DataRow
                    myRow = mDsTemp.Tables("GJtempdetail").NewRow
                    myRow("ID") = mGlID

                    mGlItem = ""
                    If mJvrunning < 10 Then
                        mGlItem = "200" & mJvrunning
                    ElseIf mJvrunning >= 10 And mJvrunning < 100 Then
                        mGlItem = "20" & mJvrunning
                    Else
                        mGlItem = "2" & mJvrunning
                    End If
                    myRow("Item") = CInt(mGlItem)

                    myRow("Acccode") = mAcccode
                    myRow("Accdes") = mAccdes
                    myRow("Accgroup") = mAccgroup
                    myRow("Accmaincode") = mAccmaincode
                    myRow("Accmaindes") = mAccmaindes
                    myRow("Acctype") = mType
                    myRow("Comments") = ""
                    myRow("Dabit") = mDebit
                    myRow("Credit") = mCredit
                    mDsTemp.Tables("GJtempdetail").Rows.Add(myRow)
                End If
            Else
                Exit Sub
            End If
            ' The counter is reset for the debit side, so the purchase line gets Item 1001.
            mJvrunning = 1
            GridView.MoveFirst()
            ' The purchase account gets a debit of TxtNewdiff.Value. If it is missing from
            ' Acccode, no line is added and mTotalD is unchanged.
            mAcccode = myBuyacc
            myCmd.Parameters.Clear()
            mQuery = "Select * From  Acccode Where Acccode = " & AccParam("Acccode", mAcccode) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mQuery
                .Connection = myAccConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mFound = True
                mAcccode = mySqldr.Item("Acccode")
                mAccdes = mySqldr.Item("Accdes")
                mAccgroup = mySqldr.Item("Accgroup")
                mAccmaincode = mySqldr.Item("Accmaincode")
                mAccmaindes = mySqldr.Item("Accmaindes")
                mType = "D"
                mDebit = TxtNewdiff.Value
                mCredit = 0
                mTotalD = mTotalD + mDebit
            Else
                mFound = False
            End If
            mySqldr.Close()
            If mFound = True Then

                Dim myRow As DataRow
                myRow = mDsTemp.Tables("GJtempdetail").NewRow
                myRow("ID") = mGlID

                mGlItem = ""
                If mJvrunning < 10 Then
                    mGlItem = "100" & mJvrunning
                ElseIf mJvrunning >= 10 And mJvrunning < 100 Then
                    mGlItem = "10" & mJvrunning
                Else
                    mGlItem = "1" & mJvrunning
                End If
                myRow("Item") = CInt(mGlItem)

                myRow("Acccode") = mAcccode
                myRow("Accdes") = mAccdes
                myRow("Accgroup") = mAccgroup
                myRow("Accmaincode") = mAccmaincode
                myRow("Accmaindes") = mAccmaindes
                myRow("Acctype") = mType
                myRow("Comments") = ""
                myRow("Dabit") = mDebit
                myRow("Credit") = mCredit

                mDsTemp.Tables("GJtempdetail").Rows.Add(myRow)
            End If

            ' The counter goes up here and again inside the tax branch. The tax line therefore
            ' gets Item 1003, not 1002.
            mJvrunning += 1
            ' A tax type starting with "3" adds no tax line. Any other type debits myBuytaxacc
            ' with TxtNewtax.Value.
            If Mid(ComboTaxtype.Text, 1, 1) <> "3" Then
                mNettotal = TxtNewtax.Value
                mJvrunning += 1
                '
                ' Save Tax.
                '
                myCmd.Parameters.Clear()
                mQuery = "Select * From  Acccode Where Acccode = " & AccParam("Acccode", myBuytaxacc) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mQuery
                    .Connection = myAccConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    mFound = True
                    mAcccode = mySqldr.Item("Acccode")
                    mAccdes = mySqldr.Item("Accdes")
                    mAccgroup = mySqldr.Item("Accgroup")
                    mAccmaincode = mySqldr.Item("Accmaincode")
                    mAccmaindes = mySqldr.Item("Accmaindes")
                    mType = "D"
                    mCredit = 0
                Else
                    mFound = False
                End If
                mySqldr.Close()
                If mFound = True Then
                    Dim myRow As DataRow
                    myRow = mDsTemp.Tables("GJtempdetail").NewRow
                    myRow("ID") = mGlID

                    mGlItem = ""
                    If mJvrunning < 10 Then
                        mGlItem = "100" & mJvrunning
                    ElseIf mJvrunning >= 10 And mJvrunning < 100 Then
                        mGlItem = "10" & mJvrunning
                    Else
                        mGlItem = "1" & mJvrunning
                    End If
                    myRow("Item") = CInt(mGlItem)

                    myRow("Acccode") = mAcccode
                    myRow("Accdes") = mAccdes
                    myRow("Accgroup") = mAccgroup
                    myRow("Accmaincode") = mAccmaincode
                    myRow("Accmaindes") = mAccmaindes
                    myRow("Acctype") = mType
                    myRow("Comments") = ""
                    ' Dabit takes mNettotal rather than mDebit, which still holds the purchase
                    ' amount.
                    myRow("Dabit") = mNettotal
                    myRow("Credit") = mCredit
                    mDsTemp.Tables("GJtempdetail").Rows.Add(myRow)
                End If
                ' Like the other lines, the tax is added to the debit total only when its account
                ' exists.
                If mFound = True Then mTotalD += mNettotal
            End If
            ' This combined text is sent to the Description1 column, while Description2 and
            ' Mapcode are written as empty strings.
            mDescription2 = mApMsg & " " & TxtAptitle.Text & " " & TxtApname.Text
            ' Insert data into GJtemphead.
            myCmd.Parameters.Clear()
            mQuery = "Insert Into GJtemphead (ID,Days,Times,Mapcode,Description1,Description2,Sourcedoc,Refdoc,Beginacc,Totaldabit,Totalcredit,Usercode,Postdata) "
            mQuery = mQuery & "Values (" & mGlID & ","
            ' The date is placed in the SQL text by CheckDate, not bound as a parameter. The other
            ' text values go through AccParam in the same order as their placeholders.
            mQuery = mQuery & "'" & CheckDate(TxtDays.DateTime) & "',"
            mQuery = mQuery & AccParam("Times", TxtTimes.Text) & ","
            mQuery = mQuery & "'',"
            mQuery = mQuery & AccParam("Description1", mDescription2) & ","
            mQuery = mQuery & "'',"
            mQuery = mQuery & AccParam("Sourcedoc", mSourcedoc) & ","
            mQuery = mQuery & AccParam("Refdoc", TxtDocno.Text) & ","
            ' Beginacc is always 'T' and Postdata is always 'N' for rows written here.
            mQuery = mQuery & "'T',"
            ' The totals are concatenated into the SQL as text, not passed as parameters.
            mQuery = mQuery & "" & mTotalD & ","
            mQuery = mQuery & "" & mTotalC & ","
            mQuery = mQuery & AccParam("Usercode", myUserCode) & ","
            mQuery = mQuery & "'N')"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mQuery
                .Connection = myAccConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With
            ' Insert data into GJtempdetail.
            For I = 0 To mDsTemp.Tables("GJtempdetail").Rows.Count - 1
                ' Each detail row gets its own statement with a fresh parameter list. The row's
                ' own Comments value is not used, and '' is written instead.
                myCmd.Parameters.Clear()
                mQuery = "Insert Into GJtempdetail(ID,Item,Acccode,Accdes,Accgroup,Accmaincode,Accmaindes,Acctype,Comments,Dabit,Credit)"
                mQuery = mQuery & "Values (" & mDsTemp.Tables("GJtempdetail").Rows(I).Item("ID") & ","
                mQuery = mQuery & "" & mDsTemp.Tables("GJtempdetail").Rows(I).Item("Item") & ","
                mQuery = mQuery & AccParam("Acccode", mDsTemp.Tables("GJtempdetail").Rows(I).Item("Acccode")) & ","
                mQuery = mQuery & AccParam("Accdes", mDsTemp.Tables("GJtempdetail").Rows(I).Item("Accdes")) & ","
                mQuery = mQuery & AccParam("Accgroup", mDsTemp.Tables("GJtempdetail").Rows(I).Item("Accgroup")) & ","
                mQuery = mQuery & AccParam("Accmaincode", mDsTemp.Tables("GJtempdetail").Rows(I).Item("Accmaincode")) & ","
                mQuery = mQuery & AccParam("Accmaindes", mDsTemp.Tables("GJtempdetail").Rows(I).Item("Accmaindes")) & ","
                mQuery = mQuery & AccParam("Acctype", mDsTemp.Tables("GJtempdetail").Rows(I).Item("Acctype")) & ","
                mQuery = mQuery & "'',"
                mQuery = mQuery & "" & mDsTemp.Tables("GJtempdetail").Rows(I).Item("Dabit") & ","
                mQuery = mQuery & "" & mDsTemp.Tables("GJtempdetail").Rows(I).Item("Credit") & ")"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mQuery
                    .Connection = myAccConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            Next
            ' The commit comes only after the header and every detail row are inserted.
            myTr.Commit()
            myAccConn.Close()
        Catch myException As Exception
            ' Any failure, including a missing account table or a locked row, is reported to the
            ' user and then rolled back.
            MessageBox.Show(mErrorMsg & myException.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                ' If the failure happened before BeginTransaction, myTr may be Nothing or belong
                ' to an earlier call. The empty Catch swallows any error from Rollback.
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' This runs on every path, including the early Exit Sub and after a commit has already
            ' closed the connection. Closing an already-closed ADO.NET connection has no effect.
            myAccConn.Close()
        End Try
    End Sub

    ' Adds a parameter to the shared command and returns its placeholder.
    Private Function AccParam(ByVal mName As String, ByVal mParamValue As Object) As String
        ' Declared as Object so the same code works with the OleDb, SqlClient and MySql parameter
        ' types through late binding.
        Dim myParam As Object
        ' Nothing is turned into an empty string, so the parameter always carries a value.
        If mParamValue Is Nothing Then mParamValue = ""
        myParam = myCmd.CreateParameter()
        myParam.ParameterName = "@" & mName
        myParam.Value = mParamValue
        myCmd.Parameters.Add(myParam)
        ' OLE DB binds "?" by position, so the order of AccParam calls must match the order of the
        ' placeholders in the text. The other providers bind by the "@" name.
        If myDatabasetype = 0 Then
            Return "?"
        Else
            Return "@" & mName
        End If
    End Function

#End Region


End Class
