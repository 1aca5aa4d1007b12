' Adds a scanned code to the stock-transfer list held in myDsBarcode, whose View_stcode table
' feeds GridControl and GridView. AddBarcode first decodes an optional prefixed 13-character code
' that carries a stock code and a price, then looks the code up as a plain item; if found, it
' checks stock at the source location and either adds to matching list rows or appends one. If no
' plain item matches, it looks the code up again as a serial or lot item, sometimes through a
' picker dialog, and appends one row per chosen serial or lot. Every query is built as text, with
' literals passed through EscapeSqlText, on a connection whose class follows myDatabasetype (0
' OleDb, 1 SQL Server, 2 MySQL).
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.SqlClient


Partial Public Class Frm_barcodereadtrans
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes a value fit inside a single-quoted SQL literal. MySQL also treats a backslash as an
    ''' escape inside literals, so backslashes are doubled only when myDatabasetype is 2. The quote
    ''' doubling applies on every database, so O'Neil becomes O''Neil.
    ''' </summary>
    Private Function EscapeSqlText(ByVal value As String) As String
        ' Joining with an empty string turns Nothing into an empty string, so the Replace calls
        ' below cannot fail on a null value.
        Dim mText As String = value & ""
        If myDatabasetype = 2 Then mText = mText.Replace("\", "\\")
        Return mText.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Reads TxtBarcode and TxtQuan and treats GetLocationmain as the source location and
    ''' GetLocationtrans as the destination. It changes rows in myDsBarcode and clears TxtBarcode
    ''' when it runs to the end.
    ''' </summary>
    Private Sub AddBarcode()
        ' A blank or whitespace-only scan does nothing, and a quantity of zero is taken as one.
        If Trim(TxtBarcode.Text).Length = 0 Then Exit Sub
        If TxtQuan.Value = 0 Then TxtQuan.Value = 1
        ' A new connection object is made on each call to match the database type; a value outside
        ' 0 to 2 leaves the previous myConn in place.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlConnection
        End Select
        ' Records whether this scan was decoded as a price-carrying code; the merge loop below
        ' matches existing rows differently when it is True.
        mDigitalChk = False
        Dim mQuan As Decimal = 0, mAmt As Decimal = 0
        Dim mBarcode As String = Trim(TxtBarcode.Text)
        ' The code is decoded only when a prefix is set, the first two characters equal it, and
        ' the trimmed text is 13 long. With myDigitalstcode 5 and myDigitalprice 5, the scan
        ' 2012345001505 gives stock code 12345 (characters 3 to 7), price 001 (8 to 10) and
        ' decimals 50 (11 to 12), so mAmt is 1.50.
        If Trim(myDigitalscale).Length > 0 Then
            If myDigitalscale = Mid(TxtBarcode.Text, 1, 2) Then
                If Trim(TxtBarcode.Text).Length = 13 Then
                    Dim mStcode As String, mPrice As String, mPoint As String
                    Try
                        mStcode = Mid(TxtBarcode.Text, 3, myDigitalstcode)
                        mPrice = Mid(TxtBarcode.Text, myDigitalstcode + 3, myDigitalprice - 2)
                        mPoint = Mid(TxtBarcode.Text, myDigitalstcode + 3 + myDigitalprice - 2, 2)
                        ' Joining the parts and assigning them to a Decimal converts the text;
                        ' non-numeric parts throw, and the Catch blanks the barcode, so the
                        ' queries below search for an empty code.
                        mAmt = mPrice & "." & mPoint
                        ' From here on, every query and duplicate check uses the embedded stock
                        ' code, not the full scanned text.
                        TxtBarcode.Text = mStcode
                        mDigitalChk = True
                    Catch
                        TxtBarcode.Text = ""
                        mDigitalChk = False
                    End Try
                End If
            End If
        End If
        Dim mySql As String = ""
        ' Each list column besides those of View_stcode is declared here by aliasing an existing
        ' column (Stdcost for both quantities, Locationmain for both locations), so the table gets
        ' Quan, Stquan, Locationsrc, Locationdes, SN, Item and Refstcarditem columns of those
        ' types.
        mySql = "Select View_stcode.*,Stdcost As Quan,Stdcost As Stquan,Locationmain As Locationsrc,Locationmain As Locationdes,"
        mySql = mySql & "Stdcost As Productmoney,Stcode As SN,Stitem As Item,Stitem As Refstcarditem "
        mySql = mySql & " From View_stcode Where Stcode='XXXXXBLANKXXXXX' "
        Try
            With myConn
                ' The connection is closed if open, then reopened with myStrConn, so each call
                ' starts from a fresh open connection.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select
            ' Fill creates the View_stcode table in myDsBarcode on first use. On later calls it
            ' only appends rows matching the fixed code, if any, and keeps the rows already
            ' listed.
            myAdapter.Fill(myDsBarcode, "View_stcode")

            ' This gets the stock balance of the scanned code at the source location. Sum(Outstock
            ' * 0) only supplies a zero Quan column. The Where on Stcard columns drops items with
            ' no card entry at that location, so those return no row. The carried-forward remain is
            ' that location's own, one row per card row, so Max reads it once.
            mySql = "Select   Stcodemain.Stcode,Stcodemain.Stdes,Sum(Stcard.Outstock * 0) As Quan," & _
                  " Sum(Stcard.Instock) As Instocks, Sum(Stcard.Outstock) As Outstocks,Max(Stcoderemain.Stremain) As Stremains " & _
                  " From (((Stcodemain LEFT OUTER JOIN " & _
                  " Stcard ON Stcodemain.Stcode = Stcard.Stcode) LEFT OUTER JOIN " & _
                  " (Select Stcode,Locationcode,Sum(Stremain) As Stremain From Stcoderemain Group By Stcode,Locationcode) As Stcoderemain ON Stcard.Stcode = Stcoderemain.Stcode And Stcard.Locationcode = Stcoderemain.Locationcode)  LEFT OUTER JOIN " & _
                  " Stcodecount ON Stcodemain.Stcode = Stcodecount.Stcode)" & _
                  " Where (Stcard.Stcode='" & EscapeSqlText(TxtBarcode.Text) & "' Or Stcodecount.Barcodeitem='" & EscapeSqlText(TxtBarcode.Text) & "') "
            ' Only card rows at the source location count; an item with no card row there returns
            ' no row, and its balance stays zero below.
            mySql = mySql & " And Stcard.Locationcode='" & EscapeSqlText(GetLocationmain()) & "' "
            mySql = mySql & " Group by Stcodemain.Stcode,Stcodemain.Stdes "

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
            End Select
            Dim mDsStockcheck As New DataSet
            myAdapter.Fill(mDsStockcheck, "Locationcode")
            ' The balance is Instocks minus Outstocks plus Stremains, with a null sum treated as
            ' zero. For example, 10 in, 4 out and 3 carried forward give 7.
            Dim mIns As Decimal = 0, mOuts As Decimal = 0, mRemain As Decimal = 0, mBal As Decimal = 0
            If mDsStockcheck.Tables("Locationcode").Rows.Count > 0 Then
                If Not IsDBNull(mDsStockcheck.Tables("Locationcode").Rows(0)("Instocks")) Then mIns = mDsStockcheck.Tables("Locationcode").Rows(0)("Instocks")
                If Not IsDBNull(mDsStockcheck.Tables("Locationcode").Rows(0)("Outstocks")) Then mOuts = mDsStockcheck.Tables("Locationcode").Rows(0)("Outstocks")
                If Not IsDBNull(mDsStockcheck.Tables("Locationcode").Rows(0)("Stremains")) Then mRemain = mDsStockcheck.Tables("Locationcode").Rows(0)("Stremains")
                mBal = mIns - mOuts + mRemain
            End If
            ' Plain items only: the scan must match a stock code or a barcode, with SNtype N and
            ' Cuttype Y. Read moves to the first matching row so the Item reads below see its
            ' values.
            mySql = "Select * From View_stcode Where (Stcode='" & EscapeSqlText(TxtBarcode.Text) & "' Or Barcodeitem='" & EscapeSqlText(TxtBarcode.Text) & "') "
            mySql = mySql & " And SNtype='N' "
            mySql = mySql & " And Cuttype='Y' "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySql
                .Connection = myConn
                mySqldr = .ExecuteReader
            End With
            mySqldr.Read()
            ' Counts the list rows that this scan adds to; zero means a new row is needed.
            Dim mFound As Integer = 0
            If mySqldr.HasRows = True Then
                ' A transfer whose source and destination are the same location is refused, and
                ' nothing is added.
                If GetLocationmain() = GetLocationtrans() Then
                    MessageBox.Show(mWarningMsg2, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    TxtBarcode.Text = ""
                    mySqldr.Close()
                    Exit Sub
                End If
                Dim mValue As Decimal = 0
                ' Sums the quantity already listed for this item from this source, across every
                ' destination, so the stock check covers the whole pending amount and not just
                ' this scan.
                For i = 0 To myDsBarcode.Tables("View_stcode").Rows.Count - 1
                    If myDsBarcode.Tables("View_stcode").Rows(i)("Stcode") = mySqldr.Item("Stcode") And _
                            myDsBarcode.Tables("View_stcode").Rows(i)("Barcodeitem") = mySqldr.Item("Barcodeitem") And _
                            myDsBarcode.Tables("View_stcode").Rows(i)("Locationsrc") = GetLocationmain() Then
                        mValue = mValue + myDsBarcode.Tables("View_stcode").Rows(i)("Quan")
                    End If
                Next
                ' Items whose Stminus is N may not go below zero at the source. With a balance of
                ' 7, 5 already listed and a scan of 3, 7 < 8 rejects it; a scan of 2 gives 7 < 7,
                ' which passes.
                If mySqldr.Item("Stminus") = "N" Then
                    If mBal < TxtQuan.Value + mValue Then
                        MessageBox.Show(mWarningMsg1 & " (" & GetLocationmain() & ")", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        TxtBarcode.Text = ""
                        Exit Sub
                    End If
                End If
                ' A list row is merged only when stock code, barcode, source and destination all
                ' match. For a decoded scan, the row's Barcodeitem is compared with the item's
                ' Stcode instead. Every matching row is updated, and the focus ends on the last
                ' one.
                For i = 0 To myDsBarcode.Tables("View_stcode").Rows.Count - 1

                    Dim mQty As Decimal = 0, mCutQty As Decimal = 0
                    mQty = myDsBarcode.Tables("View_stcode").Rows(i)("Quan")
                    mCutQty = myDsBarcode.Tables("View_stcode").Rows(i)("Stquan")
                    If mDigitalChk = False Then
                        If myDsBarcode.Tables("View_stcode").Rows(i)("Stcode") = mySqldr.Item("Stcode") And _
                            myDsBarcode.Tables("View_stcode").Rows(i)("Barcodeitem") = mySqldr.Item("Barcodeitem") And _
                            myDsBarcode.Tables("View_stcode").Rows(i)("Locationsrc") = GetLocationmain() And _
                            myDsBarcode.Tables("View_stcode").Rows(i)("Locationdes") = GetLocationtrans() Then
                            myDsBarcode.Tables("View_stcode").Rows(i)("Quan") = mQty + TxtQuan.Value
                            ' Stquan grows by Stcut times the scanned quantity. With Stcut 12 and
                            ' a quantity of 2, it rises by 24 while Quan rises by 2.
                            myDsBarcode.Tables("View_stcode").Rows(i)("Stquan") = mCutQty + (mySqldr.Item("Stcut") * TxtQuan.Value)
                            GridView.FocusedRowHandle = i
                            mFound = mFound + 1
                        End If
                    Else
                        If myDsBarcode.Tables("View_stcode").Rows(i)("Barcodeitem") = mySqldr.Item("Stcode") And _
                        myDsBarcode.Tables("View_stcode").Rows(i)("Locationsrc") = GetLocationmain() And _
                        myDsBarcode.Tables("View_stcode").Rows(i)("Locationdes") = GetLocationtrans() Then
                            myDsBarcode.Tables("View_stcode").Rows(i)("Quan") = mQty + TxtQuan.Value
                            myDsBarcode.Tables("View_stcode").Rows(i)("Stquan") = mCutQty + (mySqldr.Item("Stcut") * TxtQuan.Value)
                            GridView.FocusedRowHandle = i
                            mFound = mFound + 1
                        End If
                    End If
                Next
                ' No row matched, so a row is built from the item's record. Item is the next grid
                ' position, SN is blank, and Refstcarditem is 0, which keeps the row out of the
                ' lot card-item check below.
                If mFound = 0 Then
                    myRow = myDsBarcode.Tables("View_stcode").NewRow
                    myRow.Item("Item") = GridView.RowCount + 1
                    myRow("Stcode") = mySqldr.Item("Stcode")
                    myRow("Barcodeitem") = mySqldr.Item("Barcodeitem")
                    myRow("Stdes") = mySqldr.Item("Stdes")
                    myRow("Stgroupcode") = mySqldr.Item("Stgroupcode")
                    myRow("Stitem") = mySqldr.Item("Stitem")
                    myRow("Usecount") = mySqldr.Item("Usecount")
                    myRow("Stcut") = mySqldr.Item("Stcut")
                    myRow("Cuttype") = mySqldr.Item("Cuttype")
                    myRow("Costtype") = mySqldr.Item("Costtype")
                    myRow("Stminus") = mySqldr.Item("Stminus")
                    myRow("SNtype") = mySqldr.Item("SNtype")
                    myRow("SN") = ""
                    myRow("Quan") = TxtQuan.Value
                    myRow("Stquan") = mySqldr.Item("Stcut") * TxtQuan.Value
                    myRow("Locationsrc") = GetLocationmain()
                    myRow("Locationdes") = GetLocationtrans()
                    myRow("Refstcarditem") = 0
                    myDsBarcode.Tables("View_stcode").Rows.Add(myRow)
                End If
                ' The quantity box returns to one only on this plain-item path.
                TxtQuan.Value = 1
            Else
                ' The reader is closed here so the adapter below can use the same connection.
                mySqldr.Close()
                ' A serial already in the list is refused when its SN equals the scanned text; the
                ' grid row is focused so it can be seen.
                For i = 0 To GridView.RowCount - 1
                    If GridView.GetRowCellValue(i, GridView.Columns("SNtype")) = "Y" And _
                        GridView.GetRowCellValue(i, GridView.Columns("SN")) = TxtBarcode.Text Then
                        MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        TxtBarcode.Text = "" : GridView.FocusedRowHandle = i : Exit Sub
                    End If
                Next
                ' Looks the scan up as a card serial (Inseries), a stock code or a barcode, taking
                ' only cards with SNstatus Y for items with Cuttype Y. The Order By fixes which
                ' row comes first, and that first row decides the branch below.
                mySql = " SELECT   Stcodemain.*, Stcard.Stcarditem, Stcard.Locationcode, Stcard.Inseries, Stcodecount.Barcodeitem,Stcard.Lotremain "
                mySql = mySql & " From ((Stcodemain LEFT OUTER JOIN "
                mySql = mySql & " Stcard ON Stcodemain.Stcode = Stcard.Stcode) LEFT OUTER JOIN "
                mySql = mySql & " Stcodecount ON Stcodemain.Stcode = Stcodecount.Stcode) "
                mySql = mySql & " Where (Stcard.Inseries ='" & EscapeSqlText(TxtBarcode.Text) & "' " & " Or Stcodemain.Stcode = '" & EscapeSqlText(TxtBarcode.Text) & "' Or Stcodecount.Barcodeitem = '" & EscapeSqlText(TxtBarcode.Text) & "')"
                ' With branch work on, Like with both wildcards keeps cards whose location code
                ' contains myLocationcode anywhere, not only an exact match.
                If myWorkBranch = "Y" Then mySql = mySql & " And Stcard.Locationcode Like '%" & EscapeSqlText(myLocationcode) & "%' "
                mySql = mySql & " And Stcard.SNstatus='Y' "
                mySql = mySql & " And Stcodemain.Cuttype='Y' "
                mySql = mySql & " Order By Stcodemain.Stcode,Stcard.Stcarditem,Stcard.Inseries "
                Select Case myDatabasetype
                    Case 0
                        myAdapter = New OleDbDataAdapter
                        myAdapter.SelectCommand = New OleDbCommand(mySql, myConn)
                    Case 1
                        myAdapter = New SqlDataAdapter
                        myAdapter.SelectCommand = New SqlCommand(mySql, myConn)
                    Case 2
                        myAdapter = New MySqlDataAdapter
                        myAdapter.SelectCommand = New MySqlCommand(mySql, myConn)
                End Select
                Dim mDsStcode As New DataSet
                myAdapter.Fill(mDsStcode, "Stcodemain")
                ' When nothing is found, nothing is added, and the barcode is still cleared at the
                ' end.
                If mDsStcode.Tables("Stcodemain").Rows.Count > 0 Then
                    ' SNtype Y is handled as a single serial and F as lots; any other value adds
                    ' nothing.
                    If mDsStcode.Tables("Stcodemain").Rows(0)("SNtype") = "Y" Then
                        ' With several card rows, the picker dialog chooses one. After it closes,
                        ' myFormParameterStrA becomes the SN, StrB the source location and StrC
                        ' the Item; a blank StrA adds nothing.
                        If mDsStcode.Tables("Stcodemain").Rows.Count > 1 Then
                            Dim myForm As New Frm_snshowtrans
                            If myFormSize = "ORG" Then myForm.Location = New Point(myScreenX, myScreenY)
                            If myFormSize = "FHD" Then myForm.StartPosition = FormStartPosition.CenterScreen
                            myForm.TxtStcode.Text = mDsStcode.Tables("Stcodemain").Rows(0)("Stcode")
                            myForm.TxtStdes.Text = mDsStcode.Tables("Stcodemain").Rows(0)("Stdes")
                            myForm.ShowDialog(Me)
                            If Trim(myFormParameterStrA).Length > 0 Then
                                ' Refused when the chosen serial already sits at the destination
                                ' location.
                                If myFormParameterStrB = GetLocationtrans() Then
                                    MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    TxtBarcode.Text = "" : Exit Sub
                                Else
                                    ' Refused when the chosen serial is already a serial row in
                                    ' the list.
                                    For i = 0 To GridView.RowCount - 1
                                        If GridView.GetRowCellValue(i, GridView.Columns("SNtype")) = "Y" And _
                                       GridView.GetRowCellValue(i, GridView.Columns("SN")) = myFormParameterStrA Then
                                            MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                            TxtBarcode.Text = "" : Exit Sub
                                        End If
                                    Next

                                    ' A serial row always moves one unit, so Quan, Stquan, Stcut
                                    ' and Stitem are all 1, and Usecount is taken from Stcount.
                                    myRow = myDsBarcode.Tables("View_stcode").NewRow
                                    myRow.Item("Item") = myFormParameterStrC
                                    myRow("Stcode") = mDsStcode.Tables("Stcodemain").Rows(0)("Stcode")
                                    myRow("Barcodeitem") = mDsStcode.Tables("Stcodemain").Rows(0)("Barcodeitem")
                                    myRow("Stdes") = mDsStcode.Tables("Stcodemain").Rows(0)("Stdes")
                                    myRow("Stgroupcode") = mDsStcode.Tables("Stcodemain").Rows(0)("Stgroupcode")
                                    myRow("Stitem") = 1
                                    myRow("Usecount") = mDsStcode.Tables("Stcodemain").Rows(0)("Stcount")
                                    myRow("Stcut") = 1
                                    myRow("Cuttype") = mDsStcode.Tables("Stcodemain").Rows(0)("Cuttype")
                                    myRow("Costtype") = mDsStcode.Tables("Stcodemain").Rows(0)("Costtype")
                                    myRow("Stminus") = mDsStcode.Tables("Stcodemain").Rows(0)("Stminus")
                                    myRow("SNtype") = mDsStcode.Tables("Stcodemain").Rows(0)("SNtype")
                                    myRow("SN") = myFormParameterStrA
                                    myRow("Quan") = 1
                                    myRow("Stquan") = 1
                                    myRow("Locationsrc") = myFormParameterStrB
                                    myRow("Locationdes") = GetLocationtrans()
                                    myRow("Refstcarditem") = 0
                                    myDsBarcode.Tables("View_stcode").Rows.Add(myRow)
                                End If
                            End If
                        Else
                            ' With one card row, that card's own location is the source. It is
                            ' refused when it equals the destination.
                            If mDsStcode.Tables("Stcodemain").Rows(0)("Locationcode") = GetLocationtrans() Then
                                MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                TxtBarcode.Text = "" : Exit Sub
                            End If
                            ' This duplicate check compares SN with the card's serial in every
                            ' list row, whatever its SNtype.
                            For i = 0 To GridView.RowCount - 1
                                If GridView.GetRowCellValue(i, GridView.Columns("SN")) = mDsStcode.Tables("Stcodemain").Rows(0)("Inseries") Then
                                    MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    TxtBarcode.Text = "" : Exit Sub
                                End If
                            Next
                            ' Item comes from the card's Stcarditem, and the serial from its
                            ' Inseries.
                            myRow = myDsBarcode.Tables("View_stcode").NewRow
                            myRow.Item("Item") = mDsStcode.Tables("Stcodemain").Rows(0)("Stcarditem")
                            myRow("Stcode") = mDsStcode.Tables("Stcodemain").Rows(0)("Stcode")
                            myRow("Barcodeitem") = mDsStcode.Tables("Stcodemain").Rows(0)("Barcodeitem")
                            myRow("Stdes") = mDsStcode.Tables("Stcodemain").Rows(0)("Stdes")
                            myRow("Stgroupcode") = mDsStcode.Tables("Stcodemain").Rows(0)("Stgroupcode")
                            myRow("Stitem") = 1
                            myRow("Usecount") = mDsStcode.Tables("Stcodemain").Rows(0)("Stcount")
                            myRow("Stcut") = 1
                            myRow("Cuttype") = mDsStcode.Tables("Stcodemain").Rows(0)("Cuttype")
                            myRow("Costtype") = mDsStcode.Tables("Stcodemain").Rows(0)("Costtype")
                            myRow("Stminus") = mDsStcode.Tables("Stcodemain").Rows(0)("Stminus")
                            myRow("SNtype") = mDsStcode.Tables("Stcodemain").Rows(0)("SNtype")
                            myRow("SN") = mDsStcode.Tables("Stcodemain").Rows(0)("Inseries")
                            myRow("Quan") = 1
                            myRow("Stquan") = 1
                            myRow("Locationsrc") = mDsStcode.Tables("Stcodemain").Rows(0)("Locationcode")
                            myRow("Locationdes") = GetLocationtrans()
                            myRow("Refstcarditem") = 0
                            myDsBarcode.Tables("View_stcode").Rows.Add(myRow)
                        End If
                    ElseIf mDsStcode.Tables("Stcodemain").Rows(0)("SNtype") = "F" Then
                        ' Lot items: the lot dialog gets the stock code, description, year and
                        ' source location.
                        Dim mDate As Date = Date.Now
                        Dim myYears As String
                        ' The backslash-escaped slashes stay literal whatever the culture, so
                        ' splitting on "/" always yields day, month and a four-digit year, and
                        ' index 2 is the year.
                        myYears = (mDate.Date.ToString("dd\/MM\/yyyy"))
                        ' With several card rows, the dialog opens with no lot number; with one,
                        ' it is prefilled from that card's Inseries.
                        If mDsStcode.Tables("Stcodemain").Rows.Count > 1 Then
                            Dim myForm As New Frm_translotnumber
                            If myFormSize = "ORG" Then myForm.Location = New Point(myScreenX, myScreenY)
                            If myFormSize = "FHD" Then myForm.StartPosition = FormStartPosition.CenterScreen
                            myForm.TxtStcode.Text = mDsStcode.Tables("Stcodemain").Rows(0)("Stcode")
                            myForm.TxtStdes.Text = mDsStcode.Tables("Stcodemain").Rows(0)("Stdes")
                            myForm.LbYears.Text = myYears.Split("/"c)(2)
                            myForm.LbLocation.Text = GetLocationmain()
                            myForm.LbLotno.Text = ""
                            myForm.ShowDialog(Me)
                            If Trim(myFormParameterStrA).Length > 0 Then
                                ' Unlike the serial path, the lot path compares the screen's
                                ' source location, not a card location, with the destination.
                                If GetLocationmain() = GetLocationtrans() Then
                                    MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    TxtBarcode.Text = "" : Exit Sub
                                Else
                                    ' The dialog's chosen lots are read from myDsStLot table
                                    ' Trans, and each row with a non-empty Lotno becomes one list
                                    ' row. Lots added earlier in this loop stay in myDsBarcode if
                                    ' a later lot is refused.
                                    If myDsStLot.Tables("Trans").Rows.Count > 0 Then
                                        For i = 0 To myDsStLot.Tables("Trans").Rows.Count - 1
                                            If myDsStLot.Tables("Trans").Rows(i)("Lotno") <> "" Then
                                                For ii = 0 To GridView.RowCount - 1
                                                    ' A lot number already listed as a lot row is
                                                    ' refused, and the barcode is cleared.
                                                    If GridView.GetRowCellValue(ii, GridView.Columns("SNtype")) = "F" And _
                                                            GridView.GetRowCellValue(ii, GridView.Columns("SN")) = myDsStLot.Tables("Trans").Rows(i)("Lotno") Then
                                                        MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                        TxtBarcode.Text = "" : Exit Sub
                                                    End If
                                                    ' The same item drawn from the same stock card
                                                    ' (Refstcarditem) is refused too, but this exit
                                                    ' leaves the barcode text in place.
                                                    If mDsStcode.Tables("Stcodemain").Rows(0)("Stcode") = GridView.GetRowCellValue(ii, "Stcode") And _
                                                        myDsStLot.Tables("Trans").Rows(i)("Stcarditem") = GridView.GetRowCellValue(ii, "Refstcarditem") Then
                                                        MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                        Exit Sub
                                                    End If
                                                Next
                                                ' A lot row moves the quantity chosen in the dialog
                                                ' (Lotquan) as both Quan and Stquan. It keeps the
                                                ' card item in Refstcarditem so that later scans hit
                                                ' the check above.
                                                myRow = myDsBarcode.Tables("View_stcode").NewRow
                                                myRow.Item("Item") = myDsStLot.Tables("Trans").Rows(i)("Item")
                                                myRow("Stcode") = mDsStcode.Tables("Stcodemain").Rows(0)("Stcode")
                                                myRow("Barcodeitem") = mDsStcode.Tables("Stcodemain").Rows(0)("Barcodeitem")
                                                myRow("Stdes") = mDsStcode.Tables("Stcodemain").Rows(0)("Stdes")
                                                myRow("Stgroupcode") = mDsStcode.Tables("Stcodemain").Rows(0)("Stgroupcode")
                                                myRow("Stitem") = 1
                                                myRow("Usecount") = mDsStcode.Tables("Stcodemain").Rows(0)("Stcount")
                                                myRow("Stcut") = 1
                                                myRow("Cuttype") = mDsStcode.Tables("Stcodemain").Rows(0)("Cuttype")
                                                myRow("Costtype") = mDsStcode.Tables("Stcodemain").Rows(0)("Costtype")
                                                myRow("Stminus") = mDsStcode.Tables("Stcodemain").Rows(0)("Stminus")
                                                myRow("SNtype") = mDsStcode.Tables("Stcodemain").Rows(0)("SNtype")
                                                myRow("SN") = myDsStLot.Tables("Trans").Rows(i)("Lotno")
                                                myRow("Quan") = myDsStLot.Tables("Trans").Rows(i)("Lotquan")
                                                myRow("Stquan") = myDsStLot.Tables("Trans").Rows(i)("Lotquan")
                                                myRow("Locationsrc") = GetLocationmain()
                                                myRow("Locationdes") = GetLocationtrans()
                                                myRow("Refstcarditem") = myDsStLot.Tables("Trans").Rows(i)("Stcarditem")
                                                myDsBarcode.Tables("View_stcode").Rows.Add(myRow)
                                            End If
                                        Next
                                    End If

                                End If
                            End If
                        Else
                            ' One card row: the same lot dialog, prefilled with that card's lot
                            ' number.
                            Dim myForm As New Frm_translotnumber
                            If myFormSize = "ORG" Then myForm.Location = New Point(myScreenX, myScreenY)
                            If myFormSize = "FHD" Then myForm.StartPosition = FormStartPosition.CenterScreen
                            myForm.TxtStcode.Text = mDsStcode.Tables("Stcodemain").Rows(0)("Stcode")
                            myForm.TxtStdes.Text = mDsStcode.Tables("Stcodemain").Rows(0)("Stdes")
                            myForm.LbYears.Text = myYears.Split("/"c)(2)
                            myForm.LbLocation.Text = GetLocationmain()
                            myForm.LbLotno.Text = mDsStcode.Tables("Stcodemain").Rows(0)("Inseries")
                            myForm.ShowDialog(Me)
                            If Trim(myFormParameterStrA).Length > 0 Then
                                If GetLocationmain() = GetLocationtrans() Then
                                    MessageBox.Show(mWarningMsg4, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                    TxtBarcode.Text = "" : Exit Sub
                                Else
                                    ' The same lot checks and row building as in the several-row
                                    ' case above.
                                    If myDsStLot.Tables("Trans").Rows.Count > 0 Then
                                        For i = 0 To myDsStLot.Tables("Trans").Rows.Count - 1
                                            If myDsStLot.Tables("Trans").Rows(i)("Lotno") <> "" Then
                                                For ii = 0 To GridView.RowCount - 1
                                                    If GridView.GetRowCellValue(ii, GridView.Columns("SNtype")) = "F" And _
                                                            GridView.GetRowCellValue(ii, GridView.Columns("SN")) = myDsStLot.Tables("Trans").Rows(i)("Lotno") Then
                                                        MessageBox.Show(mWarningMsg3, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                        TxtBarcode.Text = "" : Exit Sub
                                                    End If
                                                    If mDsStcode.Tables("Stcodemain").Rows(0)("Stcode") = GridView.GetRowCellValue(ii, "Stcode") And _
                                                        myDsStLot.Tables("Trans").Rows(i)("Stcarditem") = GridView.GetRowCellValue(ii, "Refstcarditem") Then
                                                        MessageBox.Show(mWarningMsg5, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                                        Exit Sub
                                                    End If
                                                Next
                                                myRow = myDsBarcode.Tables("View_stcode").NewRow
                                                myRow.Item("Item") = myDsStLot.Tables("Trans").Rows(i)("Item")
                                                myRow("Stcode") = mDsStcode.Tables("Stcodemain").Rows(0)("Stcode")
                                                myRow("Barcodeitem") = mDsStcode.Tables("Stcodemain").Rows(0)("Barcodeitem")
                                                myRow("Stdes") = mDsStcode.Tables("Stcodemain").Rows(0)("Stdes")
                                                myRow("Stgroupcode") = mDsStcode.Tables("Stcodemain").Rows(0)("Stgroupcode")
                                                myRow("Stitem") = 1
                                                myRow("Usecount") = mDsStcode.Tables("Stcodemain").Rows(0)("Stcount")
                                                myRow("Stcut") = 1
                                                myRow("Cuttype") = mDsStcode.Tables("Stcodemain").Rows(0)("Cuttype")
                                                myRow("Costtype") = mDsStcode.Tables("Stcodemain").Rows(0)("Costtype")
                                                myRow("Stminus") = mDsStcode.Tables("Stcodemain").Rows(0)("Stminus")
                                                myRow("SNtype") = mDsStcode.Tables("Stcodemain").Rows(0)("SNtype")
                                                myRow("SN") = myDsStLot.Tables("Trans").Rows(i)("Lotno")
                                                myRow("Quan") = myDsStLot.Tables("Trans").Rows(i)("Lotquan")
                                                myRow("Stquan") = myDsStLot.Tables("Trans").Rows(i)("Lotquan")
                                                myRow("Locationsrc") = GetLocationmain()
                                                myRow("Locationdes") = GetLocationtrans()
                                                myRow("Refstcarditem") = myDsStLot.Tables("Trans").Rows(i)("Stcarditem")
                                                myDsBarcode.Tables("View_stcode").Rows.Add(myRow)
                                            End If
                                        Next
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' On the normal path, the reader is closed, the barcode cleared, and the grid bound to
            ' the list only when it has rows.
            mySqldr.Close()
            TxtBarcode.Text = ""
            If myDsBarcode.Tables("View_stcode").Rows.Count > 0 Then GridControl.DataSource = myDsBarcode.Tables("View_stcode")
            ' The connection is closed here and again in Finally, so early exits inside the Try
            ' also release it.
            myConn.Close()
        Catch ex As Exception
            ' Any failure, such as a null or non-numeric value in a conversion, is shown after
            ' mErrorMsg. Rows already changed in myDsBarcode stay as they are.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub
End Class
