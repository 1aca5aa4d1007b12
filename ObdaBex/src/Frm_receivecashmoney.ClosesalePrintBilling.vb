' Finishes a cash sale: it checks the payment, records member score and a log entry, opens the
' cash drawer and prints the bill. Closesale runs its checks first, then calls CalcMemberscore and
' SaveLog, sets myFormParameterStrB and closes the form. The FormClosing handler then copies the
' tax document number into myFormParameterStrA. DeleteData and SaveLog share the fields myConn,
' myCmd and myTr. Each call creates a new connection of the type chosen by myDatabasetype and
' opens it with myStrConn.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_receivecashmoney
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the Cashhead row and then the Cashdetail rows that match this form's name and
    ''' document number. Both deletes run in one ReadCommitted transaction, so an error rolls back
    ''' both and neither table is left half-cleared.
    ''' </summary>
    Private Sub DeleteData()
        Select Case myDatabasetype
            '---------- Access ----------
            Case 0
                myConn = New OleDbConnection
                myCmd = New OleDbCommand
                '---------- SQL Server ----------
            Case 1
                myConn = New SqlConnection
                myCmd = New SqlCommand
                '---------- MySQL ----------
            Case 2
                myConn = New MySqlConnection
                myCmd = New MySqlCommand
        End Select

        Dim strSQL As String = ""
        Dim myAccessTr As OleDbTransaction
        Dim mySQLServerTr As SqlTransaction
        Dim myMySQLTr As MySqlTransaction

        Try
            With myConn
                ' The connection was just created, so this Close is only a guard: ConnectionString
                ' can be set only while the connection is closed.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' Both commands below join this transaction through .Transaction. Without it, a
            ' command on a connection with an open transaction is rejected.
            myTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            '-----ลบในส่วน Head-----
            strSQL = "Delete From Cashhead Where Srcdoc=@Srcdoc And Refdoc=@Refdoc"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                .Transaction = myTr
                ' myCmd is reused for both statements, so the old parameters are cleared first.
                ' OleDb binds parameters by position, so Srcdoc must be added before Refdoc to
                ' match the SQL.
                .Parameters.Clear()
                .Parameters.AddWithValue("@Srcdoc", myFormName)
                .Parameters.AddWithValue("@Refdoc", LabelDocno.Text)
                .ExecuteNonQuery()
            End With

            '-----ลบในส่วน Detail-----
            strSQL = "Delete From Cashdetail Where Srcdoc=@Srcdoc And Refdoc=@Refdoc"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                .Transaction = myTr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Srcdoc", myFormName)
                .Parameters.AddWithValue("@Refdoc", LabelDocno.Text)
                .ExecuteNonQuery()
            End With

            myTr.Commit()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' A failing rollback is swallowed here, so the error does not escape the Catch block
            ' and Finally still runs.
            Try
                myTr.Rollback()
            Catch
            End Try
        Finally
            ' This runs after the Close in the success path too. Closing an already closed ADO.NET
            ' connection does nothing.
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every close, whichever way the form is shut, so the tax document number is stored
    ''' even when the sale was not closed.
    ''' </summary>
    Private Sub Frm_receivecashmoney_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        myFormParameterStrA = LabelTaxdoc.Text
    End Sub

    Private Sub BtnClosesale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClosesale.Click
        Closesale()
    End Sub

    Private Sub Closesale()
        GridView.MoveLast()
        GridView.MoveFirst()

        ' The text boxes are converted to Decimal implicitly, so non-numeric text raises an
        ' exception that is not caught here. For example, received 450 against total 480 stops
        ' with mMoneyMsg, while 500 against 480 goes on.
        Dim RecvMoney As Decimal = TxtRecvmoney.Text
        Dim TotalMoney As Decimal = TxtTotalmoney.Text

        If RecvMoney < TotalMoney Then
            MessageBox.Show(mMoneyMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The checks run in order (money, tax document, grid rows), and the first one that fails
        ' ends the sale attempt.
        If Trim(LabelTaxdoc.Text).Length = 0 Then
            MessageBox.Show(mClosesaleMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If GridView.RowCount = 0 Then
            MessageBox.Show(mClosesaleMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Adds member score for the customer code and date taken from Frm_main and for the sale
        ' total. The sale type is the first character of LabelSaletype, because Mid is 1-based.
        CalcMemberscore(Frm_main.LabelArcode.Text, Frm_main.TxtDays.DateTime, CDec(TxtTotalmoney.Text), "Add", Mid(Frm_main.LabelSaletype.Text, 1, 1))

        ' SaveLog reports its own errors and does not rethrow them, so the form still closes if
        ' logging fails.
        SaveLog()
        myFormParameterStrB = "CloseSale"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes one log entry for this document through the helper for the current database type.
    ''' Each entry gets its own ReadCommitted transaction, which is committed as soon as the helper
    ''' returns.
    ''' </summary>
    Private Sub SaveLog()
        Dim myAccessTr As OleDbTransaction
        Dim mySqlServerTr As SqlTransaction
        Dim myMySqlTr As MySqlTransaction

        Try
            Select Case myDatabasetype
                '---------- Access ----------
                Case 0
                    myConn = New OleDbConnection
                    '---------- SQL Server ----------
                Case 1
                    myConn = New SqlConnection
                    '---------- MySQL ----------
                Case 2
                    myConn = New MySqlConnection
            End Select
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The transaction and command are created in a different order per branch. This does
            ' not matter, because neither is used until the helper call.
            Select Case myDatabasetype
                '---------- Access ------------------------
                Case 0
                    myAccessTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    myCmd = New OleDbCommand
                    SaveLogAccess("POS " & myMachineNo, myFormName, LabelDocno.Text, "A", "", myConn, myCmd, myAccessTr)
                    myAccessTr.Commit()
                    '---------- SQL Server --------------------
                Case 1
                    myCmd = New SqlCommand
                    mySqlServerTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    SaveLogSQLServer("POS " & myMachineNo, myFormName, LabelDocno.Text, "A", "", myConn, myCmd, mySqlServerTr)
                    mySqlServerTr.Commit()
                    '---------- MySQL ---------------------
                Case 2
                    myCmd = New MySqlCommand
                    myMySqlTr = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                    SaveLogMySQL("POS " & myMachineNo, myFormName, LabelDocno.Text, "A", "", myConn, myCmd, myMySqlTr)
                    myMySqlTr.Commit()
            End Select

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Sub BtnOpencashdrawer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOpencashdrawer.Click
        OpenCashdrawer()
    End Sub

    ''' <summary>
    ''' An empty port setting means there is no drawer. "PRN" opens the drawer through a print job.
    ''' Any other value is used as a serial port name, opened at 9600 baud.
    ''' </summary>
    Private Sub OpenCashdrawer()
        If Trim(myCashdrawerComport).Length = 0 Then
            Exit Sub
        End If
        If myCashdrawerComport = "PRN" Then
            PrintOpencash.Print()
        Else
            Try
                ' A port left open by an earlier call is closed first, so the command is still
                ' sent on this press.
                If Frm_main.SerialPort.IsOpen Then
                    Frm_main.SerialPort.Close()
                End If
                If Frm_main.SerialPort.IsOpen = False Then
                    Frm_main.SerialPort.PortName = myCashdrawerComport
                    Frm_main.SerialPort.BaudRate = 9600
                    Frm_main.SerialPort.Open()
                    Frm_main.SerialPort.Write("0") 'คำสั่งเปิดลิ้นชัก 
                    Frm_main.SerialPort.Close()
                End If
            Catch ex As Exception
                MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The page holds only a single dot at the top-left, drawn in the cash button's font, so the
    ''' print job sent by OpenCashdrawer has something to print.
    ''' </summary>
    Private Sub PrintOpencash_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintOpencash.PrintPage
        Dim myFont As System.Drawing.Font = BtnCash.Font
        Dim xPos As Integer = 5
        Dim yPos As Integer = 0

        e.Graphics.DrawString(".", myFont, Brushes.Black, xPos, yPos)
        yPos = yPos + 20
    End Sub

    Private Sub BtnPrintbill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrintbill.Click
        PrintBilling()
    End Sub

    ''' <summary>
    ''' Without a tax document nothing happens and no message is shown; an empty grid shows
    ''' mNoDataMsg instead.
    ''' </summary>
    Private Sub PrintBilling()
        If Trim(LabelTaxdoc.Text).Length = 0 Then Exit Sub
        If GridView.RowCount = 0 Then
            MessageBox.Show(mNoDataMsg, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Checks member score with the same customer, date, total and sale-type arguments that
        ' Closesale passes to CalcMemberscore, but without the "Add" mode.
        ChkMemberscore(Frm_main.LabelArcode.Text, Frm_main.TxtDays.DateTime, CDec(TxtTotalmoney.Text), Mid(Frm_main.LabelSaletype.Text, 1, 1))

        ' Bill types "1" and "2" print the slip with a zero left margin. Every other value goes to
        ' PrintCustomBill with "P".
        If myPOSPrintbilltype = "1" Or myPOSPrintbilltype = "2" Then
            PrintBillSlip.DefaultPageSettings.Margins.Left = 0
            PrintBillSlip.Print()
        Else
            PrintCustomBill("P")
        End If
    End Sub
End Class
