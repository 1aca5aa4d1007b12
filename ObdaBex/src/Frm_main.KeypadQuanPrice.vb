' Gives the sales screen an on-screen keypad that builds a value in TxtInputdata, then applies
' that value to the focused GridView line as a new quantity or price, or uses it to look up the
' customer. Digit, dot and backspace buttons only edit the text box, and BtnKey exchanges the text
' with Frm_keyboard through the shared myFormParameterStrA and myFormParameterStrB fields.
' ChangeQuan and ChangePrice check their guards in the same order: data status, POS permission
' flag, the line's SNtype, empty input, then an empty grid. For lines whose SNtype is not "N",
' ChangePrice computes the line totals itself, and UpdatePriceforSN saves the line and the sale
' header in one transaction.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Dialogs
Imports DevExpress.Utils
Imports Infragistics.Win

Imports Infragistics.Win.UltraWinEditors

Partial Public Class Frm_main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts as a backspace: removes the last character of the trimmed input, and on empty input
    ''' only refocuses the box.
    ''' </summary>
    Private Sub BtnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBack.Click
        Dim mLen As Integer

        ' Trimming first means trailing spaces are dropped instead of becoming the character that
        ' gets removed.
        TxtInputdata.Text = Trim(TxtInputdata.Text)
        mLen = TxtInputdata.Text.Length

        If mLen > 0 Then
            TxtInputdata.Text = Mid(TxtInputdata.Text, 1, mLen - 1)
        End If

        ' Focus goes back to the text box after the button click, so typing on the keyboard
        ' continues in it.
        TxtInputdata.Focus()
        TxtInputdata.SelectionStart = mLen
        TxtInputdata.SelectionLength = mLen
    End Sub

    ''' <summary>
    ''' Appends a decimal point to the trimmed input; a second point gives text such as "1.2.3",
    ''' which CDec rejects in ChangeQuan or ChangePrice, where the Catch shows the error.
    ''' </summary>
    Private Sub BtnDot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDot.Click
        TxtInputdata.Text = Trim(TxtInputdata.Text) & "."
        TxtInputdata.Focus()
        TxtInputdata.SelectionStart = TxtInputdata.Text.Length
        TxtInputdata.SelectionLength = TxtInputdata.Text.Length
    End Sub

    ''' <summary>
    ''' Each digit button follows the same pattern: it appends its digit to the trimmed input,
    ''' refocuses, and puts the caret at the end so the next key press appends.
    ''' </summary>
    Private Sub Btn0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn0.Click
        TxtInputdata.Text = Trim(TxtInputdata.Text) & "0"
        TxtInputdata.Focus()
        TxtInputdata.SelectionStart = TxtInputdata.Text.Length
        TxtInputdata.SelectionLength = TxtInputdata.Text.Length
    End Sub

    Private Sub Btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn1.Click
        TxtInputdata.Text = Trim(TxtInputdata.Text) & "1"
        TxtInputdata.Focus()
        TxtInputdata.SelectionStart = TxtInputdata.Text.Length
        TxtInputdata.SelectionLength = TxtInputdata.Text.Length
    End Sub

    Private Sub Btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn2.Click
        TxtInputdata.Text = Trim(TxtInputdata.Text) & "2"
        TxtInputdata.Focus()
        TxtInputdata.SelectionStart = TxtInputdata.Text.Length
        TxtInputdata.SelectionLength = TxtInputdata.Text.Length
    End Sub

    Private Sub Btn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3.Click
        TxtInputdata.Text = Trim(TxtInputdata.Text) & "3"
        TxtInputdata.Focus()
        TxtInputdata.SelectionStart = TxtInputdata.Text.Length
        TxtInputdata.SelectionLength = TxtInputdata.Text.Length
    End Sub

    Private Sub Btn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4.Click
        TxtInputdata.Text = Trim(TxtInputdata.Text) & "4"
        TxtInputdata.Focus()
        TxtInputdata.SelectionStart = TxtInputdata.Text.Length
        TxtInputdata.SelectionLength = TxtInputdata.Text.Length
    End Sub

    Private Sub Btn5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn5.Click
        TxtInputdata.Text = Trim(TxtInputdata.Text) & "5"
        TxtInputdata.Focus()
        TxtInputdata.SelectionStart = TxtInputdata.Text.Length
        TxtInputdata.SelectionLength = TxtInputdata.Text.Length
    End Sub

    Private Sub Btn6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn6.Click
        TxtInputdata.Text = Trim(TxtInputdata.Text) & "6"
        TxtInputdata.Focus()
        TxtInputdata.SelectionStart = TxtInputdata.Text.Length
        TxtInputdata.SelectionLength = TxtInputdata.Text.Length
    End Sub

    Private Sub Btn7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn7.Click
        TxtInputdata.Text = Trim(TxtInputdata.Text) & "7"
        TxtInputdata.Focus()
        TxtInputdata.SelectionStart = TxtInputdata.Text.Length
        TxtInputdata.SelectionLength = TxtInputdata.Text.Length
    End Sub

    Private Sub Btn8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn8.Click
        TxtInputdata.Text = Trim(TxtInputdata.Text) & "8"
        TxtInputdata.Focus()
        TxtInputdata.SelectionStart = TxtInputdata.Text.Length
        TxtInputdata.SelectionLength = TxtInputdata.Text.Length
    End Sub

    Private Sub Btn9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn9.Click
        TxtInputdata.Text = Trim(TxtInputdata.Text) & "9"
        TxtInputdata.Focus()
        TxtInputdata.SelectionStart = TxtInputdata.Text.Length
        TxtInputdata.SelectionLength = TxtInputdata.Text.Length
    End Sub

    ''' <summary>
    ''' Opens Frm_keyboard modally for free-text entry; the current input goes out in
    ''' myFormParameterStrB and the result comes back in myFormParameterStrA.
    ''' </summary>
    Private Sub BtnKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKey.Click

        ' Cleared beforehand so that a dialog closing without setting it leaves the input empty,
        ' instead of bringing back a stale earlier result.
        myFormParameterStrA = ""
        myFormParameterStrB = Trim(TxtInputdata.Text)

        Dim mdlg As New Frm_keyboard
        ' Dividing by 1 puts the dialog's bottom edge on the bottom of the working area, and Left
        ' centres it; a 1040-high area and a 300-high dialog give Top 740.
        mdlg.Top = (Screen.PrimaryScreen.WorkingArea.Height - mdlg.Height) / 1
        mdlg.Left = (Screen.PrimaryScreen.WorkingArea.Width - mdlg.Width) / 2
        mdlg.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here; the
        ' result survives because it is held in the shared fields.
        mdlg.Dispose()

        If myFormParameterStrA.Length > 0 Then
            TxtInputdata.Text = Trim(myFormParameterStrA)
        Else
            TxtInputdata.Text = ""
        End If

        TxtInputdata.SelectionStart = TxtInputdata.Text.Length
        TxtInputdata.SelectionLength = TxtInputdata.Text.Length
        TxtInputdata.Focus()
    End Sub

    Private Sub BtnQuan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQuan.Click
        ChangeQuan()
    End Sub

    ''' <summary>
    ''' Applies the typed number as the quantity of the focused grid line by passing it to
    ''' ShowStBarcode in its "Replace" mode.
    ''' </summary>
    Private Sub ChangeQuan()

        Dim mQuan As Decimal
        Dim mDocno, mSt As String
        Dim mItem As Integer

        ' A DataStatus text starting with "N" blocks the change and shows mConnectMsg; the input
        ' is kept so it can be retried.
        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg,
                            "Message",
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Warning)
            TxtInputdata.Focus()
            Exit Sub
        End If

        ' A POS_quan of "N" turns the feature off silently and also keeps the input.
        If POS_quan = "N" Then
            Exit Sub
        End If

        ' Lines whose SNtype starts with "F" cannot be changed here, and the typed value is
        ' discarded.
        If Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) = "F" Then
            TxtInputdata.Text = ""
            TxtInputdata.Focus()
            Exit Sub
        End If

        If Trim(TxtInputdata.Text).Length = 0 Then
            TxtInputdata.Text = ""
            TxtInputdata.Focus()
            Exit Sub
        End If

        ' Each Exit Sub inside this Try still runs the Finally block, so from here on the input is
        ' cleared on every path, including errors.
        Try

            If GridView.RowCount = 0 Then
                TxtInputdata.Focus()
                Exit Sub
            End If

            ' CDec parses with the current culture; text it cannot read as a number throws and
            ' lands in the Catch.
            mQuan = CDec(TxtInputdata.Text)
            mSt = GridView.GetFocusedRowCellValue("Stcode")
            mDocno = GridView.GetFocusedRowCellValue("SNtype")
            mItem = GridView.GetFocusedRowCellValue("Stitem")

            ' A zero quantity, a line without a stock code, or an SNtype of exactly "Y" leaves the
            ' line unchanged.
            If mQuan = 0 Or Trim(mSt).Length = 0 Or mDocno = "Y" Then
                Exit Sub
            End If

            ShowStBarcode(mSt, mQuan, 0, "Replace", "Normal", mItem)

        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message,
                            "Message",
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Warning)
        Finally
            TxtInputdata.Text = ""
            TxtInputdata.Focus()
        End Try

    End Sub

    Private Sub BtnPrice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrice.Click
        ChangePrice()
    End Sub

    ''' <summary>
    ''' Sets the focused line's price to the typed number and recalculates the line and the sale
    ''' totals, choosing one of two save paths by the line's SNtype.
    ''' </summary>
    Private Sub ChangePrice()

        Dim mAmount As Decimal
        Dim mPrice As Decimal
        Dim mSt, mDocno As String
        Dim mQuan As Decimal
        Dim mPercent As Decimal
        Dim mMoney As Decimal

        If Mid(DataStatus.Text, 1, 1) = "N" Then
            MessageBox.Show(mConnectMsg,
                         "Message",
                         MessageBoxButtons.OK, _
                         MessageBoxIcon.Warning)
            TxtInputdata.Focus()
            Exit Sub
        End If

        ' A POS_price of "N" disables price changes without showing a message.
        If POS_price = "N" Then
            Exit Sub
        End If

        If Mid(GridView.GetFocusedRowCellValue("SNtype"), 1, 1) = "F" Then
            TxtInputdata.Text = ""
            TxtInputdata.Focus()
            Exit Sub
        End If

        If Trim(TxtInputdata.Text).Length = 0 Then
            TxtInputdata.Text = ""
            TxtInputdata.Focus()
            Exit Sub
        End If

        Try

            If GridView.RowCount = 0 Then
                TxtInputdata.Focus()
                Exit Sub
            End If

            mPrice = CDec(TxtInputdata.Text)
            mSt = GridView.GetFocusedRowCellValue("Stcode")
            mDocno = GridView.GetFocusedRowCellValue("SNtype")
            ' The quantity and both discount values are used only by the path that computes the
            ' line itself.
            mQuan = GridView.GetFocusedRowCellValue("Quan")
            mPercent = GridView.GetFocusedRowCellValue("Reduceitempercent")
            mMoney = GridView.GetFocusedRowCellValue("Reduceitemmoney")

            mAmount = mPrice

            If Trim(mSt).Length = 0 Then
                Exit Sub
            End If

            ' For SNtype "N" the code only stores the price and relies on CalcAmount,
            ' CalcPromotion, CalcTax and UpdateData("Edit") to recompute and save; any other value
            ' takes the explicit path below.
            If mDocno = "N" Then

                GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mPrice)

                CalcAmount()
                CalcPromotion(LabelPromotioncode.Text)
                CalcTax()

                UpdateData("Edit")
            Else

                GridView.SetFocusedRowCellValue(GridView.Columns("Price"), mPrice)

                ' Sumprice is the gross line value: a price of 25 at quantity 4 gives 100.
                GridView.SetFocusedRowCellValue(GridView.Columns("Sumprice"), mPrice * mQuan)

                ' A positive percentage replaces the stored discount money, so 10 percent of 100
                ' gives 10. With 0 percent, the existing Reduceitemmoney, for example 5, is kept
                ' as a fixed amount.
                If mPercent > 0 Then
                    mMoney = ((mPrice * mQuan) * mPercent) / 100
                End If

                ' Net line amount: 100 minus 10 gives 90 in the percentage example, or 95 with the
                ' fixed 5.
                mAmount = (mPrice * mQuan) - mMoney

                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitempercent"), mPercent)
                GridView.SetFocusedRowCellValue(GridView.Columns("Reduceitemmoney"), mMoney)
                GridView.SetFocusedRowCellValue(GridView.Columns("Amount"), mAmount)

                ' The grid now holds the new line values, and UpdatePriceforSN writes them to the
                ' database together with the recomputed header totals.
                UpdatePriceforSN()
            End If


        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message,
              "Message",
              MessageBoxButtons.OK, _
              MessageBoxIcon.Warning)
        Finally
            TxtInputdata.Text = ""
            TxtInputdata.Focus()
        End Try

    End Sub

    ''' <summary>
    ''' Saves the focused line's price fields to Saledetail and the sale totals to Salehead, reading
    ''' the values from the grid and from the total labels.
    ''' </summary>
    Private Sub UpdatePriceforSN()
        ' The totals are recalculated first, so that the header statement saves the new totals.
        ' CalcPromotion opens its own myConn, so it runs before this routine's connection.
        CalcAmount()
        CalcPromotion(LabelPromotioncode.Text)
        CalcTax()

        ' myDatabasetype picks the provider: 0 for OleDb, 1 for the SQL Server client and 2 for
        ' the MySQL client, stored in the shared myConn and myCmd fields.
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySql.Data.MySqlClient.MySqlConnection
                myCmd = New MySql.Data.MySqlClient.MySqlCommand
        End Select

        Dim sSql As String = ""

        Try

            With myConn
                ' The shared connection is closed if it is already open, because its connection
                ' string cannot be reassigned while it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Both updates run under one ReadCommitted transaction, so the line and the header are
            ' saved together or not at all.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            sSql = "Update Saledetail Set "
            sSql = sSql & "Price=" & GridView.GetFocusedRowCellValue("Price") & ","
            sSql = sSql & "Sumprice=" & GridView.GetFocusedRowCellValue("Sumprice") & ","
            sSql = sSql & "Reduceitempercent=" & GridView.GetFocusedRowCellValue("Reduceitempercent") & ","
            sSql = sSql & "Reduceitemmoney=" & GridView.GetFocusedRowCellValue("Reduceitemmoney") & ","
            sSql = sSql & "Amount=" & GridView.GetFocusedRowCellValue("Amount") & " "
            ' Single quotes in the document number and the stock code are doubled to form valid
            ' string literals; Item narrows the update to the focused line among any lines sharing
            ' the stock code.
            sSql = sSql & "Where Docno='" & Replace(LabelDocno.Text, "'", "''") & "' And Stcode='" & Replace(GridView.GetFocusedRowCellValue("Stcode") & "", "'", "''") & "' And "
            sSql = sSql & "Item=" & GridView.GetFocusedRowCellValue("Item") & " "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With

            sSql = "Update Salehead  Set "
            sSql = sSql & "Arpricetype='" & Mid(LabelArpricetype.Text, 1, 1) & "',"
            sSql = sSql & "Taxtype='" & Mid(LabelTaxtype.Text, 1, 1) & "',"
            ' Label totals pass through CDec and are written with the invariant culture, so each
            ' literal uses a period as the decimal separator, for example 1234.50, whatever the
            ' display culture.
            sSql = sSql & "Totalamount=" & CDec(LabelTotalamount.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            sSql = sSql & "Totalreducepercent=" & CDec(LabelTotalreducepercent.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            sSql = sSql & "Totalreducemoney=" & CDec(LabelTotalreducemoney.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            sSql = sSql & "Totalpromotion=" & CDec(LabelTotalpromotion.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            sSql = sSql & "Totalall=" & CDec(LabelTotalall.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            sSql = sSql & "Totaltrade=" & CDec(LabelTotaltrade.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            sSql = sSql & "Totaltax=" & CDec(LabelTotaltax.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            sSql = sSql & "Totalnovat=" & CDec(LabelTotalnovat.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            ' Totalremain gets the same value as Totalall, the full sale total after the
            ' recalculation.
            sSql = sSql & "Totalremain=" & CDec(LabelTotalall.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
            sSql = sSql & "Where Docno='" & Replace(LabelDocno.Text, "'", "''") & "' "

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sSql
                .Connection = myConn
                .Transaction = myTr
                .ExecuteNonQuery()
            End With


            ' The connection is closed after the commit; the Close in Finally then runs on an
            ' already closed connection, which ADO.NET connections accept.
            myTr.Commit()
            myConn.Close()

        Catch ex As Exception

            MessageBox.Show(mErrorMsg & ex.Message,
                            "Message",
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Warning)

            ' Rollback has its own Try because the transaction may not exist, for example when
            ' Open failed. Its own failure is ignored, so the error already shown stays the only
            ' message.
            Try
                myTr.Rollback()
            Catch

            End Try

        Finally
            myConn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' When POS_arcode is "Y", sets the customer for the sale from the typed text, then
    ''' recalculates and saves the sale.
    ''' </summary>
    Private Sub BtnArcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnArcode.Click
        Dim mArcode As String

        If POS_arcode = "Y" Then
            mArcode = Trim(TxtInputdata.Text)
            ' SeekArcode is called with an empty argument; only if it leaves mFoundArcode False,
            ' and the typed text is not empty, is that text tried through SeekArphone.
            SeekArcode("")
            If mFoundArcode = False Then
                If mArcode.Length > 0 Then
                    SeekArphone(mArcode)
                End If
            End If

            ' SetPromotion runs first with the TxtDays date, followed by the same recalculation
            ' chain as a price change: amount, then promotion, then tax.
            SetPromotion(TxtDays.DateTime)
            CalcAmount()
            CalcPromotion(LabelPromotioncode.Text)
            CalcTax()
            ' mChkArCodeUpdate is True only while UpdateData and ChkPoint run, so those routines
            ' can tell this save apart from other saves.
            mChkArCodeUpdate = True
            UpdateData("Edit")
            ChkPoint()
            mChkArCodeUpdate = False
        End If
    End Sub

End Class
