' Records how a sale's amount due is paid, in cash or by credit card, as a grid of payment lines,
' and keeps the received and change boxes in step with what the cashier types in Calc. Each add
' button fills a new grid row and then calls AddData. The delete button first removes the row from
' Cashdetail in the database, then from the grid. Totals always come from the grid's Cashmoney
' column summary, so UpdateTotalSummary is called before that value is read. The mChkCalc flag,
' shared by the buttons and the Calc handler, controls when a zero amount recomputes the totals.
Imports MySql.Data

Partial Public Class Frm_receivecashmoney
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Binds the grid to the Cashdetail columns, loaded with the rows whose Refdoc is the literal
    ''' 'BLANK'. myDatabasetype picks OLE DB (0), SQL Server (1) or MySQL (2) for both the
    ''' connection and the adapter; any other value leaves the shared myConn and myAdapter as they
    ''' were.
    ''' </summary>
    Private Sub SetTempCash()
        ' Create data adapter
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
            Case 1
                myConn = New SqlClient.SqlConnection
            Case 2
                myConn = New MySqlClient.MySqlConnection
        End Select
        Dim mySQL As String = ""
        Dim myDs As New DataSet()
        mySQL = "Select * From Cashdetail Where Refdoc='BLANK' "
        Try
            With myConn
                ' The connection is shared with the other methods, so it is closed first in case a
                ' previous call left it open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand = New OleDb.OleDbCommand(mySQL, myConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand = New SqlClient.SqlCommand(mySQL, myConn)
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlClient.MySqlCommand(mySQL, myConn)
            End Select

            myAdapter.Fill(myDs, "Cashdetail")
            ' The grid is bound to the filled DataTable, so rows added through GridView become
            ' rows of that table.
            GridControl.DataSource = myDs.Tables("Cashdetail")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show((mErrorMsg) & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) '---MultiLanguages---
        Finally
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' A positive amount previews the totals with that amount included. For zero, an empty grid
    ''' resets both boxes. Otherwise the totals come from the grid alone, but only when mChkCalc is
    ''' set. If it is not set, the handler sets it and changes nothing else.
    ''' </summary>
    Private Sub Calc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Calc.TextChanged
        If CDec(Calc.Text) > 0 Then
            CalculateData()
            If CDec(Calc.Text) = 0 Then
                If GridView.RowCount = 0 Then
                    TxtChangemoney.Text = "0.00"
                End If

            End If
        ElseIf CDec(Calc.Text) = 0 Then
            If GridView.RowCount = 0 Then
                TxtRecvmoney.Text = "0.00"
                TxtChangemoney.Text = "0.00"

            ElseIf mChkCalc = True Then
                ' With nothing typed, the received amount is just the grid sum, and change is that
                ' sum minus the amount due. Change can be negative while money is still owed.
                GridView.UpdateTotalSummary()
                mTotalreceivemoney = CDec(Cashmoney.SummaryItem.SummaryValue)
                mChangemoney = mTotalreceivemoney - CDec(TxtTotalmoney.Text)
                TxtRecvmoney.Text = Format(mTotalreceivemoney, "##,##0.00")
                TxtChangemoney.Text = Format(mChangemoney, "##,##0.00")
            Else
                mChkCalc = True
            End If

        End If
    End Sub
    ''' <summary>
    ''' Adds the typed amount to the grid sum without adding a row. Example: grid sum 100, typed 50,
    ''' due 120 gives received 150.00 and change 30.00.
    ''' </summary>
    Private Sub CalculateData()
        GridView.UpdateTotalSummary()
        mTotalreceivemoney = CDec(Cashmoney.SummaryItem.SummaryValue)
        mTotalreceiveall = CDec(Calc.Text) + mTotalreceivemoney
        mChangemoney = mTotalreceiveall - CDec(TxtTotalmoney.Text)
        TxtRecvmoney.Text = Format(mTotalreceiveall, "##,##0.00")
        TxtChangemoney.Text = Format(mChangemoney, "##,##0.00")
    End Sub
    Private Sub BtnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        GridView.MovePrev()
    End Sub
    Private Sub BtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        GridView.MoveNext()
    End Sub
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click
        If GridView.RowCount > 0 Then
            ' The database row is deleted before the grid row. DeleteItem reports its own errors,
            ' and the grid row is kept when the database delete fails.
            mDeleteItemFailed = False
            ' The focused row's Item value is the line number that DeleteItem matches in
            ' Cashdetail.
            DeleteItem(GridView.GetFocusedRowCellValue("Item"))
            If mDeleteItemFailed Then Exit Sub
            GridView.DeleteRow(GridView.FocusedRowHandle)
            GridView.UpdateTotalSummary()

            ' The summary is read after the row is removed. Once no cash is left, both boxes show
            ' zero and the customer LCD is updated here, because CalculateData would not do it.
            mTotalreceivemoney = CDec(Cashmoney.SummaryItem.SummaryValue)
            Calc.Clear()
            If mTotalreceivemoney = 0 Then
                TxtRecvmoney.Text = "0.00"
                TxtChangemoney.Text = "0.00"
                If Trim(myDisplayComport).Length > 0 Then
                    Frm_main.ShowLCDDisplay("C", TxtTotalmoney.Text, TxtChangemoney.Text)
                End If
            Else
                CalculateData()
            End If
        Else
            ' With no payment rows, the button only sets mChkOpencashdrawer.
            mChkOpencashdrawer = True
        End If
    End Sub
    ''' <summary>
    ''' Set by DeleteItem when its delete or commit throws, so BtnDel_Click can keep the grid row.
    ''' </summary>
    Private mDeleteItemFailed As Boolean
    ''' <summary>
    ''' Deletes one payment line, chosen by this form's name, the document number shown in
    ''' LabelDocno and the item number, inside a read-committed transaction.
    ''' </summary>
    Private Sub DeleteItem(ByVal mDelitem As Integer)
        Select Case myDatabasetype
            Case 0
                myConn = New OleDb.OleDbConnection
                myCmd = New OleDb.OleDbCommand
            Case 1
                myConn = New SqlClient.SqlConnection
                myCmd = New SqlClient.SqlCommand
            Case 2
                myConn = New MySqlClient.MySqlConnection
                myCmd = New MySqlClient.MySqlCommand
        End Select
        Dim mySQL As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            Dim mSrcdocParam As String = "@Srcdoc"
            Dim mRefdocParam As String = "@Refdoc"
            ' OLE DB parameters are positional "?" marks, so their values must be added in the
            ' same order as they appear in the SQL: Srcdoc before Refdoc.
            If myDatabasetype = 0 Then
                mSrcdocParam = "?"
                mRefdocParam = "?"
            End If
            ' The item number is an Integer, so it is concatenated into the SQL without quotes.
            mySQL = "Delete From Cashdetail Where Srcdoc=" & mSrcdocParam & " And Refdoc=" & mRefdocParam & " And Item=" & (mDelitem) & " "
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySQL
                .Connection = myConn
                .Transaction = myTr
                .Parameters.AddWithValue("@Srcdoc", myFormName)
                .Parameters.AddWithValue("@Refdoc", LabelDocno.Text)
                .ExecuteNonQuery()
            End With

            myTr.Commit()
            myConn.Close()
        Catch ex As Exception
            ' The failure is recorded before the message box. Errors from the rollback are
            ' swallowed, so the original message is the only one shown.
            mDeleteItemFailed = True
            MessageBox.Show((mErrorMsg) & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) '---MultiLanguages---
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Clearing mChkCalc makes the first zero-amount change in Calc after the row is added only
    ''' re-arm the flag, instead of recalculating.
    ''' </summary>
    Private Sub BtnCash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCash.Click
        mChkCalc = False
        AddCash()
        If myCusDisplay = "Y" Then
            CustomerDisplay()
        End If
    End Sub
    Private Sub CustomerDisplay()
        ' Unless the display setting is "Text", the message goes over the network socket, and it
        ' is sent only while that socket is marked connected.
        If myCusDisplayIPAddress <> "Text" Then
            If myWinsockConnect = False Then Exit Sub
        End If
        Dim mChange As Decimal
        Dim mReceive As Decimal
        Dim mTotal As Decimal
        Dim mStrSend As String
        Try
            mTotal = CDec(TxtTotalmoney.Text)
            mReceive = CDec(TxtRecvmoney.Text)
            mChange = CDec(TxtChangemoney.Text)
            ' The message holds a fixed greeting, then the total, received and change amounts and
            ' a final "N", each separated by "#". With this format, 1234.5 becomes "1,234.50" and
            ' 0 becomes ".00".
            mStrSend = "===== ขอบคุณที่ใช้บริการ ===== #" & Format(mTotal, "#,###,###.00") & "#" & Format(mReceive, "#,###,###.00") & "#" & Format(mChange, "#,###,###.00") & "#N#"
            If myCusDisplayIPAddress <> "Text" Then
                Call Frm_main.Winsock.Send(mStrSend)
            Else
                Call Frm_main.CreateDataLink(mStrSend)
            End If
        Catch ex As Exception
            ' A send failure marks the socket as disconnected and closes it, so later calls return
            ' early. In text mode the error is ignored.
            If myCusDisplayIPAddress <> "Text" Then
                myWinsockConnect = False
                Call Frm_main.Winsock.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Adds one cash line (Paytype "1") using the cash account and the transaction day. It then
    ''' saves the data through AddData and updates the LCD.
    ''' </summary>
    Private Sub AddCash()
        ' The grid sum is taken before the new row is added, so it counts only the earlier lines.
        mTotalreceivemoney = CDec(Cashmoney.SummaryItem.SummaryValue)
        ' Pressing the button with nothing typed pays the whole amount due, but only as the first
        ' line. Once lines exist, a zero amount adds nothing.
        If CDec(Calc.Text) = 0 Then
            If GridView.RowCount = 0 Then
                Calc.Text = TxtTotalmoney.Text
            Else
                Exit Sub
            End If
        End If
        Dim mItem As Integer = 0
        If GridView.RowCount = 0 Then
            mItem = 1
        Else
            GridView.MoveLast()
            ' The new item number is one more than the last row's. Example: last item 3 gives 4.
            ' Gaps left by deletions are not reused.
            mItem = GridView.GetFocusedRowCellValue("Item") + 1
        End If

        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Item"), mItem)
        GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), "1")
        GridView.SetFocusedRowCellValue(GridView.Columns("Part"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Accnumber"), "")
        GridView.SetFocusedRowCellValue(GridView.Columns("Accdays"), myTransday)
        GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), myCashacc)
        ' The line amount is capped at what is still owed. Example: due 120, grid sum 100, typed
        ' 50. Received shows 150 and change 30, so the second branch gives 150 - 30 - 100 = 20.
        ' Typing more than the whole amount due gives 120 - 100 = 20 through the first branch.
        ' Otherwise the typed amount is used as it is.
        If CDec(Calc.Text) > CDec(TxtTotalmoney.Text) Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Cashmoney"), (CDec(TxtTotalmoney.Text) - mTotalreceivemoney))
        Else
            If CDec(TxtRecvmoney.Text) > CDec(TxtTotalmoney.Text) Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Cashmoney"), (CDec(CDec(TxtRecvmoney.Text)) - CDec(TxtChangemoney.Text) - mTotalreceivemoney))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Cashmoney"), CDec(Calc.Text))
            End If
        End If

        ' Starting another new row moves focus off the row just filled, and the empty new row is
        ' then deleted. The total summary is refreshed only after this, so it includes the filled
        ' row.
        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        GridView.UpdateTotalSummary()
        Calc.Clear()

        AddData()
        ' The LCD is updated only when a display COM port is configured.
        If Trim(myDisplayComport).Length > 0 Then
            Frm_main.ShowLCDDisplay("C", TxtTotalmoney.Text, TxtChangemoney.Text)
        End If
    End Sub
    ''' <summary>
    ''' Adds a credit-card line (Paytype "2") with the same amount rules as AddCash. The card
    ''' details come from the Frm_receivedes dialog.
    ''' </summary>
    Private Sub BtnCredit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCredit.Click
        mChkCalc = False
        mTotalreceivemoney = CDec(Cashmoney.SummaryItem.SummaryValue)
        If CDec(Calc.Text) = 0 Then
            If GridView.RowCount = 0 Then
                Calc.Text = TxtTotalmoney.Text
            Else
                Exit Sub
            End If
        End If
        Dim mItem As Integer = 0
        If GridView.RowCount = 0 Then
            mItem = 1
        Else
            GridView.MoveLast()
            mItem = GridView.GetFocusedRowCellValue("Item") + 1
        End If
        GridView.AddNewRow()
        GridView.SetFocusedRowCellValue(GridView.Columns("Item"), mItem)
        GridView.SetFocusedRowCellValue(GridView.Columns("Paytype"), "2")
        If CDec(Calc.Text) > CDec(TxtTotalmoney.Text) Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Cashmoney"), (CDec(TxtTotalmoney.Text) - mTotalreceivemoney))
        Else
            If CDec(TxtRecvmoney.Text) > CDec(TxtTotalmoney.Text) Then
                GridView.SetFocusedRowCellValue(GridView.Columns("Cashmoney"), (CDec(CDec(TxtRecvmoney.Text)) - CDec(TxtChangemoney.Text) - mTotalreceivemoney))
            Else
                GridView.SetFocusedRowCellValue(GridView.Columns("Cashmoney"), CDec(Calc.Text))
            End If
        End If
        ' myFormParameterStrA passes "2" into the dialog. After the dialog closes, StrA to StrD
        ' hold the values it returns.
        myFormParameterStrA = "2" ' Credit card
        Dim myfrm As Frm_receivedes
        myfrm = New Frm_receivedes
        myfrm.ShowDialog(Me)
        ' If either StrA or StrB is non-empty, all four values are copied into the row, with StrC
        ' converted by CDate. Otherwise the row gets blanks and the transaction day.
        If myFormParameterStrA.Length > 0 Or myFormParameterStrB.Length > 0 Then
            GridView.SetFocusedRowCellValue(GridView.Columns("Accnumber"), myFormParameterStrA)
            GridView.SetFocusedRowCellValue(GridView.Columns("Part"), myFormParameterStrB)
            GridView.SetFocusedRowCellValue(GridView.Columns("Accdays"), CDate(myFormParameterStrC))
            GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), myFormParameterStrD)

        Else
            GridView.SetFocusedRowCellValue(GridView.Columns("Accnumber"), "")
            GridView.SetFocusedRowCellValue(GridView.Columns("Part"), "")
            GridView.SetFocusedRowCellValue(GridView.Columns("Accdays"), myTransday)
            GridView.SetFocusedRowCellValue(GridView.Columns("Acccode"), "")
        End If

        GridView.AddNewRow()
        GridView.DeleteRow(GridView.FocusedRowHandle)
        GridView.UpdateTotalSummary()
        Calc.Clear()

        AddData()
        If Trim(myDisplayComport).Length > 0 Then
            Frm_main.ShowLCDDisplay("C", TxtTotalmoney.Text, TxtChangemoney.Text)
        End If
    End Sub

End Class
