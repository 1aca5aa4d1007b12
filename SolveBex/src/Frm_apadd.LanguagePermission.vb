' Handles the screen-size layout, language text, user permissions, keyboard shortcuts and reset of
' this form. Formsizemode picks the ORG or FHD layout, and the FHD branch also loads a second
' language file through SetLanguageFHD and then calls SetTempSeek. SetLanguage and SetLanguageFHD
' read comma-separated lines from the Language folder and pass each line, by its first field, to
' ShowLang helpers. SetLanguage also stores message texts in fields such as mErrorMsg, which
' CleckPermission puts in front of its error text. CleckPermission reads the Permission row for
' the current user and form to disable toolbar actions or close the form, and ClearText resets the
' entry fields to a new Add state.
Partial Public Class Frm_apadd
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets fixed sizes and positions for myFormSize values "ORG" and "FHD". Any other value leaves
    ''' the designer layout as it is. In FHD the grid grows by 268 px in height (231 to 499), and
    ''' every footer control moves down by the same 268 px (for example BtnAddItem goes from y 458
    ''' to 726), so the footer stays just under the grid.
    ''' </summary>
    Private Sub Formsizemode()
        If myFormSize = "ORG" Then
            Me.Size = New System.Drawing.Size(1020, 615)
            TabControlFHD.Visible = False
            GridControl.Size = New System.Drawing.Size(978, 231)
            BtnAddItem.Location = New System.Drawing.Point(10, 458)
            BtnRemoveItem.Location = New System.Drawing.Point(43, 458)
            LbOldmoney.Location = New System.Drawing.Point(76, 463)
            TxtOldmoney.Location = New System.Drawing.Point(154, 461)
            LbNewmoney.Location = New System.Drawing.Point(353, 463)
            TxtNewmoney.Location = New System.Drawing.Point(430, 460)
            LbNewdiff.Location = New System.Drawing.Point(598, 463)
            TxtNewdiff.Location = New System.Drawing.Point(665, 460)
            LbNewtax.Location = New System.Drawing.Point(823, 463)
            TxtNewtax.Location = New System.Drawing.Point(865, 460)
            LbNewall.Location = New System.Drawing.Point(76, 490)
            TxtNewall.Location = New System.Drawing.Point(154, 487)
            TxtTotalamount.Location = New System.Drawing.Point(299, 487)
            TxtTotaltrade.Location = New System.Drawing.Point(403, 487)
            TxtTotaltax.Location = New System.Drawing.Point(507, 487)
            TxtTotalall.Location = New System.Drawing.Point(611, 487)
            TxtTotalnovat.Location = New System.Drawing.Point(727, 487)
        ElseIf myFormSize = "FHD" Then
            Me.Size = New System.Drawing.Size(1755, 880)
            TabControlFHD.Visible = True
            GridControl.Size = New System.Drawing.Size(978, 499)
            BtnAddItem.Location = New System.Drawing.Point(10, 726)
            BtnRemoveItem.Location = New System.Drawing.Point(43, 726)
            LbOldmoney.Location = New System.Drawing.Point(76, 731)
            TxtOldmoney.Location = New System.Drawing.Point(154, 729)
            LbNewmoney.Location = New System.Drawing.Point(353, 731)
            TxtNewmoney.Location = New System.Drawing.Point(430, 728)
            LbNewdiff.Location = New System.Drawing.Point(598, 731)
            TxtNewdiff.Location = New System.Drawing.Point(665, 728)
            LbNewtax.Location = New System.Drawing.Point(823, 731)
            TxtNewtax.Location = New System.Drawing.Point(865, 728)
            LbNewall.Location = New System.Drawing.Point(76, 758)
            TxtNewall.Location = New System.Drawing.Point(154, 755)
            TxtTotalamount.Location = New System.Drawing.Point(299, 755)
            TxtTotaltrade.Location = New System.Drawing.Point(403, 755)
            TxtTotaltax.Location = New System.Drawing.Point(507, 755)
            TxtTotalall.Location = New System.Drawing.Point(611, 755)
            TxtTotalnovat.Location = New System.Drawing.Point(727, 755)
            ' Only the FHD layout shows TabControlFHD, so only this branch sets its date range to
            ' today, applies its language file and calls SetTempSeek.
            TxtBeginday.DateTime = DateTime.Now
            TxtEndday.DateTime = DateTime.Now

            SetLanguageFHD()
            SetTempSeek()
        End If
    End Sub
    ''' <summary>
    ''' Reads &lt;StartupPath&gt;\Language\&lt;form name&gt;.ns and does nothing if the file is
    ''' missing. Each line is split on commas. The first field is a type code that chooses which
    ''' ShowLang helper gets the whole split line.
    ''' </summary>
    Private Sub SetLanguage()
        Dim myResultFile As String = System.Windows.Forms.Application.StartupPath & "\Language\" & Me.Name & ".ns"
        Dim mystr As String
        Dim mystr2 As String
        If System.IO.File.Exists(myResultFile) = False Then Exit Sub

        Dim objReader As System.IO.StreamReader
        objReader = System.IO.File.OpenText(myResultFile)
        Try
            ' Both combo lists are emptied before any line from the file is applied.
            ComboBuytype.Items.Clear()
            ComboTaxtype.Items.Clear()
            mystr = objReader.ReadLine
            Do Until mystr Is Nothing
                ' ทำการแยก string ก่อน 
                Dim mystr1 = Split(mystr, ",")
                mystr2 = Trim(mystr1(0))
                ' Several text-bearing control kinds share ShowLangText, which also gets
                ' TabControl and ToolTip so it can reach controls on the tabs and set tooltip
                ' text.
                If mystr2 = "LAB" Or mystr2 = "BTN" Or mystr2 = "CHB" Or mystr2 = "TOT" Or mystr2 = "GRB" Or mystr2 = "TAB" Then ShowLangText(Me, TabControl, ToolTip, mystr1)
                If mystr2 = "RBT" Then ShowLangRadio(Me, TabControl, mystr1)
                If mystr2 = "CMB" Then ShowLangCombo(Me, TabControl, mystr1)
                If mystr2 = "FRM" Then ShowLangForm(Me, mystr1)
                If mystr2 = "TST" Or mystr2 = "TSP" Then ShowLangToolStrip(Me, mystr1)
                If mystr2 = "GRD" Then ShowLangGrid(Me, GridView, mystr1)
                ' For MSG lines, the second field names which message field receives the text, for
                ' example "MSG,ERR,..." fills mErrorMsg, and CleckPermission shows that text in
                ' front of the exception message.
                If mystr2 = "MSG" Then
                    If mystr1(1) = "ADD" Then mAddMsg = ShowLangMSG(mystr1(1), mystr1)
                    If mystr1(1) = "EDT" Then mEditMsg = ShowLangMSG(mystr1(1), mystr1)
                    If mystr1(1) = "DEL" Then mDeleteMsg = ShowLangMSG(mystr1(1), mystr1)

                    If mystr1(1) = "WAN1" Then mWarningMsg1 = ShowLangMSG(mystr1(1), mystr1)
                    If mystr1(1) = "WAN2" Then mWarningMsg2 = ShowLangMSG(mystr1(1), mystr1)
                    If mystr1(1) = "WAN3" Then mWarningMsg3 = ShowLangMSG(mystr1(1), mystr1)
                    If mystr1(1) = "WAN4" Then mWarningMsg4 = ShowLangMSG(mystr1(1), mystr1)
                    If mystr1(1) = "WAN5" Then mWarningMsg5 = ShowLangMSG(mystr1(1), mystr1)
                    If mystr1(1) = "WAN6" Then mWarningMsg6 = ShowLangMSG(mystr1(1), mystr1)
                    If mystr1(1) = "WAN7" Then mWarningMsg7 = ShowLangMSG(mystr1(1), mystr1)
                    If mystr1(1) = "WAN8" Then mWarningMsg8 = ShowLangMSG(mystr1(1), mystr1)
                    If mystr1(1) = "WAN9" Then mWarningMsg9 = ShowLangMSG(mystr1(1), mystr1)
                    If mystr1(1) = "DUP" Then mDupMsg = ShowLangMSG(mystr1(1), mystr1)
                    If mystr1(1) = "DUPST" Then mDupMsg2 = ShowLangMSG(mystr1(1), mystr1)
                    If mystr1(1) = "NFD" Then mNotFoundMsg = ShowLangMSG(mystr1(1), mystr1)
                    If mystr1(1) = "ERR" Then mErrorMsg = ShowLangMSG(mystr1(1), mystr1)
                    If mystr1(1) = "APD" Then mApMsg = ShowLangMSG(mystr1(1), mystr1)
                End If
                ' อ่านต่อ 
                mystr = objReader.ReadLine
                ' VB's Trim turns Nothing into an empty string, so this stops reading at end of
                ' file and also at the first blank line, and any lines after a blank one are
                ' ignored.
                If Trim(mystr).Length = 0 Then
                    Exit Do
                End If
            Loop
            objReader.Close()
        Finally
            ' Runs even when a ShowLang helper throws partway through the file, so the file is
            ' still released, and disposing after the earlier Close does no harm.
            If Not objReader Is Nothing Then
                CType(objReader, System.IDisposable).Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Works like SetLanguage but reads &lt;form name&gt;FHD.ns, points the helpers at
    ''' TabControlFHD and GridViewSeekapadd, and has no MSG handling, so message texts come only
    ''' from SetLanguage.
    ''' </summary>
    Private Sub SetLanguageFHD()
        Dim myResultFile As String
        Dim mystr As String
        Dim mystr2 As String
        Dim i As Integer = 0
        Dim x As String = ""
        myResultFile = System.Windows.Forms.Application.StartupPath & "\Language\" & Me.Name & "FHD.ns"
        If System.IO.File.Exists(myResultFile) = False Then Exit Sub
        Dim objReader As System.IO.StreamReader
        objReader = System.IO.File.OpenText(myResultFile)
        Try
            '===== Set Language For Main Form ====
            mystr = objReader.ReadLine
            Do Until mystr Is Nothing
                ' ทำการแยก string ก่อน 
                Dim mystr1 = Split(mystr, ",")
                mystr2 = Trim(mystr1(0))
                If mystr2 = "LAB" Or mystr2 = "BTN" Or mystr2 = "CHB" Or mystr2 = "TOT" Or mystr2 = "GRB" Or mystr2 = "TAB" Then ShowLangText(Me, TabControlFHD, ToolTip, mystr1)
                If mystr2 = "RBT" Then ShowLangRadio(Me, TabControlFHD, mystr1)
                If mystr2 = "CMB" Then ShowLangCombo(Me, TabControlFHD, mystr1)
                If mystr2 = "FRM" Then ShowLangForm(Me, mystr1)
                If mystr2 = "TST" Or mystr2 = "TSP" Then ShowLangToolStrip(Me, mystr1)
                If mystr2 = "GRD" Then ShowLangGrid(Me, GridViewSeekapadd, mystr1)

                ' อ่านต่อ 
                mystr = objReader.ReadLine
                If Trim(mystr).Length = 0 Then
                    Exit Do
                End If
            Loop
            objReader.Close()
        Finally
            If Not objReader Is Nothing Then
                CType(objReader, System.IDisposable).Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Opens a connection of the type chosen by myDatabasetype (0 OleDb, 1 SQL Server, 2 MySQL) and
    ''' loads the Permission row for myUserCode and this form's Name. Flags are upper-cased, so only
    ''' "N" or "n" turns an action off. If no row exists, no control is disabled and the form stays
    ''' open.
    ''' </summary>
    Private Sub CleckPermission()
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
        Dim mySqlStr As String = ""
        Dim myFormName As String = Me.Name
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Dim myUserParam As String = "@Usercode"
            Dim myFormParam As String = "@Formname"
            ' OleDb uses positional "?" markers, so values bind in the order they are added. The
            ' user parameter must therefore be added before the form parameter. For user "U01" the
            ' query becomes "Usercode=? And Formname=?" with "U01" then "Frm_apadd".
            If myDatabasetype = 0 Then myUserParam = "?" : myFormParam = "?"
            mySqlStr = "Select * From Permission Where Usercode=" & myUserParam & " "
            mySqlStr = mySqlStr & "And Formname=" & myFormParam
            With myCmd
                .CommandType = CommandType.Text
                .CommandText = mySqlStr
                .Connection = myConn
                Dim myParam1 As Object = .CreateParameter()
                myParam1.ParameterName = myUserParam
                myParam1.Value = myUserCode
                .Parameters.Add(myParam1)
                Dim myParam2 As Object = .CreateParameter()
                myParam2.ParameterName = myFormParam
                myParam2.Value = myFormName
                .Parameters.Add(myParam2)
                mySqldr = .ExecuteReader
            End With
            ' Only the first matching row is read, and the HasRows check guards the Item reads
            ' when the query found nothing.
            mySqldr.Read()
            If mySqldr.HasRows = True Then
                mCanopen = mySqldr.Item("Canopen").ToString.ToUpper
                mCanadd = mySqldr.Item("Canadd").ToString.ToUpper
                mCanedit = mySqldr.Item("Canedit").ToString.ToUpper
                mCandelete = mySqldr.Item("Candelete").ToString.ToUpper
                mCanprint = mySqldr.Item("Canprint").ToString.ToUpper
                mCandesign = mySqldr.Item("Candesign").ToString.ToUpper

                ' Save serves both adding and editing, so it is disabled only when both rights are
                ' "N".
                If mCanadd = "N" And mCanedit = "N" Then ToolStripSave.Enabled = False
                If mCandelete = "N" Then ToolStripDel.Enabled = False
                If mCanprint = "N" Then ToolStripPrint.Enabled = False
                If mCandesign = "N" Then ToolStripDesign.Enabled = False
                If mCanopen = "N" Then
                    myConn.Close()
                    ' BeginInvoke postpones Close until the current event handler has returned and
                    ' the message loop runs again, instead of closing the form in the middle of
                    ' this call.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            ' The connection is closed here too, so a failed open or query does not leave it open.
            MessageBox.Show(mErrorMsg & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Enter and Down move focus forward with Tab, Up moves it back with Shift+Tab, F2 to F9 run
    ''' the toolbar actions, and F12 switches the title mode through SwitchMode.
    ''' </summary>
    Private Sub Frm_apadd_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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

            '        ---  เรียกหน้าจอตั้งค่าภาษา Ctrl+L
        ElseIf e.Control And e.KeyCode = Keys.L Then
            If myVersion <> "SS" Then
                myFormParameterStrA = Me.Name
                Dim f As New Frm_language
                ' In ORG the dialog opens at the stored screen position myScreenX, myScreenY, and
                ' in FHD it is centered on the screen.
                If myFormSize = "ORG" Then f.Location = New Point(myScreenX, myScreenY)
                If myFormSize = "FHD" Then f.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
                f.ShowDialog()
                f.Dispose()
            End If
        End If
    End Sub
    Private Sub Frm_apadd_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyDown already turns Enter into Tab, so the carriage-return character is marked handled
        ' to stop it from also reaching the focused control.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
        End If
    End Sub
    Private Sub ToolStripClear_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Returns the form to a blank Add state: the title shows Add mode, document and supplier
    ''' fields are emptied, money totals go to zero, and tax settings return to the global defaults.
    ''' </summary>
    Private Sub ClearText()
        Me.Text = SetMode(mFormtext, "Add")
        ' When myWorkround is not "N", the earlier myTransday and myRoundcode stay, so new
        ' documents keep the current working day. Otherwise the day resets to today.
        If myWorkround = "N" Then
            myTransday = Now.Date
            myRoundcode = ""
        End If
        TxtDocno.Text = ""
        TxtPodoc.Text = ""
        TxtRecvdoc.Text = ""
        TxtDays.DateTime = myTransday
        TxtRecvday.DateTime = myTransday
        TxtTimes.Text = Timenow()

        TxtApcode.Text = ""
        TxtAptitle.Text = ""
        TxtApname.Text = ""
        TxtApaddr1.Text = ""
        TxtApaddr2.Text = ""
        TxtApemail.Text = ""
        TxtAptel.Text = ""
        TxtApfax.Text = ""
        LbAptaxid.Text = ""
        LbApbranchcode.Text = ""

        ComboBuytype.SelectedIndex = 0
        TxtDateline.DateTime = DateTime.Now
        ' mySetTax is 1-based while SelectedIndex is 0-based, so a setting of 1 selects the first
        ' tax type.
        ComboTaxtype.SelectedIndex = mySetTax - 1
        TxtTaxrate.Value = myTaxrate
        TxtTotalamount.Value = 0
        TxtTotalall.Value = 0
        TxtTotaltrade.Value = 0
        TxtTotaltax.Value = 0
        TxtReason.Text = ""
        TxtComments.Text = ""
        TxtOldmoney.Value = 0
        TxtNewmoney.Value = 0
        TxtNewdiff.Value = 0
        TxtNewtax.Value = 0
        TxtNewall.Value = 0
        TxtTotalnovat.Value = 0

        ' The temp data is reset only after the header fields are cleared, and focus then goes to
        ' the document number so the next entry starts there.
        SetTemp()
        SetTempSN()
        TxtDocno.Focus()
    End Sub
End Class
