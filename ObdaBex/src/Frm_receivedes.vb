' Collects the reference details of a non-cash payment (number, bank or item, date and, when an
' accounting database is linked, an account code) and hands them back to the caller through the
' shared myFormParameterStrA to D strings. On load the pay type is taken from myFormParameterStrA,
' the four shared strings are then cleared, the labels are set for that type and language, and the
' account list is filled from the accounting database. OK writes the entered values into the
' shared strings, while Cancel leaves them empty. OK, Cancel and the QR button also update the
' customer display.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient


Public Class Frm_receivedes
    ''' <summary>
    ''' Pay type code copied from the caller at load; "2", "3", "4" and "5" relabel the fields, and
    ''' any other value keeps the designer labels.
    ''' </summary>
    Dim mPaytype As String = ""
    ''' <summary>
    ''' "Y" or "N", sent as the last field of every customer display message so the display knows
    ''' whether to show a QR code.
    ''' </summary>
    Dim mShowQR As String = "N"

    Private Sub Frm_receivedes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must be read before the shared strings are cleared further down, since the same variable
        ' carries the result back.
        mPaytype = myFormParameterStrA
        'STR Language
        If myLanguage <> "TH" Then
            Me.Text = "Receive money detail"
            Me.BtnOK.Text = "OK"
            Me.BtnCancel.Text = "Cancel"
        End If

        If mPaytype = "2" Then
            If myLanguage = "TH" Then
                Me.LbPaytype.Text = "เลขที่บัตรเครดิต"
                Me.LbPart.Text = "ธนาคาร"
                Me.LbAccdays.Text = "ลงวันที่"
                Me.LbAcccode.Text = "เลขบัญชี"
            Else
                Me.LbPaytype.Text = "Credit card No."
                Me.LbPart.Text = "Bank"
                Me.LbAccdays.Text = "Date"
                Me.LbAcccode.Text = "Account No."
            End If
        End If

        If mPaytype = "3" Then
            If myLanguage = "TH" Then
                Me.LbPaytype.Text = "เลขที่เช็ค"
                Me.LbPart.Text = "ธนาคาร"
                Me.LbAccdays.Text = "ลงวันที่"
                Me.LbAcccode.Text = "เลขบัญชี"
            Else
                Me.LbPaytype.Text = "Cheque No."
                Me.LbPart.Text = "Bank"
                Me.LbAccdays.Text = "Date"
                Me.LbAcccode.Text = "Account No."
            End If
        End If

        If mPaytype = "4" Then
            ' Only type "4" offers the QR button, and edition "L" hides it again below.
            Me.BtnQR.Visible = True
            If myLanguage = "TH" Then
                Me.LbPaytype.Text = "เลขที่บัญชี"
                Me.LbPart.Text = "ธนาคาร"
                Me.LbAccdays.Text = "ลงวันที่"
                Me.LbAcccode.Text = "เลขบัญชี"
            Else
                Me.LbPaytype.Text = "Account No."
                Me.LbPart.Text = "Bank"
                Me.LbAccdays.Text = "Date"
                Me.LbAcccode.Text = "Account No."
            End If
        End If

        If mPaytype = "5" Then
            If myLanguage = "TH" Then
                Me.LbPaytype.Text = "เลขที่"
                Me.LbPart.Text = "รายการ"
                Me.LbAccdays.Text = "ลงวันที่"
                Me.LbAcccode.Text = "เลขบัญชี"
            Else
                Me.LbPaytype.Text = "Number"
                Me.LbPart.Text = "Part"
                Me.LbAccdays.Text = "Date"
                Me.LbAcccode.Text = "Account No."
            End If
        End If

        If myEdition = "L" Then
            BtnQR.Visible = False
        End If

        ' Cleared at load so that, if the form closes any way other than OK, the caller finds
        ' empty strings instead of stale values.
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        myFormParameterStrC = ""
        myFormParameterStrD = ""
        TxtAccdays.DateTime = Now.Date

        ' Uses the same condition as BtnOK_Click, so myFormParameterStrD is only filled when this
        ' combo is shown and loaded.
        If myLinkaccount = "0" Or myAccStrConn = "N" Then
            Me.LbAcccode.Visible = False
            Me.ComboAcccode.Visible = False
        Else
            Call SetComboAcccode()
        End If


        If myEdition = "L" Then
            BtnQR.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Creates a connection for myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL), reads the Acccode
    ''' rows with Accgroup '1' and Accworktype 'S' in code order, and lists each one as "code :
    ''' description" for BtnOK_Click to split later.
    ''' </summary>
    Private Sub SetComboAcccode()
        Dim mStrSQL As String = ""
        Dim mRow As Integer
        Dim mDataset As DataSet

        'Set Connection
        Select Case myDatabasetype
            Case 0
                myAccConn = New OleDb.OleDbConnection
            Case 1
                myAccConn = New SqlClient.SqlConnection
            Case 2
                myAccConn = New MySqlClient.MySqlConnection
        End Select

        'Create query
        mStrSQL = "Select * From Acccode Where "
        mStrSQL = mStrSQL & "Accgroup='1' And Accworktype='S' Order By Acccode"

        Try
            With myAccConn
                ' The connection string can only be changed while the connection is closed.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myAccStrConn
                .Open()
            End With

            'Create Adapter
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDb.OleDbDataAdapter
                    myAdapter.SelectCommand() = New OleDb.OleDbCommand(mStrSQL, myAccConn)
                Case 1
                    myAdapter = New SqlClient.SqlDataAdapter
                    myAdapter.SelectCommand() = New SqlClient.SqlCommand(mStrSQL, myAccConn)
                Case 2
                    myAdapter = New MySqlClient.MySqlDataAdapter
                    myAdapter.SelectCommand() = New MySqlClient.MySqlCommand(mStrSQL, myAccConn)
            End Select

            mDataset = New DataSet
            myAdapter.Fill(mDataset, "Acccode")

            ComboAcccode.Items.Clear()
            For mRow = 0 To mDataset.Tables("Acccode").Rows.Count - 1
                ComboAcccode.Items.Add(mDataset.Tables("Acccode").Rows(mRow).Item("Acccode") & " : " & mDataset.Tables("Acccode").Rows(mRow).Item("Accdes"))
            Next
            ' With no matching rows this throws, so the catch below shows the error and the combo
            ' stays empty.
            ComboAcccode.SelectedIndex = 0
            myAccConn.Close()

        Catch ex As Exception
            MessageBox.Show("Error : " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Closes the connection on failure as well, so a failed load leaves it closed.
            myAccConn.Close()
        End Try
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        myFormParameterStrA = ""
        myFormParameterStrB = ""
        myFormParameterStrC = ""
        myFormParameterStrD = ""

        ' Resets the customer display to a zero total with the QR flag off.
        If myCusDisplay = "Y" Then
            mShowQR = "N"
            Call CustomerDisplay("0.00")
        End If

        Me.Close()
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Dim mStr As String = ""
        Dim mLengthAcccode As Integer
        Dim mLoopLength As Integer

        myFormParameterStrA = TxtAccnumber.Text
        myFormParameterStrB = TxtPart.Text
        ' An empty bank or item field is returned as "-" rather than an empty string.
        If myFormParameterStrB.Length = 0 Then
            myFormParameterStrB = "-"
        End If

        myFormParameterStrC = TxtAccdays.Text

        mStr = ""
        ' Takes the code part of the combo text by looking for the colon and keeping what comes
        ' before it, minus the space before the colon, trimmed. For example, "1101 : Cash" has its
        ' colon at position 6, so the first 4 characters, "1101", are kept. If there is more than
        ' one colon, the last one decides.
        If myLinkaccount <> "0" And myAccStrConn <> "N" Then
            mLengthAcccode = 0
            mLoopLength = 0
            mLengthAcccode = ComboAcccode.Text.Length
            If mLengthAcccode > 0 Then
                For mLoopLength = 1 To mLengthAcccode
                    If Mid(ComboAcccode.Text, mLoopLength, 1) = ":" Then
                        mStr = Trim(Mid(ComboAcccode.Text, 1, mLoopLength - 2))
                    End If
                Next
            End If
        End If
        ' Stays empty when no accounting database is linked.
        myFormParameterStrD = mStr

        If myCusDisplay = "Y" Then
            mShowQR = "N"
            Call CustomerDisplay("0.00")
        End If

        Me.Close()
    End Sub

    Private Sub BtnClearAccnumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearAccnumber.Click
        TxtAccnumber.Text = ""
        TxtAccnumber.Focus()
    End Sub

    Private Sub BtnClearPart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearPart.Click
        TxtPart.Text = ""
        TxtPart.Focus()
    End Sub

    ''' <summary>
    ''' Enter and Down move focus to the next control and Up moves it back, so the form can be used
    ''' without a mouse.
    ''' </summary>
    Private Sub Frm_receivedes_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        End If
    End Sub

    Private Sub Frm_receivedes_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyDown has already moved focus, so the Enter character is marked handled to stop it
        ' being processed again.
        If e.KeyChar = Chr(Keys.Enter) Then e.Handled = True
    End Sub

    Private Sub BtnKeyAccnumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKeyAccnumber.Click
        ' Frm_keyboard returns its text in myFormParameterStrA, so the shared strings are cleared
        ' before and after the call. This keeps keyboard input from appearing as this form's
        ' result.
        myFormParameterStrA = ""
        myFormParameterStrB = ""

        Dim mDialogForm As New Frm_keyboard
        ' Dividing by 1 puts the keyboard at the bottom of the working area, while Left centres
        ' it. For example, a working height of 1040 and a dialog height of 300 give Top 740.
        mDialogForm.Top = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - mDialogForm.Height) / 1
        mDialogForm.Left = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - mDialogForm.Width) / 2
        mDialogForm.ShowDialog(Me)
        mDialogForm.Dispose()

        TxtAccnumber.Text = myFormParameterStrA
        TxtAccnumber.Focus()

        myFormParameterStrA = ""
        myFormParameterStrB = ""
    End Sub

    Private Sub BtnKeyPart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKeyPart.Click
        myFormParameterStrA = ""
        myFormParameterStrB = ""

        Dim mDialogForm As New Frm_keyboard
        mDialogForm.Top = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - mDialogForm.Height) / 1
        mDialogForm.Left = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - mDialogForm.Width) / 2
        mDialogForm.ShowDialog(Me)
        mDialogForm.Dispose()

        TxtPart.Text = myFormParameterStrA
        TxtPart.Focus()

        myFormParameterStrA = ""
        myFormParameterStrB = ""
    End Sub

    ''' <summary>
    ''' With a customer display, the total is sent with the QR flag on. Without one, the PromptPay
    ''' dialog opens, pre-filled with the transfer amount when it is above zero.
    ''' </summary>
    Private Sub BtnQR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnQR.Click
        If myCusDisplay = "Y" Then
            mShowQR = "Y"
            Call CustomerDisplay(LbTotalall.Text)
        Else
            Dim mDialogForm As New Frm_promptpay

            If CDec(LbTransmoney.Text) > 0 Then
                mDialogForm.TxtMoney.Text = LbTransmoney.Text
            End If
            mDialogForm.ShowDialog(Me)
        End If
    End Sub

    ''' <summary>
    ''' Builds a "#"-separated message: a header, the total, the received amount (equal to the
    ''' total), a change of zero and the QR flag. In network mode it exits early unless the socket
    ''' is marked connected. Format renders 1234.5 as "1,234.50" and 0 as ".00".
    ''' </summary>
    Private Sub CustomerDisplay(ByVal Totalmoney As String)
        Dim mTotalmoney As Decimal
        Dim mReceivemoney As Decimal
        Dim mChangemoney As Decimal
        Dim mtext As String

        If myCusDisplayIPAddress <> "Text" Then
            If myWinsockConnect = False Then
                Exit Sub
            End If
        End If
        Try
            mTotalmoney = CDec(Totalmoney)
            mReceivemoney = CDec(Totalmoney)
            mChangemoney = CDec("0.00")
            mtext = "===== ขอบคุณที่ใช้บริการ ===== #" & Format(mTotalmoney, "#,###,###.00") & "#" & Format(mReceivemoney, "#,###,###.00") & "#" & Format(mChangemoney, "#,###,###.00") & "#" & mShowQR & "#"
            If myCusDisplayIPAddress <> "Text" Then
                ' Any mode other than "Text" goes over the socket, and "Text" goes through
                ' Frm_main's data link.
                Frm_main.Winsock.Send(mtext)
            Else
                Frm_main.CreateDataLink(mtext)
            End If
        Catch ex As Exception
            ' After a failed send the socket is closed and marked disconnected, so later calls
            ' return early until it is reconnected.
            If myCusDisplayIPAddress <> "Text" Then
                myWinsockConnect = False
                Frm_main.Winsock.Close()
            End If
        End Try
    End Sub
End Class
