' Saves the sale on screen and its focused grid line in one database transaction, using OleDb, SQL
' Server or MySQL depending on myDatabasetype. UpdateData opens a fresh connection and reads a
' snapshot of the customer. On the first save it takes a document number and inserts the header;
' on later saves it updates the header. It then writes or updates the focused detail line and, for
' stock-cutting lines, the serial, lot and stock-card rows, and finally calls UpdateStockTotal.
' Every statement runs through the shared myCmd and myTr, and SqlText attaches each text value to
' myCmd as a parameter, so Parameters.Clear must come before each statement is built.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb

Partial Public Class Frm_main
    Inherits Form

    ''' <summary>
    ''' With mMode "Add" the focused line is inserted; any other value updates the existing line
    ''' found by Docno and Item. When the shared mChkArCodeUpdate flag is True outside "Add", the
    ''' detail update and the stock-card rewrite are skipped. The header is still written, and
    ''' UpdateStockTotal still runs for stock-cutting lines. Any exception ends in the Catch, which
    ''' rolls back every write made by this call.
    ''' </summary>
    Private Sub UpdateData(ByVal mMode As String)
        Dim mySql As String = ""
        Dim xArcode As String = ""
        Dim xArtitle As String = ""
        Dim xArname As String = ""
        Dim xAraddr1 As String = ""
        Dim xAraddr2 As String = ""
        Dim xAremail As String = ""
        Dim xArmember As String = ""
        Dim xArtel As String = ""
        Dim xArfax As String = ""
        Dim xCreditMoney As Decimal = 0
        Dim xDateLine As Date
        Dim xArTaxid As String = ""
        Dim xArbranchcode As String = ""
        Dim xSNCardno As String = ""
        Dim xLocation As String = ""
        Dim xTotalcost As Decimal = 0
        Dim xValue As Integer
        Dim mValue As Integer
        Dim xMaxStcarditem As Integer = 0
        Dim mSNRemain As Decimal = 0
        Dim xSumcost As Decimal = 0
        Dim xCost As Decimal = 0
        Dim xSum As Decimal = 0
        Dim xHavecount As String = ""
        Dim mPart As String = ""
        Dim xDateNow As Date
        Dim xNewDoc As Boolean = False

        ' An empty grid leaves nothing to save, and every focused-row read below needs a row to
        ' exist.
        If GridView.RowCount = 0 Then
            TxtInputdata.Focus()
            Exit Sub
        End If

        ' The command object must come from the same provider as the connection. SqlText also
        ' reads myDatabasetype to choose between positional and named placeholders.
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

        'Create and Open Connection String  
        mySql = ""
        Try
            With myConn
                ' A connection string cannot be changed while the connection is open, so any
                ' earlier open state is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            'Create Transection
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' These are the defaults kept when the customer is "-" or has no Arcode row: only the
            ' code and name come from the screen, membership is "N", credit is zero and the due
            ' date equals the sale date.
            xArcode = LabelArcode.Text
            xArtitle = ""
            xArname = LabelArname.Text
            xAraddr1 = ""
            xAraddr2 = ""
            xAremail = ""
            xArtel = ""
            xArfax = ""
            xArmember = "N"
            xArTaxid = ""
            xArbranchcode = ""
            xCreditMoney = 0
            xDateLine = TxtDays.DateTime


            ' The "-" code marks a sale with no customer record, so no lookup is made for it.
            If xArcode <> "-" Then
                myCmd.Parameters.Clear()
                mySql = "Select * From Arcode Where Arcode =" & SqlText(xArcode) & " "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Transaction = myTr

                    mySqldr = .ExecuteReader
                End With
                ' Read is called before HasRows is tested. If no row matches, the defaults set
                ' above stay in place.
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    xArcode = mySqldr.Item("Arcode")
                    xArtitle = mySqldr.Item("Artitle")
                    xArname = mySqldr.Item("Arname")
                    xAraddr1 = mySqldr.Item("Araddr1")
                    xAraddr2 = mySqldr.Item("Araddr2")
                    xAremail = mySqldr.Item("Aremail")
                    xArmember = mySqldr.Item("Armember")
                    xCreditMoney = mySqldr.Item("Arcreditmoney")
                    xArTaxid = mySqldr.Item("Artaxid")
                    xArbranchcode = mySqldr.Item("Arbranchcode")

                    ' A sale type starting with "2" moves the due date forward by the customer's
                    ' Arcreditday. For example, 30 credit days give a Dateline 30 days after the
                    ' sale date.
                    If Mid(LabelSaletype.Text, 1, 1) = "2" Then
                        xDateLine = DateAdd(DateInterval.Day, mySqldr.Item("Arcreditday"), TxtDays.DateTime)
                    End If

                    ' The reader is closed before myCmd runs the next query, because the same
                    ' connection is reused for it.
                    mySqldr.Close()

                    'Query Arphone
                    myCmd.Parameters.Clear()
                    mySql = "Select * From Arphone Where Arcode=" & SqlText(xArcode)
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr

                        mySqldr = .ExecuteReader
                    End With
                    ' Rows of phone type "4" go to the fax list and all other types go to the
                    ' telephone list, and only the first two of each are kept. Each entry is
                    ' prefixed with a comma, and "-ext" is appended when an extension exists. For
                    ' example, 021 with extension 12 followed by 022 builds ",021-12,022".
                    Dim mPhone01, mPhone02 As String
                    mPhone01 = "" : mPhone02 = "" : xValue = 0 : mValue = 0
                    Do While mySqldr.Read
                        If mySqldr.Item("Arphonetype") <> "4" Then
                            xValue += 1
                            If xValue < 3 Then
                                mPhone02 &= "," + mySqldr.Item("Arphoneno")
                                If mySqldr.Item("Arphoneext").Length <> 0 Then
                                    mPhone02 &= "-" & mySqldr.Item("Arphoneext")
                                End If
                            End If
                        End If
                        If mySqldr.Item("Arphonetype") = "4" Then
                            mValue += 1
                            If mValue < 3 Then
                                mPhone01 &= "," + mySqldr.Item("Arphoneno")
                                If mySqldr.Item("Arphoneext").Length <> 0 Then
                                    mPhone01 &= "-" & mySqldr.Item("Arphoneext")
                                End If
                            End If
                        End If
                    Loop
                    mySqldr.Close()

                    ' Mid starting at position 2 drops the leading comma, so ",021-12,022" becomes
                    ' "021-12,022". An empty list leaves the field as "".
                    If mPhone02.Length > 0 Then xArtel = Mid(mPhone02, 2, mPhone02.Length)
                    If mPhone01.Length > 0 Then xArfax = Mid(mPhone01, 2, mPhone01.Length)

                End If
                ' This second Close covers the path where no customer row was found; closing a
                ' reader that is already closed has no effect.
                mySqldr.Close()
            End If

            xTotalcost = 0
            ' The summary is recalculated first so that Totalcost includes the latest values in
            ' the grid, including the focused line being saved.
            GridView.UpdateTotalSummary()
            xTotalcost = Sumcost.SummaryItem.SummaryValue

            ' An empty document number means the header has never been saved. xNewDoc records this
            ' so that the Catch can clear the number if the save fails.
            If Trim(LabelDocno.Text).Length = 0 Then
                xNewDoc = True

                ' In work-round mode the sale date comes from myTransday; otherwise it is today's
                ' date, which is also stored back into myTransday, and myRoundcode is cleared.
                If myWorkround = "Y" Then
                    LabelDays.Text = myTransday
                    TxtDays.DateTime = myTransday
                Else
                    myRoundcode = ""
                    xDateNow = Now
                    myTransday = xDateNow.Date
                    LabelDays.Text = myTransday
                    TxtDays.DateTime = myTransday
                End If
                LabelTimes.Text = Timenow()

                myCmd.Parameters.Clear()
                ' Locks the branch row first, so only one save at a time reads and bumps the run.
                mySql = "Update Docno Set Saledocrun=Saledocrun Where BranchNo = " & SqlText(myBranchNo)
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Transaction = myTr
                    .ExecuteNonQuery()
                End With
                myCmd.Parameters.Clear()
                ' The run is read only after the lock statement above, so the value read cannot
                ' change before this transaction writes it back.
                mySql = "Select * From Docno Where BranchNo=" & SqlText(myBranchNo) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Transaction = myTr

                    mySqldr = .ExecuteReader
                End With
                mySqldr.Read()
                If mySqldr.HasRows = True Then
                    If myWorkBranch = "Y" Then
                        ' The number is built as Saledocref, then the branch number and "-" when
                        ' myWorkBranch is "Y", then RunDigit of the next run. For example, ref
                        ' "IV", branch "01" and a stored run of 41 give "IV01-" followed by
                        ' RunDigit(42).
                        LabelDocno.Text = Trim(mySqldr.Item("Saledocref")) & Trim(myBranchNo) & "-" & RunDigit(mySqldr.Item("Saledocrun") + 1)
                    Else
                        LabelDocno.Text = Trim(mySqldr.Item("Saledocref")) & RunDigit(mySqldr.Item("Saledocrun") + 1)
                    End If
                    ' xValue is reused to hold the new run. It is written back inside the
                    ' transaction, so the number is used up only if the whole save commits.
                    xValue = mySqldr.Item("Saledocrun")
                    xValue += 1
                    mySqldr.Close()

                    myCmd.Parameters.Clear()
                    mySql = "Update Docno Set Saledocrun=" & xValue & " Where BranchNo=" & SqlText(myBranchNo) & " "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr

                        .ExecuteNonQuery()
                    End With
                End If
                ' This Close also releases the reader when the branch has no Docno row.
                mySqldr.Close()

                With myCmd
                    '## Insert Saleinvoicehead
                    myCmd.Parameters.Clear()
                    ' A new header starts with Salestatus "X" and Salesrc "P". Totalremain is set
                    ' to Totalall; Recvmoney, Changemoney and Totaldeposit are zero; Refdoc,
                    ' Taxdoc, Refdeposit and Comments are empty; and Sendday is the sale date.
                    mySql = "Insert Into Salehead (Docno,Refdoc,Days,Times,Arcode,Artitle,Arname,Araddr1,Araddr2,Aremail,Artel,"
                    mySql &= " Arfax,Arpricetype,Armember,Promotioncode,Saletype,Dateline,Sendday,Taxtype,Taxdoc,Taxrate,Personcode,Totalamount,"
                    mySql &= " Totalreducepercent,Totalreducemoney,Totalpromotion,Totalall,Totaltrade,Totaltax,Refdeposit,Totaldeposit,"
                    mySql &= " Totalremain,Totalcost,Comments,Recvmoney,Changemoney,Salestatus,Usercode,Artaxid,Arbranchcode,BranchNo,Totalnovat,Salesrc) "
                    mySql &= "Values (" & SqlText(LabelDocno.Text) & ","
                    mySql &= "''," '## Refdoc
                    mySql &= "'" & CheckDate(TxtDays.DateTime) & "'," '## Days
                    mySql &= SqlText(LabelTimes.Text) & "," '## Times
                    mySql &= SqlText(xArcode) & "," '## Arcode
                    mySql &= SqlText(xArtitle) & "," '## Artitle
                    mySql &= SqlText(xArname) & "," '## Arname
                    mySql &= SqlText(xAraddr1) & "," '## Araddr1
                    mySql &= SqlText(xAraddr2) & "," '## Araddr2
                    mySql &= SqlText(xAremail) & "," '## Aremail
                    mySql &= SqlText(xArtel) & "," '## Artel
                    mySql &= SqlText(xArfax) & "," '## Arfax
                    mySql &= SqlText(Mid(LabelArpricetype.Text, 1, 1)) & "," '## Arpricetype
                    mySql &= SqlText(xArmember) & "," '## Armember
                    mySql &= SqlText(LabelPromotioncode.Text) & "," '## Promotioncode
                    mySql &= SqlText(Mid(LabelSaletype.Text, 1, 1)) & "," '## Saletype
                    mySql &= "'" & CheckDate(xDateLine) & "'," '## Dateline
                    mySql &= "'" & CheckDate(TxtDays.DateTime) & "'," '## Sendday
                    mySql &= SqlText(Mid(LabelTaxtype.Text, 1, 1)) & "," '## Taxtype
                    mySql &= "''," '## Taxdoc
                    ' Numbers are written straight into the SQL text, so InvariantCulture keeps
                    ' the decimal separator a dot whatever the Windows locale. CDec parses the
                    ' label text, and a label that is not numeric throws, which rolls back the
                    ' save.
                    mySql &= "" & myTaxrate.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," '## Taxrate
                    mySql &= SqlText(LabelPersoncode.Text) & "," '## Personcode
                    mySql &= "" & CDec(LabelTotalamount.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," '## Totalamount
                    mySql &= "" & CDec(LabelTotalreducepercent.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," '## Totalreducepercent
                    mySql &= "" & CDec(LabelTotalreducemoney.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," '## Totalreducemoney
                    mySql &= "" & CDec(LabelTotalpromotion.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," '## Totalpromotion
                    mySql &= "" & CDec(LabelTotalall.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," '## Totalall
                    mySql &= "" & CDec(LabelTotaltrade.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," '## Totaltrade
                    mySql &= "" & CDec(LabelTotaltax.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," '## Totaltax
                    mySql &= "''," '## Refdeposit
                    mySql &= "" & 0 & "," '## Totaldeposit
                    mySql &= "" & CDec(LabelTotalall.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," '## Totalremain
                    mySql &= "" & xTotalcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," '## Totalcost
                    mySql &= "''," '## Comments
                    mySql &= "" & 0 & "," '## Recvmoney
                    mySql &= "0.0," '## Changemoney
                    mySql &= "'" & "X" & "'," '## Salestatus
                    mySql &= SqlText(myUserCode) & "," '## Usercode
                    mySql &= SqlText(xArTaxid) & "," '## Artaxid
                    mySql &= SqlText(Trim(xArbranchcode)) & "," '## Arbranchcode
                    mySql &= SqlText(myBranchNo) & "," '## BranchNo
                    mySql &= "" & CDec(LabelTotalnovat.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," '## Totalnovat
                    mySql &= "'" & "P" & "')" '## Salesrc

                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Transaction = myTr

                    .ExecuteNonQuery()
                End With

            Else

                myCmd.Parameters.Clear()
                ' A later save rewrites the customer snapshot, dates, types and totals of the
                ' existing header found by Docno. Refdoc, Taxdoc, Taxrate, deposit and payment
                ' amounts, Comments, Salestatus, Salesrc and BranchNo are not written here, so
                ' they keep their stored values.
                mySql = "Update Salehead  Set "
                mySql &= "Days='" & CheckDate(TxtDays.DateTime) & "'," '## Days
                mySql &= "Times=" & SqlText(LabelTimes.Text) & "," '## Times
                mySql &= "Arcode=" & SqlText(xArcode) & "," '## Arcode
                mySql &= "Artitle=" & SqlText(xArtitle) & "," '## Artitle
                mySql &= "Arname=" & SqlText(xArname) & "," '## Arname
                mySql &= "Araddr1=" & SqlText(xAraddr1) & "," '## Araddr1
                mySql &= "Araddr2=" & SqlText(xAraddr2) & "," '## Araddr2
                mySql &= "Aremail=" & SqlText(xAremail) & "," '## Aremail
                mySql &= "Artel=" & SqlText(xArtel) & "," '## Artel
                mySql &= "Arfax=" & SqlText(xArfax) & "," '## Arfax
                mySql &= "Artaxid=" & SqlText(xArTaxid) & "," '## Artaxid
                mySql &= "Arbranchcode=" & SqlText(Trim(xArbranchcode)) & "," '## Arbranchcode
                mySql &= "Arpricetype=" & SqlText(Mid(LabelArpricetype.Text, 1, 1)) & "," '## Arpricetype
                mySql &= "Armember=" & SqlText(xArmember) & "," '## Armember
                mySql &= "Promotioncode=" & SqlText(LabelPromotioncode.Text) & "," '## Promotioncode
                mySql &= "Saletype=" & SqlText(Mid(LabelSaletype.Text, 1, 1)) & "," '## Saletype
                mySql &= "Dateline='" & CheckDate(xDateLine) & "'," '## Dateline
                mySql &= "Sendday='" & CheckDate(TxtDays.DateTime) & "'," '## Sendday
                mySql &= "Taxtype=" & SqlText(Mid(LabelTaxtype.Text, 1, 1)) & "," '## Taxtype
                mySql &= "Personcode=" & SqlText(LabelPersoncode.Text) & "," '## Personcode
                mySql &= "Totalamount=" & CDec(LabelTotalamount.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," '## Totalamount
                mySql &= "Totalreducepercent=" & CDec(LabelTotalreducepercent.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," '## Totalreducepercent
                mySql &= "Totalreducemoney=" & CDec(LabelTotalreducemoney.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," '## Totalreducemoney
                mySql &= "Totalpromotion=" & CDec(LabelTotalpromotion.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," '## Totalpromotion
                mySql &= "Totalall=" & CDec(LabelTotalall.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," '## Totalall
                mySql &= "Totaltrade=" & CDec(LabelTotaltrade.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," '## Totaltrade
                mySql &= "Totaltax=" & CDec(LabelTotaltax.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," '## Totaltax
                mySql &= "Totalnovat=" & CDec(LabelTotalnovat.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," '## Totalnovat
                mySql &= "Totalremain=" & CDec(LabelTotalall.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," '## Totalremain
                mySql &= "Totalcost=" & xTotalcost.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," '## Totalcost
                mySql &= "Usercode=" & SqlText(myUserCode) & " " '## Usercode
                mySql &= "Where Docno=" & SqlText(LabelDocno.Text) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Transaction = myTr

                    .ExecuteNonQuery()
                End With
            End If

            ' Only an "Add" of a serial line ("Y") fills these three values. On every other path
            ' the stock-card row written below gets an empty Outseries, a zero Refstcarditem and,
            ' for serial lines, an empty location.
            xSNCardno = ""
            xLocation = ""
            mSNRemain = 0
            ' When the first character of Cuttype is "Y", the line moves stock, and that decides
            ' whether any serial, lot or stock-card rows are written.
            xHavecount = Mid(GridView.GetFocusedRowCellValue("Cuttype"), 1, 1)

            If mMode = "Add" Then

                '## Sale Detail
                With myCmd
                    myCmd.Parameters.Clear()
                    mySql = "Insert Into Saledetail(Docno,Item,Stcode,Stdes,Stgroupcode,Stitem,Usecount,Stcut,Locationcode,Cuttype,"
                    mySql &= " Costtype,Stminus,SNtype,SNshow,Quan,Stquan,Price,Sumprice,Cost,Sumcost,"
                    mySql &= " Reduceitempercent,Reduceitemmoney,Amount,Freestatus,Freelink,Saleacc,Vatcalc)"
                    mySql &= " Values (" & SqlText(LabelDocno.Text) & ","
                    mySql &= "" & GridView.GetFocusedRowCellValue("Item") & ","
                    mySql &= SqlText(GridView.GetFocusedRowCellValue("Stcode")) & ","
                    mySql &= SqlText(GridView.GetFocusedRowCellValue("Stdes")) & ","
                    mySql &= SqlText(GridView.GetFocusedRowCellValue("Stgroupcode")) & ","
                    mySql &= "" & GridView.GetFocusedRowCellValue("Stitem") & ","
                    mySql &= SqlText(GridView.GetFocusedRowCellValue("Usecount")) & ","
                    mySql &= "" & GridView.GetFocusedRowCellValue("Stcut") & ","
                    ' Only non-serial lines ("N") keep a Locationcode on the detail row. Serial
                    ' and lot lines carry their location on each serial or lot row instead.
                    If Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) = "N" Then
                        mySql &= SqlText(GridView.GetFocusedRowCellValue("Locationcode")) & ","
                    Else
                        mySql &= "'',"
                    End If
                    mySql &= SqlText(Mid(GridView.GetFocusedRowCellValue("Cuttype"), 1, 1)) & "," '## Cuttype
                    mySql &= SqlText(Mid(GridView.GetFocusedRowCellValue("Costtype"), 1, 1)) & "," '## Costype
                    mySql &= SqlText(Mid(GridView.GetFocusedRowCellValue("Stminus"), 1, 1)) & "," '## Stminus
                    mySql &= SqlText(Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1)) & "," '## Snrow
                    ' SNshow is empty for "N" lines and otherwise repeats the SNtype letter.
                    If Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) = "N" Then
                        mySql &= "'',"
                    Else
                        mySql &= SqlText(Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1)) & ","
                    End If
                    mySql &= "" & GridView.GetFocusedRowCellValue("Quan") & ","
                    mySql &= "" & GridView.GetFocusedRowCellValue("Stquan") & ","
                    mySql &= "" & GridView.GetFocusedRowCellValue("Price") & ","
                    mySql &= "" & GridView.GetFocusedRowCellValue("Sumprice") & ","
                    mySql &= "" & GridView.GetFocusedRowCellValue("Cost") & "," '## Cost
                    mySql &= "" & GridView.GetFocusedRowCellValue("Sumcost") & "," '## Sumcost
                    mySql &= "" & GridView.GetFocusedRowCellValue("Reduceitempercent") & "," '## Reduceitempercent
                    mySql &= "" & GridView.GetFocusedRowCellValue("Reduceitemmoney") & "," '## Reduceitemmoney
                    mySql &= "" & GridView.GetFocusedRowCellValue("Amount") & "," '## Amount
                    ' Lines inserted here are never free items, so Freestatus is "N" and Freelink
                    ' is 0.
                    mySql &= "'N'," '## Freestatus
                    mySql &= "0," '## Freelink
                    mySql &= SqlText(GridView.GetFocusedRowCellValue("Saleacc")) & "," '## Saleacc
                    mySql &= SqlText(GridView.GetFocusedRowCellValue("Vatcalc")) & ")" '## Vatcalc

                    .CommandType = CommandType.Text
                    .CommandText = mySql
                    .Connection = myConn
                    .Transaction = myTr

                    .ExecuteNonQuery()
                End With

                '======================================================
                If xHavecount = "Y" Then

                    ' For a serial line, the sale of that serial is recorded in SaleSN. The
                    ' serial, its location and its stock-card item are kept for the stock-card out
                    ' row built later, where they become Outseries, Locationcode and
                    ' Refstcarditem.
                    If Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) = "Y" Then
                        xSNCardno = GridView.GetFocusedRowCellValue("SN")
                        xLocation = GridView.GetFocusedRowCellValue("SNLocation")
                        mSNRemain = GridView.GetFocusedRowCellValue("Stcarditem")
                        myCmd.Parameters.Clear()
                        mySql = "Insert Into SaleSN(Docno,Item,SN,SNLocation,Stcarditem) "
                        mySql &= "Values (" & SqlText(LabelDocno.Text) & ","
                        mySql &= "" & GridView.GetFocusedRowCellValue("Item") & ","
                        mySql &= SqlText(GridView.GetFocusedRowCellValue("SN")) & ","
                        mySql &= SqlText(GridView.GetFocusedRowCellValue("SNLocation")) & ","
                        mySql &= "" & GridView.GetFocusedRowCellValue("Stcarditem") & ")"

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySql
                            .Connection = myConn
                            .Transaction = myTr

                            .ExecuteNonQuery()
                        End With

                        ' The serial's incoming stock-card row is matched by item code, serial and
                        ' Stcarditem, and its SNstatus is set to "N".
                        myCmd.Parameters.Clear()
                        mySql = "Update Stcard Set "
                        mySql &= "SNstatus='" & "N" & "' Where Stcode=" & SqlText(GridView.GetFocusedRowCellValue("Stcode")) & " And "
                        mySql &= "Inseries=" & SqlText(GridView.GetFocusedRowCellValue("SN")) & " And "
                        mySql &= "Stcarditem=" & GridView.GetFocusedRowCellValue("Stcarditem") & " "

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySql
                            .Connection = myConn
                            .Transaction = myTr

                            .ExecuteNonQuery()
                        End With
                    End If

                    ' For a lot line, one Salelotno row is inserted for every row in the
                    ' "Salelotno" table of myDsLotno. Each row supplies its own Item and Stcode.
                    If Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) = "F" Then
                        For xValue = 0 To myDsLotno.Tables("Salelotno").Rows.Count - 1
                            myCmd.Parameters.Clear()
                            mySql = "Insert Into Salelotno(Docno,Item,Stcode,Lotno,Lotlocation,Lotquan,Lotprice,Lotsumprice,Lotcost,Lotsumcost,Lotreducemoney,Lotamount) "
                            mySql &= " Values (" & SqlText(LabelDocno.Text) & ","
                            mySql &= "" & myDsLotno.Tables("Salelotno").Rows(xValue).Item("Item") & ","
                            mySql &= SqlText(myDsLotno.Tables("Salelotno").Rows(xValue).Item("Stcode")) & ","
                            mySql &= SqlText(myDsLotno.Tables("Salelotno").Rows(xValue).Item("Lotno")) & ","
                            mySql &= SqlText(myDsLotno.Tables("Salelotno").Rows(xValue).Item("Lotlocation")) & ","
                            mySql &= "" & myDsLotno.Tables("Salelotno").Rows(xValue).Item("Lotquan") & ","
                            mySql &= "" & myDsLotno.Tables("Salelotno").Rows(xValue).Item("Lotprice") & ","
                            mySql &= "" & myDsLotno.Tables("Salelotno").Rows(xValue).Item("Lotsumprice") & ","
                            mySql &= "" & myDsLotno.Tables("Salelotno").Rows(xValue).Item("Lotcost") & ","
                            mySql &= "" & myDsLotno.Tables("Salelotno").Rows(xValue).Item("Lotsumcost") & ","
                            mySql &= "" & myDsLotno.Tables("Salelotno").Rows(xValue).Item("Lotreducemoney") & ","
                            mySql &= "" & myDsLotno.Tables("Salelotno").Rows(xValue).Item("Lotamount") & ")"

                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr

                                .ExecuteNonQuery()
                            End With
                        Next
                    End If
                End If
            Else
                ' In edit mode the detail row with the same Docno and Item is overwritten, using
                ' the same field rules as the insert above.
                If mChkArCodeUpdate = False Then '## Update Saledetail
                    myCmd.Parameters.Clear()
                    mySql = "Update Saledetail Set "
                    mySql &= "Stcode=" & SqlText(GridView.GetFocusedRowCellValue("Stcode")) & ","
                    mySql &= "Stdes=" & SqlText(GridView.GetFocusedRowCellValue("Stdes")) & ","
                    mySql &= "Stgroupcode=" & SqlText(GridView.GetFocusedRowCellValue("Stgroupcode")) & ","
                    mySql &= "Stitem=" & GridView.GetFocusedRowCellValue("Stitem") & ","
                    mySql &= "Usecount=" & SqlText(GridView.GetFocusedRowCellValue("Usecount")) & ","
                    mySql &= "Stcut=" & GridView.GetFocusedRowCellValue("Stcut") & ","
                    If Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) = "N" Then
                        mySql &= "Locationcode=" & SqlText(GridView.GetFocusedRowCellValue("Locationcode")) & ","
                    Else
                        mySql &= "Locationcode='',"
                    End If
                    mySql &= "Cuttype=" & SqlText(Mid(GridView.GetFocusedRowCellValue("Cuttype"), 1, 1)) & "," '## Cuttype
                    mySql &= "Costtype=" & SqlText(Mid(GridView.GetFocusedRowCellValue("Costtype"), 1, 1)) & ","  '## Costype
                    mySql &= "Stminus=" & SqlText(Mid(GridView.GetFocusedRowCellValue("Stminus"), 1, 1)) & "," '## Stminus
                    mySql &= "SNtype=" & SqlText(Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1)) & "," '## Snrow
                    If Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) = "N" Then
                        mySql &= "SNshow='',"
                    Else
                        mySql &= "SNshow=" & SqlText(Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1)) & ","
                    End If
                    mySql &= "Quan=" & GridView.GetFocusedRowCellValue("Quan") & ","
                    mySql &= "Stquan=" & GridView.GetFocusedRowCellValue("Stquan") & ","
                    mySql &= "Price=" & GridView.GetFocusedRowCellValue("Price") & ","
                    mySql &= "Sumprice=" & GridView.GetFocusedRowCellValue("Sumprice") & ","
                    mySql &= "Cost=" & GridView.GetFocusedRowCellValue("Cost") & ","
                    mySql &= "Sumcost=" & GridView.GetFocusedRowCellValue("Sumcost") & ","
                    mySql &= "Reduceitempercent=" & GridView.GetFocusedRowCellValue("Reduceitempercent") & ","
                    mySql &= "Reduceitemmoney=" & GridView.GetFocusedRowCellValue("Reduceitemmoney") & ","
                    mySql &= "Amount=" & GridView.GetFocusedRowCellValue("Amount") & ", "
                    mySql &= "Saleacc=" & SqlText(GridView.GetFocusedRowCellValue("Saleacc")) & "," '## Saleacc
                    mySql &= "Vatcalc=" & SqlText(GridView.GetFocusedRowCellValue("Vatcalc")) & " "
                    mySql &= "Where Docno=" & SqlText(LabelDocno.Text) & " And "
                    mySql &= "Item=" & GridView.GetFocusedRowCellValue("Item") & " "

                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr

                        .ExecuteNonQuery()
                    End With

                    ' This removes the stock-card rows this line wrote on an earlier save, matched
                    ' by document, form name, item code and the "POS <Item>" part, so the rows
                    ' inserted below replace them instead of adding to them.
                    If xHavecount = "Y" Then
                        mPart = "POS " & Trim(GridView.GetFocusedRowCellValue("Item"))
                        myCmd.Parameters.Clear()
                        mySql = "Delete From Stcard "
                        mySql &= "Where Refdoc=" & SqlText(LabelDocno.Text) & " And Srcdoc=" & SqlText(myFormName) & " And Stcode=" & SqlText(GridView.GetFocusedRowCellValue("Stcode"))
                        ' The Part value must match the "POS " plus trimmed Item format used when
                        ' stock-card rows are inserted, or the earlier rows would not be found.
                        mySql &= " And Part = " & SqlText(mPart) & " "

                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySql
                            .Connection = myConn
                            .Transaction = myTr

                            .ExecuteNonQuery()
                        End With
                    End If
                End If

            End If

            If xHavecount = "Y" Then
                If mChkArCodeUpdate = False Then
                    '## Insert Stcard
                    xMaxStcarditem = 0
                    myCmd.Parameters.Clear()
                    ' The maximum is taken over the whole Stcard table, not per item. An empty
                    ' table returns NULL, which leaves 0, so the first row numbered by this code
                    ' gets 1.
                    mySql = "Select Max(Stcarditem) As MaxStcarditem From Stcard "
                    With myCmd
                        .CommandType = CommandType.Text
                        .CommandText = mySql
                        .Connection = myConn
                        .Transaction = myTr
                        mySqldr = .ExecuteReader
                    End With
                    mySqldr.Read()
                    If mySqldr.HasRows = True Then
                        If Not IsDBNull(mySqldr.Item("MaxStcarditem")) Then xMaxStcarditem = mySqldr.Item("MaxStcarditem")
                    End If
                    mySqldr.Close()

                    xMaxStcarditem += 1
                    ' Lines other than lot lines, that is "N" and "Y", produce a single out row.
                    If Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) <> "F" Then
                        xCost = GridView.GetFocusedRowCellValue("Cost")
                        xSumcost = GridView.GetFocusedRowCellValue("Sumcost")
                        xSum = xSumcost
                        ' The Cost cell read just above is replaced by the unit cost derived from
                        ' the total. For example, Sumcost 150 with Stquan 3 gives Outcost 50 and
                        ' Outsumcost 150. A zero Stquan makes this division throw, and the whole
                        ' save rolls back.
                        xCost = xSum / GridView.GetFocusedRowCellValue("Stquan")
                        myCmd.Parameters.Clear()
                        ' Values are matched to columns by position. After Part, the two empty
                        ' strings fill Inseries and SNstatus, and the three zeros fill Instock,
                        ' Incost and Insumcost.
                        mySql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                        mySql &= " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                        mySql &= " Values (" & xMaxStcarditem & ","
                        mySql &= SqlText(GridView.GetFocusedRowCellValue("Stcode")) & ","
                        If Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) = "N" Then
                            mySql &= SqlText(GridView.GetFocusedRowCellValue("Locationcode")) & ","
                        Else
                            mySql &= SqlText(xLocation) & ","
                        End If
                        mySql &= "'" & CheckDate(TxtDays.DateTime) & "'," '## Days
                        mySql &= SqlText(LabelTimes.Text) & "," '## Times
                        mySql &= SqlText(myFormName) & "," '## Srcdoc
                        mySql &= SqlText(LabelDocno.Text) & "," '## Refdoc
                        mySql &= SqlText("POS " & Trim(GridView.GetFocusedRowCellValue("Item"))) & ","
                        mySql &= "''," '## Insdno
                        mySql &= "''," '## Outdocno
                        mySql &= "0.0," '## Instock
                        mySql &= "0.0," '## Incost
                        mySql &= "0.0," '## Insumcost
                        mySql &= SqlText(xSNCardno) & "," '## Outseries
                        ' mSNRemain holds the sold serial's Stcarditem on an "Add" of a serial
                        ' line; otherwise it is 0.
                        mySql &= "" & mSNRemain & "," '## Refstcarditem
                        mySql &= "" & GridView.GetFocusedRowCellValue("Stquan") & "," '## Outstock
                        mySql &= "" & xCost & "," '## Outcost
                        mySql &= "" & xCost * GridView.GetFocusedRowCellValue("Stquan") & "," '## Outsumcost
                        mySql &= SqlText(myUserCode) & "," '## Usercode
                        mySql &= "" & 0 & ")" '## Lotremain
                        With myCmd
                            .CommandType = CommandType.Text
                            .CommandText = mySql
                            .Connection = myConn
                            .Transaction = myTr

                            .ExecuteNonQuery()
                        End With
                    Else
                        ' A lot line writes one out row per lot row, using the lot's location,
                        ' number, quantity and costs, and Stcarditem numbers that increase from
                        ' the maximum read above.
                        For xValue = 0 To myDsLotno.Tables("Salelotno").Rows.Count - 1
                            myCmd.Parameters.Clear()
                            mySql = "Insert Into Stcard(Stcarditem,Stcode,Locationcode,Days,Times,Srcdoc,Refdoc,Part,Inseries,SNstatus,Instock,"
                            mySql &= " Incost,Insumcost,Outseries,Refstcarditem,Outstock,Outcost,Outsumcost,Usercode,Lotremain)"
                            mySql &= " Values (" & xMaxStcarditem & ","
                            mySql &= SqlText(myDsLotno.Tables("Salelotno").Rows(xValue).Item("Stcode")) & ","
                            mySql &= SqlText(myDsLotno.Tables("Salelotno").Rows(xValue).Item("Lotlocation")) & ","
                            mySql &= "'" & CheckDate(TxtDays.DateTime) & "'," '## Days
                            mySql &= SqlText(LabelTimes.Text) & "," '## Times
                            mySql &= SqlText(myFormName) & "," '## Srcdoc
                            mySql &= SqlText(LabelDocno.Text) & "," '## Refdoc
                            mySql &= SqlText("POS " & Trim(GridView.GetFocusedRowCellValue("Item"))) & ","
                            mySql &= "''," '## Insdno
                            mySql &= "''," '## Outdocno
                            mySql &= "0.0," '## Instock
                            mySql &= "0.0," '## Incost
                            mySql &= "0.0," '## Insumcost
                            mySql &= SqlText(myDsLotno.Tables("Salelotno").Rows(xValue).Item("Lotno")) & "," '## Outseries
                            mySql &= "" & 0 & "," '## Refstcarditem
                            mySql &= "" & myDsLotno.Tables("Salelotno").Rows(xValue).Item("Lotquan") & "," '## Outstock
                            mySql &= "" & myDsLotno.Tables("Salelotno").Rows(xValue).Item("Lotcost") & "," '## Outcost
                            mySql &= "" & myDsLotno.Tables("Salelotno").Rows(xValue).Item("Lotsumcost") & "," '## Outsumcost
                            mySql &= SqlText(myUserCode) & "," '## Usercode
                            mySql &= "" & 0 & ")" '## Lotremain
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr

                                .ExecuteNonQuery()
                            End With

                            ' The lot's remaining quantity is read from the first Stcard row whose
                            ' Inseries equals the lot number. It stays 0 when no row matches or
                            ' the value is NULL.
                            mSNRemain = 0
                            myCmd.Parameters.Clear()
                            mySql = "Select * From Stcard Where Inseries = " & SqlText(myDsLotno.Tables("Salelotno").Rows(xValue).Item("Lotno")) & " "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr

                                mySqldr = .ExecuteReader
                            End With
                            mySqldr.Read()
                            If mySqldr.HasRows = True Then
                                If Not IsDBNull(mySqldr.Item("Lotremain")) Then mSNRemain = mySqldr.Item("Lotremain")
                            End If
                            mySqldr.Close()

                            myCmd.Parameters.Clear()
                            ' The quantity sold is subtracted, and the result is written to every
                            ' Stcard row with that Inseries. For example, 10 remaining with
                            ' Lotquan 4 stores 6.
                            mySql = "Update Stcard Set Lotremain = " & CDec(mSNRemain - myDsLotno.Tables("Salelotno").Rows(xValue).Item("Lotquan")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " Where Inseries = " & SqlText(myDsLotno.Tables("Salelotno").Rows(xValue).Item("Lotno")) & " "
                            With myCmd
                                .CommandType = CommandType.Text
                                .CommandText = mySql
                                .Connection = myConn
                                .Transaction = myTr

                                .ExecuteNonQuery()
                            End With

                            ' Each lot's out row takes the next number, so rows written in one
                            ' save never share a Stcarditem.
                            xMaxStcarditem += 1
                        Next
                    End If
                End If

                ' myCmd is left with no parameters before the call. The call passes the focused
                ' row's stock fields, the literal "CUT" and the open transaction, and it runs for
                ' every stock-cutting line, including when mChkArCodeUpdate is True.
                myCmd.Parameters.Clear()
                UpdateStockTotal(GridView.GetFocusedRowCellValue("Stcode"), GridView.GetFocusedRowCellValue("Item"), GridView.GetFocusedRowCellValue("SNtype"), GridView.GetFocusedRowCellValue("Locationcode"), GridView.GetFocusedRowCellValue("Costtype"), GridView.GetFocusedRowCellValue("Stquan"), GridView.GetFocusedRowCellValue("Cost"), GridView.GetFocusedRowCellValue("Sumcost"), "CUT", myTr)
            End If

            ' The customer display is refreshed only after the commit succeeds.
            myTr.Commit()
            myConn.Close()
            If myCusDisplay = "Y" Then CustomerDisplay()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Try
                ' Rollback is wrapped in its own Try because it can itself fail, for example when
                ' the connection has broken. The original error has already been shown to the
                ' user.
                myTr.Rollback()
            Catch
            End Try
            ' The run increment in Docno was rolled back, so a new document's number is cleared.
            ' The next save then takes a number again and inserts the header instead of updating a
            ' header that does not exist.
            If xNewDoc Then LabelDocno.Text = ""
        Finally
            ' The flag affects only one save. It is reset whether the save succeeded or failed.
            mChkArCodeUpdate = False
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Attaches value to myCmd as a new text parameter and returns the placeholder to splice into
    ''' the SQL string in its place. Every value passed through here is stored as a string, while
    ''' numbers that do not go through SqlText are written into the text directly.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        ' Concatenating with "" turns Nothing into an empty string and turns any other value into
        ' its string form.
        Dim text As String = "" & value
        Dim param As Object = myCmd.CreateParameter()
        ' The name comes from the current parameter count, so the first parameter after Clear is
        ' @p0, then @p1, and so on. Without Clear, the numbering would continue and the previous
        ' statement's parameters would stay attached to the command.
        param.ParameterName = "@p" & myCmd.Parameters.Count
        param.Value = text
        myCmd.Parameters.Add(param)
        ' OleDb uses positional "?" markers, so the order of SqlText calls must match the order of
        ' the placeholders in the text. That holds because each statement is built left to right.
        ' Other providers get the named marker.
        If myDatabasetype = 0 Then Return "?"
        Return param.ParameterName
    End Function

End Class
