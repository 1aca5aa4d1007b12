' Prints a receipt slip for the sale whose document number is shown in LabelDocno, drawing it
' straight onto the printer page with GDI+ text calls. The page handler opens a connection for one
' of three database providers, reads the sale lines and header totals from View_sale, and works
' out a payment-method label either from Cashdetail or from the sale-type text on the main form.
' Taxtype then chooses between a full tax-invoice layout and a shorter layout without tax details.
' myPOSPrintbilltype chooses a narrow or a wide column layout, and myLanguage chooses Thai or
' English labels. The handler shares the connection and adapter variables held outside this
' method.
Imports Stimulsoft.Report
Imports System.Data.SqlClient
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports System.Runtime.InteropServices


Partial Public Class Frm_receiveother

    ''' <summary>
    ''' Runs when the PrintBillSlip document asks for a page, and draws the whole slip in that
    ''' single pass. The vertical cursor myY starts at 0 and moves down by 20 for each text line, by
    ''' 15 around rules and column headers, and by 5 between the two closing rules. Every field is
    ''' read from row 0 of View_sale, except the item lines, which come from each row, and the
    ''' member score, which comes from LbMemberscore on the form.
    ''' </summary>
    Private Sub PrintBillSlip_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintBillSlip.PrintPage
        Dim mySqlCmd As String
        Dim myDs As DataSet
        Dim myPayname As String
        Dim myParam As String
        mySqlCmd = ""
        myPayname = ""
        ' myDatabasetype picks the provider: 0 uses OleDb, 1 uses SqlClient and 2 uses MySQL. The
        ' same code appears again below when the adapters are built, so any new provider must be
        ' added in all three Select blocks.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select
        ' Any exception in the query or drawing steps goes to the Catch, which shows a message.
        ' The Finally block then resets the cursor and closes the connection, even on the early
        ' Exit Sub.
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                ' The connection is closed first if it is already open, because ADO.NET does not
                ' allow ConnectionString to be changed while a connection is open.
                If .State = ConnectionState.Open Then
                    .Close()
                End If
                .ConnectionString = myStrConn
                .Open()
            End With
            'Show Detail
            myParam = "@Docno"
            ' OleDb binds parameters by position with "?" placeholders, so it cannot use the named
            ' "@Docno" that SqlClient and MySQL accept. The same variable serves as both the SQL
            ' placeholder and the parameter name.
            If myDatabasetype = 0 Then myParam = "?"
            ' Ordering by Item makes the printed lines follow the item sequence of the document.
            ' Every row shares the same header totals, so the code reads those from row 0 only.
            mySqlCmd = "Select * From View_sale " & _
                       " Where Docno=" & myParam & _
                       " Order by Item "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySqlCmd, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlCmd, myConn)
                Case 2
                    myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySqlCmd, myConn)
            End Select
            ' The document number comes from the on-screen label as a bound parameter. With OleDb
            ' the parameter name "?" is ignored and only its position counts.
            myAdapter.SelectCommand.Parameters.AddWithValue(myParam, LabelDocno.Text)
            myDs = New DataSet
            myAdapter.Fill(myDs, "View_sale")
            ' If the document has no lines, nothing is drawn and the page prints blank. The
            ' Finally block still runs after Exit Sub and resets the cursor.
            If myDs.Tables("View_sale").Rows.Count = 0 Then
                myConn.Close()
                Exit Sub
            End If
            'Show Cashdetail
            If Mid(Frm_main.LabelSaletype.Text, 1, 1) = "1" Then
                myParam = "@Refdoc"
                If myDatabasetype = 0 Then myParam = "?"
                ' The source is fixed to the literal "Frm_sale", and the reference document is the
                ' same document number that was bound for View_sale.
                mySqlCmd = "Select * From Cashdetail " & _
                                " Where Srcdoc ='" & "Frm_sale" & "'" & _
                                " And Refdoc=" & myParam & _
                                " Order by Item "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDb.OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDb.OleDbCommand(mySqlCmd, myConn)
                    Case 1
                        myAdapter = New SqlClient.SqlDataAdapter
                        myAdapter.SelectCommand = New SqlClient.SqlCommand(mySqlCmd, myConn)
                    Case 2
                        myAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter
                        myAdapter.SelectCommand = New MySql.Data.MySqlClient.MySqlCommand(mySqlCmd, myConn)
                End Select
                myAdapter.SelectCommand.Parameters.AddWithValue(myParam, LabelDocno.Text)
                ' The payment rows go into the same DataSet as a second table, "Cashdetail", so
                ' View_sale stays available for the drawing code below.
                myAdapter.Fill(myDs, "Cashdetail")
                ' Only the first payment row is used. Paytype codes "1" to "5" map to a name. An
                ' unknown code, or no payment rows at all, leaves myPayname as the empty string,
                ' so "Pay by" prints with nothing after it.
                If myDs.Tables("Cashdetail").Rows.Count > 0 Then
                    If myLanguage = "TH" Then
                        If myDs.Tables("Cashdetail").Rows(0).Item("Paytype") = "1" Then myPayname = "เงินสด"
                        If myDs.Tables("Cashdetail").Rows(0).Item("Paytype") = "2" Then myPayname = "บัตรเครดิต"
                        If myDs.Tables("Cashdetail").Rows(0).Item("Paytype") = "3" Then myPayname = "เช็ค"
                        If myDs.Tables("Cashdetail").Rows(0).Item("Paytype") = "4" Then myPayname = "เงินโอน"
                        If myDs.Tables("Cashdetail").Rows(0).Item("Paytype") = "5" Then myPayname = "อื่นๆ"
                    Else
                        If myDs.Tables("Cashdetail").Rows(0).Item("Paytype") = "1" Then myPayname = "Cash"
                        If myDs.Tables("Cashdetail").Rows(0).Item("Paytype") = "2" Then myPayname = "Credit card"
                        If myDs.Tables("Cashdetail").Rows(0).Item("Paytype") = "3" Then myPayname = "Chque"
                        If myDs.Tables("Cashdetail").Rows(0).Item("Paytype") = "4" Then myPayname = "Transfer"
                        If myDs.Tables("Cashdetail").Rows(0).Item("Paytype") = "5" Then myPayname = "Other"
                    End If
                End If
            Else
                Dim mySaletype As String
                Dim myLength As Integer
                ' The label text is trimmed, and everything from the fifth character on is kept.
                ' For example, a trimmed text of "2   XYZ" has length 7, and Mid(text, 5, 7)
                ' returns "XYZ" because Mid stops at the end of the string. Text shorter than five
                ' characters gives "".
                mySaletype = Trim(Frm_main.LabelSaletype.Text)
                myLength = Trim(Frm_main.LabelSaletype.Text).Length
                myPayname = Mid(mySaletype, 5, myLength)
            End If
            Dim myPart As String = ""
            Dim myQuan As String = ""
            Dim myAmount As String = ""
            ' The print fonts are borrowed from controls on the form: the button font for body
            ' text and the document-number label font for the title.
            Dim myFont As Font = BtnPrintbill.Font
            Dim myFont2 As Font = LabelDocno.Font
            Dim myX As Integer
            Dim myY As Integer
            Dim myTaxtype As String
            myX = 0
            myY = 0
            ' Taxtype "1" or "2" prints the full tax-invoice layout, with company tax ID, customer
            ' name and tax ID, and Trade and VAT lines. Any other value prints the shorter layout
            ' in the Else branch, which uses the company short name and has none of those lines.
            myTaxtype = Trim(myDs.Tables("View_sale").Rows(0).Item("Taxtype"))
            If myTaxtype = "1" Or myTaxtype = "2" Then
                e.Graphics.DrawString(myCompanyName, myFont, System.Drawing.Brushes.Black, myX, myY)
                myY = myY + 20
                e.Graphics.DrawString("Tax ID " & myCompanyTax, myFont, System.Drawing.Brushes.Black, myX, myY)
                myY = myY + 20
                e.Graphics.DrawString(myCompanyTel, myFont, System.Drawing.Brushes.Black, myX, myY)
                myY = myY + 20
                Dim myTitle As String
                myTitle = "ใบเสร็จรับเงิน/ใบกำกับภาษีอย่างย่อ"
                ' The English title carries its own 12 leading spaces, and the layout padding
                ' below is added on top of them. In the wide layout, for example, "Tax Invoice"
                ' starts after 15 + 12 = 27 spaces.
                If myLanguage = "EN" Then myTitle = Space(12) & "Tax Invoice"
                ' Leading spaces roughly centre the title. Layout "1" is the narrow slip and gets
                ' less padding than the wide one.
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString(Space(2) & myTitle, myFont2, System.Drawing.Brushes.Black, myX, myY)
                Else
                    e.Graphics.DrawString(Space(15) & myTitle, myFont2, System.Drawing.Brushes.Black, myX, myY)
                End If

                myY = myY + 20
                ' Taxdoc is printed as the document number. Date and time join the row's Days
                ' value and Timenow with a space.
                e.Graphics.DrawString("Doc No         : " & myDs.Tables("View_sale").Rows(0).Item("Taxdoc"), myFont, System.Drawing.Brushes.Black, myX, myY)
                myY = myY + 20
                e.Graphics.DrawString("Date / Time  : " & myDs.Tables("View_sale").Rows(0).Item("Days") & " " & Timenow, myFont, System.Drawing.Brushes.Black, myX, myY)
                myY = myY + 20
                ' The customer name is cut to 20 characters on the narrow layout and 36 on the
                ' wide one, so the line fits the paper width.
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("Cust Name   : " & Mid(myDs.Tables("View_sale").Rows(0).Item("Arname"), 1, 20), myFont, System.Drawing.Brushes.Black, myX, myY)
                Else
                    e.Graphics.DrawString("Cust Name   : " & Mid(myDs.Tables("View_sale").Rows(0).Item("Arname"), 1, 36), myFont, System.Drawing.Brushes.Black, myX, myY)
                End If
                myY = myY + 20
                Dim myArtaxid As String
                Dim myArbranchcode As String
                ' The branch code is trimmed and appended only when it is not empty. The narrow
                ' layout uses a bare "/" and the wide layout uses " / Branch No.". The result is
                ' then cut like the name, so with a 13-character tax ID, the narrow form "taxid/"
                ' plus a 5-digit branch is 19 characters and still fits in 20.
                myArtaxid = myDs.Tables("View_sale").Rows(0).Item("Artaxid")
                myArbranchcode = Trim(myDs.Tables("View_sale").Rows(0).Item("Arbranchcode"))
                If myArbranchcode.Length > 0 Then
                    If myPOSPrintbilltype = "1" Then
                        myArtaxid = myArtaxid & "/" & myArbranchcode
                    Else
                        myArtaxid = myArtaxid & " / Branch No." & myArbranchcode
                    End If
                End If
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("Cust Tax ID  : " & Mid(myArtaxid, 1, 20), myFont, System.Drawing.Brushes.Black, myX, myY)
                Else
                    e.Graphics.DrawString("Cust Tax ID  : " & Mid(myArtaxid, 1, 36), myFont, System.Drawing.Brushes.Black, myX, myY)
                End If
                myY = myY + 20
                ' The reference line shows the sale's own Docno, with its Saletype value in
                ' parentheses.
                e.Graphics.DrawString("Ref Doc No  : " & myDs.Tables("View_sale").Rows(0).Item("Docno") & " (" & myDs.Tables("View_sale").Rows(0).Item("Saletype") & ")", myFont, System.Drawing.Brushes.Black, myX, myY)
                myY = myY + 20
                e.Graphics.DrawString("Machine No : " & myMachineNo, myFont, System.Drawing.Brushes.Black, myX, myY)
                myY = myY + 20
                ' Rule length follows the layout: the short dash line is for the narrow slip and
                ' the long one for the wide slip. The same pair is repeated for every divider
                ' below.
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("----------------------------------------------", myFont, System.Drawing.Brushes.Black, myX, myY)
                Else
                    e.Graphics.DrawString("------------------------------------------------------------------", myFont, System.Drawing.Brushes.Black, myX, myY)
                End If
                myY = myY + 15
                ' The column header spaces its labels with Space so they sit roughly above the
                ' item, quantity and amount columns. The gaps differ between the narrow and wide
                ' layouts.
                If myPOSPrintbilltype = "1" Then
                    If myLanguage = "TH" Then
                        e.Graphics.DrawString(Space(10) & "รายการ" & Space(12) & "จำนวน" & Space(3) & "รวมเงิน", myFont, System.Drawing.Brushes.Black, myX, myY)
                    Else
                        e.Graphics.DrawString(Space(10) & "Part" & Space(12) & "Quantity" & Space(3) & "Amount", myFont, System.Drawing.Brushes.Black, myX, myY)
                    End If
                Else
                    If myLanguage = "TH" Then
                        e.Graphics.DrawString(Space(15) & "รายการ" & Space(22) & "จำนวน" & Space(8) & "รวมเงิน", myFont, System.Drawing.Brushes.Black, myX, myY)
                    Else
                        e.Graphics.DrawString(Space(15) & "Part" & Space(22) & "Quantity" & Space(8) & "Amount", myFont, System.Drawing.Brushes.Black, myX, myY)
                    End If
                End If

                myY = myY + 15
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("----------------------------------------------", myFont, System.Drawing.Brushes.Black, myX, myY)
                Else
                    e.Graphics.DrawString("------------------------------------------------------------------", myFont, System.Drawing.Brushes.Black, myX, myY)
                End If

                myY = myY + 20
                ' One printed line per View_sale row, 20 units apart. The description is cut to 18
                ' characters on the narrow layout or 30 on the wide one, so it does not run into
                ' the quantity column.
                For j As Integer = 0 To myDs.Tables("View_sale").Rows.Count - 1
                    If myPOSPrintbilltype = "1" Then
                        myPart = Mid(myDs.Tables("View_sale").Rows(j).Item("Stdes"), 1, 18)
                        ' Quantity has no decimals and amount always has two, both with thousands
                        ' separators. For example, 1500 becomes "1,500" and 1234.5 becomes
                        ' "1,234.50".
                        myQuan = Format(myDs.Tables("View_sale").Rows(j).Item("Quan"), "##,##0")
                        myAmount = Format(myDs.Tables("View_sale").Rows(j).Item("Amount"), "##,##0.00")
                        e.Graphics.DrawString(myPart, myFont, System.Drawing.Brushes.Black, myX, myY)
                        ' The quantity and amount columns start at fixed x positions, 117 and 152
                        ' here or 165 and 220 in the wide layout. Each start point is reduced by
                        ' CountDigit of the formatted text, so the text's left edge moves with its
                        ' content.
                        e.Graphics.DrawString(myQuan, myFont, System.Drawing.Brushes.Black, myX + 117 - CountDigit(myQuan), myY)
                        e.Graphics.DrawString(myAmount, myFont, System.Drawing.Brushes.Black, myX + 152 - CountDigit(myAmount), myY)
                    Else
                        myPart = Mid(myDs.Tables("View_sale").Rows(j).Item("Stdes"), 1, 30)
                        myQuan = Format(myDs.Tables("View_sale").Rows(j).Item("Quan"), "##,##0")
                        myAmount = Format(myDs.Tables("View_sale").Rows(j).Item("Amount"), "##,##0.00")
                        e.Graphics.DrawString(myPart, myFont, System.Drawing.Brushes.Black, myX, myY)
                        e.Graphics.DrawString(myQuan, myFont, System.Drawing.Brushes.Black, myX + 165 - CountDigit(myQuan), myY)
                        e.Graphics.DrawString(myAmount, myFont, System.Drawing.Brushes.Black, myX + 220 - CountDigit(myAmount), myY)
                    End If

                    myY = myY + 20
                Next
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("----------------------------------------------", myFont, System.Drawing.Brushes.Black, myX, myY)
                Else
                    e.Graphics.DrawString("------------------------------------------------------------------", myFont, System.Drawing.Brushes.Black, myX, myY)
                End If

                myY = myY + 20
                ' The subtotal line appears only when Totalamount differs from Totalall. When they
                ' are equal it would repeat the grand total, so it is skipped and the next lines
                ' move up by 20.
                If myDs.Tables("View_sale").Rows(0).Item("Totalamount") <> myDs.Tables("View_sale").Rows(0).Item("Totalall") Then
                    If myLanguage = "TH" Then
                        e.Graphics.DrawString("รวมเงิน     : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                        e.Graphics.DrawString(Format(myDs.Tables("View_sale").Rows(0).Item("Totalamount"), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDs.Tables("View_sale").Rows(0).Item("Totalamount"), "##,##0.00")), myY)
                    Else
                        e.Graphics.DrawString("Sub Total : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                        e.Graphics.DrawString(Format(myDs.Tables("View_sale").Rows(0).Item("Totalamount"), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDs.Tables("View_sale").Rows(0).Item("Totalamount"), "##,##0.00")), myY)
                    End If
                    myY = myY + 20
                End If
                ' The discount line adds Totalreducemoney and Totalpromotion, and prints only when
                ' that sum is positive. For example, 10.00 + 5.00 prints "15.00". With no discount
                ' the line and its spacing are both omitted.
                If myDs.Tables("View_sale").Rows(0).Item("Totalreducemoney") + myDs.Tables("View_sale").Rows(0).Item("Totalpromotion") > 0 Then
                    Dim myDiscount As Decimal
                    myDiscount = myDs.Tables("View_sale").Rows(0).Item("Totalreducemoney") + myDs.Tables("View_sale").Rows(0).Item("Totalpromotion")
                    If myLanguage = "TH" Then
                        e.Graphics.DrawString("ส่วนลด      : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                        e.Graphics.DrawString(Format(myDiscount, "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDiscount, "##,##0.00")), myY)
                    Else
                        e.Graphics.DrawString("Discount : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                        e.Graphics.DrawString(Format(myDiscount, "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDiscount, "##,##0.00")), myY)
                    End If
                    myY = myY + 20
                End If
                ' Trade value, VAT, total, received and change each take one line. Their values
                ' are placed at x 100 minus CountDigit of the formatted number.
                If myLanguage = "TH" Then
                    e.Graphics.DrawString("มูลค่าสินค้า : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                    e.Graphics.DrawString(Format(myDs.Tables("View_sale").Rows(0).Item("Totaltrade"), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDs.Tables("View_sale").Rows(0).Item("Totaltrade"), "##,##0.00")), myY)
                Else
                    e.Graphics.DrawString("Trade    : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                    e.Graphics.DrawString(Format(myDs.Tables("View_sale").Rows(0).Item("Totaltrade"), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDs.Tables("View_sale").Rows(0).Item("Totaltrade"), "##,##0.00")), myY)
                End If

                myY = myY + 20
                If myLanguage = "TH" Then
                    e.Graphics.DrawString("ภาษี           : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                    e.Graphics.DrawString(Format(myDs.Tables("View_sale").Rows(0).Item("Totaltax"), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDs.Tables("View_sale").Rows(0).Item("Totaltax"), "##,##0.00")), myY)
                Else
                    e.Graphics.DrawString("Vat           : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                    e.Graphics.DrawString(Format(myDs.Tables("View_sale").Rows(0).Item("Totaltax"), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDs.Tables("View_sale").Rows(0).Item("Totaltax"), "##,##0.00")), myY)
                End If

                myY = myY + 20
                If myLanguage = "TH" Then
                    e.Graphics.DrawString("รวมทั้งสิ้น  : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                    e.Graphics.DrawString(Format(myDs.Tables("View_sale").Rows(0).Item("Totalall"), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDs.Tables("View_sale").Rows(0).Item("Totalall"), "##,##0.00")), myY)
                Else
                    e.Graphics.DrawString("Total     : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                    e.Graphics.DrawString(Format(myDs.Tables("View_sale").Rows(0).Item("Totalall"), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDs.Tables("View_sale").Rows(0).Item("Totalall"), "##,##0.00")), myY)
                End If

                myY = myY + 20
                If myLanguage = "TH" Then
                    e.Graphics.DrawString("รับเงิน       : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                    e.Graphics.DrawString(Format(myDs.Tables("View_sale").Rows(0).Item("Recvmoney"), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDs.Tables("View_sale").Rows(0).Item("Recvmoney"), "##,##0.00")), myY)
                Else
                    e.Graphics.DrawString("Receive  : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                    e.Graphics.DrawString(Format(myDs.Tables("View_sale").Rows(0).Item("Recvmoney"), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDs.Tables("View_sale").Rows(0).Item("Recvmoney"), "##,##0.00")), myY)
                End If

                myY = myY + 20
                If myLanguage = "TH" Then
                    e.Graphics.DrawString("ทอนเงิน    : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                    e.Graphics.DrawString(Format(myDs.Tables("View_sale").Rows(0).Item("Changemoney"), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDs.Tables("View_sale").Rows(0).Item("Changemoney"), "##,##0.00")), myY)
                Else
                    e.Graphics.DrawString("Change  : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                    e.Graphics.DrawString(Format(myDs.Tables("View_sale").Rows(0).Item("Changemoney"), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDs.Tables("View_sale").Rows(0).Item("Changemoney"), "##,##0.00")), myY)
                End If

                ' The member score comes from the form label, not the database. It prints only
                ' when positive. Label text that CDec cannot convert raises an exception, which
                ' the Catch reports.
                If CDec(LbMemberscore.Text) > 0 Then
                    myY = myY + 20
                    If myLanguage = "TH" Then
                        e.Graphics.DrawString("แต้มสะสม  : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                        e.Graphics.DrawString(Format(CDec(LbMemberscore.Text), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(CDec(LbMemberscore.Text), "##,##0.00")), myY)
                    Else
                        e.Graphics.DrawString("Score  : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                        e.Graphics.DrawString(Format(CDec(LbMemberscore.Text), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(CDec(LbMemberscore.Text), "##,##0.00")), myY)
                    End If
                End If
                ' The payment method text is whatever was worked out above, either from Cashdetail
                ' or from the sale-type text.
                myY = myY + 20
                If myLanguage = "TH" Then
                    e.Graphics.DrawString("ชำระโดย   : " & myPayname, myFont, System.Drawing.Brushes.Black, myX, myY)
                Else
                    e.Graphics.DrawString("Pay by   : " & myPayname, myFont, System.Drawing.Brushes.Black, myX, myY)
                End If


                myY = myY + 15
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("----------------------------------------------", myFont, System.Drawing.Brushes.Black, myX, myY)
                Else
                    e.Graphics.DrawString("------------------------------------------------------------------", myFont, System.Drawing.Brushes.Black, myX, myY)
                End If
                myY = myY + 5
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("----------------------------------------------", myFont, System.Drawing.Brushes.Black, myX, myY)
                Else
                    e.Graphics.DrawString("------------------------------------------------------------------", myFont, System.Drawing.Brushes.Black, myX, myY)
                End If
                ' The bill footer text prints only when it has non-blank content after trimming.
                ' Otherwise the slip ends at the double rule.
                If Trim(myPOSBilladv).Length > 0 Then
                    myY = myY + 20
                    e.Graphics.DrawString(myPOSBilladv, myFont, System.Drawing.Brushes.Black, myX, myY)
                End If
            Else
                ' The shorter layout for any other Taxtype prints the company short name and phone
                ' number, without a tax ID. It also skips the customer name and tax ID lines and
                ' goes straight from the title to the document details.
                e.Graphics.DrawString(myCompanySName, myFont, System.Drawing.Brushes.Black, myX, myY)
                myY = myY + 20
                e.Graphics.DrawString(myCompanyTel, myFont, System.Drawing.Brushes.Black, myX, myY)
                myY = myY + 20
                Dim myTitle As String
                ' The English title gets its own 10 spaces before the layout padding, so the wide
                ' layout puts 22 + 10 = 32 spaces before "Invoice".
                myTitle = "ใบเสร็จรับเงินชั่วคราว"
                If myLanguage = "EN" Then myTitle = Space(10) & "Invoice"
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString(Space(9) & myTitle, myFont2, System.Drawing.Brushes.Black, myX, myY)
                Else
                    e.Graphics.DrawString(Space(22) & myTitle, myFont2, System.Drawing.Brushes.Black, myX, myY)
                End If

                myY = myY + 20
                e.Graphics.DrawString("Doc No         : " & myDs.Tables("View_sale").Rows(0).Item("Taxdoc"), myFont, System.Drawing.Brushes.Black, myX, myY)
                myY = myY + 20
                e.Graphics.DrawString("Date / Time  : " & myDs.Tables("View_sale").Rows(0).Item("Days") & " " & Timenow, myFont, System.Drawing.Brushes.Black, myX, myY)
                myY = myY + 20
                e.Graphics.DrawString("Ref Doc No  : " & myDs.Tables("View_sale").Rows(0).Item("Docno") & " (" & myDs.Tables("View_sale").Rows(0).Item("Saletype") & ")", myFont, System.Drawing.Brushes.Black, myX, myY)
                myY = myY + 20
                e.Graphics.DrawString("Machine No : " & myMachineNo, myFont, System.Drawing.Brushes.Black, myX, myY)
                myY = myY + 20
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("----------------------------------------------", myFont, System.Drawing.Brushes.Black, myX, myY)
                Else
                    e.Graphics.DrawString("------------------------------------------------------------------", myFont, System.Drawing.Brushes.Black, myX, myY)
                End If
                ' The column header gaps here differ from the tax-invoice branch, for example
                ' 10/10/5 instead of 10/12/3 on the narrow layout.
                myY = myY + 15
                If myPOSPrintbilltype = "1" Then
                    If myLanguage = "TH" Then
                        e.Graphics.DrawString(Space(10) & "รายการ" & Space(10) & "จำนวน" & Space(5) & "รวมเงิน", myFont, System.Drawing.Brushes.Black, myX, myY)
                    Else
                        e.Graphics.DrawString(Space(10) & "Part" & Space(10) & "Quantity" & Space(5) & "Amount", myFont, System.Drawing.Brushes.Black, myX, myY)
                    End If
                Else
                    If myLanguage = "TH" Then
                        e.Graphics.DrawString(Space(15) & "รายการ" & Space(25) & "จำนวน" & Space(5) & "รวมเงิน", myFont, System.Drawing.Brushes.Black, myX, myY)
                    Else
                        e.Graphics.DrawString(Space(15) & "Part" & Space(25) & "Quantity" & Space(5) & "Amount", myFont, System.Drawing.Brushes.Black, myX, myY)
                    End If
                End If

                myY = myY + 15
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("----------------------------------------------", myFont, System.Drawing.Brushes.Black, myX, myY)
                Else
                    e.Graphics.DrawString("------------------------------------------------------------------", myFont, System.Drawing.Brushes.Black, myX, myY)
                End If

                myY = myY + 20
                ' Same item-line logic as the tax-invoice branch, except that the narrow layout's
                ' quantity column starts at 114 instead of 117. Description limits, number formats
                ' and the wide-layout positions are the same.
                For i As Integer = 0 To myDs.Tables("View_sale").Rows.Count - 1
                    If myPOSPrintbilltype = "1" Then
                        myPart = Mid(myDs.Tables("View_sale").Rows(i).Item("Stdes"), 1, 18)
                        myQuan = Format(myDs.Tables("View_sale").Rows(i).Item("Quan"), "##,##0")
                        myAmount = Format(myDs.Tables("View_sale").Rows(i).Item("Amount"), "##,##0.00")
                        e.Graphics.DrawString(myPart, myFont, System.Drawing.Brushes.Black, myX, myY)
                        e.Graphics.DrawString(myQuan, myFont, System.Drawing.Brushes.Black, myX + 114 - CountDigit(myQuan), myY)
                        e.Graphics.DrawString(myAmount, myFont, System.Drawing.Brushes.Black, myX + 152 - CountDigit(myAmount), myY)

                    Else
                        myPart = Mid(myDs.Tables("View_sale").Rows(i).Item("Stdes"), 1, 30)
                        myQuan = Format(myDs.Tables("View_sale").Rows(i).Item("Quan"), "##,##0")
                        myAmount = Format(myDs.Tables("View_sale").Rows(i).Item("Amount"), "##,##0.00")
                        e.Graphics.DrawString(myPart, myFont, System.Drawing.Brushes.Black, myX, myY)
                        e.Graphics.DrawString(myQuan, myFont, System.Drawing.Brushes.Black, myX + 165 - CountDigit(myQuan), myY)
                        e.Graphics.DrawString(myAmount, myFont, System.Drawing.Brushes.Black, myX + 220 - CountDigit(myAmount), myY)

                    End If


                    myY = myY + 20
                Next
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("----------------------------------------------", myFont, System.Drawing.Brushes.Black, myX, myY)
                Else
                    e.Graphics.DrawString("------------------------------------------------------------------", myFont, System.Drawing.Brushes.Black, myX, myY)
                End If

                myY = myY + 20
                ' Subtotal and discount follow the same rules as in the tax-invoice layout, and
                ' each adds a line only when it is printed.
                If myDs.Tables("View_sale").Rows(0).Item("Totalamount") <> myDs.Tables("View_sale").Rows(0).Item("Totalall") Then
                    If myLanguage = "TH" Then
                        e.Graphics.DrawString("รวมเงิน     : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                        e.Graphics.DrawString(Format(myDs.Tables("View_sale").Rows(0).Item("Totalamount"), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDs.Tables("View_sale").Rows(0).Item("Totalamount"), "##,##0.00")), myY)
                    Else
                        e.Graphics.DrawString("Sub Total : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                        e.Graphics.DrawString(Format(myDs.Tables("View_sale").Rows(0).Item("Totalamount"), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDs.Tables("View_sale").Rows(0).Item("Totalamount"), "##,##0.00")), myY)
                    End If
                    myY = myY + 20
                End If
                If myDs.Tables("View_sale").Rows(0).Item("Totalreducemoney") + myDs.Tables("View_sale").Rows(0).Item("Totalpromotion") > 0 Then
                    Dim myDiscount As Decimal
                    myDiscount = myDs.Tables("View_sale").Rows(0).Item("Totalreducemoney") + myDs.Tables("View_sale").Rows(0).Item("Totalpromotion")
                    If myLanguage = "TH" Then
                        e.Graphics.DrawString("ส่วนลด      : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                        e.Graphics.DrawString(Format(myDiscount, "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDiscount, "##,##0.00")), myY)
                    Else
                        e.Graphics.DrawString("Discount : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                        e.Graphics.DrawString(Format(myDiscount, "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDiscount, "##,##0.00")), myY)
                    End If
                    myY = myY + 20
                End If

                ' This layout has no Trade or VAT lines and goes straight from discount to the
                ' grand total. Here the cursor is not moved before Total, because the subtotal and
                ' discount blocks already moved it past their own lines.
                If myLanguage = "TH" Then
                    e.Graphics.DrawString("รวมทั้งสิ้น  : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                    e.Graphics.DrawString(Format(myDs.Tables("View_sale").Rows(0).Item("Totalall"), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDs.Tables("View_sale").Rows(0).Item("Totalall"), "##,##0.00")), myY)
                Else
                    e.Graphics.DrawString("Total     : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                    e.Graphics.DrawString(Format(myDs.Tables("View_sale").Rows(0).Item("Totalall"), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDs.Tables("View_sale").Rows(0).Item("Totalall"), "##,##0.00")), myY)
                End If

                myY = myY + 20
                If myLanguage = "TH" Then
                    e.Graphics.DrawString("รับเงิน       : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                    e.Graphics.DrawString(Format(myDs.Tables("View_sale").Rows(0).Item("Recvmoney"), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDs.Tables("View_sale").Rows(0).Item("Recvmoney"), "##,##0.00")), myY)
                Else
                    e.Graphics.DrawString("Receive  : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                    e.Graphics.DrawString(Format(myDs.Tables("View_sale").Rows(0).Item("Recvmoney"), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDs.Tables("View_sale").Rows(0).Item("Recvmoney"), "##,##0.00")), myY)
                End If

                myY = myY + 20
                If myLanguage = "TH" Then
                    e.Graphics.DrawString("ทอนเงิน    : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                    e.Graphics.DrawString(Format(myDs.Tables("View_sale").Rows(0).Item("Changemoney"), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDs.Tables("View_sale").Rows(0).Item("Changemoney"), "##,##0.00")), myY)
                Else
                    e.Graphics.DrawString("Change  : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                    e.Graphics.DrawString(Format(myDs.Tables("View_sale").Rows(0).Item("Changemoney"), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(myDs.Tables("View_sale").Rows(0).Item("Changemoney"), "##,##0.00")), myY)
                End If

                ' Member score, payment method and closing rules match the tax-invoice layout. A
                ' non-positive score again leaves out both the line and its 20-unit step.
                If CDec(LbMemberscore.Text) > 0 Then
                    myY = myY + 20
                    If myLanguage = "TH" Then
                        e.Graphics.DrawString("แต้มสะสม  : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                        e.Graphics.DrawString(Format(CDec(LbMemberscore.Text), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(CDec(LbMemberscore.Text), "##,##0.00")), myY)
                    Else
                        e.Graphics.DrawString("Score  : ", myFont, System.Drawing.Brushes.Black, myX, myY)
                        e.Graphics.DrawString(Format(CDec(LbMemberscore.Text), "##,##0.00"), myFont, System.Drawing.Brushes.Black, myX + 100 - CountDigit(Format(CDec(LbMemberscore.Text), "##,##0.00")), myY)
                    End If
                End If
                myY = myY + 20
                If myLanguage = "TH" Then
                    e.Graphics.DrawString("ชำระโดย   : " & myPayname, myFont, System.Drawing.Brushes.Black, myX, myY)
                Else
                    e.Graphics.DrawString("Pay by   : " & myPayname, myFont, System.Drawing.Brushes.Black, myX, myY)
                End If

                myY = myY + 15
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("----------------------------------------------", myFont, System.Drawing.Brushes.Black, myX, myY)
                Else
                    e.Graphics.DrawString("------------------------------------------------------------------", myFont, System.Drawing.Brushes.Black, myX, myY)
                End If
                myY = myY + 5
                If myPOSPrintbilltype = "1" Then
                    e.Graphics.DrawString("----------------------------------------------", myFont, System.Drawing.Brushes.Black, myX, myY)
                Else
                    e.Graphics.DrawString("------------------------------------------------------------------", myFont, System.Drawing.Brushes.Black, myX, myY)
                End If
                ' The footer text is shared by both layouts and prints only when it is non-blank.
                If Trim(myPOSBilladv).Length > 0 Then
                    myY = myY + 20
                    e.Graphics.DrawString(myPOSBilladv, myFont, System.Drawing.Brushes.Black, myX, myY)
                End If
            End If
            ' On success the connection is closed here, and again in the Finally block. Closing a
            ' connection that is already closed is allowed in ADO.NET.
            myConn.Close()
        Catch ex As Exception
            ' The cursor is reset before the message box so the wait cursor is not shown while the
            ' box is open. mErrorMsg is put in front of the exception text.
            Cursor.Current = Cursors.Default
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        Finally
            ' Runs on every path, including the early exit when there are no rows, so the wait
            ' cursor never stays on after printing.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

End Class
