' Reads per-form language files to relabel controls and set message strings, checks the current
' user's permission row to disable toolbar actions or close the form, maps keys to the form's
' save, delete, clear and print actions, and resets the entry fields for a new document.
' SetLanguage and SetLanguageFHD read the same comma-separated format from a file named after the
' form and pass each line, by its first field, to a ShowLang helper; the FHD file targets
' TabControlFHD and GridViewSeekset instead. CleckPermission picks a database provider from
' myDatabasetype, opens myConn with myStrConn and fills the mCan flags. Its error box starts with
' mErrorMsg, which only SetLanguage's MSG lines set, so the translated prefix appears only if the
' language file was loaded first.
Partial Public Class Frm_set
    Inherits System.Windows.Forms.Form

    Private Sub SetLanguage()
        Dim sFile As String
        ' The path is the Language folder under the startup folder plus the form name, e.g.
        ' Frm_set.ns; if that file is missing the method returns and the controls keep their
        ' designer text.
        sFile = Application.StartupPath & "\Language\" & Me.Name & ".ns"
        If Not IO.File.Exists(sFile) Then Exit Sub
        ' These four combo boxes are emptied before the file is read, so they stay empty unless a
        ' later line fills them.
        ComboSetcosttype.Items.Clear()
        ComboSetcuttype.Items.Clear()
        ComboSetminus.Items.Clear()
        ComboSetSNtype.Items.Clear()
        Using sr As IO.StreamReader = IO.File.OpenText(sFile)
            Dim s As String
            Dim stype As String
            Dim astr() As String
            s = sr.ReadLine()
            Do Until s Is Nothing
                ' Field 0 is the control-kind tag; the whole array, tag included, goes to the
                ' helper, so a value containing a comma is split into extra fields.
                astr = Split(s, ",")
                stype = Trim(astr(0))
                If stype = "LAB" Or stype = "BTN" Or stype = "CHB" Or stype = "TOT" Or stype = "GRB" Or stype = "TAB" Then
                    ShowLangText(Me, TabControl, ToolTip, astr)
                ElseIf stype = "RBT" Then
                    ShowLangRadio(Me, TabControl, astr)
                ElseIf stype = "FRM" Then
                    ShowLangForm(Me, astr)
                ElseIf stype = "CMB" Then
                    ShowLangCombo(Me, TabControl, astr)
                ElseIf stype = "TST" Or stype = "TSP" Then
                    ShowLangToolStrip(Me, astr)
                ElseIf stype = "GRD" Then
                    ShowLangGrid(Me, GridView, astr)
                ElseIf stype = "MSG" Then
                    ' Field 1 is the message key. Each test runs on its own, a key that matches
                    ' nothing is ignored, and a key that appears twice keeps its last text.
                    If astr(1) = "ADD" Then mAddMsg = ShowLangMSG(astr(1), astr)
                    If astr(1) = "EDT" Then mEditMsg = ShowLangMSG(astr(1), astr)
                    If astr(1) = "DEL" Then mDeleteMsg = ShowLangMSG(astr(1), astr)
                    If astr(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(astr(1), astr)
                    If astr(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(astr(1), astr)
                    If astr(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(astr(1), astr)
                    If astr(1) = "WAN4" Then mWarningMsg4 = ShowLangMSG(astr(1), astr)
                    If astr(1) = "WAN5" Then mWarningMsg5 = ShowLangMSG(astr(1), astr)
                    If astr(1) = "WAN6" Then mWarningMsg6 = ShowLangMSG(astr(1), astr)
                    If astr(1) = "WAN7" Then mWarningMsg7 = ShowLangMSG(astr(1), astr)
                    If astr(1) = "WAN8" Then mWarningMsg8 = ShowLangMSG(astr(1), astr)
                    If astr(1) = "WAN9" Then mWarningMsg9 = ShowLangMSG(astr(1), astr)
                    If astr(1) = "WAN10" Then mWarningMsg10 = ShowLangMSG(astr(1), astr)
                    If astr(1) = "WAN11" Then mWarningMsg11 = ShowLangMSG(astr(1), astr)
                    If astr(1) = "WAN12" Then mWarningMsg12 = ShowLangMSG(astr(1), astr)
                    If astr(1) = "WAN13" Then mWarningMsg13 = ShowLangMSG(astr(1), astr)
                    If astr(1) = "WAN14" Then mWarningMsg14 = ShowLangMSG(astr(1), astr)
                    If astr(1) = "WAN15" Then mWarningMsg15 = ShowLangMSG(astr(1), astr)
                    If astr(1) = "WAN16" Then mWarningMsg16 = ShowLangMSG(astr(1), astr)
                    If astr(1) = "WAN17" Then mWarningMsg17 = ShowLangMSG(astr(1), astr)
                    If astr(1) = "WAN18" Then mWarningMsg18 = ShowLangMSG(astr(1), astr)
                    If astr(1) = "WAN19" Then mWarningMsg19 = ShowLangMSG(astr(1), astr)
                    If astr(1) = "DUP" Then mDupMsg = ShowLangMSG(astr(1), astr)
                    If astr(1) = "DUPST" Then mDupMsg2 = ShowLangMSG(astr(1), astr)
                    If astr(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(astr(1), astr)
                    If astr(1) = "ERR" Then mErrorMsg = ShowLangMSG(astr(1), astr)
                End If
                s = sr.ReadLine()
                ' Trim turns the Nothing returned at end of file into an empty string, so this
                ' test ends the loop at end of file and also at the first blank line; lines after
                ' a blank line are never read.
                If (Trim(s).Length = 0) Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub
    Private Sub SetLanguageFHD()
        Dim sFile As String
        Dim mlevel As Integer = 0
        Dim mMenutext As String
        mMenutext = ""
        ' The FHD file, e.g. Frm_setFHD.ns, is read the same way, but no combo boxes are cleared
        ' first and MSG lines are ignored.
        sFile = Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If Not IO.File.Exists(sFile) Then Exit Sub
        Using sr As IO.StreamReader = IO.File.OpenText(sFile)
            Dim s As String
            Dim stype As String
            Dim astr() As String
            s = sr.ReadLine()
            Do Until s Is Nothing
                astr = Split(s, ",")
                stype = Trim(astr(0))
                If stype = "LAB" Or stype = "BTN" Or stype = "CHB" Or stype = "TOT" Or stype = "GRB" Or stype = "TAB" Then
                    ShowLangText(Me, TabControlFHD, ToolTip, astr)
                ElseIf stype = "RBT" Then
                    ShowLangRadio(Me, TabControlFHD, astr)
                ElseIf stype = "CMB" Then
                    ShowLangCombo(Me, TabControlFHD, astr)
                ElseIf stype = "FRM" Then
                    ShowLangForm(Me, astr)
                ElseIf stype = "TST" Or stype = "TSP" Then
                    ShowLangToolStrip(Me, astr)
                ElseIf stype = "GRD" Then
                    ShowLangGrid(Me, GridViewSeekset, astr)
                End If
                s = sr.ReadLine()
                If (Trim(s).Length = 0) Then Exit Do
            Loop
            sr.Close()
        End Using
    End Sub
    Private Sub CleckPermission()
        ' 0 selects OleDb, 1 SQL Server and 2 MySQL; any other value leaves the existing myConn
        ' and myCmd objects in place.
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
        Dim sqlstr As String = ""
        Dim mformname As String
        mformname = Me.Name
        Try
            With myConn
                ' An open connection is closed first because its connection string cannot be
                ' changed while it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb binds "?" placeholders by position, so pUsercode must stay ahead of pFormname;
            ' the other providers bind by the @ names.
            If myDatabasetype = 0 Then
                sqlstr = "Select * From Permission Where Usercode=? "
                sqlstr = sqlstr & "And Formname=?"
            Else
                sqlstr = "Select * From Permission Where Usercode=@Usercode "
                sqlstr = sqlstr & "And Formname=@Formname"
            End If
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = sqlstr
                .Connection = myConn
                ' CreateParameter comes from the command object itself, so the same late-bound
                ' code builds a parameter of the right type for each provider.
                Dim pUsercode As Object = .CreateParameter()
                pUsercode.ParameterName = "@Usercode"
                pUsercode.Value = myUserCode
                .Parameters.Add(pUsercode)
                Dim pFormname As Object = .CreateParameter()
                pFormname.ParameterName = "@Formname"
                pFormname.Value = mformname
                .Parameters.Add(pFormname)
                mySqldr = .ExecuteReader
            End With
            ' Only the first row is read. If the query returns nothing, the mCan flags keep their
            ' earlier values and no toolbar item is changed.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                ' ToUpper makes "n" count as "N". A DBNull value becomes an empty string, and only
                ' the exact value "N" disables anything.
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper
                ' Save stays enabled if either adding or editing is allowed; it is disabled only
                ' when both are "N".
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                ' BeginInvoke posts Close to the message queue, so the form closes after the
                ' current handler returns instead of during it.
                If mCanopen = "N" Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Keys typed in child controls reach this handler only when the form's KeyPreview is on.
    ''' </summary>
    Private Sub Frm_set_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter and Down move focus forward and Up moves it back by sending Tab or Shift+Tab; each
        ' returns early, so the function-key tests are skipped.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
            Exit Sub
        End If
        If e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
            Exit Sub
        End If
        If e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
            Exit Sub
        End If
        ' Each function key is tested separately; at most one matches because KeyCode holds a
        ' single key.
        If e.KeyCode = Keys.F2 Then SaveData()
        If e.KeyCode = Keys.F3 Then DeleteData()
        If e.KeyCode = Keys.F4 Then ClearText()
        If e.KeyCode = Keys.F5 Then PrintData("P")
        If e.KeyCode = Keys.F6 Then PrintData("D")
        If e.KeyCode = Keys.F9 Then Me.Close()
        If e.KeyCode = Keys.F12 Then Me.Text = SwitchMode(Me.Text)
        ' "=" binds tighter than "And", so this is Ctrl held and the key is L. The language dialog
        ' receives the form name through myFormParameterStrA.
        If e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim frm_language As New Frm_language
                If myFormSize = "ORG" Then frm_language.Location = New Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then frm_language.StartPosition = FormStartPosition.CenterScreen
                frm_language.ShowDialog()
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here.
                frm_language.Dispose()
            End If
        End If
    End Sub
    Private Sub Frm_set_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' The Enter character is marked handled, so after KeyDown has moved focus the control does
        ' not also receive it.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        ' Unless myWorkround is "N", the transaction day and round code are kept, so the date box
        ' below keeps the previous day across clears.
        If myWorkround = "N" Then
            'Workround
            myTransday = Now.Date
            myRoundcode = ""
        End If
        TxtDocno.Text = ""
        TxtDays.DateTime = myTransday
        TxtTimes.Text = Timenow()
        TxtProjectcode.Text = ""
        TxtProjectdes.Text = ""
        TxtSetcode.Text = ""
        TxtSetdes.Text = ""
        TxtSetgroupcode.Text = ""
        TxtSetitem.Value = 0
        TxtSetusecount.Text = ""
        TxtSetcut.Value = 0
        TxtSetSN.Text = ""
        ComboSetcuttype.SelectedIndex = -1
        ComboSetcosttype.SelectedIndex = -1
        ComboSetminus.SelectedIndex = -1
        ComboSetSNtype.SelectedIndex = -1
        ' The location list is emptied before SetLocationcodeCard runs.
        ComboSetLocationcode.Items.Clear()
        ComboSetLocationcode.Text = ""
        TxtSetinputquan.Value = 0
        TxtSetquan.Value = 0
        TxtSetcost.Value = 0
        TxtTotalsetcost.Value = 0
        SetLocationcodeCard()
        TxtComments.Text = ""
        BtnRundocLot.Visible = False
        SetTemp()
        SetTempSN()
        ComboSetcuttype.Text = ""
        ComboSetcosttype.Text = ""
        ComboSetminus.Text = ""
        ComboSetSNtype.Text = ""
        ' Focus goes back to the document number, ready for the next entry.
        TxtDocno.Focus()
    End Sub
End Class
