' Loads the current user's rights for this presale form, handles the form's keyboard shortcuts,
' and resets the entry fields for a new document. CleckPermission creates the connection and
' command objects for the provider chosen by myDatabasetype. It then reads the Permission row for
' the user and this form's name, and disables toolbar buttons or closes the form to match.
' ClearText reuses those same shared myConn, myCmd and mySqldr objects rather than creating its
' own.
Imports Stimulsoft.Report
Imports MySql.Data

Partial Public Class Frm_presale
    Inherits System.Windows.Forms.Form

#Region " +++++ Varible ของ Class นี้ โดยเฉพาะ +++++ "
#End Region

#Region " +++++ การกำหนดสิทธิผู้ใช้ ให้กับชื่อฟอร์ม +++++ "
    Private Sub CleckPermission()
        'ขั้นตอนนี้ ใหทุกฟอร์ม.
        Select Case myDatabasetype
            ' 0 uses OleDb, 1 SqlClient and 2 MySql; any other value leaves myConn and myCmd as
            ' they were.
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

        Dim myStrSql As String = ""
        Dim mySender As String = ""

        mySender = Me.Name

        Try
            With myConn
                ' The connection is closed first because its ConnectionString cannot be changed
                ' while it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb binds "?" by position, so the "@Usercode" name passed to AddWithValue only
            ' matters for SqlClient and MySql. The form name comes from Me.Name and is
            ' concatenated into the text.
            myStrSql = "Select * From Permission Where Usercode=" & If(myDatabasetype = 0, "?", "@Usercode") & " "
            myStrSql = myStrSql & "And Formname='" & mySender & "'"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStrSql
                .Connection = myConn
                .Parameters.Clear()
                ' When myUserCode is Nothing, an empty string is sent instead.
                .Parameters.AddWithValue("@Usercode", If(myUserCode, ""))
                mySqldr = .ExecuteReader
                .Parameters.Clear()
            End With
            ' Only the first matching row is read. If no row matches, the m flags keep their
            ' earlier values and no button is changed.
            mySqldr.Read()

            If mySqldr.HasRows = True Then
                ' Each flag is upper-cased, so "n" also counts as denied; any other value,
                ' including an empty one from NULL, leaves that action allowed. Save is disabled
                ' only when both add and edit are "N".
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                'ตรวจสอบสิทธิ์ หลังจาก LOAD ค่า DISPLAY
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' BeginInvoke queues Close on the message loop, so the form closes after the
                ' current handler finishes instead of during it.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If

            myConn.Close()
        Catch ex As Exception
            ' On failure the flags keep whatever values they had and no button is disabled.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Exit Sub
        End Try
    End Sub
#End Region

#Region " +++++ Shortcut-Key +++++ "
    ''' <summary>
    ''' Enter and Down move focus forward by sending Tab, and Up sends Shift+Tab ("+" means Shift in
    ''' SendKeys).
    ''' </summary>
    Private Sub Frm_presale_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            SaveData()
        ElseIf e.KeyCode = Keys.F3 Then
            DeleteData()
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            PrintData("P")
        ElseIf e.KeyCode = Keys.F6 Then
            PrintData("D")
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            Me.Text = SwitchMode(Me.Text)
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If Not myVersion = "SS" Then
                ' Set to this form's name just before Frm_language is shown.
                myFormParameterStrA = Me.Name

                ' "ORG" places the dialog at myScreenX/myScreenY, "FHD" centres it, and any other
                ' value keeps the default position. It is disposed by hand because a form shown
                ' with ShowDialog is not disposed when closed.
                Dim frm As New Frm_language
                'XP
                If myFormSize = "ORG" Then frm.Location = New Point(myScreenX, myScreenY)
                'FHD
                If myFormSize = "FHD" Then frm.StartPosition = FormStartPosition.CenterScreen
                frm.ShowDialog()
                frm.Dispose()
            End If
        End If
    End Sub
#End Region

#Region " +++++ Enter ให้วิ่ง +++++ "
    Private Sub Frm_presale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks Enter's KeyPress as handled, so the character does not reach the focused control
        ' after KeyDown has already moved focus.
        If e.KeyChar = ChrW(Keys.Enter) Then e.Handled = True
    End Sub
#End Region

#Region " +++++ Toolstrip ปุ่ม clear +++++ "
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
#End Region

#Region " +++++ Clear Text +++++ "
    Private Sub ClearText()
        Dim myStrSql As String = ""

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Me.Text = SetMode(mFormtext, "Add")

            ' Only when myWorkround is "N" is the working day reset to today; otherwise the
            ' current myTransday and myRoundcode carry over into the date fields below.
            If myWorkround = "N" Then
                myTransday = Now.Date
                myRoundcode = ""
            End If

            TxtDocno.Text = ""
            TxtDays.DateTime = myTransday
            TxtTimes.Text = Timenow()
            TxtRefdeposit.Text = ""
            TxtArcode.Text = ""
            TxtArtitle.Text = ""
            TxtArname.Text = ""
            TxtAraddr1.Text = ""
            TxtAraddr2.Text = ""
            TxtAremail.Text = ""
            TxtArtel.Text = ""
            TxtArfax.Text = ""
            ComboSaletype.SelectedIndex = 0
            ComboArpricetype.Text = myPricetype
            ComboArmember.SelectedIndex = 0
            TxtPromotioncode.Text = ""
            TxtDateline.DateTime = myTransday
            TxtSendday.DateTime = myTransday
            ' mySetTax is one-based: "2" selects index 1. A non-numeric value throws and lands in
            ' the Catch.
            ComboTaxtype.SelectedIndex = CInt(mySetTax) - 1
            TxtTaxrate.Value = myTaxrate

            ' With "Y", the salesperson is filled from the Personcode row matching the user. If no
            ' row matches, the raw user code is used.
            If mySameuser = "Y" Then
                myStrSql = "Select * From Personcode Where Personcode=" & If(myDatabasetype = 0, "?", "@Personcode") & " "

                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = myStrSql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Personcode", If(myUserCode, ""))
                    mySqldr = .ExecuteReader
                    .Parameters.Clear()
                End With
                mySqldr.Read()

                If mySqldr.HasRows = True Then
                    TxtPersoncode.Text = mySqldr.Item("Personcode")
                Else
                    TxtPersoncode.Text = myUserCode
                End If
                mySqldr.Close()
            Else
                TxtPersoncode.Text = ""
            End If

            ComboPresalestatus.SelectedIndex = 0
            TxtCondition1.Text = ""
            TxtCondition2.Text = ""
            TxtComments.Text = ""
            TxtTotalamount.Value = 0
            TxtTotalreducepercent.Value = 0
            TxtTotalreducemoney.Value = 0
            TxtTotalpromotion.Value = 0
            TxtTotaldeposit.Value = 0
            TxtTotalall.Value = 0
            TxtTotaltax.Value = 0
            TxtTotaltrade.Value = 0
            TxtTotalremain.Value = 0
            TxtTotalnovat.Value = 0

            ' TxtDays is set before SetPromotion so it gets the working day. SetTemp and
            ' SetPromotion run only after every field reset has succeeded.
            myConn.Close()
            SetTemp()
            SetPromotion(TxtDays.DateTime)
            TxtDocno.Focus()
        Catch ex As Exception
            ' Fields after the failing step keep their old values, and SetTemp and SetPromotion
            ' are skipped.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
#End Region

End Class
