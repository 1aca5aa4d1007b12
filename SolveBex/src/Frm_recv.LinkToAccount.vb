' Posts a purchase document from this form into the accounting database as a temporary journal
' entry: one header row in GJtemphead and its lines in GJtempdetail, all written in one
' ReadCommitted transaction. LinkToAccount picks an OleDb, SQL Server or MySQL connection by
' myDatabasetype and reserves the next header ID. It then builds credit lines (item codes from
' 2001) and debit lines (item codes from 1001) in the in-memory mDsTemp table before inserting the
' header and every row of that table. Each account is first looked up in the Acccode table, and no
' line is added for an account that is not found. AddAccParam adds each parameter to the shared
' myCmd, so its calls must follow the order of their placeholders in the SQL text, because OleDb
' binds them by position.
Imports System.Windows.Forms
Imports System
Imports Microsoft.Office.Interop
Imports System.Drawing.Color
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports VideoGrabberLib
Imports System.Data.SqlClient
Imports DevComponents.DotNetBar
Imports MySql.Data.MySqlClient
Partial Public Class Frm_recv
    Inherits System.Windows.Forms.Form

    Private Function AddAccParam(ByVal ParamName As String, ByVal ParamValue As Object) As String
        ' Nothing and DBNull become an empty string, so the column receives '' rather than NULL.
        If ParamValue Is Nothing OrElse IsDBNull(ParamValue) Then ParamValue = ""
        Dim myParam As Object = myCmd.CreateParameter()
        myParam.ParameterName = "@" & ParamName
        myParam.Value = ParamValue
        myCmd.Parameters.Add(myParam)
        If myDatabasetype = 0 Then
            Return "?"
        End If
        Return "@" & ParamName
    End Function

    ''' <summary>
    ''' Does nothing unless account linking is on and a connection string is set. One connection and
    ''' one transaction carry every statement, and the commit happens only after the header and all
    ''' detail rows are inserted. Any exception shows mErrorMsg with the error text and rolls back.
    ''' myCmd and mySqldr are reused for each statement, so each reader is closed before the next
    ''' command runs on the same connection.
    ''' </summary>
    Private Sub LinkToAccount()
        ' A myLinkaccount of "0" turns posting off. "1" later selects a single purchase-account
        ' debit, and any other value debits each grid row's own account.
        If myLinkaccount = "0" Or myAccStrConn = "N" Then
            Exit Sub
        End If
        ' The lines built below are appended to mDsTemp.Tables("GJtempdetail"), and every row in
        ' that table is inserted at the end.
        Call SetDsTemp()
        ' Provider by myDatabasetype: 0 is OleDb, 1 is SQL Server, 2 is MySQL.
        Select Case myDatabasetype
            Case 0
                myAccConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myAccConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myAccConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        Dim mySqlstr As String = ""
        Try
            With myAccConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn : .Open()
            End With
            ' The ID read, the header insert and all detail inserts share this transaction, so a
            ' rollback leaves no partial entry.
            myTr = myAccConn.BeginTransaction(IsolationLevel.ReadCommitted)


            Dim mID, myItem As Integer
            Dim Acccode, Accdes, Acccgroup, Accmaincode, Accmaindes, Acctype As String
            Dim Dabit, Credit, TotalDabit, TotalCredit, Totaltax, Taxamount As Decimal
            Dim isFindaccount As Boolean = True

            Dim myDr As DataRow
            Dim X As Integer

            mID = 0
            ' The next header ID is one more than the current maximum. The SQL Server hints
            ' (UPDLOCK, HOLDLOCK) and MySQL's FOR UPDATE keep what was read locked until this
            ' transaction ends. Another posting that reads the maximum at the same time must wait,
            ' so it does not take the same ID. OleDb gets no hint.
            mySqlstr = "Select Max(ID) As mMax From GJtemphead "
            If myDatabasetype = 1 Then mySqlstr = mySqlstr & "With (Updlock, Holdlock) "
            If myDatabasetype = 2 Then mySqlstr = mySqlstr & "For Update "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlstr
                .Connection = myAccConn
                .Transaction = myTr
                mySqldr = .ExecuteReader
            End With
            ' An aggregate returns one row. On an empty table mMax is NULL, so mID stays 0 and
            ' becomes 1 below.
            mySqldr.Read()
            If mySqldr.HasRows = True Then  ' If there is a record found
                If Not IsDBNull(mySqldr.Item("mMax")) Then
                    mID = mySqldr.Item("mMax")
                End If
            End If
            mySqldr.Close()
            mID = mID + 1

            ' myItem numbers the lines within each side. Credit lines get item codes 2001, 2002,
            ' ... and debit lines get 1001, 1002, ...
            myItem = 1
            Acccode = "" : Accdes = "" : Acccgroup = ""
            Accmaincode = "" : Accmaindes = "" : Acctype = ""
            TotalDabit = 0 : Credit = 0 : TotalCredit = 0 : Dabit = 0 : Totaltax = 0
            isFindaccount = True
            ' The first character of the buy-type combo chooses the credit side. "1" credits each
            ' cash row's account, "2" credits one account for the whole total, and any other value
            ' returns without posting.
            If Strings.Mid(ComboBuytype.Text, 1, 1) = "1" Then
                For X = 0 To myDsCash.Tables("View_cash").Rows.Count - 1
                    ' Blank cash rows are skipped, but myItem still advances for them at the end
                    ' of the loop. Example: if only rows 0 and 2 have accounts, their items are
                    ' 2001 and 2003.
                    If Trim(myDsCash.Tables("View_cash").Rows(X).Item("Acccode")).Length > 0 Then
                        Acccode = myDsCash.Tables("View_cash").Rows(X).Item("Acccode")
                        '                Check Account
                        '===================================================================
                        myCmd.Parameters.Clear()
                        mySqlstr = "Select * From  Acccode " & _
                                    "Where Acccode = " & AddAccParam("Acccode", Acccode) & " "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySqlstr
                            .Connection = myAccConn
                            .Transaction = myTr
                            mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then  ' If there is a record found
                            ' A NULL in any of these columns makes the conversion to String throw,
                            ' which goes to the Catch and rolls back.
                            Acccode = mySqldr.Item("Acccode")
                            Accdes = mySqldr.Item("Accdes")
                            Acccgroup = mySqldr.Item("Accgroup")
                            Accmaincode = mySqldr.Item("Accmaincode")
                            Accmaindes = mySqldr.Item("Accmaindes")
                            Acctype = "C"
                            ' This cash row's Cashmoney becomes the credit. TotalCredit counts it
                            ' even when it is merged into an existing line, so the header total
                            ' still equals the sum of line credits.
                            Credit = myDsCash.Tables("View_cash").Rows(X).Item("Cashmoney")
                            TotalCredit = TotalCredit + Credit
                            Dabit = 0
                            isFindaccount = True
                        Else
                            isFindaccount = False
                        End If
                        mySqldr.Close()
                        If isFindaccount = True Then
                            Dim I As Integer = 0
                            Dim TxtBuy As Boolean = False
                            Dim Amount As Decimal = 0
                            ' If a line with this account code is already in the table, the amount
                            ' is added to its Credit instead of creating another line. Every
                            ' matching row is updated.
                            For I = 0 To mDsTemp.Tables("GJtempdetail").Rows.Count - 1
                                If Acccode = mDsTemp.Tables("GJtempdetail").Rows(I).Item("Acccode") Then
                                    Amount = mDsTemp.Tables("GJtempdetail").Rows(I).Item("Credit")
                                    TxtBuy = True
                                    mDsTemp.Tables("GJtempdetail").Rows(I).Item("Credit") = Amount + Credit
                                End If
                            Next
                            If TxtBuy = False Then
                                myDr = mDsTemp.Tables("GJtempdetail").NewRow
                                myDr.Item("ID") = mID
                                Dim Gitem As String = ""
                                ' The item code is the side prefix followed by myItem padded to
                                ' three digits: 1 gives 2001, 12 gives 2012 and 123 gives 2123.
                                ' From 1000 up the code has five digits, so 1000 gives 21000.
                                If myItem < 10 Then
                                    Gitem = "200" & CStr(myItem)
                                ElseIf myItem >= 10 And myItem < 100 Then
                                    Gitem = "20" & CStr(myItem)
                                Else
                                    Gitem = "2" & CStr(myItem)
                                End If
                                myDr.Item("Item") = CInt(Gitem)
                                myDr.Item("Acccode") = Acccode
                                myDr.Item("Accdes") = Accdes
                                myDr.Item("Accgroup") = Acccgroup
                                myDr.Item("Accmaincode") = Accmaincode
                                myDr.Item("Accmaindes") = Accmaindes
                                myDr.Item("Acctype") = Acctype
                                myDr.Item("Comments") = ""
                                myDr.Item("Dabit") = Dabit
                                myDr.Item("Credit") = Credit
                                mDsTemp.Tables("GJtempdetail").Rows.Add(myDr)
                            End If
                        End If
                    End If
                    myItem += 1
                Next
            ElseIf Strings.Mid(ComboBuytype.Text, 1, 1) = "2" Then
                ' For buy type 2 the account code comes from myFormParameterStrD, and that field
                ' is reset to an empty string as soon as it is read.
                Acccode = myFormParameterStrD : myFormParameterStrD = ""
                '                Check Account
                '===================================================================
                myCmd.Parameters.Clear()
                mySqlstr = "Select * From  Acccode " & _
                            "Where Acccode = " & AddAccParam("Acccode", Acccode) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySqlstr
                    .Connection = myAccConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then  ' If there is a record found
                    Acccode = mySqldr.Item("Acccode")
                    Accdes = mySqldr.Item("Accdes")
                    Acccgroup = mySqldr.Item("Accgroup")
                    Accmaincode = mySqldr.Item("Accmaincode")
                    Accmaindes = mySqldr.Item("Accmaindes")
                    Acctype = "C"
                    ' The whole document total is credited to this single account, on one line
                    ' with no merging.
                    Credit = TxtTotalall.Value
                    TotalCredit = TotalCredit + Credit
                    Dabit = 0
                    isFindaccount = True
                Else
                    isFindaccount = False
                End If
                mySqldr.Close()
                If isFindaccount = True Then
                    myDr = mDsTemp.Tables("GJtempdetail").NewRow
                    myDr.Item("ID") = mID
                    Dim Gitem As String = ""
                    If myItem < 10 Then
                        Gitem = "200" & CStr(myItem)
                    ElseIf myItem >= 10 And myItem < 100 Then
                        Gitem = "20" & CStr(myItem)
                    Else
                        Gitem = "2" & CStr(myItem)
                    End If
                    myDr.Item("Item") = CInt(Gitem)
                    myDr.Item("Acccode") = Acccode
                    myDr.Item("Accdes") = Accdes
                    myDr.Item("Accgroup") = Acccgroup
                    myDr.Item("Accmaincode") = Accmaincode
                    myDr.Item("Accmaindes") = Accmaindes
                    myDr.Item("Acctype") = Acctype
                    myDr.Item("Comments") = ""
                    myDr.Item("Dabit") = Dabit
                    myDr.Item("Credit") = Credit
                    mDsTemp.Tables("GJtempdetail").Rows.Add(myDr)

                End If
                myItem += 1
            Else
                ' For any other buy type nothing has been inserted, and the Finally block still
                ' closes the connection.
                Exit Sub
            End If
            ' A purchase discount adds its own credit line on myPurchasediscountacc, numbered
            ' after the lines above. It is added as a new line and is not merged with an existing
            ' line for the same account.
            If TxtTotalreducemoney.Value > 0 Then
                '                Check Account
                '===================================================================
                myCmd.Parameters.Clear()
                mySqlstr = "Select * From  Acccode " & _
                            "Where Acccode = " & AddAccParam("Acccode", myPurchasediscountacc) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySqlstr
                    .Connection = myAccConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then  ' If there is a record found
                    Acccode = mySqldr.Item("Acccode")
                    Accdes = mySqldr.Item("Accdes")
                    Acccgroup = mySqldr.Item("Accgroup")
                    Accmaincode = mySqldr.Item("Accmaincode")
                    Accmaindes = mySqldr.Item("Accmaindes")
                    Acctype = "C"
                    Credit = TxtTotalreducemoney.Value
                    TotalCredit = TotalCredit + Credit
                    Dabit = 0
                    isFindaccount = True
                Else
                    isFindaccount = False
                End If
                mySqldr.Close()
                If isFindaccount = True Then
                    myDr = mDsTemp.Tables("GJtempdetail").NewRow
                    myDr.Item("ID") = mID
                    Dim Gitem As String = ""
                    If myItem < 10 Then
                        Gitem = "200" & CStr(myItem)
                    ElseIf myItem >= 10 And myItem < 100 Then
                        Gitem = "20" & CStr(myItem)
                    Else
                        Gitem = "2" & CStr(myItem)
                    End If
                    myDr.Item("Item") = CInt(Gitem)
                    myDr.Item("Acccode") = Acccode
                    myDr.Item("Accdes") = Accdes
                    myDr.Item("Accgroup") = Acccgroup
                    myDr.Item("Accmaincode") = Accmaincode
                    myDr.Item("Accmaindes") = Accmaindes
                    myDr.Item("Acctype") = Acctype
                    myDr.Item("Comments") = ""
                    myDr.Item("Dabit") = Dabit
                    myDr.Item("Credit") = Credit
                    mDsTemp.Tables("GJtempdetail").Rows.Add(myDr)

                End If

            End If
            ' With myLinkaccount "1" the debit side is a single line on myBuyacc, and the discount
            ' is added back into its amount. For tax types 1 and 2 it is the trade total plus the
            ' discount. For type 3 no VAT line follows, so it is the grand total plus the
            ' discount. Example: a trade total of 100 with a discount of 5 gives a debit of 105.
            If myLinkaccount = "1" Then
                Dim mTotal As Decimal = 0
                If Strings.Mid(ComboTaxtype.Text, 1, 1) = "1" Then
                    mTotal = TxtTotaltrade.Value + TxtTotalreducemoney.Value
                ElseIf Strings.Mid(ComboTaxtype.Text, 1, 1) = "2" Then
                    mTotal = TxtTotaltrade.Value + TxtTotalreducemoney.Value
                Else
                    mTotal = TxtTotalall.Value + TxtTotalreducemoney.Value
                End If
                ' Debit items restart at 1, so this line is 1001.
                myItem = 1
                '       Purchase account
                '============================================================================================================
                '                Check Account
                '===================================================================
                myCmd.Parameters.Clear()
                mySqlstr = "Select * From  Acccode " & _
                            "Where Acccode = " & AddAccParam("Acccode", myBuyacc) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySqlstr
                    .Connection = myAccConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then  ' If there is a record found
                    isFindaccount = True
                    Acccode = mySqldr.Item("Acccode")
                    Accdes = mySqldr.Item("Accdes")
                    Acccgroup = mySqldr.Item("Accgroup")
                    Accmaincode = mySqldr.Item("Accmaincode")
                    Accmaindes = mySqldr.Item("Accmaindes")
                    Acctype = "D"
                    Credit = 0
                Else
                    isFindaccount = False
                End If
                mySqldr.Close()
                If isFindaccount = True Then
                    myDr = mDsTemp.Tables("GJtempdetail").NewRow
                    myDr.Item("ID") = mID
                    Dim Gitem As String = ""
                    If myItem < 10 Then
                        Gitem = "100" & CStr(myItem)
                    ElseIf myItem >= 10 And myItem < 100 Then
                        Gitem = "10" & CStr(myItem)
                    Else
                        Gitem = "1" & CStr(myItem)
                    End If
                    myDr.Item("Item") = CInt(Gitem)
                    myDr.Item("Acccode") = Acccode
                    myDr.Item("Accdes") = Accdes
                    myDr.Item("Accgroup") = Acccgroup
                    myDr.Item("Accmaincode") = Accmaincode
                    myDr.Item("Accmaindes") = Accmaindes
                    myDr.Item("Acctype") = Acctype
                    myDr.Item("Comments") = ""
                    myDr.Item("Dabit") = mTotal
                    myDr.Item("Credit") = Credit
                    mDsTemp.Tables("GJtempdetail").Rows.Add(myDr)
                End If
                TotalDabit = TotalDabit + mTotal
            Else
                'Add detail account
                myItem = 1
                ' Any other myLinkaccount debits each grid row that has a Buyacc. The loop walks
                ' the grid by moving the focus from the first row and reading focused-row cells,
                ' so it changes the selected row. X only counts the steps.
                GridView.MoveFirst()
                For X = 0 To GridView.RowCount - 1
                    If Trim(GridView.GetFocusedRowCellValue("Buyacc")).Length > 0 Then
                        Acccode = GridView.GetFocusedRowCellValue("Buyacc")
                        '                Check Account
                        '===================================================================
                        myCmd.Parameters.Clear()
                        mySqlstr = "Select * From  Acccode " & _
                                    "Where Acccode = " & AddAccParam("Acccode", Acccode) & " "
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySqlstr
                            .Connection = myAccConn
                            .Transaction = myTr
                            mySqldr = .ExecuteReader
                        End With
                        mySqldr.Read()
                        If mySqldr.HasRows = True Then  ' If there is a record found
                            isFindaccount = True
                            Acccode = mySqldr.Item("Acccode")
                            Accdes = mySqldr.Item("Accdes")
                            Acccgroup = mySqldr.Item("Accgroup")
                            Accmaincode = mySqldr.Item("Accmaincode")
                            Accmaindes = mySqldr.Item("Accmaindes")
                            Acctype = "D"
                            Dabit = GridView.GetFocusedRowCellValue("Amount")
                            Credit = 0
                            Taxamount = 0
                            ' Tax type 1 treats the row amount as including VAT: Taxamount =
                            ' Amount × rate / (100 + rate). Example: 100 at 7% gives 700 / 107 =
                            ' 6.542…, which rounds to 6.54 and leaves a net debit of 93.46.
                            If Strings.Mid(ComboTaxtype.Text, 1, 1) = "1" Then
                                Taxamount = (GridView.GetFocusedRowCellValue("Amount") * myTaxrate) / (100 + myTaxrate)
                                ' Format with "0.##" rounds to at most two decimals before the
                                ' value goes back into the Decimal.
                                Totaltax = Format(Totaltax + Taxamount, "0.##")
                                Dabit = Format(Dabit - Taxamount, "0.##")
                            End If

                            ' TotalDabit takes the net amount after any VAT has been taken out.
                            TotalDabit = TotalDabit + Dabit
                        Else
                            isFindaccount = False
                        End If
                        mySqldr.Close()
                        If isFindaccount = True Then
                            Dim I As Integer = 0
                            Dim TxtBuy As Boolean = False
                            Dim Amount As Decimal = 0
                            ' Matches against every row already in the table, credit lines
                            ' included, and adds this amount to the Dabit of each match.
                            For I = 0 To mDsTemp.Tables("GJtempdetail").Rows.Count - 1
                                If Acccode = mDsTemp.Tables("GJtempdetail").Rows(I).Item("Acccode") Then
                                    Amount = mDsTemp.Tables("GJtempdetail").Rows(I).Item("Dabit")
                                    TxtBuy = True
                                    mDsTemp.Tables("GJtempdetail").Rows(I).Item("Dabit") = Amount + Dabit
                                End If
                            Next
                            If TxtBuy = False Then
                                myDr = mDsTemp.Tables("GJtempdetail").NewRow
                                myDr.Item("ID") = mID
                                Dim Gitem As String = ""
                                If myItem < 10 Then
                                    Gitem = "100" & CStr(myItem)
                                ElseIf myItem >= 10 And myItem < 100 Then
                                    Gitem = "10" & CStr(myItem)
                                Else
                                    Gitem = "1" & CStr(myItem)
                                End If
                                myDr.Item("Item") = CInt(Gitem)
                                myDr.Item("Acccode") = Acccode
                                myDr.Item("Accdes") = Accdes
                                myDr.Item("Accgroup") = Acccgroup
                                myDr.Item("Accmaincode") = Accmaincode
                                myDr.Item("Accmaindes") = Accmaindes
                                myDr.Item("Acctype") = Acctype
                                myDr.Item("Comments") = ""
                                myDr.Item("Dabit") = Dabit
                                myDr.Item("Credit") = Credit
                                mDsTemp.Tables("GJtempdetail").Rows.Add(myDr)
                            End If
                        End If

                        ' Unlike the cash loop, the counter moves only for rows that have an
                        ' account, so blank grid rows leave no gap in item numbers.
                        myItem += 1
                    End If
                    GridView.MoveNext()
                Next
            End If
            'Check add VAT accound
            If Strings.Mid(ComboTaxtype.Text, 1, 1) <> "3" Then
                ' For tax types other than 3, a VAT debit line on myBuytaxacc takes the form's tax
                ' total. That total replaces any Totaltax summed from grid rows.
                Totaltax = TxtTotaltax.Value
                ' The counter advances before use. After the single purchase line (myItem 1) the
                ' VAT line is 1002. After two grid lines myItem is already 3, so the VAT line is
                ' 1004.
                myItem += 1
                '                Check Account
                '===================================================================
                myCmd.Parameters.Clear()
                mySqlstr = "Select * From  Acccode " & _
                            "Where Acccode = " & AddAccParam("Acccode", myBuytaxacc) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySqlstr
                    .Connection = myAccConn
                    .Transaction = myTr
                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then  ' If there is a record found
                    isFindaccount = True
                    Acccode = mySqldr.Item("Acccode")
                    Accdes = mySqldr.Item("Accdes")
                    Acccgroup = mySqldr.Item("Accgroup")
                    Accmaincode = mySqldr.Item("Accmaincode")
                    Accmaindes = mySqldr.Item("Accmaindes")
                    Acctype = "D"
                    Credit = 0
                Else
                    isFindaccount = False
                End If
                mySqldr.Close()
                If isFindaccount = True Then
                    myDr = mDsTemp.Tables("GJtempdetail").NewRow
                    myDr.Item("ID") = mID
                    Dim Gitem As String = ""
                    If myItem < 10 Then
                        Gitem = "100" & CStr(myItem)
                    ElseIf myItem >= 10 And myItem < 100 Then
                        Gitem = "10" & CStr(myItem)
                    Else
                        Gitem = "1" & CStr(myItem)
                    End If
                    myDr.Item("Item") = CInt(Gitem)
                    myDr.Item("Acccode") = Acccode
                    myDr.Item("Accdes") = Accdes
                    myDr.Item("Accgroup") = Acccgroup
                    myDr.Item("Accmaincode") = Accmaincode
                    myDr.Item("Accmaindes") = Accmaindes
                    myDr.Item("Acctype") = Acctype
                    myDr.Item("Comments") = ""
                    myDr.Item("Dabit") = Totaltax
                    myDr.Item("Credit") = Credit
                    mDsTemp.Tables("GJtempdetail").Rows.Add(myDr)
                End If
                TotalDabit = TotalDabit + Totaltax
            End If

            'End add VAT account
            Dim GJmsg As String = ""
            ' The journal description is the buy-type message followed by the supplier title and
            ' name. Other buy types have already returned, so one of the two cases applies.
            If Strings.Mid(ComboBuytype.Text, 1, 1) = "1" Then
                GJmsg = mBuyMsg1 & " " & TxtAptitle.Text & " " & TxtApname.Text
            End If
            If Strings.Mid(ComboBuytype.Text, 1, 1) = "2" Then
                GJmsg = mBuyMsg2 & " " & TxtAptitle.Text & " " & TxtApname.Text
            End If
            myCmd.Parameters.Clear()
            ' Fixed header values are literals: empty Mapcode and Description2, Beginacc 'T' and
            ' Postdata 'N'. The ID and totals are joined in as numbers and the date as the quoted
            ' string from CheckDate. The rest are parameters, added in the same order as their
            ' placeholders.
            mySqlstr = "Insert Into GJtemphead (ID,"
            mySqlstr &= "Days,"
            mySqlstr &= "Times,"
            mySqlstr &= "Mapcode,"
            mySqlstr &= "Description1,"
            mySqlstr &= "Description2,"
            mySqlstr &= "Sourcedoc,"
            mySqlstr &= "Refdoc,"
            mySqlstr &= "Beginacc,"
            mySqlstr &= "Totaldabit,"
            mySqlstr &= "Totalcredit,"
            mySqlstr &= "Usercode,"
            mySqlstr &= "Postdata) "
            mySqlstr &= "Values (" & mID & ","
            mySqlstr &= "'" & CheckDate(TxtDays.DateTime) & "',"
            mySqlstr &= AddAccParam("Times", TxtTimes.Text) & ","
            mySqlstr &= "'" & "" & "',"
            mySqlstr &= AddAccParam("Description1", GJmsg) & ","
            mySqlstr &= "'" & "" & "',"
            mySqlstr &= AddAccParam("Sourcedoc", mSourcedoc) & ","
            mySqlstr &= AddAccParam("Refdoc", TxtDocno.Text) & ","
            mySqlstr &= "'" & "T" & "',"
            ' These are the totals summed above. A credit line whose account lookup failed added
            ' nothing to TotalCredit.
            mySqlstr &= "" & TotalDabit & ","
            mySqlstr &= "" & TotalCredit & ","
            mySqlstr &= AddAccParam("Usercode", myUserCode) & ","
            mySqlstr &= "'" & "N" & "')"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlstr
                .Connection = myAccConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            Dim I1 As Integer = 0
            ' Inserts every line of mDsTemp's GJtempdetail table with the ID and Item stored on
            ' it. Comments is always written as an empty string.
            For I1 = 0 To mDsTemp.Tables("GJtempdetail").Rows.Count - 1
                ' Without this clear, the previous row's parameters would stay on the command.
                ' With OleDb's positional "?" they would bind in place of this row's values.
                myCmd.Parameters.Clear()
                mySqlstr = "Insert Into GJtempdetail(ID,Item,Acccode,Accdes,Accgroup,Accmaincode,Accmaindes,Acctype,Comments,Dabit,Credit)"
                mySqlstr &= "Values (" & mDsTemp.Tables("GJtempdetail").Rows(I1).Item("ID") & ","
                mySqlstr &= "" & mDsTemp.Tables("GJtempdetail").Rows(I1).Item("Item") & ","
                mySqlstr &= AddAccParam("Acccode", mDsTemp.Tables("GJtempdetail").Rows(I1).Item("Acccode")) & ","
                mySqlstr &= AddAccParam("Accdes", mDsTemp.Tables("GJtempdetail").Rows(I1).Item("Accdes")) & ","
                mySqlstr &= AddAccParam("Accgroup", mDsTemp.Tables("GJtempdetail").Rows(I1).Item("Accgroup")) & ","
                mySqlstr &= AddAccParam("Accmaincode", mDsTemp.Tables("GJtempdetail").Rows(I1).Item("Accmaincode")) & ","
                mySqlstr &= AddAccParam("Accmaindes", mDsTemp.Tables("GJtempdetail").Rows(I1).Item("Accmaindes")) & ","
                mySqlstr &= AddAccParam("Acctype", mDsTemp.Tables("GJtempdetail").Rows(I1).Item("Acctype")) & ","
                mySqlstr &= "'" & "" & "',"
                mySqlstr &= "" & mDsTemp.Tables("GJtempdetail").Rows(I1).Item("Dabit") & ","
                mySqlstr &= "" & mDsTemp.Tables("GJtempdetail").Rows(I1).Item("Credit") & ")"
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySqlstr
                    .Connection = myAccConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
            Next

            ' The commit comes only after the header and every detail insert have succeeded.
            myTr.Commit() : myAccConn.Close()

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The rollback has its own Try because it can fail too, for example when the
            ' transaction was never started or has already ended. That second error is ignored.
            Try : myTr.Rollback() : Catch : End Try
        Finally
            ' Runs on every path, including the early return for an unknown buy type. Clearing the
            ' parameters leaves the shared myCmd empty for its next use.
            myAccConn.Close()
            myCmd.Parameters.Clear()
        End Try
    End Sub


End Class
