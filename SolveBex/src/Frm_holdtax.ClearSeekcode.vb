' Checks the current user's rights on this form, clears the entry fields, gives the seek grid its
' columns, maps keyboard shortcuts to actions and opens the seek dialog. Each database method
' chooses a provider from myDatabasetype (0 OleDb, 1 SqlClient, 2 MySQL) and reuses the shared
' myConn, myCmd, myAdapter and mySqldr fields. Values pass between forms through the shared
' myFormParameterStrA. Ctrl+L sets it to this form's Name before opening the language dialog. The
' seek button reads it back after its dialog closes and hands it to ShowTax.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Frm_holdtax
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the Permission row for myUserCode and this form's Name and stores each flag,
    ''' uppercased, in the mCan* fields. It then disables every toolbar button whose flag is "N". If
    ''' no row matches, the fields keep their earlier values and no button changes.
    ''' </summary>
    Private Sub CleckPermission()

        ' A new connection and command are built on each call, so the parameters added below never
        ' pile up on an earlier command.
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
        Dim mFormname As String
        Dim mStr As String = ""
        mFormname = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mStr = "Select * From Permission Where Usercode=@Usercode "
            mStr = mStr & "And Formname=@Formname"
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mStr
                .Connection = myConn
                ' OleDb binds parameters by position, not by name, so these two must be added in
                ' the same order as they appear in the SQL text.
                .Parameters.AddWithValue("@Usercode", myUserCode)
                .Parameters.AddWithValue("@Formname", mFormname)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read. HasRows reports whether the query returned any
            ' row, whatever Read returned.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                '==== check can add data
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                '==== check can delete data
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                '==== check can print 
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                '====== Check can design
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                '==== check can open form
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()
        Catch ex As Exception
            ' On failure the error is shown and the mCan* fields and buttons keep whatever state
            ' they had.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Enter and Down send Tab and Up sends Shift+Tab, which moves focus between fields. F2 to F6
    ''' run save, delete, clear, print ("P") and design ("D"). F9 closes the form and F12 toggles
    ''' the title through SwitchMode.
    ''' </summary>
    Private Sub Frm_holdtax_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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
            If myVersion <> "SS" Then
                ' The language dialog gets this form's Name through the shared field, not through
                ' a parameter.
                myFormParameterStrA = Me.Name
                Dim frmChildLanguage As New Frm_language
                ' With "ORG" the dialog opens at fixed screen coordinates, and with "FHD" it opens
                ' centred. Any other size leaves the default position.
                If myFormSize = "ORG" Then frmChildLanguage.Location = New Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then frmChildLanguage.StartPosition = FormStartPosition.CenterScreen
                frmChildLanguage.ShowDialog()
                frmChildLanguage.Dispose()
            End If
        End If
    End Sub

    Private Sub Frm_holdtax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Marks the Enter character as handled, since KeyDown has already turned the key into a
        ' Tab.
        If e.KeyChar = ChrW(13) Then e.Handled = True
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Puts the form back into "Add" mode with mChkrundoc set to "N". It resets all 13 rows of
    ''' date, money, rate and total to now or zero, then moves focus to the document number.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "N"
        TxtDocno.Text = ""
        TxtRefdoc.Text = ""
        TxtApcode.Text = ""
        TxtApname.Text = ""
        TxtApaddr1.Text = ""
        TxtApaddr2.Text = ""
        TxtApno.Text = ""
        TxtAptaxno.Text = ""
        TxtBranchcodeap.Text = ""
        TxtDay1.DateTime = Date.Now
        TxtDay2.DateTime = Date.Now
        TxtDay3.DateTime = Date.Now
        TxtDay4.DateTime = Date.Now
        TxtDay5.DateTime = Date.Now
        TxtDay6.DateTime = Date.Now
        TxtDay7.DateTime = Date.Now
        TxtDay8.DateTime = Date.Now
        TxtDay9.DateTime = Date.Now
        TxtDay10.DateTime = Date.Now
        TxtDay11.DateTime = Date.Now
        TxtDay12.DateTime = Date.Now
        TxtDay13.DateTime = Date.Now
        TxtMoney1.Value = 0
        TxtMoney2.Value = 0
        TxtMoney3.Value = 0
        TxtMoney4.Value = 0
        TxtMoney5.Value = 0
        TxtMoney6.Value = 0
        TxtMoney7.Value = 0
        TxtMoney8.Value = 0
        TxtMoney9.Value = 0
        TxtMoney10.Value = 0
        TxtMoney11.Value = 0
        TxtMoney12.Value = 0
        TxtMoney13.Value = 0
        TxtRate1.Value = 0
        TxtRate2.Value = 0
        TxtRate3.Value = 0
        TxtRate4.Value = 0
        TxtRate5.Value = 0
        TxtRate6.Value = 0
        TxtRate7.Value = 0
        TxtRate8.Value = 0
        TxtRate9.Value = 0
        TxtRate10.Value = 0
        TxtRate11.Value = 0
        TxtRate12.Value = 0
        TxtRate13.Value = 0
        TxtTotal1.Value = 0
        TxtTotal2.Value = 0
        TxtTotal3.Value = 0
        TxtTotal4.Value = 0
        TxtTotal5.Value = 0
        TxtTotal6.Value = 0
        TxtTotal7.Value = 0
        TxtTotal8.Value = 0
        TxtTotal9.Value = 0
        TxtTotal10.Value = 0
        TxtTotal11.Value = 0
        TxtTotal12.Value = 0
        TxtTotal13.Value = 0
        ChkTax1.Checked = False
        ChkTax2.Checked = False
        ChkTax3.Checked = False
        ChkTax4.Checked = False
        ChkTax5.Checked = False
        ChkTax6.Checked = False
        ChkTax7.Checked = False
        ' Of the eight tax check boxes, only the eighth starts out checked.
        ChkTax8.Checked = True
        TxtComments.Text = ""
        TxtTotalmoney.Value = 0
        TxtTotaltax.Value = 0
        TxtDays.DateTime = Date.Now
        TxtDes.Text = ""
        TxtDocno.Focus()
    End Sub
    ''' <summary>
    ''' Fills the seek grid with the Holdtax rows whose Docno equals the fixed literal. Fill creates
    ''' the table's columns even when no row matches, so the grid always gets its column layout.
    ''' </summary>
    Private Sub SetTempSeek()
        Select Case myDatabasetype
            Case 0 : myConn = New OleDbConnection
            Case 1 : myConn = New SqlConnection
            Case 2 : myConn = New MySqlConnection
        End Select
        Dim dsSeek As DataSet
        Dim mStr As String = ""
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mStr = "Select * from Holdtax Where Docno = 'XXXXBLANKXXXX' "
            Select Case myDatabasetype
                Case 0
                    myAdapter = New OleDbDataAdapter
                    ' The shared connection is cast to the provider type chosen above, so the two
                    ' Select Case branches must stay in step for each provider.
                    myAdapter.SelectCommand = New OleDbCommand(mStr, CType(myConn, OleDbConnection))
                Case 1
                    myAdapter = New SqlDataAdapter
                    myAdapter.SelectCommand = New SqlCommand(mStr, CType(myConn, SqlConnection))
                Case 2
                    myAdapter = New MySqlDataAdapter
                    myAdapter.SelectCommand = New MySqlCommand(mStr, CType(myConn, MySqlConnection))
            End Select
            dsSeek = New DataSet
            myAdapter.Fill(dsSeek, "Holdtax")
            GridControlSeekholdtax.DataSource = dsSeek.Tables("Holdtax")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Runs on success and on failure alike, so the connection is closed again after the
            ' close in the Try block.
            myConn.Close()
        End Try
    End Sub
    '=============  Button Seek code  ===========================
    Private Sub BtnSeekcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekcode.Click
        ' The seek dialog is shown modally with this form as owner, and it is disposed right after
        ' it closes.
        Dim frmSeek As New Frm_seekholdtax
        ' Positioned the same way as the language dialog, according to myFormSize.
        If myFormSize = "ORG" Then frmSeek.Location = New Point(myScreenX, myScreenY)
        If myFormSize = "FHD" Then frmSeek.StartPosition = FormStartPosition.CenterScreen
        frmSeek.ShowDialog(Me)
        frmSeek.Dispose()
        ' This loads whatever myFormParameterStrA holds once the dialog closes, whether or not a
        ' document was picked.
        ShowTax(myFormParameterStrA)
    End Sub

End Class
