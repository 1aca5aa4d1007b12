' Draws a sale's receipt onto a print page, using the database rows for the document number shown
' in LabelDocno. The PrintPage handler creates a connection and adapter for the provider chosen by
' myDatabasetype and assigns them to the shared myConn and myAdapter. It fills View_sale with one
' row per item, takes every header value and total from the first row, and works out the payment
' text either from Cashdetail or from Frm_main.LabelSaletype. It then draws one of two layouts, a
' tax invoice when Taxtype is "1" or "2" and a shorter receipt otherwise, moving a Y cursor down
' the page line by line. myPOSPrintbilltype "1" selects the narrow widths, myLanguage "TH" selects
' the Thai labels, and Finally closes the connection on every path.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Partial Public Class Frm_receivecashmoney
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs for each page the PrintBillSlip document raises; it never sets e.HasMorePages, so the
    ''' whole slip, however many item rows there are, is drawn on a single page.
    ''' </summary>
    Private Sub PrintBillSlip_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintBillSlip.PrintPage
        ' mLineY is the running vertical position: each drawn line first adds its own step
        ' (usually 20, 15 around the column header rules, 5 between the closing double rule).
        ' Inserting a line means adding a step before drawing it. mLineX stays 0, and every
        ' horizontal offset is added to it.
        Dim mLineY As Integer
        Dim mLineX As Integer
        ' Sum of Totalreducemoney and Totalpromotion from the first View_sale row; only set and
        ' printed when that sum is positive.
        Dim ddiscount As Decimal
        Dim dview As DataSet
        Dim strsql1 As String
        ' Payment text printed on the Pay by line; it keeps its empty start value when no branch
        ' below assigns it.
        Dim mPay As String
        ' Customer tax ID, extended with the branch code in the tax layout before being cut to the
        ' slip width.
        Dim mTaxid As String
        Dim mBranch As String
        Dim strtemp As String
        Dim r As Integer
        Dim mQuan As String
        Dim mPart As String
        Dim mAmount As String

        ' Reset here so that, when the Cashdetail lookup finds no row or a Paytype outside 1 to 5,
        ' the Pay by line prints an empty value.
        strsql1 = "" : mPay = ""
        ' 0 selects OleDb, 1 selects SqlClient and 2 selects MySQL. Any other value keeps whatever
        ' objects myConn and myCmd already held, because they are shared members and not locals.
        ' myCmd is created here but not used by this handler.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Try
            ' Wait cursor while the queries run and the page is drawn; both Catch and Finally set
            ' it back to the default.
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            With myConn
                ' An ADO.NET connection's ConnectionString cannot be changed while it is open, so
                ' an open connection is closed first; a freshly created one is already closed.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' @Docno is the named placeholder that SqlClient and MySQL accept. The value is bound
            ' from LabelDocno.Text as a parameter rather than joined into the SQL text.
            strsql1 = "Select * From View_sale " & _
            " Where Docno=@Docno" & _
            " Order by Item "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    ' OleDb binds parameters by position, so the placeholder is rewritten to ? and
                    ' the parameter name given here serves only as a label.
                    myAdapter.SelectCommand = New OleDbCommand(strsql1.Replace("@Docno", "?"), myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("?", LabelDocno.Text)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(strsql1, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", LabelDocno.Text)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(strsql1, myConn)
                    myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", LabelDocno.Text)
            End Select

            dview = New DataSet
            ' Rows come back ordered by Item, which sets the order in which item lines are
            ' printed.
            myAdapter.Fill(dview, "View_sale")
            ' With no rows for this document number nothing is drawn and the page prints blank.
            ' Exit Sub inside Try still runs Finally, which resets the cursor and closes the
            ' connection again.
            If dview.Tables("View_sale").Rows.Count = 0 Then
                myConn.Close()
                Exit Sub
            End If

            ' Only the first character of the sale-type label decides where the payment text comes
            ' from. "1" reads it from the Cashdetail rows tied to this document; any other value
            ' takes it from the label itself.
            If Mid(Frm_main.LabelSaletype.Text, 1, 1) = "1" Then
                strsql1 = "Select * From Cashdetail " & _
            " Where Srcdoc ='Frm_sale' And Refdoc=@Docno" & _
            " Order by Item "

                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(strsql1.Replace("@Docno", "?"), myConn)
                        myAdapter.SelectCommand.Parameters.AddWithValue("?", LabelDocno.Text)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(strsql1, myConn)
                        myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", LabelDocno.Text)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(strsql1, myConn)
                        myAdapter.SelectCommand.Parameters.AddWithValue("@Docno", LabelDocno.Text)
                End Select

                ' Adds a second table, Cashdetail, to the same DataSet that already holds
                ' View_sale, so both are reachable through dview by name.
                myAdapter.Fill(dview, "Cashdetail")
                ' Only the first Cashdetail row, ordered by Item, decides the payment text, even
                ' when there are several rows. Codes 1 to 5 each map to one label, Thai or English
                ' by myLanguage, and each If is checked in turn.
                If dview.Tables("Cashdetail").Rows.Count > 0 Then
                    If myLanguage = "TH" Then
                        If dview.Tables("Cashdetail").Rows(0).Item("Paytype") = "1" Then mPay = "เงินสด"
                        If dview.Tables("Cashdetail").Rows(0).Item("Paytype") = "2" Then mPay = "บัตรเครดิต"
                        If dview.Tables("Cashdetail").Rows(0).Item("Paytype") = "3" Then mPay = "เช็ค"
                        If dview.Tables("Cashdetail").Rows(0).Item("Paytype") = "4" Then mPay = "เงินโอน"
                        If dview.Tables("Cashdetail").Rows(0).Item("Paytype") = "5" Then mPay = "อื่นๆ"
                    Else
                        ' English labels for the same five Paytype codes; keep them in step with
                        ' the Thai list above when adding a code.
                        If dview.Tables("Cashdetail").Rows(0).Item("Paytype") = "1" Then mPay = "Cash"
                        If dview.Tables("Cashdetail").Rows(0).Item("Paytype") = "2" Then mPay = "Credit card"
                        If dview.Tables("Cashdetail").Rows(0).Item("Paytype") = "3" Then mPay = "Chque"
                        If dview.Tables("Cashdetail").Rows(0).Item("Paytype") = "4" Then mPay = "Transfer"
                        If dview.Tables("Cashdetail").Rows(0).Item("Paytype") = "5" Then mPay = "Other"
                    End If
                End If
            Else
                ' The payment text is the trimmed sale-type label from its fifth character on; for
                ' example, a label "2 - XYZ" yields "XYZ". Mid accepts a length past the end, so
                ' passing the full length takes the rest, and a label shorter than five characters
                ' yields an empty string.
                Dim mArrywork As String = Trim(Frm_main.LabelSaletype.Text)
                Dim len As Integer = Trim(Frm_main.LabelSaletype.Text).Length

                mPay = Mid(mArrywork, 5, len)
            End If

            'Set detail print 
            mPart = "" : mQuan = "" : mAmount = ""
            ' Body text uses the print button's font and titles use the document-number label's
            ' font, so changing those controls' fonts on the form changes the printed slip.
            Dim myFont As Font = BtnPrintbill.Font
            Dim myFontdocno As Font = LabelDocno.Font
            mLineX = 0 : mLineY = 0
            ' Taxtype, the totals and the customer data are read only from the first View_sale
            ' row. "1" or "2" prints the full tax invoice with the company tax ID, customer
            ' details, trade value and VAT. Any other value, including blank, takes the shorter
            ' Else layout.
            Dim mTaxtype As String = Trim(dview.Tables("View_sale").Rows(0).Item("Taxtype"))
            If mTaxtype = "1" Or mTaxtype = "2" Then 'Vat include
                ' Y starts at 10 as a top margin, and each following header line adds 20 before it
                ' is drawn.
                mLineY = mLineY + 10
                e.Graphics.DrawString(myModule.myCompanyName, myFont, Brushes.Black, mLineX, mLineY)
                mLineY = mLineY + 20
                e.Graphics.DrawString("Tax ID " & myCompanyTax, myFont, Brushes.Black, mLineX, mLineY)
                mLineY = mLineY + 20
                e.Graphics.DrawString(myCompanyTel, myFont, Brushes.Black, mLineX, mLineY)
                mLineY = mLineY + 20
                strtemp = "ใบเสร็จรับเงิน/ใบกำกับภาษีอย่างย่อ"
                ' Titles are centred only with leading spaces. The English title gets 12 spaces of
                ' its own, then 2 more on the narrow slip or 15 on the wide one, so a change of
                ' font or paper width means retuning these counts.
                If myLanguage = "EN" Then strtemp = Space(12) & "Tax Invoice"
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString(Space(2) & strtemp, myFontdocno, Brushes.Black, mLineX, mLineY)
                Else
                    e.Graphics.DrawString(Space(15) & strtemp, myFontdocno, Brushes.Black, mLineX, mLineY)
                End If

                mLineY = mLineY + 20
                e.Graphics.DrawString("Doc No         : " & dview.Tables("View_sale").Rows(0).Item("Taxdoc"), myFont, Brushes.Black, mLineX, mLineY)
                mLineY = mLineY + 20
                ' The date part comes from the Days column, but the time part comes from
                ' Timenow(), which is evaluated when the page is drawn rather than read from the
                ' sale row.
                e.Graphics.DrawString("Date / Time  : " & dview.Tables("View_sale").Rows(0).Item("Days") & " " & Timenow(), myFont, Brushes.Black, mLineX, mLineY)
                mLineY = mLineY + 20
                ' The customer name is cut to 20 characters on the narrow slip and 36 on the wide
                ' one, keeping it to one printed line.
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("Cust Name   : " & Mid(dview.Tables("View_sale").Rows(0).Item("Arname"), 1, 20), myFont, Brushes.Black, mLineX, mLineY)
                Else
                    e.Graphics.DrawString("Cust Name   : " & Mid(dview.Tables("View_sale").Rows(0).Item("Arname"), 1, 36), myFont, Brushes.Black, mLineX, mLineY)
                End If

                mLineY = mLineY + 20
                ' A non-blank branch code is appended to the customer tax ID. For example, tax ID
                ' 123 and branch 00001 give "123/00001" on the narrow slip and "123 / Branch
                ' No.00001" on the wide one. The result is then cut to 20 or 36 characters, which
                ' can cut off the branch on the narrow slip.
                mTaxid = dview.Tables("View_sale").Rows(0).Item("Artaxid")
                mBranch = Trim(dview.Tables("View_sale").Rows(0).Item("Arbranchcode"))
                If mBranch.Length > 0 Then
                    If myPOSPrintbilltype = "1" Then
                        mTaxid = mTaxid & "/" & mBranch
                    Else
                        mTaxid = mTaxid & " / Branch No." & mBranch
                    End If
                End If
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("Cust Tax ID  : " & Mid(mTaxid, 1, 20), myFont, Brushes.Black, mLineX, mLineY)
                Else
                    e.Graphics.DrawString("Cust Tax ID  : " & Mid(mTaxid, 1, 36), myFont, Brushes.Black, mLineX, mLineY)
                End If

                mLineY = mLineY + 20
                ' Shows the sale's own document number with its sale type in parentheses, while
                ' Doc No above shows the Taxdoc column.
                e.Graphics.DrawString("Ref Doc No  : " & dview.Tables("View_sale").Rows(0).Item("Docno") & " (" & dview.Tables("View_sale").Rows(0).Item("Saletype") & ")", myFont, Brushes.Black, mLineX, mLineY)
                mLineY = mLineY + 20
                e.Graphics.DrawString("Machine No : " & myMachineNo, myFont, Brushes.Black, mLineX, mLineY)
                mLineY = mLineY + 20
                ' Each rule is a dash string whose length matches the slip width. The same two
                ' strings are repeated for every rule in both layouts, so a width change must
                ' update all of them.
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("----------------------------------------------", myFont, Brushes.Black, mLineX, mLineY)
                Else
                    e.Graphics.DrawString("------------------------------------------------------------------", myFont, Brushes.Black, mLineX, mLineY)
                End If

                mLineY = mLineY + 15
                ' Column headings are spaced with padding, which has to line up by eye with the
                ' fixed X positions used for quantity and amount in the item loop below.
                If myPOSPrintbilltype = "1" Then
                    If myLanguage = "TH" Then
                        e.Graphics.DrawString(Space(10) & "รายการ" & Space(12) & "จำนวน" & Space(3) & "รวมเงิน", myFont, Brushes.Black, mLineX, mLineY)
                    Else
                        e.Graphics.DrawString(Space(10) & "Part" & Space(12) & "Quantity" & Space(3) & "Amount", myFont, Brushes.Black, mLineX, mLineY)
                    End If
                Else
                    If myLanguage = "TH" Then
                        e.Graphics.DrawString(Space(15) & "รายการ" & Space(22) & "จำนวน" & Space(8) & "รวมเงิน", myFont, Brushes.Black, mLineX, mLineY)
                    Else
                        e.Graphics.DrawString(Space(15) & "Part" & Space(22) & "Quantity" & Space(8) & "Amount", myFont, Brushes.Black, mLineX, mLineY)
                    End If
                End If
                mLineY = mLineY + 15
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("----------------------------------------------", myFont, Brushes.Black, mLineX, mLineY)
                Else
                    e.Graphics.DrawString("------------------------------------------------------------------", myFont, Brushes.Black, mLineX, mLineY)
                End If

                mLineY = mLineY + 20
                ' One line per item in Item order, each 20 units lower. The description is cut to
                ' 18 or 30 characters, the quantity is formatted as ##,##0 and the amount as
                ' ##,##0.00; for example, quantity 1234 prints "1,234" and amount 1234.5 prints
                ' "1,234.50".
                For r = 0 To dview.Tables("View_sale").Rows.Count - 1
                    If myPOSPrintbilltype = "1" Then
                        mPart = Mid(dview.Tables("View_sale").Rows(r).Item("Stdes"), 1, 18)
                        mQuan = Format(dview.Tables("View_sale").Rows(r).Item("Quan"), "##,##0")
                        mAmount = Format(dview.Tables("View_sale").Rows(r).Item("Amount"), "##,##0.00")

                        e.Graphics.DrawString(mPart, myFont, Brushes.Black, mLineX, mLineY)
                        ' Quantity and amount start at a fixed column (117 and 152 on the narrow
                        ' slip, 165 and 220 on the wide one) minus CountDigit of the formatted
                        ' text, so each value's starting X shifts by that helper's result.
                        e.Graphics.DrawString(mQuan, myFont, Brushes.Black, mLineX + 117 - CountDigit(mQuan), mLineY)
                        e.Graphics.DrawString(mAmount, myFont, Brushes.Black, mLineX + 152 - CountDigit(mAmount), mLineY)
                    Else
                        mPart = Mid(dview.Tables("View_sale").Rows(r).Item("Stdes"), 1, 30)
                        mQuan = Format(dview.Tables("View_sale").Rows(r).Item("Quan"), "##,##0")
                        mAmount = Format(dview.Tables("View_sale").Rows(r).Item("Amount"), "##,##0.00")

                        e.Graphics.DrawString(mPart, myFont, Brushes.Black, mLineX, mLineY)
                        e.Graphics.DrawString(mQuan, myFont, Brushes.Black, mLineX + 165 - CountDigit(mQuan), mLineY)
                        e.Graphics.DrawString(mAmount, myFont, Brushes.Black, mLineX + 220 - CountDigit(mAmount), mLineY)
                    End If
                    mLineY = mLineY + 20
                Next

                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("----------------------------------------------", myFont, Brushes.Black, mLineX, mLineY)
                Else
                    e.Graphics.DrawString("------------------------------------------------------------------", myFont, Brushes.Black, mLineX, mLineY)
                End If

                mLineY = mLineY + 20
                ' Sub Total prints only when it differs from the grand total. For example,
                ' Totalamount 100 with Totalall 93 prints this line, while equal values skip both
                ' the line and its 20-unit step.
                If dview.Tables("View_sale").Rows(0).Item("Totalamount") <> dview.Tables("View_sale").Rows(0).Item("Totalall") Then
                    If myLanguage = "TH" Then
                        e.Graphics.DrawString("รวมเงิน     : ", myFont, Brushes.Black, mLineX, mLineY)
                        e.Graphics.DrawString(Format(dview.Tables("View_sale").Rows(0).Item("Totalamount"), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(dview.Tables("View_sale").Rows(0).Item("Totalamount"), "##,##0.00")), mLineY)
                    Else
                        e.Graphics.DrawString("Sub Total : ", myFont, Brushes.Black, mLineX, mLineY)
                        e.Graphics.DrawString(Format(dview.Tables("View_sale").Rows(0).Item("Totalamount"), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(dview.Tables("View_sale").Rows(0).Item("Totalamount"), "##,##0.00")), mLineY)
                    End If
                    mLineY = mLineY + 20
                End If

                ' The discount is the sum of the two reduction columns. For example, 5 off plus 2
                ' in promotion prints 7.00, while a sum of zero or less skips the line and its
                ' step.
                If dview.Tables("View_sale").Rows(0).Item("Totalreducemoney") + dview.Tables("View_sale").Rows(0).Item("Totalpromotion") > 0 Then
                    ddiscount = dview.Tables("View_sale").Rows(0).Item("Totalreducemoney") + dview.Tables("View_sale").Rows(0).Item("Totalpromotion")
                    If myLanguage = "TH" Then
                        e.Graphics.DrawString("ส่วนลด      : ", myFont, Brushes.Black, mLineX, mLineY)
                        ' Every summary value is drawn at column 100 minus CountDigit of its
                        ' formatted text, the same scheme the item columns use.
                        e.Graphics.DrawString(Format(ddiscount, "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(ddiscount, "##,##0.00")), mLineY)
                    Else
                        e.Graphics.DrawString("Discount : ", myFont, Brushes.Black, mLineX, mLineY)
                        e.Graphics.DrawString(Format(ddiscount, "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(ddiscount, "##,##0.00")), mLineY)
                    End If
                    mLineY = mLineY + 20
                End If

                ' Trade value and VAT appear only in this tax layout; the Else layout goes from
                ' discount straight to the grand total.
                If myLanguage = "TH" Then
                    e.Graphics.DrawString("มูลค่าสินค้า : ", myFont, Brushes.Black, mLineX, mLineY)
                    e.Graphics.DrawString(Format(dview.Tables("View_sale").Rows(0).Item("Totaltrade"), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(dview.Tables("View_sale").Rows(0).Item("Totaltrade"), "##,##0.00")), mLineY)
                Else
                    e.Graphics.DrawString("Trade    : ", myFont, Brushes.Black, mLineX, mLineY)
                    e.Graphics.DrawString(Format(dview.Tables("View_sale").Rows(0).Item("Totaltrade"), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(dview.Tables("View_sale").Rows(0).Item("Totaltrade"), "##,##0.00")), mLineY)
                End If

                mLineY = mLineY + 20
                If myLanguage = "TH" Then
                    e.Graphics.DrawString("ภาษี           : ", myFont, Brushes.Black, mLineX, mLineY)
                    e.Graphics.DrawString(Format(dview.Tables("View_sale").Rows(0).Item("Totaltax"), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(dview.Tables("View_sale").Rows(0).Item("Totaltax"), "##,##0.00")), mLineY)
                Else
                    e.Graphics.DrawString("Vat           : ", myFont, Brushes.Black, mLineX, mLineY)
                    e.Graphics.DrawString(Format(dview.Tables("View_sale").Rows(0).Item("Totaltax"), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(dview.Tables("View_sale").Rows(0).Item("Totaltax"), "##,##0.00")), mLineY)
                End If
                mLineY = mLineY + 20
                If myLanguage = "TH" Then
                    e.Graphics.DrawString("รวมทั้งสิ้น  : ", myFont, Brushes.Black, mLineX, mLineY)
                    e.Graphics.DrawString(Format(dview.Tables("View_sale").Rows(0).Item("Totalall"), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(dview.Tables("View_sale").Rows(0).Item("Totalall"), "##,##0.00")), mLineY)
                Else
                    e.Graphics.DrawString("Total     : ", myFont, Brushes.Black, mLineX, mLineY)
                    e.Graphics.DrawString(Format(dview.Tables("View_sale").Rows(0).Item("Totalall"), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(dview.Tables("View_sale").Rows(0).Item("Totalall"), "##,##0.00")), mLineY)
                End If

                ' Received money and change are printed as stored on the sale row; nothing here
                ' recomputes change from the total.
                mLineY = mLineY + 20
                If myLanguage = "TH" Then
                    e.Graphics.DrawString("รับเงิน       : ", myFont, Brushes.Black, mLineX, mLineY)
                    e.Graphics.DrawString(Format(dview.Tables("View_sale").Rows(0).Item("Recvmoney"), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(dview.Tables("View_sale").Rows(0).Item("Recvmoney"), "##,##0.00")), mLineY)
                Else
                    e.Graphics.DrawString("Receive  : ", myFont, Brushes.Black, mLineX, mLineY)
                    e.Graphics.DrawString(Format(dview.Tables("View_sale").Rows(0).Item("Recvmoney"), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(dview.Tables("View_sale").Rows(0).Item("Recvmoney"), "##,##0.00")), mLineY)
                End If

                mLineY = mLineY + 20
                If myLanguage = "TH" Then
                    e.Graphics.DrawString("ทอนเงิน    : ", myFont, Brushes.Black, mLineX, mLineY)
                    e.Graphics.DrawString(Format(dview.Tables("View_sale").Rows(0).Item("Changemoney"), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(dview.Tables("View_sale").Rows(0).Item("Changemoney"), "##,##0.00")), mLineY)
                Else
                    e.Graphics.DrawString("Change  : ", myFont, Brushes.Black, mLineX, mLineY)
                    e.Graphics.DrawString(Format(dview.Tables("View_sale").Rows(0).Item("Changemoney"), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(dview.Tables("View_sale").Rows(0).Item("Changemoney"), "##,##0.00")), mLineY)
                End If

                ' The member score comes from the form's LbMemberscore label, not from the
                ' database, and prints only when positive. CDec needs the label to hold a number;
                ' otherwise it throws, and the Catch reports the error after part of the page has
                ' been drawn.
                If CDec(LbMemberscore.Text) > 0 Then
                    mLineY = mLineY + 20
                    If myLanguage = "TH" Then
                        e.Graphics.DrawString("แต้มสะสม  : ", myFont, Brushes.Black, mLineX, mLineY)
                        e.Graphics.DrawString(Format(CDec(LbMemberscore.Text), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(CDec(LbMemberscore.Text), "##,##0.00")), mLineY)
                    Else
                        e.Graphics.DrawString("Score  : ", myFont, Brushes.Black, mLineX, mLineY)
                        e.Graphics.DrawString(Format(CDec(LbMemberscore.Text), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(CDec(LbMemberscore.Text), "##,##0.00")), mLineY)
                    End If
                End If

                ' Prints the payment text worked out before drawing began, whichever source
                ' supplied it.
                mLineY = mLineY + 20
                If myLanguage = "TH" Then
                    e.Graphics.DrawString("ชำระโดย   : " & mPay, myFont, Brushes.Black, mLineX, mLineY)
                Else
                    e.Graphics.DrawString("Pay by   : " & mPay, myFont, Brushes.Black, mLineX, mLineY)
                End If

                mLineY = mLineY + 15
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("----------------------------------------------", myFont, Brushes.Black, mLineX, mLineY)
                Else
                    e.Graphics.DrawString("------------------------------------------------------------------", myFont, Brushes.Black, mLineX, mLineY)
                End If

                ' A second rule 5 units below the first forms the double line that closes the
                ' totals.
                mLineY = mLineY + 5
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("----------------------------------------------", myFont, Brushes.Black, mLineX, mLineY)
                Else
                    e.Graphics.DrawString("------------------------------------------------------------------", myFont, Brushes.Black, mLineX, mLineY)
                End If

                ' Optional footer text, printed only when it is not blank after trimming. It is
                ' drawn as stored, on one line, with no cut to the slip width.
                If Trim(myPOSBilladv).Length > 0 Then
                    mLineY = mLineY + 20
                    e.Graphics.DrawString(myPOSBilladv, myFont, Brushes.Black, mLineX, mLineY)
                End If

            Else
                ' Shorter receipt for all other Taxtype values: short company name and phone only,
                ' no company or customer tax details, and no trade or VAT lines. It keeps the same
                ' step sizes as the tax layout.
                mLineY = mLineY + 10
                e.Graphics.DrawString(myCompanySName, myFont, Brushes.Black, mLineX, mLineY)
                mLineY = mLineY + 20
                e.Graphics.DrawString(myCompanyTel, myFont, Brushes.Black, mLineX, mLineY)
                mLineY = mLineY + 20

                strtemp = "ใบเสร็จรับเงินชั่วคราว"
                ' The English title uses 10 spaces of its own, then 9 more on the narrow slip or
                ' 22 on the wide one.
                If myLanguage = "EN" Then strtemp = Space(10) & "Invoice"
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString(Space(9) & strtemp, myFontdocno, Brushes.Black, mLineX, mLineY)
                Else
                    e.Graphics.DrawString(Space(22) & strtemp, myFontdocno, Brushes.Black, mLineX, mLineY)
                End If
                mLineY = mLineY + 20
                e.Graphics.DrawString("Doc No         : " & dview.Tables("View_sale").Rows(0).Item("Taxdoc"), myFont, Brushes.Black, mLineX, mLineY)

                mLineY = mLineY + 20
                e.Graphics.DrawString("Date / Time  : " & dview.Tables("View_sale").Rows(0).Item("Days") & " " & Timenow(), myFont, Brushes.Black, mLineX, mLineY)

                mLineY = mLineY + 20
                e.Graphics.DrawString("Ref Doc No  : " & dview.Tables("View_sale").Rows(0).Item("Docno") & " (" & dview.Tables("View_sale").Rows(0).Item("Saletype") & ")", myFont, Brushes.Black, mLineX, mLineY)
                mLineY = mLineY + 20
                e.Graphics.DrawString("Machine No : " & myMachineNo, myFont, Brushes.Black, mLineX, mLineY)
                mLineY = mLineY + 20
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("----------------------------------------------", myFont, Brushes.Black, mLineX, mLineY)
                Else
                    e.Graphics.DrawString("------------------------------------------------------------------", myFont, Brushes.Black, mLineX, mLineY)
                End If

                mLineY = mLineY + 15
                ' The heading spacing here (10 and 5 on the narrow slip, 25 and 5 on the wide one)
                ' differs from the tax layout and goes with the narrow quantity column of 114
                ' below; change them together.
                If myPOSPrintbilltype = "1" Then
                    If myLanguage = "TH" Then
                        e.Graphics.DrawString(Space(10) & "รายการ" & Space(10) & "จำนวน" & Space(5) & "รวมเงิน", myFont, Brushes.Black, mLineX, mLineY)
                    Else
                        e.Graphics.DrawString(Space(10) & "Part" & Space(10) & "Quantity" & Space(5) & "Amount", myFont, Brushes.Black, mLineX, mLineY)
                    End If
                Else
                    If myLanguage = "TH" Then
                        e.Graphics.DrawString(Space(15) & "รายการ" & Space(25) & "จำนวน" & Space(5) & "รวมเงิน", myFont, Brushes.Black, mLineX, mLineY)
                    Else
                        e.Graphics.DrawString(Space(15) & "Part" & Space(25) & "Quantity" & Space(5) & "Amount", myFont, Brushes.Black, mLineX, mLineY)
                    End If
                End If
                mLineY = mLineY + 15
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("----------------------------------------------", myFont, Brushes.Black, mLineX, mLineY)
                Else
                    e.Graphics.DrawString("------------------------------------------------------------------", myFont, Brushes.Black, mLineX, mLineY)
                End If

                mLineY = mLineY + 20
                For r = 0 To dview.Tables("View_sale").Rows.Count - 1
                    If myPOSPrintbilltype = "1" Then
                        mPart = Mid(dview.Tables("View_sale").Rows(r).Item("Stdes"), 1, 18)
                        mQuan = Format(dview.Tables("View_sale").Rows(r).Item("Quan"), "##,##0")
                        mAmount = Format(dview.Tables("View_sale").Rows(r).Item("Amount"), "##,##0.00")

                        e.Graphics.DrawString(mPart, myFont, Brushes.Black, mLineX, mLineY)
                        ' The narrow quantity column is 114 here against 117 in the tax layout.
                        ' The amount column and both wide columns are the same in both layouts.
                        e.Graphics.DrawString(mQuan, myFont, Brushes.Black, mLineX + 114 - CountDigit(mQuan), mLineY)
                        e.Graphics.DrawString(mAmount, myFont, Brushes.Black, mLineX + 152 - CountDigit(mAmount), mLineY)
                    Else
                        mPart = Mid(dview.Tables("View_sale").Rows(r).Item("Stdes"), 1, 30)
                        mQuan = Format(dview.Tables("View_sale").Rows(r).Item("Quan"), "##,##0")
                        mAmount = Format(dview.Tables("View_sale").Rows(r).Item("Amount"), "##,##0.00")

                        e.Graphics.DrawString(mPart, myFont, Brushes.Black, mLineX, mLineY)
                        e.Graphics.DrawString(mQuan, myFont, Brushes.Black, mLineX + 165 - CountDigit(mQuan), mLineY)
                        e.Graphics.DrawString(mAmount, myFont, Brushes.Black, mLineX + 220 - CountDigit(mAmount), mLineY)
                    End If
                    mLineY = mLineY + 20
                Next

                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("----------------------------------------------", myFont, Brushes.Black, mLineX, mLineY)
                Else
                    e.Graphics.DrawString("------------------------------------------------------------------", myFont, Brushes.Black, mLineX, mLineY)
                End If

                mLineY = mLineY + 20
                ' Same Sub Total rule as the tax layout: this line prints and advances Y only when
                ' the subtotal differs from the grand total.
                If dview.Tables("View_sale").Rows(0).Item("Totalamount") <> dview.Tables("View_sale").Rows(0).Item("Totalall") Then
                    If myLanguage = "TH" Then
                        e.Graphics.DrawString("รวมเงิน     : ", myFont, Brushes.Black, mLineX, mLineY)
                        e.Graphics.DrawString(Format(dview.Tables("View_sale").Rows(0).Item("Totalamount"), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(dview.Tables("View_sale").Rows(0).Item("Totalamount"), "##,##0.00")), mLineY)
                    Else
                        e.Graphics.DrawString("Sub Total : ", myFont, Brushes.Black, mLineX, mLineY)
                        e.Graphics.DrawString(Format(dview.Tables("View_sale").Rows(0).Item("Totalamount"), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(dview.Tables("View_sale").Rows(0).Item("Totalamount"), "##,##0.00")), mLineY)
                    End If
                    mLineY = mLineY + 20
                End If

                ' Same discount rule as the tax layout: shown only when the two reduction columns
                ' add up to more than zero.
                If dview.Tables("View_sale").Rows(0).Item("Totalreducemoney") + dview.Tables("View_sale").Rows(0).Item("Totalpromotion") > 0 Then
                    ddiscount = dview.Tables("View_sale").Rows(0).Item("Totalreducemoney") + dview.Tables("View_sale").Rows(0).Item("Totalpromotion")
                    If myLanguage = "TH" Then
                        e.Graphics.DrawString("ส่วนลด      : ", myFont, Brushes.Black, mLineX, mLineY)
                        e.Graphics.DrawString(Format(ddiscount, "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(ddiscount, "##,##0.00")), mLineY)
                    Else
                        e.Graphics.DrawString("Discount : ", myFont, Brushes.Black, mLineX, mLineY)
                        e.Graphics.DrawString(Format(ddiscount, "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(ddiscount, "##,##0.00")), mLineY)
                    End If
                    mLineY = mLineY + 20
                End If

                ' The grand total follows directly after the discount, because this layout has no
                ' trade or VAT lines.
                If myLanguage = "TH" Then
                    e.Graphics.DrawString("รวมทั้งสิ้น  : ", myFont, Brushes.Black, mLineX, mLineY)
                    e.Graphics.DrawString(Format(dview.Tables("View_sale").Rows(0).Item("Totalall"), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(dview.Tables("View_sale").Rows(0).Item("Totalall"), "##,##0.00")), mLineY)
                Else
                    e.Graphics.DrawString("Total     : ", myFont, Brushes.Black, mLineX, mLineY)
                    e.Graphics.DrawString(Format(dview.Tables("View_sale").Rows(0).Item("Totalall"), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(dview.Tables("View_sale").Rows(0).Item("Totalall"), "##,##0.00")), mLineY)
                End If

                mLineY = mLineY + 20
                If myLanguage = "TH" Then
                    e.Graphics.DrawString("รับเงิน       : ", myFont, Brushes.Black, mLineX, mLineY)
                    e.Graphics.DrawString(Format(dview.Tables("View_sale").Rows(0).Item("Recvmoney"), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(dview.Tables("View_sale").Rows(0).Item("Recvmoney"), "##,##0.00")), mLineY)
                Else
                    e.Graphics.DrawString("Receive  : ", myFont, Brushes.Black, mLineX, mLineY)
                    e.Graphics.DrawString(Format(dview.Tables("View_sale").Rows(0).Item("Recvmoney"), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(dview.Tables("View_sale").Rows(0).Item("Recvmoney"), "##,##0.00")), mLineY)
                End If
                mLineY = mLineY + 20
                If myLanguage = "TH" Then
                    e.Graphics.DrawString("ทอนเงิน    : ", myFont, Brushes.Black, mLineX, mLineY)
                    e.Graphics.DrawString(Format(dview.Tables("View_sale").Rows(0).Item("Changemoney"), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(dview.Tables("View_sale").Rows(0).Item("Changemoney"), "##,##0.00")), mLineY)
                Else
                    e.Graphics.DrawString("Change  : ", myFont, Brushes.Black, mLineX, mLineY)
                    e.Graphics.DrawString(Format(dview.Tables("View_sale").Rows(0).Item("Changemoney"), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(dview.Tables("View_sale").Rows(0).Item("Changemoney"), "##,##0.00")), mLineY)
                End If
                ' The member score again comes from the form label and prints only when positive;
                ' a non-numeric label throws into Catch.
                If CDec(LbMemberscore.Text) > 0 Then
                    mLineY = mLineY + 20
                    If myLanguage = "TH" Then
                        e.Graphics.DrawString("แต้มสะสม  : ", myFont, Brushes.Black, mLineX, mLineY)
                        e.Graphics.DrawString(Format(CDec(LbMemberscore.Text), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(CDec(LbMemberscore.Text), "##,##0.00")), mLineY)
                    Else
                        e.Graphics.DrawString("Score  : ", myFont, Brushes.Black, mLineX, mLineY)
                        e.Graphics.DrawString(Format(CDec(LbMemberscore.Text), "##,##0.00"), myFont, Brushes.Black, mLineX + 100 - CountDigit(Format(CDec(LbMemberscore.Text), "##,##0.00")), mLineY)
                    End If
                End If
                mLineY = mLineY + 20
                If myLanguage = "TH" Then
                    e.Graphics.DrawString("ชำระโดย   : " & mPay, myFont, Brushes.Black, mLineX, mLineY)
                Else
                    e.Graphics.DrawString("Pay by   : " & mPay, myFont, Brushes.Black, mLineX, mLineY)
                End If

                mLineY = mLineY + 15
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("----------------------------------------------", myFont, Brushes.Black, mLineX, mLineY)
                Else
                    e.Graphics.DrawString("------------------------------------------------------------------", myFont, Brushes.Black, mLineX, mLineY)
                End If

                mLineY = mLineY + 5
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("----------------------------------------------", myFont, Brushes.Black, mLineX, mLineY)
                Else
                    e.Graphics.DrawString("------------------------------------------------------------------", myFont, Brushes.Black, mLineX, mLineY)
                End If

                ' Same optional footer as the tax layout, printed only when it is not blank after
                ' trimming.
                If Trim(myPOSBilladv).Length > 0 Then
                    mLineY = mLineY + 20
                    e.Graphics.DrawString(myPOSBilladv, myFont, Brushes.Black, mLineX, mLineY)
                End If

            End If

            ' The normal path closes the connection here, and Finally closes it again, which an
            ' already closed ADO.NET connection accepts without error.
            myConn.Close()

        Catch ex As Exception
            ' Any failure, from opening the connection to reading a column, stops drawing at that
            ' point, resets the cursor and shows mErrorMsg followed by the exception text.
            ' Whatever was already drawn on the page still prints.
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        Finally
            ' Runs on every path, including the early Exit Sub, so the wait cursor set at the
            ' start is always cleared.
            System.Windows.Forms.Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

End Class
